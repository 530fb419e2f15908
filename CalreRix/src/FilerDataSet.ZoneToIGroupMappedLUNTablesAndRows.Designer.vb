Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ZoneDataTable
        Inherits Global.System.Data.TypedTableBase(Of ZoneRow)
        
        Private columnZoneID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnSwitchID As Global.System.Data.DataColumn
        
        Private columnZoneSetID As Global.System.Data.DataColumn
        
        Private columnexpSwitch As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "Zone"
            Me.BeginInit
            Me.InitClass
            If (initExpressions = true) Then
                Me.InitExpressions
            End If
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZoneIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZoneID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SwitchIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSwitchID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZoneSetIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZoneSetID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expSwitchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpSwitch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ZoneRow
            Get
                Return CType(Me.Rows(index),ZoneRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZoneRowChanging As ZoneRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZoneRowChanged As ZoneRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZoneRowDeleting As ZoneRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ZoneRowDeleted As ZoneRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddZoneRow(ByVal row As ZoneRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddZoneRow(ByVal Name As String, ByVal parentFCSwitchRowByFK_FCSwitch_Zone As FCSwitchRow, ByVal parentZoneSetRowByFK_ZoneSet_Zone As ZoneSetRow, ByVal expSwitch As String) As ZoneRow
            Dim rowZoneRow As ZoneRow = CType(Me.NewRow,ZoneRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Nothing, Nothing, expSwitch}
            If (Not (parentFCSwitchRowByFK_FCSwitch_Zone) Is Nothing) Then
                columnValuesArray(2) = parentFCSwitchRowByFK_FCSwitch_Zone(0)
            End If
            If (Not (parentZoneSetRowByFK_ZoneSet_Zone) Is Nothing) Then
                columnValuesArray(3) = parentZoneSetRowByFK_ZoneSet_Zone(0)
            End If
            rowZoneRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowZoneRow)
            Return rowZoneRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddZoneRow(ByVal Name As String, ByVal parentFCSwitchRowByFK_FCSwitch_Zone As FCSwitchRow, ByVal parentZoneSetRowByFK_ZoneSet_Zone As ZoneSetRow) As ZoneRow
            Dim rowZoneRow As ZoneRow = CType(Me.NewRow,ZoneRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Nothing, Nothing, Nothing}
            If (Not (parentFCSwitchRowByFK_FCSwitch_Zone) Is Nothing) Then
                columnValuesArray(2) = parentFCSwitchRowByFK_FCSwitch_Zone(0)
            End If
            If (Not (parentZoneSetRowByFK_ZoneSet_Zone) Is Nothing) Then
                columnValuesArray(3) = parentZoneSetRowByFK_ZoneSet_Zone(0)
            End If
            rowZoneRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowZoneRow)
            Return rowZoneRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByZoneID(ByVal ZoneID As Integer) As ZoneRow
            Return CType(Me.Rows.Find(New Object() {ZoneID}),ZoneRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ZoneDataTable = CType(MyBase.Clone,ZoneDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ZoneDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnZoneID = MyBase.Columns("ZoneID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnSwitchID = MyBase.Columns("SwitchID")
            Me.columnZoneSetID = MyBase.Columns("ZoneSetID")
            Me.columnexpSwitch = MyBase.Columns("expSwitch")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnZoneID = New Global.System.Data.DataColumn("ZoneID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZoneID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnSwitchID = New Global.System.Data.DataColumn("SwitchID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSwitchID)
            Me.columnZoneSetID = New Global.System.Data.DataColumn("ZoneSetID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZoneSetID)
            Me.columnexpSwitch = New Global.System.Data.DataColumn("expSwitch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSwitch)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnZoneID}, true))
            Me.columnZoneID.AutoIncrement = true
            Me.columnZoneID.AllowDBNull = false
            Me.columnZoneID.Unique = true
            Me.columnexpSwitch.ReadOnly = true
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ZoneRow
        Inherits Global.System.Data.DataRow
        
        Private tableZone As ZoneDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableZone = CType(Me.Table,ZoneDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneID() As Integer
            Get
                Return CType(Me(Me.tableZone.ZoneIDColumn),Integer)
            End Get
            Set
                Me(Me.tableZone.ZoneIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                If Me.IsNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableZone.NameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableZone.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SwitchID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableZone.SwitchIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SwitchID' in table 'Zone' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZone.SwitchIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneSetID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableZone.ZoneSetIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZoneSetID' in table 'Zone' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZone.ZoneSetIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expSwitch() As String
            Get
                If Me.IsexpSwitchNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableZone.expSwitchColumn),String)
                End If
            End Get
            Set
                Me(Me.tableZone.expSwitchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FCSwitchRow() As FCSwitchRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_FCSwitch_Zone")),FCSwitchRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_FCSwitch_Zone"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneSetRow() As ZoneSetRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ZoneSet_Zone")),ZoneSetRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ZoneSet_Zone"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableZone.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableZone.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSwitchIDNull() As Boolean
            Return Me.IsNull(Me.tableZone.SwitchIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSwitchIDNull()
            Me(Me.tableZone.SwitchIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZoneSetIDNull() As Boolean
            Return Me.IsNull(Me.tableZone.ZoneSetIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZoneSetIDNull()
            Me(Me.tableZone.ZoneSetIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpSwitchNull() As Boolean
            Return Me.IsNull(Me.tableZone.expSwitchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpSwitchNull()
            Me(Me.tableZone.expSwitchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetZoneMemberRows() As ZoneMemberRow()
            If (Me.Table.ChildRelations("FK_Zone_ZoneMember") Is Nothing) Then
                Return New ZoneMemberRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Zone_ZoneMember")),ZoneMemberRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ZoneMemberRow
        Inherits Global.System.Data.DataRow
        
        Private tableZoneMember As ZoneMemberDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableZoneMember = CType(Me.Table,ZoneMemberDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneMemberID() As Integer
            Get
                Return CType(Me(Me.tableZoneMember.ZoneMemberIDColumn),Integer)
            End Get
            Set
                Me(Me.tableZoneMember.ZoneMemberIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableZoneMember.ZoneIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZoneID' in table 'ZoneMember' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZoneMember.ZoneIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MemberType() As Short
            Get
                Try 
                    Return CType(Me(Me.tableZoneMember.MemberTypeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MemberType' in table 'ZoneMember' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZoneMember.MemberTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MemberID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableZoneMember.MemberIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MemberID' in table 'ZoneMember' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZoneMember.MemberIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Existing() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableZoneMember.ExistingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Existing' in table 'ZoneMember' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableZoneMember.ExistingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZoneRow() As ZoneRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Zone_ZoneMember")),ZoneRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Zone_ZoneMember"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZoneIDNull() As Boolean
            Return Me.IsNull(Me.tableZoneMember.ZoneIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZoneIDNull()
            Me(Me.tableZoneMember.ZoneIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMemberTypeNull() As Boolean
            Return Me.IsNull(Me.tableZoneMember.MemberTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMemberTypeNull()
            Me(Me.tableZoneMember.MemberTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMemberIDNull() As Boolean
            Return Me.IsNull(Me.tableZoneMember.MemberIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMemberIDNull()
            Me(Me.tableZoneMember.MemberIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsExistingNull() As Boolean
            Return Me.IsNull(Me.tableZoneMember.ExistingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetExistingNull()
            Me(Me.tableZoneMember.ExistingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LicenseRow
        Inherits Global.System.Data.DataRow
        
        Private tableLicense As LicenseDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLicense = CType(Me.Table,LicenseDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LicenseID() As Integer
            Get
                Return CType(Me(Me.tableLicense.LicenseIDColumn),Integer)
            End Get
            Set
                Me(Me.tableLicense.LicenseIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableLicense.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'License' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLicense.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LicenseName() As String
            Get
                If Me.IsLicenseNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableLicense.LicenseNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableLicense.LicenseNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LicenseKey() As String
            Get
                If Me.IsLicenseKeyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableLicense.LicenseKeyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableLicense.LicenseKeyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRow() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_License")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_License"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableLicense.FilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFilerIDNull()
            Me(Me.tableLicense.FilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLicenseNameNull() As Boolean
            Return Me.IsNull(Me.tableLicense.LicenseNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLicenseNameNull()
            Me(Me.tableLicense.LicenseNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLicenseKeyNull() As Boolean
            Return Me.IsNull(Me.tableLicense.LicenseKeyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLicenseKeyNull()
            Me(Me.tableLicense.LicenseKeyColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RDS_QuestionaireRow
        Inherits Global.System.Data.DataRow
        
        Private tableRDS_Questionaire As RDS_QuestionaireDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRDS_Questionaire = CType(Me.Table,RDS_QuestionaireDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Tag() As String
            Get
                Return CType(Me(Me.tableRDS_Questionaire.TagColumn),String)
            End Get
            Set
                Me(Me.tableRDS_Questionaire.TagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Value() As String
            Get
                If Me.IsValueNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRDS_Questionaire.ValueColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRDS_Questionaire.ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableRDS_Questionaire.ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetValueNull()
            Me(Me.tableRDS_Questionaire.ValueColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SnapVaultRow
        Inherits Global.System.Data.DataRow
        
        Private tableSnapVault As SnapVaultDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSnapVault = CType(Me.Table,SnapVaultDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapVaultID() As Integer
            Get
                Return CType(Me(Me.tableSnapVault.SnapVaultIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSnapVault.SnapVaultIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SrcFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.SrcFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SrcFilerID' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.SrcFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SrcVolumeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.SrcVolumeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SrcVolumeID' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.SrcVolumeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SrcQtreeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.SrcQtreeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SrcQtreeID' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.SrcQtreeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.DestFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DestFilerID' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.DestFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestVolumeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.DestVolumeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DestVolumeID' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.DestVolumeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestQtree() As String
            Get
                If Me.IsDestQtreeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVault.DestQtreeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVault.DestQtreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChangeRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSnapVault.ChangeRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChangeRate' in table 'SnapVault' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVault.ChangeRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expSrcPath() As String
            Get
                If Me.IsexpSrcPathNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVault.expSrcPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVault.expSrcPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expDestPath() As String
            Get
                If Me.IsexpDestPathNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVault.expDestPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVault.expDestPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlexVolRowByFK_FlexVol_SnapVault() As FlexVolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_FlexVol_SnapVault")),FlexVolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_FlexVol_SnapVault"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlexVolRowByFK_FlexVol_SnapVault1() As FlexVolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_FlexVol_SnapVault1")),FlexVolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_FlexVol_SnapVault1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRowByFK_Filer_SnapVault() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_SnapVault")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_SnapVault"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRowByFK_Filer_SnapVault1() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_SnapVault1")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_SnapVault1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property QtreeRow() As QtreeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Qtree_SnapVault")),QtreeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Qtree_SnapVault"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSrcFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.SrcFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSrcFilerIDNull()
            Me(Me.tableSnapVault.SrcFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSrcVolumeIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.SrcVolumeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSrcVolumeIDNull()
            Me(Me.tableSnapVault.SrcVolumeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSrcQtreeIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.SrcQtreeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSrcQtreeIDNull()
            Me(Me.tableSnapVault.SrcQtreeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.DestFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestFilerIDNull()
            Me(Me.tableSnapVault.DestFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestVolumeIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.DestVolumeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestVolumeIDNull()
            Me(Me.tableSnapVault.DestVolumeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestQtreeNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.DestQtreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestQtreeNull()
            Me(Me.tableSnapVault.DestQtreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsChangeRateNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.ChangeRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetChangeRateNull()
            Me(Me.tableSnapVault.ChangeRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpSrcPathNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.expSrcPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpSrcPathNull()
            Me(Me.tableSnapVault.expSrcPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpDestPathNull() As Boolean
            Return Me.IsNull(Me.tableSnapVault.expDestPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpDestPathNull()
            Me(Me.tableSnapVault.expDestPathColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class OSSVRow
        Inherits Global.System.Data.DataRow
        
        Private tableOSSV As OSSVDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOSSV = CType(Me.Table,OSSVDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OSSVID() As Integer
            Get
                Return CType(Me(Me.tableOSSV.OSSVIDColumn),Integer)
            End Get
            Set
                Me(Me.tableOSSV.OSSVIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SrcHostID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableOSSV.SrcHostIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SrcHostID' in table 'OSSV' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOSSV.SrcHostIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SrcPath() As String
            Get
                If Me.IsSrcPathNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableOSSV.SrcPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableOSSV.SrcPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableOSSV.DestFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DestFilerID' in table 'OSSV' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOSSV.DestFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestVolumeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableOSSV.DestVolumeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DestVolumeID' in table 'OSSV' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOSSV.DestVolumeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DestQtree() As String
            Get
                If Me.IsDestQtreeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableOSSV.DestQtreeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableOSSV.DestQtreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expSrcPath() As String
            Get
                If Me.IsexpSrcPathNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableOSSV.expSrcPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableOSSV.expSrcPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expDestPath() As String
            Get
                If Me.IsexpDestPathNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableOSSV.expDestPathColumn),String)
                End If
            End Get
            Set
                Me(Me.tableOSSV.expDestPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HostRow() As HostRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Host_OSSV")),HostRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Host_OSSV"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlexVolRow() As FlexVolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_FlexVol_OSSV")),FlexVolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_FlexVol_OSSV"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRow() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_OSSV")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_OSSV"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSrcHostIDNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.SrcHostIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSrcHostIDNull()
            Me(Me.tableOSSV.SrcHostIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSrcPathNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.SrcPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSrcPathNull()
            Me(Me.tableOSSV.SrcPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.DestFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestFilerIDNull()
            Me(Me.tableOSSV.DestFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestVolumeIDNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.DestVolumeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestVolumeIDNull()
            Me(Me.tableOSSV.DestVolumeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDestQtreeNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.DestQtreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDestQtreeNull()
            Me(Me.tableOSSV.DestQtreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpSrcPathNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.expSrcPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpSrcPathNull()
            Me(Me.tableOSSV.expSrcPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpDestPathNull() As Boolean
            Return Me.IsNull(Me.tableOSSV.expDestPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpDestPathNull()
            Me(Me.tableOSSV.expDestPathColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SnapVaultSnapScheduleRow
        Inherits Global.System.Data.DataRow
        
        Private tableSnapVaultSnapSchedule As SnapVaultSnapScheduleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSnapVaultSnapSchedule = CType(Me.Table,SnapVaultSnapScheduleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapVaultSnapID() As Integer
            Get
                Return CType(Me(Me.tableSnapVaultSnapSchedule.SnapVaultSnapIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.SnapVaultSnapIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'SnapVaultSnapSchedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.VolumeIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolumeID' in table 'SnapVaultSnapSchedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.VolumeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapName() As String
            Get
                If Me.IsSnapNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.SnapNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.SnapNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapCount() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.SnapCountColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SnapCount' in table 'SnapVaultSnapSchedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.SnapCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapSchedule() As String
            Get
                If Me.IsSnapScheduleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.SnapScheduleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.SnapScheduleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Transfer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.TransferColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Transfer' in table 'SnapVaultSnapSchedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.TransferColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expController() As String
            Get
                If Me.IsexpControllerNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.expControllerColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.expControllerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expVolume() As String
            Get
                If Me.IsexpVolumeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.expVolumeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.expVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expSchedule() As String
            Get
                If Me.IsexpScheduleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSnapVaultSnapSchedule.expScheduleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSnapVaultSnapSchedule.expScheduleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlexVolRow() As FlexVolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_FlexVol_SnapVaultSnapSchedule")),FlexVolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_FlexVol_SnapVaultSnapSchedule"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRow() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_SnapVaultSnapSchedule")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_SnapVaultSnapSchedule"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.FilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFilerIDNull()
            Me(Me.tableSnapVaultSnapSchedule.FilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVolumeIDNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.VolumeIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVolumeIDNull()
            Me(Me.tableSnapVaultSnapSchedule.VolumeIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSnapNameNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.SnapNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSnapNameNull()
            Me(Me.tableSnapVaultSnapSchedule.SnapNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSnapCountNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.SnapCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSnapCountNull()
            Me(Me.tableSnapVaultSnapSchedule.SnapCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSnapScheduleNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.SnapScheduleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSnapScheduleNull()
            Me(Me.tableSnapVaultSnapSchedule.SnapScheduleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTransferNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.TransferColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTransferNull()
            Me(Me.tableSnapVaultSnapSchedule.TransferColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpControllerNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.expControllerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpControllerNull()
            Me(Me.tableSnapVaultSnapSchedule.expControllerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpVolumeNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.expVolumeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpVolumeNull()
            Me(Me.tableSnapVaultSnapSchedule.expVolumeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpScheduleNull() As Boolean
            Return Me.IsNull(Me.tableSnapVaultSnapSchedule.expScheduleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpScheduleNull()
            Me(Me.tableSnapVaultSnapSchedule.expScheduleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    Partial Public Class ShelfStackRow
        Inherits Global.System.Data.DataRow
        
        Private tableShelfStack As ShelfStackDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShelfStack = CType(Me.Table,ShelfStackDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StackID() As Integer
            Get
                Return CType(Me(Me.tableShelfStack.StackIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShelfStack.StackIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClusterID() As Integer
            Get
                Return CType(Me(Me.tableShelfStack.ClusterIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShelfStack.ClusterIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StackNumber() As Short
            Get
                Return CType(Me(Me.tableShelfStack.StackNumberColumn),Short)
            End Get
            Set
                Me(Me.tableShelfStack.StackNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StackType() As String
            Get
                Return CType(Me(Me.tableShelfStack.StackTypeColumn),String)
            End Get
            Set
                Me(Me.tableShelfStack.StackTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InAFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.InAFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InAFilerID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.InAFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InAFilerPortID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.InAFilerPortIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InAFilerPortID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.InAFilerPortIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InBFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.InBFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InBFilerID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.InBFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InBFilerPortID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.InBFilerPortIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InBFilerPortID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.InBFilerPortIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutAFilerPortID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.OutAFilerPortIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutAFilerPortID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.OutAFilerPortIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutBFilerPortID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.OutBFilerPortIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutBFilerPortID' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.OutBFilerPortIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property existing() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShelfStack.existingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'existing' in table 'ShelfStack' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShelfStack.existingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocationAB() As String
            Get
                If Me.IsLocationABNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShelfStack.LocationABColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShelfStack.LocationABColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SwitchPortName() As String
            Get
                If Me.IsSwitchPortNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableShelfStack.SwitchPortNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableShelfStack.SwitchPortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StorageSystemRow() As StorageSystemRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("StorageSystem_ShelfStack")),StorageSystemRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("StorageSystem_ShelfStack"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInAFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.InAFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInAFilerIDNull()
            Me(Me.tableShelfStack.InAFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInAFilerPortIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.InAFilerPortIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInAFilerPortIDNull()
            Me(Me.tableShelfStack.InAFilerPortIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInBFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.InBFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInBFilerIDNull()
            Me(Me.tableShelfStack.InBFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInBFilerPortIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.InBFilerPortIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInBFilerPortIDNull()
            Me(Me.tableShelfStack.InBFilerPortIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutAFilerPortIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.OutAFilerPortIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutAFilerPortIDNull()
            Me(Me.tableShelfStack.OutAFilerPortIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutBFilerPortIDNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.OutBFilerPortIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutBFilerPortIDNull()
            Me(Me.tableShelfStack.OutBFilerPortIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexistingNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.existingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexistingNull()
            Me(Me.tableShelfStack.existingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLocationABNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.LocationABColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLocationABNull()
            Me(Me.tableShelfStack.LocationABColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSwitchPortNameNull() As Boolean
            Return Me.IsNull(Me.tableShelfStack.SwitchPortNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSwitchPortNameNull()
            Me(Me.tableShelfStack.SwitchPortNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    Partial Public Class ApplicationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EstChangeRate() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableApplication.EstChangeRateColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EstChangeRate' in table 'Application' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApplication.EstChangeRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAppNameNull() As Boolean
            Return Me.IsNull(Me.tableApplication.AppNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAppNameNull()
            Me(Me.tableApplication.AppNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocolNull() As Boolean
            Return Me.IsNull(Me.tableApplication.ProtocolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocolNull()
            Me(Me.tableApplication.ProtocolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsStorageReqSizeNull() As Boolean
            Return Me.IsNull(Me.tableApplication.StorageReqSizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetStorageReqSizeNull()
            Me(Me.tableApplication.StorageReqSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUnitNull() As Boolean
            Return Me.IsNull(Me.tableApplication.UnitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUnitNull()
            Me(Me.tableApplication.UnitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNumOfSnapshotNull() As Boolean
            Return Me.IsNull(Me.tableApplication.NumOfSnapshotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNumOfSnapshotNull()
            Me(Me.tableApplication.NumOfSnapshotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEstChangeRateNull() As Boolean
            Return Me.IsNull(Me.tableApplication.EstChangeRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEstChangeRateNull()
            Me(Me.tableApplication.EstChangeRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetApplicationStorageRows() As ApplicationStorageRow()
            If (Me.Table.ChildRelations("FK_Application_ApplicationStorage") Is Nothing) Then
                Return New ApplicationStorageRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Application_ApplicationStorage")),ApplicationStorageRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ApplicationStorageRow
        Inherits Global.System.Data.DataRow
        
        Private tableApplicationStorage As ApplicationStorageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableApplicationStorage = CType(Me.Table,ApplicationStorageDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AppID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableApplicationStorage.AppIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AppID' in table 'ApplicationStorage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApplicationStorage.AppIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableApplicationStorage.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'ApplicationStorage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApplicationStorage.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContainerType() As String
            Get
                If Me.IsContainerTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableApplicationStorage.ContainerTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableApplicationStorage.ContainerTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContainerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableApplicationStorage.ContainerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContainerID' in table 'ApplicationStorage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableApplicationStorage.ContainerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRow() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_ApplicationStorage")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_ApplicationStorage"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ApplicationRow() As ApplicationRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Application_ApplicationStorage")),ApplicationRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Application_ApplicationStorage"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAppIDNull() As Boolean
            Return Me.IsNull(Me.tableApplicationStorage.AppIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAppIDNull()
            Me(Me.tableApplicationStorage.AppIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableApplicationStorage.FilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFilerIDNull()
            Me(Me.tableApplicationStorage.FilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsContainerTypeNull() As Boolean
            Return Me.IsNull(Me.tableApplicationStorage.ContainerTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetContainerTypeNull()
            Me(Me.tableApplicationStorage.ContainerTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsContainerIDNull() As Boolean
            Return Me.IsNull(Me.tableApplicationStorage.ContainerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetContainerIDNull()
            Me(Me.tableApplicationStorage.ContainerIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class VSeriesLUNRow
        Inherits Global.System.Data.DataRow
        
        Private tableVSeriesLUN As VSeriesLUNDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVSeriesLUN = CType(Me.Table,VSeriesLUNDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VSeriesLUNID() As Integer
            Get
                Return CType(Me(Me.tableVSeriesLUN.VSeriesLUNIDColumn),Integer)
            End Get
            Set
                Me(Me.tableVSeriesLUN.VSeriesLUNIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VSeriesLunName() As String
            Get
                Return CType(Me(Me.tableVSeriesLUN.VSeriesLunNameColumn),String)
            End Get
            Set
                Me(Me.tableVSeriesLUN.VSeriesLunNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Vendor() As String
            Get
                Return CType(Me(Me.tableVSeriesLUN.VendorColumn),String)
            End Get
            Set
                Me(Me.tableVSeriesLUN.VendorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VSeriesLunSize_MB() As Long
            Get
                Return CType(Me(Me.tableVSeriesLUN.VSeriesLunSize_MBColumn),Long)
            End Get
            Set
                Me(Me.tableVSeriesLUN.VSeriesLunSize_MBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckSumType() As String
            Get
                Return CType(Me(Me.tableVSeriesLUN.CheckSumTypeColumn),String)
            End Get
            Set
                Me(Me.tableVSeriesLUN.CheckSumTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VSeriesLunONTAPSize_MB() As Long
            Get
                Try 
                    Return CType(Me(Me.tableVSeriesLUN.VSeriesLunONTAPSize_MBColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VSeriesLunONTAPSize_MB' in table 'VSeriesLUN' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVSeriesLUN.VSeriesLunONTAPSize_MBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVSeriesLunONTAPSize_MBNull() As Boolean
            Return Me.IsNull(Me.tableVSeriesLUN.VSeriesLunONTAPSize_MBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVSeriesLunONTAPSize_MBNull()
            Me(Me.tableVSeriesLUN.VSeriesLunONTAPSize_MBColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RaidGroupDisksRow
        Inherits Global.System.Data.DataRow
        
        Private tableRaidGroupDisks As RaidGroupDisksDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRaidGroupDisks = CType(Me.Table,RaidGroupDisksDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DisksID() As Integer
            Get
                Return CType(Me(Me.tableRaidGroupDisks.DisksIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRaidGroupDisks.DisksIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RAIDGroupID() As Integer
            Get
                Return CType(Me(Me.tableRaidGroupDisks.RAIDGroupIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRaidGroupDisks.RAIDGroupIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DiskSize() As String
            Get
                Return CType(Me(Me.tableRaidGroupDisks.DiskSizeColumn),String)
            End Get
            Set
                Me(Me.tableRaidGroupDisks.DiskSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Disks() As Short
            Get
                Try 
                    Return CType(Me(Me.tableRaidGroupDisks.DisksColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Disks' in table 'RaidGroupDisks' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRaidGroupDisks.DisksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RaidGroupRow() As RaidGroupRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RaidGroup_RaidGroupDisks")),RaidGroupRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_RaidGroup_RaidGroupDisks"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDisksNull() As Boolean
            Return Me.IsNull(Me.tableRaidGroupDisks.DisksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDisksNull()
            Me(Me.tableRaidGroupDisks.DisksColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class IGroupMappedLUNRow
        Inherits Global.System.Data.DataRow
        
        Private tableIGroupMappedLUN As IGroupMappedLUNDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIGroupMappedLUN = CType(Me.Table,IGroupMappedLUNDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUNID() As Integer
            Get
                Return CType(Me(Me.tableIGroupMappedLUN.LUNIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIGroupMappedLUN.LUNIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property iGroupID() As Integer
            Get
                Return CType(Me(Me.tableIGroupMappedLUN.iGroupIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIGroupMappedLUN.iGroupIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RefID() As Short
            Get
                Try 
                    Return CType(Me(Me.tableIGroupMappedLUN.RefIDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RefID' in table 'IGroupMappedLUN' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIGroupMappedLUN.RefIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MappedTo() As String
            Get
                If Me.IsMappedToNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableIGroupMappedLUN.MappedToColumn),String)
                End If
            End Get
            Set
                Me(Me.tableIGroupMappedLUN.MappedToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property iGroupRow() As iGroupRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_iGroup_iGroupMappedLUN")),iGroupRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_iGroup_iGroupMappedLUN"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUNRow() As LUNRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_LUN_iGroupMappedLUN")),LUNRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_LUN_iGroupMappedLUN"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRefIDNull() As Boolean
            Return Me.IsNull(Me.tableIGroupMappedLUN.RefIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRefIDNull()
            Me(Me.tableIGroupMappedLUN.RefIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMappedToNull() As Boolean
            Return Me.IsNull(Me.tableIGroupMappedLUN.MappedToColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMappedToNull()
            Me(Me.tableIGroupMappedLUN.MappedToColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
