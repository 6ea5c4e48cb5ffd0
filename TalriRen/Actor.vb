''' <summary>
''' Holds one actor's name, biography, picture, link and two lists of known-for entries, all
''' starting empty so nothing reads as Nothing before it is set. Callers fill it through the
''' properties, then flatten it with ToArrayList into a fixed eleven-slot list. Dispose releases the
''' two list references.
''' </summary>
Public Class Actor
    Implements IDisposable
    Dim _actorKnown As ArrayList
    Dim _actorKnownTxt As ArrayList
    Dim _actorBio As String
    Dim _actorPic As String
    Dim _actorLink As String
    Dim _actorName As String
    Dim disposedValue As Boolean

    Public Sub New()
        ' Each instance gets its own lists; a setter can later replace them with a caller's list.
        _actorKnown = New ArrayList
        _actorKnownTxt = New ArrayList
        _actorBio = String.Empty
        _actorPic = String.Empty
        _actorLink = String.Empty
        _actorName = String.Empty
    End Sub


    Public Property ActorKnown() As ArrayList
        Get
            Return _actorKnown
        End Get
        Set(ByVal value As ArrayList)
            ' The caller's list reference itself is stored, so the caller's later changes to that
            ' list show up here.
            _actorKnown = value
        End Set
    End Property

    Public Property ActorKnownTxt() As ArrayList
        Get
            Return _actorKnownTxt
        End Get
        Set(ByVal value As ArrayList)
            _actorKnownTxt = value
        End Set
    End Property

    Public Property ActorPic() As String
        Get
            Return _actorPic
        End Get
        Set(ByVal value As String)
            _actorPic = value
        End Set
    End Property

    Public Property ActorBio() As String
        Get
            Return _actorBio
        End Get
        Set(ByVal value As String)
            _actorBio = value
        End Set
    End Property

    Public Property ActorLink() As String
        Get
            Return _actorLink
        End Get
        Set(ByVal value As String)
            _actorLink = value
        End Set
    End Property

    Public Property ActorName() As String
        Get
            Return _actorName
        End Get
        Set(ByVal value As String)
            _actorName = value
        End Set
    End Property

    Public Function ToArrayList() As ArrayList
        ' Slot layout: 0 name, 1 bio, 2 pic, 3–6 the first four ActorKnown items, 7–10 the first
        ' four ActorKnownTxt items; ActorLink is not included and items past the fourth are
        ' dropped.
        Dim ActorArray As New ArrayList
        ActorArray.Add(_actorName)
        Try : ActorArray.Add(_actorBio) : Catch ex As Exception : ActorArray.Add("") : End Try
        ActorArray.Add(_actorPic)
        ' Item throws past the end of the list, or when the list is Nothing after Dispose; the
        ' catch adds "" so the slot count stays eleven, e.g. two known items leave slots 5 and 6
        ' empty.
        Try : ActorArray.Add(_actorKnown.Item(0)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnown.Item(1)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnown.Item(2)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnown.Item(3)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnownTxt.Item(0)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnownTxt.Item(1)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnownTxt.Item(2)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Try : ActorArray.Add(_actorKnownTxt.Item(3)) : Catch ex As Exception : ActorArray.Add("") : End Try
        Return ActorArray
    End Function

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes a second Dispose call skip the clearing; the disposing argument is not
        ' consulted.
        If Not Me.disposedValue Then
            _actorKnown = Nothing
            _actorKnownTxt = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

End Class
