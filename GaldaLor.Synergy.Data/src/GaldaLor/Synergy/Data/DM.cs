/*
 * Rebuilds a typed data set of catalogue tables from XML and then refreshes the fields that point
 * at its typed tables and relations. During XML deserialization ReadXmlSerializable takes one of
 * two paths. If the XML carries an inline schema, it empties the set, reads everything into a
 * scratch DataSet, adds a typed table for each known table name found there, copies the set-level
 * settings and merges the rows in. If not, it reads straight into this instance. Both paths end in
 * InitVars, which finds each table and relation by name and stores it in a field, so those fields
 * match the objects now in Tables and Relations. GetSchemaSerializable supplies the schema by
 * writing it to memory and reading it back.
 */
namespace GaldaLor.Synergy.Data {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class DM : global::System.Data.DataSet {
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        protected override void ReadXmlSerializable(global::System.Xml.XmlReader reader) {
            // IncludeSchema means the XML carries its own schema, so tables and relations are
            // rebuilt from that schema rather than taken from the shape this instance already has.
            if ((this.DetermineSchemaSerializationMode(reader) == global::System.Data.SchemaSerializationMode.IncludeSchema)) {
                // Reset drops the existing tables, relations and rows first; without it, adding a
                // table whose name is already present would make Tables.Add throw a
                // DuplicateNameException.
                this.Reset();
                // The scratch DataSet is untyped, so ReadXml fills it with plain DataTable objects
                // built from the inline schema and data; nothing in this instance changes until
                // the tables are added below.
                global::System.Data.DataSet ds = new global::System.Data.DataSet();
                ds.ReadXml(reader);
                // Each block runs only when the XML defined a table with that exact name; a table
                // the document omits is skipped here and its field is left null by InitVars. The
                // typed table is added before Merge so that Merge, which matches tables by name,
                // can put rows into it instead of creating a plain table.
                if ((ds.Tables["Vendor"] != null)) {
                    base.Tables.Add(new VendorDataTable(ds.Tables["Vendor"]));
                }
                // The order of these Add calls sets each table's index in Tables; code that reads
                // tables by index rather than by name depends on this sequence.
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
                // No relations are created in this block, so a table can be added before or after
                // the tables it refers to; relations read from the XML reach this set only through
                // the Merge below.
                if ((ds.Tables["Drive"] != null)) {
                    base.Tables.Add(new DriveDataTable(ds.Tables["Drive"]));
                }
                if ((ds.Tables["Shelf"] != null)) {
                    base.Tables.Add(new ShelfDataTable(ds.Tables["Shelf"]));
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
                if ((ds.Tables["SysConfigCard"] != null)) {
                    base.Tables.Add(new SysConfigCardDataTable(ds.Tables["SysConfigCard"]));
                }
                if ((ds.Tables["SysConfigCardSlot"] != null)) {
                    base.Tables.Add(new SysConfigCardSlotDataTable(ds.Tables["SysConfigCardSlot"]));
                }
                // The environmental tables follow the same rule as the rest: a missing name skips
                // the block and adds nothing.
                if ((ds.Tables["EnvProductType"] != null)) {
                    base.Tables.Add(new EnvProductTypeDataTable(ds.Tables["EnvProductType"]));
                }
                if ((ds.Tables["EnvCabinetConfig"] != null)) {
                    base.Tables.Add(new EnvCabinetConfigDataTable(ds.Tables["EnvCabinetConfig"]));
                }
                if ((ds.Tables["EnvProductConfigPowerSpecs"] != null)) {
                    base.Tables.Add(new EnvProductConfigPowerSpecsDataTable(ds.Tables["EnvProductConfigPowerSpecs"]));
                }
                if ((ds.Tables["EnvProductConfig"] != null)) {
                    base.Tables.Add(new EnvProductConfigDataTable(ds.Tables["EnvProductConfig"]));
                }
                if ((ds.Tables["BoundPlatformOSCard"] != null)) {
                    base.Tables.Add(new BoundPlatformOSCardDataTable(ds.Tables["BoundPlatformOSCard"]));
                }
                if ((ds.Tables["Card"] != null)) {
                    base.Tables.Add(new CardDataTable(ds.Tables["Card"]));
                }
                if ((ds.Tables["CardCategory"] != null)) {
                    base.Tables.Add(new CardCategoryDataTable(ds.Tables["CardCategory"]));
                }
                if ((ds.Tables["BoundEnvEmbeddedPlatform"] != null)) {
                    base.Tables.Add(new BoundEnvEmbeddedPlatformDataTable(ds.Tables["BoundEnvEmbeddedPlatform"]));
                }
                if ((ds.Tables["BoundEnvPlatformConfig"] != null)) {
                    base.Tables.Add(new BoundEnvPlatformConfigDataTable(ds.Tables["BoundEnvPlatformConfig"]));
                }
                if ((ds.Tables["BoundEnvShelfDrive"] != null)) {
                    base.Tables.Add(new BoundEnvShelfDriveDataTable(ds.Tables["BoundEnvShelfDrive"]));
                }
                // The set-level settings are copied from the scratch set before Merge, so the
                // merged rows are compared and sorted under the document's own Locale and
                // CaseSensitive values rather than this instance's defaults.
                this.DataSetName = ds.DataSetName;
                this.Prefix = ds.Prefix;
                this.Namespace = ds.Namespace;
                this.Locale = ds.Locale;
                this.CaseSensitive = ds.CaseSensitive;
                // Taking EnforceConstraints from the source means that if the document turned
                // constraint checking off, the rows merged next are not checked against unique or
                // foreign key constraints.
                this.EnforceConstraints = ds.EnforceConstraints;
                // With preserveChanges false, incoming values replace the current values of any
                // matching row. MissingSchemaAction.Add brings in columns, tables and relations
                // that are not yet here; for example, a column present in the XML but absent from
                // a typed table is added to that table.
                this.Merge(ds, false, global::System.Data.MissingSchemaAction.Add);
                // Must run after Merge: Reset discarded the old tables and relations, so the
                // fields would otherwise still point at objects no longer in this set.
                this.InitVars();
            }
            else {
                // Without an inline schema the data is read into the tables and relations this
                // instance already has; InitVars is still called so the fields match whatever
                // Tables now holds.
                this.ReadXml(reader);
                this.InitVars();
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        protected override global::System.Xml.Schema.XmlSchema GetSchemaSerializable() {
            // Builds the schema by writing it into an in-memory stream and then parsing that
            // stream as an XmlSchema object.
            global::System.IO.MemoryStream stream = new global::System.IO.MemoryStream();
            // A null encoding gives the writer its default encoding.
            this.WriteXmlSchema(new global::System.Xml.XmlTextWriter(stream, null));
            // Rewinding is required because writing leaves the stream positioned at its end;
            // without it the reader would start at the end and find no document.
            stream.Position = 0;
            // With a null validation handler, XmlSchema.Read throws on a schema error instead of
            // reporting it and continuing.
            return global::System.Xml.Schema.XmlSchema.Read(new global::System.Xml.XmlTextReader(stream), null);
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        internal void InitVars() {
            this.InitVars(true);
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        internal void InitVars(bool initTable) {
            // The Tables indexer returns null when no table has that name, so the field becomes
            // null and the guarded call is skipped. If a table of that name exists but is a plain
            // DataTable rather than the typed class, the cast throws an InvalidCastException.
            this.tableVendor = ((VendorDataTable)(base.Tables["Vendor"]));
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
            // Every table follows the same three steps. Because an absent table leaves its field
            // null, code that reads these fields must allow null for any table the loaded document
            // omitted.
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
            // Drive and Shelf are referenced by several of the bound tables through the relations
            // set further down. Each field is looked up independently of the others, so one
            // missing table does not stop the remaining fields from being refreshed.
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
            this.tableSysConfigCard = ((SysConfigCardDataTable)(base.Tables["SysConfigCard"]));
            if ((initTable == true)) {
                if ((this.tableSysConfigCard != null)) {
                    this.tableSysConfigCard.InitVars();
                }
            }
            this.tableSysConfigCardSlot = ((SysConfigCardSlotDataTable)(base.Tables["SysConfigCardSlot"]));
            if ((initTable == true)) {
                if ((this.tableSysConfigCardSlot != null)) {
                    this.tableSysConfigCardSlot.InitVars();
                }
            }
            // The environmental product, cabinet and power tables are refreshed in the same way;
            // their relations are picked up in the relation block below.
            this.tableEnvProductType = ((EnvProductTypeDataTable)(base.Tables["EnvProductType"]));
            if ((initTable == true)) {
                if ((this.tableEnvProductType != null)) {
                    this.tableEnvProductType.InitVars();
                }
            }
            this.tableEnvCabinetConfig = ((EnvCabinetConfigDataTable)(base.Tables["EnvCabinetConfig"]));
            if ((initTable == true)) {
                if ((this.tableEnvCabinetConfig != null)) {
                    this.tableEnvCabinetConfig.InitVars();
                }
            }
            this.tableEnvProductConfigPowerSpecs = ((EnvProductConfigPowerSpecsDataTable)(base.Tables["EnvProductConfigPowerSpecs"]));
            if ((initTable == true)) {
                if ((this.tableEnvProductConfigPowerSpecs != null)) {
                    this.tableEnvProductConfigPowerSpecs.InitVars();
                }
            }
            this.tableEnvProductConfig = ((EnvProductConfigDataTable)(base.Tables["EnvProductConfig"]));
            if ((initTable == true)) {
                if ((this.tableEnvProductConfig != null)) {
                    this.tableEnvProductConfig.InitVars();
                }
            }
            this.tableBoundPlatformOSCard = ((BoundPlatformOSCardDataTable)(base.Tables["BoundPlatformOSCard"]));
            if ((initTable == true)) {
                if ((this.tableBoundPlatformOSCard != null)) {
                    this.tableBoundPlatformOSCard.InitVars();
                }
            }
            this.tableCard = ((CardDataTable)(base.Tables["Card"]));
            if ((initTable == true)) {
                if ((this.tableCard != null)) {
                    this.tableCard.InitVars();
                }
            }
            this.tableCardCategory = ((CardCategoryDataTable)(base.Tables["CardCategory"]));
            if ((initTable == true)) {
                if ((this.tableCardCategory != null)) {
                    this.tableCardCategory.InitVars();
                }
            }
            this.tableBoundEnvEmbeddedPlatform = ((BoundEnvEmbeddedPlatformDataTable)(base.Tables["BoundEnvEmbeddedPlatform"]));
            if ((initTable == true)) {
                if ((this.tableBoundEnvEmbeddedPlatform != null)) {
                    this.tableBoundEnvEmbeddedPlatform.InitVars();
                }
            }
            this.tableBoundEnvPlatformConfig = ((BoundEnvPlatformConfigDataTable)(base.Tables["BoundEnvPlatformConfig"]));
            if ((initTable == true)) {
                if ((this.tableBoundEnvPlatformConfig != null)) {
                    this.tableBoundEnvPlatformConfig.InitVars();
                }
            }
            // This is the last table refreshed. After it, every table field reflects the current
            // Tables collection before any relation field is read.
            this.tableBoundEnvShelfDrive = ((BoundEnvShelfDriveDataTable)(base.Tables["BoundEnvShelfDrive"]));
            if ((initTable == true)) {
                if ((this.tableBoundEnvShelfDrive != null)) {
                    this.tableBoundEnvShelfDrive.InitVars();
                }
            }
            // The Relations indexer returns null for a name it does not find, so each relation
            // field is null when the loaded schema lacked that relation. The names must match
            // exactly, since nothing here reports a mismatch.
            this.relationFK_Shelf_PlatformModel = this.Relations["FK_Shelf_PlatformModel"];
            this.relationFK_Drive_BoundShelfDrive = this.Relations["FK_Drive_BoundShelfDrive"];
            this.relationFK_OperatingSystemRelease_CardSlotPreferences = this.Relations["FK_OperatingSystemRelease_CardSlotPreferences"];
            this.relationFK_PlatformModel_CardSlotPreferences = this.Relations["FK_PlatformModel_CardSlotPreferences"];
            this.relationFK_OperatingSystemRelease_BoundPlatformOSCard = this.Relations["FK_OperatingSystemRelease_BoundPlatformOSCard"];
            this.relationFK_PlatformModel_BoundPlatformOSCard = this.Relations["FK_PlatformModel_BoundPlatformOSCard"];
            this.relationFK_CardCategory_BoundPlatformOSCard = this.Relations["FK_CardCategory_BoundPlatformOSCard"];
            this.relationFK_Card_BoundPlatformOSCard = this.Relations["FK_Card_BoundPlatformOSCard"];
            this.relationOperatingSystemFamily_OperatingSystemRelease = this.Relations["OperatingSystemFamily_OperatingSystemRelease"];
            this.relationPlatformGroup_PlatformFamily = this.Relations["PlatformGroup_PlatformFamily"];
            this.relationPlatformFamily_Platform = this.Relations["PlatformFamily_Platform"];
            // Relations joining the platform and operating system bound table to its model, OS and
            // shelf and drive limit tables are refreshed here by name, with the same
            // null-on-missing rule.
            this.relationFK_BoundPlatformOS_OS = this.Relations["FK_BoundPlatformOS_OS"];
            this.relationPlatformModel_BoundPlatformOS = this.Relations["PlatformModel_BoundPlatformOS"];
            this.relationFK_BoundPlatformShelfLimit_BoundPlatform = this.Relations["FK_BoundPlatformShelfLimit_BoundPlatform"];
            this.relationFK_BoundPlatformDriveLimit_BoundPlatform = this.Relations["FK_BoundPlatformDriveLimit_BoundPlatform"];
            this.relationFK_BoundPlatformDriveLimit_Drive = this.Relations["FK_BoundPlatformDriveLimit_Drive"];
            this.relationFK_BoundPlatformShelfLimit_Shelf = this.Relations["FK_BoundPlatformShelfLimit_Shelf"];
            this.relationFK_BoundShelf_Shelf = this.Relations["FK_BoundShelf_Shelf"];
            this.relationFK_EnvProductType_EnvProductConfig = this.Relations["FK_EnvProductType_EnvProductConfig"];
            this.relationFK_EnvProductConfig_EnvProductConfigPowerSpecs = this.Relations["FK_EnvProductConfig_EnvProductConfigPowerSpecs"];
            // These relation fields are only references: assigning them changes no rows,
            // constraints or relations in the set. If a relation is renamed in the schema, the
            // string here must be renamed with it or the field becomes null without any error.
            this.relationEnvProductConfig_BoundEnvPlatformConfig = this.Relations["EnvProductConfig_BoundEnvPlatformConfig"];
            this.relationPlatformModel_BoundEnvPlatformConfig = this.Relations["PlatformModel_BoundEnvPlatformConfig"];
            this.relationDrive_BoundEnvEmbeddedPlatform = this.Relations["Drive_BoundEnvEmbeddedPlatform"];
            this.relationEnvProductConfig_BoundEnvEmbeddedPlatform = this.Relations["EnvProductConfig_BoundEnvEmbeddedPlatform"];
            this.relationPlatformModel_BoundEnvEmbeddedPlatform = this.Relations["PlatformModel_BoundEnvEmbeddedPlatform"];
            // The shelf and drive bound environmental relations are refreshed last. Like every
            // other relation here, they are assigned whether or not their parent and child tables
            // were found above.
            this.relationEnvProductConfig_BoundEnvShelfDrive = this.Relations["EnvProductConfig_BoundEnvShelfDrive"];
            this.relationDrive_BoundEnvShelfDrive = this.Relations["Drive_BoundEnvShelfDrive"];
            this.relationShelf_BoundEnvShelfDrive = this.Relations["Shelf_BoundEnvShelfDrive"];
        }
    }
}
