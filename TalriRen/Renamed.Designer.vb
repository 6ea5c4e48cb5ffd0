' Typed DataSet Renamed: table RenamedTable maps an original film name (Orginal) to the name it was renamed
' to (Renamed, the key). Written from the callers, in the layout of the designer's generated typed-DataSet
' code, with only the members the code uses.
' Renamed.db is this DataSet written as plain XML (DBHelper.Rename) and read back into the table
' (Main_Load, RenamedTable.ReadXml). A String column holding DBNull reads as String.Empty.

''' <summary>
''' Typed DataSet Renamed.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class Renamed
    Inherits Global.System.Data.DataSet

    Private tableRenamedTable As RenamedTableDataTable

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
    Public ReadOnly Property RenamedTable() As RenamedTableDataTable
        Get
            Return Me.tableRenamedTable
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
        Me.DataSetName = "Renamed"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRenamedTable = New RenamedTableDataTable()
        MyBase.Tables.Add(Me.tableRenamedTable)
    End Sub

    ''' <summary>
    ''' The strongly typed DataTable RenamedTable.
    ''' </summary>
    Partial Public Class RenamedTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of RenamedTableRow)

        Private columnOrginal As Global.System.Data.DataColumn
        Private columnRenamed As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RenamedTable"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrginalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrginal
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RenamedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRenamed
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As RenamedTableRow
            Get
                Return CType(Me.Rows(index),RenamedTableRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByRenamed(ByVal Renamed As String) As RenamedTableRow
            Return CType(Me.Rows.Find(New Object() {Renamed}),RenamedTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RenamedTableDataTable = CType(MyBase.Clone,RenamedTableDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RenamedTableDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnOrginal = MyBase.Columns("Orginal")
            Me.columnRenamed = MyBase.Columns("Renamed")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnOrginal = New Global.System.Data.DataColumn("Orginal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrginal)
            Me.columnRenamed = New Global.System.Data.DataColumn("Renamed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRenamed)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRenamed}, true))
            Me.columnRenamed.AllowDBNull = false
            Me.columnRenamed.Unique = true
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRenamedTableRow() As RenamedTableRow
            Return CType(Me.NewRow,RenamedTableRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RenamedTableRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RenamedTableRow)
        End Function
    End Class

    ''' <summary>
    ''' The strongly typed DataRow of RenamedTable. A String column holding DBNull reads as String.Empty.
    ''' </summary>
    Partial Public Class RenamedTableRow
        Inherits Global.System.Data.DataRow

        Private tableRenamedTable As RenamedTableDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRenamedTable = CType(Me.Table,RenamedTableDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Orginal() As String
            Get
                If Me.IsNull(Me.tableRenamedTable.OrginalColumn) Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRenamedTable.OrginalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRenamedTable.OrginalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Renamed() As String
            Get
                Return CType(Me(Me.tableRenamedTable.RenamedColumn),String)
            End Get
            Set
                Me(Me.tableRenamedTable.RenamedColumn) = value
            End Set
        End Property
    End Class
End Class
