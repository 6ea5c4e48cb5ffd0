''' <summary>
''' Lists the films whose Visible flag is "FALSE" and lets the user restore one. Unhiding sets the
''' flag to "TRUE", saves the whole films table to the encoded database file, and removes the entry
''' from the list. Save refreshes the main view through its view-all handler and closes.
''' </summary>
Public Class Hidden

  Private _Utils As Utils
  Public Sub New()
    _Utils = Utils.GetSingleton

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  
  Private Sub Hidden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Colors.Instance().LoadHiddenColors()
    'get hidden row in tabler.

    LstHidden.Items.Clear()
    Try
      For Each FrFilms As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
        ' The match is on the exact string "FALSE", so other casings are not listed.
        If FrFilms.Visible = "FALSE" Then LstHidden.Items.Add(FrFilms.FilmName)
      Next
      ' With no hidden films this throws, and the empty Catch leaves the list blank with nothing
      ' selected.
      LstHidden.SelectedIndex = 0
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
    My.Forms.Main.TSViewAll_Click(Nothing, Nothing)
    Me.Close()
  End Sub

  Private Sub ButUnHide_Click(sender As Object, e As EventArgs) Handles ButUnHide.Click
    Try
      If Me.LstHidden.SelectedIndex = -1 Then Exit Sub
      Dim FdbUpdate As TalriRenData.FilmsTableRow = Nothing    'row for all movies
      FdbUpdate = TalriRenDB.FilmsTable.FindByFilmName(CStr(Me.LstHidden.Items(Me.LstHidden.SelectedIndex)))
      If FdbUpdate IsNot Nothing Then
        FdbUpdate.Visible = "TRUE"
        Dim helper As New ViewHelper
        Try
          helper.SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", TalriRenDB.FilmsTable)
        Catch
          ' Putting the flag back keeps the in-memory table matching the file. The rethrow reaches
          ' the outer empty Catch, so the film stays listed.
          FdbUpdate.Visible = "FALSE"
          Throw
        End Try
        helper.Dispose()
        Me.LstHidden.Items.RemoveAt(Me.LstHidden.SelectedIndex)
      End If
    Catch ex As Exception
    End Try
  End Sub


End Class
