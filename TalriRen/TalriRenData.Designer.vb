' Typed DataSet TalriRenData: the film lists (FilmsTable, Favourits, Viewed), the actor and director cards
' (Actors, Directors) and the weekly top ten (Top10). Written from the callers, in the layout of the designer's
' generated typed-DataSet code, with only the members the code uses.
' Every column is String: TalriRen.db, Favourits.db, Viewed.db, Actors.db and Directors.db are saved without
' schema (DBHelper.SaveEncoded) and come back with every column as String, which DBHelper.LoadEncoded then
' merges; a column of another type would make the merge fail.
' Favourits and Viewed have FilmsTable's columns in the same order, because DBHelper copies rows by position,
' and DBHelper writes by position PicturePath (5), Rec1-5 (9-13), RecTxt1-5 (14-18) and PhotoStrip1-4 (34-37).
' Column Auto (property _Auto) defaults to "TRUE", as only manual films are marked "FALSE"; the other columns
' default to "". A String column holding DBNull reads as String.Empty.

''' <summary>
''' Typed DataSet TalriRenData.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class TalriRenData
    Inherits Global.System.Data.DataSet

    Private tableFilmsTable As FilmsTableDataTable
    Private tableFavourits As FavouritsDataTable
    Private tableViewed As ViewedDataTable
    Private tableActors As ActorsDataTable
    Private tableDirectors As DirectorsDataTable
    Private tableTop10 As Top10DataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        MyBase.EndInit
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FilmsTable() As FilmsTableDataTable
        Get
            Return Me.tableFilmsTable
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Favourits() As FavouritsDataTable
        Get
            Return Me.tableFavourits
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Viewed() As ViewedDataTable
        Get
            Return Me.tableViewed
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Actors() As ActorsDataTable
        Get
            Return Me.tableActors
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Directors() As DirectorsDataTable
        Get
            Return Me.tableDirectors
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Top10() As Top10DataTable
        Get
            Return Me.tableTop10
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    <Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "TalriRenData"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableFilmsTable = New FilmsTableDataTable()
        MyBase.Tables.Add(Me.tableFilmsTable)
        Me.tableFavourits = New FavouritsDataTable()
        MyBase.Tables.Add(Me.tableFavourits)
        Me.tableViewed = New ViewedDataTable()
        MyBase.Tables.Add(Me.tableViewed)
        Me.tableActors = New ActorsDataTable()
        MyBase.Tables.Add(Me.tableActors)
        Me.tableDirectors = New DirectorsDataTable()
        MyBase.Tables.Add(Me.tableDirectors)
        Me.tableTop10 = New Top10DataTable()
        MyBase.Tables.Add(Me.tableTop10)
    End Sub

    ''' <summary>
    ''' The strongly typed DataTable FilmsTable.
    ''' </summary>
    Partial Public Class FilmsTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of FilmsTableRow)

        Private columnFilmName As Global.System.Data.DataColumn
        Private columnFilmPath As Global.System.Data.DataColumn
        Private columnFilmPath2 As Global.System.Data.DataColumn
        Private columnFilmSubs As Global.System.Data.DataColumn
        Private columnFilmSubs2 As Global.System.Data.DataColumn
        Private columnPicturePath As Global.System.Data.DataColumn
        Private columnGenre As Global.System.Data.DataColumn
        Private columnGold As Global.System.Data.DataColumn
        Private columnPlot As Global.System.Data.DataColumn
        Private columnRec1 As Global.System.Data.DataColumn
        Private columnRec2 As Global.System.Data.DataColumn
        Private columnRec3 As Global.System.Data.DataColumn
        Private columnRec4 As Global.System.Data.DataColumn
        Private columnRec5 As Global.System.Data.DataColumn
        Private columnRecTxt1 As Global.System.Data.DataColumn
        Private columnRecTxt2 As Global.System.Data.DataColumn
        Private columnRecTxt3 As Global.System.Data.DataColumn
        Private columnRecTxt4 As Global.System.Data.DataColumn
        Private columnRecTxt5 As Global.System.Data.DataColumn
        Private columnUserRating As Global.System.Data.DataColumn
        Private columnTrailerLink As Global.System.Data.DataColumn
        Private columnCast As Global.System.Data.DataColumn
        Private columnTime As Global.System.Data.DataColumn
        Private columnDirector As Global.System.Data.DataColumn
        Private columnCountry As Global.System.Data.DataColumn
        Private columnCritics As Global.System.Data.DataColumn
        Private columnBoxOffice As Global.System.Data.DataColumn
        Private columnUsers As Global.System.Data.DataColumn
        Private columnParental As Global.System.Data.DataColumn
        Private columnTracks As Global.System.Data.DataColumn
        Private columnFilmYear As Global.System.Data.DataColumn
        Private columnImdbLink As Global.System.Data.DataColumn
        Private column_Auto As Global.System.Data.DataColumn
        Private columnVisible As Global.System.Data.DataColumn
        Private columnPhotoStrip1 As Global.System.Data.DataColumn
        Private columnPhotoStrip2 As Global.System.Data.DataColumn
        Private columnPhotoStrip3 As Global.System.Data.DataColumn
        Private columnPhotoStrip4 As Global.System.Data.DataColumn
        Private columnWatchedVisble As Global.System.Data.DataColumn
        Private columnSearched As Global.System.Data.DataColumn
        Private columnQuotes As Global.System.Data.DataColumn
        Private columnComments As Global.System.Data.DataColumn
        Private columnGenericGenre As Global.System.Data.DataColumn
        Private columnPlotSummary As Global.System.Data.DataColumn
        Private columnNyPlot As Global.System.Data.DataColumn
        Private columnSeriesFiles As Global.System.Data.DataColumn
        Private columnSeriesSubs As Global.System.Data.DataColumn
        Private columnIsRated As Global.System.Data.DataColumn
        Private columnMyRating As Global.System.Data.DataColumn
        Private columnTotalRatings As Global.System.Data.DataColumn
        Private columnOrgFilmName As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FilmsTable"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPath2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubs2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PicturePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPicturePath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGold
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrailerLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrailerLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCast
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirector
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CriticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCritics
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoxOfficeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxOffice
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsers
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParental
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TracksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTracks
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmYearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmYear
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImdbLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImdbLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _AutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_Auto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WatchedVisbleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWatchedVisble
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SearchedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSearched
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuotes
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericGenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenericGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotSummaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotSummary
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NyPlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNyPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesFiles
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsRatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsRated
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MyRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMyRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalRatingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalRatings
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrgFilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrgFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As FilmsTableRow
            Get
                Return CType(Me.Rows(index),FilmsTableRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddFilmsTableRow(ByVal row As FilmsTableRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFilmName(ByVal FilmName As String) As FilmsTableRow
            Return CType(Me.Rows.Find(New Object() {FilmName}),FilmsTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FilmsTableDataTable = CType(MyBase.Clone,FilmsTableDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FilmsTableDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFilmName = MyBase.Columns("FilmName")
            Me.columnFilmPath = MyBase.Columns("FilmPath")
            Me.columnFilmPath2 = MyBase.Columns("FilmPath2")
            Me.columnFilmSubs = MyBase.Columns("FilmSubs")
            Me.columnFilmSubs2 = MyBase.Columns("FilmSubs2")
            Me.columnPicturePath = MyBase.Columns("PicturePath")
            Me.columnGenre = MyBase.Columns("Genre")
            Me.columnGold = MyBase.Columns("Gold")
            Me.columnPlot = MyBase.Columns("Plot")
            Me.columnRec1 = MyBase.Columns("Rec1")
            Me.columnRec2 = MyBase.Columns("Rec2")
            Me.columnRec3 = MyBase.Columns("Rec3")
            Me.columnRec4 = MyBase.Columns("Rec4")
            Me.columnRec5 = MyBase.Columns("Rec5")
            Me.columnRecTxt1 = MyBase.Columns("RecTxt1")
            Me.columnRecTxt2 = MyBase.Columns("RecTxt2")
            Me.columnRecTxt3 = MyBase.Columns("RecTxt3")
            Me.columnRecTxt4 = MyBase.Columns("RecTxt4")
            Me.columnRecTxt5 = MyBase.Columns("RecTxt5")
            Me.columnUserRating = MyBase.Columns("UserRating")
            Me.columnTrailerLink = MyBase.Columns("TrailerLink")
            Me.columnCast = MyBase.Columns("Cast")
            Me.columnTime = MyBase.Columns("Time")
            Me.columnDirector = MyBase.Columns("Director")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnCritics = MyBase.Columns("Critics")
            Me.columnBoxOffice = MyBase.Columns("BoxOffice")
            Me.columnUsers = MyBase.Columns("Users")
            Me.columnParental = MyBase.Columns("Parental")
            Me.columnTracks = MyBase.Columns("Tracks")
            Me.columnFilmYear = MyBase.Columns("FilmYear")
            Me.columnImdbLink = MyBase.Columns("ImdbLink")
            Me.column_Auto = MyBase.Columns("Auto")
            Me.columnVisible = MyBase.Columns("Visible")
            Me.columnPhotoStrip1 = MyBase.Columns("PhotoStrip1")
            Me.columnPhotoStrip2 = MyBase.Columns("PhotoStrip2")
            Me.columnPhotoStrip3 = MyBase.Columns("PhotoStrip3")
            Me.columnPhotoStrip4 = MyBase.Columns("PhotoStrip4")
            Me.columnWatchedVisble = MyBase.Columns("WatchedVisble")
            Me.columnSearched = MyBase.Columns("Searched")
            Me.columnQuotes = MyBase.Columns("Quotes")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnGenericGenre = MyBase.Columns("GenericGenre")
            Me.columnPlotSummary = MyBase.Columns("PlotSummary")
            Me.columnNyPlot = MyBase.Columns("NyPlot")
            Me.columnSeriesFiles = MyBase.Columns("SeriesFiles")
            Me.columnSeriesSubs = MyBase.Columns("SeriesSubs")
            Me.columnIsRated = MyBase.Columns("IsRated")
            Me.columnMyRating = MyBase.Columns("MyRating")
            Me.columnTotalRatings = MyBase.Columns("TotalRatings")
            Me.columnOrgFilmName = MyBase.Columns("OrgFilmName")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFilmName = New Global.System.Data.DataColumn("FilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmName)
            Me.columnFilmPath = New Global.System.Data.DataColumn("FilmPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath)
            Me.columnFilmPath2 = New Global.System.Data.DataColumn("FilmPath2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath2)
            Me.columnFilmSubs = New Global.System.Data.DataColumn("FilmSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs)
            Me.columnFilmSubs2 = New Global.System.Data.DataColumn("FilmSubs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs2)
            Me.columnPicturePath = New Global.System.Data.DataColumn("PicturePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPicturePath)
            Me.columnGenre = New Global.System.Data.DataColumn("Genre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenre)
            Me.columnGold = New Global.System.Data.DataColumn("Gold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGold)
            Me.columnPlot = New Global.System.Data.DataColumn("Plot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlot)
            Me.columnRec1 = New Global.System.Data.DataColumn("Rec1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec1)
            Me.columnRec2 = New Global.System.Data.DataColumn("Rec2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec2)
            Me.columnRec3 = New Global.System.Data.DataColumn("Rec3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec3)
            Me.columnRec4 = New Global.System.Data.DataColumn("Rec4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec4)
            Me.columnRec5 = New Global.System.Data.DataColumn("Rec5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec5)
            Me.columnRecTxt1 = New Global.System.Data.DataColumn("RecTxt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt1)
            Me.columnRecTxt2 = New Global.System.Data.DataColumn("RecTxt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt2)
            Me.columnRecTxt3 = New Global.System.Data.DataColumn("RecTxt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt3)
            Me.columnRecTxt4 = New Global.System.Data.DataColumn("RecTxt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt4)
            Me.columnRecTxt5 = New Global.System.Data.DataColumn("RecTxt5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt5)
            Me.columnUserRating = New Global.System.Data.DataColumn("UserRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserRating)
            Me.columnTrailerLink = New Global.System.Data.DataColumn("TrailerLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrailerLink)
            Me.columnCast = New Global.System.Data.DataColumn("Cast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCast)
            Me.columnTime = New Global.System.Data.DataColumn("Time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTime)
            Me.columnDirector = New Global.System.Data.DataColumn("Director", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirector)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnCritics = New Global.System.Data.DataColumn("Critics", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCritics)
            Me.columnBoxOffice = New Global.System.Data.DataColumn("BoxOffice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoxOffice)
            Me.columnUsers = New Global.System.Data.DataColumn("Users", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsers)
            Me.columnParental = New Global.System.Data.DataColumn("Parental", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParental)
            Me.columnTracks = New Global.System.Data.DataColumn("Tracks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTracks)
            Me.columnFilmYear = New Global.System.Data.DataColumn("FilmYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmYear)
            Me.columnImdbLink = New Global.System.Data.DataColumn("ImdbLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImdbLink)
            Me.column_Auto = New Global.System.Data.DataColumn("Auto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_Auto)
            Me.columnVisible = New Global.System.Data.DataColumn("Visible", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisible)
            Me.columnPhotoStrip1 = New Global.System.Data.DataColumn("PhotoStrip1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip1)
            Me.columnPhotoStrip2 = New Global.System.Data.DataColumn("PhotoStrip2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip2)
            Me.columnPhotoStrip3 = New Global.System.Data.DataColumn("PhotoStrip3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip3)
            Me.columnPhotoStrip4 = New Global.System.Data.DataColumn("PhotoStrip4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip4)
            Me.columnWatchedVisble = New Global.System.Data.DataColumn("WatchedVisble", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWatchedVisble)
            Me.columnSearched = New Global.System.Data.DataColumn("Searched", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSearched)
            Me.columnQuotes = New Global.System.Data.DataColumn("Quotes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuotes)
            Me.columnComments = New Global.System.Data.DataColumn("Comments", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnGenericGenre = New Global.System.Data.DataColumn("GenericGenre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenericGenre)
            Me.columnPlotSummary = New Global.System.Data.DataColumn("PlotSummary", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotSummary)
            Me.columnNyPlot = New Global.System.Data.DataColumn("NyPlot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNyPlot)
            Me.columnSeriesFiles = New Global.System.Data.DataColumn("SeriesFiles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesFiles)
            Me.columnSeriesSubs = New Global.System.Data.DataColumn("SeriesSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesSubs)
            Me.columnIsRated = New Global.System.Data.DataColumn("IsRated", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsRated)
            Me.columnMyRating = New Global.System.Data.DataColumn("MyRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMyRating)
            Me.columnTotalRatings = New Global.System.Data.DataColumn("TotalRatings", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalRatings)
            Me.columnOrgFilmName = New Global.System.Data.DataColumn("OrgFilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrgFilmName)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFilmName}, true))
            Me.columnFilmName.AllowDBNull = false
            Me.columnFilmName.Unique = true
            Me.columnFilmName.DefaultValue = CType("",String)
            Me.columnFilmPath.DefaultValue = CType("",String)
            Me.columnFilmPath2.DefaultValue = CType("",String)
            Me.columnFilmSubs.DefaultValue = CType("",String)
            Me.columnFilmSubs2.DefaultValue = CType("",String)
            Me.columnPicturePath.DefaultValue = CType("",String)
            Me.columnGenre.DefaultValue = CType("",String)
            Me.columnGold.DefaultValue = CType("",String)
            Me.columnPlot.DefaultValue = CType("",String)
            Me.columnRec1.DefaultValue = CType("",String)
            Me.columnRec2.DefaultValue = CType("",String)
            Me.columnRec3.DefaultValue = CType("",String)
            Me.columnRec4.DefaultValue = CType("",String)
            Me.columnRec5.DefaultValue = CType("",String)
            Me.columnRecTxt1.DefaultValue = CType("",String)
            Me.columnRecTxt2.DefaultValue = CType("",String)
            Me.columnRecTxt3.DefaultValue = CType("",String)
            Me.columnRecTxt4.DefaultValue = CType("",String)
            Me.columnRecTxt5.DefaultValue = CType("",String)
            Me.columnUserRating.DefaultValue = CType("",String)
            Me.columnTrailerLink.DefaultValue = CType("",String)
            Me.columnCast.DefaultValue = CType("",String)
            Me.columnTime.DefaultValue = CType("",String)
            Me.columnDirector.DefaultValue = CType("",String)
            Me.columnCountry.DefaultValue = CType("",String)
            Me.columnCritics.DefaultValue = CType("",String)
            Me.columnBoxOffice.DefaultValue = CType("",String)
            Me.columnUsers.DefaultValue = CType("",String)
            Me.columnParental.DefaultValue = CType("",String)
            Me.columnTracks.DefaultValue = CType("",String)
            Me.columnFilmYear.DefaultValue = CType("",String)
            Me.columnImdbLink.DefaultValue = CType("",String)
            Me.column_Auto.DefaultValue = CType("TRUE",String)
            Me.columnVisible.DefaultValue = CType("",String)
            Me.columnPhotoStrip1.DefaultValue = CType("",String)
            Me.columnPhotoStrip2.DefaultValue = CType("",String)
            Me.columnPhotoStrip3.DefaultValue = CType("",String)
            Me.columnPhotoStrip4.DefaultValue = CType("",String)
            Me.columnWatchedVisble.DefaultValue = CType("",String)
            Me.columnSearched.DefaultValue = CType("",String)
            Me.columnQuotes.DefaultValue = CType("",String)
            Me.columnComments.DefaultValue = CType("",String)
            Me.columnGenericGenre.DefaultValue = CType("",String)
            Me.columnPlotSummary.DefaultValue = CType("",String)
            Me.columnNyPlot.DefaultValue = CType("",String)
            Me.columnSeriesFiles.DefaultValue = CType("",String)
            Me.columnSeriesSubs.DefaultValue = CType("",String)
            Me.columnIsRated.DefaultValue = CType("",String)
            Me.columnMyRating.DefaultValue = CType("",String)
            Me.columnTotalRatings.DefaultValue = CType("",String)
            Me.columnOrgFilmName.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFilmsTableRow() As FilmsTableRow
            Return CType(Me.NewRow,FilmsTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FilmsTableRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FilmsTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFilmsTableRow(ByVal row As FilmsTableRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    ''' <summary>
    ''' The strongly typed DataTable Favourits.
    ''' </summary>
    Partial Public Class FavouritsDataTable
        Inherits Global.System.Data.TypedTableBase(Of FavouritsRow)

        Private columnFilmName As Global.System.Data.DataColumn
        Private columnFilmPath As Global.System.Data.DataColumn
        Private columnFilmPath2 As Global.System.Data.DataColumn
        Private columnFilmSubs As Global.System.Data.DataColumn
        Private columnFilmSubs2 As Global.System.Data.DataColumn
        Private columnPicturePath As Global.System.Data.DataColumn
        Private columnGenre As Global.System.Data.DataColumn
        Private columnGold As Global.System.Data.DataColumn
        Private columnPlot As Global.System.Data.DataColumn
        Private columnRec1 As Global.System.Data.DataColumn
        Private columnRec2 As Global.System.Data.DataColumn
        Private columnRec3 As Global.System.Data.DataColumn
        Private columnRec4 As Global.System.Data.DataColumn
        Private columnRec5 As Global.System.Data.DataColumn
        Private columnRecTxt1 As Global.System.Data.DataColumn
        Private columnRecTxt2 As Global.System.Data.DataColumn
        Private columnRecTxt3 As Global.System.Data.DataColumn
        Private columnRecTxt4 As Global.System.Data.DataColumn
        Private columnRecTxt5 As Global.System.Data.DataColumn
        Private columnUserRating As Global.System.Data.DataColumn
        Private columnTrailerLink As Global.System.Data.DataColumn
        Private columnCast As Global.System.Data.DataColumn
        Private columnTime As Global.System.Data.DataColumn
        Private columnDirector As Global.System.Data.DataColumn
        Private columnCountry As Global.System.Data.DataColumn
        Private columnCritics As Global.System.Data.DataColumn
        Private columnBoxOffice As Global.System.Data.DataColumn
        Private columnUsers As Global.System.Data.DataColumn
        Private columnParental As Global.System.Data.DataColumn
        Private columnTracks As Global.System.Data.DataColumn
        Private columnFilmYear As Global.System.Data.DataColumn
        Private columnImdbLink As Global.System.Data.DataColumn
        Private column_Auto As Global.System.Data.DataColumn
        Private columnVisible As Global.System.Data.DataColumn
        Private columnPhotoStrip1 As Global.System.Data.DataColumn
        Private columnPhotoStrip2 As Global.System.Data.DataColumn
        Private columnPhotoStrip3 As Global.System.Data.DataColumn
        Private columnPhotoStrip4 As Global.System.Data.DataColumn
        Private columnWatchedVisble As Global.System.Data.DataColumn
        Private columnSearched As Global.System.Data.DataColumn
        Private columnQuotes As Global.System.Data.DataColumn
        Private columnComments As Global.System.Data.DataColumn
        Private columnGenericGenre As Global.System.Data.DataColumn
        Private columnPlotSummary As Global.System.Data.DataColumn
        Private columnNyPlot As Global.System.Data.DataColumn
        Private columnSeriesFiles As Global.System.Data.DataColumn
        Private columnSeriesSubs As Global.System.Data.DataColumn
        Private columnIsRated As Global.System.Data.DataColumn
        Private columnMyRating As Global.System.Data.DataColumn
        Private columnTotalRatings As Global.System.Data.DataColumn
        Private columnOrgFilmName As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Favourits"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPath2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubs2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PicturePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPicturePath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGold
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrailerLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrailerLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCast
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirector
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CriticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCritics
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoxOfficeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxOffice
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsers
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParental
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TracksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTracks
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmYearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmYear
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImdbLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImdbLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _AutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_Auto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WatchedVisbleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWatchedVisble
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SearchedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSearched
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuotes
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericGenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenericGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotSummaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotSummary
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NyPlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNyPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesFiles
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsRatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsRated
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MyRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMyRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalRatingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalRatings
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrgFilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrgFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As FavouritsRow
            Get
                Return CType(Me.Rows(index),FavouritsRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFilmName(ByVal FilmName As String) As FavouritsRow
            Return CType(Me.Rows.Find(New Object() {FilmName}),FavouritsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FavouritsDataTable = CType(MyBase.Clone,FavouritsDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FavouritsDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFilmName = MyBase.Columns("FilmName")
            Me.columnFilmPath = MyBase.Columns("FilmPath")
            Me.columnFilmPath2 = MyBase.Columns("FilmPath2")
            Me.columnFilmSubs = MyBase.Columns("FilmSubs")
            Me.columnFilmSubs2 = MyBase.Columns("FilmSubs2")
            Me.columnPicturePath = MyBase.Columns("PicturePath")
            Me.columnGenre = MyBase.Columns("Genre")
            Me.columnGold = MyBase.Columns("Gold")
            Me.columnPlot = MyBase.Columns("Plot")
            Me.columnRec1 = MyBase.Columns("Rec1")
            Me.columnRec2 = MyBase.Columns("Rec2")
            Me.columnRec3 = MyBase.Columns("Rec3")
            Me.columnRec4 = MyBase.Columns("Rec4")
            Me.columnRec5 = MyBase.Columns("Rec5")
            Me.columnRecTxt1 = MyBase.Columns("RecTxt1")
            Me.columnRecTxt2 = MyBase.Columns("RecTxt2")
            Me.columnRecTxt3 = MyBase.Columns("RecTxt3")
            Me.columnRecTxt4 = MyBase.Columns("RecTxt4")
            Me.columnRecTxt5 = MyBase.Columns("RecTxt5")
            Me.columnUserRating = MyBase.Columns("UserRating")
            Me.columnTrailerLink = MyBase.Columns("TrailerLink")
            Me.columnCast = MyBase.Columns("Cast")
            Me.columnTime = MyBase.Columns("Time")
            Me.columnDirector = MyBase.Columns("Director")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnCritics = MyBase.Columns("Critics")
            Me.columnBoxOffice = MyBase.Columns("BoxOffice")
            Me.columnUsers = MyBase.Columns("Users")
            Me.columnParental = MyBase.Columns("Parental")
            Me.columnTracks = MyBase.Columns("Tracks")
            Me.columnFilmYear = MyBase.Columns("FilmYear")
            Me.columnImdbLink = MyBase.Columns("ImdbLink")
            Me.column_Auto = MyBase.Columns("Auto")
            Me.columnVisible = MyBase.Columns("Visible")
            Me.columnPhotoStrip1 = MyBase.Columns("PhotoStrip1")
            Me.columnPhotoStrip2 = MyBase.Columns("PhotoStrip2")
            Me.columnPhotoStrip3 = MyBase.Columns("PhotoStrip3")
            Me.columnPhotoStrip4 = MyBase.Columns("PhotoStrip4")
            Me.columnWatchedVisble = MyBase.Columns("WatchedVisble")
            Me.columnSearched = MyBase.Columns("Searched")
            Me.columnQuotes = MyBase.Columns("Quotes")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnGenericGenre = MyBase.Columns("GenericGenre")
            Me.columnPlotSummary = MyBase.Columns("PlotSummary")
            Me.columnNyPlot = MyBase.Columns("NyPlot")
            Me.columnSeriesFiles = MyBase.Columns("SeriesFiles")
            Me.columnSeriesSubs = MyBase.Columns("SeriesSubs")
            Me.columnIsRated = MyBase.Columns("IsRated")
            Me.columnMyRating = MyBase.Columns("MyRating")
            Me.columnTotalRatings = MyBase.Columns("TotalRatings")
            Me.columnOrgFilmName = MyBase.Columns("OrgFilmName")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFilmName = New Global.System.Data.DataColumn("FilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmName)
            Me.columnFilmPath = New Global.System.Data.DataColumn("FilmPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath)
            Me.columnFilmPath2 = New Global.System.Data.DataColumn("FilmPath2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath2)
            Me.columnFilmSubs = New Global.System.Data.DataColumn("FilmSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs)
            Me.columnFilmSubs2 = New Global.System.Data.DataColumn("FilmSubs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs2)
            Me.columnPicturePath = New Global.System.Data.DataColumn("PicturePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPicturePath)
            Me.columnGenre = New Global.System.Data.DataColumn("Genre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenre)
            Me.columnGold = New Global.System.Data.DataColumn("Gold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGold)
            Me.columnPlot = New Global.System.Data.DataColumn("Plot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlot)
            Me.columnRec1 = New Global.System.Data.DataColumn("Rec1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec1)
            Me.columnRec2 = New Global.System.Data.DataColumn("Rec2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec2)
            Me.columnRec3 = New Global.System.Data.DataColumn("Rec3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec3)
            Me.columnRec4 = New Global.System.Data.DataColumn("Rec4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec4)
            Me.columnRec5 = New Global.System.Data.DataColumn("Rec5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec5)
            Me.columnRecTxt1 = New Global.System.Data.DataColumn("RecTxt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt1)
            Me.columnRecTxt2 = New Global.System.Data.DataColumn("RecTxt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt2)
            Me.columnRecTxt3 = New Global.System.Data.DataColumn("RecTxt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt3)
            Me.columnRecTxt4 = New Global.System.Data.DataColumn("RecTxt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt4)
            Me.columnRecTxt5 = New Global.System.Data.DataColumn("RecTxt5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt5)
            Me.columnUserRating = New Global.System.Data.DataColumn("UserRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserRating)
            Me.columnTrailerLink = New Global.System.Data.DataColumn("TrailerLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrailerLink)
            Me.columnCast = New Global.System.Data.DataColumn("Cast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCast)
            Me.columnTime = New Global.System.Data.DataColumn("Time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTime)
            Me.columnDirector = New Global.System.Data.DataColumn("Director", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirector)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnCritics = New Global.System.Data.DataColumn("Critics", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCritics)
            Me.columnBoxOffice = New Global.System.Data.DataColumn("BoxOffice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoxOffice)
            Me.columnUsers = New Global.System.Data.DataColumn("Users", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsers)
            Me.columnParental = New Global.System.Data.DataColumn("Parental", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParental)
            Me.columnTracks = New Global.System.Data.DataColumn("Tracks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTracks)
            Me.columnFilmYear = New Global.System.Data.DataColumn("FilmYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmYear)
            Me.columnImdbLink = New Global.System.Data.DataColumn("ImdbLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImdbLink)
            Me.column_Auto = New Global.System.Data.DataColumn("Auto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_Auto)
            Me.columnVisible = New Global.System.Data.DataColumn("Visible", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisible)
            Me.columnPhotoStrip1 = New Global.System.Data.DataColumn("PhotoStrip1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip1)
            Me.columnPhotoStrip2 = New Global.System.Data.DataColumn("PhotoStrip2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip2)
            Me.columnPhotoStrip3 = New Global.System.Data.DataColumn("PhotoStrip3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip3)
            Me.columnPhotoStrip4 = New Global.System.Data.DataColumn("PhotoStrip4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip4)
            Me.columnWatchedVisble = New Global.System.Data.DataColumn("WatchedVisble", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWatchedVisble)
            Me.columnSearched = New Global.System.Data.DataColumn("Searched", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSearched)
            Me.columnQuotes = New Global.System.Data.DataColumn("Quotes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuotes)
            Me.columnComments = New Global.System.Data.DataColumn("Comments", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnGenericGenre = New Global.System.Data.DataColumn("GenericGenre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenericGenre)
            Me.columnPlotSummary = New Global.System.Data.DataColumn("PlotSummary", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotSummary)
            Me.columnNyPlot = New Global.System.Data.DataColumn("NyPlot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNyPlot)
            Me.columnSeriesFiles = New Global.System.Data.DataColumn("SeriesFiles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesFiles)
            Me.columnSeriesSubs = New Global.System.Data.DataColumn("SeriesSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesSubs)
            Me.columnIsRated = New Global.System.Data.DataColumn("IsRated", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsRated)
            Me.columnMyRating = New Global.System.Data.DataColumn("MyRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMyRating)
            Me.columnTotalRatings = New Global.System.Data.DataColumn("TotalRatings", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalRatings)
            Me.columnOrgFilmName = New Global.System.Data.DataColumn("OrgFilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrgFilmName)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFilmName}, true))
            Me.columnFilmName.AllowDBNull = false
            Me.columnFilmName.Unique = true
            Me.columnFilmName.DefaultValue = CType("",String)
            Me.columnFilmPath.DefaultValue = CType("",String)
            Me.columnFilmPath2.DefaultValue = CType("",String)
            Me.columnFilmSubs.DefaultValue = CType("",String)
            Me.columnFilmSubs2.DefaultValue = CType("",String)
            Me.columnPicturePath.DefaultValue = CType("",String)
            Me.columnGenre.DefaultValue = CType("",String)
            Me.columnGold.DefaultValue = CType("",String)
            Me.columnPlot.DefaultValue = CType("",String)
            Me.columnRec1.DefaultValue = CType("",String)
            Me.columnRec2.DefaultValue = CType("",String)
            Me.columnRec3.DefaultValue = CType("",String)
            Me.columnRec4.DefaultValue = CType("",String)
            Me.columnRec5.DefaultValue = CType("",String)
            Me.columnRecTxt1.DefaultValue = CType("",String)
            Me.columnRecTxt2.DefaultValue = CType("",String)
            Me.columnRecTxt3.DefaultValue = CType("",String)
            Me.columnRecTxt4.DefaultValue = CType("",String)
            Me.columnRecTxt5.DefaultValue = CType("",String)
            Me.columnUserRating.DefaultValue = CType("",String)
            Me.columnTrailerLink.DefaultValue = CType("",String)
            Me.columnCast.DefaultValue = CType("",String)
            Me.columnTime.DefaultValue = CType("",String)
            Me.columnDirector.DefaultValue = CType("",String)
            Me.columnCountry.DefaultValue = CType("",String)
            Me.columnCritics.DefaultValue = CType("",String)
            Me.columnBoxOffice.DefaultValue = CType("",String)
            Me.columnUsers.DefaultValue = CType("",String)
            Me.columnParental.DefaultValue = CType("",String)
            Me.columnTracks.DefaultValue = CType("",String)
            Me.columnFilmYear.DefaultValue = CType("",String)
            Me.columnImdbLink.DefaultValue = CType("",String)
            Me.column_Auto.DefaultValue = CType("TRUE",String)
            Me.columnVisible.DefaultValue = CType("",String)
            Me.columnPhotoStrip1.DefaultValue = CType("",String)
            Me.columnPhotoStrip2.DefaultValue = CType("",String)
            Me.columnPhotoStrip3.DefaultValue = CType("",String)
            Me.columnPhotoStrip4.DefaultValue = CType("",String)
            Me.columnWatchedVisble.DefaultValue = CType("",String)
            Me.columnSearched.DefaultValue = CType("",String)
            Me.columnQuotes.DefaultValue = CType("",String)
            Me.columnComments.DefaultValue = CType("",String)
            Me.columnGenericGenre.DefaultValue = CType("",String)
            Me.columnPlotSummary.DefaultValue = CType("",String)
            Me.columnNyPlot.DefaultValue = CType("",String)
            Me.columnSeriesFiles.DefaultValue = CType("",String)
            Me.columnSeriesSubs.DefaultValue = CType("",String)
            Me.columnIsRated.DefaultValue = CType("",String)
            Me.columnMyRating.DefaultValue = CType("",String)
            Me.columnTotalRatings.DefaultValue = CType("",String)
            Me.columnOrgFilmName.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFavouritsRow() As FavouritsRow
            Return CType(Me.NewRow,FavouritsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FavouritsRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FavouritsRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataTable Viewed.
    ''' </summary>
    Partial Public Class ViewedDataTable
        Inherits Global.System.Data.TypedTableBase(Of ViewedRow)

        Private columnFilmName As Global.System.Data.DataColumn
        Private columnFilmPath As Global.System.Data.DataColumn
        Private columnFilmPath2 As Global.System.Data.DataColumn
        Private columnFilmSubs As Global.System.Data.DataColumn
        Private columnFilmSubs2 As Global.System.Data.DataColumn
        Private columnPicturePath As Global.System.Data.DataColumn
        Private columnGenre As Global.System.Data.DataColumn
        Private columnGold As Global.System.Data.DataColumn
        Private columnPlot As Global.System.Data.DataColumn
        Private columnRec1 As Global.System.Data.DataColumn
        Private columnRec2 As Global.System.Data.DataColumn
        Private columnRec3 As Global.System.Data.DataColumn
        Private columnRec4 As Global.System.Data.DataColumn
        Private columnRec5 As Global.System.Data.DataColumn
        Private columnRecTxt1 As Global.System.Data.DataColumn
        Private columnRecTxt2 As Global.System.Data.DataColumn
        Private columnRecTxt3 As Global.System.Data.DataColumn
        Private columnRecTxt4 As Global.System.Data.DataColumn
        Private columnRecTxt5 As Global.System.Data.DataColumn
        Private columnUserRating As Global.System.Data.DataColumn
        Private columnTrailerLink As Global.System.Data.DataColumn
        Private columnCast As Global.System.Data.DataColumn
        Private columnTime As Global.System.Data.DataColumn
        Private columnDirector As Global.System.Data.DataColumn
        Private columnCountry As Global.System.Data.DataColumn
        Private columnCritics As Global.System.Data.DataColumn
        Private columnBoxOffice As Global.System.Data.DataColumn
        Private columnUsers As Global.System.Data.DataColumn
        Private columnParental As Global.System.Data.DataColumn
        Private columnTracks As Global.System.Data.DataColumn
        Private columnFilmYear As Global.System.Data.DataColumn
        Private columnImdbLink As Global.System.Data.DataColumn
        Private column_Auto As Global.System.Data.DataColumn
        Private columnVisible As Global.System.Data.DataColumn
        Private columnPhotoStrip1 As Global.System.Data.DataColumn
        Private columnPhotoStrip2 As Global.System.Data.DataColumn
        Private columnPhotoStrip3 As Global.System.Data.DataColumn
        Private columnPhotoStrip4 As Global.System.Data.DataColumn
        Private columnWatchedVisble As Global.System.Data.DataColumn
        Private columnSearched As Global.System.Data.DataColumn
        Private columnQuotes As Global.System.Data.DataColumn
        Private columnComments As Global.System.Data.DataColumn
        Private columnGenericGenre As Global.System.Data.DataColumn
        Private columnPlotSummary As Global.System.Data.DataColumn
        Private columnNyPlot As Global.System.Data.DataColumn
        Private columnSeriesFiles As Global.System.Data.DataColumn
        Private columnSeriesSubs As Global.System.Data.DataColumn
        Private columnIsRated As Global.System.Data.DataColumn
        Private columnMyRating As Global.System.Data.DataColumn
        Private columnTotalRatings As Global.System.Data.DataColumn
        Private columnOrgFilmName As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Viewed"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmPath2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmPath2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmSubs2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmSubs2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PicturePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPicturePath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGold
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rec5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRec5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecTxt5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecTxt5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrailerLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrailerLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCast
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirector
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CriticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCritics
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoxOfficeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxOffice
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsers
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParental
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TracksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTracks
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmYearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmYear
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImdbLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImdbLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _AutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_Auto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVisible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhotoStrip4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhotoStrip4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WatchedVisbleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWatchedVisble
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SearchedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSearched
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuotes
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericGenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenericGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotSummaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotSummary
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NyPlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNyPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesFiles
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeriesSubsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeriesSubs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsRatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsRated
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MyRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMyRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalRatingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalRatings
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrgFilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrgFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As ViewedRow
            Get
                Return CType(Me.Rows(index),ViewedRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFilmName(ByVal FilmName As String) As ViewedRow
            Return CType(Me.Rows.Find(New Object() {FilmName}),ViewedRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ViewedDataTable = CType(MyBase.Clone,ViewedDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ViewedDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFilmName = MyBase.Columns("FilmName")
            Me.columnFilmPath = MyBase.Columns("FilmPath")
            Me.columnFilmPath2 = MyBase.Columns("FilmPath2")
            Me.columnFilmSubs = MyBase.Columns("FilmSubs")
            Me.columnFilmSubs2 = MyBase.Columns("FilmSubs2")
            Me.columnPicturePath = MyBase.Columns("PicturePath")
            Me.columnGenre = MyBase.Columns("Genre")
            Me.columnGold = MyBase.Columns("Gold")
            Me.columnPlot = MyBase.Columns("Plot")
            Me.columnRec1 = MyBase.Columns("Rec1")
            Me.columnRec2 = MyBase.Columns("Rec2")
            Me.columnRec3 = MyBase.Columns("Rec3")
            Me.columnRec4 = MyBase.Columns("Rec4")
            Me.columnRec5 = MyBase.Columns("Rec5")
            Me.columnRecTxt1 = MyBase.Columns("RecTxt1")
            Me.columnRecTxt2 = MyBase.Columns("RecTxt2")
            Me.columnRecTxt3 = MyBase.Columns("RecTxt3")
            Me.columnRecTxt4 = MyBase.Columns("RecTxt4")
            Me.columnRecTxt5 = MyBase.Columns("RecTxt5")
            Me.columnUserRating = MyBase.Columns("UserRating")
            Me.columnTrailerLink = MyBase.Columns("TrailerLink")
            Me.columnCast = MyBase.Columns("Cast")
            Me.columnTime = MyBase.Columns("Time")
            Me.columnDirector = MyBase.Columns("Director")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnCritics = MyBase.Columns("Critics")
            Me.columnBoxOffice = MyBase.Columns("BoxOffice")
            Me.columnUsers = MyBase.Columns("Users")
            Me.columnParental = MyBase.Columns("Parental")
            Me.columnTracks = MyBase.Columns("Tracks")
            Me.columnFilmYear = MyBase.Columns("FilmYear")
            Me.columnImdbLink = MyBase.Columns("ImdbLink")
            Me.column_Auto = MyBase.Columns("Auto")
            Me.columnVisible = MyBase.Columns("Visible")
            Me.columnPhotoStrip1 = MyBase.Columns("PhotoStrip1")
            Me.columnPhotoStrip2 = MyBase.Columns("PhotoStrip2")
            Me.columnPhotoStrip3 = MyBase.Columns("PhotoStrip3")
            Me.columnPhotoStrip4 = MyBase.Columns("PhotoStrip4")
            Me.columnWatchedVisble = MyBase.Columns("WatchedVisble")
            Me.columnSearched = MyBase.Columns("Searched")
            Me.columnQuotes = MyBase.Columns("Quotes")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnGenericGenre = MyBase.Columns("GenericGenre")
            Me.columnPlotSummary = MyBase.Columns("PlotSummary")
            Me.columnNyPlot = MyBase.Columns("NyPlot")
            Me.columnSeriesFiles = MyBase.Columns("SeriesFiles")
            Me.columnSeriesSubs = MyBase.Columns("SeriesSubs")
            Me.columnIsRated = MyBase.Columns("IsRated")
            Me.columnMyRating = MyBase.Columns("MyRating")
            Me.columnTotalRatings = MyBase.Columns("TotalRatings")
            Me.columnOrgFilmName = MyBase.Columns("OrgFilmName")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFilmName = New Global.System.Data.DataColumn("FilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmName)
            Me.columnFilmPath = New Global.System.Data.DataColumn("FilmPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath)
            Me.columnFilmPath2 = New Global.System.Data.DataColumn("FilmPath2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmPath2)
            Me.columnFilmSubs = New Global.System.Data.DataColumn("FilmSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs)
            Me.columnFilmSubs2 = New Global.System.Data.DataColumn("FilmSubs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmSubs2)
            Me.columnPicturePath = New Global.System.Data.DataColumn("PicturePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPicturePath)
            Me.columnGenre = New Global.System.Data.DataColumn("Genre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenre)
            Me.columnGold = New Global.System.Data.DataColumn("Gold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGold)
            Me.columnPlot = New Global.System.Data.DataColumn("Plot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlot)
            Me.columnRec1 = New Global.System.Data.DataColumn("Rec1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec1)
            Me.columnRec2 = New Global.System.Data.DataColumn("Rec2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec2)
            Me.columnRec3 = New Global.System.Data.DataColumn("Rec3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec3)
            Me.columnRec4 = New Global.System.Data.DataColumn("Rec4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec4)
            Me.columnRec5 = New Global.System.Data.DataColumn("Rec5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRec5)
            Me.columnRecTxt1 = New Global.System.Data.DataColumn("RecTxt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt1)
            Me.columnRecTxt2 = New Global.System.Data.DataColumn("RecTxt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt2)
            Me.columnRecTxt3 = New Global.System.Data.DataColumn("RecTxt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt3)
            Me.columnRecTxt4 = New Global.System.Data.DataColumn("RecTxt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt4)
            Me.columnRecTxt5 = New Global.System.Data.DataColumn("RecTxt5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecTxt5)
            Me.columnUserRating = New Global.System.Data.DataColumn("UserRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserRating)
            Me.columnTrailerLink = New Global.System.Data.DataColumn("TrailerLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrailerLink)
            Me.columnCast = New Global.System.Data.DataColumn("Cast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCast)
            Me.columnTime = New Global.System.Data.DataColumn("Time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTime)
            Me.columnDirector = New Global.System.Data.DataColumn("Director", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirector)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnCritics = New Global.System.Data.DataColumn("Critics", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCritics)
            Me.columnBoxOffice = New Global.System.Data.DataColumn("BoxOffice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoxOffice)
            Me.columnUsers = New Global.System.Data.DataColumn("Users", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsers)
            Me.columnParental = New Global.System.Data.DataColumn("Parental", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParental)
            Me.columnTracks = New Global.System.Data.DataColumn("Tracks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTracks)
            Me.columnFilmYear = New Global.System.Data.DataColumn("FilmYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmYear)
            Me.columnImdbLink = New Global.System.Data.DataColumn("ImdbLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImdbLink)
            Me.column_Auto = New Global.System.Data.DataColumn("Auto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_Auto)
            Me.columnVisible = New Global.System.Data.DataColumn("Visible", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisible)
            Me.columnPhotoStrip1 = New Global.System.Data.DataColumn("PhotoStrip1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip1)
            Me.columnPhotoStrip2 = New Global.System.Data.DataColumn("PhotoStrip2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip2)
            Me.columnPhotoStrip3 = New Global.System.Data.DataColumn("PhotoStrip3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip3)
            Me.columnPhotoStrip4 = New Global.System.Data.DataColumn("PhotoStrip4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoStrip4)
            Me.columnWatchedVisble = New Global.System.Data.DataColumn("WatchedVisble", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWatchedVisble)
            Me.columnSearched = New Global.System.Data.DataColumn("Searched", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSearched)
            Me.columnQuotes = New Global.System.Data.DataColumn("Quotes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuotes)
            Me.columnComments = New Global.System.Data.DataColumn("Comments", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnGenericGenre = New Global.System.Data.DataColumn("GenericGenre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenericGenre)
            Me.columnPlotSummary = New Global.System.Data.DataColumn("PlotSummary", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotSummary)
            Me.columnNyPlot = New Global.System.Data.DataColumn("NyPlot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNyPlot)
            Me.columnSeriesFiles = New Global.System.Data.DataColumn("SeriesFiles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesFiles)
            Me.columnSeriesSubs = New Global.System.Data.DataColumn("SeriesSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesSubs)
            Me.columnIsRated = New Global.System.Data.DataColumn("IsRated", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsRated)
            Me.columnMyRating = New Global.System.Data.DataColumn("MyRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMyRating)
            Me.columnTotalRatings = New Global.System.Data.DataColumn("TotalRatings", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalRatings)
            Me.columnOrgFilmName = New Global.System.Data.DataColumn("OrgFilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrgFilmName)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFilmName}, true))
            Me.columnFilmName.AllowDBNull = false
            Me.columnFilmName.Unique = true
            Me.columnFilmName.DefaultValue = CType("",String)
            Me.columnFilmPath.DefaultValue = CType("",String)
            Me.columnFilmPath2.DefaultValue = CType("",String)
            Me.columnFilmSubs.DefaultValue = CType("",String)
            Me.columnFilmSubs2.DefaultValue = CType("",String)
            Me.columnPicturePath.DefaultValue = CType("",String)
            Me.columnGenre.DefaultValue = CType("",String)
            Me.columnGold.DefaultValue = CType("",String)
            Me.columnPlot.DefaultValue = CType("",String)
            Me.columnRec1.DefaultValue = CType("",String)
            Me.columnRec2.DefaultValue = CType("",String)
            Me.columnRec3.DefaultValue = CType("",String)
            Me.columnRec4.DefaultValue = CType("",String)
            Me.columnRec5.DefaultValue = CType("",String)
            Me.columnRecTxt1.DefaultValue = CType("",String)
            Me.columnRecTxt2.DefaultValue = CType("",String)
            Me.columnRecTxt3.DefaultValue = CType("",String)
            Me.columnRecTxt4.DefaultValue = CType("",String)
            Me.columnRecTxt5.DefaultValue = CType("",String)
            Me.columnUserRating.DefaultValue = CType("",String)
            Me.columnTrailerLink.DefaultValue = CType("",String)
            Me.columnCast.DefaultValue = CType("",String)
            Me.columnTime.DefaultValue = CType("",String)
            Me.columnDirector.DefaultValue = CType("",String)
            Me.columnCountry.DefaultValue = CType("",String)
            Me.columnCritics.DefaultValue = CType("",String)
            Me.columnBoxOffice.DefaultValue = CType("",String)
            Me.columnUsers.DefaultValue = CType("",String)
            Me.columnParental.DefaultValue = CType("",String)
            Me.columnTracks.DefaultValue = CType("",String)
            Me.columnFilmYear.DefaultValue = CType("",String)
            Me.columnImdbLink.DefaultValue = CType("",String)
            Me.column_Auto.DefaultValue = CType("TRUE",String)
            Me.columnVisible.DefaultValue = CType("",String)
            Me.columnPhotoStrip1.DefaultValue = CType("",String)
            Me.columnPhotoStrip2.DefaultValue = CType("",String)
            Me.columnPhotoStrip3.DefaultValue = CType("",String)
            Me.columnPhotoStrip4.DefaultValue = CType("",String)
            Me.columnWatchedVisble.DefaultValue = CType("",String)
            Me.columnSearched.DefaultValue = CType("",String)
            Me.columnQuotes.DefaultValue = CType("",String)
            Me.columnComments.DefaultValue = CType("",String)
            Me.columnGenericGenre.DefaultValue = CType("",String)
            Me.columnPlotSummary.DefaultValue = CType("",String)
            Me.columnNyPlot.DefaultValue = CType("",String)
            Me.columnSeriesFiles.DefaultValue = CType("",String)
            Me.columnSeriesSubs.DefaultValue = CType("",String)
            Me.columnIsRated.DefaultValue = CType("",String)
            Me.columnMyRating.DefaultValue = CType("",String)
            Me.columnTotalRatings.DefaultValue = CType("",String)
            Me.columnOrgFilmName.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewViewedRow() As ViewedRow
            Return CType(Me.NewRow,ViewedRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ViewedRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ViewedRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataTable Actors.
    ''' </summary>
    Partial Public Class ActorsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ActorsRow)

        Private columnActorName As Global.System.Data.DataColumn
        Private columnActorBio As Global.System.Data.DataColumn
        Private columnActorPic As Global.System.Data.DataColumn
        Private columnActorFilm1 As Global.System.Data.DataColumn
        Private columnActorFilm2 As Global.System.Data.DataColumn
        Private columnActorFilm3 As Global.System.Data.DataColumn
        Private columnActorFilm4 As Global.System.Data.DataColumn
        Private columnActorTxt1 As Global.System.Data.DataColumn
        Private columnActorTxt2 As Global.System.Data.DataColumn
        Private columnActorTxt3 As Global.System.Data.DataColumn
        Private columnActorTxt4 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Actors"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorBioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorBio
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorPicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorPic
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorFilm1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorFilm1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorFilm2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorFilm2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorFilm3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorFilm3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorFilm4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorFilm4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorTxt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorTxt1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorTxt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorTxt2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorTxt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorTxt3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActorTxt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnActorTxt4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As ActorsRow
            Get
                Return CType(Me.Rows(index),ActorsRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddActorsRow(ByVal row As ActorsRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByActorName(ByVal ActorName As String) As ActorsRow
            Return CType(Me.Rows.Find(New Object() {ActorName}),ActorsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ActorsDataTable = CType(MyBase.Clone,ActorsDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ActorsDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnActorName = MyBase.Columns("ActorName")
            Me.columnActorBio = MyBase.Columns("ActorBio")
            Me.columnActorPic = MyBase.Columns("ActorPic")
            Me.columnActorFilm1 = MyBase.Columns("ActorFilm1")
            Me.columnActorFilm2 = MyBase.Columns("ActorFilm2")
            Me.columnActorFilm3 = MyBase.Columns("ActorFilm3")
            Me.columnActorFilm4 = MyBase.Columns("ActorFilm4")
            Me.columnActorTxt1 = MyBase.Columns("ActorTxt1")
            Me.columnActorTxt2 = MyBase.Columns("ActorTxt2")
            Me.columnActorTxt3 = MyBase.Columns("ActorTxt3")
            Me.columnActorTxt4 = MyBase.Columns("ActorTxt4")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnActorName = New Global.System.Data.DataColumn("ActorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorName)
            Me.columnActorBio = New Global.System.Data.DataColumn("ActorBio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorBio)
            Me.columnActorPic = New Global.System.Data.DataColumn("ActorPic", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorPic)
            Me.columnActorFilm1 = New Global.System.Data.DataColumn("ActorFilm1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorFilm1)
            Me.columnActorFilm2 = New Global.System.Data.DataColumn("ActorFilm2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorFilm2)
            Me.columnActorFilm3 = New Global.System.Data.DataColumn("ActorFilm3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorFilm3)
            Me.columnActorFilm4 = New Global.System.Data.DataColumn("ActorFilm4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorFilm4)
            Me.columnActorTxt1 = New Global.System.Data.DataColumn("ActorTxt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorTxt1)
            Me.columnActorTxt2 = New Global.System.Data.DataColumn("ActorTxt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorTxt2)
            Me.columnActorTxt3 = New Global.System.Data.DataColumn("ActorTxt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorTxt3)
            Me.columnActorTxt4 = New Global.System.Data.DataColumn("ActorTxt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActorTxt4)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnActorName}, true))
            Me.columnActorName.AllowDBNull = false
            Me.columnActorName.Unique = true
            Me.columnActorName.DefaultValue = CType("",String)
            Me.columnActorBio.DefaultValue = CType("",String)
            Me.columnActorPic.DefaultValue = CType("",String)
            Me.columnActorFilm1.DefaultValue = CType("",String)
            Me.columnActorFilm2.DefaultValue = CType("",String)
            Me.columnActorFilm3.DefaultValue = CType("",String)
            Me.columnActorFilm4.DefaultValue = CType("",String)
            Me.columnActorTxt1.DefaultValue = CType("",String)
            Me.columnActorTxt2.DefaultValue = CType("",String)
            Me.columnActorTxt3.DefaultValue = CType("",String)
            Me.columnActorTxt4.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewActorsRow() As ActorsRow
            Return CType(Me.NewRow,ActorsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ActorsRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ActorsRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataTable Directors.
    ''' </summary>
    Partial Public Class DirectorsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DirectorsRow)

        Private columnDirectorName As Global.System.Data.DataColumn
        Private columnDirectorBio As Global.System.Data.DataColumn
        Private columnDirectorPic As Global.System.Data.DataColumn
        Private columnDirectorFilm1 As Global.System.Data.DataColumn
        Private columnDirectorFilm2 As Global.System.Data.DataColumn
        Private columnDirectorFilm3 As Global.System.Data.DataColumn
        Private columnDirectorFilm4 As Global.System.Data.DataColumn
        Private columnDirectorTxt1 As Global.System.Data.DataColumn
        Private columnDirectorTxt2 As Global.System.Data.DataColumn
        Private columnDirectorTxt3 As Global.System.Data.DataColumn
        Private columnDirectorTxt4 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Directors"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorBioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorBio
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorPicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorPic
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorFilm1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorFilm1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorFilm2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorFilm2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorFilm3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorFilm3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorFilm4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorFilm4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorTxt1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorTxt1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorTxt2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorTxt2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorTxt3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorTxt3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorTxt4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirectorTxt4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As DirectorsRow
            Get
                Return CType(Me.Rows(index),DirectorsRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddDirectorsRow(ByVal row As DirectorsRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByDirectorName(ByVal DirectorName As String) As DirectorsRow
            Return CType(Me.Rows.Find(New Object() {DirectorName}),DirectorsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DirectorsDataTable = CType(MyBase.Clone,DirectorsDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DirectorsDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDirectorName = MyBase.Columns("DirectorName")
            Me.columnDirectorBio = MyBase.Columns("DirectorBio")
            Me.columnDirectorPic = MyBase.Columns("DirectorPic")
            Me.columnDirectorFilm1 = MyBase.Columns("DirectorFilm1")
            Me.columnDirectorFilm2 = MyBase.Columns("DirectorFilm2")
            Me.columnDirectorFilm3 = MyBase.Columns("DirectorFilm3")
            Me.columnDirectorFilm4 = MyBase.Columns("DirectorFilm4")
            Me.columnDirectorTxt1 = MyBase.Columns("DirectorTxt1")
            Me.columnDirectorTxt2 = MyBase.Columns("DirectorTxt2")
            Me.columnDirectorTxt3 = MyBase.Columns("DirectorTxt3")
            Me.columnDirectorTxt4 = MyBase.Columns("DirectorTxt4")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDirectorName = New Global.System.Data.DataColumn("DirectorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorName)
            Me.columnDirectorBio = New Global.System.Data.DataColumn("DirectorBio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorBio)
            Me.columnDirectorPic = New Global.System.Data.DataColumn("DirectorPic", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorPic)
            Me.columnDirectorFilm1 = New Global.System.Data.DataColumn("DirectorFilm1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorFilm1)
            Me.columnDirectorFilm2 = New Global.System.Data.DataColumn("DirectorFilm2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorFilm2)
            Me.columnDirectorFilm3 = New Global.System.Data.DataColumn("DirectorFilm3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorFilm3)
            Me.columnDirectorFilm4 = New Global.System.Data.DataColumn("DirectorFilm4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorFilm4)
            Me.columnDirectorTxt1 = New Global.System.Data.DataColumn("DirectorTxt1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorTxt1)
            Me.columnDirectorTxt2 = New Global.System.Data.DataColumn("DirectorTxt2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorTxt2)
            Me.columnDirectorTxt3 = New Global.System.Data.DataColumn("DirectorTxt3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorTxt3)
            Me.columnDirectorTxt4 = New Global.System.Data.DataColumn("DirectorTxt4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirectorTxt4)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnDirectorName}, true))
            Me.columnDirectorName.AllowDBNull = false
            Me.columnDirectorName.Unique = true
            Me.columnDirectorName.DefaultValue = CType("",String)
            Me.columnDirectorBio.DefaultValue = CType("",String)
            Me.columnDirectorPic.DefaultValue = CType("",String)
            Me.columnDirectorFilm1.DefaultValue = CType("",String)
            Me.columnDirectorFilm2.DefaultValue = CType("",String)
            Me.columnDirectorFilm3.DefaultValue = CType("",String)
            Me.columnDirectorFilm4.DefaultValue = CType("",String)
            Me.columnDirectorTxt1.DefaultValue = CType("",String)
            Me.columnDirectorTxt2.DefaultValue = CType("",String)
            Me.columnDirectorTxt3.DefaultValue = CType("",String)
            Me.columnDirectorTxt4.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDirectorsRow() As DirectorsRow
            Return CType(Me.NewRow,DirectorsRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DirectorsRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DirectorsRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataTable Top10.
    ''' </summary>
    Partial Public Class Top10DataTable
        Inherits Global.System.Data.TypedTableBase(Of Top10Row)

        Private columnFilmIndex As Global.System.Data.DataColumn
        Private columnFilmName As Global.System.Data.DataColumn
        Private columnWeek As Global.System.Data.DataColumn
        Private columnCast As Global.System.Data.DataColumn
        Private columnDirector As Global.System.Data.DataColumn
        Private columnGenre As Global.System.Data.DataColumn
        Private columnGold As Global.System.Data.DataColumn
        Private columnParental As Global.System.Data.DataColumn
        Private columnPicturePath As Global.System.Data.DataColumn
        Private columnPlot As Global.System.Data.DataColumn
        Private columnTime As Global.System.Data.DataColumn
        Private columnTrailerLink As Global.System.Data.DataColumn
        Private columnUserRating As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Top10"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmIndex
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilmNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilmName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WeekColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeek
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCast
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DirectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDirector
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGenre
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGold
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParental
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PicturePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPicturePath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrailerLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrailerLink
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserRatingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserRating
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As Top10Row
            Get
                Return CType(Me.Rows(index),Top10Row)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddTop10Row(ByVal row As Top10Row)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFilmIndex(ByVal FilmIndex As String) As Top10Row
            Return CType(Me.Rows.Find(New Object() {FilmIndex}),Top10Row)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Top10DataTable = CType(MyBase.Clone,Top10DataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Top10DataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFilmIndex = MyBase.Columns("FilmIndex")
            Me.columnFilmName = MyBase.Columns("FilmName")
            Me.columnWeek = MyBase.Columns("Week")
            Me.columnCast = MyBase.Columns("Cast")
            Me.columnDirector = MyBase.Columns("Director")
            Me.columnGenre = MyBase.Columns("Genre")
            Me.columnGold = MyBase.Columns("Gold")
            Me.columnParental = MyBase.Columns("Parental")
            Me.columnPicturePath = MyBase.Columns("PicturePath")
            Me.columnPlot = MyBase.Columns("Plot")
            Me.columnTime = MyBase.Columns("Time")
            Me.columnTrailerLink = MyBase.Columns("TrailerLink")
            Me.columnUserRating = MyBase.Columns("UserRating")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFilmIndex = New Global.System.Data.DataColumn("FilmIndex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmIndex)
            Me.columnFilmName = New Global.System.Data.DataColumn("FilmName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilmName)
            Me.columnWeek = New Global.System.Data.DataColumn("Week", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeek)
            Me.columnCast = New Global.System.Data.DataColumn("Cast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCast)
            Me.columnDirector = New Global.System.Data.DataColumn("Director", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirector)
            Me.columnGenre = New Global.System.Data.DataColumn("Genre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenre)
            Me.columnGold = New Global.System.Data.DataColumn("Gold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGold)
            Me.columnParental = New Global.System.Data.DataColumn("Parental", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParental)
            Me.columnPicturePath = New Global.System.Data.DataColumn("PicturePath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPicturePath)
            Me.columnPlot = New Global.System.Data.DataColumn("Plot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlot)
            Me.columnTime = New Global.System.Data.DataColumn("Time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTime)
            Me.columnTrailerLink = New Global.System.Data.DataColumn("TrailerLink", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrailerLink)
            Me.columnUserRating = New Global.System.Data.DataColumn("UserRating", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserRating)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFilmIndex}, true))
            Me.columnFilmIndex.AllowDBNull = false
            Me.columnFilmIndex.Unique = true
            Me.columnFilmIndex.DefaultValue = CType("",String)
            Me.columnFilmName.DefaultValue = CType("",String)
            Me.columnWeek.DefaultValue = CType("",String)
            Me.columnCast.DefaultValue = CType("",String)
            Me.columnDirector.DefaultValue = CType("",String)
            Me.columnGenre.DefaultValue = CType("",String)
            Me.columnGold.DefaultValue = CType("",String)
            Me.columnParental.DefaultValue = CType("",String)
            Me.columnPicturePath.DefaultValue = CType("",String)
            Me.columnPlot.DefaultValue = CType("",String)
            Me.columnTime.DefaultValue = CType("",String)
            Me.columnTrailerLink.DefaultValue = CType("",String)
            Me.columnUserRating.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTop10Row() As Top10Row
            Return CType(Me.NewRow,Top10Row)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Top10Row(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Top10Row)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of FilmsTable. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class FilmsTableRow
        Inherits Global.System.Data.DataRow

        Private tableFilmsTable As FilmsTableDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFilmsTable = CType(Me.Table,FilmsTableDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmName() As String
            Get
                Return CType(Me(Me.tableFilmsTable.FilmNameColumn),String)
            End Get
            Set
                Me(Me.tableFilmsTable.FilmNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.FilmPathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.FilmPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.FilmPathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath2() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.FilmPath2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.FilmPath2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.FilmPath2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.FilmSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.FilmSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.FilmSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs2() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.FilmSubs2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.FilmSubs2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.FilmSubs2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PicturePath() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PicturePathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PicturePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PicturePathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Genre() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.GenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.GenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.GenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gold() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.GoldColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.GoldColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.GoldColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Plot() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec1() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.Rec1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.Rec1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.Rec1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec2() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.Rec2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.Rec2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.Rec2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec3() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.Rec3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.Rec3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.Rec3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec4() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.Rec4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.Rec4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.Rec4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec5() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.Rec5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.Rec5Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.Rec5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt1() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.RecTxt1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.RecTxt1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.RecTxt1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt2() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.RecTxt2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.RecTxt2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.RecTxt2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt3() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.RecTxt3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.RecTxt3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.RecTxt3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt4() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.RecTxt4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.RecTxt4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.RecTxt4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt5() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.RecTxt5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.RecTxt5Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.RecTxt5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserRating() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.UserRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.UserRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.UserRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrailerLink() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.TrailerLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.TrailerLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.TrailerLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cast() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.CastColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.CastColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.CastColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.TimeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.TimeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.TimeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Director() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.DirectorColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.DirectorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.DirectorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Country() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.CountryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.CountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.CountryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Critics() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.CriticsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.CriticsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.CriticsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BoxOffice() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.BoxOfficeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.BoxOfficeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.BoxOfficeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Users() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.UsersColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.UsersColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.UsersColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Parental() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.ParentalColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.ParentalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.ParentalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tracks() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.TracksColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.TracksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.TracksColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmYear() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.FilmYearColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.FilmYearColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.FilmYearColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImdbLink() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.ImdbLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.ImdbLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.ImdbLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Auto() As String
            Get
                If Me.IsNull(Me.tableFilmsTable._AutoColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable._AutoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable._AutoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Visible() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.VisibleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.VisibleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.VisibleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip1() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PhotoStrip1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PhotoStrip1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PhotoStrip1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip2() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PhotoStrip2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PhotoStrip2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PhotoStrip2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip3() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PhotoStrip3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PhotoStrip3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PhotoStrip3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip4() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PhotoStrip4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PhotoStrip4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PhotoStrip4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WatchedVisble() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.WatchedVisbleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.WatchedVisbleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.WatchedVisbleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Searched() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.SearchedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.SearchedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.SearchedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quotes() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.QuotesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.QuotesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.QuotesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.CommentsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.CommentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.CommentsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GenericGenre() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.GenericGenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.GenericGenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.GenericGenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlotSummary() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.PlotSummaryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.PlotSummaryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.PlotSummaryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NyPlot() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.NyPlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.NyPlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.NyPlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesFiles() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.SeriesFilesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.SeriesFilesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.SeriesFilesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesSubs() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.SeriesSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.SeriesSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.SeriesSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsRated() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.IsRatedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.IsRatedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.IsRatedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MyRating() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.MyRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.MyRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.MyRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalRatings() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.TotalRatingsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.TotalRatingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.TotalRatingsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrgFilmName() As String
            Get
                If Me.IsNull(Me.tableFilmsTable.OrgFilmNameColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilmsTable.OrgFilmNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilmsTable.OrgFilmNameColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of Favourits. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class FavouritsRow
        Inherits Global.System.Data.DataRow

        Private tableFavourits As FavouritsDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFavourits = CType(Me.Table,FavouritsDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmName() As String
            Get
                Return CType(Me(Me.tableFavourits.FilmNameColumn),String)
            End Get
            Set
                Me(Me.tableFavourits.FilmNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath() As String
            Get
                If Me.IsNull(Me.tableFavourits.FilmPathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.FilmPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.FilmPathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath2() As String
            Get
                If Me.IsNull(Me.tableFavourits.FilmPath2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.FilmPath2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.FilmPath2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs() As String
            Get
                If Me.IsNull(Me.tableFavourits.FilmSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.FilmSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.FilmSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs2() As String
            Get
                If Me.IsNull(Me.tableFavourits.FilmSubs2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.FilmSubs2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.FilmSubs2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PicturePath() As String
            Get
                If Me.IsNull(Me.tableFavourits.PicturePathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PicturePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PicturePathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Genre() As String
            Get
                If Me.IsNull(Me.tableFavourits.GenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.GenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.GenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gold() As String
            Get
                If Me.IsNull(Me.tableFavourits.GoldColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.GoldColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.GoldColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Plot() As String
            Get
                If Me.IsNull(Me.tableFavourits.PlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec1() As String
            Get
                If Me.IsNull(Me.tableFavourits.Rec1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.Rec1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.Rec1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec2() As String
            Get
                If Me.IsNull(Me.tableFavourits.Rec2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.Rec2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.Rec2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec3() As String
            Get
                If Me.IsNull(Me.tableFavourits.Rec3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.Rec3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.Rec3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec4() As String
            Get
                If Me.IsNull(Me.tableFavourits.Rec4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.Rec4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.Rec4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec5() As String
            Get
                If Me.IsNull(Me.tableFavourits.Rec5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.Rec5Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.Rec5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt1() As String
            Get
                If Me.IsNull(Me.tableFavourits.RecTxt1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.RecTxt1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.RecTxt1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt2() As String
            Get
                If Me.IsNull(Me.tableFavourits.RecTxt2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.RecTxt2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.RecTxt2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt3() As String
            Get
                If Me.IsNull(Me.tableFavourits.RecTxt3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.RecTxt3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.RecTxt3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt4() As String
            Get
                If Me.IsNull(Me.tableFavourits.RecTxt4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.RecTxt4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.RecTxt4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt5() As String
            Get
                If Me.IsNull(Me.tableFavourits.RecTxt5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.RecTxt5Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.RecTxt5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserRating() As String
            Get
                If Me.IsNull(Me.tableFavourits.UserRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.UserRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.UserRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrailerLink() As String
            Get
                If Me.IsNull(Me.tableFavourits.TrailerLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.TrailerLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.TrailerLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cast() As String
            Get
                If Me.IsNull(Me.tableFavourits.CastColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.CastColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.CastColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As String
            Get
                If Me.IsNull(Me.tableFavourits.TimeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.TimeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.TimeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Director() As String
            Get
                If Me.IsNull(Me.tableFavourits.DirectorColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.DirectorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.DirectorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Country() As String
            Get
                If Me.IsNull(Me.tableFavourits.CountryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.CountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.CountryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Critics() As String
            Get
                If Me.IsNull(Me.tableFavourits.CriticsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.CriticsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.CriticsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BoxOffice() As String
            Get
                If Me.IsNull(Me.tableFavourits.BoxOfficeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.BoxOfficeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.BoxOfficeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Users() As String
            Get
                If Me.IsNull(Me.tableFavourits.UsersColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.UsersColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.UsersColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Parental() As String
            Get
                If Me.IsNull(Me.tableFavourits.ParentalColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.ParentalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.ParentalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tracks() As String
            Get
                If Me.IsNull(Me.tableFavourits.TracksColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.TracksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.TracksColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmYear() As String
            Get
                If Me.IsNull(Me.tableFavourits.FilmYearColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.FilmYearColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.FilmYearColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImdbLink() As String
            Get
                If Me.IsNull(Me.tableFavourits.ImdbLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.ImdbLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.ImdbLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Auto() As String
            Get
                If Me.IsNull(Me.tableFavourits._AutoColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits._AutoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits._AutoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Visible() As String
            Get
                If Me.IsNull(Me.tableFavourits.VisibleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.VisibleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.VisibleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip1() As String
            Get
                If Me.IsNull(Me.tableFavourits.PhotoStrip1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PhotoStrip1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PhotoStrip1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip2() As String
            Get
                If Me.IsNull(Me.tableFavourits.PhotoStrip2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PhotoStrip2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PhotoStrip2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip3() As String
            Get
                If Me.IsNull(Me.tableFavourits.PhotoStrip3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PhotoStrip3Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PhotoStrip3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip4() As String
            Get
                If Me.IsNull(Me.tableFavourits.PhotoStrip4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PhotoStrip4Column),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PhotoStrip4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WatchedVisble() As String
            Get
                If Me.IsNull(Me.tableFavourits.WatchedVisbleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.WatchedVisbleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.WatchedVisbleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Searched() As String
            Get
                If Me.IsNull(Me.tableFavourits.SearchedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.SearchedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.SearchedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quotes() As String
            Get
                If Me.IsNull(Me.tableFavourits.QuotesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.QuotesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.QuotesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments() As String
            Get
                If Me.IsNull(Me.tableFavourits.CommentsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.CommentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.CommentsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GenericGenre() As String
            Get
                If Me.IsNull(Me.tableFavourits.GenericGenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.GenericGenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.GenericGenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlotSummary() As String
            Get
                If Me.IsNull(Me.tableFavourits.PlotSummaryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.PlotSummaryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.PlotSummaryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NyPlot() As String
            Get
                If Me.IsNull(Me.tableFavourits.NyPlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.NyPlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.NyPlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesFiles() As String
            Get
                If Me.IsNull(Me.tableFavourits.SeriesFilesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.SeriesFilesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.SeriesFilesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesSubs() As String
            Get
                If Me.IsNull(Me.tableFavourits.SeriesSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.SeriesSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.SeriesSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsRated() As String
            Get
                If Me.IsNull(Me.tableFavourits.IsRatedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.IsRatedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.IsRatedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MyRating() As String
            Get
                If Me.IsNull(Me.tableFavourits.MyRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.MyRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.MyRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalRatings() As String
            Get
                If Me.IsNull(Me.tableFavourits.TotalRatingsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.TotalRatingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.TotalRatingsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrgFilmName() As String
            Get
                If Me.IsNull(Me.tableFavourits.OrgFilmNameColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFavourits.OrgFilmNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFavourits.OrgFilmNameColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of Viewed. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class ViewedRow
        Inherits Global.System.Data.DataRow

        Private tableViewed As ViewedDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableViewed = CType(Me.Table,ViewedDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmName() As String
            Get
                Return CType(Me(Me.tableViewed.FilmNameColumn),String)
            End Get
            Set
                Me(Me.tableViewed.FilmNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath() As String
            Get
                If Me.IsNull(Me.tableViewed.FilmPathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.FilmPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.FilmPathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmPath2() As String
            Get
                If Me.IsNull(Me.tableViewed.FilmPath2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.FilmPath2Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.FilmPath2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs() As String
            Get
                If Me.IsNull(Me.tableViewed.FilmSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.FilmSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.FilmSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmSubs2() As String
            Get
                If Me.IsNull(Me.tableViewed.FilmSubs2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.FilmSubs2Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.FilmSubs2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PicturePath() As String
            Get
                If Me.IsNull(Me.tableViewed.PicturePathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PicturePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PicturePathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Genre() As String
            Get
                If Me.IsNull(Me.tableViewed.GenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.GenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.GenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gold() As String
            Get
                If Me.IsNull(Me.tableViewed.GoldColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.GoldColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.GoldColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Plot() As String
            Get
                If Me.IsNull(Me.tableViewed.PlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec1() As String
            Get
                If Me.IsNull(Me.tableViewed.Rec1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.Rec1Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.Rec1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec2() As String
            Get
                If Me.IsNull(Me.tableViewed.Rec2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.Rec2Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.Rec2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec3() As String
            Get
                If Me.IsNull(Me.tableViewed.Rec3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.Rec3Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.Rec3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec4() As String
            Get
                If Me.IsNull(Me.tableViewed.Rec4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.Rec4Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.Rec4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rec5() As String
            Get
                If Me.IsNull(Me.tableViewed.Rec5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.Rec5Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.Rec5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt1() As String
            Get
                If Me.IsNull(Me.tableViewed.RecTxt1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.RecTxt1Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.RecTxt1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt2() As String
            Get
                If Me.IsNull(Me.tableViewed.RecTxt2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.RecTxt2Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.RecTxt2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt3() As String
            Get
                If Me.IsNull(Me.tableViewed.RecTxt3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.RecTxt3Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.RecTxt3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt4() As String
            Get
                If Me.IsNull(Me.tableViewed.RecTxt4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.RecTxt4Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.RecTxt4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecTxt5() As String
            Get
                If Me.IsNull(Me.tableViewed.RecTxt5Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.RecTxt5Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.RecTxt5Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserRating() As String
            Get
                If Me.IsNull(Me.tableViewed.UserRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.UserRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.UserRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrailerLink() As String
            Get
                If Me.IsNull(Me.tableViewed.TrailerLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.TrailerLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.TrailerLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cast() As String
            Get
                If Me.IsNull(Me.tableViewed.CastColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.CastColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.CastColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As String
            Get
                If Me.IsNull(Me.tableViewed.TimeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.TimeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.TimeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Director() As String
            Get
                If Me.IsNull(Me.tableViewed.DirectorColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.DirectorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.DirectorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Country() As String
            Get
                If Me.IsNull(Me.tableViewed.CountryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.CountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.CountryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Critics() As String
            Get
                If Me.IsNull(Me.tableViewed.CriticsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.CriticsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.CriticsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BoxOffice() As String
            Get
                If Me.IsNull(Me.tableViewed.BoxOfficeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.BoxOfficeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.BoxOfficeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Users() As String
            Get
                If Me.IsNull(Me.tableViewed.UsersColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.UsersColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.UsersColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Parental() As String
            Get
                If Me.IsNull(Me.tableViewed.ParentalColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.ParentalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.ParentalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tracks() As String
            Get
                If Me.IsNull(Me.tableViewed.TracksColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.TracksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.TracksColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmYear() As String
            Get
                If Me.IsNull(Me.tableViewed.FilmYearColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.FilmYearColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.FilmYearColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImdbLink() As String
            Get
                If Me.IsNull(Me.tableViewed.ImdbLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.ImdbLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.ImdbLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Auto() As String
            Get
                If Me.IsNull(Me.tableViewed._AutoColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed._AutoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed._AutoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Visible() As String
            Get
                If Me.IsNull(Me.tableViewed.VisibleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.VisibleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.VisibleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip1() As String
            Get
                If Me.IsNull(Me.tableViewed.PhotoStrip1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PhotoStrip1Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PhotoStrip1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip2() As String
            Get
                If Me.IsNull(Me.tableViewed.PhotoStrip2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PhotoStrip2Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PhotoStrip2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip3() As String
            Get
                If Me.IsNull(Me.tableViewed.PhotoStrip3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PhotoStrip3Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PhotoStrip3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhotoStrip4() As String
            Get
                If Me.IsNull(Me.tableViewed.PhotoStrip4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PhotoStrip4Column),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PhotoStrip4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WatchedVisble() As String
            Get
                If Me.IsNull(Me.tableViewed.WatchedVisbleColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.WatchedVisbleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.WatchedVisbleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Searched() As String
            Get
                If Me.IsNull(Me.tableViewed.SearchedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.SearchedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.SearchedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quotes() As String
            Get
                If Me.IsNull(Me.tableViewed.QuotesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.QuotesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.QuotesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments() As String
            Get
                If Me.IsNull(Me.tableViewed.CommentsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.CommentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.CommentsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GenericGenre() As String
            Get
                If Me.IsNull(Me.tableViewed.GenericGenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.GenericGenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.GenericGenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlotSummary() As String
            Get
                If Me.IsNull(Me.tableViewed.PlotSummaryColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.PlotSummaryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.PlotSummaryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NyPlot() As String
            Get
                If Me.IsNull(Me.tableViewed.NyPlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.NyPlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.NyPlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesFiles() As String
            Get
                If Me.IsNull(Me.tableViewed.SeriesFilesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.SeriesFilesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.SeriesFilesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesSubs() As String
            Get
                If Me.IsNull(Me.tableViewed.SeriesSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.SeriesSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.SeriesSubsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsRated() As String
            Get
                If Me.IsNull(Me.tableViewed.IsRatedColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.IsRatedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.IsRatedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MyRating() As String
            Get
                If Me.IsNull(Me.tableViewed.MyRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.MyRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.MyRatingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalRatings() As String
            Get
                If Me.IsNull(Me.tableViewed.TotalRatingsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.TotalRatingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.TotalRatingsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrgFilmName() As String
            Get
                If Me.IsNull(Me.tableViewed.OrgFilmNameColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableViewed.OrgFilmNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableViewed.OrgFilmNameColumn) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of Actors. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class ActorsRow
        Inherits Global.System.Data.DataRow

        Private tableActors As ActorsDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableActors = CType(Me.Table,ActorsDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorName() As String
            Get
                Return CType(Me(Me.tableActors.ActorNameColumn),String)
            End Get
            Set
                Me(Me.tableActors.ActorNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorBio() As String
            Get
                If Me.IsNull(Me.tableActors.ActorBioColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorBioColumn),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorBioColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorPic() As String
            Get
                If Me.IsNull(Me.tableActors.ActorPicColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorPicColumn),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorPicColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorFilm1() As String
            Get
                If Me.IsNull(Me.tableActors.ActorFilm1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorFilm1Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorFilm1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorFilm2() As String
            Get
                If Me.IsNull(Me.tableActors.ActorFilm2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorFilm2Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorFilm2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorFilm3() As String
            Get
                If Me.IsNull(Me.tableActors.ActorFilm3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorFilm3Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorFilm3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorFilm4() As String
            Get
                If Me.IsNull(Me.tableActors.ActorFilm4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorFilm4Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorFilm4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorTxt1() As String
            Get
                If Me.IsNull(Me.tableActors.ActorTxt1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorTxt1Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorTxt1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorTxt2() As String
            Get
                If Me.IsNull(Me.tableActors.ActorTxt2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorTxt2Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorTxt2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorTxt3() As String
            Get
                If Me.IsNull(Me.tableActors.ActorTxt3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorTxt3Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorTxt3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActorTxt4() As String
            Get
                If Me.IsNull(Me.tableActors.ActorTxt4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableActors.ActorTxt4Column),String)
                End If
            End Get
            Set
                Me(Me.tableActors.ActorTxt4Column) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of Directors. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class DirectorsRow
        Inherits Global.System.Data.DataRow

        Private tableDirectors As DirectorsDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDirectors = CType(Me.Table,DirectorsDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorName() As String
            Get
                Return CType(Me(Me.tableDirectors.DirectorNameColumn),String)
            End Get
            Set
                Me(Me.tableDirectors.DirectorNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorBio() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorBioColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorBioColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorBioColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorPic() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorPicColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorPicColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorPicColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorFilm1() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorFilm1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorFilm1Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorFilm1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorFilm2() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorFilm2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorFilm2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorFilm2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorFilm3() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorFilm3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorFilm3Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorFilm3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorFilm4() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorFilm4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorFilm4Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorFilm4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorTxt1() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorTxt1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorTxt1Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorTxt1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorTxt2() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorTxt2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorTxt2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorTxt2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorTxt3() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorTxt3Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorTxt3Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorTxt3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DirectorTxt4() As String
            Get
                If Me.IsNull(Me.tableDirectors.DirectorTxt4Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDirectors.DirectorTxt4Column),String)
                End If
            End Get
            Set
                Me(Me.tableDirectors.DirectorTxt4Column) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of Top10. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class Top10Row
        Inherits Global.System.Data.DataRow

        Private tableTop10 As Top10DataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTop10 = CType(Me.Table,Top10DataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmIndex() As String
            Get
                Return CType(Me(Me.tableTop10.FilmIndexColumn),String)
            End Get
            Set
                Me(Me.tableTop10.FilmIndexColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilmName() As String
            Get
                If Me.IsNull(Me.tableTop10.FilmNameColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.FilmNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.FilmNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Week() As String
            Get
                If Me.IsNull(Me.tableTop10.WeekColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.WeekColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.WeekColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cast() As String
            Get
                If Me.IsNull(Me.tableTop10.CastColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.CastColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.CastColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Director() As String
            Get
                If Me.IsNull(Me.tableTop10.DirectorColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.DirectorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.DirectorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Genre() As String
            Get
                If Me.IsNull(Me.tableTop10.GenreColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.GenreColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.GenreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gold() As String
            Get
                If Me.IsNull(Me.tableTop10.GoldColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.GoldColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.GoldColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Parental() As String
            Get
                If Me.IsNull(Me.tableTop10.ParentalColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.ParentalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.ParentalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PicturePath() As String
            Get
                If Me.IsNull(Me.tableTop10.PicturePathColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.PicturePathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.PicturePathColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Plot() As String
            Get
                If Me.IsNull(Me.tableTop10.PlotColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.PlotColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.PlotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Time() As String
            Get
                If Me.IsNull(Me.tableTop10.TimeColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.TimeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.TimeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrailerLink() As String
            Get
                If Me.IsNull(Me.tableTop10.TrailerLinkColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.TrailerLinkColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.TrailerLinkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserRating() As String
            Get
                If Me.IsNull(Me.tableTop10.UserRatingColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableTop10.UserRatingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTop10.UserRatingColumn) = value
            End Set
        End Property
    End Class
End Class
