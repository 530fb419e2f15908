/*
 * Builds the full schema of one typed in-memory data set. Each table object is created and
 * registered with the set, then tables are tied together by foreign-key constraints that cascade
 * deletes and key edits from parent rows to child rows. Named relations are added last so code can
 * walk from a row to its parents and children. Every enforced link hangs off one of a few roots:
 * StorageSystem by ClusterID, Filer by FilerID, Host by HostID, FCSwitch by SwitchID and
 * Application by AppID. A second group of relations near the end has no matching constraint, so
 * those links can be followed but are never checked or cascaded.
 */
namespace GaldaLor.Synergy.SEA.Model {
    using System;
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("FilerDataSet")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class FilerDataSet : global::System.Data.DataSet {
        /// <summary>
        /// Fills an empty instance in three phases, and their order matters. Tables come first,
        /// because ForeignKeyConstraint and DataRelation take DataColumn objects that must already
        /// belong to tables in this set. Constraints come next, then relations. Tables are not
        /// added in hierarchy order; ShelfModule comes before its parent DiskShelf, and LUN before
        /// Host. That is harmless, because no link is built until every table is present. A new
        /// table must be created and added before any constraint or relation uses its columns;
        /// otherwise its field is still null and reading its column throws NullReferenceException.
        /// </summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            // The set's name becomes the root element when the set is written as XML and names the
            // set in its schema, so changing it changes the shape of every saved document.
            this.DataSetName = "FilerDataSet";
            // With an empty prefix, written elements carry the namespace below as a default
            // namespace rather than behind a prefix.
            this.Prefix = "";
            // Both the emitted schema and the written data use this namespace, so documents saved
            // by one build can only be read back cleanly while it stays the same.
            this.Namespace = "http://tempuri.org/FilerDataSet.xsd";
            // Makes string comparisons case-sensitive across the set: keys, constraint lookups,
            // relations, Select and sorting. If a key column holds strings, a parent keyed "ab" is
            // not the parent of a child holding "AB"; with case-insensitive matching they would
            // link.
            this.CaseSensitive = true;
            // With enforcement on, every constraint added below is checked on each row change.
            // Adding an Aggregate row whose FilerID matches no Filer row throws. A row whose
            // FilerID is DBNull passes, because a foreign key ignores null child values. Loading
            // children before their parents therefore fails unless enforcement is switched off for
            // the load; switching it back on re-checks every row at once.
            this.EnforceConstraints = true;
            // Binary or remoted copies of the set carry the full schema alongside the rows, so a
            // receiver rebuilds the same tables, keys and relations from the stream itself.
            this.SchemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
            // StorageSystem is the top of the cluster hierarchy. Its ClusterID is the enforced
            // parent key for Filer, ShelfStack and FMCLusterSwitch, and the relation-only parent
            // key for DiskShelf.
            this.tableStorageSystem = new StorageSystemDataTable();
            base.Tables.Add(this.tableStorageSystem);
            // Filer is the hub of the model. Twenty-six of the constraints below take FilerID from
            // this table and reach 24 child tables, so deleting one Filer row removes that filer's
            // whole configuration in a single step.
            this.tableFiler = new FilerDataTable();
            base.Tables.Add(this.tableFiler);
            // IPSpace rows belong to a Filer. Their IPSpaceID is the enforced cascading parent of
            // NetworkInterface, but a parent of VIF and MultiStore only through navigation
            // relations. Deleting an IPSpace therefore removes its interfaces but leaves those VIF
            // and MultiStore rows in place.
            this.tableIPSpace = new IPSpaceDataTable(false);
            base.Tables.Add(this.tableIPSpace);
            // MultiStore is related to itself through vFilerID and SourceVFilerID, and to FlexVol
            // in both directions. Of all its links, only FilerID to Filer is enforced.
            this.tableMultiStore = new MultiStoreDataTable();
            base.Tables.Add(this.tableMultiStore);
            // Aggregate is the enforced parent of both FlexVol and RaidGroup. Removing an
            // aggregate clears its flexible volumes and, through RaidGroup, the RaidGroupDisks
            // rows below it.
            this.tableAggregate = new AggregateDataTable(false);
            base.Tables.Add(this.tableAggregate);
            // FlexVol is the volume table that volume keys elsewhere point at. Qtree, CIFSShare,
            // NFSExport, LUN, SnapMirror, SnapVault, OSSV and SnapVaultSnapSchedule all take their
            // volume key from FlexVolID, giving ten enforced links in total.
            this.tableFlexVol = new FlexVolDataTable(false);
            base.Tables.Add(this.tableFlexVol);
            // iGroup is the cascading parent of iGroupMember and IGroupMappedLUN; its relation to
            // LUN.iGroupID is for navigation only.
            this.tableiGroup = new iGroupDataTable(false);
            base.Tables.Add(this.tableiGroup);
            // FilerPort owns shelf modules by PortID. Deleting a port removes the ShelfModule rows
            // attached to it, even while their DiskShelf and Filer still exist.
            this.tableFilerPort = new FilerPortDataTable(false);
            base.Tables.Add(this.tableFilerPort);
            // DiskAllocation has one link, to its Filer, and no table points back at it.
            this.tableDiskAllocation = new DiskAllocationDataTable(false);
            base.Tables.Add(this.tableDiskAllocation);
            // TradVol rows hang off a Filer only. No constraint or relation in this method uses a
            // TradVol key, so the VolumeID columns in qtrees, shares, exports and LUNs are checked
            // against FlexVolID and never against TradVol.
            this.tableTradVol = new TradVolDataTable();
            base.Tables.Add(this.tableTradVol);
            // Qtree has two enforced parents: FlexVol through VolumeID and Filer through FilerID.
            // SnapMirror, SnapVault, NFSExport, CIFSShare and LUN refer to its QtreeID only
            // through relations, so removing a qtree leaves those rows holding a QtreeID that
            // matches nothing.
            this.tableQtree = new QtreeDataTable(false);
            base.Tables.Add(this.tableQtree);
            // VIF belongs to a Filer under a constraint. Its IPSpace link and its role as parent
            // of NetworkInterface.vifID are relation-only.
            this.tableVIF = new VIFDataTable(false);
            base.Tables.Add(this.tableVIF);
            // NetworkInterface has two enforced parents, Filer and IPSpace, and a third parent,
            // VIF, that is navigation-only.
            this.tableNetworkInterface = new NetworkInterfaceDataTable(false);
            base.Tables.Add(this.tableNetworkInterface);
            // CIFSShare is the enforced parent of ACL and itself cascades from both Filer and
            // FlexVol, so an ACL row goes when its share, that share's filer or that share's
            // volume is deleted.
            this.tableCIFSShare = new CIFSShareDataTable(false);
            base.Tables.Add(this.tableCIFSShare);
            // NFSExport cascades from Filer and FlexVol. Only the FlexVol link also carries
            // AcceptChanges and RejectChanges through to the export rows.
            this.tableNFSExport = new NFSExportDataTable(false);
            base.Tables.Add(this.tableNFSExport);
            // SnapMirror has four enforced parents: a source and a destination for Filer, and the
            // same for FlexVol. Deleting either end of a mirror deletes the mirror row.
            this.tableSnapMirror = new SnapMirrorDataTable(false);
            base.Tables.Add(this.tableSnapMirror);
            // No constraint or relation in this method touches DiskLoop, so its rows are never
            // checked against another table or removed along with one.
            this.tableDiskLoop = new DiskLoopDataTable();
            base.Tables.Add(this.tableDiskLoop);
            // Volume has a single enforced parent, Filer. No volume key anywhere in this set
            // points at it; those keys all point at FlexVol.
            this.tableVolume = new VolumeDataTable();
            base.Tables.Add(this.tableVolume);
            // ShelfModule has three enforced parents, DiskShelf, FilerPort and Filer, and a module
            // row is deleted when any one of them is deleted.
            this.tableShelfModule = new ShelfModuleDataTable();
            base.Tables.Add(this.tableShelfModule);
            // LUN cascades from Filer and FlexVol and is the parent of IGroupMappedLUN. Its links
            // to Qtree, to iGroup and to Host through SnapDriveHostID are navigation only.
            this.tableLUN = new LUNDataTable(false);
            base.Tables.Add(this.tableLUN);
            // Host is a root with no parent. Deleting a host cascades to its HBA and OSSV rows,
            // but leaves the LUN rows that name it through SnapDriveHostID.
            this.tableHost = new HostDataTable();
            base.Tables.Add(this.tableHost);
            // HBA rows belong to a Host. iGroupMember refers to HBA_ID only through a relation, so
            // removing an HBA does not remove membership rows that name it.
            this.tableHBA = new HBADataTable(false);
            base.Tables.Add(this.tableHBA);
            // PCICards hangs off a Filer and has no children.
            this.tablePCICards = new PCICardsDataTable();
            base.Tables.Add(this.tablePCICards);
            // RaidGroup sits between Aggregate and RaidGroupDisks, and both of those links
            // cascade.
            this.tableRaidGroup = new RaidGroupDataTable();
            base.Tables.Add(this.tableRaidGroup);
            // Project, like DiskLoop, is not linked by anything in this method.
            this.tableProject = new ProjectDataTable();
            base.Tables.Add(this.tableProject);
            // ACL rows cascade from their CIFSShare, and through it from the share's Filer and
            // FlexVol.
            this.tableACL = new ACLDataTable(false);
            base.Tables.Add(this.tableACL);
            // Options rows are keyed to one Filer each and are removed with it.
            this.tableOptions = new OptionsDataTable();
            base.Tables.Add(this.tableOptions);
            // iGroupMember is removed with its iGroup. Its link to HBA is not enforced.
            this.tableiGroupMember = new iGroupMemberDataTable(false);
            base.Tables.Add(this.tableiGroupMember);
            // FCSwitch is the root of the fabric side. Module, port, zone set, zone and
            // FMCLusterSwitch rows all cascade directly from its SwitchID, and ZoneMember follows
            // in a second step through Zone.
            this.tableFCSwitch = new FCSwitchDataTable(false);
            base.Tables.Add(this.tableFCSwitch);
            this.tableFCSwitchModule = new FCSwitchModuleDataTable();
            base.Tables.Add(this.tableFCSwitchModule);
            // FCSwitchPort takes SwitchID from the switch under a constraint, but ModuleID from
            // FCSwitchModule only through a relation. Deleting a module keeps its ports; deleting
            // the switch removes both.
            this.tableFCSwitchPort = new FCSwitchPortDataTable();
            base.Tables.Add(this.tableFCSwitchPort);
            this.tableZoneSet = new ZoneSetDataTable();
            base.Tables.Add(this.tableZoneSet);
            // Zone cascades from FCSwitch. Its ZoneSet link is relation-only, so removing a zone
            // set leaves its zones in place.
            this.tableZone = new ZoneDataTable(false);
            base.Tables.Add(this.tableZone);
            // ZoneMember has one parent, Zone, and is removed with it.
            this.tableZoneMember = new ZoneMemberDataTable();
            base.Tables.Add(this.tableZoneMember);
            this.tableLicense = new LicenseDataTable();
            base.Tables.Add(this.tableLicense);
            // RDS_Questionaire is not linked by anything in this method.
            this.tableRDS_Questionaire = new RDS_QuestionaireDataTable();
            base.Tables.Add(this.tableRDS_Questionaire);
            // SnapVault follows SnapMirror's pattern: enforced source and destination links to
            // both Filer and FlexVol, plus a relation-only source qtree.
            this.tableSnapVault = new SnapVaultDataTable(false);
            base.Tables.Add(this.tableSnapVault);
            // OSSV has a Host as source and a Filer and a FlexVol as destination, all enforced.
            // Deleting the host or the target volume removes the row.
            this.tableOSSV = new OSSVDataTable(false);
            base.Tables.Add(this.tableOSSV);
            // SnapVaultSnapSchedule rows cascade from their Filer and from the FlexVol named by
            // their VolumeID.
            this.tableSnapVaultSnapSchedule = new SnapVaultSnapScheduleDataTable(false);
            base.Tables.Add(this.tableSnapVaultSnapSchedule);
            // ShelfStack cascades from StorageSystem. DiskShelf links to it only through a
            // relation, so deleting a stack leaves its shelves.
            this.tableShelfStack = new ShelfStackDataTable();
            base.Tables.Add(this.tableShelfStack);
            // DiskShelf has no enforced parent. Deleting its StorageSystem or ShelfStack leaves
            // the shelf, while deleting the shelf itself removes its ShelfModule rows.
            this.tableDiskShelf = new DiskShelfDataTable();
            base.Tables.Add(this.tableDiskShelf);
            // FMCLusterSwitch joins a StorageSystem to an FCSwitch, and its rows are deleted when
            // either of them is deleted.
            this.tableFMCLusterSwitch = new FMCLusterSwitchDataTable();
            base.Tables.Add(this.tableFMCLusterSwitch);
            this.tableApplication = new ApplicationDataTable();
            base.Tables.Add(this.tableApplication);
            // ApplicationStorage ties an Application to a Filer, and both links cascade.
            this.tableApplicationStorage = new ApplicationStorageDataTable();
            base.Tables.Add(this.tableApplicationStorage);
            // VSeriesLUN is not linked by anything in this method.
            this.tableVSeriesLUN = new VSeriesLUNDataTable();
            base.Tables.Add(this.tableVSeriesLUN);
            // RaidGroupDisks is the third level under Aggregate, reached through RaidGroup.
            this.tableRaidGroupDisks = new RaidGroupDisksDataTable();
            base.Tables.Add(this.tableRaidGroupDisks);
            // IGroupMappedLUN is a join table between LUN and iGroup. A mapping row disappears
            // when either side is deleted, so unmapping needs no separate cleanup.
            this.tableIGroupMappedLUN = new IGroupMappedLUNDataTable();
            base.Tables.Add(this.tableIGroupMappedLUN);
            // One variable is reused for every constraint. Each constraint is built, added to the
            // child table's Constraints collection, then given its rules. The rules are read only
            // when a parent row later changes, so setting them after Add still takes effect. Names
            // must be unique within a table's collection, which is why tables with two links from
            // the same parent carry a second name ending in 1.
            global::System.Data.ForeignKeyConstraint fkc;
            // This is the root of the enforced chain, and a Filer naming a ClusterID needs a
            // StorageSystem row with it. Deleting one StorageSystem with two Filers, each owning
            // three Aggregates of four FlexVols, removes 2 Filers, 6 Aggregates and 24 FlexVols.
            // The cascades added after this one then remove every row below those.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_StorageSystem_Filer", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFiler.ClusterIDColumn});
            // The constraint lives on the child table. The tables are still empty at this point,
            // so adding it cannot fail on existing data.
            this.tableFiler.Constraints.Add(fkc);
            // With None, calling AcceptChanges or RejectChanges on a StorageSystem row leaves
            // pending edits in its Filer rows alone. Each table's changes are settled by its own
            // call.
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            // With Cascade, the Filer rows holding the deleted row's ClusterID are deleted too.
            // Under Rule.None the parent delete would throw while such children exist.
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            // Key edits cascade. If a StorageSystem's ClusterID is edited from 3 to 9, every Filer
            // with ClusterID 3 is rewritten to 9, and ShelfStack and FMCLusterSwitch rows follow
            // through their own constraints, so no child is orphaned by a key edit.
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // This is the first of the 26 constraints keyed by FilerID, and all share the same
            // rules. Editing a FilerID from 7 to 8 rewrites FilerID in every one of the 24 child
            // tables at once.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_IPSpace", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIPSpace.FilerIDColumn});
            this.tableIPSpace.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // MultiStore's only enforced link is this one to Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_MultiStore", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableMultiStore.FilerIDColumn});
            this.tableMultiStore.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Aggregate's only parent is Filer, and aggregates in turn carry FlexVol and RaidGroup
            // rows under cascade.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_Aggregate", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableAggregate.FilerIDColumn});
            this.tableAggregate.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Deleting a Filer reaches its FlexVols twice: directly through this link and again
            // through its Aggregates.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_FlexVol", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FilerIDColumn});
            this.tableFlexVol.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // FlexVol now has two enforced parents. A row must match a Filer by FilerID and an
            // Aggregate by AggregateID, unless the value is null. The two constraints are checked
            // independently, so nothing here requires the aggregate to belong to the same filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Aggregate_FlexVol", new global::System.Data.DataColumn[] {
                        this.tableAggregate.AggregateIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFlexVol.AggregateIDColumn});
            this.tableFlexVol.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // iGroup rows cascade from Filer, and their members and LUN mappings follow.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_iGroup", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableiGroup.FilerIDColumn});
            this.tableiGroup.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // FilerPort cascades from Filer, and its ShelfModule children follow through PortID.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_FilerPort", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFilerPort.FilerIDColumn});
            this.tableFilerPort.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_DiskAllocation", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableDiskAllocation.FilerIDColumn});
            this.tableDiskAllocation.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // TradVol is checked against Filer only.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_TradVol", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableTradVol.FilerIDColumn});
            this.tableTradVol.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Qtree.VolumeID is checked against FlexVolID. While enforcement is on, a qtree whose
            // VolumeID exists only in TradVol or Volume is rejected.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_Qtree", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableQtree.VolumeIDColumn});
            this.tableQtree.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // This is Qtree's second parent, so deleting a Filer reaches its qtrees both directly
            // and through FlexVol.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_Qtree", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableQtree.FilerIDColumn});
            this.tableQtree.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // VIF's only enforced parent is Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_VIF", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableVIF.FilerIDColumn});
            this.tableVIF.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // NetworkInterface cascades from Filer here and from IPSpace below.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_NetworkInterface", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNetworkInterface.FilerIDColumn});
            this.tableNetworkInterface.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // NetworkInterface's second enforced parent. Deleting an IPSpace removes only the
            // interfaces held here, not the VIF or MultiStore rows that point at it by relation.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_IPSpace_NetworkInterface", new global::System.Data.DataColumn[] {
                        this.tableIPSpace.IPSpaceIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNetworkInterface.IPSpaceIDColumn});
            this.tableNetworkInterface.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // CIFSShare's first parent; the FlexVol link follows, and ACL rows hang below both.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_CIFSShare", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.FilerIDColumn});
            this.tableCIFSShare.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // A share is removed when the FlexVol named by its VolumeID is removed, and a VolumeID
            // edit in FlexVol rewrites the share's VolumeID.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_CIFSShare", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.VolumeIDColumn});
            this.tableCIFSShare.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // NFSExport cascades from Filer with the usual rules.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_NFSExport", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNFSExport.FilerIDColumn});
            this.tableNFSExport.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Unlike its neighbours, this constraint's name has no FK_ prefix; the matching
            // relation below uses the same name.
            fkc = new global::System.Data.ForeignKeyConstraint("FlexVol_NFSExport", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNFSExport.VolumeIDColumn});
            this.tableNFSExport.Constraints.Add(fkc);
            // This is the one constraint here whose AcceptRejectRule is Cascade. AcceptChanges on
            // a FlexVol row also accepts pending edits on its NFSExport rows, and RejectChanges
            // rolls them back. The Filer link above leaves NFSExport changes alone.
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.Cascade;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Two constraints run from Filer to SnapMirror, one for each end. A mirror from
            // FilerID 1 to FilerID 2 is deleted when either Filer 1 or Filer 2 is deleted. Editing
            // either key rewrites only the column that held it.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_SnapMirror", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.SrcFilerIDColumn});
            this.tableSnapMirror.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // In every paired name in this method, the one ending in 1 is the destination link.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_SnapMirror1", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.DestFilerIDColumn});
            this.tableSnapMirror.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // The same pairing applies to volumes, so deleting either the source FlexVol or the
            // destination FlexVol removes the mirror row.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_SnapMirror", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.SrcVolumeIDColumn});
            this.tableSnapMirror.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_SnapMirror1", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.DestVolumeIDColumn});
            this.tableSnapMirror.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Volume is checked against Filer only.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_Volume", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableVolume.FilerIDColumn});
            this.tableVolume.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // ShelfModule's three parents each cascade on their own. A module is deleted when its
            // shelf, its FilerPort or its Filer is deleted, whichever comes first.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_DiskShelf_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableDiskShelf.DiskShelfIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.DiskShelfIDColumn});
            this.tableShelfModule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // PortID links a module to the controller port it hangs from. Editing a PortID in
            // FilerPort rewrites it in the module rows.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FilerPort_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableFilerPort.PortIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.PortIDColumn});
            this.tableShelfModule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // The third ShelfModule parent; a module whose DiskShelfID or PortID is null is still
            // tied to its Filer here.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.FilerIDColumn});
            this.tableShelfModule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // LUN cascades from Filer and, below, from FlexVol.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_LUN", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.FilerIDColumn});
            this.tableLUN.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // LUN.VolumeID must match a FlexVolID unless it is null, and its mappings in
            // IGroupMappedLUN go with the LUN.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_LUN", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.VolumeIDColumn});
            this.tableLUN.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // HBA rows are removed with their Host, and a HostID edit rewrites them.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Host_HBA", new global::System.Data.DataColumn[] {
                        this.tableHost.HostIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableHBA.HostIDColumn});
            this.tableHBA.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_PCICards", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tablePCICards.FilerIDColumn});
            this.tablePCICards.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Aggregate to RaidGroup, together with RaidGroup to RaidGroupDisks further down,
            // makes a three-level cascade. Removing one aggregate with two raid groups of 14 disks
            // each removes 2 RaidGroup rows and 28 RaidGroupDisks rows.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Aggregate_RaidGroup", new global::System.Data.DataColumn[] {
                        this.tableAggregate.AggregateIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableRaidGroup.AggregateIDColumn});
            this.tableRaidGroup.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // ACL rows cascade from their share.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_CIFSShare_ACL", new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.CIFSShareIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableACL.CIFSShareIDColumn});
            this.tableACL.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Options rows cascade from their Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_Options", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOptions.FilerIDColumn});
            this.tableOptions.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Group membership rows cascade from their iGroup.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_iGroup_iGroupMember", new global::System.Data.DataColumn[] {
                        this.tableiGroup.iGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableiGroupMember.iGroupIDColumn});
            this.tableiGroupMember.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Module, port, zone set, zone and FMCLusterSwitch rows all cascade directly from
            // SwitchID. A switch delete therefore clears its fabric objects without help from the
            // module-to-port or zone-set-to-zone links, which are relation-only.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FCSwitch_FCSwitchModule", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFCSwitchModule.SwitchIDColumn});
            this.tableFCSwitchModule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Ports cascade from the switch directly, not through their module.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FCSwitch_FCSwitchPort", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFCSwitchPort.SwitchIDColumn});
            this.tableFCSwitchPort.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Zone sets cascade from the switch; the zones under them are reached through their
            // own SwitchID link.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FCSwitch_ZoneSet", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZoneSet.SwitchIDColumn});
            this.tableZoneSet.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Zones cascade from the switch, whichever zone set they belong to.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FCSwitch_Zone", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZone.SwitchIDColumn});
            this.tableZone.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Zone members go with their zone, which makes them a second-level cascade under
            // FCSwitch.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Zone_ZoneMember", new global::System.Data.DataColumn[] {
                        this.tableZone.ZoneIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZoneMember.ZoneIDColumn});
            this.tableZoneMember.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // License rows cascade from their Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_License", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLicense.FilerIDColumn});
            this.tableLicense.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // SnapVault repeats SnapMirror's four enforced ends, except that the destination links
            // are added before the source links.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_SnapVault1", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.DestFilerIDColumn});
            this.tableSnapVault.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Deleting the source Filer of a vault relationship removes the row, just as deleting
            // the destination does.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_SnapVault", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.SrcFilerIDColumn});
            this.tableSnapVault.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // The destination volume link for SnapVault.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_SnapVault1", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.DestVolumeIDColumn});
            this.tableSnapVault.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Removing the source FlexVol removes the vault row. A source qtree, by contrast, has
            // no enforced link.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_SnapVault", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.SrcVolumeIDColumn});
            this.tableSnapVault.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // OSSV's destination Filer link.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_OSSV", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.DestFilerIDColumn});
            this.tableOSSV.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Removing the destination FlexVol removes the OSSV row.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_OSSV", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.DestVolumeIDColumn});
            this.tableOSSV.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // This is the only constraint whose child is tied to Host besides HBA, so deleting a
            // Host also removes the OSSV rows that use it as source.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Host_OSSV", new global::System.Data.DataColumn[] {
                        this.tableHost.HostIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.SrcHostIDColumn});
            this.tableOSSV.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Schedule rows cascade from their Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_SnapVaultSnapSchedule", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVaultSnapSchedule.FilerIDColumn});
            this.tableSnapVaultSnapSchedule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Schedule rows also cascade from the FlexVol named by VolumeID.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FlexVol_SnapVaultSnapSchedule", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVaultSnapSchedule.VolumeIDColumn});
            this.tableSnapVaultSnapSchedule.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // StorageSystem_ShelfStack has no FK_ prefix. Deleting a StorageSystem removes its
            // ShelfStack rows, but the DiskShelf rows in those stacks stay because their links are
            // relation-only.
            fkc = new global::System.Data.ForeignKeyConstraint("StorageSystem_ShelfStack", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfStack.ClusterIDColumn});
            this.tableShelfStack.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // FMCLusterSwitch's SwitchID parent. The constraint name uses FilerFMCSwitch, not the
            // table name, and must be spelled that way to look it up.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_FCSwitch_FilerFMCSwitch", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFMCLusterSwitch.SwitchIDColumn});
            this.tableFMCLusterSwitch.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // The second FMCLusterSwitch parent, so a row is deleted when either its switch or its
            // storage system goes.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_StorageSystem_FilerFMCSwitch", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFMCLusterSwitch.ClusterIDColumn});
            this.tableFMCLusterSwitch.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Application to ApplicationStorage is the only enforced link from Application.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Application_ApplicationStorage", new global::System.Data.DataColumn[] {
                        this.tableApplication.AppIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableApplicationStorage.AppIDColumn});
            this.tableApplicationStorage.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // ApplicationStorage rows also go with their Filer.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Filer_ApplicationStorage", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableApplicationStorage.FilerIDColumn});
            this.tableApplicationStorage.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // This is the last level of the Aggregate chain.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_RaidGroup_RaidGroupDisks", new global::System.Data.DataColumn[] {
                        this.tableRaidGroup.RAIDGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableRaidGroupDisks.RAIDGroupIDColumn});
            this.tableRaidGroupDisks.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // A mapping row goes when its LUN is deleted.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_LUN_iGroupMappedLUN", new global::System.Data.DataColumn[] {
                        this.tableLUN.LUNIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIGroupMappedLUN.LUNIDColumn});
            this.tableIGroupMappedLUN.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // A mapping row also goes when its iGroup is deleted, which completes the join table's
            // two cascading sides.
            fkc = new global::System.Data.ForeignKeyConstraint("FK_iGroup_iGroupMappedLUN", new global::System.Data.DataColumn[] {
                        this.tableiGroup.iGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIGroupMappedLUN.iGroupIDColumn});
            this.tableIGroupMappedLUN.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            // Relations phase. Every relation is created with createConstraints set to false, so
            // relations add no checking or cascading; that comes only from the constraints above.
            // A relation gives navigation: GetChildRows on a StorageSystem row returns its Filer
            // rows, and GetParentRow on a Filer row returns its StorageSystem, or null when none
            // matches.
            this.relationFK_StorageSystem_Filer = new global::System.Data.DataRelation("FK_StorageSystem_Filer", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFiler.ClusterIDColumn}, false);
            // Relation names must be unique within the set's Relations collection. Reusing a
            // constraint's name is allowed because constraints are kept in each table's own
            // collection. Nested is left false, so WriteXml writes Filer rows as siblings of
            // StorageSystem rows rather than inside them.
            this.Relations.Add(this.relationFK_StorageSystem_Filer);
            this.relationFK_Filer_IPSpace = new global::System.Data.DataRelation("FK_Filer_IPSpace", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIPSpace.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_IPSpace);
            this.relationFK_Filer_MultiStore = new global::System.Data.DataRelation("FK_Filer_MultiStore", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableMultiStore.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_MultiStore);
            this.relationFK_Filer_Aggregate = new global::System.Data.DataRelation("FK_Filer_Aggregate", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableAggregate.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_Aggregate);
            this.relationFK_Filer_FlexVol = new global::System.Data.DataRelation("FK_Filer_FlexVol", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_FlexVol);
            // The second relation into FlexVol, so a FlexVol row has both a Filer parent and an
            // Aggregate parent to navigate to.
            this.relationFK_Aggregate_FlexVol = new global::System.Data.DataRelation("FK_Aggregate_FlexVol", new global::System.Data.DataColumn[] {
                        this.tableAggregate.AggregateIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFlexVol.AggregateIDColumn}, false);
            this.Relations.Add(this.relationFK_Aggregate_FlexVol);
            this.relationFK_Filer_iGroup = new global::System.Data.DataRelation("FK_Filer_iGroup", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableiGroup.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_iGroup);
            this.relationFK_Filer_FilerPort = new global::System.Data.DataRelation("FK_Filer_FilerPort", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFilerPort.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_FilerPort);
            this.relationFK_Filer_DiskAllocation = new global::System.Data.DataRelation("FK_Filer_DiskAllocation", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableDiskAllocation.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_DiskAllocation);
            this.relationFK_Filer_TradVol = new global::System.Data.DataRelation("FK_Filer_TradVol", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableTradVol.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_TradVol);
            // This walks from a flexible volume to its qtrees through Qtree.VolumeID.
            this.relationFK_FlexVol_Qtree = new global::System.Data.DataRelation("FK_FlexVol_Qtree", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableQtree.VolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_Qtree);
            this.relationFK_Filer_Qtree = new global::System.Data.DataRelation("FK_Filer_Qtree", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableQtree.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_Qtree);
            this.relationFK_Filer_VIF = new global::System.Data.DataRelation("FK_Filer_VIF", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableVIF.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_VIF);
            this.relationFK_Filer_NetworkInterface = new global::System.Data.DataRelation("FK_Filer_NetworkInterface", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNetworkInterface.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_NetworkInterface);
            this.relationFK_IPSpace_NetworkInterface = new global::System.Data.DataRelation("FK_IPSpace_NetworkInterface", new global::System.Data.DataColumn[] {
                        this.tableIPSpace.IPSpaceIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNetworkInterface.IPSpaceIDColumn}, false);
            this.Relations.Add(this.relationFK_IPSpace_NetworkInterface);
            this.relationFK_Filer_CIFSShare = new global::System.Data.DataRelation("FK_Filer_CIFSShare", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_CIFSShare);
            this.relationFK_FlexVol_CIFSShare = new global::System.Data.DataRelation("FK_FlexVol_CIFSShare", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.VolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_CIFSShare);
            this.relationFK_Filer_NFSExport = new global::System.Data.DataRelation("FK_Filer_NFSExport", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNFSExport.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_NFSExport);
            // This relation carries the unprefixed name of the constraint it mirrors.
            this.relationFlexVol_NFSExport = new global::System.Data.DataRelation("FlexVol_NFSExport", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNFSExport.VolumeIDColumn}, false);
            this.Relations.Add(this.relationFlexVol_NFSExport);
            // Each end of a mirror gets its own relation, so navigation needs the relation name to
            // pick the source or the destination side.
            this.relationFK_Filer_SnapMirror = new global::System.Data.DataRelation("FK_Filer_SnapMirror", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.SrcFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_SnapMirror);
            this.relationFK_Filer_SnapMirror1 = new global::System.Data.DataRelation("FK_Filer_SnapMirror1", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.DestFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_SnapMirror1);
            this.relationFK_FlexVol_SnapMirror = new global::System.Data.DataRelation("FK_FlexVol_SnapMirror", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.SrcVolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_SnapMirror);
            this.relationFK_FlexVol_SnapMirror1 = new global::System.Data.DataRelation("FK_FlexVol_SnapMirror1", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.DestVolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_SnapMirror1);
            this.relationFK_Filer_Volume = new global::System.Data.DataRelation("FK_Filer_Volume", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableVolume.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_Volume);
            // ShelfModule can be reached from its shelf, its port or its filer through these three
            // relations.
            this.relationFK_DiskShelf_ShelfModule = new global::System.Data.DataRelation("FK_DiskShelf_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableDiskShelf.DiskShelfIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.DiskShelfIDColumn}, false);
            this.Relations.Add(this.relationFK_DiskShelf_ShelfModule);
            this.relationFK_FilerPort_ShelfModule = new global::System.Data.DataRelation("FK_FilerPort_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableFilerPort.PortIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.PortIDColumn}, false);
            this.Relations.Add(this.relationFK_FilerPort_ShelfModule);
            this.relationFK_Filer_ShelfModule = new global::System.Data.DataRelation("FK_Filer_ShelfModule", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfModule.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_ShelfModule);
            this.relationFK_Filer_LUN = new global::System.Data.DataRelation("FK_Filer_LUN", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_LUN);
            this.relationFK_FlexVol_LUN = new global::System.Data.DataRelation("FK_FlexVol_LUN", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.VolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_LUN);
            this.relationFK_Host_HBA = new global::System.Data.DataRelation("FK_Host_HBA", new global::System.Data.DataColumn[] {
                        this.tableHost.HostIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableHBA.HostIDColumn}, false);
            this.Relations.Add(this.relationFK_Host_HBA);
            this.relationFK_Filer_PCICards = new global::System.Data.DataRelation("FK_Filer_PCICards", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tablePCICards.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_PCICards);
            this.relationFK_Aggregate_RaidGroup = new global::System.Data.DataRelation("FK_Aggregate_RaidGroup", new global::System.Data.DataColumn[] {
                        this.tableAggregate.AggregateIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableRaidGroup.AggregateIDColumn}, false);
            this.Relations.Add(this.relationFK_Aggregate_RaidGroup);
            this.relationFK_CIFSShare_ACL = new global::System.Data.DataRelation("FK_CIFSShare_ACL", new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.CIFSShareIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableACL.CIFSShareIDColumn}, false);
            this.Relations.Add(this.relationFK_CIFSShare_ACL);
            this.relationFK_Filer_Options = new global::System.Data.DataRelation("FK_Filer_Options", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOptions.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_Options);
            // This lets code list an iGroup's members; the link from a member to its HBA appears
            // further down.
            this.relationFK_iGroup_iGroupMember = new global::System.Data.DataRelation("FK_iGroup_iGroupMember", new global::System.Data.DataColumn[] {
                        this.tableiGroup.iGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableiGroupMember.iGroupIDColumn}, false);
            this.Relations.Add(this.relationFK_iGroup_iGroupMember);
            this.relationFK_FCSwitch_FCSwitchModule = new global::System.Data.DataRelation("FK_FCSwitch_FCSwitchModule", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFCSwitchModule.SwitchIDColumn}, false);
            this.Relations.Add(this.relationFK_FCSwitch_FCSwitchModule);
            this.relationFK_FCSwitch_FCSwitchPort = new global::System.Data.DataRelation("FK_FCSwitch_FCSwitchPort", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFCSwitchPort.SwitchIDColumn}, false);
            this.Relations.Add(this.relationFK_FCSwitch_FCSwitchPort);
            this.relationFK_FCSwitch_ZoneSet = new global::System.Data.DataRelation("FK_FCSwitch_ZoneSet", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZoneSet.SwitchIDColumn}, false);
            this.Relations.Add(this.relationFK_FCSwitch_ZoneSet);
            this.relationFK_FCSwitch_Zone = new global::System.Data.DataRelation("FK_FCSwitch_Zone", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZone.SwitchIDColumn}, false);
            this.Relations.Add(this.relationFK_FCSwitch_Zone);
            this.relationFK_Zone_ZoneMember = new global::System.Data.DataRelation("FK_Zone_ZoneMember", new global::System.Data.DataColumn[] {
                        this.tableZone.ZoneIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZoneMember.ZoneIDColumn}, false);
            this.Relations.Add(this.relationFK_Zone_ZoneMember);
            this.relationFK_Filer_License = new global::System.Data.DataRelation("FK_Filer_License", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLicense.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_License);
            // Destination and source relations for SnapVault, named in the same way as the
            // constraints.
            this.relationFK_Filer_SnapVault1 = new global::System.Data.DataRelation("FK_Filer_SnapVault1", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.DestFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_SnapVault1);
            this.relationFK_Filer_SnapVault = new global::System.Data.DataRelation("FK_Filer_SnapVault", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.SrcFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_SnapVault);
            this.relationFK_FlexVol_SnapVault1 = new global::System.Data.DataRelation("FK_FlexVol_SnapVault1", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.DestVolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_SnapVault1);
            this.relationFK_FlexVol_SnapVault = new global::System.Data.DataRelation("FK_FlexVol_SnapVault", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.SrcVolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_SnapVault);
            this.relationFK_Filer_OSSV = new global::System.Data.DataRelation("FK_Filer_OSSV", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.DestFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_OSSV);
            this.relationFK_FlexVol_OSSV = new global::System.Data.DataRelation("FK_FlexVol_OSSV", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.DestVolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_OSSV);
            this.relationFK_Host_OSSV = new global::System.Data.DataRelation("FK_Host_OSSV", new global::System.Data.DataColumn[] {
                        this.tableHost.HostIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableOSSV.SrcHostIDColumn}, false);
            this.Relations.Add(this.relationFK_Host_OSSV);
            this.relationFK_Filer_SnapVaultSnapSchedule = new global::System.Data.DataRelation("FK_Filer_SnapVaultSnapSchedule", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVaultSnapSchedule.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_SnapVaultSnapSchedule);
            this.relationFK_FlexVol_SnapVaultSnapSchedule = new global::System.Data.DataRelation("FK_FlexVol_SnapVaultSnapSchedule", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVaultSnapSchedule.VolumeIDColumn}, false);
            this.Relations.Add(this.relationFK_FlexVol_SnapVaultSnapSchedule);
            // Navigation from a storage system to its shelf stacks; the shelves in a stack are
            // reached through ShelfStack_DiskShelf below.
            this.relationStorageSystem_ShelfStack = new global::System.Data.DataRelation("StorageSystem_ShelfStack", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelfStack.ClusterIDColumn}, false);
            this.Relations.Add(this.relationStorageSystem_ShelfStack);
            this.relationFK_FCSwitch_FilerFMCSwitch = new global::System.Data.DataRelation("FK_FCSwitch_FilerFMCSwitch", new global::System.Data.DataColumn[] {
                        this.tableFCSwitch.SwitchIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFMCLusterSwitch.SwitchIDColumn}, false);
            this.Relations.Add(this.relationFK_FCSwitch_FilerFMCSwitch);
            this.relationFK_StorageSystem_FilerFMCSwitch = new global::System.Data.DataRelation("FK_StorageSystem_FilerFMCSwitch", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFMCLusterSwitch.ClusterIDColumn}, false);
            this.Relations.Add(this.relationFK_StorageSystem_FilerFMCSwitch);
            // Application storage can be reached from its application or from its filer.
            this.relationFK_Application_ApplicationStorage = new global::System.Data.DataRelation("FK_Application_ApplicationStorage", new global::System.Data.DataColumn[] {
                        this.tableApplication.AppIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableApplicationStorage.AppIDColumn}, false);
            this.Relations.Add(this.relationFK_Application_ApplicationStorage);
            this.relationFK_Filer_ApplicationStorage = new global::System.Data.DataRelation("FK_Filer_ApplicationStorage", new global::System.Data.DataColumn[] {
                        this.tableFiler.FilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableApplicationStorage.FilerIDColumn}, false);
            this.Relations.Add(this.relationFK_Filer_ApplicationStorage);
            this.relationFK_RaidGroup_RaidGroupDisks = new global::System.Data.DataRelation("FK_RaidGroup_RaidGroupDisks", new global::System.Data.DataColumn[] {
                        this.tableRaidGroup.RAIDGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableRaidGroupDisks.RAIDGroupIDColumn}, false);
            this.Relations.Add(this.relationFK_RaidGroup_RaidGroupDisks);
            // The two relations into the join table, so mapped LUNs are reached from an iGroup by
            // GetChildRows and then GetParentRow on each mapping row.
            this.relationFK_LUN_iGroupMappedLUN = new global::System.Data.DataRelation("FK_LUN_iGroupMappedLUN", new global::System.Data.DataColumn[] {
                        this.tableLUN.LUNIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIGroupMappedLUN.LUNIDColumn}, false);
            this.Relations.Add(this.relationFK_LUN_iGroupMappedLUN);
            this.relationFK_iGroup_iGroupMappedLUN = new global::System.Data.DataRelation("FK_iGroup_iGroupMappedLUN", new global::System.Data.DataColumn[] {
                        this.tableiGroup.iGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableIGroupMappedLUN.iGroupIDColumn}, false);
            this.Relations.Add(this.relationFK_iGroup_iGroupMappedLUN);
            // From here on the relations have no matching constraint, so these links are
            // navigation only. A child value is never checked against a parent, deleting a parent
            // leaves the child rows, and GetParentRow returns null for a child whose key matches
            // nothing. For example, deleting an HBA leaves iGroupMember rows that still hold its
            // HBA_ID.
            this.relationHBA_iGroupMember = new global::System.Data.DataRelation("HBA_iGroupMember", new global::System.Data.DataColumn[] {
                        this.tableHBA.HBA_IDColumn}, new global::System.Data.DataColumn[] {
                        this.tableiGroupMember.HBA_IDColumn}, false);
            this.Relations.Add(this.relationHBA_iGroupMember);
            // SnapMirror gets a relation for its source qtree only; its qtree value is not
            // checked, so a mirror may name a qtree that no longer exists.
            this.relationFK_Qtree_SnapMirror = new global::System.Data.DataRelation("FK_Qtree_SnapMirror", new global::System.Data.DataColumn[] {
                        this.tableQtree.QtreeIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapMirror.SrcQtreeIDColumn}, false);
            this.Relations.Add(this.relationFK_Qtree_SnapMirror);
            // MultiStore and FlexVol are related in both directions. This one groups volumes by
            // their vFilerID, while the next one finds the MultiStore whose RootStorageUnitID
            // equals a given FlexVolID.
            this.relationMultiStore_FlexVol = new global::System.Data.DataRelation("MultiStore_FlexVol", new global::System.Data.DataColumn[] {
                        this.tableMultiStore.vFilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFlexVol.vFilerIDColumn}, false);
            this.Relations.Add(this.relationMultiStore_FlexVol);
            // A root storage unit that is deleted leaves its MultiStore row, because this link
            // carries no constraint.
            this.relationFlexVol_MultiStore = new global::System.Data.DataRelation("FlexVol_MultiStore", new global::System.Data.DataColumn[] {
                        this.tableFlexVol.FlexVolIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableMultiStore.RootStorageUnitIDColumn}, false);
            this.Relations.Add(this.relationFlexVol_MultiStore);
            // VIF rows can be grouped by IPSpace, but deleting an IPSpace leaves them.
            this.relationIPSpace_VIF = new global::System.Data.DataRelation("IPSpace_VIF", new global::System.Data.DataColumn[] {
                        this.tableIPSpace.IPSpaceIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableVIF.IPSpaceIDColumn}, false);
            this.Relations.Add(this.relationIPSpace_VIF);
            // Exports, shares and LUNs can each be reached from a qtree through these relations,
            // but none of the three cascades from Qtree.
            this.relationQtree_NFSExport = new global::System.Data.DataRelation("Qtree_NFSExport", new global::System.Data.DataColumn[] {
                        this.tableQtree.QtreeIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNFSExport.QtreeIDColumn}, false);
            this.Relations.Add(this.relationQtree_NFSExport);
            this.relationQtree_CIFSShare = new global::System.Data.DataRelation("Qtree_CIFSShare", new global::System.Data.DataColumn[] {
                        this.tableQtree.QtreeIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableCIFSShare.QtreeIDColumn}, false);
            this.Relations.Add(this.relationQtree_CIFSShare);
            this.relationFK_Qtree_LUN = new global::System.Data.DataRelation("FK_Qtree_LUN", new global::System.Data.DataColumn[] {
                        this.tableQtree.QtreeIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.QtreeIDColumn}, false);
            this.Relations.Add(this.relationFK_Qtree_LUN);
            // Ports can be grouped by module. Only the SwitchID constraint removes ports, so a
            // module deleted on its own leaves its ports behind.
            this.relationFCSwitchModule_FCSwitchPort = new global::System.Data.DataRelation("FCSwitchModule_FCSwitchPort", new global::System.Data.DataColumn[] {
                        this.tableFCSwitchModule.ModuleIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableFCSwitchPort.ModuleIDColumn}, false);
            this.Relations.Add(this.relationFCSwitchModule_FCSwitchPort);
            // Zones can be grouped by zone set; deleting a zone set leaves its zones, which still
            // go with their switch.
            this.relationFK_ZoneSet_Zone = new global::System.Data.DataRelation("FK_ZoneSet_Zone", new global::System.Data.DataColumn[] {
                        this.tableZoneSet.ZoneSetIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableZone.ZoneSetIDColumn}, false);
            this.Relations.Add(this.relationFK_ZoneSet_Zone);
            // The child column is vifID, with that casing; because the set is case-sensitive, code
            // must use the exact name.
            this.relationVIF_NetworkInterface = new global::System.Data.DataRelation("VIF_NetworkInterface", new global::System.Data.DataColumn[] {
                        this.tableVIF.VIF_IDColumn}, new global::System.Data.DataColumn[] {
                        this.tableNetworkInterface.vifIDColumn}, false);
            this.Relations.Add(this.relationVIF_NetworkInterface);
            // DiskShelf gets two navigation parents, StorageSystem and ShelfStack, and neither is
            // enforced, so a shelf's ClusterID and StackID may disagree.
            this.relationStorageSystem_DiskShelf = new global::System.Data.DataRelation("StorageSystem_DiskShelf", new global::System.Data.DataColumn[] {
                        this.tableStorageSystem.ClusterIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableDiskShelf.ClusterIDColumn}, false);
            this.Relations.Add(this.relationStorageSystem_DiskShelf);
            this.relationShelfStack_DiskShelf = new global::System.Data.DataRelation("ShelfStack_DiskShelf", new global::System.Data.DataColumn[] {
                        this.tableShelfStack.StackIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableDiskShelf.StackIDColumn}, false);
            this.Relations.Add(this.relationShelfStack_DiskShelf);
            // SnapVault's source qtree link, unenforced like SnapMirror's.
            this.relationFK_Qtree_SnapVault = new global::System.Data.DataRelation("FK_Qtree_SnapVault", new global::System.Data.DataColumn[] {
                        this.tableQtree.QtreeIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableSnapVault.SrcQtreeIDColumn}, false);
            this.Relations.Add(this.relationFK_Qtree_SnapVault);
            // A LUN can also be linked to groups through IGroupMappedLUN, which is enforced. This
            // single-column link is separate, and nothing here keeps the two in step.
            this.relationiGroup_LUN = new global::System.Data.DataRelation("iGroup_LUN", new global::System.Data.DataColumn[] {
                        this.tableiGroup.iGroupIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.iGroupIDColumn}, false);
            this.Relations.Add(this.relationiGroup_LUN);
            // Host_LUN matches Host.HostID against LUN.SnapDriveHostID, so GetChildRows on a host
            // lists the LUNs that name it in that column.
            this.relationHost_LUN = new global::System.Data.DataRelation("Host_LUN", new global::System.Data.DataColumn[] {
                        this.tableHost.HostIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableLUN.SnapDriveHostIDColumn}, false);
            this.Relations.Add(this.relationHost_LUN);
            // A self-relation. GetParentRow on a MultiStore row returns the row whose vFilerID
            // equals its SourceVFilerID, and a row with a null SourceVFilerID has no parent.
            this.relationFK_MultiStore_MultiStore = new global::System.Data.DataRelation("FK_MultiStore_MultiStore", new global::System.Data.DataColumn[] {
                        this.tableMultiStore.vFilerIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableMultiStore.SourceVFilerIDColumn}, false);
            this.Relations.Add(this.relationFK_MultiStore_MultiStore);
            // The last relation gives MultiStore rows a navigation-only IPSpace parent; deleting
            // the IPSpace leaves them.
            this.relationIPSpace_MultiStore = new global::System.Data.DataRelation("IPSpace_MultiStore", new global::System.Data.DataColumn[] {
                        this.tableIPSpace.IPSpaceIDColumn}, new global::System.Data.DataColumn[] {
                        this.tableMultiStore.IPSpaceIDColumn}, false);
            this.Relations.Add(this.relationIPSpace_MultiStore);
        }
    }
}
