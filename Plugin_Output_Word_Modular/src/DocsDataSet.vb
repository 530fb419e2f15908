''' <summary>
''' The document-module list and its presets, read from My.Resources.CachedData: DocList (one row per
''' module, DocName being the module's file name before its first dot), Presets (one row per preset
''' name) and PresetMembers (the modules of each preset, in Order). A typed DataSet in the form the
''' designer writes, without the designer's serialization members.
''' </summary>
<Global.System.ComponentModel.DesignerCategory("code")>
Partial Public Class DocsDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Holds three typed tables describing document modules and presets, linked only by matching
    ''' strings: each PresetMembers row names a Preset and a DocName that the other two tables use
    ''' as keys, though no relation enforces the link. The constructor builds each table's columns
    ''' and primary key and keeps one field per table. The typed properties return those fields, and
    ''' Clone re-points them on the copy. Each table overrides the DataTable factory methods so the
    ''' rows it creates are its own row class, whose properties read values by column name. Rows
    ''' arrive afterwards from outside, by ReadXml into the table names set here.
    ''' </summary>
    Private tableDocList As DocListDataTable
    Private tablePresets As PresetsDataTable
    Private tablePresetMembers As PresetMembersDataTable

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit group the table setup into one initialisation, which ends only
        ' once all three tables have been added.
        Me.BeginInit()
        Me.DataSetName = "DocsDataSet"
        ' Clone and the XML reads find these tables by the names set in each table's constructor,
        ' so those names and the strings used elsewhere must stay the same.
        Me.tableDocList = New DocListDataTable()
        MyBase.Tables.Add(Me.tableDocList)
        Me.tablePresets = New PresetsDataTable()
        MyBase.Tables.Add(Me.tablePresets)
        Me.tablePresetMembers = New PresetMembersDataTable()
        MyBase.Tables.Add(Me.tablePresetMembers)
        Me.EndInit()
    End Sub

    Public ReadOnly Property DocList() As DocListDataTable
        Get
            Return Me.tableDocList
        End Get
    End Property

    Public ReadOnly Property Presets() As PresetsDataTable
        Get
            Return Me.tablePresets
        End Get
    End Property

    Public ReadOnly Property PresetMembers() As PresetMembersDataTable
        Get
            Return Me.tablePresetMembers
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' DataSet.Clone copies the structure of the set without its rows and creates an instance
        ' of this derived type, which is why the cast succeeds.
        Dim cln As DocsDataSet = CType(MyBase.Clone, DocsDataSet)
        ' Each field of the copy is looked up again by table name so that its typed properties
        ' return the tables the copy actually holds.
        cln.tableDocList = CType(cln.Tables("DocList"), DocListDataTable)
        cln.tablePresets = CType(cln.Tables("Presets"), PresetsDataTable)
        cln.tablePresetMembers = CType(cln.Tables("PresetMembers"), PresetMembersDataTable)
        Return cln
    End Function

    ''' <summary>One document module: its name and what it holds.</summary>
    Partial Public Class DocListDataTable
        Inherits Global.System.Data.TypedTableBase(Of DocListRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "DocList"
            ' The columns are added in the order that AddDocListRow's ItemArray fills them:
            ' DocName first, then Description.
            Me.Columns.Add("DocName", GetType(String))
            Me.Columns.Add("Description", GetType(String))
            Me.Columns("DocName").AllowDBNull = False
            ' DocName is the primary key, so adding a second row with the same DocName raises a
            ' ConstraintException, and FindByDocName can search on it.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("DocName")}
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As DocListRow
            Get
                Return CType(Me.Rows(index), DocListRow)
            End Get
        End Property

        Public Function AddDocListRow(ByVal DocName As String, ByVal Description As String) As DocListRow
            Dim row As DocListRow = CType(Me.NewRow, DocListRow)
            row.ItemArray = New Object() {DocName, Description}
            Me.Rows.Add(row)
            Return row
        End Function

        Public Function FindByDocName(ByVal DocName As String) As DocListRow
            ' Rows.Find searches the primary key and returns Nothing when no row matches, so
            ' looking up a name with no row gives Nothing rather than an error.
            Return CType(Me.Rows.Find(New Object() {DocName}), DocListRow)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' CreateInstance lets DataTable copies such as Clone and Copy produce this typed table
            ' rather than a plain DataTable.
            Return New DocListDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' NewRow builds its row here, which is why CType(Me.NewRow, DocListRow) in
            ' AddDocListRow succeeds.
            Return New DocListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DocListRow)
        End Function
    End Class

    ''' <summary>One preset: a name offered in the preset list.</summary>
    Partial Public Class PresetsDataTable
        Inherits Global.System.Data.TypedTableBase(Of PresetsRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "Presets"
            Me.Columns.Add("Preset", GetType(String))
            Me.Columns("Preset").AllowDBNull = False
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("Preset")}
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As PresetsRow
            Get
                Return CType(Me.Rows(index), PresetsRow)
            End Get
        End Property

        Public Function AddPresetsRow(ByVal Preset As String) As PresetsRow
            Dim row As PresetsRow = CType(Me.NewRow, PresetsRow)
            row.ItemArray = New Object() {Preset}
            Me.Rows.Add(row)
            Return row
        End Function

        Public Function FindByPreset(ByVal Preset As String) As PresetsRow
            ' This searches the single Preset key and returns Nothing when no preset has that
            ' name.
            Return CType(Me.Rows.Find(New Object() {Preset}), PresetsRow)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PresetsDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PresetsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PresetsRow)
        End Function
    End Class

    ''' <summary>One module of a preset, at its place (Order) in the document.</summary>
    Partial Public Class PresetMembersDataTable
        Inherits Global.System.Data.TypedTableBase(Of PresetMembersRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "PresetMembers"
            Me.Columns.Add("Preset", GetType(String))
            Me.Columns.Add("DocName", GetType(String))
            Me.Columns.Add("Order", GetType(Integer))
            Me.Columns("Preset").AllowDBNull = False
            Me.Columns("DocName").AllowDBNull = False
            ' The key is the pair (Preset, DocName), so a preset can list a module only once,
            ' while the same module can appear in many presets. Order is not part of the key, so
            ' two members of a preset can share the same Order.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("Preset"), Me.Columns("DocName")}
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As PresetMembersRow
            Get
                Return CType(Me.Rows(index), PresetMembersRow)
            End Get
        End Property

        Public Function AddPresetMembersRow(ByVal Preset As String, ByVal DocName As String, ByVal Order As Integer) As PresetMembersRow
            Dim row As PresetMembersRow = CType(Me.NewRow, PresetMembersRow)
            ' Values go in column order: Preset, DocName, Order. Rows.Add checks the composite
            ' key, so adding ("Basic", "Intro", 2) and then ("Basic", "Intro", 5) raises a
            ' ConstraintException on the second call.
            row.ItemArray = New Object() {Preset, DocName, Order}
            Me.Rows.Add(row)
            Return row
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PresetMembersDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' This gives PresetMembersRow the same factory role that NewRowFromBuilder has in the
            ' other two tables, so the cast in AddPresetMembersRow holds.
            Return New PresetMembersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PresetMembersRow)
        End Function
    End Class

    Partial Public Class DocListRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property DocName() As String
            Get
                Return CType(Me("DocName"), String)
            End Get
            Set(ByVal value As String)
                Me("DocName") = value
            End Set
        End Property

        ''' <summary>Empty when the list gives none.</summary>
        Public Property Description() As String
            Get
                ' Without this check, the String cast would be applied to a DBNull value.
                If Me.IsNull("Description") Then Return String.Empty
                Return CType(Me("Description"), String)
            End Get
            Set(ByVal value As String)
                Me("Description") = value
            End Set
        End Property
    End Class

    Partial Public Class PresetsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property Preset() As String
            Get
                Return CType(Me("Preset"), String)
            End Get
            Set(ByVal value As String)
                Me("Preset") = value
            End Set
        End Property
    End Class

    Partial Public Class PresetMembersRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property Preset() As String
            Get
                Return CType(Me("Preset"), String)
            End Get
            Set(ByVal value As String)
                Me("Preset") = value
            End Set
        End Property

        Public Property DocName() As String
            Get
                Return CType(Me("DocName"), String)
            End Get
            Set(ByVal value As String)
                Me("DocName") = value
            End Set
        End Property

        Public Property Order() As Integer
            Get
                Return CType(Me("Order"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Order") = value
            End Set
        End Property
    End Class
End Class
