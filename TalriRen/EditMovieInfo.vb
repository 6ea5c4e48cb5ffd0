' Declares the edit-movie form's controls and the private state it keeps between events, and
' chains disposal of designer components into the base form's cleanup. The constructor builds the
' controls before any other code can use them.
Imports Microsoft.VisualBasic
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' Components are released only when disposing is True and the container was actually
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CmbCritics As System.Windows.Forms.ComboBox
    Friend WithEvents CmbUsers As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label

    Public State As String

    ''' <summary>
    ''' Shares the single Utils instance returned by GetSingleton instead of creating its own.
    ''' </summary>
    Private _Utils As Utils = Utils.GetSingleton

    ''' <summary>
    ''' All three flags start False, so no cast picture counts as selected when the form opens.
    ''' </summary>
    Private IsPicCast1Selected As Boolean = False
    Private IsPicCast2Selected As Boolean = False
    Private IsPicCast3Selected As Boolean = False
    Private DirectorPicPath As String
    Private PicDKnown1Path As String
    Private PicDKnown2Path As String
    Private PicDKnown3Path As String
    Private PicDKnown4Path As String

    Private PhotoStrip1 As String
    Private PhotoStrip2 As String
    Private PhotoStrip3 As String
    Private PhotoStrip4 As String

    Private Rec1 As String
    Private Rec2 As String
    Private Rec3 As String
    Private Rec4 As String
    Private Rec5 As String

    Private Actor1Bio As String
    Private Actor2Bio As String
    Private Actor3Bio As String
    Private Actor1KnownTxt1 As String
    Private Actor1KnownTxt2 As String
    Private Actor1KnownTxt3 As String
    Private Actor1KnownTxt4 As String
    Private Actor2KnownTxt1 As String
    Private Actor2KnownTxt2 As String
    Private Actor2KnownTxt3 As String
    Private Actor2KnownTxt4 As String
    Private Actor3KnownTxt1 As String
    Private Actor3KnownTxt2 As String
    Private Actor3KnownTxt3 As String
    Private Actor3KnownTxt4 As String

    Private CastNames() As String
    ''' <summary>
    ''' ArrayList holds Object items, so entries must be cast when read back.
    ''' </summary>
    Private Actors As New ArrayList
    ''' <summary>
    ''' Starts at 0, the position of the first element in Actors.
    ''' </summary>
    Private ActorIndex As Integer = 0
    ''' <summary>
    ''' The starting folder defaults to the current user's Pictures folder.
    ''' </summary>
    Private StartPath As String = My.Computer.FileSystem.SpecialDirectories.MyPictures
    Private FilmName As String = String.Empty

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
