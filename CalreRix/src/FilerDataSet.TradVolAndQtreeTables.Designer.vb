Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TradVolDataTable
        Inherits Global.System.Data.TypedTableBase(Of TradVolRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As FilerDataSet = New FilerDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TradVolDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class QtreeDataTable
        Inherits Global.System.Data.TypedTableBase(Of QtreeRow)
        
        Private columnQtreeID As Global.System.Data.DataColumn
        
        Private columnFilerID As Global.System.Data.DataColumn
        
        Private columnVolumeID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnSecurityStyle As Global.System.Data.DataColumn
        
        Private columnQuota As Global.System.Data.DataColumn
        
        Private columnQuotaUnit As Global.System.Data.DataColumn
        
        Private columnExistingObject As Global.System.Data.DataColumn
        
        Private columnCalculatedSizeKB As Global.System.Data.DataColumn
        
        Private columnexpPath As Global.System.Data.DataColumn
        
        Private columnexpController As Global.System.Data.DataColumn
        
        Private columnexpVolume As Global.System.Data.DataColumn
        
        Private columnSnapMirrorId As Global.System.Data.DataColumn
        
        Private columnSnapVaultId As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "Qtree"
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
        Public ReadOnly Property QtreeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtreeID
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
        Public ReadOnly Property VolumeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVolumeID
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
        Public ReadOnly Property SecurityStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecurityStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QuotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuota
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QuotaUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuotaUnit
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
        Public ReadOnly Property CalculatedSizeKBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculatedSizeKB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpPath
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpVolume
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SnapMirrorIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapMirrorId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SnapVaultIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapVaultId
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As QtreeRow
            Get
                Return CType(Me.Rows(index),QtreeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event QtreeRowChanging As QtreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event QtreeRowChanged As QtreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event QtreeRowDeleting As QtreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event QtreeRowDeleted As QtreeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddQtreeRow(ByVal row As QtreeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddQtreeRow(ByVal parentFilerRowByFK_Filer_Qtree As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_Qtree As FlexVolRow, ByVal Name As String, ByVal SecurityStyle As String, ByVal Quota As Integer, ByVal QuotaUnit As String, ByVal ExistingObject As Boolean, ByVal CalculatedSizeKB As Long, ByVal expPath As String, ByVal expController As String, ByVal expVolume As String, ByVal SnapMirrorId As Integer, ByVal SnapVaultId As Integer) As QtreeRow
            Dim rowQtreeRow As QtreeRow = CType(Me.NewRow,QtreeRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Name, SecurityStyle, Quota, QuotaUnit, ExistingObject, CalculatedSizeKB, expPath, expController, expVolume, SnapMirrorId, SnapVaultId}
            If (Not (parentFilerRowByFK_Filer_Qtree) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_Qtree(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_Qtree) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_Qtree(0)
            End If
            rowQtreeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowQtreeRow)
            Return rowQtreeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddQtreeRow(ByVal parentFilerRowByFK_Filer_Qtree As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_Qtree As FlexVolRow, ByVal Name As String, ByVal SecurityStyle As String, ByVal Quota As Integer, ByVal QuotaUnit As String, ByVal ExistingObject As Boolean, ByVal CalculatedSizeKB As Long, ByVal SnapMirrorId As Integer, ByVal SnapVaultId As Integer) As QtreeRow
            Dim rowQtreeRow As QtreeRow = CType(Me.NewRow,QtreeRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Name, SecurityStyle, Quota, QuotaUnit, ExistingObject, CalculatedSizeKB, Nothing, Nothing, Nothing, SnapMirrorId, SnapVaultId}
            If (Not (parentFilerRowByFK_Filer_Qtree) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_Qtree(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_Qtree) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_Qtree(0)
            End If
            rowQtreeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowQtreeRow)
            Return rowQtreeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByQtreeID(ByVal QtreeID As Integer) As QtreeRow
            Return CType(Me.Rows.Find(New Object() {QtreeID}),QtreeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As QtreeDataTable = CType(MyBase.Clone,QtreeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New QtreeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnQtreeID = MyBase.Columns("QtreeID")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnVolumeID = MyBase.Columns("VolumeID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnSecurityStyle = MyBase.Columns("SecurityStyle")
            Me.columnQuota = MyBase.Columns("Quota")
            Me.columnQuotaUnit = MyBase.Columns("QuotaUnit")
            Me.columnExistingObject = MyBase.Columns("ExistingObject")
            Me.columnCalculatedSizeKB = MyBase.Columns("CalculatedSizeKB")
            Me.columnexpPath = MyBase.Columns("expPath")
            Me.columnexpController = MyBase.Columns("expController")
            Me.columnexpVolume = MyBase.Columns("expVolume")
            Me.columnSnapMirrorId = MyBase.Columns("SnapMirrorId")
            Me.columnSnapVaultId = MyBase.Columns("SnapVaultId")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnQtreeID = New Global.System.Data.DataColumn("QtreeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtreeID)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnVolumeID = New Global.System.Data.DataColumn("VolumeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnSecurityStyle = New Global.System.Data.DataColumn("SecurityStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecurityStyle)
            Me.columnQuota = New Global.System.Data.DataColumn("Quota", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuota)
            Me.columnQuotaUnit = New Global.System.Data.DataColumn("QuotaUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuotaUnit)
            Me.columnExistingObject = New Global.System.Data.DataColumn("ExistingObject", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExistingObject)
            Me.columnCalculatedSizeKB = New Global.System.Data.DataColumn("CalculatedSizeKB", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalculatedSizeKB)
            Me.columnexpPath = New Global.System.Data.DataColumn("expPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpPath)
            Me.columnexpController = New Global.System.Data.DataColumn("expController", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpController)
            Me.columnexpVolume = New Global.System.Data.DataColumn("expVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpVolume)
            Me.columnSnapMirrorId = New Global.System.Data.DataColumn("SnapMirrorId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapMirrorId)
            Me.columnSnapVaultId = New Global.System.Data.DataColumn("SnapVaultId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapVaultId)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnQtreeID}, true))
            Me.columnQtreeID.AutoIncrement = true
            Me.columnQtreeID.AllowDBNull = false
            Me.columnQtreeID.Unique = true
            Me.columnQuota.DefaultValue = CType(0,Integer)
            Me.columnQuotaUnit.DefaultValue = CType("GB",String)
            Me.columnExistingObject.DefaultValue = CType(false,Boolean)
            Me.columnCalculatedSizeKB.ReadOnly = true
            Me.columnCalculatedSizeKB.DefaultValue = CType(0,Long)
            Me.columnexpPath.ReadOnly = true
            Me.columnexpController.ReadOnly = true
            Me.columnexpVolume.ReadOnly = true
            Me.columnSnapMirrorId.DefaultValue = CType(-1,Integer)
            Me.columnSnapVaultId.DefaultValue = CType(-1,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewQtreeRow() As QtreeRow
            Return CType(Me.NewRow,QtreeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New QtreeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(QtreeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expPathColumn.Expression = "'/vol/' + Parent(FK_Flexvol_Qtree).Name + '/' + Name"
            Me.expControllerColumn.Expression = "Parent(FK_Filer_Qtree).Hostname"
            Me.expVolumeColumn.Expression = "Parent(FK_Flexvol_Qtree).Name"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.QtreeRowChangedEvent) Is Nothing) Then
                RaiseEvent QtreeRowChanged(Me, New QtreeRowChangeEvent(CType(e.Row,QtreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.QtreeRowChangingEvent) Is Nothing) Then
                RaiseEvent QtreeRowChanging(Me, New QtreeRowChangeEvent(CType(e.Row,QtreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.QtreeRowDeletedEvent) Is Nothing) Then
                RaiseEvent QtreeRowDeleted(Me, New QtreeRowChangeEvent(CType(e.Row,QtreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.QtreeRowDeletingEvent) Is Nothing) Then
                RaiseEvent QtreeRowDeleting(Me, New QtreeRowChangeEvent(CType(e.Row,QtreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveQtreeRow(ByVal row As QtreeRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
