Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MultiStoreDataTable
        Inherits Global.System.Data.TypedTableBase(Of MultiStoreRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As FilerDataSet = New FilerDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MultiStoreDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AggregateDataTable
        Inherits Global.System.Data.TypedTableBase(Of AggregateRow)
        
        Private columnAggregateID As Global.System.Data.DataColumn
        
        Private columnFilerID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnDisks As Global.System.Data.DataColumn
        
        Private columnDiskType As Global.System.Data.DataColumn
        
        Private columnRAIDType As Global.System.Data.DataColumn
        
        Private columnAggrType As Global.System.Data.DataColumn
        
        Private columnRGSize As Global.System.Data.DataColumn
        
        Private columnSnapReserve As Global.System.Data.DataColumn
        
        Private columnSyncMirrored As Global.System.Data.DataColumn
        
        Private columnUsableSize As Global.System.Data.DataColumn
        
        Private columnSnapLock As Global.System.Data.DataColumn
        
        Private columnRootAggr As Global.System.Data.DataColumn
        
        Private columnExistingObject As Global.System.Data.DataColumn
        
        Private columnAdvRGLayout As Global.System.Data.DataColumn
        
        Private columnexpController As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "Aggregate"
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
        Public ReadOnly Property AggregateIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAggregateID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilerID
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
        Public ReadOnly Property DisksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DiskTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiskType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RAIDTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRAIDType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AggrTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAggrType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RGSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRGSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SnapReserveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapReserve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SyncMirroredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncMirrored
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UsableSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsableSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SnapLockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapLock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RootAggrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRootAggr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ExistingObjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExistingObject
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AdvRGLayoutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdvRGLayout
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expControllerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpController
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As AggregateRow
            Get
                Return CType(Me.Rows(index),AggregateRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AggregateRowChanging As AggregateRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AggregateRowChanged As AggregateRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AggregateRowDeleting As AggregateRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AggregateRowDeleted As AggregateRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAggregateRow(ByVal row As AggregateRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAggregateRow( _
                    ByVal parentFilerRowByFK_Filer_Aggregate As FilerRow,  _
                    ByVal Name As String,  _
                    ByVal Disks As Integer,  _
                    ByVal DiskType As String,  _
                    ByVal RAIDType As String,  _
                    ByVal AggrType As Short,  _
                    ByVal RGSize As Integer,  _
                    ByVal SnapReserve As Short,  _
                    ByVal SyncMirrored As Boolean,  _
                    ByVal UsableSize As String,  _
                    ByVal SnapLock As String,  _
                    ByVal RootAggr As Boolean,  _
                    ByVal ExistingObject As Boolean,  _
                    ByVal AdvRGLayout As Boolean,  _
                    ByVal expController As String) As AggregateRow
            Dim rowAggregateRow As AggregateRow = CType(Me.NewRow,AggregateRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Name, Disks, DiskType, RAIDType, AggrType, RGSize, SnapReserve, SyncMirrored, UsableSize, SnapLock, RootAggr, ExistingObject, AdvRGLayout, expController}
            If (Not (parentFilerRowByFK_Filer_Aggregate) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_Aggregate(0)
            End If
            rowAggregateRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAggregateRow)
            Return rowAggregateRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAggregateRow( _
                    ByVal parentFilerRowByFK_Filer_Aggregate As FilerRow,  _
                    ByVal Name As String,  _
                    ByVal Disks As Integer,  _
                    ByVal DiskType As String,  _
                    ByVal RAIDType As String,  _
                    ByVal AggrType As Short,  _
                    ByVal RGSize As Integer,  _
                    ByVal SnapReserve As Short,  _
                    ByVal SyncMirrored As Boolean,  _
                    ByVal UsableSize As String,  _
                    ByVal SnapLock As String,  _
                    ByVal RootAggr As Boolean,  _
                    ByVal ExistingObject As Boolean,  _
                    ByVal AdvRGLayout As Boolean) As AggregateRow
            Dim rowAggregateRow As AggregateRow = CType(Me.NewRow,AggregateRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Name, Disks, DiskType, RAIDType, AggrType, RGSize, SnapReserve, SyncMirrored, UsableSize, SnapLock, RootAggr, ExistingObject, AdvRGLayout, Nothing}
            If (Not (parentFilerRowByFK_Filer_Aggregate) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_Aggregate(0)
            End If
            rowAggregateRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAggregateRow)
            Return rowAggregateRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByAggregateID(ByVal AggregateID As Integer) As AggregateRow
            Return CType(Me.Rows.Find(New Object() {AggregateID}),AggregateRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AggregateDataTable = CType(MyBase.Clone,AggregateDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AggregateDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAggregateID = MyBase.Columns("AggregateID")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnDisks = MyBase.Columns("Disks")
            Me.columnDiskType = MyBase.Columns("DiskType")
            Me.columnRAIDType = MyBase.Columns("RAIDType")
            Me.columnAggrType = MyBase.Columns("AggrType")
            Me.columnRGSize = MyBase.Columns("RGSize")
            Me.columnSnapReserve = MyBase.Columns("SnapReserve")
            Me.columnSyncMirrored = MyBase.Columns("SyncMirrored")
            Me.columnUsableSize = MyBase.Columns("UsableSize")
            Me.columnSnapLock = MyBase.Columns("SnapLock")
            Me.columnRootAggr = MyBase.Columns("RootAggr")
            Me.columnExistingObject = MyBase.Columns("ExistingObject")
            Me.columnAdvRGLayout = MyBase.Columns("AdvRGLayout")
            Me.columnexpController = MyBase.Columns("expController")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAggregateID = New Global.System.Data.DataColumn("AggregateID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAggregateID)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnDisks = New Global.System.Data.DataColumn("Disks", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisks)
            Me.columnDiskType = New Global.System.Data.DataColumn("DiskType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiskType)
            Me.columnRAIDType = New Global.System.Data.DataColumn("RAIDType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRAIDType)
            Me.columnAggrType = New Global.System.Data.DataColumn("AggrType", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAggrType)
            Me.columnRGSize = New Global.System.Data.DataColumn("RGSize", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRGSize)
            Me.columnSnapReserve = New Global.System.Data.DataColumn("SnapReserve", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapReserve)
            Me.columnSyncMirrored = New Global.System.Data.DataColumn("SyncMirrored", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncMirrored)
            Me.columnUsableSize = New Global.System.Data.DataColumn("UsableSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsableSize)
            Me.columnSnapLock = New Global.System.Data.DataColumn("SnapLock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapLock)
            Me.columnRootAggr = New Global.System.Data.DataColumn("RootAggr", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRootAggr)
            Me.columnExistingObject = New Global.System.Data.DataColumn("ExistingObject", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExistingObject)
            Me.columnAdvRGLayout = New Global.System.Data.DataColumn("AdvRGLayout", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdvRGLayout)
            Me.columnexpController = New Global.System.Data.DataColumn("expController", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpController)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAggregateID}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("AggregateKey1", New Global.System.Data.DataColumn() {Me.columnFilerID, Me.columnName}, false))
            Me.columnAggregateID.AutoIncrement = true
            Me.columnAggregateID.AllowDBNull = false
            Me.columnAggregateID.Unique = true
            Me.columnName.AllowDBNull = false
            Me.columnDisks.DefaultValue = CType(3,Integer)
            Me.columnRAIDType.DefaultValue = CType("RAID-DP",String)
            Me.columnAggrType.DefaultValue = CType(1,Short)
            Me.columnRGSize.DefaultValue = CType(14,Integer)
            Me.columnSnapReserve.DefaultValue = CType(0,Short)
            Me.columnSyncMirrored.DefaultValue = CType(false,Boolean)
            Me.columnSnapLock.DefaultValue = CType("None",String)
            Me.columnRootAggr.DefaultValue = CType(false,Boolean)
            Me.columnExistingObject.DefaultValue = CType(false,Boolean)
            Me.columnAdvRGLayout.DefaultValue = CType(false,Boolean)
            Me.columnexpController.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAggregateRow() As AggregateRow
            Return CType(Me.NewRow,AggregateRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AggregateRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AggregateRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expControllerColumn.Expression = "Parent(FK_Filer_Aggregate).Hostname"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AggregateRowChangedEvent) Is Nothing) Then
                RaiseEvent AggregateRowChanged(Me, New AggregateRowChangeEvent(CType(e.Row,AggregateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AggregateRowChangingEvent) Is Nothing) Then
                RaiseEvent AggregateRowChanging(Me, New AggregateRowChangeEvent(CType(e.Row,AggregateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AggregateRowDeletedEvent) Is Nothing) Then
                RaiseEvent AggregateRowDeleted(Me, New AggregateRowChangeEvent(CType(e.Row,AggregateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AggregateRowDeletingEvent) Is Nothing) Then
                RaiseEvent AggregateRowDeleting(Me, New AggregateRowChangeEvent(CType(e.Row,AggregateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAggregateRow(ByVal row As AggregateRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
