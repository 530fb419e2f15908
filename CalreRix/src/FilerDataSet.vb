Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Browsable(false) keeps each table property out of a property grid.
    ''' DesignerSerializationVisibility.Content tells a designer to persist the table's contents
    ''' rather than assign a new table object. Every table property below carries the same pair of
    ''' attributes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PCICards() As PCICardsDataTable
        Get
            ' The field is returned directly with no lazy creation, so the result is Nothing
            ' whenever tablePCICards has not been assigned.
            Return Me.tablePCICards
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RaidGroup() As RaidGroupDataTable
        Get
            Return Me.tableRaidGroup
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Project() As ProjectDataTable
        Get
            Return Me.tableProject
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ACL() As ACLDataTable
        Get
            Return Me.tableACL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Options() As OptionsDataTable
        Get
            Return Me.tableOptions
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property iGroupMember() As iGroupMemberDataTable
        Get
            ' Like every table getter here, this one does no work beyond reading its field, so
            ' calling it repeatedly in a loop costs nothing extra.
            Return Me.tableiGroupMember
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FCSwitch() As FCSwitchDataTable
        Get
            Return Me.tableFCSwitch
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FCSwitchModule() As FCSwitchModuleDataTable
        Get
            Return Me.tableFCSwitchModule
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FCSwitchPort() As FCSwitchPortDataTable
        Get
            Return Me.tableFCSwitchPort
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ZoneSet() As ZoneSetDataTable
        Get
            Return Me.tableZoneSet
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Zone() As ZoneDataTable
        Get
            Return Me.tableZone
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ZoneMember() As ZoneMemberDataTable
        Get
            Return Me.tableZoneMember
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property License() As LicenseDataTable
        Get
            Return Me.tableLicense
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RDS_Questionaire() As RDS_QuestionaireDataTable
        Get
            ' The property name matches the table name that ReadXmlSerializable looks up, spelling
            ' included, so the two must be renamed together.
            Return Me.tableRDS_Questionaire
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SnapVault() As SnapVaultDataTable
        Get
            Return Me.tableSnapVault
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OSSV() As OSSVDataTable
        Get
            Return Me.tableOSSV
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SnapVaultSnapSchedule() As SnapVaultSnapScheduleDataTable
        Get
            Return Me.tableSnapVaultSnapSchedule
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShelfStack() As ShelfStackDataTable
        Get
            Return Me.tableShelfStack
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DiskShelf() As DiskShelfDataTable
        Get
            Return Me.tableDiskShelf
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FMCLusterSwitch() As FMCLusterSwitchDataTable
        Get
            Return Me.tableFMCLusterSwitch
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Application() As ApplicationDataTable
        Get
            Return Me.tableApplication
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ApplicationStorage() As ApplicationStorageDataTable
        Get
            Return Me.tableApplicationStorage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VSeriesLUN() As VSeriesLUNDataTable
        Get
            Return Me.tableVSeriesLUN
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RaidGroupDisks() As RaidGroupDisksDataTable
        Get
            Return Me.tableRaidGroupDisks
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property IGroupMappedLUN() As IGroupMappedLUNDataTable
        Get
            ' The property is named IGroupMappedLUN, while ReadXmlSerializable looks the table up
            ' as iGroupMappedLUN in the incoming XML. Keep both strings in mind when renaming
            ' either one.
            Return Me.tableIGroupMappedLUN
        End Get
    End Property
    
    ''' <summary>
    ''' Unlike the table properties, this one is Browsable(true) and Visible, so a designer shows it
    ''' and writes its value out as an ordinary property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Returns whatever the setter or Clone last stored. The getter does no checking of its
            ' own.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' The setter only records the value. The mode takes effect later, when the base
            ' DataSet consults SchemaSerializationMode while serializing.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows gives this type its own Tables member so it can carry
    ''' DesignerSerializationVisibility.Hidden. Together with ShouldSerializeTables returning False,
    ''' this keeps a designer from writing the collection out.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Returns the very collection the base class owns, so tables added through this
            ' property or through the base one are seen by both.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Code holding a FilerDataSet reference reaches this member, while code typed as
            ' DataSet reaches the base one. Both return the same relation collection.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' The three calls must stay in this order. InitClass runs between BeginInit and EndInit,
        ' so all of its setup happens while the set is marked as initialising and is completed by
        ' EndInit.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' MyBase.Clone creates a new object of the runtime type and copies the structure but no
        ' rows. That is why the cast to FilerDataSet holds.
        Dim cln As FilerDataSet = CType(MyBase.Clone,FilerDataSet)
        ' InitVars and InitExpressions are called on the copy, not on Me, so whatever they set up
        ' belongs to the clone's own tables.
        cln.InitVars
        cln.InitExpressions
        ' The mode lives in this class's private field, which MyBase.Clone knows nothing about. It
        ' is therefore copied here, or the clone would keep the value its own field started with.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False tells the component-model serializer that the Tables property has
        ' nothing to persist, which matches the Hidden visibility on the shadowed property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' As with Tables, a designer does not write the relations out. Only the table properties
        ' marked Content are persisted.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' DetermineSchemaSerializationMode inspects the incoming XML to learn whether the writer
        ' embedded a schema. Only in that case is the whole set rebuilt from the document.
        ' Otherwise the schema already in place is kept and only data is read.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops every current table, relation and row. After this branch the set holds
            ' only the tables the document defines. For example, a document containing just Filer
            ' and LUN leaves every other table absent from Tables.
            Me.Reset
            ' The XML is first read into a separate untyped DataSet, so the table names it
            ' contains can be checked before any typed table is built.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            ' A name the document lacks makes Tables(name) return Nothing, and that table is
            ' simply skipped, so a partial document is not an error. When the name is present, a
            ' typed table is built from the untyped one and added to MyBase.Tables.
            If (Not (ds.Tables("StorageSystem")) Is Nothing) Then
                MyBase.Tables.Add(New StorageSystemDataTable(ds.Tables("StorageSystem")))
            End If
            ' The checks run in a fixed order, and MyBase.Tables.Add appends, so this order
            ' decides each table's position in the collection. Tables recognised here come ahead
            ' of any table that Merge adds afterwards.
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
            ' Each check stands alone and none depends on an earlier one. LUN is added whenever
            ' the document has it, even if Volume or FlexVol was absent.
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
            ' With no FCSwitch table in the document, FCSwitch is not added. Because Reset already
            ' ran, the set then has no FCSwitch table at all until the next read brings one.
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
            ' DiskShelf is added whenever it is present, whether or not ShelfStack was, so the
            ' typed tables that end up in the set can be any subset of this list.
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
            ' Set-level settings are copied from the document before merging. The merged data then
            ' carries the document's name, prefix and namespace, not the values this instance had
            ' before Reset.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            ' Locale and CaseSensitive govern string comparison and sorting. Setting them before
            ' Merge means incoming rows are compared under the document's rules.
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' EnforceConstraints is copied as well. If the document was saved with constraints
            ' off, rows that would break a key or foreign-key rule can still be loaded.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False copies the rows of ds into the tables added above
            ' that have matching names. MissingSchemaAction.Add means any table or column in ds
            ' without a match is added rather than rejected. For example, a table named Extra in
            ' the document would appear in Tables as a plain DataTable after the typed ones.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars runs only after Merge, so it sees the final Tables collection, including
            ' any tables Merge added.
            Me.InitVars
        Else
            ' Without an embedded schema, the schema already in place is kept and nothing is Reset
            ' first. Rows already held in the tables stay, and the document's data is read
            ' alongside them.
            Me.ReadXml(reader)
            ' InitVars is called on both paths, so it always runs after the tables for this read
            ' are in place.
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is round-tripped through memory: WriteXmlSchema renders the current tables
        ' and relations as XSD text, and XmlSchema.Read parses that text back into a schema
        ' object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8 without an encoding
        ' declaration, which XmlTextReader accepts as its default.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Writing leaves the stream positioned at its end. Without rewinding, XmlSchema.Read would
        ' start past the last byte and find no schema.
        stream.Position = 0
        ' The schema reflects the tables present at the moment of the call. After a
        ' schema-included read that dropped some tables, the returned schema omits those tables
        ' too.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' This parameterless overload always passes True. Code that needs the other behaviour has
        ' to call the Boolean overload directly.
        Me.InitVars(true)
    End Sub
    
End Class
