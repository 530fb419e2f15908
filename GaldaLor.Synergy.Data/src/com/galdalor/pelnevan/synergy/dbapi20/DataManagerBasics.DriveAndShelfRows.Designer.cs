namespace com.galdalor.pelnevan.synergy.dbapi20 {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class DataManagerBasics : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class BoundPlatformOSRow : global::System.Data.DataRow {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_MaxAggVolSize_TBNull() {
                this[this.tableBoundPlatformOS.SDS_MaxAggVolSize_TBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMaxDriveCountNull() {
                return this.IsNull(this.tableBoundPlatformOS.MaxDriveCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMaxDriveCountNull() {
                this[this.tableBoundPlatformOS.MaxDriveCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSShelfRow[] GetBoundPlatformOSShelfRows() {
                if ((this.Table.ChildRelations["FK_BoundPlatformShelfLimit_BoundPlatform"] == null)) {
                    return new BoundPlatformOSShelfRow[0];
                }
                else {
                    return ((BoundPlatformOSShelfRow[])(base.GetChildRows(this.Table.ChildRelations["FK_BoundPlatformShelfLimit_BoundPlatform"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSDriveRow[] GetBoundPlatformOSDriveRows() {
                if ((this.Table.ChildRelations["FK_BoundPlatformDriveLimit_BoundPlatform"] == null)) {
                    return new BoundPlatformOSDriveRow[0];
                }
                else {
                    return ((BoundPlatformOSDriveRow[])(base.GetChildRows(this.Table.ChildRelations["FK_BoundPlatformDriveLimit_BoundPlatform"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class BoundPlatformOSShelfRow : global::System.Data.DataRow {
            
            private BoundPlatformOSShelfDataTable tableBoundPlatformOSShelf;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal BoundPlatformOSShelfRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableBoundPlatformOSShelf = ((BoundPlatformOSShelfDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundPlatformOSShelfId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSShelf.BoundPlatformOSShelfIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSShelf.BoundPlatformOSShelfIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundPlatformOSId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSShelf.BoundPlatformOSIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSShelf.BoundPlatformOSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ShelfId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSShelf.ShelfIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSShelf.ShelfIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int MaxShelfCount {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOSShelf.MaxShelfCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxShelfCount\' in table \'BoundPlatformOSShelf\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOSShelf.MaxShelfCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSRow BoundPlatformOSRow {
                get {
                    return ((BoundPlatformOSRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundPlatformShelfLimit_BoundPlatform"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundPlatformShelfLimit_BoundPlatform"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ShelfRow ShelfRow {
                get {
                    return ((ShelfRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundPlatformShelfLimit_Shelf"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundPlatformShelfLimit_Shelf"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMaxShelfCountNull() {
                return this.IsNull(this.tableBoundPlatformOSShelf.MaxShelfCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMaxShelfCountNull() {
                this[this.tableBoundPlatformOSShelf.MaxShelfCountColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class BoundPlatformOSDriveRow : global::System.Data.DataRow {
            
            private BoundPlatformOSDriveDataTable tableBoundPlatformOSDrive;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal BoundPlatformOSDriveRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableBoundPlatformOSDrive = ((BoundPlatformOSDriveDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundPlatformOSDriveId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSDrive.BoundPlatformOSDriveIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSDrive.BoundPlatformOSDriveIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundPlatformOSId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSDrive.BoundPlatformOSIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSDrive.BoundPlatformOSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int DriveId {
                get {
                    return ((int)(this[this.tableBoundPlatformOSDrive.DriveIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSDrive.DriveIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int MaxDrives {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOSDrive.MaxDrivesColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxDrives\' in table \'BoundPlatformOSDrive\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOSDrive.MaxDrivesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string DrivePartNumber {
                get {
                    return ((string)(this[this.tableBoundPlatformOSDrive.DrivePartNumberColumn]));
                }
                set {
                    this[this.tableBoundPlatformOSDrive.DrivePartNumberColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSRow BoundPlatformOSRow {
                get {
                    return ((BoundPlatformOSRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundPlatformDriveLimit_BoundPlatform"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundPlatformDriveLimit_BoundPlatform"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DriveRow DriveRow {
                get {
                    return ((DriveRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundPlatformDriveLimit_Drive"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundPlatformDriveLimit_Drive"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsMaxDrivesNull() {
                return this.IsNull(this.tableBoundPlatformOSDrive.MaxDrivesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetMaxDrivesNull() {
                this[this.tableBoundPlatformOSDrive.MaxDrivesColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class DriveRow : global::System.Data.DataRow {
            
            private DriveDataTable tableDrive;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal DriveRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableDrive = ((DriveDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int DriveId {
                get {
                    return ((int)(this[this.tableDrive.DriveIdColumn]));
                }
                set {
                    this[this.tableDrive.DriveIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int VendorId {
                get {
                    return ((int)(this[this.tableDrive.VendorIdColumn]));
                }
                set {
                    this[this.tableDrive.VendorIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartNumber {
                get {
                    return ((string)(this[this.tableDrive.PartNumberColumn]));
                }
                set {
                    this[this.tableDrive.PartNumberColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartDescription {
                get {
                    try {
                        return ((string)(this[this.tableDrive.PartDescriptionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'PartDescription\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.PartDescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal DataCapacity_MiB {
                get {
                    return ((decimal)(this[this.tableDrive.DataCapacity_MiBColumn]));
                }
                set {
                    this[this.tableDrive.DataCapacity_MiBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal MarketingCapacity_GB {
                get {
                    return ((decimal)(this[this.tableDrive.MarketingCapacity_GBColumn]));
                }
                set {
                    this[this.tableDrive.MarketingCapacity_GBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal RightSizedCapacity_KiB {
                get {
                    return ((decimal)(this[this.tableDrive.RightSizedCapacity_KiBColumn]));
                }
                set {
                    this[this.tableDrive.RightSizedCapacity_KiBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal HighPhysCapacity_KiB {
                get {
                    try {
                        return ((decimal)(this[this.tableDrive.HighPhysCapacity_KiBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'HighPhysCapacity_KiB\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.HighPhysCapacity_KiBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal DriveSpeed {
                get {
                    return ((decimal)(this[this.tableDrive.DriveSpeedColumn]));
                }
                set {
                    this[this.tableDrive.DriveSpeedColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOA {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableDrive.EOAColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOA\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.EOAColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOL {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableDrive.EOLColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOL\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.EOLColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public System.DateTime EOS {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableDrive.EOSColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EOS\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.EOSColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_DriveName {
                get {
                    try {
                        return ((string)(this[this.tableDrive.SDS_DriveNameColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_DriveName\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_DriveNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal SDS_ONTAPSize_GB {
                get {
                    try {
                        return ((decimal)(this[this.tableDrive.SDS_ONTAPSize_GBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_ONTAPSize_GB\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_ONTAPSize_GBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal SDS_ActualSize_MiB {
                get {
                    try {
                        return ((decimal)(this[this.tableDrive.SDS_ActualSize_MiBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_ActualSize_MiB\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_ActualSize_MiBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_Ordering {
                get {
                    try {
                        return ((int)(this[this.tableDrive.SDS_OrderingColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_Ordering\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_OrderingColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_VisioString {
                get {
                    try {
                        return ((string)(this[this.tableDrive.SDS_VisioStringColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_VisioString\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_VisioStringColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_IsEnabled {
                get {
                    try {
                        return ((string)(this[this.tableDrive.SDS_IsEnabledColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_IsEnabled\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.SDS_IsEnabledColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string DriveType {
                get {
                    try {
                        return ((string)(this[this.tableDrive.DriveTypeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'DriveType\' in table \'Drive\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableDrive.DriveTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public VendorRow VendorRow {
                get {
                    return ((VendorRow)(this.GetParentRow(this.Table.ParentRelations["FK_drive_Vendor"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_drive_Vendor"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPartDescriptionNull() {
                return this.IsNull(this.tableDrive.PartDescriptionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPartDescriptionNull() {
                this[this.tableDrive.PartDescriptionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsHighPhysCapacity_KiBNull() {
                return this.IsNull(this.tableDrive.HighPhysCapacity_KiBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetHighPhysCapacity_KiBNull() {
                this[this.tableDrive.HighPhysCapacity_KiBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOANull() {
                return this.IsNull(this.tableDrive.EOAColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOANull() {
                this[this.tableDrive.EOAColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOLNull() {
                return this.IsNull(this.tableDrive.EOLColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOLNull() {
                this[this.tableDrive.EOLColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOSNull() {
                return this.IsNull(this.tableDrive.EOSColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOSNull() {
                this[this.tableDrive.EOSColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_DriveNameNull() {
                return this.IsNull(this.tableDrive.SDS_DriveNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_DriveNameNull() {
                this[this.tableDrive.SDS_DriveNameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_ONTAPSize_GBNull() {
                return this.IsNull(this.tableDrive.SDS_ONTAPSize_GBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_ONTAPSize_GBNull() {
                this[this.tableDrive.SDS_ONTAPSize_GBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_ActualSize_MiBNull() {
                return this.IsNull(this.tableDrive.SDS_ActualSize_MiBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_ActualSize_MiBNull() {
                this[this.tableDrive.SDS_ActualSize_MiBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_OrderingNull() {
                return this.IsNull(this.tableDrive.SDS_OrderingColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_OrderingNull() {
                this[this.tableDrive.SDS_OrderingColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_VisioStringNull() {
                return this.IsNull(this.tableDrive.SDS_VisioStringColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_VisioStringNull() {
                this[this.tableDrive.SDS_VisioStringColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_IsEnabledNull() {
                return this.IsNull(this.tableDrive.SDS_IsEnabledColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_IsEnabledNull() {
                this[this.tableDrive.SDS_IsEnabledColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsDriveTypeNull() {
                return this.IsNull(this.tableDrive.DriveTypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetDriveTypeNull() {
                this[this.tableDrive.DriveTypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundShelfDriveRow[] GetBoundShelfDriveRows() {
                if ((this.Table.ChildRelations["FK_Drive_BoundShelfDrive"] == null)) {
                    return new BoundShelfDriveRow[0];
                }
                else {
                    return ((BoundShelfDriveRow[])(base.GetChildRows(this.Table.ChildRelations["FK_Drive_BoundShelfDrive"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public BoundPlatformOSDriveRow[] GetBoundPlatformOSDriveRows() {
                if ((this.Table.ChildRelations["FK_BoundPlatformDriveLimit_Drive"] == null)) {
                    return new BoundPlatformOSDriveRow[0];
                }
                else {
                    return ((BoundPlatformOSDriveRow[])(base.GetChildRows(this.Table.ChildRelations["FK_BoundPlatformDriveLimit_Drive"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class EmbeddedPlatformShelfDetailRow : global::System.Data.DataRow {
            
            private EmbeddedPlatformShelfDetailDataTable tableEmbeddedPlatformShelfDetail;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal EmbeddedPlatformShelfDetailRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableEmbeddedPlatformShelfDetail = ((EmbeddedPlatformShelfDetailDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundEmbeddedPlatformId {
                get {
                    return ((int)(this[this.tableEmbeddedPlatformShelfDetail.BoundEmbeddedPlatformIdColumn]));
                }
                set {
                    this[this.tableEmbeddedPlatformShelfDetail.BoundEmbeddedPlatformIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformModelId {
                get {
                    return ((int)(this[this.tableEmbeddedPlatformShelfDetail.PlatformModelIdColumn]));
                }
                set {
                    this[this.tableEmbeddedPlatformShelfDetail.PlatformModelIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ShelfId {
                get {
                    try {
                        return ((int)(this[this.tableEmbeddedPlatformShelfDetail.ShelfIdColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ShelfId\' in table \'EmbeddedPlatformShelfDetail\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableEmbeddedPlatformShelfDetail.ShelfIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ShelfRow ShelfRow {
                get {
                    return ((ShelfRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundEmbeddedPlatform_Shelfs"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundEmbeddedPlatform_Shelfs"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public PlatformModelRow PlatformModelRow {
                get {
                    return ((PlatformModelRow)(this.GetParentRow(this.Table.ParentRelations["PlatformModel_EmbeddedPlatformShelfDetail"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["PlatformModel_EmbeddedPlatformShelfDetail"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsShelfIdNull() {
                return this.IsNull(this.tableEmbeddedPlatformShelfDetail.ShelfIdColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetShelfIdNull() {
                this[this.tableEmbeddedPlatformShelfDetail.ShelfIdColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class BoundShelfDriveRow : global::System.Data.DataRow {
            
            private BoundShelfDriveDataTable tableBoundShelfDrive;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal BoundShelfDriveRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableBoundShelfDrive = ((BoundShelfDriveDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundShelfDriveId {
                get {
                    return ((int)(this[this.tableBoundShelfDrive.BoundShelfDriveIdColumn]));
                }
                set {
                    this[this.tableBoundShelfDrive.BoundShelfDriveIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ShelfId {
                get {
                    return ((int)(this[this.tableBoundShelfDrive.ShelfIdColumn]));
                }
                set {
                    this[this.tableBoundShelfDrive.ShelfIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int DriveId {
                get {
                    return ((int)(this[this.tableBoundShelfDrive.DriveIdColumn]));
                }
                set {
                    this[this.tableBoundShelfDrive.DriveIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string DrivePartNumber {
                get {
                    return ((string)(this[this.tableBoundShelfDrive.DrivePartNumberColumn]));
                }
                set {
                    this[this.tableBoundShelfDrive.DrivePartNumberColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ShelfName {
                get {
                    return ((string)(this[this.tableBoundShelfDrive.ShelfNameColumn]));
                }
                set {
                    this[this.tableBoundShelfDrive.ShelfNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string ShelfPartNumber {
                get {
                    try {
                        return ((string)(this[this.tableBoundShelfDrive.ShelfPartNumberColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'ShelfPartNumber\' in table \'BoundShelfDrive\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableBoundShelfDrive.ShelfPartNumberColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public DriveRow DriveRow {
                get {
                    return ((DriveRow)(this.GetParentRow(this.Table.ParentRelations["FK_Drive_BoundShelfDrive"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_Drive_BoundShelfDrive"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public ShelfRow ShelfRow {
                get {
                    return ((ShelfRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundShelf_Shelf"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundShelf_Shelf"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsShelfPartNumberNull() {
                return this.IsNull(this.tableBoundShelfDrive.ShelfPartNumberColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetShelfPartNumberNull() {
                this[this.tableBoundShelfDrive.ShelfPartNumberColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class SwitchRow : global::System.Data.DataRow {
            
            private SwitchDataTable tableSwitch;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal SwitchRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableSwitch = ((SwitchDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SwitchId {
                get {
                    return ((int)(this[this.tableSwitch.SwitchIdColumn]));
                }
                set {
                    this[this.tableSwitch.SwitchIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int VendorId {
                get {
                    return ((int)(this[this.tableSwitch.VendorIdColumn]));
                }
                set {
                    this[this.tableSwitch.VendorIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartNumber {
                get {
                    return ((string)(this[this.tableSwitch.PartNumberColumn]));
                }
                set {
                    this[this.tableSwitch.PartNumberColumn] = value;
                }
            }
        }
    }
}
