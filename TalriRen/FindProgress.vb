' Shows a small progress window while a film search runs on a worker thread, then closes itself.
' On Load, Efrom picks either the full film-info search or the semi-manual search over Links and
' Names, which must be assigned before the form loads. The worker reports through ShowProgress,
' which hands each report to the UI thread. Both searches share one cancellation token, and Abort
' cancels it and raises the Abort event.
Imports System.Threading

Public Class FindProgress

#Region "Declarations"
    Private _filmname As String
    Private _nameYear As String
    Private _titleLink As String
    Private _filmPaths As FilmPaths
    Private _Efrom As EnumFromForm

    Private _links As List(Of String)
    Private _names As List(Of String)

    ''' <summary>
    ''' One source per form, and its token goes to both searches and to Task.Run, so cancelling it
    ''' reaches whichever search is running.
    ''' </summary>
    Private tokenSource As New CancellationTokenSource
    Private token As CancellationToken = tokenSource.Token

    Private Progress As Progress(Of Integer)
#End Region

#Region "Events"
    Public Event Abort()
    ''' <summary>
    ''' The form stays open here; the search must notice the cancellation and return, after which
    ''' Load closes the form.
    ''' </summary>
    Private Sub ButAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButAbort.Click
        If tokenSource IsNot Nothing Then
            LblLog.Text = "Aborting ... Please Wait"
            tokenSource.Cancel()
            RaiseEvent Abort()
        End If
    End Sub
#End Region

#Region "Properties"
    Public Property Links() As List(Of String)
        Get
            Return _links
        End Get
        Set(ByVal value As List(Of String))
            _links = value
        End Set
    End Property

    Public Property Names() As List(Of String)
        Get
            Return _names
        End Get
        Set(ByVal value As List(Of String))
            _names = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal FilmName As String, ByVal NameYear As String, ByVal TitleLink As String, ByVal FilmPaths As FilmPaths, ByVal Efrom As EnumFromForm)
        Me.InitializeComponent()

        Me._Efrom = Efrom
        Me._filmname = FilmName
        Me._nameYear = NameYear
        Me._titleLink = TitleLink
        Me._filmPaths = FilmPaths

        ' A single ampersand in label text is read as a mnemonic prefix, so it is doubled to show
        ' literally, e.g. "Tom & Jerry" displays as written.
        Me.LblLog.Text = "Searching " + Me._filmname.ToString.Replace(" & ", " && ")

        If Not IsNothing(Me._links) Then
            Try
                Me._links.Clear()
            Catch ex As Exception
            End Try
        End If

        If Not IsNothing(Me._names) Then
            Try
                Me._names.Clear()
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub ShowProgress(e As ProgressEventArgs)
        ' The search runs inside Task.Run, so progress reports arrive off the UI thread and are
        ' marshalled with a blocking Invoke.
        ' The form is asked, not the bar: under Mono a bar whose handle does not exist yet says no,
        ' and the report would then create it on this thread.
        If Me.InvokeRequired Then
            Dim d As New Action(Of ProgressEventArgs)(AddressOf ShowProgress)
            Me.Invoke(d, New Object() {e})
        Else
            ' Once the bar is full, later reports are dropped, label text included. Below full,
            ' Increment stops at Maximum: with Maximum 100, Value 95 and a step of 10, the bar
            ' lands on 100.
            If FindProg.Value = FindProg.Maximum Then
                FindProg.Value = FindProg.Maximum
            Else
                FindProg.Increment(e.Value)
                LblLog.Text = e.Text
            End If
            Me.FindProg.Refresh()
        End If
    End Sub

    Private Async Sub FindProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Me._Efrom
            Case EnumFromForm.FindFilm
                Await Task.Run(Function()
                                   Dim SB As Boolean
                                   Dim FindTheFilmInfo As New FindTheFilmInfo
                                   Try
                                       ' CInt throws on a year that is not numeric; that lands in
                                       ' the Catch and counts as a failed search.
                                       SB = FindTheFilmInfo.FindFilmInfo(Me._filmname, CInt(Me._nameYear), Me._titleLink, AddressOf ShowProgress, Me._filmPaths, token)
                                   Catch ex As Exception
                                       SB = False
                                   Finally
                                       FindTheFilmInfo.Dispose()
                                   End Try
                                   Return SB
                               End Function, token)
            Case EnumFromForm.Semi
                Await Task.Run(Function()
                                   Dim SB As Boolean
                                   Dim FindSemiManual As New FindSemiManual
                                   Try
                                       SB = FindSemiManual.FindSemiFilm(Me._links, Me._names, Me._filmname, AddressOf ShowProgress, token)
                                   Catch ex As Exception
                                       SB = False
                                   Finally
                                       FindSemiManual.Dispose()
                                   End Try
                                   Return SB
                               End Function, token)
        End Select
        ' Runs after either search finishes, or straight away if Efrom matches neither case; the
        ' Boolean result is not used.
        Close()
    End Sub

End Class
