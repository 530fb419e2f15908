Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RDS_QuestionaireDataTable
        Inherits Global.System.Data.TypedTableBase(Of RDS_QuestionaireRow)
        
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
            attribute2.FixedValue = "RDS_QuestionaireDataTable"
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
    Partial Public Class SnapVaultDataTable
        Inherits Global.System.Data.TypedTableBase(Of SnapVaultRow)
        
        Private columnSnapVaultID As Global.System.Data.DataColumn
        
        Private columnSrcFilerID As Global.System.Data.DataColumn
        
        Private columnSrcVolumeID As Global.System.Data.DataColumn
        
        Private columnSrcQtreeID As Global.System.Data.DataColumn
        
        Private columnDestFilerID As Global.System.Data.DataColumn
        
        Private columnDestVolumeID As Global.System.Data.DataColumn
        
        Private columnDestQtree As Global.System.Data.DataColumn
        
        Private columnChangeRate As Global.System.Data.DataColumn
        
        Private columnexpSrcPath As Global.System.Data.DataColumn
        
        Private columnexpDestPath As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "SnapVault"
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
        Public ReadOnly Property SnapVaultIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapVaultID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SrcFilerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSrcFilerID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SrcVolumeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSrcVolumeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SrcQtreeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSrcQtreeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DestFilerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDestFilerID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DestVolumeIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDestVolumeID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DestQtreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDestQtree
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ChangeRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChangeRate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expSrcPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpSrcPath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expDestPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpDestPath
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SnapVaultRow
            Get
                Return CType(Me.Rows(index),SnapVaultRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapVaultRowChanging As SnapVaultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapVaultRowChanged As SnapVaultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapVaultRowDeleting As SnapVaultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapVaultRowDeleted As SnapVaultRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSnapVaultRow(ByVal row As SnapVaultRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSnapVaultRow(ByVal parentFilerRowByFK_Filer_SnapVault As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapVault As FlexVolRow, ByVal parentQtreeRowByFK_Qtree_SnapVault As QtreeRow, ByVal parentFilerRowByFK_Filer_SnapVault1 As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapVault1 As FlexVolRow, ByVal DestQtree As String, ByVal ChangeRate As Double, ByVal expSrcPath As String, ByVal expDestPath As String) As SnapVaultRow
            Dim rowSnapVaultRow As SnapVaultRow = CType(Me.NewRow,SnapVaultRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DestQtree, ChangeRate, expSrcPath, expDestPath}
            If (Not (parentFilerRowByFK_Filer_SnapVault) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_SnapVault(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapVault) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_SnapVault(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_SnapVault) Is Nothing) Then
                columnValuesArray(3) = parentQtreeRowByFK_Qtree_SnapVault(0)
            End If
            If (Not (parentFilerRowByFK_Filer_SnapVault1) Is Nothing) Then
                columnValuesArray(4) = parentFilerRowByFK_Filer_SnapVault1(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapVault1) Is Nothing) Then
                columnValuesArray(5) = parentFlexVolRowByFK_FlexVol_SnapVault1(0)
            End If
            rowSnapVaultRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSnapVaultRow)
            Return rowSnapVaultRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSnapVaultRow(ByVal parentFilerRowByFK_Filer_SnapVault As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapVault As FlexVolRow, ByVal parentQtreeRowByFK_Qtree_SnapVault As QtreeRow, ByVal parentFilerRowByFK_Filer_SnapVault1 As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapVault1 As FlexVolRow, ByVal DestQtree As String, ByVal ChangeRate As Double) As SnapVaultRow
            Dim rowSnapVaultRow As SnapVaultRow = CType(Me.NewRow,SnapVaultRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DestQtree, ChangeRate, Nothing, Nothing}
            If (Not (parentFilerRowByFK_Filer_SnapVault) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_SnapVault(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapVault) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_SnapVault(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_SnapVault) Is Nothing) Then
                columnValuesArray(3) = parentQtreeRowByFK_Qtree_SnapVault(0)
            End If
            If (Not (parentFilerRowByFK_Filer_SnapVault1) Is Nothing) Then
                columnValuesArray(4) = parentFilerRowByFK_Filer_SnapVault1(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapVault1) Is Nothing) Then
                columnValuesArray(5) = parentFlexVolRowByFK_FlexVol_SnapVault1(0)
            End If
            rowSnapVaultRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSnapVaultRow)
            Return rowSnapVaultRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindBySnapVaultID(ByVal SnapVaultID As Integer) As SnapVaultRow
            Return CType(Me.Rows.Find(New Object() {SnapVaultID}),SnapVaultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SnapVaultDataTable = CType(MyBase.Clone,SnapVaultDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SnapVaultDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSnapVaultID = MyBase.Columns("SnapVaultID")
            Me.columnSrcFilerID = MyBase.Columns("SrcFilerID")
            Me.columnSrcVolumeID = MyBase.Columns("SrcVolumeID")
            Me.columnSrcQtreeID = MyBase.Columns("SrcQtreeID")
            Me.columnDestFilerID = MyBase.Columns("DestFilerID")
            Me.columnDestVolumeID = MyBase.Columns("DestVolumeID")
            Me.columnDestQtree = MyBase.Columns("DestQtree")
            Me.columnChangeRate = MyBase.Columns("ChangeRate")
            Me.columnexpSrcPath = MyBase.Columns("expSrcPath")
            Me.columnexpDestPath = MyBase.Columns("expDestPath")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSnapVaultID = New Global.System.Data.DataColumn("SnapVaultID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapVaultID)
            Me.columnSrcFilerID = New Global.System.Data.DataColumn("SrcFilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcFilerID)
            Me.columnSrcVolumeID = New Global.System.Data.DataColumn("SrcVolumeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcVolumeID)
            Me.columnSrcQtreeID = New Global.System.Data.DataColumn("SrcQtreeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcQtreeID)
            Me.columnDestFilerID = New Global.System.Data.DataColumn("DestFilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestFilerID)
            Me.columnDestVolumeID = New Global.System.Data.DataColumn("DestVolumeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestVolumeID)
            Me.columnDestQtree = New Global.System.Data.DataColumn("DestQtree", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestQtree)
            Me.columnChangeRate = New Global.System.Data.DataColumn("ChangeRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChangeRate)
            Me.columnexpSrcPath = New Global.System.Data.DataColumn("expSrcPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSrcPath)
            Me.columnexpDestPath = New Global.System.Data.DataColumn("expDestPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpDestPath)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSnapVaultID}, true))
            Me.columnSnapVaultID.AutoIncrement = true
            Me.columnSnapVaultID.AllowDBNull = false
            Me.columnSnapVaultID.Unique = true
            Me.columnexpSrcPath.ReadOnly = true
            Me.columnexpDestPath.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSnapVaultRow() As SnapVaultRow
            Return CType(Me.NewRow,SnapVaultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SnapVaultRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SnapVaultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expSrcPathColumn.Expression = "Parent(FK_Filer_SnapVault).Hostname + ':' + iif(srcqtreeid=-1,'/vol/' +Parent(FK_Fle"& _ 
                "xvol_SnapVault).Name+'/-' ,'/vol/' + Parent(FK_Flexvol_SnapVault).Name + '/'+Par"& _ 
                "ent(FK_Qtree_SnapVault).Name )"
            Me.expDestPathColumn.Expression = "Parent(FK_Filer_SnapVault1).Hostname + ':' + iif(destqtree='',Parent(FK_Flexvol_S"& _ 
                "napVault1).Name ,'/vol/' + Parent(FK_Flexvol_SnapVault1).Name + '/'+DestQtree )"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SnapVaultRowChangedEvent) Is Nothing) Then
                RaiseEvent SnapVaultRowChanged(Me, New SnapVaultRowChangeEvent(CType(e.Row,SnapVaultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SnapVaultRowChangingEvent) Is Nothing) Then
                RaiseEvent SnapVaultRowChanging(Me, New SnapVaultRowChangeEvent(CType(e.Row,SnapVaultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SnapVaultRowDeletedEvent) Is Nothing) Then
                RaiseEvent SnapVaultRowDeleted(Me, New SnapVaultRowChangeEvent(CType(e.Row,SnapVaultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SnapVaultRowDeletingEvent) Is Nothing) Then
                RaiseEvent SnapVaultRowDeleting(Me, New SnapVaultRowChangeEvent(CType(e.Row,SnapVaultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSnapVaultRow(ByVal row As SnapVaultRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
