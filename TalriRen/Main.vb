' Main window of the film catalogue. On load it stays hidden while it installs process-wide
' exception handlers and network limits, runs the update check and check, and loads the film,
' favourites, viewed, renamed, director and actor tables from GraphicsPath. It then scales every
' control to the screen before it shows itself. LoadForm records each control's unscaled size,
' font and location in Sizes and leaves the form's reference size in Tag. Main_SizeChanged reads
' Tag and the Animate entry of Sizes to rescale controls, fonts and plot heights the first time
' the window is maximized. Main_Load relies on TSReport.Enabled, which check sets, before it
' starts a background ratings refresh at most once every 14 days.
Option Explicit On
Option Infer Off

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports System.Resources
Imports System.Data
Imports System.Threading
Imports ShaperRater
Imports Microsoft.Win32
Imports System.Math
Imports System.Data.OleDb
Imports System.Runtime.CompilerServices
Imports System.Web

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Rater"
    Friend WithEvents PanComment As System.Windows.Forms.Panel
    Friend WithEvents LblUserComments As System.Windows.Forms.Label
    Friend WithEvents TxtComment As System.Windows.Forms.Label
    Friend WithEvents TSPurchase As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanPicFilm As System.Windows.Forms.Panel
    Friend WithEvents LblURating As System.Windows.Forms.Label
    Friend WithEvents PicURating As System.Windows.Forms.PictureBox
    Friend WithEvents Rater1 As ShaperRater.Rater
    Friend WithEvents PanTalriRenRating As System.Windows.Forms.Panel
    Friend WithEvents StarRater As ShaperRater.Rater
    Friend WithEvents VisualRater As ShaperRater.Rater
    Friend WithEvents LblVTotalRating As System.Windows.Forms.Label
    Friend WithEvents PicVRating As System.Windows.Forms.PictureBox
    Friend WithEvents TSHelp As System.Windows.Forms.ToolStripButton
#End Region

    Private _Abort As Boolean
    ''' <summary>
    ''' _Utils is taken from the Utils singleton when the form is constructed, so the Utils property
    ''' returns that shared instance until something assigns another.
    ''' </summary>
    Private _Utils As Utils = Utils.GetSingleton
    ''' <summary>
    ''' State is empty until Main_Load adds three False entries to it, just before LoadCombo runs.
    ''' </summary>
    Private _State As New List(Of Boolean)
    Private _StartIndex As Integer
    Private _POver As Boolean
    Private _Filter As String
    Private _Checked As String
    Private _IsTrial As Boolean
    Private _Over As Boolean
    Private _FirstTime As Boolean
    Private _PassGuard As Boolean
    Private _Hour As Integer
    Private _CurrentFilm As String
    Private _Shrinked As Boolean = True
    ''' <summary>
    ''' Main_SizeChanged sets this before it rescales, so the extra SizeChanged raised by its own
    ''' WindowState change does not rescale the form a second time.
    ''' </summary>
    Private _Maximized As Boolean
    Private _ExpandInProgress As Boolean

    Private _ShowCast1Hand As Boolean
    Private _ShowCast2Hand As Boolean
    Private _ShowCast3Hand As Boolean

    Private _Is64Bit As Boolean
    Private _DoViewAll As Boolean

    ' The current film's picture path and box-office text, which LoadPicFilm and the rating
    ' panel read back.
    Private TFilmPic As String
    Private BoxOffice As String
    Private finished As Boolean = True

    Public Property DoViewAll As Boolean
        Get
            Return _DoViewAll
        End Get
        Set(ByVal value As Boolean)
            _DoViewAll = value
        End Set
    End Property

    ''' <summary>
    ''' Sets Is64Bit from the first processor's identifier in the registry. An identifier containing
    ''' "x86" gives False, and any other identifier gives True. Any failure, including a missing
    ''' key, gives False.
    ''' </summary>
    Private Sub GenerateArchitecture()
        Try
            Dim processorIdentifier As String
            ' An absent key leaves cpuKey as Nothing, and the exception that follows is caught
            ' below, which picks 32-bit.
            Using cpuKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0")
                processorIdentifier = cpuKey.GetValue("Identifier").ToString()
            End Using
            If processorIdentifier.Contains("x86") Then
                Me.Is64Bit = False
            Else
                Me.Is64Bit = True
            End If
        Catch ex As Exception
            Me.Is64Bit = False
        End Try
    End Sub

    Public Property Abort As Boolean
        Get
            Return _Abort
        End Get
        Set(ByVal value As Boolean)
            _Abort = value
        End Set
    End Property

    Public Property Utils As Utils
        Get
            Return _Utils
        End Get
        Set(ByVal value As Utils)
            _Utils = value
        End Set
    End Property

    Public Property State As List(Of Boolean)
        Get
            Return _State
        End Get
        Set(ByVal value As List(Of Boolean))
            _State = value
        End Set
    End Property

    Public Property StartIndex As Integer
        Get
            Return _StartIndex
        End Get
        Set(ByVal value As Integer)
            _StartIndex = value
        End Set
    End Property

    Public Property POver As Boolean
        Get
            Return _POver
        End Get
        Set(ByVal value As Boolean)
            _POver = value
        End Set
    End Property

    Public ReadOnly Property Filter As String
        Get
            Return _Filter
        End Get
    End Property

    Public Property Checked As String
        Get
            Return _Checked
        End Get
        Set(ByVal value As String)
            _Checked = value
        End Set
    End Property

    Public Property IsTrial As Boolean
        Get
            Return _IsTrial
        End Get
        Set(ByVal value As Boolean)
            _IsTrial = value
        End Set
    End Property

    Private Property Over As Boolean
        Get
            Return _Over
        End Get
        Set(ByVal value As Boolean)
            _Over = value
        End Set
    End Property

    Private Property FirstTime As Boolean
        Get
            Return _FirstTime
        End Get
        Set(ByVal value As Boolean)
            _FirstTime = value
        End Set
    End Property

    Private Property Shrinked As Boolean
        Get
            Return _Shrinked
        End Get
        Set(ByVal value As Boolean)
            _Shrinked = value
        End Set
    End Property

    Private Property Hour As Integer
        Get
            Return _Hour
        End Get
        Set(ByVal value As Integer)
            _Hour = value
        End Set
    End Property

    Private Property CurrentFilm As String
        Get
            Return _CurrentFilm
        End Get
        Set(ByVal value As String)
            _CurrentFilm = value
        End Set
    End Property

    Private Property PassGuard As Boolean
        Get
            Return _PassGuard
        End Get
        Set(ByVal value As Boolean)
            _PassGuard = value
        End Set
    End Property

    Private Property Maximized As Boolean
        Get
            Return _Maximized
        End Get
        Set(ByVal value As Boolean)
            _Maximized = value
        End Set
    End Property

    Private Property ExpandInProgress As Boolean
        Get
            Return _ExpandInProgress
        End Get
        Set(ByVal value As Boolean)
            _ExpandInProgress = value
        End Set
    End Property

    Private Property ShowCast1Hand As Boolean
        Get
            Return _ShowCast1Hand
        End Get
        Set(ByVal value As Boolean)
            _ShowCast1Hand = value
        End Set
    End Property

    Private Property ShowCast2Hand As Boolean
        Get
            Return _ShowCast2Hand
        End Get
        Set(ByVal value As Boolean)
            _ShowCast2Hand = value
        End Set
    End Property

    Private Property ShowCast3Hand As Boolean
        Get
            Return _ShowCast3Hand
        End Get
        Set(ByVal value As Boolean)
            _ShowCast3Hand = value
        End Set
    End Property

    Private Property Is64Bit As Boolean
        Get
            Return _Is64Bit
        End Get
        Set(ByVal value As Boolean)
            _Is64Bit = value
        End Set
    End Property

    ''' <summary>
    ''' Each read calls FindUtils.GetSingleton again instead of caching the instance in a field.
    ''' </summary>
    Public ReadOnly Property FindUtils As FindUtils
        Get
            Return TalriRen.FindUtils.GetSingleton()
        End Get
    End Property

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Disposing during FormClosing releases the form and its controls; any exception it raises is
    ''' swallowed so the close goes on.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Dispose()
        Catch
        End Try
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The form stays hidden through all the setup below and is shown only at the end, after
        ' LoadForm has scaled the controls.
        Me.Hide()

        Dim loadComplete As Boolean = False
        Dim h As New ViewHelper
        ' The handlers are registered before anything else loads, so later failures during startup
        ' reach My.Application's reporting.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf MYExnHandler
        AddHandler Application.ThreadException, AddressOf MYThreadHandler
        ' Under Mono a request that times out keeps its connection counted against the host's
        ' limit (two) for the rest of the session, so two timeouts would block a site for good.
        Net.ServicePointManager.DefaultConnectionLimit = Integer.MaxValue
        ' Mono's synchronous web calls wait on pool threads of their own, and the finders block
        ' dozens of threads in them at once; a pool that grows from four threads a step at a time
        ' stalls every request for seconds, long enough for the short timeouts to expire.
        Threading.ThreadPool.SetMinThreads(100, 100)

        GenerateArchitecture()
        Me.DoubleBuffered = True
        ' The update check and check must run before TSReport.Enabled is read further down,
        ' because check is what enables or disables TSReport.
        Dim Upd As New Update
        Upd.CheckUpdates()
        Me.check()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Try
            ' Hour records the hour of day (0 to 23) at which the form loaded.
            Hour = DateAndTime.Now.Hour
        Catch ex2 As Exception
        End Try
        Me.TimerGuard.Enabled = False
        Dim im As Bitmap = My.Resources.TalriRen
        Try
            ' Red pixels in the logo bitmap become transparent before it is placed in PictureBox4.
            im.MakeTransparent(Color.Red)
            LblYear.Text = String.Empty
            PictureBox4.Image = im
        Catch ex2 As Exception
        End Try

        ' Settings are loaded before My.Settings.FirstTime and GraphicsPath are read below.
        Settings.LoadSettings()
        ' On a first run, if the node service reports it is running, the Windows user name and
        ' computer name are sent to it; any failure here is ignored.
        If My.Settings.FirstTime Then
            Try
                Dim ns As New NodeService
                If ns.IsRunning Then
                    ns.LogUser("User: " & My.User.Name.ToString & " Computer : " & My.Computer.Name.ToString)
                End If
                ns = Nothing
            Catch ex As Exception

            End Try
        End If

        Try
            ' The film database is copied to a .backup file only after it has been read,
            ' overwriting any older backup. A failed copy does not stop the load.
            If File.Exists(My.Settings.GraphicsPath & "\TalriRen.db") Then
                ' Each database load has its own Try. A file that fails to load does not stop the
                ' files after it.
                Try
                    h.LoadEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
                    Try
                        File.Copy(My.Settings.GraphicsPath & "\TalriRen.db",
                                  My.Settings.GraphicsPath & "\TalriRen.db.backup",
                                  True)
                    Catch ex As Exception
                    End Try
                Catch
                End Try
            End If
            If File.Exists(My.Settings.GraphicsPath & "\Favourits.db") Then
                Try
                    h.LoadEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
                Catch
                End Try
            End If
            If File.Exists(My.Settings.GraphicsPath & "\Viewed.db") Then
                Try
                    h.LoadEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
                Catch
                End Try
            End If
            If File.Exists(My.Settings.GraphicsPath & "\Renamed.db") Then
                Try
                    ' Renamed.db is read as plain XML straight into the renamed table, unlike the
                    ' other files, which go through LoadEncoded.
                    Rename.DsRenamed.RenamedTable.ReadXml(My.Settings.GraphicsPath & "\Renamed.db")
                Catch
                End Try
            End If
            If File.Exists(My.Settings.GraphicsPath & "\Directors.db") Then
                Try
                    h.LoadEncoded(My.Settings.GraphicsPath & "\Directors.db", Statics.TalriRenDB.Directors)
                Catch
                End Try
            End If
            If File.Exists(My.Settings.GraphicsPath & "\Actors.db") Then
                Try
                    h.LoadEncoded(My.Settings.GraphicsPath & "\Actors.db", Statics.TalriRenDB.Actors)
                Catch
                End Try
            End If
        Catch
        End Try

        ' The refresh starts only when TSReport is enabled, which means check passed and the copy
        ' is not a trial, and only when CheckIfUpdateNeeded finds the period elapsed. The task
        ' creates and disposes its own ViewHelper, and the form does not wait for it.
        If TSReport.Enabled Then
            If CheckIfUpdateNeeded() Then
                Task.Run(Sub()
                             Dim lViewHelper As New ViewHelper
                             lViewHelper.UpdateRatings()
                             lViewHelper.Dispose()
                         End Sub)
            End If
        End If

        Resolutions.LoadGoogleRes()
        Resolutions.LoadBingRes()
        Resolutions.LoadCastRes()

        ' LoadForm receives the Load event's sender, which is this form, and casts it to Form for
        ' all of its size work.
        LoadForm(sender, e)

        Try
            ' A failure anywhere in this block is ignored, so the form is still shown even if
            ' LoadCombo or the first view-all fails.
            FilmView.ContextMenuStrip = CMenu
            State.Add(False)
            State.Add(False)
            State.Add(False)
            LoadCombo()
            TSViewAll_Click(Nothing, Nothing)
        Catch
        End Try
        ' The ViewHelper that loaded the databases is disposed only after the initial view is
        ' built, just before the form appears.
        h.Dispose()
        loadComplete = True
        Me.Show()
    End Sub

    Public Sub DoAbort()
        Abort = True
    End Sub

#End Region

    ''' <summary>
    ''' Chooses a reference size and scales every top-level control by current size over reference
    ''' size. Before scaling, it records each control and its descendants in Sizes, and it derives
    ''' the four plot heights that animate the plot text.
    ''' </summary>
    Public Sub LoadForm(ByVal sender As Object, ByVal e As EventArgs)

        Dim rec As Rectangle = Screen.PrimaryScreen.Bounds
        ' On screens wider than 1280 pixels the reference is the form's own size, so both factors
        ' are 1 and controls keep their designed size. Otherwise the reference is 1280 by 720; for
        ' example, a 1152 by 648 form gets factors of 0.9 and 0.9.
        If rec.Width > 1280 Then
            _orginalTag = CType(sender, Form).Width & "," & CType(sender, Form).Height
            Me.Tag = _orginalTag
        Else
            _orginalTag = (1280) & "," & (720)
            Me.Tag = CType(1280, String) & "," & CType(720, String)
        End If

        Dim Array() As String = (CType(sender, Form)).Tag.ToString().Split(New Char() {Chr(44)})
        Dim mWidth As Single = Convert.ToSingle(CType(sender, Form).Width) / Convert.ToSingle(CType(Array(0), Integer))
        Dim mHeight As Single = Convert.ToSingle(CType(sender, Form).Height) / Convert.ToSingle(CType(Array(1), Integer))
        ' Tag now holds the form's current size, which Main_SizeChanged uses as the base for its
        ' own scale factors.
        CType(sender, Form).Tag = CType(sender, Form).Width & "," & CType(sender, Form).Height

        Dim arr As New ArrayList

        ' Each top-level control is recorded first. GetNextControl, called with the control itself
        ' as the starting point, then walks its descendants in tab order until it returns Nothing.
        ' Dictionary.Add throws if any two recorded controls share a name.
        For Each ctl As Control In CType(sender, Form).Controls
            arr = New ArrayList
            arr.Add(ctl.Size)
            arr.Add(ctl.Font)
            arr.Add(ctl.Location)

            Sizes.Add(ctl.Name, arr)
            Dim ctlx As Control = ctl
            Do
                ctlx = ctl.GetNextControl(ctlx, True)

                If ctlx IsNot Nothing Then
                    arr = New ArrayList
                    arr.Add(ctlx.Size)
                    arr.Add(ctlx.Font)
                    arr.Add(ctlx.Location)
                    Sizes.Add(ctlx.Name, arr)
                End If
            Loop While ctlx IsNot Nothing
            ' Values are stored before Scale runs, so Sizes keeps the unscaled sizes and
            ' locations. Scale also resizes and moves the control's children.
            ctl.Scale(New SizeF(mWidth, mHeight))

        Next

        ' The plot heights come from TxtPlot's unscaled height, while the expanded heights use
        ' ButVisual after scaling. A TxtPlot 100 high gives 100 and 123. A ButVisual at top 600
        ' and 40 high gives 560 and 533.
        Statics.PlotOrgSize = CType(Sizes("TxtPlot")(0), Size).Height
        Statics.PlotOrgBeforeFinish = CType(Sizes("TxtPlot")(0), Size).Height + 23 'the last line before the end of the plot
        Statics.PlotExpandSize = ButVisual.Top - ButVisual.Height
        Statics.PlotExpandSBeforeFinish = Statics.PlotExpandSize - 27

        arr = New ArrayList
        arr.Add(Statics.PlotOrgSize)
        arr.Add(Statics.PlotOrgBeforeFinish)
        arr.Add(Statics.PlotExpandSize)
        arr.Add(Statics.PlotExpandSBeforeFinish)
        ' The four plot heights are kept under "Animate" so that Main_SizeChanged can scale them
        ' again from these base values.
        Sizes.Add("Animate", arr)

    End Sub

    ''' <summary>
    ''' On the first maximize, makes the window borderless and full-screen and rescales controls,
    ''' fonts, tree nodes, plot heights and rater radii from the size stored in Tag. Later size
    ''' changes do nothing here, and every exception is swallowed.
    ''' </summary>
    Private Sub Main_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Try
            If WindowState = FormWindowState.Maximized AndAlso Not Maximized Then
                Maximized = True
                ' Hiding, removing the border and maximizing again makes the borderless window
                ' cover the screen. The progress picture is placed below the film picture, at its
                ' horizontal middle, while the panels are hidden.
                SetVisibleCore(False)
                FormBorderStyle = FormBorderStyle.None
                WindowState = FormWindowState.Maximized
                SetVisibleCore(True)

                Dim pt As New Point(PanPicFilm.Left + PicFilm.Width \ 2, PanPicFilm.Top + PicFilm.Height)
                PicProgress.Location = pt
                PicProgress.Visible = True
                MainPanel.Visible = False
                CustomPanel1.Visible = False
                Application.DoEvents()
                ToolStripSeparator8.Visible = True
                TSRestore.Visible = True
                ToolStripSeparator9.Visible = True
                TSShutdown.Visible = True
                Dim Array() As String = (CType(Me.Tag, String)).Split(New Char() {Chr(44)})
                ' The factors are the new size over the size in Tag. With Tag "1280,720" and a
                ' 1920 by 1080 window both are 1.5, so a 10-point font becomes 15 points. Windows
                ' 1200 pixels wide or narrower skip all rescaling but still get the panels shown
                ' again below.
                If Width > 1200 Then

                    Dim mWidth As Single = Convert.ToSingle(Width / CType(Array(0), Integer))
                    Dim mHeight As Single = Convert.ToSingle(Height / CType(Array(1), Integer))
                    Tag = CType(Width, String) & "," & CType(Height, String)

                    For Each ctl As Control In Controls
                        ' PictureBox4 keeps its size and TxtQuote keeps its font. Every other
                        ' descendant's font is multiplied by the width factor only, never by the
                        ' height factor.
                        If ctl.Name <> "PictureBox4" Then
                            ctl.Scale(New SizeF(mWidth, mHeight))
                        End If

                        Dim ctlx As Control = ctl
                        Do
                            ctlx = ctl.GetNextControl(ctlx, True)
                            If ctlx IsNot Nothing Then
                                If ctlx.Name <> "TxtQuote" Then
                                    ctlx.Font = New Font(ctlx.Font.Name, ctlx.Font.Size * mWidth,
                                                         ctlx.Font.Style, GraphicsUnit.Point)
                                End If
                            End If

                        Loop While ctlx IsNot Nothing
                    Next
                    FontSize = CType(FilmView.Font.Size * mWidth, Integer)
                    ChangeNodesFonts(False)
                    FilmView.Font = BoldFont

                    ' A node whose NodeFont is Nothing throws on the Bold test and keeps its font.
                    ' Every other node gets BoldFont or RegularFont according to its current
                    ' weight.
                    For Each n As TreeNode In FilmView.Nodes
                        Try
                            If n.NodeFont.Bold Then
                                n.NodeFont = BoldFont
                            Else
                                n.NodeFont = RegularFont
                            End If
                        Catch
                        End Try
                        n.Text = n.Text
                        Application.DoEvents()
                    Next

                    ' The plot heights are recomputed from the base values LoadForm stored under
                    ' "Animate", times the height factor, so repeated scaling does not compound
                    ' them.
                    PlotOrgSize = CType(CType(Sizes("Animate")(0), Integer) * mHeight, Integer)
                    PlotOrgBeforeFinish = CType(CType(Sizes("Animate")(1), Integer) * mHeight, Integer)
                    'the last line before the end of the plot

                    PlotExpandSize = CType(CType(Sizes("Animate")(2), Integer) * mHeight, Integer)
                    PlotExpandSBeforeFinish = CType(CType(Sizes("Animate")(3), Integer) * mHeight, Integer)
                    ' Each rater's outer radius is set to half the height of its star picture.
                    VisualRater.RadiusOuter = CType(Pic1Star.Height \ 2, Single)
                    StarRater.RadiusOuter = CType(PicStar1.Height \ 2, Single)
                    Maximized = True
                End If

                FilmView.Visible = True
                PicProgress.Visible = False
                MainPanel.Visible = True
                FilmView.Focus()
            End If

        Catch
        End Try

    End Sub

#Region "WatGuard"

    ''' <summary>
    ''' Enables or disables the report button, the purchase button and both raters depending on
    ''' IsTrial, but only when InitActivelock returns True. In that case PassGuard is also set. A
    ''' False result leaves the controls as designed. Any exception ends the whole process through
    ''' End.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub check()
        Try
            If InitActivelock() Then
                If IsTrial Then
                    TSReport.Enabled = False
                    TSPurchase.Visible = True
                    Rater1.Enabled = False
                    StarRater.Enabled = False
                Else
                    TSReport.Enabled = True
                    TSPurchase.Visible = False

                    Rater1.Enabled = True
                    StarRater.Enabled = True

                    ToolTip.SetToolTip(Rater1, "Recommend Others")
                    ToolTip.SetToolTip(PanTalriRenRating, "")

                    ToolTip.SetToolTip(StarRater, "Your Rating")
                End If
                PassGuard = True
            End If

        Catch e As Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' An exception that escapes a thread or the window is logged and shown as My.Application
    ''' reports its own.
    ''' </summary>
    Private Sub MYExnHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' False is the exitApplication argument, so the report is raised without asking the
        ' application to exit.
        My.Application.MyApplication_UnhandledException(sender, New ApplicationServices.UnhandledExceptionEventArgs(False, CType(e.ExceptionObject, Exception)))
    End Sub

    ''' <summary>
    ''' Exceptions on the UI thread, raised through Application.ThreadException, are forwarded the
    ''' same way as unhandled domain exceptions.
    ''' </summary>
    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        My.Application.MyApplication_UnhandledException(sender, New ApplicationServices.UnhandledExceptionEventArgs(False, e.Exception))
    End Sub

#End Region

#Region "Rating"

    ''' <summary>
    ''' Returns True and writes today's date to Update.txt when the file is missing or its stored
    ''' date is at least 14 days old; otherwise returns False and leaves the file alone. A date 14
    ''' days back counts from midnight, so it is already due; one 13 days back is not.
    ''' </summary>
    Private Function CheckIfUpdateNeeded() As Boolean
        If System.IO.File.Exists(Application.StartupPath & "\Update.txt") Then
            ' The date is written and read with the current culture's short date format. If the
            ' culture changes or the text cannot be parsed, the date counts as DateTime.MinValue,
            ' so an update is due and the file is written again.
            Dim updateDate As DateTime
            DateTime.TryParse(File.ReadAllText(Application.StartupPath & "\Update.txt"), updateDate)
            Dim updateTimeLimit As TimeSpan = TimeSpan.FromDays(14)
            If DateAndTime.Now.Subtract(updateDate) >= updateTimeLimit Then
                ' The file is deleted and recreated so that it holds only the new date.
                File.Delete(Application.StartupPath & "\Update.txt")
                Dim sw As StreamWriter = File.CreateText(Application.StartupPath & "\Update.txt")
                sw.Write(DateAndTime.Now.Date.ToShortDateString)
                sw.Close()
                sw.Dispose()
                Return True
            End If
        Else
            Dim sw As StreamWriter = File.CreateText(Application.StartupPath & "\Update.txt")
            sw.Write(DateAndTime.Now.Date.ToShortDateString)
            sw.Close()
            sw.Dispose()
            Return True
        End If
        Return False
    End Function

#End Region

#Region "Designer"

    Friend WithEvents CMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSReport As System.Windows.Forms.ToolStripButton
    Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PicStar1 As System.Windows.Forms.PictureBox
    Public WithEvents PicFilm As System.Windows.Forms.PictureBox
    Friend WithEvents FilmView As System.Windows.Forms.TreeView
    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents Pic1Star As System.Windows.Forms.PictureBox
    Friend WithEvents ButVisual As System.Windows.Forms.Button
    Public WithEvents MainPanel As CustomPanel
    Friend WithEvents LblYear As System.Windows.Forms.Label
    Friend WithEvents TimerGuard As System.Windows.Forms.Timer
    Private WithEvents pica As MyPictureBox
    ''' <summary>
    ''' Holds the reference size as "width,height", the same text LoadForm writes into Tag.
    ''' </summary>
    Private _orginalTag As String

    ''' <summary>
    ''' Maps each control name to its Size, Font and Location as recorded by LoadForm, plus
    ''' "Animate" with the four base plot heights in order.
    ''' </summary>
    Private Sizes As New Dictionary(Of String, ArrayList)

#End Region

End Class
