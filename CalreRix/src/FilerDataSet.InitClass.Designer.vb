Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "FilerDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/FilerDataSet.xsd"
        Me.CaseSensitive = true
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableStorageSystem = New StorageSystemDataTable()
        MyBase.Tables.Add(Me.tableStorageSystem)
        Me.tableFiler = New FilerDataTable()
        MyBase.Tables.Add(Me.tableFiler)
        Me.tableIPSpace = New IPSpaceDataTable(false)
        MyBase.Tables.Add(Me.tableIPSpace)
        Me.tableMultiStore = New MultiStoreDataTable()
        MyBase.Tables.Add(Me.tableMultiStore)
        Me.tableAggregate = New AggregateDataTable(false)
        MyBase.Tables.Add(Me.tableAggregate)
        Me.tableFlexVol = New FlexVolDataTable(false)
        MyBase.Tables.Add(Me.tableFlexVol)
        Me.tableiGroup = New iGroupDataTable(false)
        MyBase.Tables.Add(Me.tableiGroup)
        Me.tableFilerPort = New FilerPortDataTable(false)
        MyBase.Tables.Add(Me.tableFilerPort)
        Me.tableDiskAllocation = New DiskAllocationDataTable(false)
        MyBase.Tables.Add(Me.tableDiskAllocation)
        Me.tableTradVol = New TradVolDataTable()
        MyBase.Tables.Add(Me.tableTradVol)
        Me.tableQtree = New QtreeDataTable(false)
        MyBase.Tables.Add(Me.tableQtree)
        Me.tableVIF = New VIFDataTable(false)
        MyBase.Tables.Add(Me.tableVIF)
        Me.tableNetworkInterface = New NetworkInterfaceDataTable(false)
        MyBase.Tables.Add(Me.tableNetworkInterface)
        Me.tableCIFSShare = New CIFSShareDataTable(false)
        MyBase.Tables.Add(Me.tableCIFSShare)
        Me.tableNFSExport = New NFSExportDataTable(false)
        MyBase.Tables.Add(Me.tableNFSExport)
        Me.tableSnapMirror = New SnapMirrorDataTable(false)
        MyBase.Tables.Add(Me.tableSnapMirror)
        Me.tableDiskLoop = New DiskLoopDataTable()
        MyBase.Tables.Add(Me.tableDiskLoop)
        Me.tableVolume = New VolumeDataTable()
        MyBase.Tables.Add(Me.tableVolume)
        Me.tableShelfModule = New ShelfModuleDataTable()
        MyBase.Tables.Add(Me.tableShelfModule)
        Me.tableLUN = New LUNDataTable(false)
        MyBase.Tables.Add(Me.tableLUN)
        Me.tableHost = New HostDataTable()
        MyBase.Tables.Add(Me.tableHost)
        Me.tableHBA = New HBADataTable(false)
        MyBase.Tables.Add(Me.tableHBA)
        Me.tablePCICards = New PCICardsDataTable()
        MyBase.Tables.Add(Me.tablePCICards)
        Me.tableRaidGroup = New RaidGroupDataTable()
        MyBase.Tables.Add(Me.tableRaidGroup)
        Me.tableProject = New ProjectDataTable()
        MyBase.Tables.Add(Me.tableProject)
        Me.tableACL = New ACLDataTable(false)
        MyBase.Tables.Add(Me.tableACL)
        Me.tableOptions = New OptionsDataTable()
        MyBase.Tables.Add(Me.tableOptions)
        Me.tableiGroupMember = New iGroupMemberDataTable(false)
        MyBase.Tables.Add(Me.tableiGroupMember)
        Me.tableFCSwitch = New FCSwitchDataTable(false)
        MyBase.Tables.Add(Me.tableFCSwitch)
        Me.tableFCSwitchModule = New FCSwitchModuleDataTable()
        MyBase.Tables.Add(Me.tableFCSwitchModule)
        Me.tableFCSwitchPort = New FCSwitchPortDataTable()
        MyBase.Tables.Add(Me.tableFCSwitchPort)
        Me.tableZoneSet = New ZoneSetDataTable()
        MyBase.Tables.Add(Me.tableZoneSet)
        Me.tableZone = New ZoneDataTable(false)
        MyBase.Tables.Add(Me.tableZone)
        Me.tableZoneMember = New ZoneMemberDataTable()
        MyBase.Tables.Add(Me.tableZoneMember)
        Me.tableLicense = New LicenseDataTable()
        MyBase.Tables.Add(Me.tableLicense)
        Me.tableRDS_Questionaire = New RDS_QuestionaireDataTable()
        MyBase.Tables.Add(Me.tableRDS_Questionaire)
        Me.tableSnapVault = New SnapVaultDataTable(false)
        MyBase.Tables.Add(Me.tableSnapVault)
        Me.tableOSSV = New OSSVDataTable(false)
        MyBase.Tables.Add(Me.tableOSSV)
        Me.tableSnapVaultSnapSchedule = New SnapVaultSnapScheduleDataTable(false)
        MyBase.Tables.Add(Me.tableSnapVaultSnapSchedule)
        Me.tableShelfStack = New ShelfStackDataTable()
        MyBase.Tables.Add(Me.tableShelfStack)
        Me.tableDiskShelf = New DiskShelfDataTable()
        MyBase.Tables.Add(Me.tableDiskShelf)
        Me.tableFMCLusterSwitch = New FMCLusterSwitchDataTable()
        MyBase.Tables.Add(Me.tableFMCLusterSwitch)
        Me.tableApplication = New ApplicationDataTable()
        MyBase.Tables.Add(Me.tableApplication)
        Me.tableApplicationStorage = New ApplicationStorageDataTable()
        MyBase.Tables.Add(Me.tableApplicationStorage)
        Me.tableVSeriesLUN = New VSeriesLUNDataTable()
        MyBase.Tables.Add(Me.tableVSeriesLUN)
        Me.tableRaidGroupDisks = New RaidGroupDisksDataTable()
        MyBase.Tables.Add(Me.tableRaidGroupDisks)
        Me.tableIGroupMappedLUN = New IGroupMappedLUNDataTable()
        MyBase.Tables.Add(Me.tableIGroupMappedLUN)
        Dim fkc As ForeignKeyConstraint
        fkc = New ForeignKeyConstraint("FK_StorageSystem_Filer", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableFiler.ClusterIDColumn})
        Me.tableFiler.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_IPSpace", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableIPSpace.FilerIDColumn})
        Me.tableIPSpace.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_MultiStore", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableMultiStore.FilerIDColumn})
        Me.tableMultiStore.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_Aggregate", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableAggregate.FilerIDColumn})
        Me.tableAggregate.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Aggregate_FlexVol", New DataColumn() {Me.tableAggregate.AggregateIDColumn}, New DataColumn() {Me.tableFlexVol.AggregateIDColumn})
        Me.tableFlexVol.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_FlexVol", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableFlexVol.FilerIDColumn})
        Me.tableFlexVol.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_iGroup", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableiGroup.FilerIDColumn})
        Me.tableiGroup.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_FilerPort", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableFilerPort.FilerIDColumn})
        Me.tableFilerPort.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_DiskAllocation", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableDiskAllocation.FilerIDColumn})
        Me.tableDiskAllocation.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_TradVol", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableTradVol.FilerIDColumn})
        Me.tableTradVol.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_Qtree", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableQtree.FilerIDColumn})
        Me.tableQtree.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_Qtree", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableQtree.VolumeIDColumn})
        Me.tableQtree.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_VIF", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableVIF.FilerIDColumn})
        Me.tableVIF.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_IPSpace_NetworkInterface", New DataColumn() {Me.tableIPSpace.IPSpaceIDColumn}, New DataColumn() {Me.tableNetworkInterface.IPSpaceIDColumn})
        Me.tableNetworkInterface.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_NetworkInterface", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableNetworkInterface.FilerIDColumn})
        Me.tableNetworkInterface.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_CIFSShare", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableCIFSShare.VolumeIDColumn})
        Me.tableCIFSShare.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_CIFSShare", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableCIFSShare.FilerIDColumn})
        Me.tableCIFSShare.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FlexVol_NFSExport", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableNFSExport.VolumeIDColumn})
        Me.tableNFSExport.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.Cascade
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_NFSExport", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableNFSExport.FilerIDColumn})
        Me.tableNFSExport.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_SnapMirror1", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapMirror.DestVolumeIDColumn})
        Me.tableSnapMirror.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_SnapMirror", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapMirror.SrcVolumeIDColumn})
        Me.tableSnapMirror.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_SnapMirror1", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapMirror.DestFilerIDColumn})
        Me.tableSnapMirror.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_SnapMirror", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapMirror.SrcFilerIDColumn})
        Me.tableSnapMirror.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_Volume", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableVolume.FilerIDColumn})
        Me.tableVolume.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_ShelfModule", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableShelfModule.FilerIDColumn})
        Me.tableShelfModule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FilerPort_ShelfModule", New DataColumn() {Me.tableFilerPort.PortIDColumn}, New DataColumn() {Me.tableShelfModule.PortIDColumn})
        Me.tableShelfModule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_DiskShelf_ShelfModule", New DataColumn() {Me.tableDiskShelf.DiskShelfIDColumn}, New DataColumn() {Me.tableShelfModule.DiskShelfIDColumn})
        Me.tableShelfModule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_LUN", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableLUN.VolumeIDColumn})
        Me.tableLUN.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_LUN", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableLUN.FilerIDColumn})
        Me.tableLUN.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Host_HBA", New DataColumn() {Me.tableHost.HostIDColumn}, New DataColumn() {Me.tableHBA.HostIDColumn})
        Me.tableHBA.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_PCICards", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tablePCICards.FilerIDColumn})
        Me.tablePCICards.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Aggregate_RaidGroup", New DataColumn() {Me.tableAggregate.AggregateIDColumn}, New DataColumn() {Me.tableRaidGroup.AggregateIDColumn})
        Me.tableRaidGroup.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_CIFSShare_ACL", New DataColumn() {Me.tableCIFSShare.CIFSShareIDColumn}, New DataColumn() {Me.tableACL.CIFSShareIDColumn})
        Me.tableACL.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_Options", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableOptions.FilerIDColumn})
        Me.tableOptions.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_iGroup_iGroupMember", New DataColumn() {Me.tableiGroup.iGroupIDColumn}, New DataColumn() {Me.tableiGroupMember.iGroupIDColumn})
        Me.tableiGroupMember.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FCSwitch_FCSwitchModule", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFCSwitchModule.SwitchIDColumn})
        Me.tableFCSwitchModule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FCSwitch_FCSwitchPort", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFCSwitchPort.SwitchIDColumn})
        Me.tableFCSwitchPort.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FCSwitch_ZoneSet", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableZoneSet.SwitchIDColumn})
        Me.tableZoneSet.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FCSwitch_Zone", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableZone.SwitchIDColumn})
        Me.tableZone.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Zone_ZoneMember", New DataColumn() {Me.tableZone.ZoneIDColumn}, New DataColumn() {Me.tableZoneMember.ZoneIDColumn})
        Me.tableZoneMember.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_License", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableLicense.FilerIDColumn})
        Me.tableLicense.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_SnapVault", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVault.SrcVolumeIDColumn})
        Me.tableSnapVault.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_SnapVault1", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVault.DestVolumeIDColumn})
        Me.tableSnapVault.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_SnapVault", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVault.SrcFilerIDColumn})
        Me.tableSnapVault.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_SnapVault1", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVault.DestFilerIDColumn})
        Me.tableSnapVault.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Host_OSSV", New DataColumn() {Me.tableHost.HostIDColumn}, New DataColumn() {Me.tableOSSV.SrcHostIDColumn})
        Me.tableOSSV.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_OSSV", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableOSSV.DestVolumeIDColumn})
        Me.tableOSSV.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_OSSV", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableOSSV.DestFilerIDColumn})
        Me.tableOSSV.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FlexVol_SnapVaultSnapSchedule", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVaultSnapSchedule.VolumeIDColumn})
        Me.tableSnapVaultSnapSchedule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_SnapVaultSnapSchedule", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVaultSnapSchedule.FilerIDColumn})
        Me.tableSnapVaultSnapSchedule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("StorageSystem_ShelfStack", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableShelfStack.ClusterIDColumn})
        Me.tableShelfStack.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_StorageSystem_FilerFMCSwitch", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableFMCLusterSwitch.ClusterIDColumn})
        Me.tableFMCLusterSwitch.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_FCSwitch_FilerFMCSwitch", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFMCLusterSwitch.SwitchIDColumn})
        Me.tableFMCLusterSwitch.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Filer_ApplicationStorage", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableApplicationStorage.FilerIDColumn})
        Me.tableApplicationStorage.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_Application_ApplicationStorage", New DataColumn() {Me.tableApplication.AppIDColumn}, New DataColumn() {Me.tableApplicationStorage.AppIDColumn})
        Me.tableApplicationStorage.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_RaidGroup_RaidGroupDisks", New DataColumn() {Me.tableRaidGroup.RAIDGroupIDColumn}, New DataColumn() {Me.tableRaidGroupDisks.RAIDGroupIDColumn})
        Me.tableRaidGroupDisks.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_iGroup_iGroupMappedLUN", New DataColumn() {Me.tableiGroup.iGroupIDColumn}, New DataColumn() {Me.tableIGroupMappedLUN.iGroupIDColumn})
        Me.tableIGroupMappedLUN.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New ForeignKeyConstraint("FK_LUN_iGroupMappedLUN", New DataColumn() {Me.tableLUN.LUNIDColumn}, New DataColumn() {Me.tableIGroupMappedLUN.LUNIDColumn})
        Me.tableIGroupMappedLUN.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        Me.relationFK_StorageSystem_Filer = New System.Data.DataRelation("FK_StorageSystem_Filer", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableFiler.ClusterIDColumn}, false)
        Me.Relations.Add(Me.relationFK_StorageSystem_Filer)
        Me.relationFK_Filer_IPSpace = New System.Data.DataRelation("FK_Filer_IPSpace", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableIPSpace.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_IPSpace)
        Me.relationFK_Filer_MultiStore = New System.Data.DataRelation("FK_Filer_MultiStore", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableMultiStore.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_MultiStore)
        Me.relationFK_Filer_Aggregate = New System.Data.DataRelation("FK_Filer_Aggregate", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableAggregate.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_Aggregate)
        Me.relationFK_Aggregate_FlexVol = New System.Data.DataRelation("FK_Aggregate_FlexVol", New DataColumn() {Me.tableAggregate.AggregateIDColumn}, New DataColumn() {Me.tableFlexVol.AggregateIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Aggregate_FlexVol)
        Me.relationFK_Filer_FlexVol = New System.Data.DataRelation("FK_Filer_FlexVol", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableFlexVol.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_FlexVol)
        Me.relationFK_Filer_iGroup = New System.Data.DataRelation("FK_Filer_iGroup", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableiGroup.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_iGroup)
        Me.relationFK_Filer_FilerPort = New System.Data.DataRelation("FK_Filer_FilerPort", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableFilerPort.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_FilerPort)
        Me.relationFK_Filer_DiskAllocation = New System.Data.DataRelation("FK_Filer_DiskAllocation", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableDiskAllocation.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_DiskAllocation)
        Me.relationFK_Filer_TradVol = New System.Data.DataRelation("FK_Filer_TradVol", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableTradVol.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_TradVol)
        Me.relationFK_Filer_Qtree = New System.Data.DataRelation("FK_Filer_Qtree", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableQtree.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_Qtree)
        Me.relationFK_FlexVol_Qtree = New System.Data.DataRelation("FK_FlexVol_Qtree", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableQtree.VolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_Qtree)
        Me.relationFK_Filer_VIF = New System.Data.DataRelation("FK_Filer_VIF", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableVIF.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_VIF)
        Me.relationFK_IPSpace_NetworkInterface = New System.Data.DataRelation("FK_IPSpace_NetworkInterface", New DataColumn() {Me.tableIPSpace.IPSpaceIDColumn}, New DataColumn() {Me.tableNetworkInterface.IPSpaceIDColumn}, false)
        Me.Relations.Add(Me.relationFK_IPSpace_NetworkInterface)
        Me.relationFK_Filer_NetworkInterface = New System.Data.DataRelation("FK_Filer_NetworkInterface", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableNetworkInterface.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_NetworkInterface)
        Me.relationFK_FlexVol_CIFSShare = New System.Data.DataRelation("FK_FlexVol_CIFSShare", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableCIFSShare.VolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_CIFSShare)
        Me.relationFK_Filer_CIFSShare = New System.Data.DataRelation("FK_Filer_CIFSShare", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableCIFSShare.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_CIFSShare)
        Me.relationFlexVol_NFSExport = New System.Data.DataRelation("FlexVol_NFSExport", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableNFSExport.VolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFlexVol_NFSExport)
        Me.relationFK_Filer_NFSExport = New System.Data.DataRelation("FK_Filer_NFSExport", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableNFSExport.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_NFSExport)
        Me.relationFK_FlexVol_SnapMirror1 = New System.Data.DataRelation("FK_FlexVol_SnapMirror1", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapMirror.DestVolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_SnapMirror1)
        Me.relationFK_FlexVol_SnapMirror = New System.Data.DataRelation("FK_FlexVol_SnapMirror", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapMirror.SrcVolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_SnapMirror)
        Me.relationFK_Filer_SnapMirror1 = New System.Data.DataRelation("FK_Filer_SnapMirror1", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapMirror.DestFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_SnapMirror1)
        Me.relationFK_Filer_SnapMirror = New System.Data.DataRelation("FK_Filer_SnapMirror", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapMirror.SrcFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_SnapMirror)
        Me.relationFK_Filer_Volume = New System.Data.DataRelation("FK_Filer_Volume", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableVolume.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_Volume)
        Me.relationFK_Filer_ShelfModule = New System.Data.DataRelation("FK_Filer_ShelfModule", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableShelfModule.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_ShelfModule)
        Me.relationFK_FilerPort_ShelfModule = New System.Data.DataRelation("FK_FilerPort_ShelfModule", New DataColumn() {Me.tableFilerPort.PortIDColumn}, New DataColumn() {Me.tableShelfModule.PortIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FilerPort_ShelfModule)
        Me.relationFK_DiskShelf_ShelfModule = New System.Data.DataRelation("FK_DiskShelf_ShelfModule", New DataColumn() {Me.tableDiskShelf.DiskShelfIDColumn}, New DataColumn() {Me.tableShelfModule.DiskShelfIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DiskShelf_ShelfModule)
        Me.relationFK_FlexVol_LUN = New System.Data.DataRelation("FK_FlexVol_LUN", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableLUN.VolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_LUN)
        Me.relationFK_Filer_LUN = New System.Data.DataRelation("FK_Filer_LUN", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableLUN.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_LUN)
        Me.relationFK_Host_HBA = New System.Data.DataRelation("FK_Host_HBA", New DataColumn() {Me.tableHost.HostIDColumn}, New DataColumn() {Me.tableHBA.HostIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Host_HBA)
        Me.relationFK_Filer_PCICards = New System.Data.DataRelation("FK_Filer_PCICards", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tablePCICards.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_PCICards)
        Me.relationFK_Aggregate_RaidGroup = New System.Data.DataRelation("FK_Aggregate_RaidGroup", New DataColumn() {Me.tableAggregate.AggregateIDColumn}, New DataColumn() {Me.tableRaidGroup.AggregateIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Aggregate_RaidGroup)
        Me.relationFK_CIFSShare_ACL = New System.Data.DataRelation("FK_CIFSShare_ACL", New DataColumn() {Me.tableCIFSShare.CIFSShareIDColumn}, New DataColumn() {Me.tableACL.CIFSShareIDColumn}, false)
        Me.Relations.Add(Me.relationFK_CIFSShare_ACL)
        Me.relationFK_Filer_Options = New System.Data.DataRelation("FK_Filer_Options", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableOptions.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_Options)
        Me.relationFK_iGroup_iGroupMember = New System.Data.DataRelation("FK_iGroup_iGroupMember", New DataColumn() {Me.tableiGroup.iGroupIDColumn}, New DataColumn() {Me.tableiGroupMember.iGroupIDColumn}, false)
        Me.Relations.Add(Me.relationFK_iGroup_iGroupMember)
        Me.relationFK_FCSwitch_FCSwitchModule = New System.Data.DataRelation("FK_FCSwitch_FCSwitchModule", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFCSwitchModule.SwitchIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FCSwitch_FCSwitchModule)
        Me.relationFK_FCSwitch_FCSwitchPort = New System.Data.DataRelation("FK_FCSwitch_FCSwitchPort", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFCSwitchPort.SwitchIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FCSwitch_FCSwitchPort)
        Me.relationFK_FCSwitch_ZoneSet = New System.Data.DataRelation("FK_FCSwitch_ZoneSet", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableZoneSet.SwitchIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FCSwitch_ZoneSet)
        Me.relationFK_FCSwitch_Zone = New System.Data.DataRelation("FK_FCSwitch_Zone", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableZone.SwitchIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FCSwitch_Zone)
        Me.relationFK_Zone_ZoneMember = New System.Data.DataRelation("FK_Zone_ZoneMember", New DataColumn() {Me.tableZone.ZoneIDColumn}, New DataColumn() {Me.tableZoneMember.ZoneIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Zone_ZoneMember)
        Me.relationFK_Filer_License = New System.Data.DataRelation("FK_Filer_License", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableLicense.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_License)
        Me.relationFK_FlexVol_SnapVault = New System.Data.DataRelation("FK_FlexVol_SnapVault", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVault.SrcVolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_SnapVault)
        Me.relationFK_FlexVol_SnapVault1 = New System.Data.DataRelation("FK_FlexVol_SnapVault1", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVault.DestVolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_SnapVault1)
        Me.relationFK_Filer_SnapVault = New System.Data.DataRelation("FK_Filer_SnapVault", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVault.SrcFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_SnapVault)
        Me.relationFK_Filer_SnapVault1 = New System.Data.DataRelation("FK_Filer_SnapVault1", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVault.DestFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_SnapVault1)
        Me.relationFK_Host_OSSV = New System.Data.DataRelation("FK_Host_OSSV", New DataColumn() {Me.tableHost.HostIDColumn}, New DataColumn() {Me.tableOSSV.SrcHostIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Host_OSSV)
        Me.relationFK_FlexVol_OSSV = New System.Data.DataRelation("FK_FlexVol_OSSV", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableOSSV.DestVolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_OSSV)
        Me.relationFK_Filer_OSSV = New System.Data.DataRelation("FK_Filer_OSSV", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableOSSV.DestFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_OSSV)
        Me.relationFK_FlexVol_SnapVaultSnapSchedule = New System.Data.DataRelation("FK_FlexVol_SnapVaultSnapSchedule", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableSnapVaultSnapSchedule.VolumeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FlexVol_SnapVaultSnapSchedule)
        Me.relationFK_Filer_SnapVaultSnapSchedule = New System.Data.DataRelation("FK_Filer_SnapVaultSnapSchedule", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableSnapVaultSnapSchedule.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_SnapVaultSnapSchedule)
        Me.relationStorageSystem_ShelfStack = New System.Data.DataRelation("StorageSystem_ShelfStack", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableShelfStack.ClusterIDColumn}, false)
        Me.Relations.Add(Me.relationStorageSystem_ShelfStack)
        Me.relationFK_StorageSystem_FilerFMCSwitch = New System.Data.DataRelation("FK_StorageSystem_FilerFMCSwitch", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableFMCLusterSwitch.ClusterIDColumn}, false)
        Me.Relations.Add(Me.relationFK_StorageSystem_FilerFMCSwitch)
        Me.relationFK_FCSwitch_FilerFMCSwitch = New System.Data.DataRelation("FK_FCSwitch_FilerFMCSwitch", New DataColumn() {Me.tableFCSwitch.SwitchIDColumn}, New DataColumn() {Me.tableFMCLusterSwitch.SwitchIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FCSwitch_FilerFMCSwitch)
        Me.relationFK_Filer_ApplicationStorage = New System.Data.DataRelation("FK_Filer_ApplicationStorage", New DataColumn() {Me.tableFiler.FilerIDColumn}, New DataColumn() {Me.tableApplicationStorage.FilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Filer_ApplicationStorage)
        Me.relationFK_Application_ApplicationStorage = New System.Data.DataRelation("FK_Application_ApplicationStorage", New DataColumn() {Me.tableApplication.AppIDColumn}, New DataColumn() {Me.tableApplicationStorage.AppIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Application_ApplicationStorage)
        Me.relationFK_RaidGroup_RaidGroupDisks = New System.Data.DataRelation("FK_RaidGroup_RaidGroupDisks", New DataColumn() {Me.tableRaidGroup.RAIDGroupIDColumn}, New DataColumn() {Me.tableRaidGroupDisks.RAIDGroupIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RaidGroup_RaidGroupDisks)
        Me.relationFK_iGroup_iGroupMappedLUN = New System.Data.DataRelation("FK_iGroup_iGroupMappedLUN", New DataColumn() {Me.tableiGroup.iGroupIDColumn}, New DataColumn() {Me.tableIGroupMappedLUN.iGroupIDColumn}, false)
        Me.Relations.Add(Me.relationFK_iGroup_iGroupMappedLUN)
        Me.relationFK_LUN_iGroupMappedLUN = New System.Data.DataRelation("FK_LUN_iGroupMappedLUN", New DataColumn() {Me.tableLUN.LUNIDColumn}, New DataColumn() {Me.tableIGroupMappedLUN.LUNIDColumn}, false)
        Me.Relations.Add(Me.relationFK_LUN_iGroupMappedLUN)
        Me.relationHBA_iGroupMember = New System.Data.DataRelation("HBA_iGroupMember", New DataColumn() {Me.tableHBA.HBA_IDColumn}, New DataColumn() {Me.tableiGroupMember.HBA_IDColumn}, false)
        Me.Relations.Add(Me.relationHBA_iGroupMember)
        Me.relationFK_Qtree_SnapMirror = New System.Data.DataRelation("FK_Qtree_SnapMirror", New DataColumn() {Me.tableQtree.QtreeIDColumn}, New DataColumn() {Me.tableSnapMirror.SrcQtreeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Qtree_SnapMirror)
        Me.relationMultiStore_FlexVol = New System.Data.DataRelation("MultiStore_FlexVol", New DataColumn() {Me.tableMultiStore.vFilerIDColumn}, New DataColumn() {Me.tableFlexVol.vFilerIDColumn}, false)
        Me.Relations.Add(Me.relationMultiStore_FlexVol)
        Me.relationFlexVol_MultiStore = New System.Data.DataRelation("FlexVol_MultiStore", New DataColumn() {Me.tableFlexVol.FlexVolIDColumn}, New DataColumn() {Me.tableMultiStore.RootStorageUnitIDColumn}, false)
        Me.Relations.Add(Me.relationFlexVol_MultiStore)
        Me.relationIPSpace_VIF = New System.Data.DataRelation("IPSpace_VIF", New DataColumn() {Me.tableIPSpace.IPSpaceIDColumn}, New DataColumn() {Me.tableVIF.IPSpaceIDColumn}, false)
        Me.Relations.Add(Me.relationIPSpace_VIF)
        Me.relationQtree_NFSExport = New System.Data.DataRelation("Qtree_NFSExport", New DataColumn() {Me.tableQtree.QtreeIDColumn}, New DataColumn() {Me.tableNFSExport.QtreeIDColumn}, false)
        Me.Relations.Add(Me.relationQtree_NFSExport)
        Me.relationQtree_CIFSShare = New System.Data.DataRelation("Qtree_CIFSShare", New DataColumn() {Me.tableQtree.QtreeIDColumn}, New DataColumn() {Me.tableCIFSShare.QtreeIDColumn}, false)
        Me.Relations.Add(Me.relationQtree_CIFSShare)
        Me.relationFK_Qtree_LUN = New System.Data.DataRelation("FK_Qtree_LUN", New DataColumn() {Me.tableQtree.QtreeIDColumn}, New DataColumn() {Me.tableLUN.QtreeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Qtree_LUN)
        Me.relationFCSwitchModule_FCSwitchPort = New System.Data.DataRelation("FCSwitchModule_FCSwitchPort", New DataColumn() {Me.tableFCSwitchModule.ModuleIDColumn}, New DataColumn() {Me.tableFCSwitchPort.ModuleIDColumn}, false)
        Me.Relations.Add(Me.relationFCSwitchModule_FCSwitchPort)
        Me.relationFK_ZoneSet_Zone = New System.Data.DataRelation("FK_ZoneSet_Zone", New DataColumn() {Me.tableZoneSet.ZoneSetIDColumn}, New DataColumn() {Me.tableZone.ZoneSetIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ZoneSet_Zone)
        Me.relationVIF_NetworkInterface = New System.Data.DataRelation("VIF_NetworkInterface", New DataColumn() {Me.tableVIF.VIF_IDColumn}, New DataColumn() {Me.tableNetworkInterface.vifIDColumn}, false)
        Me.Relations.Add(Me.relationVIF_NetworkInterface)
        Me.relationStorageSystem_DiskShelf = New System.Data.DataRelation("StorageSystem_DiskShelf", New DataColumn() {Me.tableStorageSystem.ClusterIDColumn}, New DataColumn() {Me.tableDiskShelf.ClusterIDColumn}, false)
        Me.Relations.Add(Me.relationStorageSystem_DiskShelf)
        Me.relationShelfStack_DiskShelf = New System.Data.DataRelation("ShelfStack_DiskShelf", New DataColumn() {Me.tableShelfStack.StackIDColumn}, New DataColumn() {Me.tableDiskShelf.StackIDColumn}, false)
        Me.Relations.Add(Me.relationShelfStack_DiskShelf)
        Me.relationFK_Qtree_SnapVault = New System.Data.DataRelation("FK_Qtree_SnapVault", New DataColumn() {Me.tableQtree.QtreeIDColumn}, New DataColumn() {Me.tableSnapVault.SrcQtreeIDColumn}, false)
        Me.Relations.Add(Me.relationFK_Qtree_SnapVault)
        Me.relationiGroup_LUN = New System.Data.DataRelation("iGroup_LUN", New DataColumn() {Me.tableiGroup.iGroupIDColumn}, New DataColumn() {Me.tableLUN.iGroupIDColumn}, false)
        Me.Relations.Add(Me.relationiGroup_LUN)
        Me.relationHost_LUN = New System.Data.DataRelation("Host_LUN", New DataColumn() {Me.tableHost.HostIDColumn}, New DataColumn() {Me.tableLUN.SnapDriveHostIDColumn}, false)
        Me.Relations.Add(Me.relationHost_LUN)
        Me.relationFK_MultiStore_MultiStore = New System.Data.DataRelation("FK_MultiStore_MultiStore", New DataColumn() {Me.tableMultiStore.vFilerIDColumn}, New DataColumn() {Me.tableMultiStore.SourceVFilerIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MultiStore_MultiStore)
        Me.relationIPSpace_MultiStore = New System.Data.DataRelation("IPSpace_MultiStore", New DataColumn() {Me.tableIPSpace.IPSpaceIDColumn}, New DataColumn() {Me.tableMultiStore.IPSpaceIDColumn}, false)
        Me.Relations.Add(Me.relationIPSpace_MultiStore)
    End Sub
    
End Class
