'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("FilerDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableStorageSystem As StorageSystemDataTable
    
    Private tableFiler As FilerDataTable
    
    Private tableIPSpace As IPSpaceDataTable
    
    Private tableMultiStore As MultiStoreDataTable
    
    Private tableAggregate As AggregateDataTable
    
    Private tableFlexVol As FlexVolDataTable
    
    Private tableiGroup As iGroupDataTable
    
    Private tableFilerPort As FilerPortDataTable
    
    Private tableDiskAllocation As DiskAllocationDataTable
    
    Private tableTradVol As TradVolDataTable
    
    Private tableQtree As QtreeDataTable
    
    Private tableVIF As VIFDataTable
    
    Private tableNetworkInterface As NetworkInterfaceDataTable
    
    Private tableCIFSShare As CIFSShareDataTable
    
    Private tableNFSExport As NFSExportDataTable
    
    Private tableSnapMirror As SnapMirrorDataTable
    
    Private tableDiskLoop As DiskLoopDataTable
    
    Private tableVolume As VolumeDataTable
    
    Private tableShelfModule As ShelfModuleDataTable
    
    Private tableLUN As LUNDataTable
    
    Private tableHost As HostDataTable
    
    Private tableHBA As HBADataTable
    
    Private tablePCICards As PCICardsDataTable
    
    Private tableRaidGroup As RaidGroupDataTable
    
    Private tableProject As ProjectDataTable
    
    Private tableACL As ACLDataTable
    
    Private tableOptions As OptionsDataTable
    
    Private tableiGroupMember As iGroupMemberDataTable
    
    Private tableFCSwitch As FCSwitchDataTable
    
    Private tableFCSwitchModule As FCSwitchModuleDataTable
    
    Private tableFCSwitchPort As FCSwitchPortDataTable
    
    Private tableZoneSet As ZoneSetDataTable
    
    Private tableZone As ZoneDataTable
    
    Private tableZoneMember As ZoneMemberDataTable
    
    Private tableLicense As LicenseDataTable
    
    Private tableRDS_Questionaire As RDS_QuestionaireDataTable
    
    Private tableSnapVault As SnapVaultDataTable
    
    Private tableOSSV As OSSVDataTable
    
    Private tableSnapVaultSnapSchedule As SnapVaultSnapScheduleDataTable
    
    Private tableShelfStack As ShelfStackDataTable
    
    Private tableDiskShelf As DiskShelfDataTable
    
    Private tableFMCLusterSwitch As FMCLusterSwitchDataTable
    
    Private tableApplication As ApplicationDataTable
    
    Private tableApplicationStorage As ApplicationStorageDataTable
    
    Private tableVSeriesLUN As VSeriesLUNDataTable
    
    Private tableRaidGroupDisks As RaidGroupDisksDataTable
    
    Private tableIGroupMappedLUN As IGroupMappedLUNDataTable
    
    Private relationFK_StorageSystem_Filer As Global.System.Data.DataRelation
    
    Private relationFK_Filer_IPSpace As Global.System.Data.DataRelation
    
    Private relationFK_Filer_MultiStore As Global.System.Data.DataRelation
    
    Private relationFK_Filer_Aggregate As Global.System.Data.DataRelation
    
    Private relationFK_Aggregate_FlexVol As Global.System.Data.DataRelation
    
    Private relationFK_Filer_FlexVol As Global.System.Data.DataRelation
    
    Private relationFK_Filer_iGroup As Global.System.Data.DataRelation
    
    Private relationFK_Filer_FilerPort As Global.System.Data.DataRelation
    
    Private relationFK_Filer_DiskAllocation As Global.System.Data.DataRelation
    
    Private relationFK_Filer_TradVol As Global.System.Data.DataRelation
    
    Private relationFK_Filer_Qtree As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_Qtree As Global.System.Data.DataRelation
    
    Private relationFK_Filer_VIF As Global.System.Data.DataRelation
    
    Private relationFK_IPSpace_NetworkInterface As Global.System.Data.DataRelation
    
    Private relationFK_Filer_NetworkInterface As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_CIFSShare As Global.System.Data.DataRelation
    
    Private relationFK_Filer_CIFSShare As Global.System.Data.DataRelation
    
    Private relationFlexVol_NFSExport As Global.System.Data.DataRelation
    
    Private relationFK_Filer_NFSExport As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_SnapMirror1 As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_SnapMirror As Global.System.Data.DataRelation
    
    Private relationFK_Filer_SnapMirror1 As Global.System.Data.DataRelation
    
    Private relationFK_Filer_SnapMirror As Global.System.Data.DataRelation
    
    Private relationFK_Filer_Volume As Global.System.Data.DataRelation
    
    Private relationFK_Filer_ShelfModule As Global.System.Data.DataRelation
    
    Private relationFK_FilerPort_ShelfModule As Global.System.Data.DataRelation
    
    Private relationFK_DiskShelf_ShelfModule As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_LUN As Global.System.Data.DataRelation
    
    Private relationFK_Filer_LUN As Global.System.Data.DataRelation
    
    Private relationFK_Host_HBA As Global.System.Data.DataRelation
    
    Private relationFK_Filer_PCICards As Global.System.Data.DataRelation
    
    Private relationFK_Aggregate_RaidGroup As Global.System.Data.DataRelation
    
    Private relationFK_CIFSShare_ACL As Global.System.Data.DataRelation
    
    Private relationFK_Filer_Options As Global.System.Data.DataRelation
    
    Private relationFK_iGroup_iGroupMember As Global.System.Data.DataRelation
    
    Private relationFK_FCSwitch_FCSwitchModule As Global.System.Data.DataRelation
    
    Private relationFK_FCSwitch_FCSwitchPort As Global.System.Data.DataRelation
    
    Private relationFK_FCSwitch_ZoneSet As Global.System.Data.DataRelation
    
    Private relationFK_FCSwitch_Zone As Global.System.Data.DataRelation
    
    Private relationFK_Zone_ZoneMember As Global.System.Data.DataRelation
    
    Private relationFK_Filer_License As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_SnapVault As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_SnapVault1 As Global.System.Data.DataRelation
    
    Private relationFK_Filer_SnapVault As Global.System.Data.DataRelation
    
    Private relationFK_Filer_SnapVault1 As Global.System.Data.DataRelation
    
    Private relationFK_Host_OSSV As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_OSSV As Global.System.Data.DataRelation
    
    Private relationFK_Filer_OSSV As Global.System.Data.DataRelation
    
    Private relationFK_FlexVol_SnapVaultSnapSchedule As Global.System.Data.DataRelation
    
    Private relationFK_Filer_SnapVaultSnapSchedule As Global.System.Data.DataRelation
    
    Private relationStorageSystem_ShelfStack As Global.System.Data.DataRelation
    
    Private relationFK_StorageSystem_FilerFMCSwitch As Global.System.Data.DataRelation
    
    Private relationFK_FCSwitch_FilerFMCSwitch As Global.System.Data.DataRelation
    
    Private relationFK_Filer_ApplicationStorage As Global.System.Data.DataRelation
    
    Private relationFK_Application_ApplicationStorage As Global.System.Data.DataRelation
    
    Private relationFK_RaidGroup_RaidGroupDisks As Global.System.Data.DataRelation
    
    Private relationFK_iGroup_iGroupMappedLUN As Global.System.Data.DataRelation
    
    Private relationFK_LUN_iGroupMappedLUN As Global.System.Data.DataRelation
    
    Private relationHBA_iGroupMember As Global.System.Data.DataRelation
    
    Private relationFK_Qtree_SnapMirror As Global.System.Data.DataRelation
    
    Private relationMultiStore_FlexVol As Global.System.Data.DataRelation
    
    Private relationFlexVol_MultiStore As Global.System.Data.DataRelation
    
    Private relationIPSpace_VIF As Global.System.Data.DataRelation
    
    Private relationQtree_NFSExport As Global.System.Data.DataRelation
    
    Private relationQtree_CIFSShare As Global.System.Data.DataRelation
    
    Private relationFK_Qtree_LUN As Global.System.Data.DataRelation
    
    Private relationFCSwitchModule_FCSwitchPort As Global.System.Data.DataRelation
    
    Private relationFK_ZoneSet_Zone As Global.System.Data.DataRelation
    
    Private relationVIF_NetworkInterface As Global.System.Data.DataRelation
    
    Private relationStorageSystem_DiskShelf As Global.System.Data.DataRelation
    
    Private relationShelfStack_DiskShelf As Global.System.Data.DataRelation
    
    Private relationFK_Qtree_SnapVault As Global.System.Data.DataRelation
    
    Private relationiGroup_LUN As Global.System.Data.DataRelation
    
    Private relationHost_LUN As Global.System.Data.DataRelation
    
    Private relationFK_MultiStore_MultiStore As Global.System.Data.DataRelation
    
    Private relationIPSpace_MultiStore As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
        Me.InitExpressions
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.ExcludeSchema) Then
                Me.InitExpressions
            End If
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("StorageSystem")) Is Nothing) Then
                MyBase.Tables.Add(New StorageSystemDataTable(ds.Tables("StorageSystem")))
            End If
            If (Not (ds.Tables("Filer")) Is Nothing) Then
                MyBase.Tables.Add(New FilerDataTable(ds.Tables("Filer")))
            End If
            If (Not (ds.Tables("IPSpace")) Is Nothing) Then
                MyBase.Tables.Add(New IPSpaceDataTable(ds.Tables("IPSpace")))
            End If
            If (Not (ds.Tables("MultiStore")) Is Nothing) Then
                MyBase.Tables.Add(New MultiStoreDataTable(ds.Tables("MultiStore")))
            End If
            If (Not (ds.Tables("Aggregate")) Is Nothing) Then
                MyBase.Tables.Add(New AggregateDataTable(ds.Tables("Aggregate")))
            End If
            If (Not (ds.Tables("FlexVol")) Is Nothing) Then
                MyBase.Tables.Add(New FlexVolDataTable(ds.Tables("FlexVol")))
            End If
            If (Not (ds.Tables("iGroup")) Is Nothing) Then
                MyBase.Tables.Add(New iGroupDataTable(ds.Tables("iGroup")))
            End If
            If (Not (ds.Tables("FilerPort")) Is Nothing) Then
                MyBase.Tables.Add(New FilerPortDataTable(ds.Tables("FilerPort")))
            End If
            If (Not (ds.Tables("DiskAllocation")) Is Nothing) Then
                MyBase.Tables.Add(New DiskAllocationDataTable(ds.Tables("DiskAllocation")))
            End If
            If (Not (ds.Tables("TradVol")) Is Nothing) Then
                MyBase.Tables.Add(New TradVolDataTable(ds.Tables("TradVol")))
            End If
            If (Not (ds.Tables("Qtree")) Is Nothing) Then
                MyBase.Tables.Add(New QtreeDataTable(ds.Tables("Qtree")))
            End If
            If (Not (ds.Tables("VIF")) Is Nothing) Then
                MyBase.Tables.Add(New VIFDataTable(ds.Tables("VIF")))
            End If
            If (Not (ds.Tables("NetworkInterface")) Is Nothing) Then
                MyBase.Tables.Add(New NetworkInterfaceDataTable(ds.Tables("NetworkInterface")))
            End If
            If (Not (ds.Tables("CIFSShare")) Is Nothing) Then
                MyBase.Tables.Add(New CIFSShareDataTable(ds.Tables("CIFSShare")))
            End If
            If (Not (ds.Tables("NFSExport")) Is Nothing) Then
                MyBase.Tables.Add(New NFSExportDataTable(ds.Tables("NFSExport")))
            End If
            If (Not (ds.Tables("SnapMirror")) Is Nothing) Then
                MyBase.Tables.Add(New SnapMirrorDataTable(ds.Tables("SnapMirror")))
            End If
            If (Not (ds.Tables("DiskLoop")) Is Nothing) Then
                MyBase.Tables.Add(New DiskLoopDataTable(ds.Tables("DiskLoop")))
            End If
            If (Not (ds.Tables("Volume")) Is Nothing) Then
                MyBase.Tables.Add(New VolumeDataTable(ds.Tables("Volume")))
            End If
            If (Not (ds.Tables("ShelfModule")) Is Nothing) Then
                MyBase.Tables.Add(New ShelfModuleDataTable(ds.Tables("ShelfModule")))
            End If
            If (Not (ds.Tables("LUN")) Is Nothing) Then
                MyBase.Tables.Add(New LUNDataTable(ds.Tables("LUN")))
            End If
            If (Not (ds.Tables("Host")) Is Nothing) Then
                MyBase.Tables.Add(New HostDataTable(ds.Tables("Host")))
            End If
            If (Not (ds.Tables("HBA")) Is Nothing) Then
                MyBase.Tables.Add(New HBADataTable(ds.Tables("HBA")))
            End If
            If (Not (ds.Tables("PCICards")) Is Nothing) Then
                MyBase.Tables.Add(New PCICardsDataTable(ds.Tables("PCICards")))
            End If
            If (Not (ds.Tables("RaidGroup")) Is Nothing) Then
                MyBase.Tables.Add(New RaidGroupDataTable(ds.Tables("RaidGroup")))
            End If
            If (Not (ds.Tables("Project")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectDataTable(ds.Tables("Project")))
            End If
            If (Not (ds.Tables("ACL")) Is Nothing) Then
                MyBase.Tables.Add(New ACLDataTable(ds.Tables("ACL")))
            End If
            If (Not (ds.Tables("Options")) Is Nothing) Then
                MyBase.Tables.Add(New OptionsDataTable(ds.Tables("Options")))
            End If
            If (Not (ds.Tables("iGroupMember")) Is Nothing) Then
                MyBase.Tables.Add(New iGroupMemberDataTable(ds.Tables("iGroupMember")))
            End If
            If (Not (ds.Tables("FCSwitch")) Is Nothing) Then
                MyBase.Tables.Add(New FCSwitchDataTable(ds.Tables("FCSwitch")))
            End If
            If (Not (ds.Tables("FCSwitchModule")) Is Nothing) Then
                MyBase.Tables.Add(New FCSwitchModuleDataTable(ds.Tables("FCSwitchModule")))
            End If
            If (Not (ds.Tables("FCSwitchPort")) Is Nothing) Then
                MyBase.Tables.Add(New FCSwitchPortDataTable(ds.Tables("FCSwitchPort")))
            End If
            If (Not (ds.Tables("ZoneSet")) Is Nothing) Then
                MyBase.Tables.Add(New ZoneSetDataTable(ds.Tables("ZoneSet")))
            End If
            If (Not (ds.Tables("Zone")) Is Nothing) Then
                MyBase.Tables.Add(New ZoneDataTable(ds.Tables("Zone")))
            End If
            If (Not (ds.Tables("ZoneMember")) Is Nothing) Then
                MyBase.Tables.Add(New ZoneMemberDataTable(ds.Tables("ZoneMember")))
            End If
            If (Not (ds.Tables("License")) Is Nothing) Then
                MyBase.Tables.Add(New LicenseDataTable(ds.Tables("License")))
            End If
            If (Not (ds.Tables("RDS_Questionaire")) Is Nothing) Then
                MyBase.Tables.Add(New RDS_QuestionaireDataTable(ds.Tables("RDS_Questionaire")))
            End If
            If (Not (ds.Tables("SnapVault")) Is Nothing) Then
                MyBase.Tables.Add(New SnapVaultDataTable(ds.Tables("SnapVault")))
            End If
            If (Not (ds.Tables("OSSV")) Is Nothing) Then
                MyBase.Tables.Add(New OSSVDataTable(ds.Tables("OSSV")))
            End If
            If (Not (ds.Tables("SnapVaultSnapSchedule")) Is Nothing) Then
                MyBase.Tables.Add(New SnapVaultSnapScheduleDataTable(ds.Tables("SnapVaultSnapSchedule")))
            End If
            If (Not (ds.Tables("ShelfStack")) Is Nothing) Then
                MyBase.Tables.Add(New ShelfStackDataTable(ds.Tables("ShelfStack")))
            End If
            If (Not (ds.Tables("DiskShelf")) Is Nothing) Then
                MyBase.Tables.Add(New DiskShelfDataTable(ds.Tables("DiskShelf")))
            End If
            If (Not (ds.Tables("FMClusterSwitch")) Is Nothing) Then
                MyBase.Tables.Add(New FMCLusterSwitchDataTable(ds.Tables("FMClusterSwitch")))
            End If
            If (Not (ds.Tables("Application")) Is Nothing) Then
                MyBase.Tables.Add(New ApplicationDataTable(ds.Tables("Application")))
            End If
            If (Not (ds.Tables("ApplicationStorage")) Is Nothing) Then
                MyBase.Tables.Add(New ApplicationStorageDataTable(ds.Tables("ApplicationStorage")))
            End If
            If (Not (ds.Tables("VSeriesLUN")) Is Nothing) Then
                MyBase.Tables.Add(New VSeriesLUNDataTable(ds.Tables("VSeriesLUN")))
            End If
            If (Not (ds.Tables("RaidGroupDisks")) Is Nothing) Then
                MyBase.Tables.Add(New RaidGroupDisksDataTable(ds.Tables("RaidGroupDisks")))
            End If
            If (Not (ds.Tables("iGroupMappedLUN")) Is Nothing) Then
                MyBase.Tables.Add(New IGroupMappedLUNDataTable(ds.Tables("iGroupMappedLUN")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            Me.InitExpressions
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property StorageSystem() As StorageSystemDataTable
        Get
            Return Me.tableStorageSystem
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Filer() As FilerDataTable
        Get
            Return Me.tableFiler
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property IPSpace() As IPSpaceDataTable
        Get
            Return Me.tableIPSpace
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MultiStore() As MultiStoreDataTable
        Get
            Return Me.tableMultiStore
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Aggregate() As AggregateDataTable
        Get
            Return Me.tableAggregate
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FlexVol() As FlexVolDataTable
        Get
            Return Me.tableFlexVol
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property iGroup() As iGroupDataTable
        Get
            Return Me.tableiGroup
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FilerPort() As FilerPortDataTable
        Get
            Return Me.tableFilerPort
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DiskAllocation() As DiskAllocationDataTable
        Get
            Return Me.tableDiskAllocation
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TradVol() As TradVolDataTable
        Get
            Return Me.tableTradVol
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Qtree() As QtreeDataTable
        Get
            Return Me.tableQtree
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VIF() As VIFDataTable
        Get
            Return Me.tableVIF
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property NetworkInterface() As NetworkInterfaceDataTable
        Get
            Return Me.tableNetworkInterface
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CIFSShare() As CIFSShareDataTable
        Get
            Return Me.tableCIFSShare
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property NFSExport() As NFSExportDataTable
        Get
            Return Me.tableNFSExport
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SnapMirror() As SnapMirrorDataTable
        Get
            Return Me.tableSnapMirror
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DiskLoop() As DiskLoopDataTable
        Get
            Return Me.tableDiskLoop
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Volume() As VolumeDataTable
        Get
            Return Me.tableVolume
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShelfModule() As ShelfModuleDataTable
        Get
            Return Me.tableShelfModule
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LUN() As LUNDataTable
        Get
            Return Me.tableLUN
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Host() As HostDataTable
        Get
            Return Me.tableHost
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property HBA() As HBADataTable
        Get
            Return Me.tableHBA
        End Get
    End Property
    
End Class
