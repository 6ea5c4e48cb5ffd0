' Lets the user edit the folder list kept in Settings.MDirectories as one comma-joined string.
' Loading splits that string into the list box. Adding and removing edit the list and set
' Settings.DidDirectoryChanged. Saving joins the items back, and on a first run also calls the
' Settings form's save handler.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class Directories
#Region "Declarations"
    Dim dirs() As String
#End Region

#Region "Form Load"
    Private Sub Directories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Colors.Instance.LoadDirectoriesColors()
            LstDirectories.Items.Clear()
            If Not String.IsNullOrEmpty(Settings.MDirectories) Then
                ' Comma is the only separator, so each comma-separated piece becomes its own
                ' entry.
                dirs = Settings.MDirectories.Split(","c)
                For Each item As String In dirs
                    LstDirectories.Items.Add(item)
                Next
            End If
        Catch ex As Exception
            ' If loading fails, the whole stored string is shown as a single entry.
            If Settings.MDirectories.Length > 0 Then
                LstDirectories.Items.Add(Settings.MDirectories)
            End If
        End Try
    End Sub
#End Region

#Region "Add New Dir To List"
    Private Sub ButAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAdd.Click
        Try
            ' The picker starts at the movies folder only when that folder still exists.
            If Directory.Exists(My.Settings.MoviesDir) Then
                FBD.SelectedPath = My.Settings.MoviesDir
            End If
            If FBD.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                ' The list is not checked for duplicates, so a folder already listed can be added
                ' again.
                If Not String.IsNullOrEmpty(FBD.SelectedPath) Then
                    LstDirectories.Items.Add(FBD.SelectedPath)
                    Settings.DidDirectoryChanged = True
                End If
            Else
                ' Cancelling leaves the change flag as an earlier add or remove set it.
                Return
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Remove Dir From List"
    Private Sub ButRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRemove.Click
        Try
            If LstDirectories.SelectedIndex >= 0 Then
                LstDirectories.Items.RemoveAt(LstDirectories.SelectedIndex)
                Settings.DidDirectoryChanged = True
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Save Dirs To Directory TalriRen Directory"
    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click
        Try
            Cursor = Cursors.WaitCursor
            LblAdding.Visible = True
            ' Lets the label and wait cursor paint before the join runs.
            Application.DoEvents()

            If LstDirectories.Items.Count = 1 Then
                Settings.MDirectories = LstDirectories.Items(0).ToString
            Else
                Settings.MDirectories = String.Empty
                ' Each item gets a leading comma, and the first comma is stripped below, so
                ' "C:\A","D:\B" becomes ",C:\A,D:\B" and then "C:\A,D:\B".
                For Each itm As String In LstDirectories.Items
                    Settings.MDirectories = Settings.MDirectories & "," & itm
                Next
                ' With no items the string is empty, so Remove throws and the catch leaves
                ' MDirectories empty.
                Settings.MDirectories = Settings.MDirectories.Remove(0, 1)
            End If
        Catch ex As Exception
        End Try
        ' Runs after the try, whether or not joining failed.
        If My.Settings.FirstTime Then
            Settings.ButSave_Click(Me, Nothing)
        End If
        LblAdding.Visible = False
        Cursor = Cursors.Arrow
        Close()
    End Sub

#End Region


End Class
