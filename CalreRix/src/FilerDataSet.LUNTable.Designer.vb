Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LUNDataTable
        Inherits Global.System.Data.TypedTableBase(Of LUNRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property SnapDriveHostIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapDriveHostID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ReservedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReserved
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property SizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSize
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnit
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property BackupsToRetainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackupsToRetain
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ChangeRatePerBackupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChangeRatePerBackup
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property SnapForChangesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapForChanges
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property EffectiveSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEffectiveSize
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property MappedToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMappedTo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ResourceGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResourceGroup
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property MountPointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMountPoint
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ExistingObjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExistingObject
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property PresetValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresetValue
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property CalculatedSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculatedSize
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ExistingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExisting
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expControllerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpController
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expFullPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpFullPath
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expSizeMBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpSizeMB
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpSize
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property AllocatedPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAllocatedPct
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expFlexVolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpFlexVol
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property expQTreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpQTree
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LUNRow
            Get
                Return CType(Me.Rows(index), LUNRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Sub AddLUNRow(ByVal row As LUNRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Function AddLUNRow( _
                    ByVal Name As String, _
                    ByVal parentFilerRowByFK_Filer_LUN As FilerRow, _
                    ByVal parentFlexVolRowByFK_FlexVol_LUN As FlexVolRow, _
                    ByVal parentQtreeRowByFK_Qtree_LUN As QtreeRow, _
                    ByVal parentiGroupRowByiGroup_LUN As iGroupRow, _
                    ByVal parentHostRowByHost_LUN As HostRow, _
                    ByVal Reserved As Boolean, _
                    ByVal Size As Integer, _
                    ByVal Unit As String, _
                    ByVal BackupsToRetain As Short, _
                    ByVal ChangeRatePerBackup As Short, _
                    ByVal SnapForChanges As Double, _
                    ByVal EffectiveSize As Integer, _
                    ByVal ID As Integer, _
                    ByVal Type As String, _
                    ByVal Comment As String, _
                    ByVal MappedTo As String, _
                    ByVal ResourceGroup As String, _
                    ByVal MountPoint As String, _
                    ByVal ExistingObject As Boolean, _
                    ByVal PresetValue As String, _
                    ByVal CalculatedSize As Long, _
                    ByVal Existing As Boolean, _
                    ByVal expController As String, _
                    ByVal expFullPath As String, _
                    ByVal expSizeMB As Integer, _
                    ByVal expSize As String, _
                    ByVal AllocatedPct As String, _
                    ByVal expFlexVol As String, _
                    ByVal expQTree As String) As LUNRow
            Dim rowLUNRow As LUNRow = CType(Me.NewRow, LUNRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Nothing, Nothing, Nothing, Nothing, Nothing, Reserved, Size, Unit, BackupsToRetain, ChangeRatePerBackup, SnapForChanges, EffectiveSize, ID, Type, Comment, MappedTo, ResourceGroup, MountPoint, ExistingObject, PresetValue, CalculatedSize, Existing, expController, expFullPath, expSizeMB, expSize, AllocatedPct, expFlexVol, expQTree}
            If (Not (parentFilerRowByFK_Filer_LUN) Is Nothing) Then
                columnValuesArray(2) = parentFilerRowByFK_Filer_LUN(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_LUN) Is Nothing) Then
                columnValuesArray(3) = parentFlexVolRowByFK_FlexVol_LUN(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_LUN) Is Nothing) Then
                columnValuesArray(4) = parentQtreeRowByFK_Qtree_LUN(0)
            End If
            If (Not (parentiGroupRowByiGroup_LUN) Is Nothing) Then
                columnValuesArray(5) = parentiGroupRowByiGroup_LUN(0)
            End If
            If (Not (parentHostRowByHost_LUN) Is Nothing) Then
                columnValuesArray(6) = parentHostRowByHost_LUN(0)
            End If
            rowLUNRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLUNRow)
            Return rowLUNRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Function AddLUNRow( _
                    ByVal Name As String, _
                    ByVal parentFilerRowByFK_Filer_LUN As FilerRow, _
                    ByVal parentFlexVolRowByFK_FlexVol_LUN As FlexVolRow, _
                    ByVal parentQtreeRowByFK_Qtree_LUN As QtreeRow, _
                    ByVal parentiGroupRowByiGroup_LUN As iGroupRow, _
                    ByVal parentHostRowByHost_LUN As HostRow, _
                    ByVal Reserved As Boolean, _
                    ByVal Size As Integer, _
                    ByVal Unit As String, _
                    ByVal BackupsToRetain As Short, _
                    ByVal ChangeRatePerBackup As Short, _
                    ByVal SnapForChanges As Double, _
                    ByVal EffectiveSize As Integer, _
                    ByVal ID As Integer, _
                    ByVal Type As String, _
                    ByVal Comment As String, _
                    ByVal MappedTo As String, _
                    ByVal ResourceGroup As String, _
                    ByVal MountPoint As String, _
                    ByVal ExistingObject As Boolean, _
                    ByVal PresetValue As String, _
                    ByVal Existing As Boolean, _
                    ByVal AllocatedPct As String) As LUNRow
            Dim rowLUNRow As LUNRow = CType(Me.NewRow, LUNRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Nothing, Nothing, Nothing, Nothing, Nothing, Reserved, Size, Unit, BackupsToRetain, ChangeRatePerBackup, SnapForChanges, EffectiveSize, ID, Type, Comment, MappedTo, ResourceGroup, MountPoint, ExistingObject, PresetValue, Nothing, Existing, Nothing, Nothing, Nothing, Nothing, AllocatedPct, Nothing, Nothing}
            If (Not (parentFilerRowByFK_Filer_LUN) Is Nothing) Then
                columnValuesArray(2) = parentFilerRowByFK_Filer_LUN(0)
            End If
            If (Not (parentFlexVolRowByFK_FlexVol_LUN) Is Nothing) Then
                columnValuesArray(3) = parentFlexVolRowByFK_FlexVol_LUN(0)
            End If
            If (Not (parentQtreeRowByFK_Qtree_LUN) Is Nothing) Then
                columnValuesArray(4) = parentQtreeRowByFK_Qtree_LUN(0)
            End If
            If (Not (parentiGroupRowByiGroup_LUN) Is Nothing) Then
                columnValuesArray(5) = parentiGroupRowByiGroup_LUN(0)
            End If
            If (Not (parentHostRowByHost_LUN) Is Nothing) Then
                columnValuesArray(6) = parentHostRowByHost_LUN(0)
            End If
            rowLUNRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLUNRow)
            Return rowLUNRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function FindByLUNID(ByVal LUNID As Integer) As LUNRow
            Return CType(Me.Rows.Find(New Object() {LUNID}), LUNRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LUNDataTable = CType(MyBase.Clone, LUNDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LUNDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub InitVars()
            Me.columnLUNID = MyBase.Columns("LUNID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnVolumeID = MyBase.Columns("VolumeID")
            Me.columnQtreeID = MyBase.Columns("QtreeID")
            Me.columniGroupID = MyBase.Columns("iGroupID")
            Me.columnSnapDriveHostID = MyBase.Columns("SnapDriveHostID")
            Me.columnReserved = MyBase.Columns("Reserved")
            Me.columnSize = MyBase.Columns("Size")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnBackupsToRetain = MyBase.Columns("BackupsToRetain")
            Me.columnChangeRatePerBackup = MyBase.Columns("ChangeRatePerBackup")
            Me.columnSnapForChanges = MyBase.Columns("SnapForChanges")
            Me.columnEffectiveSize = MyBase.Columns("EffectiveSize")
            Me.columnID = MyBase.Columns("ID")
            Me.columnType = MyBase.Columns("Type")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnMappedTo = MyBase.Columns("MappedTo")
            Me.columnResourceGroup = MyBase.Columns("ResourceGroup")
            Me.columnMountPoint = MyBase.Columns("MountPoint")
            Me.columnExistingObject = MyBase.Columns("ExistingObject")
            Me.columnPresetValue = MyBase.Columns("PresetValue")
            Me.columnCalculatedSize = MyBase.Columns("CalculatedSize")
            Me.columnExisting = MyBase.Columns("Existing")
            Me.columnexpController = MyBase.Columns("expController")
            Me.columnexpFullPath = MyBase.Columns("expFullPath")
            Me.columnexpSizeMB = MyBase.Columns("expSizeMB")
            Me.columnexpSize = MyBase.Columns("expSize")
            Me.columnAllocatedPct = MyBase.Columns("AllocatedPct")
            Me.columnexpFlexVol = MyBase.Columns("expFlexVol")
            Me.columnexpQTree = MyBase.Columns("expQTree")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitClass()
            Me.columnLUNID = New Global.System.Data.DataColumn("LUNID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLUNID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnVolumeID = New Global.System.Data.DataColumn("VolumeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeID)
            Me.columnQtreeID = New Global.System.Data.DataColumn("QtreeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtreeID)
            Me.columniGroupID = New Global.System.Data.DataColumn("iGroupID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniGroupID)
            Me.columnSnapDriveHostID = New Global.System.Data.DataColumn("SnapDriveHostID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapDriveHostID)
            Me.columnReserved = New Global.System.Data.DataColumn("Reserved", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReserved)
            Me.columnSize = New Global.System.Data.DataColumn("Size", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSize)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnBackupsToRetain = New Global.System.Data.DataColumn("BackupsToRetain", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBackupsToRetain)
            Me.columnChangeRatePerBackup = New Global.System.Data.DataColumn("ChangeRatePerBackup", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChangeRatePerBackup)
            Me.columnSnapForChanges = New Global.System.Data.DataColumn("SnapForChanges", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapForChanges)
            Me.columnEffectiveSize = New Global.System.Data.DataColumn("EffectiveSize", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEffectiveSize)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnMappedTo = New Global.System.Data.DataColumn("MappedTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMappedTo)
            Me.columnResourceGroup = New Global.System.Data.DataColumn("ResourceGroup", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResourceGroup)
            Me.columnMountPoint = New Global.System.Data.DataColumn("MountPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMountPoint)
            Me.columnExistingObject = New Global.System.Data.DataColumn("ExistingObject", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExistingObject)
            Me.columnPresetValue = New Global.System.Data.DataColumn("PresetValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPresetValue)
            Me.columnCalculatedSize = New Global.System.Data.DataColumn("CalculatedSize", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalculatedSize)
            Me.columnExisting = New Global.System.Data.DataColumn("Existing", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExisting)
            Me.columnexpController = New Global.System.Data.DataColumn("expController", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpController)
            Me.columnexpFullPath = New Global.System.Data.DataColumn("expFullPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpFullPath)
            Me.columnexpSizeMB = New Global.System.Data.DataColumn("expSizeMB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSizeMB)
            Me.columnexpSize = New Global.System.Data.DataColumn("expSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSize)
            Me.columnAllocatedPct = New Global.System.Data.DataColumn("AllocatedPct", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllocatedPct)
            Me.columnexpFlexVol = New Global.System.Data.DataColumn("expFlexVol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpFlexVol)
            Me.columnexpQTree = New Global.System.Data.DataColumn("expQTree", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpQTree)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnLUNID}, True))
            Me.columnLUNID.AutoIncrement = True
            Me.columnLUNID.AllowDBNull = False
            Me.columnLUNID.Unique = True
            Me.columnQtreeID.DefaultValue = CType(-1, Integer)
            Me.columnReserved.DefaultValue = CType(True, Boolean)
            Me.columnSize.DefaultValue = CType(0, Integer)
            Me.columnUnit.DefaultValue = CType("GB", String)
            Me.columnBackupsToRetain.DefaultValue = CType(-1, Short)
            Me.columnChangeRatePerBackup.DefaultValue = CType(0, Short)
            Me.columnSnapForChanges.DefaultValue = CType(0, Double)
            Me.columnExistingObject.DefaultValue = CType(False, Boolean)
            Me.columnCalculatedSize.ReadOnly = True
            Me.columnexpController.ReadOnly = True
            Me.columnexpFullPath.ReadOnly = True
            Me.columnexpFullPath.DefaultValue = CType("", String)
            Me.columnexpSizeMB.ReadOnly = True
            Me.columnexpSize.ReadOnly = True
            Me.columnexpFlexVol.ReadOnly = True
            Me.columnexpQTree.ReadOnly = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function NewLUNRow() As LUNRow
            Return CType(Me.NewRow, LUNRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LUNRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LUNRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitExpressions()
            Me.CalculatedSizeColumn.Expression = "EffectiveSize * iif(Unit ='GB',1024*1024,iif(unit='MB',1024,1))"
            Me.expControllerColumn.Expression = "Parent(FK_Filer_LUN).hostname"
            Me.expFullPathColumn.Expression = "'/vol/' + Parent(FK_Flexvol_LUN).Name + iif(QtreeID < 0, '','/' + Parent(FK_Qtree" & _
                "_LUN).Name) + '/' + Name"
            Me.expSizeMBColumn.Expression = "iif(Unit = 'GB',Size * 1024,iif(Unit='KB',Size / 1024,iif(Unit = 'TB',Size * 1024 * 1024,Size)))" & _
                ""
            Me.expSizeColumn.Expression = "Size + ' ' + Unit"
            Me.expFlexVolColumn.Expression = "Parent(FK_FlexVol_LUN).Name"
            Me.expQTreeColumn.Expression = "Parent(FK_Qtree_LUN).Name"
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LUNRowChangedEvent) Is Nothing) Then
                RaiseEvent LUNRowChanged(Me, New LUNRowChangeEvent(CType(e.Row, LUNRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LUNRowChangingEvent) Is Nothing) Then
                RaiseEvent LUNRowChanging(Me, New LUNRowChangeEvent(CType(e.Row, LUNRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LUNRowDeletedEvent) Is Nothing) Then
                RaiseEvent LUNRowDeleted(Me, New LUNRowChangeEvent(CType(e.Row, LUNRow), e.Action))
            End If
        End Sub

    End Class

End Class
