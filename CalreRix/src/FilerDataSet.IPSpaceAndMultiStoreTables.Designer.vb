Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IPSpaceDataTable
        Inherits Global.System.Data.TypedTableBase(Of IPSpaceRow)
        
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
            attribute2.FixedValue = "IPSpaceDataTable"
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
    Partial Public Class MultiStoreDataTable
        Inherits Global.System.Data.TypedTableBase(Of MultiStoreRow)
        
        Private columnvFilerID As Global.System.Data.DataColumn
        
        Private columnFilerID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnIPSpaceID As Global.System.Data.DataColumn
        
        Private columnIPAddress As Global.System.Data.DataColumn
        
        Private columnInterface As Global.System.Data.DataColumn
        
        Private columnRootStorageUnitID As Global.System.Data.DataColumn
        
        Private columnprotoCIFS As Global.System.Data.DataColumn
        
        Private columnprotoNFS As Global.System.Data.DataColumn
        
        Private columnprotoiSCSI As Global.System.Data.DataColumn
        
        Private columnprotoRSH As Global.System.Data.DataColumn
        
        Private columnprotoFTP As Global.System.Data.DataColumn
        
        Private columnprotoHTTP As Global.System.Data.DataColumn
        
        Private columnDRvFiler As Global.System.Data.DataColumn
        
        Private columnSourceVFilerID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MultiStore"
            Me.BeginInit
            Me.InitClass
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
        Public ReadOnly Property vFilerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvFilerID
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
        Public ReadOnly Property InterfaceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInterface
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RootStorageUnitIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRootStorageUnitID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoCIFSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoCIFS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoNFSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoNFS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoiSCSIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoiSCSI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoRSHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoRSH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoFTPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoFTP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property protoHTTPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprotoHTTP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DRvFilerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDRvFiler
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SourceVFilerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSourceVFilerID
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As MultiStoreRow
            Get
                Return CType(Me.Rows(index),MultiStoreRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MultiStoreRowChanging As MultiStoreRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MultiStoreRowChanged As MultiStoreRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MultiStoreRowDeleting As MultiStoreRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MultiStoreRowDeleted As MultiStoreRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMultiStoreRow(ByVal row As MultiStoreRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMultiStoreRow( _
                    ByVal parentFilerRowByFK_Filer_MultiStore As FilerRow,  _
                    ByVal Name As String,  _
                    ByVal parentIPSpaceRowByIPSpace_MultiStore As IPSpaceRow,  _
                    ByVal IPAddress As String,  _
                    ByVal _Interface As String,  _
                    ByVal parentFlexVolRowByFlexVol_MultiStore As FlexVolRow,  _
                    ByVal protoCIFS As Boolean,  _
                    ByVal protoNFS As Boolean,  _
                    ByVal protoiSCSI As Boolean,  _
                    ByVal protoRSH As Boolean,  _
                    ByVal protoFTP As Boolean,  _
                    ByVal protoHTTP As Boolean,  _
                    ByVal DRvFiler As Boolean,  _
                    ByVal parentMultiStoreRowByFK_MultiStore_MultiStore As MultiStoreRow) As MultiStoreRow
            Dim rowMultiStoreRow As MultiStoreRow = CType(Me.NewRow,MultiStoreRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Name, Nothing, IPAddress, _Interface, Nothing, protoCIFS, protoNFS, protoiSCSI, protoRSH, protoFTP, protoHTTP, DRvFiler, Nothing}
            If (Not (parentFilerRowByFK_Filer_MultiStore) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_MultiStore(0)
            End If
            If (Not (parentIPSpaceRowByIPSpace_MultiStore) Is Nothing) Then
                columnValuesArray(3) = parentIPSpaceRowByIPSpace_MultiStore(0)
            End If
            If (Not (parentFlexVolRowByFlexVol_MultiStore) Is Nothing) Then
                columnValuesArray(6) = parentFlexVolRowByFlexVol_MultiStore(0)
            End If
            If (Not (parentMultiStoreRowByFK_MultiStore_MultiStore) Is Nothing) Then
                columnValuesArray(14) = parentMultiStoreRowByFK_MultiStore_MultiStore(0)
            End If
            rowMultiStoreRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMultiStoreRow)
            Return rowMultiStoreRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByvFilerID(ByVal vFilerID As Integer) As MultiStoreRow
            Return CType(Me.Rows.Find(New Object() {vFilerID}),MultiStoreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MultiStoreDataTable = CType(MyBase.Clone,MultiStoreDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MultiStoreDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnvFilerID = MyBase.Columns("vFilerID")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnIPSpaceID = MyBase.Columns("IPSpaceID")
            Me.columnIPAddress = MyBase.Columns("IPAddress")
            Me.columnInterface = MyBase.Columns("Interface")
            Me.columnRootStorageUnitID = MyBase.Columns("RootStorageUnitID")
            Me.columnprotoCIFS = MyBase.Columns("protoCIFS")
            Me.columnprotoNFS = MyBase.Columns("protoNFS")
            Me.columnprotoiSCSI = MyBase.Columns("protoiSCSI")
            Me.columnprotoRSH = MyBase.Columns("protoRSH")
            Me.columnprotoFTP = MyBase.Columns("protoFTP")
            Me.columnprotoHTTP = MyBase.Columns("protoHTTP")
            Me.columnDRvFiler = MyBase.Columns("DRvFiler")
            Me.columnSourceVFilerID = MyBase.Columns("SourceVFilerID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnvFilerID = New Global.System.Data.DataColumn("vFilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvFilerID)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnIPSpaceID = New Global.System.Data.DataColumn("IPSpaceID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPSpaceID)
            Me.columnIPAddress = New Global.System.Data.DataColumn("IPAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPAddress)
            Me.columnInterface = New Global.System.Data.DataColumn("Interface", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnInterface.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "InterfaceColumn")
            Me.columnInterface.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnInterface")
            Me.columnInterface.ExtendedProperties.Add("Generator_UserColumnName", "Interface")
            MyBase.Columns.Add(Me.columnInterface)
            Me.columnRootStorageUnitID = New Global.System.Data.DataColumn("RootStorageUnitID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRootStorageUnitID)
            Me.columnprotoCIFS = New Global.System.Data.DataColumn("protoCIFS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoCIFS)
            Me.columnprotoNFS = New Global.System.Data.DataColumn("protoNFS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoNFS)
            Me.columnprotoiSCSI = New Global.System.Data.DataColumn("protoiSCSI", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoiSCSI)
            Me.columnprotoRSH = New Global.System.Data.DataColumn("protoRSH", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoRSH)
            Me.columnprotoFTP = New Global.System.Data.DataColumn("protoFTP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoFTP)
            Me.columnprotoHTTP = New Global.System.Data.DataColumn("protoHTTP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprotoHTTP)
            Me.columnDRvFiler = New Global.System.Data.DataColumn("DRvFiler", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDRvFiler)
            Me.columnSourceVFilerID = New Global.System.Data.DataColumn("SourceVFilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSourceVFilerID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnvFilerID}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("MultiStoreKey1", New Global.System.Data.DataColumn() {Me.columnFilerID, Me.columnName}, false))
            Me.columnvFilerID.AutoIncrement = true
            Me.columnvFilerID.AllowDBNull = false
            Me.columnvFilerID.Unique = true
            Me.columnIPSpaceID.DefaultValue = CType(-1,Integer)
            Me.columnRootStorageUnitID.DefaultValue = CType(-1,Integer)
            Me.columnprotoCIFS.DefaultValue = CType(true,Boolean)
            Me.columnprotoNFS.DefaultValue = CType(true,Boolean)
            Me.columnprotoiSCSI.DefaultValue = CType(true,Boolean)
            Me.columnprotoRSH.DefaultValue = CType(true,Boolean)
            Me.columnprotoFTP.DefaultValue = CType(true,Boolean)
            Me.columnprotoHTTP.DefaultValue = CType(true,Boolean)
            Me.columnDRvFiler.DefaultValue = CType(false,Boolean)
            Me.columnSourceVFilerID.DefaultValue = CType(-1,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMultiStoreRow() As MultiStoreRow
            Return CType(Me.NewRow,MultiStoreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MultiStoreRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MultiStoreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MultiStoreRowChangedEvent) Is Nothing) Then
                RaiseEvent MultiStoreRowChanged(Me, New MultiStoreRowChangeEvent(CType(e.Row,MultiStoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MultiStoreRowChangingEvent) Is Nothing) Then
                RaiseEvent MultiStoreRowChanging(Me, New MultiStoreRowChangeEvent(CType(e.Row,MultiStoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MultiStoreRowDeletedEvent) Is Nothing) Then
                RaiseEvent MultiStoreRowDeleted(Me, New MultiStoreRowChangeEvent(CType(e.Row,MultiStoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MultiStoreRowDeletingEvent) Is Nothing) Then
                RaiseEvent MultiStoreRowDeleting(Me, New MultiStoreRowChangeEvent(CType(e.Row,MultiStoreRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMultiStoreRow(ByVal row As MultiStoreRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
