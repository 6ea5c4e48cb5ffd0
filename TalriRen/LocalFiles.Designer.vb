' Typed DataSet LocalFiles: table FilesTable holds the films found in the movie folders (Names.vb), one row per
' cleaned name (RealName, the key) with its files, subtitles and, for a series, the "@"-terminated lists of
' episode files and subtitles. Kept in memory only. Written from the callers, in the layout of the designer's
' generated typed-DataSet code, with only the members the code uses.
' IsSeries defaults to False and SeriesFiles/SeriesSubs to "" (Names.vb appends to them with &=).
' A String column holding DBNull reads as String.Empty.

''' <summary>
''' Typed DataSet LocalFiles.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class LocalFiles
    Inherits Global.System.Data.DataSet

    Private tableFilesTable As FilesTableDataTable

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
    Public ReadOnly Property FilesTable() As FilesTableDataTable
        Get
            Return Me.tableFilesTable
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
        Me.DataSetName = "LocalFiles"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableFilesTable = New FilesTableDataTable()
        MyBase.Tables.Add(Me.tableFilesTable)
    End Sub

    ''' <summary>
    ''' The strongly typed DataTable FilesTable.
    ''' </summary>
    Partial Public Class FilesTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of FilesTableRow)

        Private columnRealName As Global.System.Data.DataColumn
        Private columnFileCd1 As Global.System.Data.DataColumn
        Private columnFileCd2 As Global.System.Data.DataColumn
        Private columnSubsCd1 As Global.System.Data.DataColumn
        Private columnSubsCd2 As Global.System.Data.DataColumn
        Private columnIsSeries As Global.System.Data.DataColumn
        Private columnSeriesFiles As Global.System.Data.DataColumn
        Private columnSeriesSubs As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FilesTable"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RealNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRealName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FileCd1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFileCd1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FileCd2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFileCd2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SubsCd1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubsCd1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SubsCd2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubsCd2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsSeriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsSeries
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As FilesTableRow
            Get
                Return CType(Me.Rows(index),FilesTableRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddFilesTableRow(ByVal row As FilesTableRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRealName(ByVal RealName As String) As FilesTableRow
            Return CType(Me.Rows.Find(New Object() {RealName}),FilesTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FilesTableDataTable = CType(MyBase.Clone,FilesTableDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FilesTableDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRealName = MyBase.Columns("RealName")
            Me.columnFileCd1 = MyBase.Columns("FileCd1")
            Me.columnFileCd2 = MyBase.Columns("FileCd2")
            Me.columnSubsCd1 = MyBase.Columns("SubsCd1")
            Me.columnSubsCd2 = MyBase.Columns("SubsCd2")
            Me.columnIsSeries = MyBase.Columns("IsSeries")
            Me.columnSeriesFiles = MyBase.Columns("SeriesFiles")
            Me.columnSeriesSubs = MyBase.Columns("SeriesSubs")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRealName = New Global.System.Data.DataColumn("RealName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRealName)
            Me.columnFileCd1 = New Global.System.Data.DataColumn("FileCd1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileCd1)
            Me.columnFileCd2 = New Global.System.Data.DataColumn("FileCd2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileCd2)
            Me.columnSubsCd1 = New Global.System.Data.DataColumn("SubsCd1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubsCd1)
            Me.columnSubsCd2 = New Global.System.Data.DataColumn("SubsCd2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubsCd2)
            Me.columnIsSeries = New Global.System.Data.DataColumn("IsSeries", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsSeries)
            Me.columnSeriesFiles = New Global.System.Data.DataColumn("SeriesFiles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesFiles)
            Me.columnSeriesSubs = New Global.System.Data.DataColumn("SeriesSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeriesSubs)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRealName}, true))
            Me.columnRealName.AllowDBNull = false
            Me.columnRealName.Unique = true
            Me.columnIsSeries.DefaultValue = CType(False,Boolean)
            Me.columnSeriesFiles.DefaultValue = CType("",String)
            Me.columnSeriesSubs.DefaultValue = CType("",String)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFilesTableRow() As FilesTableRow
            Return CType(Me.NewRow,FilesTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FilesTableRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FilesTableRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of FilesTable. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class FilesTableRow
        Inherits Global.System.Data.DataRow

        Private tableFilesTable As FilesTableDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFilesTable = CType(Me.Table,FilesTableDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RealName() As String
            Get
                Return CType(Me(Me.tableFilesTable.RealNameColumn),String)
            End Get
            Set
                Me(Me.tableFilesTable.RealNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FileCd1() As String
            Get
                If Me.IsNull(Me.tableFilesTable.FileCd1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.FileCd1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.FileCd1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FileCd2() As String
            Get
                If Me.IsNull(Me.tableFilesTable.FileCd2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.FileCd2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.FileCd2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubsCd1() As String
            Get
                If Me.IsNull(Me.tableFilesTable.SubsCd1Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.SubsCd1Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.SubsCd1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubsCd2() As String
            Get
                If Me.IsNull(Me.tableFilesTable.SubsCd2Column) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.SubsCd2Column),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.SubsCd2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsSeries() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableFilesTable.IsSeriesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsSeries' in table 'FilesTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFilesTable.IsSeriesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesFiles() As String
            Get
                If Me.IsNull(Me.tableFilesTable.SeriesFilesColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.SeriesFilesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.SeriesFilesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeriesSubs() As String
            Get
                If Me.IsNull(Me.tableFilesTable.SeriesSubsColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFilesTable.SeriesSubsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFilesTable.SeriesSubsColumn) = value
            End Set
        End Property
    End Class
End Class
