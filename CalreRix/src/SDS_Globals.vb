Imports GaldaLor.Synergy.Plugin.Interfaces

''' <summary>
''' The values Storage Design Studio shares between its window, its editors, this library and the
''' output plug-ins: the settings dictionary, the licence tier, the running plug-in and its host,
''' and the enums whose numbers are written into the project (ConnectedItemType, MemberType,
''' InterfaceType and AggrType hold NodeType and AggregateType values).
''' </summary>
Public Module SDS_Globals

    ''' <summary>Application settings by name (OutputPath, OptionSortCLIOutput, ...), filled by the SDS window.</summary>
    Public ASPEN_Settings As New Dictionary(Of String, Object)
    ''' <summary>The "SDS Advanced" licence tier. Nothing here sets it.</summary>
    Public Feature_Advanced As Boolean
    Public addTreeLoadMilliSec As Long
    Public CustomerDS As New CustomerDataSet
    Public myPlugin As IPlugin
    Public myPluginOwner As IPluginContext

    ''' <summary>One error or warning of the design check.</summary>
    Public Class ASPEN_ErrWarn
        Public ObjectType As NodeType
        Public Description As String
    End Class

    ''' <summary>
    ''' Tree node and connected-item types. Several names stand for the same kind of object and
    ''' share its number: a node added under one name is found under the others.
    ''' </summary>
    Public Enum NodeType
        None = -1
        NoNode = None
        Cluster = 1
        StorageSystem = Cluster
        StorageSystemType = Cluster
        SDS_CLUSTER = Cluster
        Controller = 2
        Filer = Controller
        FilerType = Controller
        Aggregate = 3
        AGGR = Aggregate
        AggregateType = Aggregate
        FlexVol = 4
        FlexVolume = FlexVol
        FlexVolType = FlexVol
        Volume = FlexVol
        Qtree = 5
        QtreeType = Qtree
        LUN = 6
        LUNType = LUN
        TradVol = 7
        VOLTRADITIONAL = TradVol
        vFiler = 50
        VfilerXtr = vFiler
        MultiStore = vFiler
        MultiStoreType = vFiler
        Customer = 101
        Project = 102
        DiskLoop = 200
        Shelf = 201
        DiskShelf = Shelf
        FCPort_Initiator = 202
        FilerPortInitiator = FCPort_Initiator
        InitiatorPort = FCPort_Initiator
        Initiator_Port = FCPort_Initiator
        FCPort_Target = 203
        TargetPort = FCPort_Target
        Target_Port = FCPort_Target
        FCLoop = 204
        FCPort = 205
        FilerPort = FCPort
        ShelfStack = 206
        DiskShelfStack = ShelfStack
        DISKSHELFID = ShelfStack
        Stack = ShelfStack
        EthernetPort = 300
        EthernetPortType = EthernetPort
        NetworkEthernetPort = EthernetPort
        NetworkInterfaceType = EthernetPort
        IPSpace = 301
        IPSpaceType = IPSpace
        VIF = 302
        vifType = VIF
        VirtualInterface = VIF
        VifInterface = VIF
        NetworkVIFPort = VIF
        VlanTagged = 303
        VLAN = VlanTagged
        VLANType = VlanTagged
        NetworkVlanPort = VlanTagged
        RLM = 304
        NetworkVIFVlanPort = 305
        PartnerInterfaceType = 306
        ClusterFailover = 307
        FCVIPort = 361
        host = 400
        FC_Host = host
        HBA = 401
        FC_HBA = HBA
        SDS_HBA = HBA
        SDS_IGROUP = 410
        SDS_IGROUP_MEMBER = 411
        CIFSShare = 450
        ACL = 451
        Switch = 500
        FcSwitch = Switch
        FC_Switch = Switch
        SwitchPort = 501
        SW_Port = SwitchPort
        FCSwitchPort = SwitchPort
        SwitchModule = 502
        SW_Module = SwitchModule
        Zone = 600
        ZoneSet = 601
        ZoneMember = 603
        Application = 700
        App = Application
        Other = 999
        AGGREGATEGROUP = 1001
        APP_GROUP = 1002
        APPGROUP = APP_GROUP
        AvailableFilerPorts = 1003
        DialMetroFCSwitchPort = 1004
        [Error] = 1005
        FabricMetroFCSwitchPort = 1006
        Filer_Host = 1007
        FcSwitchPorts = 1008
        hBA_Group = 1009
        HBAPort = 1010
        IPConfig = 1011
        NetworkInterface = 1012
        Node = 1013
        NOT_SET = 1014
        NullType = 1015
        OSSV_dest_volume = 1016
        Others = 1017
        Port = 1018
        QUOTAGROUP = 1019
        RSM = 1020
        SDS_GENERIC_OBJECT = 1021
        SDS_LUN_GROUP = 1022
        Target_Node = 1023
        Unassigned = 1024
        UNDEFINED = 1025
        Unknown = 1026
        unknown_type = 1027
        VoidNode = 1028
    End Enum

    ''' <summary>
    ''' The FC switch port connections of a controller: its own FC ports, its partner's and the
    ''' FC-VI (NVRAM) interconnect, under the NodeType numbers that the switch ports store.
    ''' </summary>
    Public Enum enumONTAPConnectedItemType
        FilerPort = NodeType.FCPort
        PartnerPort = NodeType.FCPort_Initiator
        NVRAMPort = NodeType.FCVIPort
    End Enum

    ''' <summary>ApplicationStorage.ContainerType: the NodeType number of the container.</summary>
    Public Enum OntapObjectType
        aggregate = NodeType.Aggregate
        volume = NodeType.FlexVol
        qtree = NodeType.Qtree
        lun = NodeType.LUN
    End Enum

    Public Enum TabName
        FilerCluster
        FilerDetail
        ShelfStack
        FCSwitchWin
        Interconnect_Editor
        Zone
        Zoning
        ZoningView
        ApplicationEditor
    End Enum

    ''' <summary>
    ''' How a tab opens: SDSProject.raiseOpenTab passes the IDs on in Populate and AddItem modes, and
    ''' the other names open an existing item the same way Populate does.
    ''' </summary>
    Public Enum OpenMode
        Populate
        Edit = Populate
        Open = Populate
        Open_ = Populate
        ReadWrite = Populate
        View = Populate
        DetailView = Populate
        AddItem
        Add = AddItem
    End Enum

    ''' <summary>The Aggregate.AggrType values: 1 for 32-bit, 2 for 64-bit.</summary>
    Public Enum AggregateType
        Aggr32Bit = 1
        Aggr64Bit = 2
        SSDCache = 3
    End Enum

    Public Enum FCPortType
        Auto = 0
        F_Port = 1
        N_Port = 2
        FL_Port = 4
        NL_Port = 8
        E_Port = 16
        EX_Port = 32
        TE_Port = 64
        G_Port = 128
        L_Port = 256
        U_Port = 512
    End Enum

    Public Enum FCPortSpeed
        s1G = 1
        s2G = 2
        s4G = 4
        s8G = 8
        s10G = 128
        Auto = 1024
    End Enum

    Public Enum PortMode
        Initiator
        Target
    End Enum

    ''' <summary>ASPEN_Util.CardType's answer; the short names are the same kinds.</summary>
    Public Enum PCICardType
        EthernetCard = 0
        ethernet = EthernetCard
        FibreChannelCard = 1
        fc = FibreChannelCard
        OtherCard = 3
        ClusterCard = 4
        SASAdapterCard = 5
        sas = SASAdapterCard
    End Enum

    ''' <summary>A card's configuration, only declared by the portable-model import.</summary>
    Public Class PCICardCfg
    End Class

    ''' <summary>NetworkInterface.InterfaceType of a physical data port, as NodeType.EthernetPort.</summary>
    Public Enum NetworkInterfaceTypes
        EthernetPhysical = NodeType.EthernetPort
    End Enum

    ''' <summary>
    ''' The controller options offered in the Options tab's list. A name is written with "_" for
    ''' ".", "__" for "_" and "___" for "-" (nfs_v3_enable is nfs.v3.enable).
    ''' </summary>
    Public Enum DefaultOptions
        autosupport_enable
        cifs_audit_enable
        nfs_v3_enable
        timed_enable
    End Enum

    Public Enum DiskConnectivityType
        ATA
        SATA = ATA
        FC
        SAS
    End Enum

End Module
