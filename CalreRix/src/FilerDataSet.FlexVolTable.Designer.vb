Option Strict Off
Option Explicit On


Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FlexVolDataTable
        Inherits Global.System.Data.TypedTableBase(Of FlexVolRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddFlexVolRow(ByVal parentFilerRowByFK_Filer_FlexVol As FilerRow, ByVal VolumeID As String, ByVal Name As String, ByVal parentAggregateRowByFK_Aggregate_FlexVol As AggregateRow, ByVal Size As Long, ByVal Unit As String, ByVal SnapReserve As Double, ByVal AutoSize As Boolean, ByVal UsableSpace As ULong, ByVal VolumePreset As String, ByVal SecurityStyle As String, ByVal CIFSShare As String, ByVal parentMultiStoreRowByMultiStore_FlexVol As MultiStoreRow, ByVal SIS As Boolean, ByVal SIS_Schedule As String, ByVal SpaceAllocated As ULong, ByVal WeeklySnapshots As UShort, ByVal NightlySnapshots As UShort, ByVal HourlySnapshots As UShort, ByVal HourlySchedule As String, ByVal FractionalReserve As Double, ByVal SnapshotAutoDelete As Boolean, ByVal VolumeAutoGrow As Boolean, ByVal TryFirst As String, ByVal VolumeAutoGrowIncrement As String, ByVal VolumeAutoGrowIncrementUnit As String, ByVal VolumeAutoGrowMax As String, ByVal VolumeAutoGrowMaxUnit As String, ByVal RootVolume As Boolean, ByVal ExistingObject As Boolean, ByVal VSMDestination As Boolean, ByVal SizeOfContents As Long, ByVal expController As String, ByVal expAggregate As String, ByVal expSize As String, ByVal expUsableSize As String, ByVal expSnapReserve As Integer, ByVal NoATimeUpdate As Boolean, ByVal TargetFreeSpace As Short, ByVal DeleteOrder As String, ByVal Commitment As String, ByVal Trigger As String, ByVal Guarantee As String, ByVal NoSnap As Boolean, ByVal NoSnapDir As Boolean, ByVal CreateUcode As Boolean, ByVal ConvertUcode As Boolean, ByVal NVFail As Boolean, ByVal DeferDelete As String, ByVal Prefix As String, ByVal DestroyList As String) As FlexVolRow
            Dim rowFlexVolRow As FlexVolRow = CType(Me.NewRow,FlexVolRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, VolumeID, Name, Nothing, Size, Unit, SnapReserve, AutoSize, UsableSpace, VolumePreset, SecurityStyle, CIFSShare, Nothing, SIS, SIS_Schedule, SpaceAllocated, WeeklySnapshots, NightlySnapshots, HourlySnapshots, HourlySchedule, FractionalReserve, SnapshotAutoDelete, VolumeAutoGrow, TryFirst, VolumeAutoGrowIncrement, VolumeAutoGrowIncrementUnit, VolumeAutoGrowMax, VolumeAutoGrowMaxUnit, RootVolume, ExistingObject, VSMDestination, SizeOfContents, expController, expAggregate, expSize, expUsableSize, expSnapReserve, NoATimeUpdate, TargetFreeSpace, DeleteOrder, Commitment, Trigger, Guarantee, NoSnap, NoSnapDir, CreateUcode, ConvertUcode, NVFail, DeferDelete, Prefix, DestroyList}
            If (Not (parentFilerRowByFK_Filer_FlexVol) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_FlexVol(0)
            End If
            If (Not (parentAggregateRowByFK_Aggregate_FlexVol) Is Nothing) Then
                columnValuesArray(4) = parentAggregateRowByFK_Aggregate_FlexVol(0)
            End If
            If (Not (parentMultiStoreRowByMultiStore_FlexVol) Is Nothing) Then
                columnValuesArray(13) = parentMultiStoreRowByMultiStore_FlexVol(0)
            End If
            rowFlexVolRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFlexVolRow)
            Return rowFlexVolRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddFlexVolRow(ByVal parentFilerRowByFK_Filer_FlexVol As FilerRow, ByVal VolumeID As String, ByVal Name As String, ByVal parentAggregateRowByFK_Aggregate_FlexVol As AggregateRow, ByVal Size As Long, ByVal Unit As String, ByVal SnapReserve As Double, ByVal AutoSize As Boolean, ByVal UsableSpace As ULong, ByVal VolumePreset As String, ByVal SecurityStyle As String, ByVal CIFSShare As String, ByVal parentMultiStoreRowByMultiStore_FlexVol As MultiStoreRow, ByVal SIS As Boolean, ByVal SIS_Schedule As String, ByVal SpaceAllocated As ULong, ByVal WeeklySnapshots As UShort, ByVal NightlySnapshots As UShort, ByVal HourlySnapshots As UShort, ByVal HourlySchedule As String, ByVal FractionalReserve As Double, ByVal SnapshotAutoDelete As Boolean, ByVal VolumeAutoGrow As Boolean, ByVal TryFirst As String, ByVal VolumeAutoGrowIncrement As String, ByVal VolumeAutoGrowIncrementUnit As String, ByVal VolumeAutoGrowMax As String, ByVal VolumeAutoGrowMaxUnit As String, ByVal RootVolume As Boolean, ByVal ExistingObject As Boolean, ByVal VSMDestination As Boolean, ByVal SizeOfContents As Long, ByVal NoATimeUpdate As Boolean, ByVal TargetFreeSpace As Short, ByVal DeleteOrder As String, ByVal Commitment As String, ByVal Trigger As String, ByVal Guarantee As String, ByVal NoSnap As Boolean, ByVal NoSnapDir As Boolean, ByVal CreateUcode As Boolean, ByVal ConvertUcode As Boolean, ByVal NVFail As Boolean, ByVal DeferDelete As String, ByVal Prefix As String, ByVal DestroyList As String) As FlexVolRow
            Dim rowFlexVolRow As FlexVolRow = CType(Me.NewRow,FlexVolRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, VolumeID, Name, Nothing, Size, Unit, SnapReserve, AutoSize, UsableSpace, VolumePreset, SecurityStyle, CIFSShare, Nothing, SIS, SIS_Schedule, SpaceAllocated, WeeklySnapshots, NightlySnapshots, HourlySnapshots, HourlySchedule, FractionalReserve, SnapshotAutoDelete, VolumeAutoGrow, TryFirst, VolumeAutoGrowIncrement, VolumeAutoGrowIncrementUnit, VolumeAutoGrowMax, VolumeAutoGrowMaxUnit, RootVolume, ExistingObject, VSMDestination, SizeOfContents, Nothing, Nothing, Nothing, Nothing, Nothing, NoATimeUpdate, TargetFreeSpace, DeleteOrder, Commitment, Trigger, Guarantee, NoSnap, NoSnapDir, CreateUcode, ConvertUcode, NVFail, DeferDelete, Prefix, DestroyList}
            If (Not (parentFilerRowByFK_Filer_FlexVol) Is Nothing) Then
                columnValuesArray(1) = parentFilerRowByFK_Filer_FlexVol(0)
            End If
            If (Not (parentAggregateRowByFK_Aggregate_FlexVol) Is Nothing) Then
                columnValuesArray(4) = parentAggregateRowByFK_Aggregate_FlexVol(0)
            End If
            If (Not (parentMultiStoreRowByMultiStore_FlexVol) Is Nothing) Then
                columnValuesArray(13) = parentMultiStoreRowByMultiStore_FlexVol(0)
            End If
            rowFlexVolRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFlexVolRow)
            Return rowFlexVolRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByFlexVolID(ByVal FlexVolID As Integer) As FlexVolRow
            Return CType(Me.Rows.Find(New Object() {FlexVolID}),FlexVolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FlexVolDataTable = CType(MyBase.Clone,FlexVolDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FlexVolDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnFlexVolID = MyBase.Columns("FlexVolID")
            Me.columnFilerID = MyBase.Columns("FilerID")
            Me.columnVolumeID = MyBase.Columns("VolumeID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnAggregateID = MyBase.Columns("AggregateID")
            Me.columnSize = MyBase.Columns("Size")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnSnapReserve = MyBase.Columns("SnapReserve")
            Me.columnAutoSize = MyBase.Columns("AutoSize")
            Me.columnUsableSpace = MyBase.Columns("UsableSpace")
            Me.columnVolumePreset = MyBase.Columns("VolumePreset")
            Me.columnSecurityStyle = MyBase.Columns("SecurityStyle")
            Me.columnCIFSShare = MyBase.Columns("CIFSShare")
            Me.columnvFilerID = MyBase.Columns("vFilerID")
            Me.columnSIS = MyBase.Columns("SIS")
            Me.columnSIS_Schedule = MyBase.Columns("SIS_Schedule")
            Me.columnSpaceAllocated = MyBase.Columns("SpaceAllocated")
            Me.columnWeeklySnapshots = MyBase.Columns("WeeklySnapshots")
            Me.columnNightlySnapshots = MyBase.Columns("NightlySnapshots")
            Me.columnHourlySnapshots = MyBase.Columns("HourlySnapshots")
            Me.columnHourlySchedule = MyBase.Columns("HourlySchedule")
            Me.columnFractionalReserve = MyBase.Columns("FractionalReserve")
            Me.columnSnapshotAutoDelete = MyBase.Columns("SnapshotAutoDelete")
            Me.columnVolumeAutoGrow = MyBase.Columns("VolumeAutoGrow")
            Me.columnTryFirst = MyBase.Columns("TryFirst")
            Me.columnVolumeAutoGrowIncrement = MyBase.Columns("VolumeAutoGrowIncrement")
            Me.columnVolumeAutoGrowIncrementUnit = MyBase.Columns("VolumeAutoGrowIncrementUnit")
            Me.columnVolumeAutoGrowMax = MyBase.Columns("VolumeAutoGrowMax")
            Me.columnVolumeAutoGrowMaxUnit = MyBase.Columns("VolumeAutoGrowMaxUnit")
            Me.columnRootVolume = MyBase.Columns("RootVolume")
            Me.columnExistingObject = MyBase.Columns("ExistingObject")
            Me.columnVSMDestination = MyBase.Columns("VSMDestination")
            Me.columnSizeOfContents = MyBase.Columns("SizeOfContents")
            Me.columnexpController = MyBase.Columns("expController")
            Me.columnexpAggregate = MyBase.Columns("expAggregate")
            Me.columnexpSize = MyBase.Columns("expSize")
            Me.columnexpUsableSize = MyBase.Columns("expUsableSize")
            Me.columnexpSnapReserve = MyBase.Columns("expSnapReserve")
            Me.columnNoATimeUpdate = MyBase.Columns("NoATimeUpdate")
            Me.columnTargetFreeSpace = MyBase.Columns("TargetFreeSpace")
            Me.columnDeleteOrder = MyBase.Columns("DeleteOrder")
            Me.columnCommitment = MyBase.Columns("Commitment")
            Me.columnTrigger = MyBase.Columns("Trigger")
            Me.columnGuarantee = MyBase.Columns("Guarantee")
            Me.columnNoSnap = MyBase.Columns("NoSnap")
            Me.columnNoSnapDir = MyBase.Columns("NoSnapDir")
            Me.columnCreateUcode = MyBase.Columns("CreateUcode")
            Me.columnConvertUcode = MyBase.Columns("ConvertUcode")
            Me.columnNVFail = MyBase.Columns("NVFail")
            Me.columnDeferDelete = MyBase.Columns("DeferDelete")
            Me.columnPrefix = MyBase.Columns("Prefix")
            Me.columnDestroyList = MyBase.Columns("DestroyList")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnFlexVolID = New Global.System.Data.DataColumn("FlexVolID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlexVolID)
            Me.columnFilerID = New Global.System.Data.DataColumn("FilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilerID)
            Me.columnVolumeID = New Global.System.Data.DataColumn("VolumeID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnAggregateID = New Global.System.Data.DataColumn("AggregateID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAggregateID)
            Me.columnSize = New Global.System.Data.DataColumn("Size", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSize)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnSnapReserve = New Global.System.Data.DataColumn("SnapReserve", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapReserve)
            Me.columnAutoSize = New Global.System.Data.DataColumn("AutoSize", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoSize)
            Me.columnUsableSpace = New Global.System.Data.DataColumn("UsableSpace", GetType(ULong), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsableSpace)
            Me.columnVolumePreset = New Global.System.Data.DataColumn("VolumePreset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumePreset)
            Me.columnSecurityStyle = New Global.System.Data.DataColumn("SecurityStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecurityStyle)
            Me.columnCIFSShare = New Global.System.Data.DataColumn("CIFSShare", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIFSShare)
            Me.columnvFilerID = New Global.System.Data.DataColumn("vFilerID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvFilerID)
            Me.columnSIS = New Global.System.Data.DataColumn("SIS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIS)
            Me.columnSIS_Schedule = New Global.System.Data.DataColumn("SIS_Schedule", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIS_Schedule)
            Me.columnSpaceAllocated = New Global.System.Data.DataColumn("SpaceAllocated", GetType(ULong), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpaceAllocated)
            Me.columnWeeklySnapshots = New Global.System.Data.DataColumn("WeeklySnapshots", GetType(UShort), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeeklySnapshots)
            Me.columnNightlySnapshots = New Global.System.Data.DataColumn("NightlySnapshots", GetType(UShort), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNightlySnapshots)
            Me.columnHourlySnapshots = New Global.System.Data.DataColumn("HourlySnapshots", GetType(UShort), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHourlySnapshots)
            Me.columnHourlySchedule = New Global.System.Data.DataColumn("HourlySchedule", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHourlySchedule)
            Me.columnFractionalReserve = New Global.System.Data.DataColumn("FractionalReserve", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFractionalReserve)
            Me.columnSnapshotAutoDelete = New Global.System.Data.DataColumn("SnapshotAutoDelete", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnapshotAutoDelete)
            Me.columnVolumeAutoGrow = New Global.System.Data.DataColumn("VolumeAutoGrow", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeAutoGrow)
            Me.columnTryFirst = New Global.System.Data.DataColumn("TryFirst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTryFirst)
            Me.columnVolumeAutoGrowIncrement = New Global.System.Data.DataColumn("VolumeAutoGrowIncrement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeAutoGrowIncrement)
            Me.columnVolumeAutoGrowIncrementUnit = New Global.System.Data.DataColumn("VolumeAutoGrowIncrementUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeAutoGrowIncrementUnit)
            Me.columnVolumeAutoGrowMax = New Global.System.Data.DataColumn("VolumeAutoGrowMax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeAutoGrowMax)
            Me.columnVolumeAutoGrowMaxUnit = New Global.System.Data.DataColumn("VolumeAutoGrowMaxUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolumeAutoGrowMaxUnit)
            Me.columnRootVolume = New Global.System.Data.DataColumn("RootVolume", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRootVolume)
            Me.columnExistingObject = New Global.System.Data.DataColumn("ExistingObject", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExistingObject)
            Me.columnVSMDestination = New Global.System.Data.DataColumn("VSMDestination", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVSMDestination)
            Me.columnSizeOfContents = New Global.System.Data.DataColumn("SizeOfContents", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSizeOfContents)
            Me.columnexpController = New Global.System.Data.DataColumn("expController", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpController)
            Me.columnexpAggregate = New Global.System.Data.DataColumn("expAggregate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpAggregate)
            Me.columnexpSize = New Global.System.Data.DataColumn("expSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSize)
            Me.columnexpUsableSize = New Global.System.Data.DataColumn("expUsableSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpUsableSize)
            Me.columnexpSnapReserve = New Global.System.Data.DataColumn("expSnapReserve", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSnapReserve)
            Me.columnNoATimeUpdate = New Global.System.Data.DataColumn("NoATimeUpdate", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoATimeUpdate)
            Me.columnTargetFreeSpace = New Global.System.Data.DataColumn("TargetFreeSpace", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTargetFreeSpace)
            Me.columnDeleteOrder = New Global.System.Data.DataColumn("DeleteOrder", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeleteOrder)
            Me.columnCommitment = New Global.System.Data.DataColumn("Commitment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommitment)
            Me.columnTrigger = New Global.System.Data.DataColumn("Trigger", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrigger)
            Me.columnGuarantee = New Global.System.Data.DataColumn("Guarantee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGuarantee)
            Me.columnNoSnap = New Global.System.Data.DataColumn("NoSnap", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoSnap)
            Me.columnNoSnapDir = New Global.System.Data.DataColumn("NoSnapDir", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoSnapDir)
            Me.columnCreateUcode = New Global.System.Data.DataColumn("CreateUcode", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreateUcode)
            Me.columnConvertUcode = New Global.System.Data.DataColumn("ConvertUcode", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConvertUcode)
            Me.columnNVFail = New Global.System.Data.DataColumn("NVFail", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNVFail)
            Me.columnDeferDelete = New Global.System.Data.DataColumn("DeferDelete", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeferDelete)
            Me.columnPrefix = New Global.System.Data.DataColumn("Prefix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrefix)
            Me.columnDestroyList = New Global.System.Data.DataColumn("DestroyList", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestroyList)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFlexVolID}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("FlexVolKey1", New Global.System.Data.DataColumn() {Me.columnFilerID, Me.columnName}, false))
            Me.columnFlexVolID.AutoIncrement = true
            Me.columnFlexVolID.AllowDBNull = false
            Me.columnFlexVolID.Unique = true
            Me.columnName.AllowDBNull = false
            Me.columnSize.DefaultValue = CType(0,Long)
            Me.columnUnit.DefaultValue = "GB"
            Me.columnSnapReserve.DefaultValue = CType(0.2,Double)
            Me.columnAutoSize.DefaultValue = CType(true,Boolean)
            Me.columnVolumePreset.DefaultValue = "Manual"
            Me.columnSIS.DefaultValue = CType(false,Boolean)
            Me.columnWeeklySnapshots.DefaultValue = CType(0,UShort)
            Me.columnNightlySnapshots.DefaultValue = CType(2,UShort)
            Me.columnHourlySnapshots.DefaultValue = CType(6,UShort)
            Me.columnHourlySchedule.DefaultValue = "8,12,16,20"
            Me.columnFractionalReserve.DefaultValue = CType(100,Double)
            Me.columnSnapshotAutoDelete.DefaultValue = CType(false,Boolean)
            Me.columnVolumeAutoGrow.DefaultValue = CType(false,Boolean)
            Me.columnVolumeAutoGrowIncrementUnit.DefaultValue = "GB"
            Me.columnVolumeAutoGrowMaxUnit.DefaultValue = "GB"
            Me.columnRootVolume.DefaultValue = CType(false,Boolean)
            Me.columnExistingObject.DefaultValue = CType(false,Boolean)
            Me.columnVSMDestination.DefaultValue = CType(false,Boolean)
            Me.columnSizeOfContents.ReadOnly = true
            Me.columnSizeOfContents.DefaultValue = CType(0,Long)
            Me.columnexpController.ReadOnly = true
            Me.columnexpAggregate.ReadOnly = true
            Me.columnexpSize.ReadOnly = true
            Me.columnexpUsableSize.ReadOnly = true
            Me.columnexpSnapReserve.ReadOnly = true
            Me.columnexpSnapReserve.DefaultValue = CType(0,Integer)
            Me.columnNoATimeUpdate.DefaultValue = CType(false,Boolean)
            Me.columnTargetFreeSpace.DefaultValue = CType(20,Short)
            Me.columnGuarantee.DefaultValue = "volume"
            Me.columnNoSnap.DefaultValue = CType(false,Boolean)
            Me.columnNoSnapDir.DefaultValue = CType(false,Boolean)
            Me.columnCreateUcode.DefaultValue = CType(false,Boolean)
            Me.columnConvertUcode.DefaultValue = CType(false,Boolean)
            Me.columnNVFail.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewFlexVolRow() As FlexVolRow
            Return CType(Me.NewRow,FlexVolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FlexVolRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FlexVolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitExpressions()
            Me.expControllerColumn.Expression = "Parent(FK_Filer_Flexvol).Hostname"
            Me.expAggregateColumn.Expression = "Parent(FK_Aggregate_Flexvol).name"
            Me.expSizeColumn.Expression = "Size + ' ' + Unit"
            Me.expUsableSizeColumn.Expression = "Size * (1-SnapReserve) + ' ' + Unit"
            Me.expSnapReserveColumn.Expression = "SnapReserve*100"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FlexVolRowChangedEvent) Is Nothing) Then
                RaiseEvent FlexVolRowChanged(Me, New FlexVolRowChangeEvent(CType(e.Row,FlexVolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FlexVolRowChangingEvent) Is Nothing) Then
                RaiseEvent FlexVolRowChanging(Me, New FlexVolRowChangeEvent(CType(e.Row,FlexVolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FlexVolRowDeletedEvent) Is Nothing) Then
                RaiseEvent FlexVolRowDeleted(Me, New FlexVolRowChangeEvent(CType(e.Row,FlexVolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FlexVolRowDeletingEvent) Is Nothing) Then
                RaiseEvent FlexVolRowDeleting(Me, New FlexVolRowChangeEvent(CType(e.Row,FlexVolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveFlexVolRow(ByVal row As FlexVolRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
