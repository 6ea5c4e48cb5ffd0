''' <summary>
''' Holds one director's name, picture and biography strings plus two ArrayLists, all read and
''' written through plain properties that hand out the stored references, so a caller that edits a
''' returned list edits this object's list. Dispose empties the three strings and sets both lists to
''' Nothing, after which the list properties return Nothing until new lists are assigned.
''' </summary>
Public Class DirectorView
    Implements IDisposable

    Private _DirectorName As String
    Private _DirectorPic As String
    Private _DirectorBio As String
    ''' <summary>
    ''' Both lists start empty, so callers can fill them through the getters without assigning
    ''' first; the setters may replace them, including with Nothing.
    ''' </summary>
    Private _DirectorKnown As ArrayList = New ArrayList
    Private _DirectorKnownTxt As ArrayList = New ArrayList

#Region "Properties"
    Public Property DirectorName() As String
        Get
            Return _DirectorName
        End Get
        Set(ByVal Value As String)
            _DirectorName = Value
        End Set
    End Property

    Public Property DirectorBio() As String
        Get
            Return _DirectorBio
        End Get
        Set(ByVal Value As String)
            _DirectorBio = Value
        End Set
    End Property

    Public Property DirectorKnown() As ArrayList
        Get
            Return _DirectorKnown
        End Get
        Set(ByVal Value As ArrayList)
            _DirectorKnown = Value
        End Set
    End Property

    Public Property DirectorKnownTxt() As ArrayList
        Get
            Return _DirectorKnownTxt
        End Get
        Set(ByVal Value As ArrayList)
            _DirectorKnownTxt = Value
        End Set
    End Property

    Public Property DirectorPic() As String
        Get
            Return _DirectorPic
        End Get
        Set(ByVal Value As String)
            _DirectorPic = Value
        End Set
    End Property
#End Region

#Region "IDisposable Members"
    Private disposedValue As Boolean = False        ' To detect redundant calls
    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes any later Dispose call leave the fields untouched; the disposing argument
        ' is never consulted.
        If Not Me.disposedValue Then
            _DirectorName = String.Empty
            _DirectorPic = String.Empty
            _DirectorBio = String.Empty

            _DirectorKnown = Nothing
            _DirectorKnownTxt = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

#End Region

End Class
