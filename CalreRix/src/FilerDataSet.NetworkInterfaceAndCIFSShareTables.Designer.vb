Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class NetworkInterfaceDataTable
        Inherits Global.System.Data.TypedTableBase(Of NetworkInterfaceRow)
        
        Private columnIfaceID As Global.System.Data.DataColumn
        
        Private columnFilerID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnIPSpaceID As Global.System.Data.DataColumn
        
        Private columnIPAddress As Global.System.Data.DataColumn
        
        Private columnNetmask As Global.System.Data.DataColumn
        
        Private columnvifID As Global.System.Data.DataColumn
        
        Private columnPartnerAddress As Global.System.Data.DataColumn
        
        Private columnVLANTag As Global.System.Data.DataColumn
        
        Private columnInterfaceType As Global.System.Data.DataColumn
        
        Private columnexpController As Global.System.Data.DataColumn
        
        Private columnexpIPSpace As Global.System.Data.DataColumn
        
        Private columnexpVIFMember As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "NetworkInterface"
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
        Public ReadOnly Property IfaceIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIfaceID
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
        Public ReadOnly Property IPSpaceIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIPSpaceID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IPAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIPAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetmaskColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetmask
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vifIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvifID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PartnerAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPartnerAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VLANTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVLANTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InterfaceTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterfaceType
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
        Public ReadOnly Property expIPSpaceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpIPSpace
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expVIFMemberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpVIFMember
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As NetworkInterfaceRow
            Get
                Return CType(Me.Rows(index),NetworkInterfaceRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event NetworkInterfaceRowChanging As NetworkInterfaceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event NetworkInterfaceRowChanged As NetworkInterfaceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event NetworkInterfaceRowDeleting As NetworkInterfaceRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event NetworkInterfaceRowDeleted As NetworkInterfaceRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddNetworkInterfaceRow(ByVal row As NetworkInterfaceRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddNetworkInterfaceRow(ByVal parentFilerRowByFK_Filer_NetworkInterface As FilerRow, ByVal Name As String, ByVal parentIPSpaceRowByFK_IPSpace_NetworkInterface As IPSpaceRow, ByVal IPAddress As String, ByVal Netmask As String, ByVal parentVIFRowByVIF_NetworkInterface As VIFRow, ByVal PartnerAddress As String, ByVal VLANTag As Integer, ByVal InterfaceType As Integer, ByVal expController As String, ByVal expIPSpace As String, ByVal expVIFMember As String) As NetworkInterfaceRow
            Dim rowNetworkInterfaceRow As NetworkInterfaceRow = CType(Me.NewRow,NetworkInterfaceRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Name, Nothing, IPAddress, Netmask, Nothing, PartnerAddress, VLANTag, InterfaceType, expController, expIPSpace, expVIFMember}
            If (Not (parentFilerRowByFK_Filer_NetworkInterface) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_NetworkInterface(0)
            End If
            If (Not (parentIPSpaceRowByFK_IPSpace_NetworkInterface) Is Nothing) Then
                columnValuesArray(3) = parentIPSpaceRowByFK_IPSpace_NetworkInterface(0)
            End If
            If (Not (parentVIFRowByVIF_NetworkInterface) Is Nothing) Then
                columnValuesArray(6) = parentVIFRowByVIF_NetworkInterface(0)
            End If
            rowNetworkInterfaceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNetworkInterfaceRow)
            Return rowNetworkInterfaceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddNetworkInterfaceRow(ByVal parentFilerRowByFK_Filer_NetworkInterface As FilerRow, ByVal Name As String, ByVal parentIPSpaceRowByFK_IPSpace_NetworkInterface As IPSpaceRow, ByVal IPAddress As String, ByVal Netmask As String, ByVal parentVIFRowByVIF_NetworkInterface As VIFRow, ByVal PartnerAddress As String, ByVal VLANTag As Integer, ByVal InterfaceType As Integer) As NetworkInterfaceRow
            Dim rowNetworkInterfaceRow As NetworkInterfaceRow = CType(Me.NewRow,NetworkInterfaceRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Name, Nothing, IPAddress, Netmask, Nothing, PartnerAddress, VLANTag, InterfaceType, Nothing, Nothing, Nothing}
            If (Not (parentFilerRowByFK_Filer_NetworkInterface) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_NetworkInterface(0)
            End If
            If (Not (parentIPSpaceRowByFK_IPSpace_NetworkInterface) Is Nothing) Then
                columnValuesArray(3) = parentIPSpaceRowByFK_IPSpace_NetworkInterface(0)
            End If
            If (Not (parentVIFRowByVIF_NetworkInterface) Is Nothing) Then
                columnValuesArray(6) = parentVIFRowByVIF_NetworkInterface(0)
            End If
            rowNetworkInterfaceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNetworkInterfaceRow)
            Return rowNetworkInterfaceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByIfaceID(ByVal IfaceID As Integer) As NetworkInterfaceRow
            Return CType(Me.Rows.Find(New Object() {IfaceID}),NetworkInterfaceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NetworkInterfaceDataTable = CType(MyBase.Clone,NetworkInterfaceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NetworkInterfaceDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIfaceID = MyBase.Columns("IfaceID")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnIPSpaceID = MyBase.Columns("IPSpaceID")
            Me.columnIPAddress = MyBase.Columns("IPAddress")
            Me.columnNetmask = MyBase.Columns("Netmask")
            Me.columnvifID = MyBase.Columns("vifID")
            Me.columnPartnerAddress = MyBase.Columns("PartnerAddress")
            Me.columnVLANTag = MyBase.Columns("VLANTag")
            Me.columnInterfaceType = MyBase.Columns("InterfaceType")
            Me.columnexpController = MyBase.Columns("expController")
            Me.columnexpIPSpace = MyBase.Columns("expIPSpace")
            Me.columnexpVIFMember = MyBase.Columns("expVIFMember")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIfaceID = New Global.System.Data.DataColumn("IfaceID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIfaceID)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnIPSpaceID = New Global.System.Data.DataColumn("IPSpaceID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPSpaceID)
            Me.columnIPAddress = New Global.System.Data.DataColumn("IPAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPAddress)
            Me.columnNetmask = New Global.System.Data.DataColumn("Netmask", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetmask)
            Me.columnvifID = New Global.System.Data.DataColumn("vifID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvifID)
            Me.columnPartnerAddress = New Global.System.Data.DataColumn("PartnerAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPartnerAddress)
            Me.columnVLANTag = New Global.System.Data.DataColumn("VLANTag", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVLANTag)
            Me.columnInterfaceType = New Global.System.Data.DataColumn("InterfaceType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInterfaceType)
            Me.columnexpController = New Global.System.Data.DataColumn("expController", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpController)
            Me.columnexpIPSpace = New Global.System.Data.DataColumn("expIPSpace", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpIPSpace)
            Me.columnexpVIFMember = New Global.System.Data.DataColumn("expVIFMember", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpVIFMember)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIfaceID}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("NetworkInterfaceKey1", New Global.System.Data.DataColumn() {Me.columnFilerID, Me.columnName}, false))
            Me.columnIfaceID.AutoIncrement = true
            Me.columnIfaceID.AllowDBNull = false
            Me.columnIfaceID.Unique = true
            Me.columnvifID.DefaultValue = CType(-1,Integer)
            Me.columnexpController.ReadOnly = true
            Me.columnexpIPSpace.ReadOnly = true
            Me.columnexpVIFMember.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewNetworkInterfaceRow() As NetworkInterfaceRow
            Return CType(Me.NewRow,NetworkInterfaceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NetworkInterfaceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NetworkInterfaceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expControllerColumn.Expression = "Parent(FK_Filer_NetworkInterface).Hostname"
            Me.expIPSpaceColumn.Expression = "Parent(FK_IPSpace_NetworkInterface).Name"
            Me.expVIFMemberColumn.Expression = "Parent(VIF_NetworkInterface).Name"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.NetworkInterfaceRowChangedEvent) Is Nothing) Then
                RaiseEvent NetworkInterfaceRowChanged(Me, New NetworkInterfaceRowChangeEvent(CType(e.Row,NetworkInterfaceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.NetworkInterfaceRowChangingEvent) Is Nothing) Then
                RaiseEvent NetworkInterfaceRowChanging(Me, New NetworkInterfaceRowChangeEvent(CType(e.Row,NetworkInterfaceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.NetworkInterfaceRowDeletedEvent) Is Nothing) Then
                RaiseEvent NetworkInterfaceRowDeleted(Me, New NetworkInterfaceRowChangeEvent(CType(e.Row,NetworkInterfaceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.NetworkInterfaceRowDeletingEvent) Is Nothing) Then
                RaiseEvent NetworkInterfaceRowDeleting(Me, New NetworkInterfaceRowChangeEvent(CType(e.Row,NetworkInterfaceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveNetworkInterfaceRow(ByVal row As NetworkInterfaceRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "NetworkInterfaceDataTable"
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
    Partial Public Class CIFSShareDataTable
        Inherits Global.System.Data.TypedTableBase(Of CIFSShareRow)
        
        Private columnCIFSShareID As Global.System.Data.DataColumn
        
        Private columnFilerID As Global.System.Data.DataColumn
        
        Private columnVolumeID As Global.System.Data.DataColumn
        
        Private columnQtreeID As Global.System.Data.DataColumn
        
        Private columnPath As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnAccessBasedEnumeration As Global.System.Data.DataColumn
        
        Private columnACLUserGroup As Global.System.Data.DataColumn
        
        Private columnACLRight As Global.System.Data.DataColumn
        
        Private columnexpController As Global.System.Data.DataColumn
        
        Private columnexpVolume As Global.System.Data.DataColumn
        
        Private columnexpQtree As Global.System.Data.DataColumn
        
        Private columnexpFullPath As Global.System.Data.DataColumn
        
        Private columnexpUNCPath As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "CIFSShare"
            Me.BeginInit
            Me.InitClass
            If (initExpressions = true) Then
                Me.InitExpressions
            End If
            Me.EndInit
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CIFSShareRowChanging As CIFSShareRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CIFSShareRowChanged As CIFSShareRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CIFSShareRowDeleting As CIFSShareRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CIFSShareRowDeleted As CIFSShareRowChangeEventHandler
        
    End Class
    
End Class
