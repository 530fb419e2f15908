Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableStorageSystem = CType(MyBase.Tables("StorageSystem"),StorageSystemDataTable)
        If (initTable = true) Then
            If (Not (Me.tableStorageSystem) Is Nothing) Then
                Me.tableStorageSystem.InitVars
            End If
        End If
        Me.tableFiler = CType(MyBase.Tables("Filer"),FilerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFiler) Is Nothing) Then
                Me.tableFiler.InitVars
            End If
        End If
        Me.tableIPSpace = CType(MyBase.Tables("IPSpace"),IPSpaceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIPSpace) Is Nothing) Then
                Me.tableIPSpace.InitVars
            End If
        End If
        Me.tableMultiStore = CType(MyBase.Tables("MultiStore"),MultiStoreDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMultiStore) Is Nothing) Then
                Me.tableMultiStore.InitVars
            End If
        End If
        Me.tableAggregate = CType(MyBase.Tables("Aggregate"),AggregateDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAggregate) Is Nothing) Then
                Me.tableAggregate.InitVars
            End If
        End If
        Me.tableFlexVol = CType(MyBase.Tables("FlexVol"),FlexVolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFlexVol) Is Nothing) Then
                Me.tableFlexVol.InitVars
            End If
        End If
        Me.tableiGroup = CType(MyBase.Tables("iGroup"),iGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableiGroup) Is Nothing) Then
                Me.tableiGroup.InitVars
            End If
        End If
        Me.tableFilerPort = CType(MyBase.Tables("FilerPort"),FilerPortDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFilerPort) Is Nothing) Then
                Me.tableFilerPort.InitVars
            End If
        End If
        Me.tableDiskAllocation = CType(MyBase.Tables("DiskAllocation"),DiskAllocationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDiskAllocation) Is Nothing) Then
                Me.tableDiskAllocation.InitVars
            End If
        End If
        Me.tableTradVol = CType(MyBase.Tables("TradVol"),TradVolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTradVol) Is Nothing) Then
                Me.tableTradVol.InitVars
            End If
        End If
        Me.tableQtree = CType(MyBase.Tables("Qtree"),QtreeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQtree) Is Nothing) Then
                Me.tableQtree.InitVars
            End If
        End If
        Me.tableVIF = CType(MyBase.Tables("VIF"),VIFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVIF) Is Nothing) Then
                Me.tableVIF.InitVars
            End If
        End If
        Me.tableNetworkInterface = CType(MyBase.Tables("NetworkInterface"),NetworkInterfaceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNetworkInterface) Is Nothing) Then
                Me.tableNetworkInterface.InitVars
            End If
        End If
        Me.tableCIFSShare = CType(MyBase.Tables("CIFSShare"),CIFSShareDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCIFSShare) Is Nothing) Then
                Me.tableCIFSShare.InitVars
            End If
        End If
        Me.tableNFSExport = CType(MyBase.Tables("NFSExport"),NFSExportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNFSExport) Is Nothing) Then
                Me.tableNFSExport.InitVars
            End If
        End If
        Me.tableSnapMirror = CType(MyBase.Tables("SnapMirror"),SnapMirrorDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSnapMirror) Is Nothing) Then
                Me.tableSnapMirror.InitVars
            End If
        End If
        Me.tableDiskLoop = CType(MyBase.Tables("DiskLoop"),DiskLoopDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDiskLoop) Is Nothing) Then
                Me.tableDiskLoop.InitVars
            End If
        End If
        Me.tableVolume = CType(MyBase.Tables("Volume"),VolumeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVolume) Is Nothing) Then
                Me.tableVolume.InitVars
            End If
        End If
        Me.tableShelfModule = CType(MyBase.Tables("ShelfModule"),ShelfModuleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShelfModule) Is Nothing) Then
                Me.tableShelfModule.InitVars
            End If
        End If
        Me.tableLUN = CType(MyBase.Tables("LUN"),LUNDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLUN) Is Nothing) Then
                Me.tableLUN.InitVars
            End If
        End If
        Me.tableHost = CType(MyBase.Tables("Host"),HostDataTable)
        If (initTable = true) Then
            If (Not (Me.tableHost) Is Nothing) Then
                Me.tableHost.InitVars
            End If
        End If
        Me.tableHBA = CType(MyBase.Tables("HBA"),HBADataTable)
        If (initTable = true) Then
            If (Not (Me.tableHBA) Is Nothing) Then
                Me.tableHBA.InitVars
            End If
        End If
        Me.tablePCICards = CType(MyBase.Tables("PCICards"),PCICardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePCICards) Is Nothing) Then
                Me.tablePCICards.InitVars
            End If
        End If
        Me.tableRaidGroup = CType(MyBase.Tables("RaidGroup"),RaidGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRaidGroup) Is Nothing) Then
                Me.tableRaidGroup.InitVars
            End If
        End If
        Me.tableProject = CType(MyBase.Tables("Project"),ProjectDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProject) Is Nothing) Then
                Me.tableProject.InitVars
            End If
        End If
        Me.tableACL = CType(MyBase.Tables("ACL"),ACLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableACL) Is Nothing) Then
                Me.tableACL.InitVars
            End If
        End If
        Me.tableOptions = CType(MyBase.Tables("Options"),OptionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOptions) Is Nothing) Then
                Me.tableOptions.InitVars
            End If
        End If
        Me.tableiGroupMember = CType(MyBase.Tables("iGroupMember"),iGroupMemberDataTable)
        If (initTable = true) Then
            If (Not (Me.tableiGroupMember) Is Nothing) Then
                Me.tableiGroupMember.InitVars
            End If
        End If
        Me.tableFCSwitch = CType(MyBase.Tables("FCSwitch"),FCSwitchDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFCSwitch) Is Nothing) Then
                Me.tableFCSwitch.InitVars
            End If
        End If
        Me.tableFCSwitchModule = CType(MyBase.Tables("FCSwitchModule"),FCSwitchModuleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFCSwitchModule) Is Nothing) Then
                Me.tableFCSwitchModule.InitVars
            End If
        End If
        Me.tableFCSwitchPort = CType(MyBase.Tables("FCSwitchPort"),FCSwitchPortDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFCSwitchPort) Is Nothing) Then
                Me.tableFCSwitchPort.InitVars
            End If
        End If
        Me.tableZoneSet = CType(MyBase.Tables("ZoneSet"),ZoneSetDataTable)
        If (initTable = true) Then
            If (Not (Me.tableZoneSet) Is Nothing) Then
                Me.tableZoneSet.InitVars
            End If
        End If
        Me.tableZone = CType(MyBase.Tables("Zone"),ZoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableZone) Is Nothing) Then
                Me.tableZone.InitVars
            End If
        End If
        Me.tableZoneMember = CType(MyBase.Tables("ZoneMember"),ZoneMemberDataTable)
        If (initTable = true) Then
            If (Not (Me.tableZoneMember) Is Nothing) Then
                Me.tableZoneMember.InitVars
            End If
        End If
        Me.tableLicense = CType(MyBase.Tables("License"),LicenseDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLicense) Is Nothing) Then
                Me.tableLicense.InitVars
            End If
        End If
        Me.tableRDS_Questionaire = CType(MyBase.Tables("RDS_Questionaire"),RDS_QuestionaireDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRDS_Questionaire) Is Nothing) Then
                Me.tableRDS_Questionaire.InitVars
            End If
        End If
        Me.tableSnapVault = CType(MyBase.Tables("SnapVault"),SnapVaultDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSnapVault) Is Nothing) Then
                Me.tableSnapVault.InitVars
            End If
        End If
        Me.tableOSSV = CType(MyBase.Tables("OSSV"),OSSVDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOSSV) Is Nothing) Then
                Me.tableOSSV.InitVars
            End If
        End If
        Me.tableSnapVaultSnapSchedule = CType(MyBase.Tables("SnapVaultSnapSchedule"),SnapVaultSnapScheduleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSnapVaultSnapSchedule) Is Nothing) Then
                Me.tableSnapVaultSnapSchedule.InitVars
            End If
        End If
        Me.tableShelfStack = CType(MyBase.Tables("ShelfStack"),ShelfStackDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShelfStack) Is Nothing) Then
                Me.tableShelfStack.InitVars
            End If
        End If
        Me.tableDiskShelf = CType(MyBase.Tables("DiskShelf"),DiskShelfDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDiskShelf) Is Nothing) Then
                Me.tableDiskShelf.InitVars
            End If
        End If
        Me.tableFMCLusterSwitch = CType(MyBase.Tables("FMClusterSwitch"),FMCLusterSwitchDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFMCLusterSwitch) Is Nothing) Then
                Me.tableFMCLusterSwitch.InitVars
            End If
        End If
        Me.tableApplication = CType(MyBase.Tables("Application"),ApplicationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableApplication) Is Nothing) Then
                Me.tableApplication.InitVars
            End If
        End If
        Me.tableApplicationStorage = CType(MyBase.Tables("ApplicationStorage"),ApplicationStorageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableApplicationStorage) Is Nothing) Then
                Me.tableApplicationStorage.InitVars
            End If
        End If
        Me.tableVSeriesLUN = CType(MyBase.Tables("VSeriesLUN"),VSeriesLUNDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVSeriesLUN) Is Nothing) Then
                Me.tableVSeriesLUN.InitVars
            End If
        End If
        Me.tableRaidGroupDisks = CType(MyBase.Tables("RaidGroupDisks"),RaidGroupDisksDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRaidGroupDisks) Is Nothing) Then
                Me.tableRaidGroupDisks.InitVars
            End If
        End If
        Me.tableIGroupMappedLUN = CType(MyBase.Tables("iGroupMappedLUN"),IGroupMappedLUNDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIGroupMappedLUN) Is Nothing) Then
                Me.tableIGroupMappedLUN.InitVars
            End If
        End If
        Me.relationFK_StorageSystem_Filer = Me.Relations("FK_StorageSystem_Filer")
        Me.relationFK_Filer_IPSpace = Me.Relations("FK_Filer_IPSpace")
        Me.relationFK_Filer_MultiStore = Me.Relations("FK_Filer_MultiStore")
        Me.relationFK_Filer_Aggregate = Me.Relations("FK_Filer_Aggregate")
        Me.relationFK_Aggregate_FlexVol = Me.Relations("FK_Aggregate_FlexVol")
        Me.relationFK_Filer_FlexVol = Me.Relations("FK_Filer_FlexVol")
        Me.relationFK_Filer_iGroup = Me.Relations("FK_Filer_iGroup")
        Me.relationFK_Filer_FilerPort = Me.Relations("FK_Filer_FilerPort")
        Me.relationFK_Filer_DiskAllocation = Me.Relations("FK_Filer_DiskAllocation")
        Me.relationFK_Filer_TradVol = Me.Relations("FK_Filer_TradVol")
        Me.relationFK_Filer_Qtree = Me.Relations("FK_Filer_Qtree")
        Me.relationFK_FlexVol_Qtree = Me.Relations("FK_FlexVol_Qtree")
        Me.relationFK_Filer_VIF = Me.Relations("FK_Filer_VIF")
        Me.relationFK_IPSpace_NetworkInterface = Me.Relations("FK_IPSpace_NetworkInterface")
        Me.relationFK_Filer_NetworkInterface = Me.Relations("FK_Filer_NetworkInterface")
        Me.relationFK_FlexVol_CIFSShare = Me.Relations("FK_FlexVol_CIFSShare")
        Me.relationFK_Filer_CIFSShare = Me.Relations("FK_Filer_CIFSShare")
        Me.relationFlexVol_NFSExport = Me.Relations("FlexVol_NFSExport")
        Me.relationFK_Filer_NFSExport = Me.Relations("FK_Filer_NFSExport")
        Me.relationFK_FlexVol_SnapMirror1 = Me.Relations("FK_FlexVol_SnapMirror1")
        Me.relationFK_FlexVol_SnapMirror = Me.Relations("FK_FlexVol_SnapMirror")
        Me.relationFK_Filer_SnapMirror1 = Me.Relations("FK_Filer_SnapMirror1")
        Me.relationFK_Filer_SnapMirror = Me.Relations("FK_Filer_SnapMirror")
        Me.relationFK_Filer_Volume = Me.Relations("FK_Filer_Volume")
        Me.relationFK_Filer_ShelfModule = Me.Relations("FK_Filer_ShelfModule")
        Me.relationFK_FilerPort_ShelfModule = Me.Relations("FK_FilerPort_ShelfModule")
        Me.relationFK_DiskShelf_ShelfModule = Me.Relations("FK_DiskShelf_ShelfModule")
        Me.relationFK_FlexVol_LUN = Me.Relations("FK_FlexVol_LUN")
        Me.relationFK_Filer_LUN = Me.Relations("FK_Filer_LUN")
        Me.relationFK_Host_HBA = Me.Relations("FK_Host_HBA")
        Me.relationFK_Filer_PCICards = Me.Relations("FK_Filer_PCICards")
        Me.relationFK_Aggregate_RaidGroup = Me.Relations("FK_Aggregate_RaidGroup")
        Me.relationFK_CIFSShare_ACL = Me.Relations("FK_CIFSShare_ACL")
        Me.relationFK_Filer_Options = Me.Relations("FK_Filer_Options")
        Me.relationFK_iGroup_iGroupMember = Me.Relations("FK_iGroup_iGroupMember")
        Me.relationFK_FCSwitch_FCSwitchModule = Me.Relations("FK_FCSwitch_FCSwitchModule")
        Me.relationFK_FCSwitch_FCSwitchPort = Me.Relations("FK_FCSwitch_FCSwitchPort")
        Me.relationFK_FCSwitch_ZoneSet = Me.Relations("FK_FCSwitch_ZoneSet")
        Me.relationFK_FCSwitch_Zone = Me.Relations("FK_FCSwitch_Zone")
        Me.relationFK_Zone_ZoneMember = Me.Relations("FK_Zone_ZoneMember")
        Me.relationFK_Filer_License = Me.Relations("FK_Filer_License")
        Me.relationFK_FlexVol_SnapVault = Me.Relations("FK_FlexVol_SnapVault")
        Me.relationFK_FlexVol_SnapVault1 = Me.Relations("FK_FlexVol_SnapVault1")
        Me.relationFK_Filer_SnapVault = Me.Relations("FK_Filer_SnapVault")
        Me.relationFK_Filer_SnapVault1 = Me.Relations("FK_Filer_SnapVault1")
        Me.relationFK_Host_OSSV = Me.Relations("FK_Host_OSSV")
        Me.relationFK_FlexVol_OSSV = Me.Relations("FK_FlexVol_OSSV")
        Me.relationFK_Filer_OSSV = Me.Relations("FK_Filer_OSSV")
        Me.relationFK_FlexVol_SnapVaultSnapSchedule = Me.Relations("FK_FlexVol_SnapVaultSnapSchedule")
        Me.relationFK_Filer_SnapVaultSnapSchedule = Me.Relations("FK_Filer_SnapVaultSnapSchedule")
        Me.relationStorageSystem_ShelfStack = Me.Relations("StorageSystem_ShelfStack")
        Me.relationFK_StorageSystem_FilerFMCSwitch = Me.Relations("FK_StorageSystem_FilerFMCSwitch")
        Me.relationFK_FCSwitch_FilerFMCSwitch = Me.Relations("FK_FCSwitch_FilerFMCSwitch")
        Me.relationFK_Filer_ApplicationStorage = Me.Relations("FK_Filer_ApplicationStorage")
        Me.relationFK_Application_ApplicationStorage = Me.Relations("FK_Application_ApplicationStorage")
        Me.relationFK_RaidGroup_RaidGroupDisks = Me.Relations("FK_RaidGroup_RaidGroupDisks")
        Me.relationFK_iGroup_iGroupMappedLUN = Me.Relations("FK_iGroup_iGroupMappedLUN")
        Me.relationFK_LUN_iGroupMappedLUN = Me.Relations("FK_LUN_iGroupMappedLUN")
        Me.relationHBA_iGroupMember = Me.Relations("HBA_iGroupMember")
        Me.relationFK_Qtree_SnapMirror = Me.Relations("FK_Qtree_SnapMirror")
        Me.relationMultiStore_FlexVol = Me.Relations("MultiStore_FlexVol")
        Me.relationFlexVol_MultiStore = Me.Relations("FlexVol_MultiStore")
        Me.relationIPSpace_VIF = Me.Relations("IPSpace_VIF")
        Me.relationQtree_NFSExport = Me.Relations("Qtree_NFSExport")
        Me.relationQtree_CIFSShare = Me.Relations("Qtree_CIFSShare")
        Me.relationFK_Qtree_LUN = Me.Relations("FK_Qtree_LUN")
        Me.relationFCSwitchModule_FCSwitchPort = Me.Relations("FCSwitchModule_FCSwitchPort")
        Me.relationFK_ZoneSet_Zone = Me.Relations("FK_ZoneSet_Zone")
        Me.relationVIF_NetworkInterface = Me.Relations("VIF_NetworkInterface")
        Me.relationStorageSystem_DiskShelf = Me.Relations("StorageSystem_DiskShelf")
        Me.relationShelfStack_DiskShelf = Me.Relations("ShelfStack_DiskShelf")
        Me.relationFK_Qtree_SnapVault = Me.Relations("FK_Qtree_SnapVault")
        Me.relationiGroup_LUN = Me.Relations("iGroup_LUN")
        Me.relationHost_LUN = Me.Relations("Host_LUN")
        Me.relationFK_MultiStore_MultiStore = Me.Relations("FK_MultiStore_MultiStore")
        Me.relationIPSpace_MultiStore = Me.Relations("IPSpace_MultiStore")
    End Sub
    
End Class
