namespace com.galdalor.pelnevan.synergy.dbapi20 {
    using System;
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class DataManagerBasics : global::System.Data.DataSet {
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class SwitchRow : global::System.Data.DataRow {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartDescription {
                get {
                    try {
                        return ((string)(this[this.tableSwitch.PartDescriptionColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'PartDescription\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.PartDescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SwitchTypeId {
                get {
                    return ((int)(this[this.tableSwitch.SwitchTypeIdColumn]));
                }
                set {
                    this[this.tableSwitch.SwitchTypeIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FCPortCount {
                get {
                    return ((int)(this[this.tableSwitch.FCPortCountColumn]));
                }
                set {
                    this[this.tableSwitch.FCPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EthPortCount {
                get {
                    return ((int)(this[this.tableSwitch.EthPortCountColumn]));
                }
                set {
                    this[this.tableSwitch.EthPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ModularSlotCount {
                get {
                    return ((int)(this[this.tableSwitch.ModularSlotCountColumn]));
                }
                set {
                    this[this.tableSwitch.ModularSlotCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOA {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitch.EOAColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOA\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.EOAColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOL {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitch.EOLColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOL\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.EOLColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOS {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitch.EOSColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOS\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.EOSColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_ModelName {
                get {
                    try {
                        return ((string)(this[this.tableSwitch.SDS_ModelNameColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_ModelName\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.SDS_ModelNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SwitchType {
                get {
                    return ((string)(this[this.tableSwitch.SwitchTypeColumn]));
                }
                set {
                    this[this.tableSwitch.SwitchTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string VendorName {
                get {
                    return ((string)(this[this.tableSwitch.VendorNameColumn]));
                }
                set {
                    this[this.tableSwitch.VendorNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int ManufacturerId {
                get {
                    try {
                        return ((int)(this[this.tableSwitch.ManufacturerIdColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'ManufacturerId\' in table \'Switch\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitch.ManufacturerIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Manufacturer {
                get {
                    return ((string)(this[this.tableSwitch.ManufacturerColumn]));
                }
                set {
                    this[this.tableSwitch.ManufacturerColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.VendorRow VendorRow {
                get {
                    return ((global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.VendorRow)(this.GetParentRow(this.Table.ParentRelations["FK_Switch_Vendor"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_Switch_Vendor"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPartDescriptionNull() {
                return this.IsNull(this.tableSwitch.PartDescriptionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPartDescriptionNull() {
                this[this.tableSwitch.PartDescriptionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOANull() {
                return this.IsNull(this.tableSwitch.EOAColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOANull() {
                this[this.tableSwitch.EOAColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOLNull() {
                return this.IsNull(this.tableSwitch.EOLColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOLNull() {
                this[this.tableSwitch.EOLColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOSNull() {
                return this.IsNull(this.tableSwitch.EOSColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOSNull() {
                this[this.tableSwitch.EOSColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_ModelNameNull() {
                return this.IsNull(this.tableSwitch.SDS_ModelNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_ModelNameNull() {
                this[this.tableSwitch.SDS_ModelNameColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsManufacturerIdNull() {
                return this.IsNull(this.tableSwitch.ManufacturerIdColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetManufacturerIdNull() {
                this[this.tableSwitch.ManufacturerIdColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class SDSCardModelRow : global::System.Data.DataRow {
            
            private SDSCardModelDataTable tableSDSCardModel;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal SDSCardModelRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableSDSCardModel = ((SDSCardModelDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDSCardModelId {
                get {
                    return ((int)(this[this.tableSDSCardModel.SDSCardModelIdColumn]));
                }
                set {
                    this[this.tableSDSCardModel.SDSCardModelIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDSCardModel {
                get {
                    return ((string)(this[this.tableSDSCardModel.SDSCardModelColumn]));
                }
                set {
                    this[this.tableSDSCardModel.SDSCardModelColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FCPortCount {
                get {
                    return ((int)(this[this.tableSDSCardModel.FCPortCountColumn]));
                }
                set {
                    this[this.tableSDSCardModel.FCPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FCTarget1Initiator0 {
                get {
                    return ((int)(this[this.tableSDSCardModel.FCTarget1Initiator0Column]));
                }
                set {
                    this[this.tableSDSCardModel.FCTarget1Initiator0Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EthernetPortCount {
                get {
                    return ((int)(this[this.tableSDSCardModel.EthernetPortCountColumn]));
                }
                set {
                    this[this.tableSDSCardModel.EthernetPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SASPortCount {
                get {
                    try {
                        return ((int)(this[this.tableSDSCardModel.SASPortCountColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SASPortCount\' in table \'SDSCardModel\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSDSCardModel.SASPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSASPortCountNull() {
                return this.IsNull(this.tableSDSCardModel.SASPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSASPortCountNull() {
                this[this.tableSDSCardModel.SASPortCountColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class SwitchModuleRow : global::System.Data.DataRow {
            
            private SwitchModuleDataTable tableSwitchModule;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal SwitchModuleRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableSwitchModule = ((SwitchModuleDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SwitchModuleId {
                get {
                    return ((int)(this[this.tableSwitchModule.SwitchModuleIdColumn]));
                }
                set {
                    this[this.tableSwitchModule.SwitchModuleIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int VendorId {
                get {
                    return ((int)(this[this.tableSwitchModule.VendorIdColumn]));
                }
                set {
                    this[this.tableSwitchModule.VendorIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartNumber {
                get {
                    return ((string)(this[this.tableSwitchModule.PartNumberColumn]));
                }
                set {
                    this[this.tableSwitchModule.PartNumberColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartDescription {
                get {
                    try {
                        return ((string)(this[this.tableSwitchModule.PartDescriptionColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'PartDescription\' in table \'SwitchModule\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitchModule.PartDescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SwitchTypeId {
                get {
                    return ((int)(this[this.tableSwitchModule.SwitchTypeIdColumn]));
                }
                set {
                    this[this.tableSwitchModule.SwitchTypeIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int FCPortCount {
                get {
                    return ((int)(this[this.tableSwitchModule.FCPortCountColumn]));
                }
                set {
                    this[this.tableSwitchModule.FCPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int EthPortCount {
                get {
                    return ((int)(this[this.tableSwitchModule.EthPortCountColumn]));
                }
                set {
                    this[this.tableSwitchModule.EthPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOA {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitchModule.EOAColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOA\' in table \'SwitchModule\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitchModule.EOAColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOL {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitchModule.EOLColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOL\' in table \'SwitchModule\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitchModule.EOLColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EOS {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableSwitchModule.EOSColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'EOS\' in table \'SwitchModule\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitchModule.EOSColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_ModelName {
                get {
                    try {
                        return ((string)(this[this.tableSwitchModule.SDS_ModelNameColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_ModelName\' in table \'SwitchModule\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableSwitchModule.SDS_ModelNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SwitchType {
                get {
                    return ((string)(this[this.tableSwitchModule.SwitchTypeColumn]));
                }
                set {
                    this[this.tableSwitchModule.SwitchTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string VendorName {
                get {
                    return ((string)(this[this.tableSwitchModule.VendorNameColumn]));
                }
                set {
                    this[this.tableSwitchModule.VendorNameColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.VendorRow VendorRow {
                get {
                    return ((global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.VendorRow)(this.GetParentRow(this.Table.ParentRelations["FK_SwitchModule_Vendor"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_SwitchModule_Vendor"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPartDescriptionNull() {
                return this.IsNull(this.tableSwitchModule.PartDescriptionColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPartDescriptionNull() {
                this[this.tableSwitchModule.PartDescriptionColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOANull() {
                return this.IsNull(this.tableSwitchModule.EOAColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOANull() {
                this[this.tableSwitchModule.EOAColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOLNull() {
                return this.IsNull(this.tableSwitchModule.EOLColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOLNull() {
                this[this.tableSwitchModule.EOLColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEOSNull() {
                return this.IsNull(this.tableSwitchModule.EOSColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetEOSNull() {
                this[this.tableSwitchModule.EOSColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_ModelNameNull() {
                return this.IsNull(this.tableSwitchModule.SDS_ModelNameColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_ModelNameNull() {
                this[this.tableSwitchModule.SDS_ModelNameColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class CardRow : global::System.Data.DataRow {
            
            private CardDataTable tableCard;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal CardRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableCard = ((CardDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int CardId {
                get {
                    return ((int)(this[this.tableCard.CardIdColumn]));
                }
                set {
                    this[this.tableCard.CardIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int CardTypeId {
                get {
                    return ((int)(this[this.tableCard.CardTypeIdColumn]));
                }
                set {
                    this[this.tableCard.CardTypeIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartNumberMask {
                get {
                    return ((string)(this[this.tableCard.PartNumberMaskColumn]));
                }
                set {
                    this[this.tableCard.PartNumberMaskColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string VendorNum {
                get {
                    return ((string)(this[this.tableCard.VendorNumColumn]));
                }
                set {
                    this[this.tableCard.VendorNumColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string DeviceNum {
                get {
                    return ((string)(this[this.tableCard.DeviceNumColumn]));
                }
                set {
                    this[this.tableCard.DeviceNumColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SubNum {
                get {
                    return ((string)(this[this.tableCard.SubNumColumn]));
                }
                set {
                    this[this.tableCard.SubNumColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string Description {
                get {
                    return ((string)(this[this.tableCard.DescriptionColumn]));
                }
                set {
                    this[this.tableCard.DescriptionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SDS_CardType {
                get {
                    try {
                        return ((string)(this[this.tableCard.SDS_CardTypeColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_CardType\' in table \'Card\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCard.SDS_CardTypeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_FCPortCount {
                get {
                    try {
                        return ((int)(this[this.tableCard.SDS_FCPortCountColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_FCPortCount\' in table \'Card\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCard.SDS_FCPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_Target1Initiator0 {
                get {
                    try {
                        return ((int)(this[this.tableCard.SDS_Target1Initiator0Column]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_Target1Initiator0\' in table \'Card\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCard.SDS_Target1Initiator0Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_EthernetPortCount {
                get {
                    try {
                        return ((int)(this[this.tableCard.SDS_EthernetPortCountColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_EthernetPortCount\' in table \'Card\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCard.SDS_EthernetPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int SDS_SASPortCount {
                get {
                    try {
                        return ((int)(this[this.tableCard.SDS_SASPortCountColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'SDS_SASPortCount\' in table \'Card\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCard.SDS_SASPortCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_CardTypeNull() {
                return this.IsNull(this.tableCard.SDS_CardTypeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_CardTypeNull() {
                this[this.tableCard.SDS_CardTypeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_FCPortCountNull() {
                return this.IsNull(this.tableCard.SDS_FCPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_FCPortCountNull() {
                this[this.tableCard.SDS_FCPortCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_Target1Initiator0Null() {
                return this.IsNull(this.tableCard.SDS_Target1Initiator0Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_Target1Initiator0Null() {
                this[this.tableCard.SDS_Target1Initiator0Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_EthernetPortCountNull() {
                return this.IsNull(this.tableCard.SDS_EthernetPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_EthernetPortCountNull() {
                this[this.tableCard.SDS_EthernetPortCountColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsSDS_SASPortCountNull() {
                return this.IsNull(this.tableCard.SDS_SASPortCountColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetSDS_SASPortCountNull() {
                this[this.tableCard.SDS_SASPortCountColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class CardSlotPreferencesRow : global::System.Data.DataRow {
            
            private CardSlotPreferencesDataTable tableCardSlotPreferences;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal CardSlotPreferencesRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableCardSlotPreferences = ((CardSlotPreferencesDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string IsStrictOrder {
                get {
                    return ((string)(this[this.tableCardSlotPreferences.IsStrictOrderColumn]));
                }
                set {
                    this[this.tableCardSlotPreferences.IsStrictOrderColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int BoundPlatformOSCardId {
                get {
                    return ((int)(this[this.tableCardSlotPreferences.BoundPlatformOSCardIdColumn]));
                }
                set {
                    this[this.tableCardSlotPreferences.BoundPlatformOSCardIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string PartNumberMask {
                get {
                    return ((string)(this[this.tableCardSlotPreferences.PartNumberMaskColumn]));
                }
                set {
                    this[this.tableCardSlotPreferences.PartNumberMaskColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int MaxCount {
                get {
                    return ((int)(this[this.tableCardSlotPreferences.MaxCountColumn]));
                }
                set {
                    this[this.tableCardSlotPreferences.MaxCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string OrderedSlotPreferences {
                get {
                    try {
                        return ((string)(this[this.tableCardSlotPreferences.OrderedSlotPreferencesColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'OrderedSlotPreferences\' in table \'CardSlotPreferences\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCardSlotPreferences.OrderedSlotPreferencesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int PlatformModelId {
                get {
                    try {
                        return ((int)(this[this.tableCardSlotPreferences.PlatformModelIdColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'PlatformModelId\' in table \'CardSlotPreferences\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCardSlotPreferences.PlatformModelIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public int OSId {
                get {
                    try {
                        return ((int)(this[this.tableCardSlotPreferences.OSIdColumn]));
                    }
                    catch (System.InvalidCastException e) {
                        throw new System.Data.StrongTypingException("The value for column \'OSId\' in table \'CardSlotPreferences\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableCardSlotPreferences.OSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.PlatformModelRow PlatformModelRow {
                get {
                    return ((global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.PlatformModelRow)(this.GetParentRow(this.Table.ParentRelations["FK_PlatformModel_CardSlotPreferences"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_PlatformModel_CardSlotPreferences"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.OperatingSystemReleaseRow OperatingSystemReleaseRow {
                get {
                    return ((global::com.galdalor.pelnevan.synergy.dbapi20.DataManagerBasics.OperatingSystemReleaseRow)(this.GetParentRow(this.Table.ParentRelations["FK_OperatingSystemRelease_CardSlotPreferences"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["FK_OperatingSystemRelease_CardSlotPreferences"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsOrderedSlotPreferencesNull() {
                return this.IsNull(this.tableCardSlotPreferences.OrderedSlotPreferencesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetOrderedSlotPreferencesNull() {
                this[this.tableCardSlotPreferences.OrderedSlotPreferencesColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsPlatformModelIdNull() {
                return this.IsNull(this.tableCardSlotPreferences.PlatformModelIdColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetPlatformModelIdNull() {
                this[this.tableCardSlotPreferences.PlatformModelIdColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsOSIdNull() {
                return this.IsNull(this.tableCardSlotPreferences.OSIdColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetOSIdNull() {
                this[this.tableCardSlotPreferences.OSIdColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class VendorRowChangeEvent : global::System.EventArgs {
            
            private VendorRow eventRow;

            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public VendorRowChangeEvent(VendorRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public VendorRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class OperatingSystemReleaseRowChangeEvent : global::System.EventArgs {
            
            private OperatingSystemReleaseRow eventRow;

            private global::System.Data.DataRowAction eventAction;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public OperatingSystemReleaseRowChangeEvent(OperatingSystemReleaseRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public OperatingSystemReleaseRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class OperatingSystemFamilyRowChangeEvent : global::System.EventArgs {
            
            private OperatingSystemFamilyRow eventRow;

            private global::System.Data.DataRowAction eventAction;
        }
    }
}
