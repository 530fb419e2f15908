Partial Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IGroupMappedLUNDataTable
        Inherits Global.System.Data.TypedTableBase(Of IGroupMappedLUNRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddIGroupMappedLUNRow(ByVal parentLUNRowByFK_LUN_iGroupMappedLUN As LUNRow, ByVal parentiGroupRowByFK_iGroup_iGroupMappedLUN As iGroupRow, ByVal RefID As Short, ByVal MappedTo As String) As IGroupMappedLUNRow
            ' The row is created through NewRow, so NewRowFromBuilder makes it typed. It stays
            ' detached until Rows.Add at the end, which means a constraint failure leaves the
            ' table unchanged.
            Dim rowIGroupMappedLUNRow As IGroupMappedLUNRow = CType(Me.NewRow,IGroupMappedLUNRow)
            ' Slots follow the column order set in InitClass: LUNID, iGroupID, RefID, MappedTo.
            ' The two key slots start as Nothing and are filled from the parent rows below.
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, RefID, MappedTo}
            If (Not (parentLUNRowByFK_LUN_iGroupMappedLUN) Is Nothing) Then
                ' The LUN key comes from the parent's first column (index 0), not from a named
                ' column. For example, a LUNRow whose first column holds 5 gives LUNID 5. A
                ' Nothing parent leaves the slot unset, the column keeps its DBNull default, and
                ' the non-null rule on LUNID makes Rows.Add reject the row.
                columnValuesArray(0) = parentLUNRowByFK_LUN_iGroupMappedLUN(0)
            End If
            If (Not (parentiGroupRowByFK_iGroup_iGroupMappedLUN) Is Nothing) Then
                ' The same index-0 rule applies to the initiator group parent. A group row whose
                ' first column is 2 gives iGroupID 2, so the new row's key becomes (5, 2).
                columnValuesArray(1) = parentiGroupRowByFK_iGroup_iGroupMappedLUN(0)
            End If
            ' ItemArray assigns all four columns in one step. The array length must equal the
            ' column count (four), or the assignment throws.
            rowIGroupMappedLUNRow.ItemArray = columnValuesArray
            ' Adding enforces the primary key. A second call for LUN 5 and group 2 throws a
            ' ConstraintException, and the table still holds only the first mapping.
            Me.Rows.Add(rowIGroupMappedLUNRow)
            Return rowIGroupMappedLUNRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByLUNIDiGroupID(ByVal LUNID As Integer, ByVal iGroupID As Integer) As IGroupMappedLUNRow
            ' Rows.Find searches the primary key set in InitClass, and the array order must be
            ' LUNID then iGroupID. FindByLUNIDiGroupID(5, 2) returns that mapping, or Nothing if
            ' no row has that pair. Swapping the arguments looks up a different pair.
            Return CType(Me.Rows.Find(New Object() {LUNID, iGroupID}),IGroupMappedLUNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the schema into a new instance obtained from CreateInstance,
            ' but that instance's cached column fields are still empty. InitVars must run before
            ' the clone is used, or the typed accessors will see Nothing columns.
            Dim cln As IGroupMappedLUNDataTable = CType(MyBase.Clone,IGroupMappedLUNDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this during Clone and similar copies, so that the copy is an
            ' IGroupMappedLUNDataTable rather than a plain DataTable.
            Return New IGroupMappedLUNDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Columns are looked up by name, so these strings must match the names used in
            ' InitClass. A name that is not found leaves its field Nothing rather than raising an
            ' error here.
            Me.columnLUNID = MyBase.Columns("LUNID")
            Me.columniGroupID = MyBase.Columns("iGroupID")
            Me.columnRefID = MyBase.Columns("RefID")
            Me.columnMappedTo = MyBase.Columns("MappedTo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The order in which columns are added fixes their indexes, and both
            ' AddIGroupMappedLUNRow and FindByLUNIDiGroupID rely on it. Inserting a column before
            ' these would shift every positional value.
            Me.columnLUNID = New Global.System.Data.DataColumn("LUNID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLUNID)
            Me.columniGroupID = New Global.System.Data.DataColumn("iGroupID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniGroupID)
            Me.columnRefID = New Global.System.Data.DataColumn("RefID", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefID)
            Me.columnMappedTo = New Global.System.Data.DataColumn("MappedTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMappedTo)
            ' The final True makes this unique constraint the table's primary key. That is what
            ' Rows.Find uses, and it is why a duplicate LUNID and iGroupID pair is rejected on
            ' add.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("iGroupMappedLUNKey1", New Global.System.Data.DataColumn() {Me.columnLUNID, Me.columniGroupID}, true))
            ' Both key columns refuse DBNull, so every mapping must name a LUN and a group. RefID
            ' and MappedTo carry no such rule.
            Me.columnLUNID.AllowDBNull = false
            Me.columniGroupID.AllowDBNull = false
            ' These extended properties only record the names used for the typed row, event,
            ' handler and table members. The user table name keeps its lower-case spelling,
            ' iGroupMappedLUN, while the class names start with a capital I.
            Me.ExtendedProperties.Add("Generator_RowClassName", "IGroupMappedLUNRow")
            Me.ExtendedProperties.Add("Generator_RowEvArgName", "IGroupMappedLUNRowChangeEvent")
            Me.ExtendedProperties.Add("Generator_RowEvHandlerName", "IGroupMappedLUNRowChangeEventHandler")
            Me.ExtendedProperties.Add("Generator_TableClassName", "IGroupMappedLUNDataTable")
            Me.ExtendedProperties.Add("Generator_TablePropName", "IGroupMappedLUN")
            Me.ExtendedProperties.Add("Generator_TableVarName", "tableIGroupMappedLUN")
            Me.ExtendedProperties.Add("Generator_UserTableName", "iGroupMappedLUN")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewIGroupMappedLUNRow() As IGroupMappedLUNRow
            ' The returned row is detached and carries default values, DBNull for the keys. It
            ' must be filled and passed to Rows.Add before Find can see it.
            Return CType(Me.NewRow,IGroupMappedLUNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Overriding this makes every NewRow call produce an IGroupMappedLUNRow. Without it,
            ' the CType casts in AddIGroupMappedLUNRow and NewIGroupMappedLUNRow would fail.
            Return New IGroupMappedLUNRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the typed row class so the base table can create and handle arrays of rows
            ' of the right type.
            Return GetType(IGroupMappedLUNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so plain DataTable subscribers hear the change before
            ' the typed event fires. The typed event is raised only when the hidden event field
            ' shows at least one handler is attached.
            MyBase.OnRowChanged(e)
            If (Not (Me.IGroupMappedLUNRowChangedEvent) Is Nothing) Then
                RaiseEvent IGroupMappedLUNRowChanged(Me, New IGroupMappedLUNRowChangeEvent(CType(e.Row,IGroupMappedLUNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The changing notification fires before the proposed values are committed. Typed
            ' handlers receive the same row and action as the base event, cast to
            ' IGroupMappedLUNRow.
            MyBase.OnRowChanging(e)
            If (Not (Me.IGroupMappedLUNRowChangingEvent) Is Nothing) Then
                RaiseEvent IGroupMappedLUNRowChanging(Me, New IGroupMappedLUNRowChangeEvent(CType(e.Row,IGroupMappedLUNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The deleted notification fires after the row has been removed from the live rows.
            ' Handlers should not expect to read its current values.
            MyBase.OnRowDeleted(e)
            If (Not (Me.IGroupMappedLUNRowDeletedEvent) Is Nothing) Then
                RaiseEvent IGroupMappedLUNRowDeleted(Me, New IGroupMappedLUNRowChangeEvent(CType(e.Row,IGroupMappedLUNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The deleting notification fires while the row still holds its values, so this is the
            ' point at which handlers can inspect what is about to go.
            MyBase.OnRowDeleting(e)
            If (Not (Me.IGroupMappedLUNRowDeletingEvent) Is Nothing) Then
                RaiseEvent IGroupMappedLUNRowDeleting(Me, New IGroupMappedLUNRowChangeEvent(CType(e.Row,IGroupMappedLUNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveIGroupMappedLUNRow(ByVal row As IGroupMappedLUNRow)
            ' Rows.Remove takes the row out of the collection at once instead of marking it
            ' Deleted. No pending deletion remains for a later AcceptChanges or RejectChanges to
            ' act on.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Builds a complex type that describes this table by reference to the whole dataset
            ' schema. It then makes sure that schema is in xs exactly once: an identical copy
            ' already present is reused, otherwise the schema is added.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As FilerDataSet = New FilerDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard allows any number of elements from the XML Schema namespace, from
            ' zero up to Decimal.MaxValue, which acts as unbounded. Lax processing validates them
            ' only where a declaration is available.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires at least one element from the diffgram namespace, the
            ' format DataSet uses to carry row data and changes.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The namespace is read from a newly created FilerDataSet, so the fixed attribute
            ' always reflects the dataset's declared namespace, not any instance's runtime state.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "IGroupMappedLUNDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The full dataset schema is what gets compared against existing entries and, if none
            ' match, added to xs.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Comparison is needed only when xs already holds schemas for the same target
            ' namespace. Otherwise control goes straight to the Add below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is truncated for each candidate, so bytes from an earlier, longer
                        ' schema cannot carry into the next comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' The byte-by-byte comparison runs only when the serialized lengths match.
                        ' A candidate of any other length is skipped without being read.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams advance together, one byte per pass. For example, with
                            ' two 100-byte schemas that differ at byte 40, the loop stops with s1
                            ' at position 41, and that candidate is passed over.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' The matching schema is already in xs, so returning here keeps a
                                ' second copy from being added.
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every path, including the early
                    ' Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Control reaches this point when the namespace was absent or no existing schema
            ' matched byte for byte.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class StorageSystemRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table is cached once per row, so each property reads its column through the
        ''' typed accessors without re-casting Me.Table.
        ''' </summary>
        Private tableStorageSystem As StorageSystemDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The constructor is Friend, so rows are made only through a DataRowBuilder. The cast
            ' assumes the builder belongs to a StorageSystemDataTable.
            Me.tableStorageSystem = CType(Me.Table,StorageSystemDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClusterID() As Integer
            Get
                ' Unlike the other properties, ClusterID has no DBNull guard. A null value
                ' surfaces as a plain InvalidCastException from CType instead of a
                ' StrongTypingException.
                Return CType(Me(Me.tableStorageSystem.ClusterIDColumn),Integer)
            End Get
            Set
                ' Writes go through the DataRow indexer, which applies the column's type
                ' conversion and constraints, and raises the table's change events.
                Me(Me.tableStorageSystem.ClusterIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClusterName() As String
            Get
                Try 
                    ' Casting DBNull to String throws InvalidCastException, which is rethrown
                    ' below with the column name. Callers should test IsClusterNameNull before
                    ' reading.
                    Return CType(Me(Me.tableStorageSystem.ClusterNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClusterName' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.ClusterNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Clustered() As Boolean
            Get
                Try 
                    ' A null flag is not read as False. The getter throws, so IsClusteredNull has
                    ' to be checked before the value is used.
                    Return CType(Me(Me.tableStorageSystem.ClusteredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Clustered' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.ClusteredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrimaryFilerID() As Integer
            Get
                Try 
                    ' The primary and partner identifiers are separate nullable integers. Each one
                    ' must be checked with its own Is...Null method, because reading a null one
                    ' throws instead of returning 0.
                    Return CType(Me(Me.tableStorageSystem.PrimaryFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrimaryFilerID' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.PrimaryFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PartnerFilerID() As Integer
            Get
                Try 
                    ' The partner identifier has the same rule: DBNull becomes a
                    ' StrongTypingException naming PartnerFilerID.
                    Return CType(Me(Me.tableStorageSystem.PartnerFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PartnerFilerID' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.PartnerFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ONTAPVersion() As String
            Get
                Try 
                    ' The version string is kept as stored text. A DBNull value throws here rather
                    ' than coming back as Nothing or an empty string.
                    Return CType(Me(Me.tableStorageSystem.ONTAPVersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ONTAPVersion' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.ONTAPVersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Model() As String
            Get
                Try 
                    ' The model and the tooltip below follow the same pattern: the text is
                    ' returned as stored, and DBNull throws a StrongTypingException.
                    Return CType(Me(Me.tableStorageSystem.ModelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Model' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.ModelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ToolTip() As String
            Get
                Try 
                    Return CType(Me(Me.tableStorageSystem.ToolTipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ToolTip' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.ToolTipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FAS2000OnboardDiskType() As String
            Get
                ' This is the only getter in the row that does not throw on DBNull. It returns the
                ' literal "(Empty)" instead, so callers can separate a real stored "(Empty)" from
                ' a null only by calling IsFAS2000OnboardDiskTypeNull.
                If Me.IsFAS2000OnboardDiskTypeNull Then
                    Return "(Empty)"
                Else
                    Return CType(Me(Me.tableStorageSystem.FAS2000OnboardDiskTypeColumn),String)
                End If
            End Get
            Set
                ' Assigning "(Empty)" stores that text; it does not set the column to DBNull. Use
                ' SetFAS2000OnboardDiskTypeNull to clear the value.
                Me(Me.tableStorageSystem.FAS2000OnboardDiskTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FAS2000DiskCount() As String
            Get
                Try 
                    ' The disk count is held as a String. A numeric use has to parse it, and a
                    ' DBNull value throws here before any parsing is possible.
                    Return CType(Me(Me.tableStorageSystem.FAS2000DiskCountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FAS2000DiskCount' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.FAS2000DiskCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GaldaLorCabinet() As Boolean
            Get
                Try 
                    ' The cabinet flag and the two metro-cluster flags below all throw on DBNull
                    ' rather than defaulting to False.
                    Return CType(Me(Me.tableStorageSystem.GaldaLorCabinetColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GaldaLorCabinet' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.GaldaLorCabinetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FabricMetroCluster() As Boolean
            Get
                Try 
                    ' Throws a StrongTypingException when the fabric metro-cluster flag is DBNull;
                    ' test IsFabricMetroClusterNull first.
                    Return CType(Me(Me.tableStorageSystem.FabricMetroClusterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FabricMetroCluster' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.FabricMetroClusterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StrechMetroCluster() As Boolean
            Get
                Try 
                    ' The property and column keep the spelling Strech. Any lookup by column name
                    ' has to use that exact text.
                    Return CType(Me(Me.tableStorageSystem.StrechMetroClusterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StrechMetroCluster' in table 'StorageSystem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStorageSystem.StrechMetroClusterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsClusterNameNull() As Boolean
            ' IsNull tests the current version of the row for DBNull. It is the safe check to run
            ' before the throwing ClusterName getter.
            Return Me.IsNull(Me.tableStorageSystem.ClusterNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetClusterNameNull()
            ' Clearing stores Convert.DBNull. After this call the getter throws until a new string
            ' is assigned.
            Me(Me.tableStorageSystem.ClusterNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsClusteredNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.ClusteredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetClusteredNull()
            ' Sets the clustered flag to DBNull, after which reading Clustered throws rather than
            ' returning False.
            Me(Me.tableStorageSystem.ClusteredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrimaryFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.PrimaryFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrimaryFilerIDNull()
            ' Clears the primary identifier. The column must allow DBNull, or the indexer will
            ' reject the assignment.
            Me(Me.tableStorageSystem.PrimaryFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPartnerFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.PartnerFilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPartnerFilerIDNull()
            ' Clears the partner identifier in the same way, leaving the primary identifier
            ' untouched.
            Me(Me.tableStorageSystem.PartnerFilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsONTAPVersionNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.ONTAPVersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetONTAPVersionNull()
            ' The version becomes DBNull and ONTAPVersion throws until it is set again.
            Me(Me.tableStorageSystem.ONTAPVersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsModelNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.ModelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetModelNull()
            ' After this the Model getter throws; IsModelNull returns True.
            Me(Me.tableStorageSystem.ModelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsToolTipNull() As Boolean
            Return Me.IsNull(Me.tableStorageSystem.ToolTipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetToolTipNull()
            ' Clears the tooltip text. Readers must check IsToolTipNull before using the ToolTip
            ' getter.
            Me(Me.tableStorageSystem.ToolTipColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFAS2000OnboardDiskTypeNull() As Boolean
            ' This is the only reliable test for a missing onboard disk type, because the getter
            ' hides DBNull behind "(Empty)".
            Return Me.IsNull(Me.tableStorageSystem.FAS2000OnboardDiskTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFAS2000OnboardDiskTypeNull()
            ' After clearing, FAS2000OnboardDiskType returns "(Empty)" instead of throwing.
            Me(Me.tableStorageSystem.FAS2000OnboardDiskTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFAS2000DiskCountNull() As Boolean
            ' Check this before reading FAS2000DiskCount, whose getter throws on DBNull.
            Return Me.IsNull(Me.tableStorageSystem.FAS2000DiskCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFAS2000DiskCountNull()
            ' The count becomes DBNull rather than an empty string or "0".
            Me(Me.tableStorageSystem.FAS2000DiskCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGaldaLorCabinetNull() As Boolean
            ' True when the cabinet flag has no value. The GaldaLorCabinet getter would throw in
            ' that case.
            Return Me.IsNull(Me.tableStorageSystem.GaldaLorCabinetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGaldaLorCabinetNull()
            ' Clears the cabinet flag to DBNull instead of setting it to False.
            Me(Me.tableStorageSystem.GaldaLorCabinetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFabricMetroClusterNull() As Boolean
            ' Guards the fabric metro-cluster getter, which throws when this returns True.
            Return Me.IsNull(Me.tableStorageSystem.FabricMetroClusterColumn)
        End Function
        
    End Class
    
End Class
