/*
 * Extends the DataManagerBasics typed DataSet with typed row classes for vendors, operating system
 * families and releases, and platform groups, families and models, and switches off the
 * missing-XML-comment warning until the end of the file. Each row's internal constructor caches
 * its owning typed table, and every column property reads or writes through that table's column
 * objects. Navigation between rows goes through named DataRelations: child getters return an empty
 * array when the relation is not registered, and parent properties call GetParentRow or
 * SetParentRow. The Dictionary properties rebuild a fresh name- or version-keyed lookup on every
 * read. PlatformModelRow adds null-aware lifecycle fields and an end-of-availability check.
 */
#pragma warning disable 1591

namespace com.galdalor.pelnevan.synergy.dbapi20 {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class DataManagerBasics : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class VendorRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DataManagerBasics.DriveRow[] GetDriveRows() {
                // The DataRelationCollection string indexer returns null for an unknown relation
                // name, so a data set built without this relation gives an empty array here
                // instead of an exception.
                if ((this.Table.ChildRelations["FK_drive_Vendor"] == null)) {
                    return new DriveRow[0];
                }
                else {
                    // GetChildRows returns the drives whose foreign key matches this vendor's key,
                    // and the cast only succeeds if the array it builds is typed as DriveRow[]. A
                    // plain DataRow[] would throw InvalidCastException.
                    return ((DriveRow[])(base.GetChildRows(this.Table.ChildRelations["FK_drive_Vendor"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DataManagerBasics.ShelfRow[] GetShelfRows() {
                // The same guard applies to shelves. Callers can loop over the result without a
                // null check, because both branches return an array.
                if ((this.Table.ChildRelations["FK_Shelf_Vendor"] == null)) {
                    return new ShelfRow[0];
                }
                else {
                    // Child rows come back in the child table's row order, not sorted, so callers
                    // that need an order must sort for themselves.
                    return ((ShelfRow[])(base.GetChildRows(this.Table.ChildRelations["FK_Shelf_Vendor"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DataManagerBasics.SwitchRow[] GetSwitchRows() {
                // An unregistered relation and a vendor with no switches both give a zero-length
                // array, so the caller cannot tell the two cases apart.
                if ((this.Table.ChildRelations["FK_Switch_Vendor"] == null)) {
                    return new SwitchRow[0];
                }
                else {
                    // Rows that are deleted but not yet accepted are skipped by GetChildRows in
                    // its default (current) version.
                    return ((SwitchRow[])(base.GetChildRows(this.Table.ChildRelations["FK_Switch_Vendor"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DataManagerBasics.SwitchModuleRow[] GetSwitchModuleRows() {
                // This uses the same empty-array fallback as the other vendor child getters.
                if ((this.Table.ChildRelations["FK_SwitchModule_Vendor"] == null)) {
                    return new SwitchModuleRow[0];
                }
                else {
                    // The cast to SwitchModuleRow[] needs the switch module table to produce
                    // arrays of that type.
                    return ((SwitchModuleRow[])(base.GetChildRows(this.Table.ChildRelations["FK_SwitchModule_Vendor"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class OperatingSystemFamilyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Holds the typed table once, so each column property indexes by a DataColumn object
            /// instead of looking up a column name on every access.
            /// </summary>
            private OperatingSystemFamilyDataTable tableOperatingSystemFamily;

            /// <summary>
            /// Returns all of this object's OperatingSystemRelease rows as a Dictionary. Keys
            /// are ready for display with format "Family Version". 
            /// </summary>
            public System.Collections.Generic.Dictionary<string, OperatingSystemReleaseRow> OperatingSystemReleases {
                get {
                    // A new dictionary is built on every read, so repeated access in a loop
                    // repeats the child-row lookup. Changes made to the returned dictionary are
                    // never stored back into the rows.
                    var result = new System.Collections.Generic.Dictionary<string, OperatingSystemReleaseRow>();
                    foreach (OperatingSystemReleaseRow os in this.GetOperatingSystemReleaseRows()) {
                        // Dictionary.Add throws ArgumentException when two releases of this family
                        // share a Version, because both would give the same key. For example, Name
                        // "Alpha" with Version "2.0" gives the key "Alpha 2.0".
                        result.Add(string.Format("{0} {1}", Name, os.Version), os);
                    }
                    return result;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal OperatingSystemFamilyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // The row is created by its own table's NewRow path, so this.Table is already an
                // OperatingSystemFamilyDataTable here. The cast would throw if the row were
                // attached to any other table type.
                this.tableOperatingSystemFamily = ((OperatingSystemFamilyDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int VendorId {
                get {
                    // A non-null column is assumed: unboxing DBNull to int throws
                    // InvalidCastException directly, with no StrongTypingException wrapper.
                    return ((int)(this[this.tableOperatingSystemFamily.VendorIdColumn]));
                }
                set {
                    // Writing a key column directly changes which vendor the row points to without
                    // checking that such a vendor exists, unless a foreign key constraint in the
                    // data set enforces it.
                    this[this.tableOperatingSystemFamily.VendorIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FamilyId {
                get {
                    // FamilyId is the key that OperatingSystemReleaseRow.FamilyId refers to
                    // through the OperatingSystemFamily_OperatingSystemRelease relation.
                    return ((int)(this[this.tableOperatingSystemFamily.FamilyIdColumn]));
                }
                set {
                    this[this.tableOperatingSystemFamily.FamilyIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    // Name becomes the first half of every key in OperatingSystemReleases, so
                    // renaming a family changes the keys callers get from then on.
                    return ((string)(this[this.tableOperatingSystemFamily.NameColumn]));
                }
                set {
                    this[this.tableOperatingSystemFamily.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public VendorRow VendorRow {
                get {
                    // GetParentRow returns null when no vendor row matches VendorId, so callers,
                    // including the VendorRow shortcuts on release rows, must handle a null
                    // result.
                    return ((VendorRow)(this.GetParentRow(this.Table.ParentRelations["Vendor_OperatingSystemFamily"])));
                }
                set {
                    // SetParentRow copies the vendor's key into this row's VendorId column, which
                    // is the same value the VendorId setter writes.
                    this.SetParentRow(value, this.Table.ParentRelations["Vendor_OperatingSystemFamily"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public OperatingSystemReleaseRow[] GetOperatingSystemReleaseRows() {
                // If the relation is not registered the family reports no releases, and
                // OperatingSystemReleases then returns an empty dictionary.
                if ((this.Table.ChildRelations["OperatingSystemFamily_OperatingSystemRelease"] == null)) {
                    return new OperatingSystemReleaseRow[0];
                }
                else {
                    // These are the rows that OperatingSystemReleases turns into its display-keyed
                    // dictionary.
                    return ((OperatingSystemReleaseRow[])(base.GetChildRows(this.Table.ChildRelations["OperatingSystemFamily_OperatingSystemRelease"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class OperatingSystemReleaseRow : global::System.Data.DataRow {
            
            /// <summary>
            /// This is the cached typed table that every column property of a release row reads
            /// from.
            /// </summary>
            private OperatingSystemReleaseDataTable tableOperatingSystemRelease;

            public VendorRow VendorRow {
                // Goes from the release up to its family and then to the family's vendor. If the
                // release has no parent family, OperatingSystemFamilyRow is null and this line
                // throws NullReferenceException.
                get { return OperatingSystemFamilyRow.VendorRow; }
            }

            /// <summary>
            /// Returns all of this object's BoundPlatformOS rows as a Dictionary. Keys are
            /// PlatformModel.Name. Built for easy enumeration for reports and statistics.
            /// </summary>
            public System.Collections.Generic.Dictionary<string, BoundPlatformOSRow> Platforms {
                get {
                    // Rebuilt on each read from the current BoundPlatformOS child rows. The
                    // dictionary is a snapshot and does not follow later changes to the rows.
                    var result = new System.Collections.Generic.Dictionary<string, BoundPlatformOSRow>();
                    foreach (BoundPlatformOSRow row in this.GetBoundPlatformOSRows()) {
                        // Keys are model names, so two bound rows whose models share a Name make
                        // Add throw ArgumentException. Each row's PlatformModelRow is resolved
                        // once per iteration.
                        result.Add(row.PlatformModelRow.Name, row);
                    }
                    return result;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal OperatingSystemReleaseRow(global::System.Data.DataRowBuilder rb) : base(rb) {
                // Caches the typed table, as the other row constructors do, before any column
                // property is used.
                this.tableOperatingSystemRelease = ((OperatingSystemReleaseDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime ReleaseDate {
                get {
                    // ReleaseDate has no null check, so a DBNull value surfaces as a bare
                    // InvalidCastException.
                    return ((global::System.DateTime)(this[this.tableOperatingSystemRelease.ReleaseDateColumn]));
                }
                set {
                    this[this.tableOperatingSystemRelease.ReleaseDateColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Version {
                get {
                    // Version is the second half of the family's dictionary key and the key used
                    // by PlatformModelRow.VersionedSelves.
                    return ((string)(this[this.tableOperatingSystemRelease.VersionColumn]));
                }
                set {
                    this[this.tableOperatingSystemRelease.VersionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int OSId {
                get {
                    // OSId is the parent key matched by the FK_BoundPlatformOS_OS and
                    // FK_OperatingSystemRelease_CardSlotPreferences relations.
                    return ((int)(this[this.tableOperatingSystemRelease.OSIdColumn]));
                }
                set {
                    this[this.tableOperatingSystemRelease.OSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FamilyId {
                get {
                    // FamilyId links this release to its family. The OperatingSystemFamilyRow
                    // property and the VendorRow shortcut both resolve through it.
                    return ((int)(this[this.tableOperatingSystemRelease.FamilyIdColumn]));
                }
                set {
                    // Setting FamilyId moves the release to another family. The old family's
                    // OperatingSystemReleases stops listing it on its next read.
                    this[this.tableOperatingSystemRelease.FamilyIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public OperatingSystemFamilyRow OperatingSystemFamilyRow {
                get {
                    // Returns null when no family matches FamilyId. That null then makes the
                    // VendorRow shortcut fail.
                    return ((OperatingSystemFamilyRow)(this.GetParentRow(this.Table.ParentRelations["OperatingSystemFamily_OperatingSystemRelease"])));
                }
                set {
                    // Copies the new family's key into FamilyId, so this setter and the FamilyId
                    // setter are two ways of making the same change.
                    this.SetParentRow(value, this.Table.ParentRelations["OperatingSystemFamily_OperatingSystemRelease"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public CardSlotPreferencesRow[] GetCardSlotPreferencesRows() {
                // A release with no registered card slot relation reports no preferences rather
                // than failing.
                if ((this.Table.ChildRelations["FK_OperatingSystemRelease_CardSlotPreferences"] == null)) {
                    return new CardSlotPreferencesRow[0];
                }
                else {
                    // The cast needs the child table to build CardSlotPreferencesRow arrays.
                    return ((CardSlotPreferencesRow[])(base.GetChildRows(this.Table.ChildRelations["FK_OperatingSystemRelease_CardSlotPreferences"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSRow[] GetBoundPlatformOSRows() {
                // An empty array here makes the Platforms property return an empty dictionary.
                if ((this.Table.ChildRelations["FK_BoundPlatformOS_OS"] == null)) {
                    return new BoundPlatformOSRow[0];
                }
                else {
                    // These are the binding rows that tie this release to platform models, and
                    // Platforms keys them by model name.
                    return ((BoundPlatformOSRow[])(base.GetChildRows(this.Table.ChildRelations["FK_BoundPlatformOS_OS"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class PlatformGroupRow : global::System.Data.DataRow {
            
            /// <summary>
            /// This is the cached typed table that the platform group's column properties read
            /// from.
            /// </summary>
            private PlatformGroupDataTable tablePlatformGroup;

            /// <summary>
            /// Returns all of this object's PlatformFamily rows as a Dictionary. Keys are
            /// PlatformFamily.Name, which must be unique for lookup purposes.
            /// </summary>
            public System.Collections.Generic.Dictionary<string, PlatformFamilyRow> PlatformFamilies {
                get {
                    // Built fresh each time, with one entry per child family, keyed by family
                    // name.
                    var result = new System.Collections.Generic.Dictionary<string, PlatformFamilyRow>();
                    foreach (PlatformFamilyRow row in this.GetPlatformFamilyRows()) {
                        // The indexer assignment overwrites instead of throwing, so when two
                        // families share a Name the one that comes later in GetPlatformFamilyRows
                        // silently wins and the other becomes unreachable.
                        result[row.Name] = row;
                    }
                    return result;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal PlatformGroupRow(global::System.Data.DataRowBuilder rb) : base(rb) {
                // Sets up the cached table before any column property can be read.
                this.tablePlatformGroup = ((PlatformGroupDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int VendorId {
                get {
                    // Reading this when the column holds DBNull throws InvalidCastException with
                    // no wrapper.
                    return ((int)(this[this.tablePlatformGroup.VendorIdColumn]));
                }
                set {
                    this[this.tablePlatformGroup.VendorIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformGroupId {
                get {
                    // PlatformGroupId is the parent key that PlatformFamilyRow.PlatformGroupId
                    // points at.
                    return ((int)(this[this.tablePlatformGroup.PlatformGroupIdColumn]));
                }
                set {
                    this[this.tablePlatformGroup.PlatformGroupIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    // Group names are not used as keys anywhere in this file. Only family and
                    // model names key its dictionaries.
                    return ((string)(this[this.tablePlatformGroup.NameColumn]));
                }
                set {
                    this[this.tablePlatformGroup.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public VendorRow VendorRow {
                get {
                    // Returns null when VendorId matches no vendor, and
                    // PlatformFamilyRow.VendorRow passes that null on to its caller.
                    return ((VendorRow)(this.GetParentRow(this.Table.ParentRelations["Vendor_PlatformGroup"])));
                }
                set {
                    // Writes the vendor's key into VendorId through the Vendor_PlatformGroup
                    // relation.
                    this.SetParentRow(value, this.Table.ParentRelations["Vendor_PlatformGroup"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PlatformFamilyRow[] GetPlatformFamilyRows() {
                // An unregistered relation makes PlatformFamilies empty rather than throwing.
                if ((this.Table.ChildRelations["PlatformGroup_PlatformFamily"] == null)) {
                    return new PlatformFamilyRow[0];
                }
                else {
                    // These are the family rows that PlatformFamilies turns into a name-keyed
                    // dictionary.
                    return ((PlatformFamilyRow[])(base.GetChildRows(this.Table.ChildRelations["PlatformGroup_PlatformFamily"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class PlatformFamilyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// This is the cached typed table that the platform family's column properties read
            /// from.
            /// </summary>
            private PlatformFamilyDataTable tablePlatformFamily;

            public VendorRow VendorRow {
                // Resolves the vendor through the parent group. It throws NullReferenceException
                // when the family has no group, and returns null when the group has no vendor.
                get { return PlatformGroupRow.VendorRow; }
            }
            /// <summary>
            /// Returns all of this object's PlatformModel rows as a Dictionary. Keys are
            /// PlatformModel.Name, which must be unique for lookup purposes.
            /// </summary>
            public System.Collections.Generic.Dictionary<string, PlatformModelRow>Platforms {
                get {
                    // A new dictionary of this family's models is made on each read.
                    var result = new System.Collections.Generic.Dictionary<string, PlatformModelRow>();
                    foreach (var row in this.GetPlatformModelRows()) {
                    // Duplicate model names within one family overwrite each other here, and the
                    // last one listed is kept. VersionedSelves and
                    // OperatingSystemReleaseRow.Platforms use Add and throw on duplicates instead.
                    result[row.Name] = row;
                    }
                    return result;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal PlatformFamilyRow(global::System.Data.DataRowBuilder rb) : base(rb) {
                // The typed table must be cached before any column accessor runs, because they all
                // index through it.
                this.tablePlatformFamily = ((PlatformFamilyDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformFamilyId {
                get {
                    // PlatformFamilyId is the key that PlatformModelRow.PlatformFamilyId refers to
                    // through the PlatformFamily_Platform relation.
                    return ((int)(this[this.tablePlatformFamily.PlatformFamilyIdColumn]));
                }
                set {
                    this[this.tablePlatformFamily.PlatformFamilyIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    // Name is the key under which this family appears in
                    // PlatformGroupRow.PlatformFamilies.
                    return ((string)(this[this.tablePlatformFamily.NameColumn]));
                }
                set {
                    this[this.tablePlatformFamily.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformGroupId {
                get {
                    return ((int)(this[this.tablePlatformFamily.PlatformGroupIdColumn]));
                }
                set {
                    // Changing PlatformGroupId moves the family to another group, and with it the
                    // vendor that VendorRow reports.
                    this[this.tablePlatformFamily.PlatformGroupIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string EmbedsInShelf {
                get {
                    // EmbedsInShelf is stored as a string, not a bool. It has no null check, so
                    // DBNull throws InvalidCastException.
                    return ((string)(this[this.tablePlatformFamily.EmbedsInShelfColumn]));
                }
                set {
                    this[this.tablePlatformFamily.EmbedsInShelfColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PlatformGroupRow PlatformGroupRow {
                get {
                    // Returns null when no group matches PlatformGroupId. The VendorRow shortcut
                    // on this class dereferences that result without checking it.
                    return ((PlatformGroupRow)(this.GetParentRow(this.Table.ParentRelations["PlatformGroup_PlatformFamily"])));
                }
                set {
                    // Copies the group's key into PlatformGroupId.
                    this.SetParentRow(value, this.Table.ParentRelations["PlatformGroup_PlatformFamily"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PlatformModelRow[] GetPlatformModelRows() {
                // With no relation registered, the family reports no models and Platforms is
                // empty.
                if ((this.Table.ChildRelations["PlatformFamily_Platform"] == null)) {
                    return new PlatformModelRow[0];
                }
                else {
                    // These are the model rows keyed by name in the Platforms property.
                    return ((PlatformModelRow[])(base.GetChildRows(this.Table.ChildRelations["PlatformFamily_Platform"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class PlatformModelRow : global::System.Data.DataRow {
            
            /// <summary>
            /// This is the cached typed table that every PlatformModel column, null test and null
            /// setter reads from.
            /// </summary>
            private PlatformModelDataTable tablePlatformModel;

            public VendorRow VendorRow {
                // Goes up three levels, from model to family to group to vendor. A missing family
                // or group along the way throws NullReferenceException, and a missing vendor gives
                // null.
                get { return PlatformFamilyRow.VendorRow; }
            }

            /// <summary>
            /// Returns all of this object's BoundPlatformOS rows as a Dictionary. Keys are
            /// OperatingSystemRelease.Version. Built for easy enumeration for reports and
            /// statistics.
            /// </summary>
            public System.Collections.Generic.Dictionary<string, BoundPlatformOSRow> VersionedSelves {
                get{
                    // Rebuilt on every read from this model's BoundPlatformOS rows, so it is a
                    // snapshot.
                    var result = new System.Collections.Generic.Dictionary<string, BoundPlatformOSRow>();
                    foreach (var row in this.GetBoundPlatformOSRows()) {
                        // Keys are release versions only, not family plus version. Two bindings to
                        // releases with the same Version string, even from different families,
                        // make Add throw ArgumentException.
                        result.Add(row.OperatingSystemReleaseRow.Version, row);
                    }
                    return result;
                }
            }

            /// <summary>
            /// Returns true iff we know there's an end of availability date, and it was in the
            /// past. 
            /// </summary>
            public bool IsPastKnownEndOfAvailability() {
                // Measures against the local clock. Calls made at different moments can give
                // different answers for the same row.
                return IsPastKnownEndOfAvailability(System.DateTime.Now);
            }

            /// <summary>
            /// Returns true iff we know there's an end of availability date, and it was in the
            /// past, measuring from when. 
            /// </summary>
            public bool IsPastKnownEndOfAvailability(System.DateTime when) {
                // A null EOA counts as "not known to have ended", so the method returns false
                // instead of letting the EOA getter throw StrongTypingException.
                if (IsEOANull()) return false;
                // The comparison is strict and ignores DateTimeKind. An EOA equal to when returns
                // false, and one tick earlier returns true.
                return (EOA < when);
            }

            /// <summary>
            /// Does this model embed in some shelf? 
            /// </summary>
            public bool IsEmbedded() {
                // The answer rests only on how many embedded shelf detail rows come back for this
                // model. None of the model's own columns are read.
                var esd = this.GetEmbeddedPlatformShelfDetailRows();
                // A single detail row is enough to return true. An empty array returns false.
                return esd.Length != 0;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal PlatformModelRow(global::System.Data.DataRowBuilder rb) : base(rb) {
                // Caches the typed table for all the column properties below, most of which may
                // hold DBNull.
                this.tablePlatformModel = ((PlatformModelDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformModelId {
                get {
                    // PlatformModelId is the parent key for this model's BoundPlatformOS rows.
                    return ((int)(this[this.tablePlatformModel.PlatformModelIdColumn]));
                }
                set {
                    this[this.tablePlatformModel.PlatformModelIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformFamilyId {
                get {
                    // PlatformFamilyId links the model to its family, and the PlatformFamilyRow
                    // and VendorRow properties resolve through it.
                    return ((int)(this[this.tablePlatformModel.PlatformFamilyIdColumn]));
                }
                set {
                    this[this.tablePlatformModel.PlatformFamilyIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string IsClustered {
                get {
                    // IsClustered is a string column with no null check, so DBNull throws
                    // InvalidCastException.
                    return ((string)(this[this.tablePlatformModel.IsClusteredColumn]));
                }
                set {
                    this[this.tablePlatformModel.IsClusteredColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Name {
                get {
                    // Name is the key for this model in PlatformFamilyRow.Platforms and
                    // OperatingSystemReleaseRow.Platforms, so renaming it changes the keys in
                    // both.
                    return ((string)(this[this.tablePlatformModel.NameColumn]));
                }
                set {
                    this[this.tablePlatformModel.NameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal MinRootVolume_GiB {
                get {
                    try {
                        // This column may hold DBNull. Call IsMinRootVolume_GiBNull first, or be
                        // ready to catch the exception below.
                        return ((decimal)(this[this.tablePlatformModel.MinRootVolume_GiBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The InvalidCastException raised by unboxing DBNull is wrapped in a
                        // StrongTypingException that keeps the original exception as its inner
                        // exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'MinRootVolume_GiB\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.MinRootVolume_GiBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EthernetPortCount {
                get {
                    try {
                        // A null EthernetPortCount is reported through StrongTypingException, not
                        // by returning zero, so an unknown count is never read as a count of zero.
                        return ((int)(this[this.tablePlatformModel.EthernetPortCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EthernetPortCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.EthernetPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FCPortCount {
                get {
                    try {
                        // Like the other nullable counts, this needs an IsFCPortCountNull check
                        // before reading if an exception is unwanted.
                        return ((int)(this[this.tablePlatformModel.FCPortCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'FCPortCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.FCPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PCISlotCount {
                get {
                    try {
                        // A null slot count throws StrongTypingException, so code that adds up
                        // slots should skip null rows first.
                        return ((int)(this[this.tablePlatformModel.PCISlotCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'PCISlotCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.PCISlotCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_IsEnabled {
                get {
                    try {
                        // This nullable string column throws StrongTypingException on DBNull,
                        // unlike the non-null string columns above it.
                        return ((string)(this[this.tablePlatformModel.SDS_IsEnabledColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_IsEnabled\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.SDS_IsEnabledColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_SingleEnclosureCluster {
                get {
                    try {
                        // This is a nullable int that is wrapped the same way as the other counts.
                        return ((int)(this[this.tablePlatformModel.SDS_SingleEnclosureClusterColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_SingleEnclosureCluster\' in table \'PlatformModel\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.SDS_SingleEnclosureClusterColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_CanDrawVisio {
                get {
                    try {
                        // This is a nullable string. Check IsSDS_CanDrawVisioNull before reading
                        // it.
                        return ((string)(this[this.tablePlatformModel.SDS_CanDrawVisioColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_CanDrawVisio\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.SDS_CanDrawVisioColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal RackUnits {
                get {
                    try {
                        // Stored as decimal, so fractional rack heights are kept exactly. A null
                        // value throws StrongTypingException.
                        return ((decimal)(this[this.tablePlatformModel.RackUnitsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'RackUnits\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.RackUnitsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOA {
                get {
                    try {
                        // IsPastKnownEndOfAvailability reads this only after IsEOANull returns
                        // false, so the exception path cannot be reached from that method.
                        return ((global::System.DateTime)(this[this.tablePlatformModel.EOAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOA\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.EOAColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOL {
                get {
                    try {
                        // Nothing in this file reads EOL. A null value throws
                        // StrongTypingException here.
                        return ((global::System.DateTime)(this[this.tablePlatformModel.EOLColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOL\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.EOLColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOS {
                get {
                    try {
                        // EOS is a nullable date that follows the same throw-on-null rule as EOA
                        // and EOL.
                        return ((global::System.DateTime)(this[this.tablePlatformModel.EOSColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOS\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.EOSColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal WeightLoaded_g {
                get {
                    try {
                        // This is a nullable decimal. A null value raises StrongTypingException
                        // and is never turned into zero.
                        return ((decimal)(this[this.tablePlatformModel.WeightLoaded_gColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'WeightLoaded_g\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.WeightLoaded_gColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SASPortCount {
                get {
                    try {
                        // This nullable count is read under the same rule as EthernetPortCount and
                        // FCPortCount.
                        return ((int)(this[this.tablePlatformModel.SASPortCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SASPortCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.SASPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int MaxEmbeddedDriveCount {
                get {
                    try {
                        // Check IsMaxEmbeddedDriveCountNull first. Nothing here checks that it is
                        // at least MinEmbeddedDriveCount.
                        return ((int)(this[this.tablePlatformModel.MaxEmbeddedDriveCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxEmbeddedDriveCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.MaxEmbeddedDriveCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int MinEmbeddedDriveCount {
                get {
                    try {
                        // This is a nullable lower bound on embedded drives, with no check against
                        // the maximum.
                        return ((int)(this[this.tablePlatformModel.MinEmbeddedDriveCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MinEmbeddedDriveCount\' in table \'PlatformModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablePlatformModel.MinEmbeddedDriveCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PlatformFamilyRow PlatformFamilyRow {
                get {
                    // Returns null when PlatformFamilyId matches no family. VendorRow then throws
                    // NullReferenceException when it dereferences that null.
                    return ((PlatformFamilyRow)(this.GetParentRow(this.Table.ParentRelations["PlatformFamily_Platform"])));
                }
                set {
                    // Copies the family's key into PlatformFamilyId, which moves the model into
                    // that family's Platforms dictionary.
                    this.SetParentRow(value, this.Table.ParentRelations["PlatformFamily_Platform"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMinRootVolume_GiBNull() {
                // DataRow.IsNull tests the current value for DBNull, so this works as the guard
                // for the MinRootVolume_GiB getter.
                return this.IsNull(this.tablePlatformModel.MinRootVolume_GiBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMinRootVolume_GiBNull() {
                // Convert.DBNull is DBNull.Value. After this call, the MinRootVolume_GiB getter
                // throws StrongTypingException until a value is set again.
                this[this.tablePlatformModel.MinRootVolume_GiBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEthernetPortCountNull() {
                // Returns true when the Ethernet count is unknown. Read the count only when this
                // returns false.
                return this.IsNull(this.tablePlatformModel.EthernetPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEthernetPortCountNull() {
                // Marks the Ethernet count as unknown. This is different from setting it to zero.
                this[this.tablePlatformModel.EthernetPortCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsFCPortCountNull() {
                // This is the guard for reading FCPortCount without an exception.
                return this.IsNull(this.tablePlatformModel.FCPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetFCPortCountNull() {
                // Stores DBNull.Value, so a later FCPortCount read throws.
                this[this.tablePlatformModel.FCPortCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPCISlotCountNull() {
                // This is the guard for reading PCISlotCount safely.
                return this.IsNull(this.tablePlatformModel.PCISlotCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPCISlotCountNull() {
                // Clears the slot count to DBNull.
                this[this.tablePlatformModel.PCISlotCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_IsEnabledNull() {
                // This is the guard for the SDS_IsEnabled string getter.
                return this.IsNull(this.tablePlatformModel.SDS_IsEnabledColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_IsEnabledNull() {
                // Clears SDS_IsEnabled, so the getter throws until the column is set again.
                this[this.tablePlatformModel.SDS_IsEnabledColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_SingleEnclosureClusterNull() {
                // This is the guard for reading SDS_SingleEnclosureCluster.
                return this.IsNull(this.tablePlatformModel.SDS_SingleEnclosureClusterColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_SingleEnclosureClusterNull() {
                // Sets SDS_SingleEnclosureCluster to DBNull.
                this[this.tablePlatformModel.SDS_SingleEnclosureClusterColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_CanDrawVisioNull() {
                // This is the guard for the SDS_CanDrawVisio getter.
                return this.IsNull(this.tablePlatformModel.SDS_CanDrawVisioColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_CanDrawVisioNull() {
                // Clears SDS_CanDrawVisio to DBNull.
                this[this.tablePlatformModel.SDS_CanDrawVisioColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsRackUnitsNull() {
                // This is the guard for reading RackUnits.
                return this.IsNull(this.tablePlatformModel.RackUnitsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetRackUnitsNull() {
                // Marks RackUnits as unknown.
                this[this.tablePlatformModel.RackUnitsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOANull() {
                // A true result makes IsPastKnownEndOfAvailability return false for every value of
                // when.
                return this.IsNull(this.tablePlatformModel.EOAColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOANull() {
                // Clearing EOA makes the model count as never past end of availability.
                this[this.tablePlatformModel.EOAColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOLNull() {
                // This is the guard for reading EOL.
                return this.IsNull(this.tablePlatformModel.EOLColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOLNull() {
                // Clears EOL to DBNull.
                this[this.tablePlatformModel.EOLColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOSNull() {
                // This is the guard for reading EOS.
                return this.IsNull(this.tablePlatformModel.EOSColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOSNull() {
                // Clears EOS to DBNull.
                this[this.tablePlatformModel.EOSColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsWeightLoaded_gNull() {
                // This is the guard for reading WeightLoaded_g.
                return this.IsNull(this.tablePlatformModel.WeightLoaded_gColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetWeightLoaded_gNull() {
                // Marks the loaded weight as unknown.
                this[this.tablePlatformModel.WeightLoaded_gColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSASPortCountNull() {
                // This is the guard for reading SASPortCount.
                return this.IsNull(this.tablePlatformModel.SASPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSASPortCountNull() {
                // Clears the SAS port count to DBNull.
                this[this.tablePlatformModel.SASPortCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMaxEmbeddedDriveCountNull() {
                // This is the guard for the upper embedded drive bound.
                return this.IsNull(this.tablePlatformModel.MaxEmbeddedDriveCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMaxEmbeddedDriveCountNull() {
                // Clears MaxEmbeddedDriveCount to DBNull.
                this[this.tablePlatformModel.MaxEmbeddedDriveCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMinEmbeddedDriveCountNull() {
                // This is the guard for the lower embedded drive bound.
                return this.IsNull(this.tablePlatformModel.MinEmbeddedDriveCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMinEmbeddedDriveCountNull() {
                // Clears MinEmbeddedDriveCount. Setting one bound to null leaves the other bound
                // as it was.
                this[this.tablePlatformModel.MinEmbeddedDriveCountColumn] = global::System.Convert.DBNull;
            }
        }
    }
}

#pragma warning restore 1591
