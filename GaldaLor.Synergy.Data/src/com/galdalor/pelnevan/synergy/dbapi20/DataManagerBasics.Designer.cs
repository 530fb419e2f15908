namespace com.galdalor.pelnevan.synergy.dbapi20 {
    using System;
    
    
    public partial class DataManagerBasics : global::System.Data.DataSet {
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void InitClass() {
            this.DataSetName = "DataManagerBasics";
            this.Prefix = "";
            this.Namespace = "http://tempuri.org/DataManagerBasics.xsd";
            this.EnforceConstraints = true;
            this.SchemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
            tableVendor = new VendorDataTable();
            base.Tables.Add(tableVendor);
            tableOperatingSystemRelease = new OperatingSystemReleaseDataTable();
            base.Tables.Add(tableOperatingSystemRelease);
            tableOperatingSystemFamily = new OperatingSystemFamilyDataTable();
            base.Tables.Add(tableOperatingSystemFamily);
            tablePlatformGroup = new PlatformGroupDataTable();
            base.Tables.Add(tablePlatformGroup);
            tablePlatformFamily = new PlatformFamilyDataTable();
            base.Tables.Add(tablePlatformFamily);
            tablePlatformModel = new PlatformModelDataTable();
            base.Tables.Add(tablePlatformModel);
            tableBoundPlatformOS = new BoundPlatformOSDataTable();
            base.Tables.Add(tableBoundPlatformOS);
            tableBoundPlatformOSShelf = new BoundPlatformOSShelfDataTable();
            base.Tables.Add(tableBoundPlatformOSShelf);
            tableBoundPlatformOSDrive = new BoundPlatformOSDriveDataTable();
            base.Tables.Add(tableBoundPlatformOSDrive);
            tableDrive = new DriveDataTable();
            base.Tables.Add(tableDrive);
            tableShelf = new ShelfDataTable();
            base.Tables.Add(tableShelf);
            tableEmbeddedPlatformShelfDetail = new EmbeddedPlatformShelfDetailDataTable();
            base.Tables.Add(tableEmbeddedPlatformShelfDetail);
            tableBoundShelfDrive = new BoundShelfDriveDataTable();
            base.Tables.Add(tableBoundShelfDrive);
            tableSwitch = new SwitchDataTable();
            base.Tables.Add(tableSwitch);
            tableSDSCardModel = new SDSCardModelDataTable();
            base.Tables.Add(tableSDSCardModel);
            tableSwitchModule = new SwitchModuleDataTable();
            base.Tables.Add(tableSwitchModule);
            tableCard = new CardDataTable();
            base.Tables.Add(tableCard);
            tableCardSlotPreferences = new CardSlotPreferencesDataTable();
            base.Tables.Add(tableCardSlotPreferences);
            global::System.Data.ForeignKeyConstraint fkc;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_Drive_BoundShelfDrive", new global::System.Data.DataColumn[] {
                        this.tableDrive.DriveIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundShelfDrive.DriveIdColumn});
            this.tableBoundShelfDrive.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_PlatformModel_CardSlotPreferences", new global::System.Data.DataColumn[] {
                        this.tablePlatformModel.PlatformModelIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableCardSlotPreferences.PlatformModelIdColumn});
            this.tableCardSlotPreferences.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            fkc = new global::System.Data.ForeignKeyConstraint("FK_OperatingSystemRelease_CardSlotPreferences", new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemRelease.OSIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableCardSlotPreferences.OSIdColumn});
            this.tableCardSlotPreferences.Constraints.Add(fkc);
            fkc.AcceptRejectRule = global::System.Data.AcceptRejectRule.None;
            fkc.DeleteRule = global::System.Data.Rule.Cascade;
            fkc.UpdateRule = global::System.Data.Rule.Cascade;
            this.relationFK_Drive_BoundShelfDrive = new global::System.Data.DataRelation("FK_Drive_BoundShelfDrive", new global::System.Data.DataColumn[] {
                        this.tableDrive.DriveIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundShelfDrive.DriveIdColumn}, false);
            this.Relations.Add(this.relationFK_Drive_BoundShelfDrive);
            this.relationFK_PlatformModel_CardSlotPreferences = new global::System.Data.DataRelation("FK_PlatformModel_CardSlotPreferences", new global::System.Data.DataColumn[] {
                        this.tablePlatformModel.PlatformModelIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableCardSlotPreferences.PlatformModelIdColumn}, false);
            this.Relations.Add(this.relationFK_PlatformModel_CardSlotPreferences);
            this.relationFK_OperatingSystemRelease_CardSlotPreferences = new global::System.Data.DataRelation("FK_OperatingSystemRelease_CardSlotPreferences", new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemRelease.OSIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableCardSlotPreferences.OSIdColumn}, false);
            this.Relations.Add(this.relationFK_OperatingSystemRelease_CardSlotPreferences);
            this.relationVendor_OperatingSystemFamily = new global::System.Data.DataRelation("Vendor_OperatingSystemFamily", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemFamily.VendorIdColumn}, false);
            this.Relations.Add(this.relationVendor_OperatingSystemFamily);
            this.relationOperatingSystemFamily_OperatingSystemRelease = new global::System.Data.DataRelation("OperatingSystemFamily_OperatingSystemRelease", new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemFamily.FamilyIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemRelease.FamilyIdColumn}, false);
            this.Relations.Add(this.relationOperatingSystemFamily_OperatingSystemRelease);
            this.relationVendor_PlatformGroup = new global::System.Data.DataRelation("Vendor_PlatformGroup", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tablePlatformGroup.VendorIdColumn}, false);
            this.Relations.Add(this.relationVendor_PlatformGroup);
            this.relationPlatformGroup_PlatformFamily = new global::System.Data.DataRelation("PlatformGroup_PlatformFamily", new global::System.Data.DataColumn[] {
                        this.tablePlatformGroup.PlatformGroupIdColumn}, new global::System.Data.DataColumn[] {
                        this.tablePlatformFamily.PlatformGroupIdColumn}, false);
            this.Relations.Add(this.relationPlatformGroup_PlatformFamily);
            this.relationPlatformFamily_Platform = new global::System.Data.DataRelation("PlatformFamily_Platform", new global::System.Data.DataColumn[] {
                        this.tablePlatformFamily.PlatformFamilyIdColumn}, new global::System.Data.DataColumn[] {
                        this.tablePlatformModel.PlatformFamilyIdColumn}, false);
            this.Relations.Add(this.relationPlatformFamily_Platform);
            this.relationFK_BoundPlatformOS_OS = new global::System.Data.DataRelation("FK_BoundPlatformOS_OS", new global::System.Data.DataColumn[] {
                        this.tableOperatingSystemRelease.OSIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOS.OSIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundPlatformOS_OS);
            this.relationPlatformModel_BoundPlatformOS = new global::System.Data.DataRelation("PlatformModel_BoundPlatformOS", new global::System.Data.DataColumn[] {
                        this.tablePlatformModel.PlatformModelIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOS.PlatformModelIdColumn}, false);
            this.Relations.Add(this.relationPlatformModel_BoundPlatformOS);
            this.relationFK_BoundPlatformShelfLimit_BoundPlatform = new global::System.Data.DataRelation("FK_BoundPlatformShelfLimit_BoundPlatform", new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOS.BoundPlatformOSIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOSShelf.BoundPlatformOSIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundPlatformShelfLimit_BoundPlatform);
            this.relationFK_BoundPlatformDriveLimit_BoundPlatform = new global::System.Data.DataRelation("FK_BoundPlatformDriveLimit_BoundPlatform", new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOS.BoundPlatformOSIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOSDrive.BoundPlatformOSIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundPlatformDriveLimit_BoundPlatform);
            this.relationFK_BoundPlatformDriveLimit_Drive = new global::System.Data.DataRelation("FK_BoundPlatformDriveLimit_Drive", new global::System.Data.DataColumn[] {
                        this.tableDrive.DriveIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOSDrive.DriveIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundPlatformDriveLimit_Drive);
            this.relationFK_drive_Vendor = new global::System.Data.DataRelation("FK_drive_Vendor", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableDrive.VendorIdColumn}, false);
            this.Relations.Add(this.relationFK_drive_Vendor);
            this.relationFK_BoundPlatformShelfLimit_Shelf = new global::System.Data.DataRelation("FK_BoundPlatformShelfLimit_Shelf", new global::System.Data.DataColumn[] {
                        this.tableShelf.ShelfIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundPlatformOSShelf.ShelfIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundPlatformShelfLimit_Shelf);
            this.relationFK_Shelf_Vendor = new global::System.Data.DataRelation("FK_Shelf_Vendor", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableShelf.VendorIdColumn}, false);
            this.Relations.Add(this.relationFK_Shelf_Vendor);
            this.relationFK_BoundEmbeddedPlatform_Shelfs = new global::System.Data.DataRelation("FK_BoundEmbeddedPlatform_Shelfs", new global::System.Data.DataColumn[] {
                        this.tableShelf.ShelfIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableEmbeddedPlatformShelfDetail.ShelfIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundEmbeddedPlatform_Shelfs);
            this.relationPlatformModel_EmbeddedPlatformShelfDetail = new global::System.Data.DataRelation("PlatformModel_EmbeddedPlatformShelfDetail", new global::System.Data.DataColumn[] {
                        this.tablePlatformModel.PlatformModelIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableEmbeddedPlatformShelfDetail.PlatformModelIdColumn}, false);
            this.Relations.Add(this.relationPlatformModel_EmbeddedPlatformShelfDetail);
            this.relationFK_BoundShelf_Shelf = new global::System.Data.DataRelation("FK_BoundShelf_Shelf", new global::System.Data.DataColumn[] {
                        this.tableShelf.ShelfIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableBoundShelfDrive.ShelfIdColumn}, false);
            this.Relations.Add(this.relationFK_BoundShelf_Shelf);
            this.relationFK_Switch_Vendor = new global::System.Data.DataRelation("FK_Switch_Vendor", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableSwitch.VendorIdColumn}, false);
            this.Relations.Add(this.relationFK_Switch_Vendor);
            this.relationFK_SwitchModule_Vendor = new global::System.Data.DataRelation("FK_SwitchModule_Vendor", new global::System.Data.DataColumn[] {
                        this.tableVendor.VendorIdColumn}, new global::System.Data.DataColumn[] {
                        this.tableSwitchModule.VendorIdColumn}, false);
            this.Relations.Add(this.relationFK_SwitchModule_Vendor);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeVendor() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeOperatingSystemRelease() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeOperatingSystemFamily() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializePlatformGroup() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializePlatformFamily() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializePlatformModel() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeBoundPlatformOS() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeBoundPlatformOSShelf() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeBoundPlatformOSDrive() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeDrive() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeShelf() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeEmbeddedPlatformShelfDetail() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeBoundShelfDrive() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeSwitch() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeSDSCardModel() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeSwitchModule() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeCard() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private bool ShouldSerializeCardSlotPreferences() {
            return false;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
            if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
                this.InitVars();
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedDataSetSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
            DataManagerBasics ds = new DataManagerBasics();
            global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
            global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
            global::System.Xml.Schema.XmlSchemaAny any = new global::System.Xml.Schema.XmlSchemaAny();
            any.Namespace = ds.Namespace;
            sequence.Items.Add(any);
            type.Particle = sequence;
            global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
            if (xs.Contains(dsSchema.TargetNamespace)) {
                global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                try {
                    global::System.Xml.Schema.XmlSchema schema = null;
                    dsSchema.Write(s1);
                    for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                        schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                        s2.SetLength(0);
                        schema.Write(s2);
                        if ((s1.Length == s2.Length)) {
                            s1.Position = 0;
                            s2.Position = 0;
                            for (; ((s1.Position != s1.Length) 
                                        && (s1.ReadByte() == s2.ReadByte())); ) {
                                ;
                            }
                            if ((s1.Position == s1.Length)) {
                                return type;
                            }
                        }
                    }
                }
                finally {
                    if ((s1 != null)) {
                        s1.Close();
                    }
                    if ((s2 != null)) {
                        s2.Close();
                    }
                }
            }
            xs.Add(dsSchema);
            return type;
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        
        public partial class DriveDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {
            
            private global::System.Data.DataColumn columnDriveId;
            
            private global::System.Data.DataColumn columnVendorId;
            
            private global::System.Data.DataColumn columnPartNumber;
            
            private global::System.Data.DataColumn columnPartDescription;
            
            private global::System.Data.DataColumn columnDataCapacity_MiB;
            
            private global::System.Data.DataColumn columnMarketingCapacity_GB;
            
            private global::System.Data.DataColumn columnRightSizedCapacity_KiB;
            
            private global::System.Data.DataColumn columnHighPhysCapacity_KiB;
            
            private global::System.Data.DataColumn columnDriveSpeed;
            
            private global::System.Data.DataColumn columnEOA;
            
            private global::System.Data.DataColumn columnEOL;
            
            private global::System.Data.DataColumn columnEOS;
            
            private global::System.Data.DataColumn columnSDS_DriveName;
            
            private global::System.Data.DataColumn columnSDS_ONTAPSize_GB;
            
            private global::System.Data.DataColumn columnSDS_ActualSize_MiB;
            
            private global::System.Data.DataColumn columnSDS_Ordering;
            
            private global::System.Data.DataColumn columnSDS_VisioString;
            
            private global::System.Data.DataColumn columnSDS_IsEnabled;

            private global::System.Data.DataColumn columnDriveType;

            private DriveRowChangeEventHandler driveRowChanging;

            private DriveRowChangeEventHandler driveRowChanged;

            private DriveRowChangeEventHandler driveRowDeleting;

            private DriveRowChangeEventHandler driveRowDeleted;

            // <summary>
            // Get the drive by part number.
            // </summary>
            // <param name="partNumber">Part number (model name) of the drive model to find.</param>
            // <returns>DriveRow describing the requested drive.</returns>
            public DriveRow FindByPartNumber(string partNumber)
            {
                string q = string.Format("PartNumber = '{0}'", (partNumber ?? string.Empty).Replace("'", "''"));
                global::System.Data.DataRow[] r = this.Select(q);
                if (0 == r.Length)
                {
                    throw new DatabaseException("Drive not found",
                        new System.Collections.Generic.KeyNotFoundException(partNumber));
                }

                if (1 < r.Length)
                {
                    throw new DatabaseException("Ambiguous drive model: {0}", partNumber);
                }
                return r[0] as DriveRow;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DriveDataTable() {
                this.TableName = "Drive";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal DriveDataTable(global::System.Data.DataTable table) {
                this.TableName = table.TableName;
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected DriveDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                this.InitVars();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DriveIdColumn {
                get {
                    return this.columnDriveId;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn VendorIdColumn {
                get {
                    return this.columnVendorId;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn PartNumberColumn {
                get {
                    return this.columnPartNumber;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn PartDescriptionColumn {
                get {
                    return this.columnPartDescription;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DataCapacity_MiBColumn {
                get {
                    return this.columnDataCapacity_MiB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn MarketingCapacity_GBColumn {
                get {
                    return this.columnMarketingCapacity_GB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn RightSizedCapacity_KiBColumn {
                get {
                    return this.columnRightSizedCapacity_KiB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn HighPhysCapacity_KiBColumn {
                get {
                    return this.columnHighPhysCapacity_KiB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DriveSpeedColumn {
                get {
                    return this.columnDriveSpeed;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn EOAColumn {
                get {
                    return this.columnEOA;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn EOLColumn {
                get {
                    return this.columnEOL;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn EOSColumn {
                get {
                    return this.columnEOS;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_DriveNameColumn {
                get {
                    return this.columnSDS_DriveName;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_ONTAPSize_GBColumn {
                get {
                    return this.columnSDS_ONTAPSize_GB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_ActualSize_MiBColumn {
                get {
                    return this.columnSDS_ActualSize_MiB;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_OrderingColumn {
                get {
                    return this.columnSDS_Ordering;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_VisioStringColumn {
                get {
                    return this.columnSDS_VisioString;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn SDS_IsEnabledColumn {
                get {
                    return this.columnSDS_IsEnabled;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataColumn DriveTypeColumn {
                get {
                    return this.columnDriveType;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DriveRow this[int index] {
                get {
                    return ((DriveRow)(this.Rows[index]));
                }
            }
            
            public event DriveRowChangeEventHandler DriveRowChanging {
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.driveRowChanging = ((DriveRowChangeEventHandler)(global::System.Delegate.Combine(this.driveRowChanging, value)));
                }
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.driveRowChanging = ((DriveRowChangeEventHandler)(global::System.Delegate.Remove(this.driveRowChanging, value)));
                }
            }
            
            public event DriveRowChangeEventHandler DriveRowChanged {
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.driveRowChanged = ((DriveRowChangeEventHandler)(global::System.Delegate.Combine(this.driveRowChanged, value)));
                }
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.driveRowChanged = ((DriveRowChangeEventHandler)(global::System.Delegate.Remove(this.driveRowChanged, value)));
                }
            }
            
            public event DriveRowChangeEventHandler DriveRowDeleting {
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.driveRowDeleting = ((DriveRowChangeEventHandler)(global::System.Delegate.Combine(this.driveRowDeleting, value)));
                }
                [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.driveRowDeleting = ((DriveRowChangeEventHandler)(global::System.Delegate.Remove(this.driveRowDeleting, value)));
                }
            }
        }
    }
}

#pragma warning restore 1591
