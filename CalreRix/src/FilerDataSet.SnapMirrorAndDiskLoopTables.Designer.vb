Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SnapMirrorDataTable
        Inherits Global.System.Data.TypedTableBase(Of SnapMirrorRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As SnapMirrorRow
            Get
                Return CType(Me.Rows(index),SnapMirrorRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapMirrorRowChanging As SnapMirrorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapMirrorRowChanged As SnapMirrorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapMirrorRowDeleting As SnapMirrorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SnapMirrorRowDeleted As SnapMirrorRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSnapMirrorRow(ByVal row As SnapMirrorRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSnapMirrorRow(ByVal parentFilerRowByFK_Filer_SnapMirror As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapMirror As FlexVolRow, ByVal parentQtreeRowByFK_Qtree_SnapMirror As QtreeRow, ByVal parentFilerRowByFK_Filer_SnapMirror1 As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapMirror1 As FlexVolRow, ByVal DestQtree As String, ByVal Options As String, ByVal Throttle As Integer, ByVal Sync As Boolean, ByVal wsize As String, ByVal outstanding As String, ByVal SchedMinutes As String, ByVal SchedHours As String, ByVal SchedDOM As String, ByVal SchedDOW As String, ByVal expSrcPath As String, ByVal expDestPath As String, ByVal expSchedule As String) As SnapMirrorRow
            Dim rowSnapMirrorRow As SnapMirrorRow = CType(Me.NewRow,SnapMirrorRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DestQtree, Options, Throttle, Sync, wsize, outstanding, SchedMinutes, SchedHours, SchedDOM, SchedDOW, expSrcPath, expDestPath, expSchedule}
            If (Not (parentFilerRowByFK_Filer_SnapMirror) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_SnapMirror(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapMirror) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_SnapMirror(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_SnapMirror) Is Nothing) Then
                columnValuesArray(3) = parentQtreeRowByFK_Qtree_SnapMirror(0)
            End If
            If (Not (parentFilerRowByFK_Filer_SnapMirror1) Is Nothing) Then
                columnValuesArray(4) = parentFilerRowByFK_Filer_SnapMirror1(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapMirror1) Is Nothing) Then
                columnValuesArray(5) = parentFlexVolRowByFK_FlexVol_SnapMirror1(0)
            End If
            rowSnapMirrorRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSnapMirrorRow)
            Return rowSnapMirrorRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSnapMirrorRow(ByVal parentFilerRowByFK_Filer_SnapMirror As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapMirror As FlexVolRow, ByVal parentQtreeRowByFK_Qtree_SnapMirror As QtreeRow, ByVal parentFilerRowByFK_Filer_SnapMirror1 As FilerRow, ByVal parentFlexVolRowByFK_FlexVol_SnapMirror1 As FlexVolRow, ByVal DestQtree As String, ByVal Options As String, ByVal Throttle As Integer, ByVal Sync As Boolean, ByVal wsize As String, ByVal outstanding As String, ByVal SchedMinutes As String, ByVal SchedHours As String, ByVal SchedDOM As String, ByVal SchedDOW As String) As SnapMirrorRow
            Dim rowSnapMirrorRow As SnapMirrorRow = CType(Me.NewRow,SnapMirrorRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DestQtree, Options, Throttle, Sync, wsize, outstanding, SchedMinutes, SchedHours, SchedDOM, SchedDOW, Nothing, Nothing, Nothing}
            If (Not (parentFilerRowByFK_Filer_SnapMirror) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_SnapMirror(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapMirror) Is Nothing) Then
                columnValuesArray(2) = parentFlexVolRowByFK_FlexVol_SnapMirror(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_SnapMirror) Is Nothing) Then
                columnValuesArray(3) = parentQtreeRowByFK_Qtree_SnapMirror(0)
            End If
            If (Not (parentFilerRowByFK_Filer_SnapMirror1) Is Nothing) Then
                columnValuesArray(4) = parentFilerRowByFK_Filer_SnapMirror1(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_SnapMirror1) Is Nothing) Then
                columnValuesArray(5) = parentFlexVolRowByFK_FlexVol_SnapMirror1(0)
            End If
            rowSnapMirrorRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSnapMirrorRow)
            Return rowSnapMirrorRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindBySnapMirrorID(ByVal SnapMirrorID As Integer) As SnapMirrorRow
            Return CType(Me.Rows.Find(New Object() {SnapMirrorID}),SnapMirrorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SnapMirrorDataTable = CType(MyBase.Clone,SnapMirrorDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SnapMirrorDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSnapMirrorID = MyBase.Columns("SnapMirrorID")
            Me.columnSrcFilerID = MyBase.Columns("SrcFilerID")
            Me.columnSrcVolumeID = MyBase.Columns("SrcVolumeID")
            Me.columnSrcQtreeID = MyBase.Columns("SrcQtreeID")
            Me.columnDestFilerID = MyBase.Columns("DestFilerID")
            Me.columnDestVolumeID = MyBase.Columns("DestVolumeID")
            Me.columnDestQtree = MyBase.Columns("DestQtree")
            Me.columnOptions = MyBase.Columns("Options")
            Me.columnThrottle = MyBase.Columns("Throttle")
            Me.columnSync = MyBase.Columns("Sync")
            Me.columnwsize = MyBase.Columns("wsize")
            Me.columnoutstanding = MyBase.Columns("outstanding")
            Me.columnSchedMinutes = MyBase.Columns("SchedMinutes")
            Me.columnSchedHours = MyBase.Columns("SchedHours")
            Me.columnSchedDOM = MyBase.Columns("SchedDOM")
            Me.columnSchedDOW = MyBase.Columns("SchedDOW")
            Me.columnexpSrcPath = MyBase.Columns("expSrcPath")
            Me.columnexpDestPath = MyBase.Columns("expDestPath")
            Me.columnexpSchedule = MyBase.Columns("expSchedule")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSnapMirrorID = New Global.System.Data.DataColumn("SnapMirrorID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapMirrorID)
            Me.columnSrcFilerID = New Global.System.Data.DataColumn("SrcFilerID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcFilerID)
            Me.columnSrcVolumeID = New Global.System.Data.DataColumn("SrcVolumeID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcVolumeID)
            Me.columnSrcQtreeID = New Global.System.Data.DataColumn("SrcQtreeID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrcQtreeID)
            Me.columnDestFilerID = New Global.System.Data.DataColumn("DestFilerID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestFilerID)
            Me.columnDestVolumeID = New Global.System.Data.DataColumn("DestVolumeID", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestVolumeID)
            Me.columnDestQtree = New Global.System.Data.DataColumn("DestQtree", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestQtree)
            Me.columnOptions = New Global.System.Data.DataColumn("Options", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOptions)
            Me.columnThrottle = New Global.System.Data.DataColumn("Throttle", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrottle)
            Me.columnSync = New Global.System.Data.DataColumn("Sync", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSync)
            Me.columnwsize = New Global.System.Data.DataColumn("wsize", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwsize)
            Me.columnoutstanding = New Global.System.Data.DataColumn("outstanding", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoutstanding)
            Me.columnSchedMinutes = New Global.System.Data.DataColumn("SchedMinutes", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchedMinutes)
            Me.columnSchedHours = New Global.System.Data.DataColumn("SchedHours", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchedHours)
            Me.columnSchedDOM = New Global.System.Data.DataColumn("SchedDOM", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchedDOM)
            Me.columnSchedDOW = New Global.System.Data.DataColumn("SchedDOW", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchedDOW)
            Me.columnexpSrcPath = New Global.System.Data.DataColumn("expSrcPath", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSrcPath)
            Me.columnexpDestPath = New Global.System.Data.DataColumn("expDestPath", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpDestPath)
            Me.columnexpSchedule = New Global.System.Data.DataColumn("expSchedule", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSchedule)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSnapMirrorID}, true))
            Me.columnSnapMirrorID.AutoIncrement = true
            Me.columnSnapMirrorID.AllowDBNull = false
            Me.columnSnapMirrorID.Unique = true
            Me.columnSrcQtreeID.DefaultValue = CType(-1,Integer)
            Me.columnDestQtree.DefaultValue = CType("",String)
            Me.columnOptions.DefaultValue = CType("-",String)
            Me.columnThrottle.DefaultValue = CType(-1,Integer)
            Me.columnSync.DefaultValue = CType(false,Boolean)
            Me.columnwsize.DefaultValue = CType("",String)
            Me.columnoutstanding.DefaultValue = CType("",String)
            Me.columnSchedMinutes.DefaultValue = CType("-",String)
            Me.columnSchedHours.DefaultValue = CType("-",String)
            Me.columnSchedDOM.DefaultValue = CType("-",String)
            Me.columnSchedDOW.DefaultValue = CType("-",String)
            Me.columnexpSrcPath.ReadOnly = true
            Me.columnexpDestPath.ReadOnly = true
            Me.columnexpSchedule.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSnapMirrorRow() As SnapMirrorRow
            Return CType(Me.NewRow,SnapMirrorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SnapMirrorRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SnapMirrorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expSrcPathColumn.Expression = "Parent(FK_Filer_SnapMirror).Hostname + ':' + iif(srcqtreeid=-1,Parent(FK_Flexv"& _ 
                "ol_SnapMirror).Name ,'/vol/' + Parent(FK_Flexvol_SnapMirror).Name + '/'+iif(srcq"& _ 
                "treeid=-2,'-',Parent(FK_Qtree_SnapMirror).Name ))"
            Me.expDestPathColumn.Expression = "Parent(FK_Filer_SnapMirror1).Hostname + ':' + iif(destqtree='',Parent(FK_Flexv"& _ 
                "ol_SnapMirror1).Name ,'/vol/' + Parent(FK_Flexvol_SnapMirror1).Name + '/'+DestQt"& _ 
                "ree )"
            Me.expScheduleColumn.Expression = "iif(Sync=False,SchedMinutes + ' ' + SchedHours + ' ' + SchedDOM + ' ' + SchedD"& _ 
                "OW,'sync')"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SnapMirrorRowChangedEvent) Is Nothing) Then
                RaiseEvent SnapMirrorRowChanged(Me, New SnapMirrorRowChangeEvent(CType(e.Row,SnapMirrorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SnapMirrorRowChangingEvent) Is Nothing) Then
                RaiseEvent SnapMirrorRowChanging(Me, New SnapMirrorRowChangeEvent(CType(e.Row,SnapMirrorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SnapMirrorRowDeletedEvent) Is Nothing) Then
                RaiseEvent SnapMirrorRowDeleted(Me, New SnapMirrorRowChangeEvent(CType(e.Row,SnapMirrorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SnapMirrorRowDeletingEvent) Is Nothing) Then
                RaiseEvent SnapMirrorRowDeleting(Me, New SnapMirrorRowChangeEvent(CType(e.Row,SnapMirrorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSnapMirrorRow(ByVal row As SnapMirrorRow)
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
            attribute2.FixedValue = "SnapMirrorDataTable"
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
    Partial Public Class DiskLoopDataTable
        Inherits Global.System.Data.TypedTableBase(Of DiskLoopRow)
        
        Private columnLoopID As Global.System.Data.DataColumn
        
        Private columnFilerAID As Global.System.Data.DataColumn
        
        Private columnFilerAPortID As Global.System.Data.DataColumn
        
        Private columnFilerBID As Global.System.Data.DataColumn
        
        Private columnFilerBPortID As Global.System.Data.DataColumn
        
        Private columnFC_or_ATA As Global.System.Data.DataColumn
        
        Private columnOutAPortID As Global.System.Data.DataColumn
        
        Private columnOutBPortID As Global.System.Data.DataColumn
        
        Private columnShelfCount As Global.System.Data.DataColumn
        
        Private columnLoopDescription As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DiskLoop"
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
        Public ReadOnly Property LoopIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoopID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilerAIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilerAID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilerAPortIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilerAPortID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilerBIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilerBID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilerBPortIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilerBPortID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FC_or_ATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFC_or_ATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutAPortIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutAPortID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutBPortIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutBPortID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShelfCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShelfCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LoopDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoopDescription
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
        
    End Class
    
End Class
