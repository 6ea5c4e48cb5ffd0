<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.CMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FindManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddMovieMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToFavouritsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToViewed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameMovieMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromFavouritsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromViewedMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HideFilm = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnHideFilm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteGraphicsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSFind = New System.Windows.Forms.ToolStripButton()
        Me.TSReport = New System.Windows.Forms.ToolStripButton()
        Me.TSTrailer = New System.Windows.Forms.ToolStripButton()
        Me.TSPlayFilm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSViewAll = New System.Windows.Forms.ToolStripButton()
        Me.TSFavourites = New System.Windows.Forms.ToolStripButton()
        Me.TSViewed = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSTop = New System.Windows.Forms.ToolStripButton()
        Me.TSSettings = New System.Windows.Forms.ToolStripButton()
        Me.TSAbout = New System.Windows.Forms.ToolStripButton()
        Me.TSPurchase = New System.Windows.Forms.ToolStripButton()
        Me.TSHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSRestore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSShutdown = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TimerGuard = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.PicProgress = New System.Windows.Forms.PictureBox()
        Me.LocalFiles1 = New TalriRen.LocalFiles()
        Me.CustomPanel1 = New TalriRen.CustomPanel()
        Me.PicForthRowStrip = New System.Windows.Forms.PictureBox()
        Me.PicThirdRowStrip = New System.Windows.Forms.PictureBox()
        Me.PicSecondRowStrip = New System.Windows.Forms.PictureBox()
        Me.PicFirstRowStrip = New System.Windows.Forms.PictureBox()
        Me.VisualRater = New ShaperRater.Rater()
        Me.LblVTotalRating = New System.Windows.Forms.Label()
        Me.PicVRating = New System.Windows.Forms.PictureBox()
        Me.ButZ = New System.Windows.Forms.Button()
        Me.ButY = New System.Windows.Forms.Button()
        Me.ButX = New System.Windows.Forms.Button()
        Me.ButU = New System.Windows.Forms.Button()
        Me.ButT = New System.Windows.Forms.Button()
        Me.ButS = New System.Windows.Forms.Button()
        Me.ButR = New System.Windows.Forms.Button()
        Me.ButQ = New System.Windows.Forms.Button()
        Me.ButP = New System.Windows.Forms.Button()
        Me.ButO = New System.Windows.Forms.Button()
        Me.ButN = New System.Windows.Forms.Button()
        Me.ButM = New System.Windows.Forms.Button()
        Me.ButL = New System.Windows.Forms.Button()
        Me.ButK = New System.Windows.Forms.Button()
        Me.ButJ = New System.Windows.Forms.Button()
        Me.ButI = New System.Windows.Forms.Button()
        Me.ButH = New System.Windows.Forms.Button()
        Me.ButG = New System.Windows.Forms.Button()
        Me.ButF = New System.Windows.Forms.Button()
        Me.ButE = New System.Windows.Forms.Button()
        Me.ButD = New System.Windows.Forms.Button()
        Me.ButC = New System.Windows.Forms.Button()
        Me.ButB = New System.Windows.Forms.Button()
        Me.ButA = New System.Windows.Forms.Button()
        Me.But09 = New System.Windows.Forms.Button()
        Me.ButPrev = New System.Windows.Forms.Button()
        Me.LblCast3 = New System.Windows.Forms.Label()
        Me.LblCast2 = New System.Windows.Forms.Label()
        Me.LblCast1 = New System.Windows.Forms.Label()
        Me.PicCast3 = New System.Windows.Forms.PictureBox()
        Me.PicCast2 = New System.Windows.Forms.PictureBox()
        Me.PicCast1 = New System.Windows.Forms.PictureBox()
        Me.Pic10Star = New System.Windows.Forms.PictureBox()
        Me.Pic1Star = New System.Windows.Forms.PictureBox()
        Me.Pic7Star = New System.Windows.Forms.PictureBox()
        Me.Pic9Star = New System.Windows.Forms.PictureBox()
        Me.Pic8Star = New System.Windows.Forms.PictureBox()
        Me.Pic6Star = New System.Windows.Forms.PictureBox()
        Me.Pic5Star = New System.Windows.Forms.PictureBox()
        Me.Pic4Star = New System.Windows.Forms.PictureBox()
        Me.Pic3Star = New System.Windows.Forms.PictureBox()
        Me.Pic2Star = New System.Windows.Forms.PictureBox()
        Me.LblFilmName = New System.Windows.Forms.Label()
        Me.CPic10 = New System.Windows.Forms.PictureBox()
        Me.CPic9 = New System.Windows.Forms.PictureBox()
        Me.APic10 = New System.Windows.Forms.PictureBox()
        Me.BPic10 = New System.Windows.Forms.PictureBox()
        Me.BPic9 = New System.Windows.Forms.PictureBox()
        Me.APic9 = New System.Windows.Forms.PictureBox()
        Me.CPic8 = New System.Windows.Forms.PictureBox()
        Me.CPic6 = New System.Windows.Forms.PictureBox()
        Me.CPic5 = New System.Windows.Forms.PictureBox()
        Me.CPic7 = New System.Windows.Forms.PictureBox()
        Me.CPic4 = New System.Windows.Forms.PictureBox()
        Me.CPic2 = New System.Windows.Forms.PictureBox()
        Me.CPic1 = New System.Windows.Forms.PictureBox()
        Me.CPic3 = New System.Windows.Forms.PictureBox()
        Me.BPic8 = New System.Windows.Forms.PictureBox()
        Me.BPic6 = New System.Windows.Forms.PictureBox()
        Me.BPic5 = New System.Windows.Forms.PictureBox()
        Me.BPic7 = New System.Windows.Forms.PictureBox()
        Me.BPic4 = New System.Windows.Forms.PictureBox()
        Me.BPic2 = New System.Windows.Forms.PictureBox()
        Me.BPic1 = New System.Windows.Forms.PictureBox()
        Me.BPic3 = New System.Windows.Forms.PictureBox()
        Me.APic8 = New System.Windows.Forms.PictureBox()
        Me.APic6 = New System.Windows.Forms.PictureBox()
        Me.APic5 = New System.Windows.Forms.PictureBox()
        Me.APic7 = New System.Windows.Forms.PictureBox()
        Me.APic4 = New System.Windows.Forms.PictureBox()
        Me.APic2 = New System.Windows.Forms.PictureBox()
        Me.ButNext = New System.Windows.Forms.Button()
        Me.APic1 = New System.Windows.Forms.PictureBox()
        Me.APic3 = New System.Windows.Forms.PictureBox()
        Me.ButW = New System.Windows.Forms.Button()
        Me.ButV = New System.Windows.Forms.Button()
        Me.MainPanel = New TalriRen.CustomPanel()
        Me.PanPicFilm = New System.Windows.Forms.Panel()
        Me.PanTalriRenRating = New System.Windows.Forms.Panel()
        Me.StarRater = New ShaperRater.Rater()
        Me.Rater1 = New ShaperRater.Rater()
        Me.LblURating = New System.Windows.Forms.Label()
        Me.PicURating = New System.Windows.Forms.PictureBox()
        Me.PicFilm = New System.Windows.Forms.PictureBox()
        Me.GrpDirector = New System.Windows.Forms.GroupBox()
        Me.ButGrpDirectorClose = New System.Windows.Forms.Button()
        Me.TxtBio = New System.Windows.Forms.RichTextBox()
        Me.LblGrpDirector = New System.Windows.Forms.Label()
        Me.PicKnown4 = New System.Windows.Forms.PictureBox()
        Me.PicKnown3 = New System.Windows.Forms.PictureBox()
        Me.PicKnown2 = New System.Windows.Forms.PictureBox()
        Me.PicKnown1 = New System.Windows.Forms.PictureBox()
        Me.PicDirector = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GrpQuote = New System.Windows.Forms.GroupBox()
        Me.TxtBigQuote = New System.Windows.Forms.RichTextBox()
        Me.PicLarge = New System.Windows.Forms.PictureBox()
        Me.ButTweet = New System.Windows.Forms.Button()
        Me.CmbGenre = New System.Windows.Forms.ComboBox()
        Me.ButExpand = New System.Windows.Forms.Button()
        Me.LblGenre = New System.Windows.Forms.Label()
        Me.LblTime = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblGenreCaption = New System.Windows.Forms.Label()
        Me.TxtPlot = New System.Windows.Forms.RichTextBox()
        Me.ButVisual = New System.Windows.Forms.Button()
        Me.ButSoundtrack = New System.Windows.Forms.Button()
        Me.FilmView = New System.Windows.Forms.TreeView()
        Me.ButShare = New System.Windows.Forms.Button()
        Me.LblUsersRating = New System.Windows.Forms.Label()
        Me.LblUsers = New System.Windows.Forms.Label()
        Me.LblCriticsRating = New System.Windows.Forms.Label()
        Me.LblCritics = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PicStrip1 = New System.Windows.Forms.PictureBox()
        Me.PicStrip2 = New System.Windows.Forms.PictureBox()
        Me.PicStrip3 = New System.Windows.Forms.PictureBox()
        Me.PicStrip4 = New System.Windows.Forms.PictureBox()
        Me.TxtQuote = New System.Windows.Forms.RichTextBox()
        Me.Web = New System.Windows.Forms.WebBrowser()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButSearch = New System.Windows.Forms.Button()
        Me.PicFiller = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.LblBoxOffice = New System.Windows.Forms.Label()
        Me.LblRating = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanComment = New System.Windows.Forms.Panel()
        Me.TxtComment = New System.Windows.Forms.Label()
        Me.LblUserComments = New System.Windows.Forms.Label()
        Me.PicExComments = New System.Windows.Forms.PictureBox()
        Me.PCast3 = New System.Windows.Forms.PictureBox()
        Me.PCast2 = New System.Windows.Forms.PictureBox()
        Me.PCast1 = New System.Windows.Forms.PictureBox()
        Me.LblMainCast3 = New System.Windows.Forms.Label()
        Me.LblMainCast2 = New System.Windows.Forms.Label()
        Me.LblMainCast1 = New System.Windows.Forms.Label()
        Me.PicQRCode = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblDirector = New System.Windows.Forms.Label()
        Me.PicCountry = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PicTrailer = New System.Windows.Forms.PictureBox()
        Me.PicStar10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PicStar1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtRec5 = New System.Windows.Forms.TextBox()
        Me.PicRec5 = New System.Windows.Forms.PictureBox()
        Me.TxtRec4 = New System.Windows.Forms.TextBox()
        Me.TxtRec3 = New System.Windows.Forms.TextBox()
        Me.TxtRec2 = New System.Windows.Forms.TextBox()
        Me.TxtRec1 = New System.Windows.Forms.TextBox()
        Me.PicRec4 = New System.Windows.Forms.PictureBox()
        Me.PicRec3 = New System.Windows.Forms.PictureBox()
        Me.PicRec2 = New System.Windows.Forms.PictureBox()
        Me.PicRec1 = New System.Windows.Forms.PictureBox()
        Me.LblPhotoStrip = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.PicStar7 = New System.Windows.Forms.PictureBox()
        Me.PicStar9 = New System.Windows.Forms.PictureBox()
        Me.PicStar8 = New System.Windows.Forms.PictureBox()
        Me.PicStar6 = New System.Windows.Forms.PictureBox()
        Me.PicStar5 = New System.Windows.Forms.PictureBox()
        Me.PicStar4 = New System.Windows.Forms.PictureBox()
        Me.PicStar3 = New System.Windows.Forms.PictureBox()
        Me.PicStar2 = New System.Windows.Forms.PictureBox()
        Me.LblParental = New System.Windows.Forms.Label()
        Me.CMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalFiles1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomPanel1.SuspendLayout()
        CType(Me.PicForthRowStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicThirdRowStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSecondRowStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFirstRowStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VisualRater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicVRating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCast1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic10Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic1Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic7Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic9Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic8Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic6Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic5Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic4Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic3Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2Star, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.PanPicFilm.SuspendLayout()
        Me.PanTalriRenRating.SuspendLayout()
        CType(Me.StarRater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rater1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicURating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDirector.SuspendLayout()
        CType(Me.PicKnown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicKnown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicKnown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicKnown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDirector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpQuote.SuspendLayout()
        CType(Me.PicLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStrip2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStrip3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStrip4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFiller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanComment.SuspendLayout()
        CType(Me.PicExComments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCast3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCast2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCast1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTrailer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicRec5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMenu
        '
        Me.CMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindManual, Me.ToolStripSeparator6, Me.AddMovieMenu, Me.AddToFavouritsMenu, Me.AddToViewed, Me.ToolStripSeparator1, Me.EditMenu, Me.RenameMovieMenu, Me.RemoveFromFavouritsMenu, Me.RemoveFromViewedMenu, Me.ClearMenu, Me.ToolStripSeparator4, Me.HideFilm, Me.UnHideFilm, Me.ToolStripSeparator5, Me.DeleteGraphicsMenu, Me.DeleteMenu, Me.ToolStripSeparator7, Me.OpenFileLocation})
        Me.CMenu.Name = "CMenu"
        Me.CMenu.Size = New System.Drawing.Size(199, 342)
        '
        'FindManual
        '
        Me.FindManual.BackColor = System.Drawing.SystemColors.Control
        Me.FindManual.Image = My.Resources.Resources.globe
        Me.FindManual.Name = "FindManual"
        Me.FindManual.Size = New System.Drawing.Size(198, 22)
        Me.FindManual.Text = "Find Movie Semi-Auto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(195, 6)
        '
        'AddMovieMenu
        '
        Me.AddMovieMenu.Image = My.Resources.Resources.AddMovie
        Me.AddMovieMenu.Name = "AddMovieMenu"
        Me.AddMovieMenu.Size = New System.Drawing.Size(198, 22)
        Me.AddMovieMenu.Text = "Add Movie Manually"
        '
        'AddToFavouritsMenu
        '
        Me.AddToFavouritsMenu.Image = My.Resources.Resources.add
        Me.AddToFavouritsMenu.Name = "AddToFavouritsMenu"
        Me.AddToFavouritsMenu.Size = New System.Drawing.Size(198, 22)
        Me.AddToFavouritsMenu.Text = "Add To Favorites"
        '
        'AddToViewed
        '
        Me.AddToViewed.Image = My.Resources.Resources.add
        Me.AddToViewed.Name = "AddToViewed"
        Me.AddToViewed.Size = New System.Drawing.Size(198, 22)
        Me.AddToViewed.Text = "Add To Viewed"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'EditMenu
        '
        Me.EditMenu.Image = My.Resources.Resources.EditMovie
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(198, 22)
        Me.EditMenu.Text = "Edit Movie Information"
        '
        'RenameMovieMenu
        '
        Me.RenameMovieMenu.Image = My.Resources.Resources.EditMovie
        Me.RenameMovieMenu.Name = "RenameMovieMenu"
        Me.RenameMovieMenu.Size = New System.Drawing.Size(198, 22)
        Me.RenameMovieMenu.Text = "Rename Movie Name"
        '
        'RemoveFromFavouritsMenu
        '
        Me.RemoveFromFavouritsMenu.Image = My.Resources.Resources.Delete
        Me.RemoveFromFavouritsMenu.Name = "RemoveFromFavouritsMenu"
        Me.RemoveFromFavouritsMenu.Size = New System.Drawing.Size(198, 22)
        Me.RemoveFromFavouritsMenu.Text = "Remove From Favorites"
        '
        'RemoveFromViewedMenu
        '
        Me.RemoveFromViewedMenu.Image = My.Resources.Resources.Delete
        Me.RemoveFromViewedMenu.Name = "RemoveFromViewedMenu"
        Me.RemoveFromViewedMenu.Size = New System.Drawing.Size(198, 22)
        Me.RemoveFromViewedMenu.Text = "Remove From Viewed"
        '
        'ClearMenu
        '
        Me.ClearMenu.Image = My.Resources.Resources.Clear
        Me.ClearMenu.Name = "ClearMenu"
        Me.ClearMenu.Size = New System.Drawing.Size(198, 22)
        Me.ClearMenu.Text = "Clear Favorites"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(195, 6)
        '
        'HideFilm
        '
        Me.HideFilm.Image = My.Resources.Resources.EyeHide
        Me.HideFilm.Name = "HideFilm"
        Me.HideFilm.Size = New System.Drawing.Size(198, 22)
        Me.HideFilm.Text = "Hide Film"
        '
        'UnHideFilm
        '
        Me.UnHideFilm.Image = My.Resources.Resources.EyeShow
        Me.UnHideFilm.Name = "UnHideFilm"
        Me.UnHideFilm.Size = New System.Drawing.Size(198, 22)
        Me.UnHideFilm.Text = "Unhide Films"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(195, 6)
        '
        'DeleteGraphicsMenu
        '
        Me.DeleteGraphicsMenu.Image = My.Resources.Resources.Delete
        Me.DeleteGraphicsMenu.Name = "DeleteGraphicsMenu"
        Me.DeleteGraphicsMenu.Size = New System.Drawing.Size(198, 22)
        Me.DeleteGraphicsMenu.Text = "Delete Movie Graphics"
        '
        'DeleteMenu
        '
        Me.DeleteMenu.Image = My.Resources.Resources.Del
        Me.DeleteMenu.Name = "DeleteMenu"
        Me.DeleteMenu.Size = New System.Drawing.Size(198, 22)
        Me.DeleteMenu.Text = "Delete"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(195, 6)
        '
        'OpenFileLocation
        '
        Me.OpenFileLocation.Image = My.Resources.Resources.Folder_Open
        Me.OpenFileLocation.Name = "OpenFileLocation"
        Me.OpenFileLocation.Size = New System.Drawing.Size(198, 22)
        Me.OpenFileLocation.Text = "Open Movie Location"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSFind, Me.TSReport, Me.TSTrailer, Me.TSPlayFilm, Me.ToolStripSeparator2, Me.TSViewAll, Me.TSFavourites, Me.TSViewed, Me.ToolStripSeparator3, Me.TSTop, Me.TSSettings, Me.TSAbout, Me.TSPurchase, Me.TSHelp, Me.ToolStripSeparator8, Me.TSRestore, Me.ToolStripSeparator9, Me.TSShutdown})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1264, 59)
        Me.ToolStrip1.TabIndex = 49
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSFind
        '
        Me.TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFind.Image = My.Resources.Resources.FindR
        Me.TSFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSFind.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSFind.Name = "TSFind"
        Me.TSFind.Size = New System.Drawing.Size(78, 56)
        Me.TSFind.Text = "ToolStripButton1"
        Me.TSFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSFind.ToolTipText = "Scan For Film Info"
        '
        'TSReport
        '
        Me.TSReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSReport.Image = My.Resources.Resources.ReportR
        Me.TSReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReport.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSReport.Name = "TSReport"
        Me.TSReport.Size = New System.Drawing.Size(78, 56)
        Me.TSReport.Text = "ToolStripButton2"
        Me.TSReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSReport.ToolTipText = "Create Report"
        '
        'TSTrailer
        '
        Me.TSTrailer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSTrailer.Image = My.Resources.Resources.TrailerR
        Me.TSTrailer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSTrailer.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSTrailer.Name = "TSTrailer"
        Me.TSTrailer.Size = New System.Drawing.Size(80, 56)
        Me.TSTrailer.Text = "ToolStripButton3"
        Me.TSTrailer.ToolTipText = "View Trailers"
        '
        'TSPlayFilm
        '
        Me.TSPlayFilm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPlayFilm.Image = My.Resources.Resources.PlayFilmR
        Me.TSPlayFilm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSPlayFilm.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSPlayFilm.Name = "TSPlayFilm"
        Me.TSPlayFilm.Size = New System.Drawing.Size(78, 56)
        Me.TSPlayFilm.ToolTipText = "Play Selected Film"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 59)
        '
        'TSViewAll
        '
        Me.TSViewAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSViewAll.Image = My.Resources.Resources.ViewAllR
        Me.TSViewAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSViewAll.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSViewAll.Name = "TSViewAll"
        Me.TSViewAll.Size = New System.Drawing.Size(80, 56)
        Me.TSViewAll.Text = "ToolStripButton4"
        Me.TSViewAll.ToolTipText = "View All films"
        '
        'TSFavourites
        '
        Me.TSFavourites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFavourites.Image = My.Resources.Resources.FavouritesR
        Me.TSFavourites.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSFavourites.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSFavourites.Name = "TSFavourites"
        Me.TSFavourites.Size = New System.Drawing.Size(80, 56)
        Me.TSFavourites.Text = "ToolStripButton5"
        Me.TSFavourites.ToolTipText = "View Favourits Films"
        '
        'TSViewed
        '
        Me.TSViewed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSViewed.Image = My.Resources.Resources.ViewedR
        Me.TSViewed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSViewed.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSViewed.Name = "TSViewed"
        Me.TSViewed.Size = New System.Drawing.Size(80, 56)
        Me.TSViewed.Text = "ToolStripButton6"
        Me.TSViewed.ToolTipText = "View Viewed Films"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 59)
        '
        'TSTop
        '
        Me.TSTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSTop.Image = My.Resources.Resources.Top10R
        Me.TSTop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSTop.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSTop.Name = "TSTop"
        Me.TSTop.Size = New System.Drawing.Size(78, 56)
        '
        'TSSettings
        '
        Me.TSSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSettings.Image = My.Resources.Resources.SettingsR
        Me.TSSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSettings.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSSettings.Name = "TSSettings"
        Me.TSSettings.Size = New System.Drawing.Size(80, 56)
        Me.TSSettings.Text = "ToolStripButton8"
        Me.TSSettings.ToolTipText = "Change Settings"
        '
        'TSAbout
        '
        Me.TSAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSAbout.Image = My.Resources.Resources.AboutR
        Me.TSAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSAbout.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSAbout.Name = "TSAbout"
        Me.TSAbout.Size = New System.Drawing.Size(80, 56)
        Me.TSAbout.Text = "ToolStripButton7"
        Me.TSAbout.ToolTipText = "About"
        '
        'TSPurchase
        '
        Me.TSPurchase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPurchase.Image = My.Resources.Resources.PurchaseR
        Me.TSPurchase.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSPurchase.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSPurchase.Name = "TSPurchase"
        Me.TSPurchase.Size = New System.Drawing.Size(80, 56)
        Me.TSPurchase.Text = "TSPurchase"
        Me.TSPurchase.ToolTipText = "Purchase"
        '
        'TSHelp
        '
        Me.TSHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSHelp.Image = My.Resources.Resources.HelpR
        Me.TSHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSHelp.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSHelp.Name = "TSHelp"
        Me.TSHelp.Size = New System.Drawing.Size(80, 56)
        Me.TSHelp.Text = "TSHelp"
        Me.TSHelp.ToolTipText = "Help ( F1 )"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 59)
        Me.ToolStripSeparator8.Visible = False
        '
        'TSRestore
        '
        Me.TSRestore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSRestore.Image = CType(resources.GetObject("TSRestore.Image"), System.Drawing.Image)
        Me.TSRestore.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRestore.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSRestore.Name = "TSRestore"
        Me.TSRestore.Size = New System.Drawing.Size(80, 56)
        Me.TSRestore.Text = "TSRestore"
        Me.TSRestore.ToolTipText = "Exit Full Screen"
        Me.TSRestore.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 59)
        Me.ToolStripSeparator9.Visible = False
        '
        'TSShutdown
        '
        Me.TSShutdown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSShutdown.Image = My.Resources.Resources.Shutdown
        Me.TSShutdown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSShutdown.ImageTransparentColor = System.Drawing.Color.Red
        Me.TSShutdown.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.TSShutdown.Name = "TSShutdown"
        Me.TSShutdown.Size = New System.Drawing.Size(78, 56)
        Me.TSShutdown.Text = "TSShutdown"
        Me.TSShutdown.ToolTipText = "Exit TalriRen"
        Me.TSShutdown.Visible = False
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 0
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.ShowAlways = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.TalriRen
        Me.PictureBox4.InitialImage = My.Resources.Resources.TalriRen
        Me.PictureBox4.Location = New System.Drawing.Point(1125, 2)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(135, 55)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 101
        Me.PictureBox4.TabStop = False
        '
        'TimerGuard
        '
        Me.TimerGuard.Interval = 3600000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'PicProgress
        '
        Me.PicProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicProgress.Image = My.Resources.Resources.loadinfo
        Me.PicProgress.Location = New System.Drawing.Point(640, 300)
        Me.PicProgress.Name = "PicProgress"
        Me.PicProgress.Size = New System.Drawing.Size(48, 48)
        Me.PicProgress.TabIndex = 103
        Me.PicProgress.TabStop = False
        Me.PicProgress.Visible = False
        '
        'LocalFiles1
        '
        Me.LocalFiles1.DataSetName = "LocalFiles"
        Me.LocalFiles1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CustomPanel1
        '
        Me.CustomPanel1.BackColor = System.Drawing.Color.Black
        Me.CustomPanel1.BackColor2 = System.Drawing.Color.Black
        Me.CustomPanel1.Controls.Add(Me.PicForthRowStrip)
        Me.CustomPanel1.Controls.Add(Me.PicThirdRowStrip)
        Me.CustomPanel1.Controls.Add(Me.PicSecondRowStrip)
        Me.CustomPanel1.Controls.Add(Me.PicFirstRowStrip)
        Me.CustomPanel1.Controls.Add(Me.VisualRater)
        Me.CustomPanel1.Controls.Add(Me.LblVTotalRating)
        Me.CustomPanel1.Controls.Add(Me.PicVRating)
        Me.CustomPanel1.Controls.Add(Me.ButZ)
        Me.CustomPanel1.Controls.Add(Me.ButY)
        Me.CustomPanel1.Controls.Add(Me.ButX)
        Me.CustomPanel1.Controls.Add(Me.ButU)
        Me.CustomPanel1.Controls.Add(Me.ButT)
        Me.CustomPanel1.Controls.Add(Me.ButS)
        Me.CustomPanel1.Controls.Add(Me.ButR)
        Me.CustomPanel1.Controls.Add(Me.ButQ)
        Me.CustomPanel1.Controls.Add(Me.ButP)
        Me.CustomPanel1.Controls.Add(Me.ButO)
        Me.CustomPanel1.Controls.Add(Me.ButN)
        Me.CustomPanel1.Controls.Add(Me.ButM)
        Me.CustomPanel1.Controls.Add(Me.ButL)
        Me.CustomPanel1.Controls.Add(Me.ButK)
        Me.CustomPanel1.Controls.Add(Me.ButJ)
        Me.CustomPanel1.Controls.Add(Me.ButI)
        Me.CustomPanel1.Controls.Add(Me.ButH)
        Me.CustomPanel1.Controls.Add(Me.ButG)
        Me.CustomPanel1.Controls.Add(Me.ButF)
        Me.CustomPanel1.Controls.Add(Me.ButE)
        Me.CustomPanel1.Controls.Add(Me.ButD)
        Me.CustomPanel1.Controls.Add(Me.ButC)
        Me.CustomPanel1.Controls.Add(Me.ButB)
        Me.CustomPanel1.Controls.Add(Me.ButA)
        Me.CustomPanel1.Controls.Add(Me.But09)
        Me.CustomPanel1.Controls.Add(Me.ButPrev)
        Me.CustomPanel1.Controls.Add(Me.LblCast3)
        Me.CustomPanel1.Controls.Add(Me.LblCast2)
        Me.CustomPanel1.Controls.Add(Me.LblCast1)
        Me.CustomPanel1.Controls.Add(Me.PicCast3)
        Me.CustomPanel1.Controls.Add(Me.PicCast2)
        Me.CustomPanel1.Controls.Add(Me.PicCast1)
        Me.CustomPanel1.Controls.Add(Me.Pic10Star)
        Me.CustomPanel1.Controls.Add(Me.Pic1Star)
        Me.CustomPanel1.Controls.Add(Me.Pic7Star)
        Me.CustomPanel1.Controls.Add(Me.Pic9Star)
        Me.CustomPanel1.Controls.Add(Me.Pic8Star)
        Me.CustomPanel1.Controls.Add(Me.Pic6Star)
        Me.CustomPanel1.Controls.Add(Me.Pic5Star)
        Me.CustomPanel1.Controls.Add(Me.Pic4Star)
        Me.CustomPanel1.Controls.Add(Me.Pic3Star)
        Me.CustomPanel1.Controls.Add(Me.Pic2Star)
        Me.CustomPanel1.Controls.Add(Me.LblFilmName)
        Me.CustomPanel1.Controls.Add(Me.CPic10)
        Me.CustomPanel1.Controls.Add(Me.CPic9)
        Me.CustomPanel1.Controls.Add(Me.APic10)
        Me.CustomPanel1.Controls.Add(Me.BPic10)
        Me.CustomPanel1.Controls.Add(Me.BPic9)
        Me.CustomPanel1.Controls.Add(Me.APic9)
        Me.CustomPanel1.Controls.Add(Me.CPic8)
        Me.CustomPanel1.Controls.Add(Me.CPic6)
        Me.CustomPanel1.Controls.Add(Me.CPic5)
        Me.CustomPanel1.Controls.Add(Me.CPic7)
        Me.CustomPanel1.Controls.Add(Me.CPic4)
        Me.CustomPanel1.Controls.Add(Me.CPic2)
        Me.CustomPanel1.Controls.Add(Me.CPic1)
        Me.CustomPanel1.Controls.Add(Me.CPic3)
        Me.CustomPanel1.Controls.Add(Me.BPic8)
        Me.CustomPanel1.Controls.Add(Me.BPic6)
        Me.CustomPanel1.Controls.Add(Me.BPic5)
        Me.CustomPanel1.Controls.Add(Me.BPic7)
        Me.CustomPanel1.Controls.Add(Me.BPic4)
        Me.CustomPanel1.Controls.Add(Me.BPic2)
        Me.CustomPanel1.Controls.Add(Me.BPic1)
        Me.CustomPanel1.Controls.Add(Me.BPic3)
        Me.CustomPanel1.Controls.Add(Me.APic8)
        Me.CustomPanel1.Controls.Add(Me.APic6)
        Me.CustomPanel1.Controls.Add(Me.APic5)
        Me.CustomPanel1.Controls.Add(Me.APic7)
        Me.CustomPanel1.Controls.Add(Me.APic4)
        Me.CustomPanel1.Controls.Add(Me.APic2)
        Me.CustomPanel1.Controls.Add(Me.ButNext)
        Me.CustomPanel1.Controls.Add(Me.APic1)
        Me.CustomPanel1.Controls.Add(Me.APic3)
        Me.CustomPanel1.Controls.Add(Me.ButW)
        Me.CustomPanel1.Controls.Add(Me.ButV)
        Me.CustomPanel1.Location = New System.Drawing.Point(0, 57)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Size = New System.Drawing.Size(1270, 644)
        Me.CustomPanel1.TabIndex = 170
        Me.CustomPanel1.Visible = False
        '
        'PicForthRowStrip
        '
        Me.PicForthRowStrip.Image = My.Resources.Resources.Strip
        Me.PicForthRowStrip.Location = New System.Drawing.Point(27, 494)
        Me.PicForthRowStrip.Name = "PicForthRowStrip"
        Me.PicForthRowStrip.Size = New System.Drawing.Size(1207, 18)
        Me.PicForthRowStrip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicForthRowStrip.TabIndex = 441
        Me.PicForthRowStrip.TabStop = False
        '
        'PicThirdRowStrip
        '
        Me.PicThirdRowStrip.Image = My.Resources.Resources.Strip
        Me.PicThirdRowStrip.Location = New System.Drawing.Point(27, 331)
        Me.PicThirdRowStrip.Name = "PicThirdRowStrip"
        Me.PicThirdRowStrip.Size = New System.Drawing.Size(1207, 18)
        Me.PicThirdRowStrip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicThirdRowStrip.TabIndex = 434
        Me.PicThirdRowStrip.TabStop = False
        '
        'PicSecondRowStrip
        '
        Me.PicSecondRowStrip.Image = My.Resources.Resources.Strip
        Me.PicSecondRowStrip.Location = New System.Drawing.Point(27, 168)
        Me.PicSecondRowStrip.Name = "PicSecondRowStrip"
        Me.PicSecondRowStrip.Size = New System.Drawing.Size(1207, 18)
        Me.PicSecondRowStrip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSecondRowStrip.TabIndex = 427
        Me.PicSecondRowStrip.TabStop = False
        '
        'PicFirstRowStrip
        '
        Me.PicFirstRowStrip.ErrorImage = My.Resources.Resources.StripesBlack
        Me.PicFirstRowStrip.Image = My.Resources.Resources.Strip
        Me.PicFirstRowStrip.Location = New System.Drawing.Point(27, 4)
        Me.PicFirstRowStrip.Name = "PicFirstRowStrip"
        Me.PicFirstRowStrip.Size = New System.Drawing.Size(1207, 18)
        Me.PicFirstRowStrip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFirstRowStrip.TabIndex = 420
        Me.PicFirstRowStrip.TabStop = False
        '
        'VisualRater
        '
        Me.VisualRater.AutoSize = True
        Me.VisualRater.CurrentRating = 0
        Me.VisualRater.Enabled = False
        Me.VisualRater.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualRater.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.VisualRater.LabelShow = False
        Me.VisualRater.LabelText = "RateLabel"
        Me.VisualRater.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.VisualRater.Location = New System.Drawing.Point(33, 576)
        Me.VisualRater.Margin = New System.Windows.Forms.Padding(4)
        Me.VisualRater.Name = "VisualRater"
        Me.VisualRater.RadiusInner = 2.0!
        Me.VisualRater.RadiusOuter = 10.0!
        Me.VisualRater.ShapeBorderEmptyColor = System.Drawing.Color.White
        Me.VisualRater.ShapeBorderFilledColor = System.Drawing.Color.Black
        Me.VisualRater.ShapeBorderHoverColor = System.Drawing.Color.Black
        Me.VisualRater.ShapeColorEmpty = System.Drawing.Color.Black
        Me.VisualRater.ShapeColorFill = System.Drawing.Color.DodgerBlue
        Me.VisualRater.ShapeColorHover = System.Drawing.Color.Gold
        Me.VisualRater.ShapeGap = 9
        Me.VisualRater.ShapeNumberColor = System.Drawing.Color.White
        Me.VisualRater.Size = New System.Drawing.Size(148, 30)
        Me.VisualRater.TabIndex = 511
        Me.ToolTip.SetToolTip(Me.VisualRater, "Your Rating")
        '
        'LblVTotalRating
        '
        Me.LblVTotalRating.BackColor = System.Drawing.Color.Yellow
        Me.LblVTotalRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblVTotalRating.Location = New System.Drawing.Point(196, 586)
        Me.LblVTotalRating.Name = "LblVTotalRating"
        Me.LblVTotalRating.Size = New System.Drawing.Size(33, 16)
        Me.LblVTotalRating.TabIndex = 510
        Me.LblVTotalRating.Text = "0"
        Me.LblVTotalRating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicVRating
        '
        Me.PicVRating.BackgroundImage = CType(resources.GetObject("PicVRating.BackgroundImage"), System.Drawing.Image)
        Me.PicVRating.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicVRating.Location = New System.Drawing.Point(190, 580)
        Me.PicVRating.Name = "PicVRating"
        Me.PicVRating.Size = New System.Drawing.Size(68, 30)
        Me.PicVRating.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicVRating.TabIndex = 509
        Me.PicVRating.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicVRating, "Total Recommendations")
        '
        'ButZ
        '
        Me.ButZ.BackColor = System.Drawing.Color.Black
        Me.ButZ.FlatAppearance.BorderSize = 0
        Me.ButZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButZ.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButZ.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButZ.Location = New System.Drawing.Point(1205, 542)
        Me.ButZ.Name = "ButZ"
        Me.ButZ.Size = New System.Drawing.Size(30, 40)
        Me.ButZ.TabIndex = 508
        Me.ButZ.Text = "Z"
        Me.ButZ.UseVisualStyleBackColor = False
        '
        'ButY
        '
        Me.ButY.BackColor = System.Drawing.Color.Black
        Me.ButY.FlatAppearance.BorderSize = 0
        Me.ButY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButY.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButY.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButY.Location = New System.Drawing.Point(1184, 543)
        Me.ButY.Name = "ButY"
        Me.ButY.Size = New System.Drawing.Size(28, 39)
        Me.ButY.TabIndex = 507
        Me.ButY.Text = "Y"
        Me.ButY.UseVisualStyleBackColor = False
        '
        'ButX
        '
        Me.ButX.BackColor = System.Drawing.Color.Black
        Me.ButX.FlatAppearance.BorderSize = 0
        Me.ButX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButX.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButX.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButX.Location = New System.Drawing.Point(1162, 543)
        Me.ButX.Name = "ButX"
        Me.ButX.Size = New System.Drawing.Size(31, 39)
        Me.ButX.TabIndex = 506
        Me.ButX.Text = "X"
        Me.ButX.UseVisualStyleBackColor = False
        '
        'ButU
        '
        Me.ButU.BackColor = System.Drawing.Color.Black
        Me.ButU.FlatAppearance.BorderSize = 0
        Me.ButU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButU.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButU.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButU.Location = New System.Drawing.Point(1083, 543)
        Me.ButU.Name = "ButU"
        Me.ButU.Size = New System.Drawing.Size(31, 39)
        Me.ButU.TabIndex = 503
        Me.ButU.Text = "U"
        Me.ButU.UseVisualStyleBackColor = False
        '
        'ButT
        '
        Me.ButT.BackColor = System.Drawing.Color.Black
        Me.ButT.FlatAppearance.BorderSize = 0
        Me.ButT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButT.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButT.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButT.Location = New System.Drawing.Point(1061, 543)
        Me.ButT.Name = "ButT"
        Me.ButT.Size = New System.Drawing.Size(26, 39)
        Me.ButT.TabIndex = 502
        Me.ButT.Text = "T"
        Me.ButT.UseVisualStyleBackColor = False
        '
        'ButS
        '
        Me.ButS.BackColor = System.Drawing.Color.Black
        Me.ButS.FlatAppearance.BorderSize = 0
        Me.ButS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButS.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButS.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButS.Location = New System.Drawing.Point(1035, 543)
        Me.ButS.Name = "ButS"
        Me.ButS.Size = New System.Drawing.Size(27, 39)
        Me.ButS.TabIndex = 501
        Me.ButS.Text = "S"
        Me.ButS.UseVisualStyleBackColor = False
        '
        'ButR
        '
        Me.ButR.BackColor = System.Drawing.Color.Black
        Me.ButR.FlatAppearance.BorderSize = 0
        Me.ButR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButR.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButR.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButR.Location = New System.Drawing.Point(1009, 543)
        Me.ButR.Name = "ButR"
        Me.ButR.Size = New System.Drawing.Size(27, 39)
        Me.ButR.TabIndex = 500
        Me.ButR.Text = "R"
        Me.ButR.UseVisualStyleBackColor = False
        '
        'ButQ
        '
        Me.ButQ.BackColor = System.Drawing.Color.Black
        Me.ButQ.FlatAppearance.BorderSize = 0
        Me.ButQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButQ.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButQ.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButQ.Location = New System.Drawing.Point(984, 543)
        Me.ButQ.Name = "ButQ"
        Me.ButQ.Size = New System.Drawing.Size(32, 39)
        Me.ButQ.TabIndex = 499
        Me.ButQ.Text = "Q"
        Me.ButQ.UseVisualStyleBackColor = False
        '
        'ButP
        '
        Me.ButP.BackColor = System.Drawing.Color.Black
        Me.ButP.FlatAppearance.BorderSize = 0
        Me.ButP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButP.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButP.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButP.Location = New System.Drawing.Point(965, 543)
        Me.ButP.Name = "ButP"
        Me.ButP.Size = New System.Drawing.Size(26, 39)
        Me.ButP.TabIndex = 498
        Me.ButP.Text = "P"
        Me.ButP.UseVisualStyleBackColor = False
        '
        'ButO
        '
        Me.ButO.BackColor = System.Drawing.Color.Black
        Me.ButO.FlatAppearance.BorderSize = 0
        Me.ButO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButO.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButO.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButO.Location = New System.Drawing.Point(943, 543)
        Me.ButO.Name = "ButO"
        Me.ButO.Size = New System.Drawing.Size(26, 39)
        Me.ButO.TabIndex = 497
        Me.ButO.Text = "O"
        Me.ButO.UseVisualStyleBackColor = False
        '
        'ButN
        '
        Me.ButN.BackColor = System.Drawing.Color.Black
        Me.ButN.FlatAppearance.BorderSize = 0
        Me.ButN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButN.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButN.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButN.Location = New System.Drawing.Point(1208, 514)
        Me.ButN.Name = "ButN"
        Me.ButN.Size = New System.Drawing.Size(25, 39)
        Me.ButN.TabIndex = 496
        Me.ButN.Text = "N"
        Me.ButN.UseVisualStyleBackColor = False
        '
        'ButM
        '
        Me.ButM.BackColor = System.Drawing.Color.Black
        Me.ButM.FlatAppearance.BorderSize = 0
        Me.ButM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButM.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButM.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButM.Location = New System.Drawing.Point(1182, 514)
        Me.ButM.Name = "ButM"
        Me.ButM.Size = New System.Drawing.Size(29, 35)
        Me.ButM.TabIndex = 495
        Me.ButM.Text = "M"
        Me.ButM.UseVisualStyleBackColor = False
        '
        'ButL
        '
        Me.ButL.BackColor = System.Drawing.Color.Black
        Me.ButL.FlatAppearance.BorderSize = 0
        Me.ButL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButL.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButL.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButL.Location = New System.Drawing.Point(1162, 514)
        Me.ButL.Name = "ButL"
        Me.ButL.Size = New System.Drawing.Size(32, 35)
        Me.ButL.TabIndex = 494
        Me.ButL.Text = "L"
        Me.ButL.UseVisualStyleBackColor = False
        '
        'ButK
        '
        Me.ButK.BackColor = System.Drawing.Color.Black
        Me.ButK.FlatAppearance.BorderSize = 0
        Me.ButK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButK.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButK.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButK.Location = New System.Drawing.Point(1146, 514)
        Me.ButK.Name = "ButK"
        Me.ButK.Size = New System.Drawing.Size(24, 35)
        Me.ButK.TabIndex = 493
        Me.ButK.Text = "K"
        Me.ButK.UseVisualStyleBackColor = False
        '
        'ButJ
        '
        Me.ButJ.BackColor = System.Drawing.Color.Black
        Me.ButJ.FlatAppearance.BorderSize = 0
        Me.ButJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButJ.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButJ.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButJ.Location = New System.Drawing.Point(1123, 514)
        Me.ButJ.Name = "ButJ"
        Me.ButJ.Size = New System.Drawing.Size(30, 35)
        Me.ButJ.TabIndex = 492
        Me.ButJ.Text = "J"
        Me.ButJ.UseVisualStyleBackColor = False
        '
        'ButI
        '
        Me.ButI.BackColor = System.Drawing.Color.Black
        Me.ButI.FlatAppearance.BorderSize = 0
        Me.ButI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButI.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButI.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButI.Location = New System.Drawing.Point(1107, 514)
        Me.ButI.Name = "ButI"
        Me.ButI.Size = New System.Drawing.Size(20, 35)
        Me.ButI.TabIndex = 491
        Me.ButI.Text = "I"
        Me.ButI.UseVisualStyleBackColor = False
        '
        'ButH
        '
        Me.ButH.BackColor = System.Drawing.Color.Black
        Me.ButH.FlatAppearance.BorderSize = 0
        Me.ButH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButH.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButH.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButH.Location = New System.Drawing.Point(1084, 514)
        Me.ButH.Name = "ButH"
        Me.ButH.Size = New System.Drawing.Size(28, 35)
        Me.ButH.TabIndex = 490
        Me.ButH.Text = "H"
        Me.ButH.UseVisualStyleBackColor = False
        '
        'ButG
        '
        Me.ButG.BackColor = System.Drawing.Color.Black
        Me.ButG.FlatAppearance.BorderSize = 0
        Me.ButG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButG.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButG.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButG.Location = New System.Drawing.Point(1060, 514)
        Me.ButG.Name = "ButG"
        Me.ButG.Size = New System.Drawing.Size(27, 35)
        Me.ButG.TabIndex = 489
        Me.ButG.Text = "G"
        Me.ButG.UseVisualStyleBackColor = False
        '
        'ButF
        '
        Me.ButF.BackColor = System.Drawing.Color.Black
        Me.ButF.FlatAppearance.BorderSize = 0
        Me.ButF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButF.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButF.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButF.Location = New System.Drawing.Point(1036, 514)
        Me.ButF.Name = "ButF"
        Me.ButF.Size = New System.Drawing.Size(27, 35)
        Me.ButF.TabIndex = 488
        Me.ButF.Text = "F"
        Me.ButF.UseVisualStyleBackColor = False
        '
        'ButE
        '
        Me.ButE.BackColor = System.Drawing.Color.Black
        Me.ButE.FlatAppearance.BorderSize = 0
        Me.ButE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButE.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButE.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButE.Location = New System.Drawing.Point(1010, 514)
        Me.ButE.Name = "ButE"
        Me.ButE.Size = New System.Drawing.Size(28, 35)
        Me.ButE.TabIndex = 487
        Me.ButE.Text = "E"
        Me.ButE.UseVisualStyleBackColor = False
        '
        'ButD
        '
        Me.ButD.BackColor = System.Drawing.Color.Black
        Me.ButD.FlatAppearance.BorderSize = 0
        Me.ButD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButD.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButD.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButD.Location = New System.Drawing.Point(990, 514)
        Me.ButD.Name = "ButD"
        Me.ButD.Size = New System.Drawing.Size(22, 35)
        Me.ButD.TabIndex = 486
        Me.ButD.Text = "D"
        Me.ButD.UseVisualStyleBackColor = False
        '
        'ButC
        '
        Me.ButC.BackColor = System.Drawing.Color.Black
        Me.ButC.FlatAppearance.BorderSize = 0
        Me.ButC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButC.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButC.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButC.Location = New System.Drawing.Point(963, 514)
        Me.ButC.Name = "ButC"
        Me.ButC.Size = New System.Drawing.Size(32, 35)
        Me.ButC.TabIndex = 485
        Me.ButC.Text = "C"
        Me.ButC.UseVisualStyleBackColor = False
        '
        'ButB
        '
        Me.ButB.BackColor = System.Drawing.Color.Black
        Me.ButB.FlatAppearance.BorderSize = 0
        Me.ButB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButB.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButB.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButB.Location = New System.Drawing.Point(943, 514)
        Me.ButB.Name = "ButB"
        Me.ButB.Size = New System.Drawing.Size(26, 35)
        Me.ButB.TabIndex = 484
        Me.ButB.Text = "B"
        Me.ButB.UseVisualStyleBackColor = False
        '
        'ButA
        '
        Me.ButA.BackColor = System.Drawing.Color.Black
        Me.ButA.FlatAppearance.BorderSize = 0
        Me.ButA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButA.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButA.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButA.Location = New System.Drawing.Point(920, 514)
        Me.ButA.Name = "ButA"
        Me.ButA.Size = New System.Drawing.Size(27, 35)
        Me.ButA.TabIndex = 483
        Me.ButA.Text = "A"
        Me.ButA.UseVisualStyleBackColor = False
        '
        'But09
        '
        Me.But09.BackColor = System.Drawing.Color.Black
        Me.But09.FlatAppearance.BorderSize = 0
        Me.But09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But09.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But09.ForeColor = System.Drawing.Color.OrangeRed
        Me.But09.Location = New System.Drawing.Point(871, 514)
        Me.But09.Name = "But09"
        Me.But09.Size = New System.Drawing.Size(55, 35)
        Me.But09.TabIndex = 482
        Me.But09.Text = "0-9"
        Me.But09.UseVisualStyleBackColor = False
        '
        'ButPrev
        '
        Me.ButPrev.BackColor = System.Drawing.Color.Black
        Me.ButPrev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButPrev.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButPrev.Location = New System.Drawing.Point(1033, 591)
        Me.ButPrev.Name = "ButPrev"
        Me.ButPrev.Size = New System.Drawing.Size(96, 30)
        Me.ButPrev.TabIndex = 481
        Me.ButPrev.Text = "Previous"
        Me.ButPrev.UseVisualStyleBackColor = False
        '
        'LblCast3
        '
        Me.LblCast3.AutoSize = True
        Me.LblCast3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCast3.ForeColor = System.Drawing.Color.White
        Me.LblCast3.Location = New System.Drawing.Point(288, 592)
        Me.LblCast3.Name = "LblCast3"
        Me.LblCast3.Size = New System.Drawing.Size(63, 19)
        Me.LblCast3.TabIndex = 456
        Me.LblCast3.Text = "Label9"
        '
        'LblCast2
        '
        Me.LblCast2.AutoSize = True
        Me.LblCast2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCast2.ForeColor = System.Drawing.Color.White
        Me.LblCast2.Location = New System.Drawing.Point(288, 572)
        Me.LblCast2.Name = "LblCast2"
        Me.LblCast2.Size = New System.Drawing.Size(63, 19)
        Me.LblCast2.TabIndex = 455
        Me.LblCast2.Text = "Label8"
        '
        'LblCast1
        '
        Me.LblCast1.AutoSize = True
        Me.LblCast1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCast1.ForeColor = System.Drawing.Color.White
        Me.LblCast1.Location = New System.Drawing.Point(288, 551)
        Me.LblCast1.Name = "LblCast1"
        Me.LblCast1.Size = New System.Drawing.Size(63, 19)
        Me.LblCast1.TabIndex = 454
        Me.LblCast1.Text = "Label7"
        '
        'PicCast3
        '
        Me.PicCast3.Location = New System.Drawing.Point(509, 552)
        Me.PicCast3.Name = "PicCast3"
        Me.PicCast3.Size = New System.Drawing.Size(55, 65)
        Me.PicCast3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast3.TabIndex = 453
        Me.PicCast3.TabStop = False
        '
        'PicCast2
        '
        Me.PicCast2.Location = New System.Drawing.Point(432, 552)
        Me.PicCast2.Name = "PicCast2"
        Me.PicCast2.Size = New System.Drawing.Size(55, 65)
        Me.PicCast2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast2.TabIndex = 452
        Me.PicCast2.TabStop = False
        '
        'PicCast1
        '
        Me.PicCast1.Location = New System.Drawing.Point(357, 552)
        Me.PicCast1.Name = "PicCast1"
        Me.PicCast1.Size = New System.Drawing.Size(55, 65)
        Me.PicCast1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCast1.TabIndex = 451
        Me.PicCast1.TabStop = False
        '
        'Pic10Star
        '
        Me.Pic10Star.Location = New System.Drawing.Point(236, 552)
        Me.Pic10Star.Name = "Pic10Star"
        Me.Pic10Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic10Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic10Star.TabIndex = 419
        Me.Pic10Star.TabStop = False
        '
        'Pic1Star
        '
        Me.Pic1Star.Location = New System.Drawing.Point(38, 552)
        Me.Pic1Star.Name = "Pic1Star"
        Me.Pic1Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic1Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic1Star.TabIndex = 418
        Me.Pic1Star.TabStop = False
        '
        'Pic7Star
        '
        Me.Pic7Star.Location = New System.Drawing.Point(170, 552)
        Me.Pic7Star.Name = "Pic7Star"
        Me.Pic7Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic7Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic7Star.TabIndex = 415
        Me.Pic7Star.TabStop = False
        '
        'Pic9Star
        '
        Me.Pic9Star.Location = New System.Drawing.Point(214, 552)
        Me.Pic9Star.Name = "Pic9Star"
        Me.Pic9Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic9Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic9Star.TabIndex = 417
        Me.Pic9Star.TabStop = False
        '
        'Pic8Star
        '
        Me.Pic8Star.Location = New System.Drawing.Point(192, 552)
        Me.Pic8Star.Name = "Pic8Star"
        Me.Pic8Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic8Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic8Star.TabIndex = 416
        Me.Pic8Star.TabStop = False
        '
        'Pic6Star
        '
        Me.Pic6Star.Location = New System.Drawing.Point(148, 552)
        Me.Pic6Star.Name = "Pic6Star"
        Me.Pic6Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic6Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic6Star.TabIndex = 414
        Me.Pic6Star.TabStop = False
        '
        'Pic5Star
        '
        Me.Pic5Star.Location = New System.Drawing.Point(126, 552)
        Me.Pic5Star.Name = "Pic5Star"
        Me.Pic5Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic5Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic5Star.TabIndex = 413
        Me.Pic5Star.TabStop = False
        '
        'Pic4Star
        '
        Me.Pic4Star.Location = New System.Drawing.Point(104, 552)
        Me.Pic4Star.Name = "Pic4Star"
        Me.Pic4Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic4Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic4Star.TabIndex = 412
        Me.Pic4Star.TabStop = False
        '
        'Pic3Star
        '
        Me.Pic3Star.Location = New System.Drawing.Point(82, 552)
        Me.Pic3Star.Name = "Pic3Star"
        Me.Pic3Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic3Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic3Star.TabIndex = 411
        Me.Pic3Star.TabStop = False
        '
        'Pic2Star
        '
        Me.Pic2Star.Location = New System.Drawing.Point(60, 552)
        Me.Pic2Star.Name = "Pic2Star"
        Me.Pic2Star.Size = New System.Drawing.Size(22, 21)
        Me.Pic2Star.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic2Star.TabIndex = 410
        Me.Pic2Star.TabStop = False
        '
        'LblFilmName
        '
        Me.LblFilmName.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilmName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblFilmName.Location = New System.Drawing.Point(33, 518)
        Me.LblFilmName.Name = "LblFilmName"
        Me.LblFilmName.Size = New System.Drawing.Size(682, 30)
        Me.LblFilmName.TabIndex = 409
        '
        'CPic10
        '
        Me.CPic10.Location = New System.Drawing.Point(1121, 353)
        Me.CPic10.Name = "CPic10"
        Me.CPic10.Size = New System.Drawing.Size(110, 140)
        Me.CPic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic10.TabIndex = 380
        Me.CPic10.TabStop = False
        '
        'CPic9
        '
        Me.CPic9.Location = New System.Drawing.Point(1001, 353)
        Me.CPic9.Name = "CPic9"
        Me.CPic9.Size = New System.Drawing.Size(110, 140)
        Me.CPic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic9.TabIndex = 379
        Me.CPic9.TabStop = False
        '
        'APic10
        '
        Me.APic10.Location = New System.Drawing.Point(1122, 25)
        Me.APic10.Name = "APic10"
        Me.APic10.Size = New System.Drawing.Size(110, 140)
        Me.APic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic10.TabIndex = 378
        Me.APic10.TabStop = False
        '
        'BPic10
        '
        Me.BPic10.Location = New System.Drawing.Point(1122, 190)
        Me.BPic10.Name = "BPic10"
        Me.BPic10.Size = New System.Drawing.Size(110, 140)
        Me.BPic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic10.TabIndex = 377
        Me.BPic10.TabStop = False
        '
        'BPic9
        '
        Me.BPic9.Location = New System.Drawing.Point(1001, 190)
        Me.BPic9.Name = "BPic9"
        Me.BPic9.Size = New System.Drawing.Size(110, 140)
        Me.BPic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic9.TabIndex = 376
        Me.BPic9.TabStop = False
        '
        'APic9
        '
        Me.APic9.Location = New System.Drawing.Point(1001, 24)
        Me.APic9.Name = "APic9"
        Me.APic9.Size = New System.Drawing.Size(110, 140)
        Me.APic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic9.TabIndex = 375
        Me.APic9.TabStop = False
        '
        'CPic8
        '
        Me.CPic8.Location = New System.Drawing.Point(879, 353)
        Me.CPic8.Name = "CPic8"
        Me.CPic8.Size = New System.Drawing.Size(110, 140)
        Me.CPic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic8.TabIndex = 374
        Me.CPic8.TabStop = False
        '
        'CPic6
        '
        Me.CPic6.Location = New System.Drawing.Point(635, 353)
        Me.CPic6.Name = "CPic6"
        Me.CPic6.Size = New System.Drawing.Size(110, 140)
        Me.CPic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic6.TabIndex = 373
        Me.CPic6.TabStop = False
        '
        'CPic5
        '
        Me.CPic5.Location = New System.Drawing.Point(514, 353)
        Me.CPic5.Name = "CPic5"
        Me.CPic5.Size = New System.Drawing.Size(110, 140)
        Me.CPic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic5.TabIndex = 372
        Me.CPic5.TabStop = False
        '
        'CPic7
        '
        Me.CPic7.Location = New System.Drawing.Point(757, 353)
        Me.CPic7.Name = "CPic7"
        Me.CPic7.Size = New System.Drawing.Size(110, 140)
        Me.CPic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic7.TabIndex = 371
        Me.CPic7.TabStop = False
        '
        'CPic4
        '
        Me.CPic4.Location = New System.Drawing.Point(393, 353)
        Me.CPic4.Name = "CPic4"
        Me.CPic4.Size = New System.Drawing.Size(110, 140)
        Me.CPic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic4.TabIndex = 370
        Me.CPic4.TabStop = False
        '
        'CPic2
        '
        Me.CPic2.Location = New System.Drawing.Point(153, 353)
        Me.CPic2.Name = "CPic2"
        Me.CPic2.Size = New System.Drawing.Size(110, 140)
        Me.CPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic2.TabIndex = 369
        Me.CPic2.TabStop = False
        '
        'CPic1
        '
        Me.CPic1.Location = New System.Drawing.Point(32, 353)
        Me.CPic1.Name = "CPic1"
        Me.CPic1.Size = New System.Drawing.Size(110, 140)
        Me.CPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic1.TabIndex = 368
        Me.CPic1.TabStop = False
        '
        'CPic3
        '
        Me.CPic3.Location = New System.Drawing.Point(273, 353)
        Me.CPic3.Name = "CPic3"
        Me.CPic3.Size = New System.Drawing.Size(110, 140)
        Me.CPic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CPic3.TabIndex = 367
        Me.CPic3.TabStop = False
        '
        'BPic8
        '
        Me.BPic8.Location = New System.Drawing.Point(879, 190)
        Me.BPic8.Name = "BPic8"
        Me.BPic8.Size = New System.Drawing.Size(110, 140)
        Me.BPic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic8.TabIndex = 366
        Me.BPic8.TabStop = False
        '
        'BPic6
        '
        Me.BPic6.Location = New System.Drawing.Point(635, 190)
        Me.BPic6.Name = "BPic6"
        Me.BPic6.Size = New System.Drawing.Size(110, 140)
        Me.BPic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic6.TabIndex = 365
        Me.BPic6.TabStop = False
        '
        'BPic5
        '
        Me.BPic5.Location = New System.Drawing.Point(514, 190)
        Me.BPic5.Name = "BPic5"
        Me.BPic5.Size = New System.Drawing.Size(110, 140)
        Me.BPic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic5.TabIndex = 364
        Me.BPic5.TabStop = False
        '
        'BPic7
        '
        Me.BPic7.Location = New System.Drawing.Point(757, 190)
        Me.BPic7.Name = "BPic7"
        Me.BPic7.Size = New System.Drawing.Size(110, 140)
        Me.BPic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic7.TabIndex = 363
        Me.BPic7.TabStop = False
        '
        'BPic4
        '
        Me.BPic4.Location = New System.Drawing.Point(393, 190)
        Me.BPic4.Name = "BPic4"
        Me.BPic4.Size = New System.Drawing.Size(110, 140)
        Me.BPic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic4.TabIndex = 362
        Me.BPic4.TabStop = False
        '
        'BPic2
        '
        Me.BPic2.Location = New System.Drawing.Point(153, 190)
        Me.BPic2.Name = "BPic2"
        Me.BPic2.Size = New System.Drawing.Size(110, 140)
        Me.BPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic2.TabIndex = 361
        Me.BPic2.TabStop = False
        '
        'BPic1
        '
        Me.BPic1.Location = New System.Drawing.Point(32, 190)
        Me.BPic1.Name = "BPic1"
        Me.BPic1.Size = New System.Drawing.Size(110, 140)
        Me.BPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic1.TabIndex = 359
        Me.BPic1.TabStop = False
        '
        'BPic3
        '
        Me.BPic3.Location = New System.Drawing.Point(273, 190)
        Me.BPic3.Name = "BPic3"
        Me.BPic3.Size = New System.Drawing.Size(110, 140)
        Me.BPic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BPic3.TabIndex = 357
        Me.BPic3.TabStop = False
        '
        'APic8
        '
        Me.APic8.Location = New System.Drawing.Point(879, 25)
        Me.APic8.Name = "APic8"
        Me.APic8.Size = New System.Drawing.Size(110, 140)
        Me.APic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic8.TabIndex = 355
        Me.APic8.TabStop = False
        '
        'APic6
        '
        Me.APic6.Location = New System.Drawing.Point(635, 25)
        Me.APic6.Name = "APic6"
        Me.APic6.Size = New System.Drawing.Size(110, 140)
        Me.APic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic6.TabIndex = 353
        Me.APic6.TabStop = False
        '
        'APic5
        '
        Me.APic5.Location = New System.Drawing.Point(514, 25)
        Me.APic5.Name = "APic5"
        Me.APic5.Size = New System.Drawing.Size(110, 140)
        Me.APic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic5.TabIndex = 351
        Me.APic5.TabStop = False
        '
        'APic7
        '
        Me.APic7.Location = New System.Drawing.Point(757, 25)
        Me.APic7.Name = "APic7"
        Me.APic7.Size = New System.Drawing.Size(110, 140)
        Me.APic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic7.TabIndex = 350
        Me.APic7.TabStop = False
        '
        'APic4
        '
        Me.APic4.Location = New System.Drawing.Point(393, 25)
        Me.APic4.Name = "APic4"
        Me.APic4.Size = New System.Drawing.Size(110, 140)
        Me.APic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic4.TabIndex = 347
        Me.APic4.TabStop = False
        '
        'APic2
        '
        Me.APic2.Location = New System.Drawing.Point(153, 25)
        Me.APic2.Name = "APic2"
        Me.APic2.Size = New System.Drawing.Size(110, 140)
        Me.APic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic2.TabIndex = 344
        Me.APic2.TabStop = False
        '
        'ButNext
        '
        Me.ButNext.BackColor = System.Drawing.Color.Black
        Me.ButNext.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButNext.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButNext.Location = New System.Drawing.Point(1135, 591)
        Me.ButNext.Name = "ButNext"
        Me.ButNext.Size = New System.Drawing.Size(96, 30)
        Me.ButNext.TabIndex = 342
        Me.ButNext.Text = "Next"
        Me.ButNext.UseVisualStyleBackColor = False
        '
        'APic1
        '
        Me.APic1.Location = New System.Drawing.Point(32, 25)
        Me.APic1.Name = "APic1"
        Me.APic1.Size = New System.Drawing.Size(110, 140)
        Me.APic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic1.TabIndex = 340
        Me.APic1.TabStop = False
        '
        'APic3
        '
        Me.APic3.Location = New System.Drawing.Point(273, 25)
        Me.APic3.Name = "APic3"
        Me.APic3.Size = New System.Drawing.Size(110, 140)
        Me.APic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.APic3.TabIndex = 339
        Me.APic3.TabStop = False
        '
        'ButW
        '
        Me.ButW.BackColor = System.Drawing.Color.Black
        Me.ButW.FlatAppearance.BorderSize = 0
        Me.ButW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButW.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButW.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButW.Location = New System.Drawing.Point(1131, 542)
        Me.ButW.Name = "ButW"
        Me.ButW.Size = New System.Drawing.Size(42, 40)
        Me.ButW.TabIndex = 505
        Me.ButW.Text = "W"
        Me.ButW.UseVisualStyleBackColor = False
        '
        'ButV
        '
        Me.ButV.BackColor = System.Drawing.Color.Black
        Me.ButV.FlatAppearance.BorderSize = 0
        Me.ButV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButV.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButV.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButV.Location = New System.Drawing.Point(1110, 543)
        Me.ButV.Name = "ButV"
        Me.ButV.Size = New System.Drawing.Size(30, 39)
        Me.ButV.TabIndex = 504
        Me.ButV.Text = "V"
        Me.ButV.UseVisualStyleBackColor = False
        '
        'MainPanel
        '
        Me.MainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainPanel.BackColor = System.Drawing.Color.Black
        Me.MainPanel.BackColor2 = System.Drawing.Color.Black
        Me.MainPanel.Controls.Add(Me.PanPicFilm)
        Me.MainPanel.Controls.Add(Me.GrpDirector)
        Me.MainPanel.Controls.Add(Me.GrpQuote)
        Me.MainPanel.Controls.Add(Me.PicLarge)
        Me.MainPanel.Controls.Add(Me.ButTweet)
        Me.MainPanel.Controls.Add(Me.CmbGenre)
        Me.MainPanel.Controls.Add(Me.ButExpand)
        Me.MainPanel.Controls.Add(Me.LblGenre)
        Me.MainPanel.Controls.Add(Me.LblTime)
        Me.MainPanel.Controls.Add(Me.Label6)
        Me.MainPanel.Controls.Add(Me.LblGenreCaption)
        Me.MainPanel.Controls.Add(Me.TxtPlot)
        Me.MainPanel.Controls.Add(Me.ButVisual)
        Me.MainPanel.Controls.Add(Me.ButSoundtrack)
        Me.MainPanel.Controls.Add(Me.FilmView)
        Me.MainPanel.Controls.Add(Me.ButShare)
        Me.MainPanel.Controls.Add(Me.LblUsersRating)
        Me.MainPanel.Controls.Add(Me.LblUsers)
        Me.MainPanel.Controls.Add(Me.LblCriticsRating)
        Me.MainPanel.Controls.Add(Me.LblCritics)
        Me.MainPanel.Controls.Add(Me.Label3)
        Me.MainPanel.Controls.Add(Me.PicStrip1)
        Me.MainPanel.Controls.Add(Me.PicStrip2)
        Me.MainPanel.Controls.Add(Me.PicStrip3)
        Me.MainPanel.Controls.Add(Me.PicStrip4)
        Me.MainPanel.Controls.Add(Me.TxtQuote)
        Me.MainPanel.Controls.Add(Me.Web)
        Me.MainPanel.Controls.Add(Me.LblYear)
        Me.MainPanel.Controls.Add(Me.Label1)
        Me.MainPanel.Controls.Add(Me.ButSearch)
        Me.MainPanel.Controls.Add(Me.PicFiller)
        Me.MainPanel.Controls.Add(Me.PictureBox6)
        Me.MainPanel.Controls.Add(Me.PictureBox5)
        Me.MainPanel.Controls.Add(Me.LblBoxOffice)
        Me.MainPanel.Controls.Add(Me.LblRating)
        Me.MainPanel.Controls.Add(Me.Panel2)
        Me.MainPanel.Controls.Add(Me.PicTrailer)
        Me.MainPanel.Controls.Add(Me.PicStar10)
        Me.MainPanel.Controls.Add(Me.PictureBox3)
        Me.MainPanel.Controls.Add(Me.PicStar1)
        Me.MainPanel.Controls.Add(Me.PictureBox1)
        Me.MainPanel.Controls.Add(Me.Label2)
        Me.MainPanel.Controls.Add(Me.Panel1)
        Me.MainPanel.Controls.Add(Me.LblPhotoStrip)
        Me.MainPanel.Controls.Add(Me.LblTotal)
        Me.MainPanel.Controls.Add(Me.PicStar7)
        Me.MainPanel.Controls.Add(Me.PicStar9)
        Me.MainPanel.Controls.Add(Me.PicStar8)
        Me.MainPanel.Controls.Add(Me.PicStar6)
        Me.MainPanel.Controls.Add(Me.PicStar5)
        Me.MainPanel.Controls.Add(Me.PicStar4)
        Me.MainPanel.Controls.Add(Me.PicStar3)
        Me.MainPanel.Controls.Add(Me.PicStar2)
        Me.MainPanel.Controls.Add(Me.LblParental)
        Me.MainPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.MainPanel.Location = New System.Drawing.Point(3, 57)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1504, 710)
        Me.MainPanel.TabIndex = 102
        '
        'PanPicFilm
        '
        Me.PanPicFilm.Controls.Add(Me.PanTalriRenRating)
        Me.PanPicFilm.Controls.Add(Me.PicFilm)
        Me.PanPicFilm.Location = New System.Drawing.Point(429, 28)
        Me.PanPicFilm.Name = "PanPicFilm"
        Me.PanPicFilm.Size = New System.Drawing.Size(294, 295)
        Me.PanPicFilm.TabIndex = 351
        '
        'PanTalriRenRating
        '
        Me.PanTalriRenRating.Controls.Add(Me.StarRater)
        Me.PanTalriRenRating.Controls.Add(Me.Rater1)
        Me.PanTalriRenRating.Controls.Add(Me.LblURating)
        Me.PanTalriRenRating.Controls.Add(Me.PicURating)
        Me.PanTalriRenRating.Location = New System.Drawing.Point(0, -34)
        Me.PanTalriRenRating.Name = "PanTalriRenRating"
        Me.PanTalriRenRating.Size = New System.Drawing.Size(301, 32)
        Me.PanTalriRenRating.TabIndex = 150
        Me.ToolTip.SetToolTip(Me.PanTalriRenRating, "Only Registered Members Can Rate & Recommend Others..")
        '
        'StarRater
        '
        Me.StarRater.CurrentRating = 0
        Me.StarRater.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StarRater.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.StarRater.LabelShow = False
        Me.StarRater.LabelText = "RateLabel"
        Me.StarRater.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.StarRater.Location = New System.Drawing.Point(94, 0)
        Me.StarRater.Margin = New System.Windows.Forms.Padding(4)
        Me.StarRater.Name = "StarRater"
        Me.StarRater.RadiusInner = 2.0!
        Me.StarRater.RadiusOuter = 10.0!
        Me.StarRater.ShapeBorderEmptyColor = System.Drawing.Color.White
        Me.StarRater.ShapeBorderFilledColor = System.Drawing.Color.Black
        Me.StarRater.ShapeBorderHoverColor = System.Drawing.Color.Black
        Me.StarRater.ShapeColorEmpty = System.Drawing.Color.Black
        Me.StarRater.ShapeColorFill = System.Drawing.Color.DodgerBlue
        Me.StarRater.ShapeColorHover = System.Drawing.Color.Gold
        Me.StarRater.ShapeGap = 6
        Me.StarRater.ShapeNumberColor = System.Drawing.Color.White
        Me.StarRater.Size = New System.Drawing.Size(136, 30)
        Me.StarRater.TabIndex = 150
        '
        'Rater1
        '
        Me.Rater1.CurrentRating = 0
        Me.Rater1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rater1.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.Rater1.LabelShow = False
        Me.Rater1.LabelText = "RateLabel"
        Me.Rater1.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.Rater1.Location = New System.Drawing.Point(269, 1)
        Me.Rater1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rater1.MaxRating = 1
        Me.Rater1.Name = "Rater1"
        Me.Rater1.RadiusInner = 0.0!
        Me.Rater1.RadiusOuter = 10.0!
        Me.Rater1.Shape = ShaperRater.Rater.eShape.HeartShape
        Me.Rater1.ShapeBorderEmptyColor = System.Drawing.Color.White
        Me.Rater1.ShapeColorFill = System.Drawing.Color.Red
        Me.Rater1.ShapeColorHover = System.Drawing.Color.DeepSkyBlue
        Me.Rater1.Size = New System.Drawing.Size(35, 30)
        Me.Rater1.TabIndex = 149
        '
        'LblURating
        '
        Me.LblURating.BackColor = System.Drawing.Color.Yellow
        Me.LblURating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblURating.Location = New System.Drawing.Point(7, 7)
        Me.LblURating.Name = "LblURating"
        Me.LblURating.Size = New System.Drawing.Size(33, 16)
        Me.LblURating.TabIndex = 148
        Me.LblURating.Text = "0"
        Me.LblURating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicURating
        '
        Me.PicURating.BackgroundImage = CType(resources.GetObject("PicURating.BackgroundImage"), System.Drawing.Image)
        Me.PicURating.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicURating.Location = New System.Drawing.Point(1, 1)
        Me.PicURating.Name = "PicURating"
        Me.PicURating.Size = New System.Drawing.Size(68, 30)
        Me.PicURating.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicURating.TabIndex = 147
        Me.PicURating.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicURating, "Total Recommendations")
        '
        'PicFilm
        '
        Me.PicFilm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicFilm.Location = New System.Drawing.Point(0, 0)
        Me.PicFilm.Name = "PicFilm"
        Me.PicFilm.Size = New System.Drawing.Size(294, 295)
        Me.PicFilm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFilm.TabIndex = 143
        Me.PicFilm.TabStop = False
        '
        'GrpDirector
        '
        Me.GrpDirector.Controls.Add(Me.ButGrpDirectorClose)
        Me.GrpDirector.Controls.Add(Me.TxtBio)
        Me.GrpDirector.Controls.Add(Me.LblGrpDirector)
        Me.GrpDirector.Controls.Add(Me.PicKnown4)
        Me.GrpDirector.Controls.Add(Me.PicKnown3)
        Me.GrpDirector.Controls.Add(Me.PicKnown2)
        Me.GrpDirector.Controls.Add(Me.PicKnown1)
        Me.GrpDirector.Controls.Add(Me.PicDirector)
        Me.GrpDirector.Controls.Add(Me.Label10)
        Me.GrpDirector.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDirector.ForeColor = System.Drawing.Color.Gold
        Me.GrpDirector.Location = New System.Drawing.Point(743, 2)
        Me.GrpDirector.Name = "GrpDirector"
        Me.GrpDirector.Size = New System.Drawing.Size(517, 597)
        Me.GrpDirector.TabIndex = 350
        Me.GrpDirector.TabStop = False
        Me.GrpDirector.Text = "Director"
        Me.GrpDirector.Visible = False
        '
        'ButGrpDirectorClose
        '
        Me.ButGrpDirectorClose.AutoSize = True
        Me.ButGrpDirectorClose.BackgroundImage = CType(resources.GetObject("ButGrpDirectorClose.BackgroundImage"), System.Drawing.Image)
        Me.ButGrpDirectorClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButGrpDirectorClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButGrpDirectorClose.FlatAppearance.BorderSize = 0
        Me.ButGrpDirectorClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.ButGrpDirectorClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButGrpDirectorClose.Location = New System.Drawing.Point(497, 9)
        Me.ButGrpDirectorClose.Name = "ButGrpDirectorClose"
        Me.ButGrpDirectorClose.Size = New System.Drawing.Size(19, 24)
        Me.ButGrpDirectorClose.TabIndex = 351
        Me.ButGrpDirectorClose.TabStop = False
        Me.ButGrpDirectorClose.UseVisualStyleBackColor = True
        '
        'TxtBio
        '
        Me.TxtBio.BackColor = System.Drawing.Color.Black
        Me.TxtBio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBio.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtBio.DetectUrls = False
        Me.TxtBio.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBio.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TxtBio.Location = New System.Drawing.Point(10, 209)
        Me.TxtBio.Name = "TxtBio"
        Me.TxtBio.ReadOnly = True
        Me.TxtBio.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TxtBio.ShortcutsEnabled = False
        Me.TxtBio.Size = New System.Drawing.Size(501, 372)
        Me.TxtBio.TabIndex = 350
        Me.TxtBio.TabStop = False
        Me.TxtBio.Text = ""
        '
        'LblGrpDirector
        '
        Me.LblGrpDirector.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpDirector.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblGrpDirector.Location = New System.Drawing.Point(155, 19)
        Me.LblGrpDirector.Name = "LblGrpDirector"
        Me.LblGrpDirector.Size = New System.Drawing.Size(353, 33)
        Me.LblGrpDirector.TabIndex = 161
        Me.LblGrpDirector.Text = "James Cameron"
        Me.LblGrpDirector.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicKnown4
        '
        Me.PicKnown4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicKnown4.Location = New System.Drawing.Point(430, 84)
        Me.PicKnown4.Name = "PicKnown4"
        Me.PicKnown4.Size = New System.Drawing.Size(79, 103)
        Me.PicKnown4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKnown4.TabIndex = 92
        Me.PicKnown4.TabStop = False
        '
        'PicKnown3
        '
        Me.PicKnown3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicKnown3.Location = New System.Drawing.Point(339, 84)
        Me.PicKnown3.Name = "PicKnown3"
        Me.PicKnown3.Size = New System.Drawing.Size(79, 103)
        Me.PicKnown3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKnown3.TabIndex = 91
        Me.PicKnown3.TabStop = False
        '
        'PicKnown2
        '
        Me.PicKnown2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicKnown2.Location = New System.Drawing.Point(249, 84)
        Me.PicKnown2.Name = "PicKnown2"
        Me.PicKnown2.Size = New System.Drawing.Size(79, 103)
        Me.PicKnown2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKnown2.TabIndex = 90
        Me.PicKnown2.TabStop = False
        '
        'PicKnown1
        '
        Me.PicKnown1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicKnown1.Location = New System.Drawing.Point(160, 84)
        Me.PicKnown1.Name = "PicKnown1"
        Me.PicKnown1.Size = New System.Drawing.Size(79, 103)
        Me.PicKnown1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKnown1.TabIndex = 89
        Me.PicKnown1.TabStop = False
        '
        'PicDirector
        '
        Me.PicDirector.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicDirector.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicDirector.Location = New System.Drawing.Point(10, 23)
        Me.PicDirector.Name = "PicDirector"
        Me.PicDirector.Size = New System.Drawing.Size(126, 164)
        Me.PicDirector.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDirector.TabIndex = 82
        Me.PicDirector.TabStop = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label10.Location = New System.Drawing.Point(-1, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(524, 29)
        Me.Label10.TabIndex = 352
        Me.Label10.Text = "                    ________                                                                                 "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GrpQuote
        '
        Me.GrpQuote.Controls.Add(Me.TxtBigQuote)
        Me.GrpQuote.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpQuote.ForeColor = System.Drawing.Color.Gold
        Me.GrpQuote.Location = New System.Drawing.Point(742, 267)
        Me.GrpQuote.Name = "GrpQuote"
        Me.GrpQuote.Size = New System.Drawing.Size(517, 332)
        Me.GrpQuote.TabIndex = 349
        Me.GrpQuote.TabStop = False
        Me.GrpQuote.Text = "Quote"
        Me.GrpQuote.Visible = False
        '
        'TxtBigQuote
        '
        Me.TxtBigQuote.BackColor = System.Drawing.Color.Black
        Me.TxtBigQuote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBigQuote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtBigQuote.DetectUrls = False
        Me.TxtBigQuote.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBigQuote.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TxtBigQuote.Location = New System.Drawing.Point(6, 19)
        Me.TxtBigQuote.Name = "TxtBigQuote"
        Me.TxtBigQuote.ReadOnly = True
        Me.TxtBigQuote.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TxtBigQuote.ShortcutsEnabled = False
        Me.TxtBigQuote.Size = New System.Drawing.Size(504, 302)
        Me.TxtBigQuote.TabIndex = 349
        Me.TxtBigQuote.TabStop = False
        Me.TxtBigQuote.Text = ""
        '
        'PicLarge
        '
        Me.PicLarge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLarge.Location = New System.Drawing.Point(743, 267)
        Me.PicLarge.Name = "PicLarge"
        Me.PicLarge.Size = New System.Drawing.Size(517, 330)
        Me.PicLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLarge.TabIndex = 345
        Me.PicLarge.TabStop = False
        Me.PicLarge.Visible = False
        '
        'ButTweet
        '
        Me.ButTweet.BackgroundImage = My.Resources.Resources.Tweet
        Me.ButTweet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTweet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButTweet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButTweet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButTweet.ForeColor = System.Drawing.Color.White
        Me.ButTweet.Location = New System.Drawing.Point(448, 575)
        Me.ButTweet.Name = "ButTweet"
        Me.ButTweet.Size = New System.Drawing.Size(75, 23)
        Me.ButTweet.TabIndex = 4
        Me.ButTweet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButTweet.UseVisualStyleBackColor = True
        '
        'CmbGenre
        '
        Me.CmbGenre.BackColor = System.Drawing.Color.Black
        Me.CmbGenre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGenre.Font = New System.Drawing.Font("Aharoni", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.CmbGenre.ForeColor = System.Drawing.Color.Cornsilk
        Me.CmbGenre.FormattingEnabled = True
        Me.CmbGenre.Location = New System.Drawing.Point(105, 4)
        Me.CmbGenre.MaxDropDownItems = 15
        Me.CmbGenre.Name = "CmbGenre"
        Me.CmbGenre.Size = New System.Drawing.Size(305, 21)
        Me.CmbGenre.TabIndex = 141
        '
        'ButExpand
        '
        Me.ButExpand.BackgroundImage = My.Resources.Resources.expand
        Me.ButExpand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButExpand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButExpand.FlatAppearance.BorderSize = 0
        Me.ButExpand.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.ButExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButExpand.Location = New System.Drawing.Point(1241, 134)
        Me.ButExpand.Name = "ButExpand"
        Me.ButExpand.Size = New System.Drawing.Size(18, 17)
        Me.ButExpand.TabIndex = 346
        Me.ButExpand.TabStop = False
        Me.ButExpand.UseVisualStyleBackColor = True
        '
        'LblGenre
        '
        Me.LblGenre.AutoSize = True
        Me.LblGenre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblGenre.ForeColor = System.Drawing.Color.White
        Me.LblGenre.Location = New System.Drawing.Point(797, 2)
        Me.LblGenre.Name = "LblGenre"
        Me.LblGenre.Size = New System.Drawing.Size(0, 16)
        Me.LblGenre.TabIndex = 153
        '
        'LblTime
        '
        Me.LblTime.AutoSize = True
        Me.LblTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.ForeColor = System.Drawing.Color.White
        Me.LblTime.Location = New System.Drawing.Point(1178, 2)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(0, 16)
        Me.LblTime.TabIndex = 151
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Location = New System.Drawing.Point(1134, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "Time :"
        '
        'LblGenreCaption
        '
        Me.LblGenreCaption.AutoSize = True
        Me.LblGenreCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblGenreCaption.ForeColor = System.Drawing.Color.Gold
        Me.LblGenreCaption.Location = New System.Drawing.Point(744, 2)
        Me.LblGenreCaption.Name = "LblGenreCaption"
        Me.LblGenreCaption.Size = New System.Drawing.Size(55, 16)
        Me.LblGenreCaption.TabIndex = 135
        Me.LblGenreCaption.Text = "Genre :"
        '
        'TxtPlot
        '
        Me.TxtPlot.BackColor = System.Drawing.Color.Black
        Me.TxtPlot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtPlot.DetectUrls = False
        Me.TxtPlot.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlot.ForeColor = System.Drawing.Color.DarkOrange
        Me.TxtPlot.Location = New System.Drawing.Point(745, 20)
        Me.TxtPlot.Name = "TxtPlot"
        Me.TxtPlot.ReadOnly = True
        Me.TxtPlot.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.TxtPlot.ShortcutsEnabled = False
        Me.TxtPlot.Size = New System.Drawing.Size(516, 133)
        Me.TxtPlot.TabIndex = 347
        Me.TxtPlot.TabStop = False
        Me.TxtPlot.Text = ""
        '
        'ButVisual
        '
        Me.ButVisual.BackColor = System.Drawing.Color.Black
        Me.ButVisual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButVisual.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButVisual.Location = New System.Drawing.Point(1168, 599)
        Me.ButVisual.Name = "ButVisual"
        Me.ButVisual.Size = New System.Drawing.Size(91, 24)
        Me.ButVisual.TabIndex = 169
        Me.ButVisual.Text = "Visual"
        Me.ButVisual.UseVisualStyleBackColor = False
        '
        'ButSoundtrack
        '
        Me.ButSoundtrack.BackColor = System.Drawing.Color.Black
        Me.ButSoundtrack.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSoundtrack.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSoundtrack.Location = New System.Drawing.Point(1071, 599)
        Me.ButSoundtrack.Name = "ButSoundtrack"
        Me.ButSoundtrack.Size = New System.Drawing.Size(91, 24)
        Me.ButSoundtrack.TabIndex = 170
        Me.ButSoundtrack.Text = "SoundTrack"
        Me.ButSoundtrack.UseVisualStyleBackColor = False
        Me.ButSoundtrack.Visible = False
        '
        'FilmView
        '
        Me.FilmView.BackColor = System.Drawing.Color.Black
        Me.FilmView.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilmView.ForeColor = System.Drawing.Color.OrangeRed
        Me.FilmView.Location = New System.Drawing.Point(3, 29)
        Me.FilmView.Name = "FilmView"
        Me.FilmView.Size = New System.Drawing.Size(407, 565)
        Me.FilmView.TabIndex = 0
        '
        'ButShare
        '
        Me.ButShare.BackgroundImage = My.Resources.Resources.Share
        Me.ButShare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButShare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButShare.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButShare.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButShare.ForeColor = System.Drawing.Color.White
        Me.ButShare.Location = New System.Drawing.Point(531, 575)
        Me.ButShare.Name = "ButShare"
        Me.ButShare.Size = New System.Drawing.Size(78, 23)
        Me.ButShare.TabIndex = 180
        Me.ButShare.Text = "Share"
        Me.ButShare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButShare.UseVisualStyleBackColor = True
        '
        'LblUsersRating
        '
        Me.LblUsersRating.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsersRating.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblUsersRating.Location = New System.Drawing.Point(663, 542)
        Me.LblUsersRating.Name = "LblUsersRating"
        Me.LblUsersRating.Size = New System.Drawing.Size(59, 26)
        Me.LblUsersRating.TabIndex = 162
        Me.LblUsersRating.Text = "C+"
        Me.LblUsersRating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblUsers
        '
        Me.LblUsers.AutoSize = True
        Me.LblUsers.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblUsers.ForeColor = System.Drawing.Color.Gold
        Me.LblUsers.Location = New System.Drawing.Point(668, 567)
        Me.LblUsers.Name = "LblUsers"
        Me.LblUsers.Size = New System.Drawing.Size(50, 18)
        Me.LblUsers.TabIndex = 161
        Me.LblUsers.Text = "Users"
        '
        'LblCriticsRating
        '
        Me.LblCriticsRating.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCriticsRating.ForeColor = System.Drawing.Color.OrangeRed
        Me.LblCriticsRating.Location = New System.Drawing.Point(613, 542)
        Me.LblCriticsRating.Name = "LblCriticsRating"
        Me.LblCriticsRating.Size = New System.Drawing.Size(59, 26)
        Me.LblCriticsRating.TabIndex = 160
        Me.LblCriticsRating.Text = "C+"
        Me.LblCriticsRating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCritics
        '
        Me.LblCritics.AutoSize = True
        Me.LblCritics.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblCritics.ForeColor = System.Drawing.Color.Gold
        Me.LblCritics.Location = New System.Drawing.Point(616, 567)
        Me.LblCritics.Name = "LblCritics"
        Me.LblCritics.Size = New System.Drawing.Size(54, 18)
        Me.LblCritics.TabIndex = 159
        Me.LblCritics.Text = "Critics"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Location = New System.Drawing.Point(439, 545)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 25)
        Me.Label3.TabIndex = 155
        Me.Label3.Text = "Rating :"
        '
        'PicStrip1
        '
        Me.PicStrip1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicStrip1.Location = New System.Drawing.Point(746, 181)
        Me.PicStrip1.Name = "PicStrip1"
        Me.PicStrip1.Size = New System.Drawing.Size(121, 80)
        Me.PicStrip1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStrip1.TabIndex = 341
        Me.PicStrip1.TabStop = False
        '
        'PicStrip2
        '
        Me.PicStrip2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicStrip2.Location = New System.Drawing.Point(876, 181)
        Me.PicStrip2.Name = "PicStrip2"
        Me.PicStrip2.Size = New System.Drawing.Size(122, 80)
        Me.PicStrip2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStrip2.TabIndex = 342
        Me.PicStrip2.TabStop = False
        '
        'PicStrip3
        '
        Me.PicStrip3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicStrip3.Location = New System.Drawing.Point(1007, 181)
        Me.PicStrip3.Name = "PicStrip3"
        Me.PicStrip3.Size = New System.Drawing.Size(122, 80)
        Me.PicStrip3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStrip3.TabIndex = 343
        Me.PicStrip3.TabStop = False
        '
        'PicStrip4
        '
        Me.PicStrip4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicStrip4.Location = New System.Drawing.Point(1137, 181)
        Me.PicStrip4.Name = "PicStrip4"
        Me.PicStrip4.Size = New System.Drawing.Size(122, 80)
        Me.PicStrip4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStrip4.TabIndex = 344
        Me.PicStrip4.TabStop = False
        '
        'TxtQuote
        '
        Me.TxtQuote.BackColor = System.Drawing.Color.Black
        Me.TxtQuote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtQuote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtQuote.DetectUrls = False
        Me.TxtQuote.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQuote.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TxtQuote.Location = New System.Drawing.Point(459, 370)
        Me.TxtQuote.Name = "TxtQuote"
        Me.TxtQuote.ReadOnly = True
        Me.TxtQuote.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.TxtQuote.ShortcutsEnabled = False
        Me.TxtQuote.Size = New System.Drawing.Size(242, 145)
        Me.TxtQuote.TabIndex = 348
        Me.TxtQuote.TabStop = False
        Me.TxtQuote.Text = ""
        Me.TxtQuote.Visible = False
        '
        'Web
        '
        Me.Web.Location = New System.Drawing.Point(451, 370)
        Me.Web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web.Name = "Web"
        Me.Web.ScriptErrorsSuppressed = True
        Me.Web.ScrollBarsEnabled = False
        Me.Web.Size = New System.Drawing.Size(250, 145)
        Me.Web.TabIndex = 179
        Me.Web.Visible = False
        '
        'LblYear
        '
        Me.LblYear.AutoSize = True
        Me.LblYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYear.ForeColor = System.Drawing.Color.White
        Me.LblYear.Location = New System.Drawing.Point(1224, 157)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(0, 14)
        Me.LblYear.TabIndex = 174
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(1188, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "Year :"
        '
        'ButSearch
        '
        Me.ButSearch.BackColor = System.Drawing.Color.Black
        Me.ButSearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSearch.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButSearch.Location = New System.Drawing.Point(3, 3)
        Me.ButSearch.Name = "ButSearch"
        Me.ButSearch.Size = New System.Drawing.Size(89, 23)
        Me.ButSearch.TabIndex = 168
        Me.ButSearch.Text = "Search"
        Me.ButSearch.UseVisualStyleBackColor = False
        '
        'PicFiller
        '
        Me.PicFiller.BackColor = System.Drawing.Color.Black
        Me.PicFiller.Location = New System.Drawing.Point(451, 370)
        Me.PicFiller.Name = "PicFiller"
        Me.PicFiller.Size = New System.Drawing.Size(251, 145)
        Me.PicFiller.TabIndex = 167
        Me.PicFiller.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.Stripes
        Me.PictureBox6.Location = New System.Drawing.Point(419, 2)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(311, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 166
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.Stripes
        Me.PictureBox5.Location = New System.Drawing.Point(419, 343)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(311, 23)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 165
        Me.PictureBox5.TabStop = False
        '
        'LblBoxOffice
        '
        Me.LblBoxOffice.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblBoxOffice.ForeColor = System.Drawing.Color.YellowGreen
        Me.LblBoxOffice.Location = New System.Drawing.Point(433, 325)
        Me.LblBoxOffice.Name = "LblBoxOffice"
        Me.LblBoxOffice.Size = New System.Drawing.Size(294, 19)
        Me.LblBoxOffice.TabIndex = 158
        Me.LblBoxOffice.Text = "U.S. Box Office :"
        Me.LblBoxOffice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblRating
        '
        Me.LblRating.AutoSize = True
        Me.LblRating.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblRating.ForeColor = System.Drawing.Color.White
        Me.LblRating.Location = New System.Drawing.Point(533, 546)
        Me.LblRating.Name = "LblRating"
        Me.LblRating.Size = New System.Drawing.Size(0, 25)
        Me.LblRating.TabIndex = 154
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.PanComment)
        Me.Panel2.Controls.Add(Me.PicExComments)
        Me.Panel2.Controls.Add(Me.PCast3)
        Me.Panel2.Controls.Add(Me.PCast2)
        Me.Panel2.Controls.Add(Me.PCast1)
        Me.Panel2.Controls.Add(Me.LblMainCast3)
        Me.Panel2.Controls.Add(Me.LblMainCast2)
        Me.Panel2.Controls.Add(Me.LblMainCast1)
        Me.Panel2.Controls.Add(Me.PicQRCode)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.LblDirector)
        Me.Panel2.Controls.Add(Me.PicCountry)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(746, 272)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(513, 125)
        Me.Panel2.TabIndex = 150
        '
        'PanComment
        '
        Me.PanComment.Controls.Add(Me.TxtComment)
        Me.PanComment.Controls.Add(Me.LblUserComments)
        Me.PanComment.Location = New System.Drawing.Point(0, -1)
        Me.PanComment.Name = "PanComment"
        Me.PanComment.Size = New System.Drawing.Size(514, 125)
        Me.PanComment.TabIndex = 354
        '
        'TxtComment
        '
        Me.TxtComment.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComment.ForeColor = System.Drawing.Color.White
        Me.TxtComment.Location = New System.Drawing.Point(3, 36)
        Me.TxtComment.Name = "TxtComment"
        Me.TxtComment.Size = New System.Drawing.Size(500, 76)
        Me.TxtComment.TabIndex = 1
        '
        'LblUserComments
        '
        Me.LblUserComments.AutoSize = True
        Me.LblUserComments.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUserComments.ForeColor = System.Drawing.Color.Gold
        Me.LblUserComments.Location = New System.Drawing.Point(3, 5)
        Me.LblUserComments.Name = "LblUserComments"
        Me.LblUserComments.Size = New System.Drawing.Size(126, 16)
        Me.LblUserComments.TabIndex = 0
        Me.LblUserComments.Text = "Viewer Comment :"
        '
        'PicExComments
        '
        Me.PicExComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicExComments.Image = My.Resources.Resources.ExComments
        Me.PicExComments.Location = New System.Drawing.Point(226, -2)
        Me.PicExComments.Name = "PicExComments"
        Me.PicExComments.Size = New System.Drawing.Size(55, 18)
        Me.PicExComments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicExComments.TabIndex = 353
        Me.PicExComments.TabStop = False
        Me.PicExComments.Tag = ""
        '
        'PCast3
        '
        Me.PCast3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PCast3.Location = New System.Drawing.Point(456, 57)
        Me.PCast3.Name = "PCast3"
        Me.PCast3.Size = New System.Drawing.Size(47, 59)
        Me.PCast3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PCast3.TabIndex = 347
        Me.PCast3.TabStop = False
        '
        'PCast2
        '
        Me.PCast2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PCast2.Location = New System.Drawing.Point(406, 57)
        Me.PCast2.Name = "PCast2"
        Me.PCast2.Size = New System.Drawing.Size(47, 59)
        Me.PCast2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PCast2.TabIndex = 348
        Me.PCast2.TabStop = False
        '
        'PCast1
        '
        Me.PCast1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PCast1.Location = New System.Drawing.Point(356, 57)
        Me.PCast1.Name = "PCast1"
        Me.PCast1.Size = New System.Drawing.Size(47, 59)
        Me.PCast1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PCast1.TabIndex = 349
        Me.PCast1.TabStop = False
        '
        'LblMainCast3
        '
        Me.LblMainCast3.AutoSize = True
        Me.LblMainCast3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMainCast3.ForeColor = System.Drawing.Color.White
        Me.LblMainCast3.Location = New System.Drawing.Point(3, 99)
        Me.LblMainCast3.Name = "LblMainCast3"
        Me.LblMainCast3.Size = New System.Drawing.Size(235, 18)
        Me.LblMainCast3.TabIndex = 352
        Me.LblMainCast3.Text = "Christopher Walken - Nat Parker"
        '
        'LblMainCast2
        '
        Me.LblMainCast2.AutoSize = True
        Me.LblMainCast2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMainCast2.ForeColor = System.Drawing.Color.White
        Me.LblMainCast2.Location = New System.Drawing.Point(3, 81)
        Me.LblMainCast2.Name = "LblMainCast2"
        Me.LblMainCast2.Size = New System.Drawing.Size(235, 18)
        Me.LblMainCast2.TabIndex = 351
        Me.LblMainCast2.Text = "Christopher Walken - Nat Parker"
        '
        'LblMainCast1
        '
        Me.LblMainCast1.AutoSize = True
        Me.LblMainCast1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMainCast1.ForeColor = System.Drawing.Color.White
        Me.LblMainCast1.Location = New System.Drawing.Point(3, 63)
        Me.LblMainCast1.Name = "LblMainCast1"
        Me.LblMainCast1.Size = New System.Drawing.Size(235, 18)
        Me.LblMainCast1.TabIndex = 350
        Me.LblMainCast1.Text = "Christopher Walken - Nat Parker"
        '
        'PicQRCode
        '
        Me.PicQRCode.Image = My.Resources.Resources.TalriRenWeb
        Me.PicQRCode.Location = New System.Drawing.Point(356, 6)
        Me.PicQRCode.Name = "PicQRCode"
        Me.PicQRCode.Size = New System.Drawing.Size(38, 40)
        Me.PicQRCode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicQRCode.TabIndex = 346
        Me.PicQRCode.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicQRCode, "Click To Show QR Code")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gold
        Me.Label5.Location = New System.Drawing.Point(3, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "Director :"
        '
        'LblDirector
        '
        Me.LblDirector.AutoSize = True
        Me.LblDirector.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDirector.ForeColor = System.Drawing.Color.White
        Me.LblDirector.Location = New System.Drawing.Point(3, 17)
        Me.LblDirector.Name = "LblDirector"
        Me.LblDirector.Size = New System.Drawing.Size(85, 18)
        Me.LblDirector.TabIndex = 113
        Me.LblDirector.Text = "Nigel Cole"
        '
        'PicCountry
        '
        Me.PicCountry.Location = New System.Drawing.Point(443, 6)
        Me.PicCountry.Name = "PicCountry"
        Me.PicCountry.Size = New System.Drawing.Size(60, 40)
        Me.PicCountry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCountry.TabIndex = 109
        Me.PicCountry.TabStop = False
        Me.PicCountry.Tag = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(3, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Cast :"
        '
        'PicTrailer
        '
        Me.PicTrailer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicTrailer.Image = My.Resources.Resources.NOTRAILER
        Me.PicTrailer.InitialImage = Nothing
        Me.PicTrailer.Location = New System.Drawing.Point(460, 372)
        Me.PicTrailer.Name = "PicTrailer"
        Me.PicTrailer.Size = New System.Drawing.Size(230, 140)
        Me.PicTrailer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicTrailer.TabIndex = 149
        Me.PicTrailer.TabStop = False
        '
        'PicStar10
        '
        Me.PicStar10.Location = New System.Drawing.Point(677, 523)
        Me.PicStar10.Name = "PicStar10"
        Me.PicStar10.Size = New System.Drawing.Size(22, 21)
        Me.PicStar10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar10.TabIndex = 148
        Me.PicStar10.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.RightCurtain
        Me.PictureBox3.Location = New System.Drawing.Point(700, 358)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(31, 159)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 147
        Me.PictureBox3.TabStop = False
        '
        'PicStar1
        '
        Me.PicStar1.Location = New System.Drawing.Point(451, 523)
        Me.PicStar1.Name = "PicStar1"
        Me.PicStar1.Size = New System.Drawing.Size(22, 21)
        Me.PicStar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar1.TabIndex = 146
        Me.PicStar1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.LeftCurtain
        Me.PictureBox1.Location = New System.Drawing.Point(421, 358)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 159)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 144
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(744, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "Recommended :"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TxtRec5)
        Me.Panel1.Controls.Add(Me.PicRec5)
        Me.Panel1.Controls.Add(Me.TxtRec4)
        Me.Panel1.Controls.Add(Me.TxtRec3)
        Me.Panel1.Controls.Add(Me.TxtRec2)
        Me.Panel1.Controls.Add(Me.TxtRec1)
        Me.Panel1.Controls.Add(Me.PicRec4)
        Me.Panel1.Controls.Add(Me.PicRec3)
        Me.Panel1.Controls.Add(Me.PicRec2)
        Me.Panel1.Controls.Add(Me.PicRec1)
        Me.Panel1.Location = New System.Drawing.Point(745, 419)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 178)
        Me.Panel1.TabIndex = 138
        '
        'TxtRec5
        '
        Me.TxtRec5.BackColor = System.Drawing.Color.Black
        Me.TxtRec5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRec5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtRec5.ForeColor = System.Drawing.Color.White
        Me.TxtRec5.Location = New System.Drawing.Point(418, 129)
        Me.TxtRec5.Multiline = True
        Me.TxtRec5.Name = "TxtRec5"
        Me.TxtRec5.ReadOnly = True
        Me.TxtRec5.Size = New System.Drawing.Size(90, 42)
        Me.TxtRec5.TabIndex = 458
        Me.TxtRec5.TabStop = False
        Me.TxtRec5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PicRec5
        '
        Me.PicRec5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRec5.Location = New System.Drawing.Point(418, 3)
        Me.PicRec5.Name = "PicRec5"
        Me.PicRec5.Size = New System.Drawing.Size(90, 121)
        Me.PicRec5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec5.TabIndex = 89
        Me.PicRec5.TabStop = False
        '
        'TxtRec4
        '
        Me.TxtRec4.BackColor = System.Drawing.Color.Black
        Me.TxtRec4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRec4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtRec4.ForeColor = System.Drawing.Color.White
        Me.TxtRec4.Location = New System.Drawing.Point(316, 129)
        Me.TxtRec4.Multiline = True
        Me.TxtRec4.Name = "TxtRec4"
        Me.TxtRec4.ReadOnly = True
        Me.TxtRec4.Size = New System.Drawing.Size(91, 42)
        Me.TxtRec4.TabIndex = 457
        Me.TxtRec4.TabStop = False
        Me.TxtRec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec3
        '
        Me.TxtRec3.BackColor = System.Drawing.Color.Black
        Me.TxtRec3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRec3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtRec3.ForeColor = System.Drawing.Color.White
        Me.TxtRec3.Location = New System.Drawing.Point(213, 129)
        Me.TxtRec3.Multiline = True
        Me.TxtRec3.Name = "TxtRec3"
        Me.TxtRec3.ReadOnly = True
        Me.TxtRec3.Size = New System.Drawing.Size(90, 42)
        Me.TxtRec3.TabIndex = 456
        Me.TxtRec3.TabStop = False
        Me.TxtRec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec2
        '
        Me.TxtRec2.BackColor = System.Drawing.Color.Black
        Me.TxtRec2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRec2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtRec2.ForeColor = System.Drawing.Color.White
        Me.TxtRec2.Location = New System.Drawing.Point(108, 129)
        Me.TxtRec2.Multiline = True
        Me.TxtRec2.Name = "TxtRec2"
        Me.TxtRec2.ReadOnly = True
        Me.TxtRec2.Size = New System.Drawing.Size(90, 42)
        Me.TxtRec2.TabIndex = 455
        Me.TxtRec2.TabStop = False
        Me.TxtRec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRec1
        '
        Me.TxtRec1.BackColor = System.Drawing.Color.Black
        Me.TxtRec1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRec1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRec1.ForeColor = System.Drawing.Color.White
        Me.TxtRec1.Location = New System.Drawing.Point(3, 129)
        Me.TxtRec1.Multiline = True
        Me.TxtRec1.Name = "TxtRec1"
        Me.TxtRec1.ReadOnly = True
        Me.TxtRec1.Size = New System.Drawing.Size(90, 42)
        Me.TxtRec1.TabIndex = 454
        Me.TxtRec1.TabStop = False
        Me.TxtRec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PicRec4
        '
        Me.PicRec4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRec4.Location = New System.Drawing.Point(316, 3)
        Me.PicRec4.Name = "PicRec4"
        Me.PicRec4.Size = New System.Drawing.Size(90, 121)
        Me.PicRec4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec4.TabIndex = 84
        Me.PicRec4.TabStop = False
        '
        'PicRec3
        '
        Me.PicRec3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRec3.Location = New System.Drawing.Point(213, 3)
        Me.PicRec3.Name = "PicRec3"
        Me.PicRec3.Size = New System.Drawing.Size(90, 121)
        Me.PicRec3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec3.TabIndex = 83
        Me.PicRec3.TabStop = False
        '
        'PicRec2
        '
        Me.PicRec2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRec2.Location = New System.Drawing.Point(108, 3)
        Me.PicRec2.Name = "PicRec2"
        Me.PicRec2.Size = New System.Drawing.Size(90, 121)
        Me.PicRec2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec2.TabIndex = 82
        Me.PicRec2.TabStop = False
        '
        'PicRec1
        '
        Me.PicRec1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRec1.Location = New System.Drawing.Point(3, 3)
        Me.PicRec1.Name = "PicRec1"
        Me.PicRec1.Size = New System.Drawing.Size(90, 121)
        Me.PicRec1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRec1.TabIndex = 81
        Me.PicRec1.TabStop = False
        '
        'LblPhotoStrip
        '
        Me.LblPhotoStrip.AutoSize = True
        Me.LblPhotoStrip.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblPhotoStrip.ForeColor = System.Drawing.Color.Gold
        Me.LblPhotoStrip.Location = New System.Drawing.Point(743, 157)
        Me.LblPhotoStrip.Name = "LblPhotoStrip"
        Me.LblPhotoStrip.Size = New System.Drawing.Size(76, 15)
        Me.LblPhotoStrip.TabIndex = 136
        Me.LblPhotoStrip.Text = "Photo Strip :"
        '
        'LblTotal
        '
        Me.LblTotal.AutoSize = True
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.White
        Me.LblTotal.Location = New System.Drawing.Point(-1, 597)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(0, 15)
        Me.LblTotal.TabIndex = 134
        '
        'PicStar7
        '
        Me.PicStar7.Location = New System.Drawing.Point(601, 523)
        Me.PicStar7.Name = "PicStar7"
        Me.PicStar7.Size = New System.Drawing.Size(22, 21)
        Me.PicStar7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar7.TabIndex = 130
        Me.PicStar7.TabStop = False
        '
        'PicStar9
        '
        Me.PicStar9.Location = New System.Drawing.Point(652, 523)
        Me.PicStar9.Name = "PicStar9"
        Me.PicStar9.Size = New System.Drawing.Size(22, 21)
        Me.PicStar9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar9.TabIndex = 132
        Me.PicStar9.TabStop = False
        '
        'PicStar8
        '
        Me.PicStar8.Location = New System.Drawing.Point(627, 523)
        Me.PicStar8.Name = "PicStar8"
        Me.PicStar8.Size = New System.Drawing.Size(22, 21)
        Me.PicStar8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar8.TabIndex = 131
        Me.PicStar8.TabStop = False
        '
        'PicStar6
        '
        Me.PicStar6.Location = New System.Drawing.Point(576, 523)
        Me.PicStar6.Name = "PicStar6"
        Me.PicStar6.Size = New System.Drawing.Size(22, 21)
        Me.PicStar6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar6.TabIndex = 129
        Me.PicStar6.TabStop = False
        '
        'PicStar5
        '
        Me.PicStar5.Location = New System.Drawing.Point(551, 523)
        Me.PicStar5.Name = "PicStar5"
        Me.PicStar5.Size = New System.Drawing.Size(22, 21)
        Me.PicStar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar5.TabIndex = 128
        Me.PicStar5.TabStop = False
        '
        'PicStar4
        '
        Me.PicStar4.Location = New System.Drawing.Point(526, 523)
        Me.PicStar4.Name = "PicStar4"
        Me.PicStar4.Size = New System.Drawing.Size(22, 21)
        Me.PicStar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar4.TabIndex = 127
        Me.PicStar4.TabStop = False
        '
        'PicStar3
        '
        Me.PicStar3.Location = New System.Drawing.Point(501, 523)
        Me.PicStar3.Name = "PicStar3"
        Me.PicStar3.Size = New System.Drawing.Size(22, 21)
        Me.PicStar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar3.TabIndex = 126
        Me.PicStar3.TabStop = False
        '
        'PicStar2
        '
        Me.PicStar2.Location = New System.Drawing.Point(476, 523)
        Me.PicStar2.Name = "PicStar2"
        Me.PicStar2.Size = New System.Drawing.Size(22, 21)
        Me.PicStar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicStar2.TabIndex = 125
        Me.PicStar2.TabStop = False
        '
        'LblParental
        '
        Me.LblParental.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblParental.ForeColor = System.Drawing.Color.Orange
        Me.LblParental.Location = New System.Drawing.Point(3, 604)
        Me.LblParental.Name = "LblParental"
        Me.LblParental.Size = New System.Drawing.Size(1184, 19)
        Me.LblParental.TabIndex = 163
        Me.LblParental.Text = "Parental Rating : PG13 (for disaster related peril and violence, nudity, sensual" & _
    "ity and brief language)"
        Me.LblParental.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1264, 681)
        Me.Controls.Add(Me.PicProgress)
        Me.Controls.Add(Me.CustomPanel1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainPanel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalriRen"
        Me.CMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalFiles1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomPanel1.ResumeLayout(False)
        Me.CustomPanel1.PerformLayout()
        CType(Me.PicForthRowStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicThirdRowStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSecondRowStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFirstRowStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VisualRater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicVRating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCast1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic10Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic1Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic7Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic9Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic8Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic6Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic5Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic4Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic3Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2Star, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APic3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.PanPicFilm.ResumeLayout(False)
        Me.PanTalriRenRating.ResumeLayout(False)
        CType(Me.StarRater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rater1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicURating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFilm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDirector.ResumeLayout(False)
        Me.GrpDirector.PerformLayout()
        CType(Me.PicKnown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicKnown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicKnown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicKnown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDirector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpQuote.ResumeLayout(False)
        CType(Me.PicLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStrip2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStrip3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStrip4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFiller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanComment.ResumeLayout(False)
        Me.PanComment.PerformLayout()
        CType(Me.PicExComments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCast3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCast2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCast1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTrailer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicRec5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FindManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddMovieMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToFavouritsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameMovieMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromFavouritsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromViewedMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HideFilm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnHideFilm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents LocalFiles1 As TalriRen.LocalFiles
    Friend WithEvents PicForthRowStrip As System.Windows.Forms.PictureBox
    Friend WithEvents PicThirdRowStrip As System.Windows.Forms.PictureBox
    Friend WithEvents PicSecondRowStrip As System.Windows.Forms.PictureBox
    Friend WithEvents PicFirstRowStrip As System.Windows.Forms.PictureBox
    Friend WithEvents CPic10 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic9 As System.Windows.Forms.PictureBox
    Friend WithEvents APic10 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic10 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic9 As System.Windows.Forms.PictureBox
    Friend WithEvents APic9 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic8 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic6 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic5 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic7 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic4 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents CPic3 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic8 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic6 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic5 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic7 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic4 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents BPic3 As System.Windows.Forms.PictureBox
    Friend WithEvents APic8 As System.Windows.Forms.PictureBox
    Friend WithEvents APic6 As System.Windows.Forms.PictureBox
    Friend WithEvents APic5 As System.Windows.Forms.PictureBox
    Friend WithEvents APic7 As System.Windows.Forms.PictureBox
    Friend WithEvents APic4 As System.Windows.Forms.PictureBox
    Friend WithEvents APic2 As System.Windows.Forms.PictureBox
    Friend WithEvents APic1 As System.Windows.Forms.PictureBox
    Friend WithEvents APic3 As System.Windows.Forms.PictureBox
    Friend WithEvents LblGenre As System.Windows.Forms.Label
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblGenreCaption As System.Windows.Forms.Label
    Friend WithEvents ButSoundtrack As System.Windows.Forms.Button
    Friend WithEvents ButShare As System.Windows.Forms.Button
    Friend WithEvents LblUsersRating As System.Windows.Forms.Label
    Friend WithEvents LblUsers As System.Windows.Forms.Label
    Friend WithEvents LblCriticsRating As System.Windows.Forms.Label
    Friend WithEvents LblCritics As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PicStrip4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButSearch As System.Windows.Forms.Button
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents LblBoxOffice As System.Windows.Forms.Label
    Friend WithEvents LblRating As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblDirector As System.Windows.Forms.Label
    Friend WithEvents PicCountry As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PicStar10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtRec5 As System.Windows.Forms.TextBox
    Friend WithEvents PicRec5 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtRec4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRec3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRec2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRec1 As System.Windows.Forms.TextBox
    Friend WithEvents PicRec4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicRec3 As System.Windows.Forms.PictureBox
    Friend WithEvents PicRec2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicRec1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar7 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar9 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar8 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar6 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar3 As System.Windows.Forms.PictureBox
    Friend WithEvents PicStar2 As System.Windows.Forms.PictureBox
    Friend WithEvents LblParental As System.Windows.Forms.Label
End Class
