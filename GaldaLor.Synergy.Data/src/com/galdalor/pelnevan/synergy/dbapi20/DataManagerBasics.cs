/*
 * Holds the catalogue as one DataSet of typed tables and named relations, and exposes each table
 * through a read-only property backed by a cached field. Every path that builds or replaces the
 * schema ends by binding those cached fields, mostly through InitVars, which looks up each table
 * and relation by its fixed name. These paths are the parameterless constructor, the serialization
 * constructor, InitializeDerivedDataSet, Clone and ReadXmlSerializable. Deserialization takes one
 * of three routes: binary content already restored by the base class, an embedded schema read into
 * a scratch DataSet whose tables are rebuilt as typed tables and merged in, or a schema read
 * straight into this set. The constructors attach SchemaChanged to the Tables and Relations
 * collections only after their initial setup has run. A table or relation missing from the loaded
 * schema leaves its field, and so its property, null.
 */
namespace com.galdalor.pelnevan.synergy.dbapi20 {
    using System;
    using System.Data;
    using System.Xml;
    using System.Runtime.Serialization;
    using System.Xml.Schema;
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("DataManagerBasics")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
    public partial class DataManagerBasics : DataSet {
        
        /// <summary>
        /// Typed table references that the properties below return. InitVars reassigns each one
        /// from Tables by its fixed name, so a field is null whenever the set holds no table of
        /// that name.
        /// </summary>
        private VendorDataTable tableVendor;
        
        private OperatingSystemReleaseDataTable tableOperatingSystemRelease;
        
        private OperatingSystemFamilyDataTable tableOperatingSystemFamily;
        
        private PlatformGroupDataTable tablePlatformGroup;
        
        private PlatformFamilyDataTable tablePlatformFamily;
        
        private PlatformModelDataTable tablePlatformModel;
        
        private BoundPlatformOSDataTable tableBoundPlatformOS;
        
        private BoundPlatformOSShelfDataTable tableBoundPlatformOSShelf;
        
        private BoundPlatformOSDriveDataTable tableBoundPlatformOSDrive;
        
        private DriveDataTable tableDrive;
        
        private ShelfDataTable tableShelf;
        
        private EmbeddedPlatformShelfDetailDataTable tableEmbeddedPlatformShelfDetail;
        
        private BoundShelfDriveDataTable tableBoundShelfDrive;
        
        private SwitchDataTable tableSwitch;
        
        private SDSCardModelDataTable tableSDSCardModel;
        
        private SwitchModuleDataTable tableSwitchModule;
        
        private CardDataTable tableCard;
        
        private CardSlotPreferencesDataTable tableCardSlotPreferences;
        
        /// <summary>
        /// One field per named relation between the tables above. InitVars fills them by name after
        /// the table fields are bound.
        /// </summary>
        private DataRelation relationFK_Drive_BoundShelfDrive;
        
        private DataRelation relationFK_PlatformModel_CardSlotPreferences;
        
        private DataRelation relationFK_OperatingSystemRelease_CardSlotPreferences;
        
        private DataRelation relationVendor_OperatingSystemFamily;
        
        private DataRelation relationOperatingSystemFamily_OperatingSystemRelease;
        
        private DataRelation relationVendor_PlatformGroup;
        
        private DataRelation relationPlatformGroup_PlatformFamily;
        
        private DataRelation relationPlatformFamily_Platform;
        
        private DataRelation relationFK_BoundPlatformOS_OS;
        
        private DataRelation relationPlatformModel_BoundPlatformOS;
        
        private DataRelation relationFK_BoundPlatformShelfLimit_BoundPlatform;
        
        private DataRelation relationFK_BoundPlatformDriveLimit_BoundPlatform;
        
        private DataRelation relationFK_BoundPlatformDriveLimit_Drive;
        
        private DataRelation relationFK_drive_Vendor;
        
        private DataRelation relationFK_BoundPlatformShelfLimit_Shelf;
        
        private DataRelation relationFK_Shelf_Vendor;
        
        private DataRelation relationFK_BoundEmbeddedPlatform_Shelfs;
        
        private DataRelation relationPlatformModel_EmbeddedPlatformShelfDetail;
        
        private DataRelation relationFK_BoundShelf_Shelf;
        
        private DataRelation relationFK_Switch_Vendor;
        
        private DataRelation relationFK_SwitchModule_Vendor;
        
        /// <summary>
        /// Defaults to IncludeSchema, so unless a caller changes it the serialized form carries the
        /// schema along with the data. The property override and Clone read and copy this field.
        /// </summary>
        private global::System.Data.SchemaSerializationMode _schemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public DataManagerBasics() {
            // BeginInit and EndInit bracket InitClass so the DataSet treats the schema setup as
            // one initialization step, as ISupportInitialize defines.
            this.BeginInit();
            this.InitClass();
            // One handler instance is attached to both collections, so it hears about tables and
            // relations being added or removed. Because it is attached after InitClass, the schema
            // set up there does not raise it.
            System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler1 as global::System.ComponentModel.CollectionChangeEventHandler;;
            this.Relations.CollectionChanged += schemaChangedHandler1;
            this.EndInit();
        }
        
        /// <summary>
        /// Deserialization constructor. Passing false to the base constructor stops DataSet from
        /// building the schema itself, so this body decides how the schema is restored from the
        /// stored values.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected DataManagerBasics(SerializationInfo info, StreamingContext context) : 
                base(info, context, false) {
            // In binary format the base constructor restores tables, relations and rows itself, so
            // only the cached fields are bound here. InitVars(false) skips each table's own
            // InitVars, and the early return also skips GetSerializationData and the later handler
            // wiring.
            if ((this.IsBinarySerialized(info, context) == true)) {
                this.InitVars(false);
                global::System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler1 = new global::System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
                this.Tables.CollectionChanged += schemaChangedHandler1;
                this.Relations.CollectionChanged += schemaChangedHandler1;
                return;
            }
            // The schema is stored as a string under the "XmlSchema" key, and both XML routes
            // parse it. The rows are loaded separately by GetSerializationData at the end.
            string strSchema = ((string)(info.GetValue("XmlSchema", typeof(string))));
            // With an embedded schema, the string is first parsed into a scratch DataSet, and each
            // known table is rebuilt here from its plain counterpart as a typed table. This means
            // the typed tables, not plain DataTables, end up in this set.
            if ((this.DetermineSchemaSerializationMode(info, context) == global::System.Data.SchemaSerializationMode.IncludeSchema)) {
                DataSet ds = new DataSet();
                // The string is wrapped in a StringReader and an XmlTextReader so ReadXmlSchema
                // can parse it from memory. Only the schema, not the rows, reaches ds.
                ds.ReadXmlSchema((System.Xml.XmlReader )(new System.Xml.XmlTextReader(new System.IO.StringReader(strSchema))));
                // Each name is checked on its own, so a schema without a given table leaves that
                // typed table out, and the matching property returns null after InitVars.
                if ((ds.Tables["Vendor"] != null)) {
                    base.Tables.Add(new VendorDataTable(ds.Tables["Vendor"]));
                }
                if ((ds.Tables["OperatingSystemRelease"] != null)) {
                    base.Tables.Add(new OperatingSystemReleaseDataTable(ds.Tables["OperatingSystemRelease"]));
                }
                if ((ds.Tables["OperatingSystemFamily"] != null)) {
                    base.Tables.Add(new OperatingSystemFamilyDataTable(ds.Tables["OperatingSystemFamily"]));
                }
                if ((ds.Tables["PlatformGroup"] != null)) {
                    base.Tables.Add(new PlatformGroupDataTable(ds.Tables["PlatformGroup"]));
                }
                if ((ds.Tables["PlatformFamily"] != null)) {
                    base.Tables.Add(new PlatformFamilyDataTable(ds.Tables["PlatformFamily"]));
                }
                if ((ds.Tables["PlatformModel"] != null)) {
                    base.Tables.Add(new PlatformModelDataTable(ds.Tables["PlatformModel"]));
                }
                if ((ds.Tables["BoundPlatformOS"] != null)) {
                    base.Tables.Add(new BoundPlatformOSDataTable(ds.Tables["BoundPlatformOS"]));
                }
                if ((ds.Tables["BoundPlatformOSShelf"] != null)) {
                    base.Tables.Add(new BoundPlatformOSShelfDataTable(ds.Tables["BoundPlatformOSShelf"]));
                }
                if ((ds.Tables["BoundPlatformOSDrive"] != null)) {
                    base.Tables.Add(new BoundPlatformOSDriveDataTable(ds.Tables["BoundPlatformOSDrive"]));
                }
                if ((ds.Tables["Drive"] != null)) {
                    base.Tables.Add(new DriveDataTable(ds.Tables["Drive"]));
                }
                if ((ds.Tables["Shelf"] != null)) {
                    base.Tables.Add(new ShelfDataTable(ds.Tables["Shelf"]));
                }
                if ((ds.Tables["EmbeddedPlatformShelfDetail"] != null)) {
                    base.Tables.Add(new EmbeddedPlatformShelfDetailDataTable(ds.Tables["EmbeddedPlatformShelfDetail"]));
                }
                if ((ds.Tables["BoundShelfDrive"] != null)) {
                    base.Tables.Add(new BoundShelfDriveDataTable(ds.Tables["BoundShelfDrive"]));
                }
                if ((ds.Tables["Switch"] != null)) {
                    base.Tables.Add(new SwitchDataTable(ds.Tables["Switch"]));
                }
                if ((ds.Tables["SDSCardModel"] != null)) {
                    base.Tables.Add(new SDSCardModelDataTable(ds.Tables["SDSCardModel"]));
                }
                if ((ds.Tables["SwitchModule"] != null)) {
                    base.Tables.Add(new SwitchModuleDataTable(ds.Tables["SwitchModule"]));
                }
                if ((ds.Tables["Card"] != null)) {
                    base.Tables.Add(new CardDataTable(ds.Tables["Card"]));
                }
                if ((ds.Tables["CardSlotPreferences"] != null)) {
                    base.Tables.Add(new CardSlotPreferencesDataTable(ds.Tables["CardSlotPreferences"]));
                }
                // The set-level settings are copied from the scratch set before the merge, so this
                // set's case sensitivity, locale and constraint enforcement match the source while
                // merging.
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                // Merge runs with preserveChanges false and MissingSchemaAction.Add. Tables added
                // above are matched by name and reused, and whatever else the scratch schema
                // holds, such as its relations, is added. InitVars then binds the fields to the
                // result.
                this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                // When the schema is excluded, the stored schema is read straight into this set
                // rather than through a scratch copy.
                this.ReadXmlSchema((System.Xml.XmlReader )(new System.Xml.XmlTextReader(new System.IO.StringReader(strSchema))));
            }
            // Both XML routes end here. GetSerializationData loads the stored rows into the tables
            // now in place, which is why it must come after the schema step.
            this.GetSerializationData(info, context);
            // Attached last, as in the parameterless constructor, so the tables and relations
            // restored above do not raise the handler.
            System.ComponentModel.CollectionChangeEventHandler schemaChangedHandler = new System.ComponentModel.CollectionChangeEventHandler(this.SchemaChanged);
            this.Tables.CollectionChanged += schemaChangedHandler;
            this.Relations.CollectionChanged += schemaChangedHandler;
        }
        
        /// <summary>
        /// Returns the cached field instead of looking the table up in Tables. The value is current
        /// only after InitVars has run, and it is null when the loaded schema had no Vendor table.
        /// The other table properties follow the same pattern.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public VendorDataTable Vendor {
            get {
                return this.tableVendor;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public OperatingSystemReleaseDataTable OperatingSystemRelease {
            get {
                return this.tableOperatingSystemRelease;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public OperatingSystemFamilyDataTable OperatingSystemFamily {
            get {
                return this.tableOperatingSystemFamily;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public PlatformGroupDataTable PlatformGroup {
            get {
                return this.tablePlatformGroup;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public PlatformFamilyDataTable PlatformFamily {
            get {
                return this.tablePlatformFamily;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public PlatformModelDataTable PlatformModel {
            get {
                return this.tablePlatformModel;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public BoundPlatformOSDataTable BoundPlatformOS {
            get {
                return this.tableBoundPlatformOS;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public BoundPlatformOSShelfDataTable BoundPlatformOSShelf {
            get {
                return this.tableBoundPlatformOSShelf;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public BoundPlatformOSDriveDataTable BoundPlatformOSDrive {
            get {
                return this.tableBoundPlatformOSDrive;
            }
        }
        
        /// <summary>
        /// Like every table property, this stays null after a load whose schema has no Drive table,
        /// so callers that accept arbitrary XML should check for null.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public DriveDataTable Drive {
            get {
                return this.tableDrive;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public ShelfDataTable Shelf {
            get {
                return this.tableShelf;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public EmbeddedPlatformShelfDetailDataTable EmbeddedPlatformShelfDetail {
            get {
                return this.tableEmbeddedPlatformShelfDetail;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public BoundShelfDriveDataTable BoundShelfDrive {
            get {
                return this.tableBoundShelfDrive;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public SwitchDataTable Switch {
            get {
                return this.tableSwitch;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public SDSCardModelDataTable SDSCardModel {
            get {
                return this.tableSDSCardModel;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public SwitchModuleDataTable SwitchModule {
            get {
                return this.tableSwitchModule;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public CardDataTable Card {
            get {
                return this.tableCard;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Content)]
        [global::System.ComponentModel.Browsable(false)]
        public CardSlotPreferencesDataTable CardSlotPreferences {
            get {
                return this.tableCardSlotPreferences;
            }
        }
        
        /// <summary>
        /// Backed by the private field instead of the base DataSet's storage. On the write side the
        /// base class reads this property, while the read paths here take the mode from the
        /// incoming data through DetermineSchemaSerializationMode.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Visible)]
        [global::System.ComponentModel.Browsable(true)]
        public override SchemaSerializationMode SchemaSerializationMode {
            get {
                return this._schemaSerializationMode;
            }
            set {
                this._schemaSerializationMode = value;
            }
        }
        
        /// <summary>
        /// Re-declared with Hidden designer visibility. It returns the same base collection, so
        /// tables added or removed through it still raise the SchemaChanged subscription.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public new DataTableCollection Tables {
            get {
                return base.Tables;
            }
        }
        
        /// <summary>
        /// Same as Tables: the base relation collection, hidden from designer serialization.
        /// Changes made through it reach SchemaChanged.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public new DataRelationCollection Relations {
            get {
                return base.Relations;
            }
        }
        
        /// <summary>
        /// Called by the DataSet base class to build the typed schema when none is read from the
        /// data. It repeats the constructor's BeginInit, InitClass and EndInit sequence but
        /// attaches no SchemaChanged handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void InitializeDerivedDataSet() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }
        
        /// <summary>
        /// base.Clone copies the schema, without rows, into a new instance of this same type, which
        /// is why the cast holds. InitVars then points the clone's cached fields at the clone's own
        /// tables and relations. The serialization mode is copied by hand because it lives in a
        /// private field, not in the schema.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override DataSet Clone() {
            DataManagerBasics cln = ((DataManagerBasics)(base.Clone()));
            cln.InitVars();
            cln.SchemaSerializationMode = this.SchemaSerializationMode;
            return cln;
        }
        
        /// <summary>
        /// Returning false for both collections keeps the designer from writing them out. The table
        /// properties, which are marked with Content visibility, carry the tables instead.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeTables() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override bool ShouldSerializeRelations() {
            return false;
        }
        
        /// <summary>
        /// Read side of IXmlSerializable. With an embedded schema, Reset first drops the current
        /// tables and relations, because the typed tables are about to be added again from the
        /// incoming document.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void ReadXmlSerializable(XmlReader reader) {
            if ((this.DetermineSchemaSerializationMode(reader) == global::System.Data.SchemaSerializationMode.IncludeSchema)) {
                this.Reset();
                // The whole XML document, schema and data, goes into a scratch DataSet. Unlike the
                // serialization constructor, the rows arrive through the Merge below rather than
                // through a separate call.
                DataSet ds = new DataSet();
                ds.ReadXml(reader);
                // Same name-by-name rebuild as in the serialization constructor. For example, a
                // document that holds only Vendor and Drive yields two typed tables here, and the
                // other sixteen table properties return null afterwards.
                if ((ds.Tables["Vendor"] != null)) {
                    this.Tables.Add(new VendorDataTable(ds.Tables["Vendor"]));
                }
                if ((ds.Tables["OperatingSystemRelease"] != null)) {
                    this.Tables.Add(new OperatingSystemReleaseDataTable(ds.Tables["OperatingSystemRelease"]));
                }
                if ((ds.Tables["OperatingSystemFamily"] != null)) {
                    this.Tables.Add(new OperatingSystemFamilyDataTable(ds.Tables["OperatingSystemFamily"]));
                }
                if ((ds.Tables["PlatformGroup"] != null)) {
                    this.Tables.Add(new PlatformGroupDataTable(ds.Tables["PlatformGroup"]));
                }
                if ((ds.Tables["PlatformFamily"] != null)) {
                    this.Tables.Add(new PlatformFamilyDataTable(ds.Tables["PlatformFamily"]));
                }
                if ((ds.Tables["PlatformModel"] != null)) {
                    this.Tables.Add(new PlatformModelDataTable(ds.Tables["PlatformModel"]));
                }
                if ((ds.Tables["BoundPlatformOS"] != null)) {
                    this.Tables.Add(new BoundPlatformOSDataTable(ds.Tables["BoundPlatformOS"]));
                }
                if ((ds.Tables["BoundPlatformOSShelf"] != null)) {
                    this.Tables.Add(new BoundPlatformOSShelfDataTable(ds.Tables["BoundPlatformOSShelf"]));
                }
                if ((ds.Tables["BoundPlatformOSDrive"] != null)) {
                    this.Tables.Add(new BoundPlatformOSDriveDataTable(ds.Tables["BoundPlatformOSDrive"]));
                }
                if ((ds.Tables["Drive"] != null)) {
                    this.Tables.Add(new DriveDataTable(ds.Tables["Drive"]));
                }
                if ((ds.Tables["Shelf"] != null)) {
                    this.Tables.Add(new ShelfDataTable(ds.Tables["Shelf"]));
                }
                if ((ds.Tables["EmbeddedPlatformShelfDetail"] != null)) {
                    this.Tables.Add(new EmbeddedPlatformShelfDetailDataTable(ds.Tables["EmbeddedPlatformShelfDetail"]));
                }
                if ((ds.Tables["BoundShelfDrive"] != null)) {
                    this.Tables.Add(new BoundShelfDriveDataTable(ds.Tables["BoundShelfDrive"]));
                }
                if ((ds.Tables["Switch"] != null)) {
                    this.Tables.Add(new SwitchDataTable(ds.Tables["Switch"]));
                }
                if ((ds.Tables["SDSCardModel"] != null)) {
                    this.Tables.Add(new SDSCardModelDataTable(ds.Tables["SDSCardModel"]));
                }
                if ((ds.Tables["SwitchModule"] != null)) {
                    this.Tables.Add(new SwitchModuleDataTable(ds.Tables["SwitchModule"]));
                }
                if ((ds.Tables["Card"] != null)) {
                    this.Tables.Add(new CardDataTable(ds.Tables["Card"]));
                }
                if ((ds.Tables["CardSlotPreferences"] != null)) {
                    this.Tables.Add(new CardSlotPreferencesDataTable(ds.Tables["CardSlotPreferences"]));
                }
                // The settings are copied before Merge, as in the serialization constructor, so
                // this set matches the document's settings while rows come in.
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                this.EnforceConstraints = ds.EnforceConstraints;
                // Adding the typed tables before the merge matters, because Merge finds them by
                // name and fills them. MissingSchemaAction.Add brings in the relations and any
                // tables not listed above, which arrive as plain DataTables.
                this.Merge(ds, false, System.Data.MissingSchemaAction.Add);
                this.InitVars();
            }
            else {
                // Without an embedded schema, the XML is read into the tables already in this set,
                // and InitVars then rebinds the cached fields.
                this.ReadXml(reader);
                this.InitVars();
            }
        }
        
        /// <summary>
        /// Builds the XmlSchema by a round trip through memory: the set writes its own schema to a
        /// MemoryStream, and XmlSchema.Read parses it back with no validation handler. Passing null
        /// as the encoding makes XmlTextWriter write UTF-8.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override XmlSchema GetSchemaSerializable() {
            System.IO.MemoryStream stream = new System.IO.MemoryStream();
            this.WriteXmlSchema(new XmlTextWriter(stream, null));
            // Rewinding to position 0 is required, because the writer leaves the stream at its end
            // and the reader would otherwise find nothing to parse.
            stream.Position = 0;
            return XmlSchema.Read(new XmlTextReader(stream), null);
        }
        
        /// <summary>
        /// Shorthand for the full rebind, which also calls each typed table's own InitVars.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal void InitVars() {
            this.InitVars(true);
        }
        
        /// <summary>
        /// Rebinds every cached field by name. Tables returns null for a missing name and the cast
        /// passes null through, so an absent table leaves its field null without an exception. A
        /// table of that name that is not of the typed class would make the cast throw
        /// InvalidCastException. With initTable false, as on the binary route, only the references
        /// are refreshed.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        internal void InitVars(bool initTable) {
            this.tableVendor = ((VendorDataTable)(base.Tables["Vendor"]));
            // The table's own InitVars runs only when requested and only on a table that was
            // found, so a missing table is skipped rather than dereferenced.
            if ((initTable == true)) {
                if ((this.tableVendor != null)) {
                    this.tableVendor.InitVars();
                }
            }
            this.tableOperatingSystemRelease = ((OperatingSystemReleaseDataTable)(base.Tables["OperatingSystemRelease"]));
            if ((initTable == true)) {
                if ((this.tableOperatingSystemRelease != null)) {
                    this.tableOperatingSystemRelease.InitVars();
                }
            }
            this.tableOperatingSystemFamily = ((OperatingSystemFamilyDataTable)(base.Tables["OperatingSystemFamily"]));
            if ((initTable == true)) {
                if ((this.tableOperatingSystemFamily != null)) {
                    this.tableOperatingSystemFamily.InitVars();
                }
            }
            this.tablePlatformGroup = ((PlatformGroupDataTable)(base.Tables["PlatformGroup"]));
            if ((initTable == true)) {
                if ((this.tablePlatformGroup != null)) {
                    this.tablePlatformGroup.InitVars();
                }
            }
            this.tablePlatformFamily = ((PlatformFamilyDataTable)(base.Tables["PlatformFamily"]));
            if ((initTable == true)) {
                if ((this.tablePlatformFamily != null)) {
                    this.tablePlatformFamily.InitVars();
                }
            }
            this.tablePlatformModel = ((PlatformModelDataTable)(base.Tables["PlatformModel"]));
            if ((initTable == true)) {
                if ((this.tablePlatformModel != null)) {
                    this.tablePlatformModel.InitVars();
                }
            }
            this.tableBoundPlatformOS = ((BoundPlatformOSDataTable)(base.Tables["BoundPlatformOS"]));
            if ((initTable == true)) {
                if ((this.tableBoundPlatformOS != null)) {
                    this.tableBoundPlatformOS.InitVars();
                }
            }
            this.tableBoundPlatformOSShelf = ((BoundPlatformOSShelfDataTable)(base.Tables["BoundPlatformOSShelf"]));
            if ((initTable == true)) {
                if ((this.tableBoundPlatformOSShelf != null)) {
                    this.tableBoundPlatformOSShelf.InitVars();
                }
            }
            this.tableBoundPlatformOSDrive = ((BoundPlatformOSDriveDataTable)(base.Tables["BoundPlatformOSDrive"]));
            if ((initTable == true)) {
                if ((this.tableBoundPlatformOSDrive != null)) {
                    this.tableBoundPlatformOSDrive.InitVars();
                }
            }
            this.tableDrive = ((DriveDataTable)(base.Tables["Drive"]));
            if ((initTable == true)) {
                if ((this.tableDrive != null)) {
                    this.tableDrive.InitVars();
                }
            }
            this.tableShelf = ((ShelfDataTable)(base.Tables["Shelf"]));
            if ((initTable == true)) {
                if ((this.tableShelf != null)) {
                    this.tableShelf.InitVars();
                }
            }
            this.tableEmbeddedPlatformShelfDetail = ((EmbeddedPlatformShelfDetailDataTable)(base.Tables["EmbeddedPlatformShelfDetail"]));
            if ((initTable == true)) {
                if ((this.tableEmbeddedPlatformShelfDetail != null)) {
                    this.tableEmbeddedPlatformShelfDetail.InitVars();
                }
            }
            this.tableBoundShelfDrive = ((BoundShelfDriveDataTable)(base.Tables["BoundShelfDrive"]));
            if ((initTable == true)) {
                if ((this.tableBoundShelfDrive != null)) {
                    this.tableBoundShelfDrive.InitVars();
                }
            }
            this.tableSwitch = ((SwitchDataTable)(base.Tables["Switch"]));
            if ((initTable == true)) {
                if ((this.tableSwitch != null)) {
                    this.tableSwitch.InitVars();
                }
            }
            this.tableSDSCardModel = ((SDSCardModelDataTable)(base.Tables["SDSCardModel"]));
            if ((initTable == true)) {
                if ((this.tableSDSCardModel != null)) {
                    this.tableSDSCardModel.InitVars();
                }
            }
            this.tableSwitchModule = ((SwitchModuleDataTable)(base.Tables["SwitchModule"]));
            if ((initTable == true)) {
                if ((this.tableSwitchModule != null)) {
                    this.tableSwitchModule.InitVars();
                }
            }
            this.tableCard = ((CardDataTable)(base.Tables["Card"]));
            if ((initTable == true)) {
                if ((this.tableCard != null)) {
                    this.tableCard.InitVars();
                }
            }
            this.tableCardSlotPreferences = ((CardSlotPreferencesDataTable)(base.Tables["CardSlotPreferences"]));
            if ((initTable == true)) {
                if ((this.tableCardSlotPreferences != null)) {
                    this.tableCardSlotPreferences.InitVars();
                }
            }
            // Relations are looked up after all the tables, by their exact schema names, whatever
            // the value of initTable. The string indexer of DataRelationCollection returns null
            // for an unknown name, so a relation missing from the current schema leaves its field
            // null.
            this.relationFK_Drive_BoundShelfDrive = this.Relations["FK_Drive_BoundShelfDrive"];
            this.relationFK_PlatformModel_CardSlotPreferences = this.Relations["FK_PlatformModel_CardSlotPreferences"];
            this.relationFK_OperatingSystemRelease_CardSlotPreferences = this.Relations["FK_OperatingSystemRelease_CardSlotPreferences"];
            this.relationVendor_OperatingSystemFamily = this.Relations["Vendor_OperatingSystemFamily"];
            this.relationOperatingSystemFamily_OperatingSystemRelease = this.Relations["OperatingSystemFamily_OperatingSystemRelease"];
            this.relationVendor_PlatformGroup = this.Relations["Vendor_PlatformGroup"];
            this.relationPlatformGroup_PlatformFamily = this.Relations["PlatformGroup_PlatformFamily"];
            this.relationPlatformFamily_Platform = this.Relations["PlatformFamily_Platform"];
            this.relationFK_BoundPlatformOS_OS = this.Relations["FK_BoundPlatformOS_OS"];
            this.relationPlatformModel_BoundPlatformOS = this.Relations["PlatformModel_BoundPlatformOS"];
            this.relationFK_BoundPlatformShelfLimit_BoundPlatform = this.Relations["FK_BoundPlatformShelfLimit_BoundPlatform"];
            this.relationFK_BoundPlatformDriveLimit_BoundPlatform = this.Relations["FK_BoundPlatformDriveLimit_BoundPlatform"];
            this.relationFK_BoundPlatformDriveLimit_Drive = this.Relations["FK_BoundPlatformDriveLimit_Drive"];
            this.relationFK_drive_Vendor = this.Relations["FK_drive_Vendor"];
            this.relationFK_BoundPlatformShelfLimit_Shelf = this.Relations["FK_BoundPlatformShelfLimit_Shelf"];
            this.relationFK_Shelf_Vendor = this.Relations["FK_Shelf_Vendor"];
            this.relationFK_BoundEmbeddedPlatform_Shelfs = this.Relations["FK_BoundEmbeddedPlatform_Shelfs"];
            this.relationPlatformModel_EmbeddedPlatformShelfDetail = this.Relations["PlatformModel_EmbeddedPlatformShelfDetail"];
            this.relationFK_BoundShelf_Shelf = this.Relations["FK_BoundShelf_Shelf"];
            this.relationFK_Switch_Vendor = this.Relations["FK_Switch_Vendor"];
            this.relationFK_SwitchModule_Vendor = this.Relations["FK_SwitchModule_Vendor"];
        }
    }
}
#pragma warning restore 1591
