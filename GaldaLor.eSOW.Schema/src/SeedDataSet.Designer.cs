namespace GaldaLor.eSOW.Schema {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class SeedDataSet : global::System.Data.DataSet {
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class geoRow : global::System.Data.DataRow {
            
            private geoDataTable tablegeo;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    try {
                        return ((string)(this[this.tablegeo.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'geo\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablegeo.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string gard_id {
                get {
                    try {
                        return ((string)(this[this.tablegeo.gard_idColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'gard_id\' in table \'geo\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablegeo.gard_idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IslocationNull() {
                return this.IsNull(this.tablegeo.locationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetlocationNull() {
                this[this.tablegeo.locationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tablegeo.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tablegeo.isactiveColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isgard_idNull() {
                return this.IsNull(this.tablegeo.gard_idColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setgard_idNull() {
                this[this.tablegeo.gard_idColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public areaRow[] GetareaRows() {
                if ((this.Table.ChildRelations["geo_area"] == null)) {
                    return new areaRow[0];
                }
                else {
                    return ((areaRow[])(base.GetChildRows(this.Table.ChildRelations["geo_area"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public laborcostRow[] GetlaborcostRows() {
                if ((this.Table.ChildRelations["geo_laborcost"] == null)) {
                    return new laborcostRow[0];
                }
                else {
                    return ((laborcostRow[])(base.GetChildRows(this.Table.ChildRelations["geo_laborcost"])));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public countryRow[] GetcountryRows() {
                if ((this.Table.ChildRelations["geo_country"] == null)) {
                    return new countryRow[0];
                }
                else {
                    return ((countryRow[])(base.GetChildRows(this.Table.ChildRelations["geo_country"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class areaRow : global::System.Data.DataRow {
            
            private areaDataTable tablearea;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal areaRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablearea = ((areaDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string location {
                get {
                    try {
                        return ((string)(this[this.tablearea.locationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'location\' in table \'area\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablearea.locationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tablearea.idColumn]));
                }
                set {
                    this[this.tablearea.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    return ((string)(this[this.tablearea.isactiveColumn]));
                }
                set {
                    this[this.tablearea.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string geo_id {
                get {
                    try {
                        return ((string)(this[this.tablearea.geo_idColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'geo_id\' in table \'area\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablearea.geo_idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public geoRow geoRow {
                get {
                    return ((geoRow)(this.GetParentRow(this.Table.ParentRelations["geo_area"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["geo_area"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IslocationNull() {
                return this.IsNull(this.tablearea.locationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetlocationNull() {
                this[this.tablearea.locationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isgeo_idNull() {
                return this.IsNull(this.tablearea.geo_idColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setgeo_idNull() {
                this[this.tablearea.geo_idColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public regionRow[] GetregionRows() {
                if ((this.Table.ChildRelations["area_region"] == null)) {
                    return new regionRow[0];
                }
                else {
                    return ((regionRow[])(base.GetChildRows(this.Table.ChildRelations["area_region"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class regionRow : global::System.Data.DataRow {
            
            private regionDataTable tableregion;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal regionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableregion = ((regionDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string location {
                get {
                    try {
                        return ((string)(this[this.tableregion.locationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'location\' in table \'region\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableregion.locationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tableregion.idColumn]));
                }
                set {
                    this[this.tableregion.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    try {
                        return ((string)(this[this.tableregion.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'region\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableregion.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string area_id {
                get {
                    try {
                        return ((string)(this[this.tableregion.area_idColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'area_id\' in table \'region\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableregion.area_idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public areaRow areaRow {
                get {
                    return ((areaRow)(this.GetParentRow(this.Table.ParentRelations["area_region"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["area_region"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IslocationNull() {
                return this.IsNull(this.tableregion.locationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetlocationNull() {
                this[this.tableregion.locationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tableregion.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tableregion.isactiveColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isarea_idNull() {
                return this.IsNull(this.tableregion.area_idColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setarea_idNull() {
                this[this.tableregion.area_idColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public districtRow[] GetdistrictRows() {
                if ((this.Table.ChildRelations["region_district"] == null)) {
                    return new districtRow[0];
                }
                else {
                    return ((districtRow[])(base.GetChildRows(this.Table.ChildRelations["region_district"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class districtRow : global::System.Data.DataRow {
            
            private districtDataTable tabledistrict;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal districtRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tabledistrict = ((districtDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string location {
                get {
                    try {
                        return ((string)(this[this.tabledistrict.locationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'location\' in table \'district\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tabledistrict.locationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tabledistrict.idColumn]));
                }
                set {
                    this[this.tabledistrict.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    try {
                        return ((string)(this[this.tabledistrict.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'district\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tabledistrict.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string region_id {
                get {
                    try {
                        return ((string)(this[this.tabledistrict.region_idColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'region_id\' in table \'district\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tabledistrict.region_idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public regionRow regionRow {
                get {
                    return ((regionRow)(this.GetParentRow(this.Table.ParentRelations["region_district"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["region_district"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IslocationNull() {
                return this.IsNull(this.tabledistrict.locationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetlocationNull() {
                this[this.tabledistrict.locationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tabledistrict.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tabledistrict.isactiveColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isregion_idNull() {
                return this.IsNull(this.tabledistrict.region_idColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setregion_idNull() {
                this[this.tabledistrict.region_idColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class laborcostRow : global::System.Data.DataRow {
            
            private laborcostDataTable tablelaborcost;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal laborcostRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablelaborcost = ((laborcostDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tablelaborcost.idColumn]));
                }
                set {
                    this[this.tablelaborcost.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string geoid {
                get {
                    try {
                        return ((string)(this[this.tablelaborcost.geoidColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'geoid\' in table \'laborcost\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablelaborcost.geoidColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string resource_type_id {
                get {
                    try {
                        return ((string)(this[this.tablelaborcost.resource_type_idColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'resource_type_id\' in table \'laborcost\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablelaborcost.resource_type_idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string cost {
                get {
                    try {
                        return ((string)(this[this.tablelaborcost.costColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'cost\' in table \'laborcost\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablelaborcost.costColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    try {
                        return ((string)(this[this.tablelaborcost.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'laborcost\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablelaborcost.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public resourcetypeRow resourcetypeRow {
                get {
                    return ((resourcetypeRow)(this.GetParentRow(this.Table.ParentRelations["resourcetype_laborcost"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["resourcetype_laborcost"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public geoRow geoRow {
                get {
                    return ((geoRow)(this.GetParentRow(this.Table.ParentRelations["geo_laborcost"])));
                }
                set {
                    this.SetParentRow(value, this.Table.ParentRelations["geo_laborcost"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsgeoidNull() {
                return this.IsNull(this.tablelaborcost.geoidColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetgeoidNull() {
                this[this.tablelaborcost.geoidColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isresource_type_idNull() {
                return this.IsNull(this.tablelaborcost.resource_type_idColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setresource_type_idNull() {
                this[this.tablelaborcost.resource_type_idColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IscostNull() {
                return this.IsNull(this.tablelaborcost.costColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetcostNull() {
                this[this.tablelaborcost.costColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tablelaborcost.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tablelaborcost.isactiveColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class resourcetypeRow : global::System.Data.DataRow {
            
            private resourcetypeDataTable tableresourcetype;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal resourcetypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableresourcetype = ((resourcetypeDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tableresourcetype.idColumn]));
                }
                set {
                    this[this.tableresourcetype.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string title {
                get {
                    try {
                        return ((string)(this[this.tableresourcetype.titleColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'title\' in table \'resourcetype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableresourcetype.titleColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string abrreviation {
                get {
                    try {
                        return ((string)(this[this.tableresourcetype.abrreviationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'abrreviation\' in table \'resourcetype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableresourcetype.abrreviationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string isactive {
                get {
                    try {
                        return ((string)(this[this.tableresourcetype.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'resourcetype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableresourcetype.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IstitleNull() {
                return this.IsNull(this.tableresourcetype.titleColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SettitleNull() {
                this[this.tableresourcetype.titleColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsabrreviationNull() {
                return this.IsNull(this.tableresourcetype.abrreviationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetabrreviationNull() {
                this[this.tableresourcetype.abrreviationColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tableresourcetype.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tableresourcetype.isactiveColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public laborcostRow[] GetlaborcostRows() {
                if ((this.Table.ChildRelations["resourcetype_laborcost"] == null)) {
                    return new laborcostRow[0];
                }
                else {
                    return ((laborcostRow[])(base.GetChildRows(this.Table.ChildRelations["resourcetype_laborcost"])));
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class sowtypeRow : global::System.Data.DataRow {
            
            private sowtypeDataTable tablesowtype;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal sowtypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablesowtype = ((sowtypeDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tablesowtype.idColumn]));
                }
                set {
                    this[this.tablesowtype.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string type {
                get {
                    try {
                        return ((string)(this[this.tablesowtype.typeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'type\' in table \'sowtype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablesowtype.typeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool isactive {
                get {
                    try {
                        return ((bool)(this[this.tablesowtype.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'sowtype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablesowtype.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IstypeNull() {
                return this.IsNull(this.tablesowtype.typeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SettypeNull() {
                this[this.tablesowtype.typeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tablesowtype.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tablesowtype.isactiveColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class purchasedfromRow : global::System.Data.DataRow {
            
            private purchasedfromDataTable tablepurchasedfrom;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal purchasedfromRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablepurchasedfrom = ((purchasedfromDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tablepurchasedfrom.idColumn]));
                }
                set {
                    this[this.tablepurchasedfrom.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string from {
                get {
                    try {
                        return ((string)(this[this.tablepurchasedfrom.fromColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'from\' in table \'purchasedfrom\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablepurchasedfrom.fromColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool isactive {
                get {
                    try {
                        return ((bool)(this[this.tablepurchasedfrom.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'purchasedfrom\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablepurchasedfrom.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsfromNull() {
                return this.IsNull(this.tablepurchasedfrom.fromColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetfromNull() {
                this[this.tablepurchasedfrom.fromColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tablepurchasedfrom.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tablepurchasedfrom.isactiveColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class consultingsolutiontypeRow : global::System.Data.DataRow {
            
            private consultingsolutiontypeDataTable tableconsultingsolutiontype;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal consultingsolutiontypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableconsultingsolutiontype = ((consultingsolutiontypeDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tableconsultingsolutiontype.idColumn]));
                }
                set {
                    this[this.tableconsultingsolutiontype.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string type {
                get {
                    try {
                        return ((string)(this[this.tableconsultingsolutiontype.typeColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'type\' in table \'consultingsolutiontype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableconsultingsolutiontype.typeColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool isactive {
                get {
                    try {
                        return ((bool)(this[this.tableconsultingsolutiontype.isactiveColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'isactive\' in table \'consultingsolutiontype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableconsultingsolutiontype.isactiveColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string abrreviation {
                get {
                    try {
                        return ((string)(this[this.tableconsultingsolutiontype.abrreviationColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'abrreviation\' in table \'consultingsolutiontype\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableconsultingsolutiontype.abrreviationColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IstypeNull() {
                return this.IsNull(this.tableconsultingsolutiontype.typeColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SettypeNull() {
                this[this.tableconsultingsolutiontype.typeColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsisactiveNull() {
                return this.IsNull(this.tableconsultingsolutiontype.isactiveColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetisactiveNull() {
                this[this.tableconsultingsolutiontype.isactiveColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsabrreviationNull() {
                return this.IsNull(this.tableconsultingsolutiontype.abrreviationColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetabrreviationNull() {
                this[this.tableconsultingsolutiontype.abrreviationColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class countryRow : global::System.Data.DataRow {
            
            private countryDataTable tablecountry;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal countryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tablecountry = ((countryDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string id {
                get {
                    return ((string)(this[this.tablecountry.idColumn]));
                }
                set {
                    this[this.tablecountry.idColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string service_recipent_country {
                get {
                    try {
                        return ((string)(this[this.tablecountry.service_recipent_countryColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'service_recipent_country\' in table \'country\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablecountry.service_recipent_countryColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string bill_customer_country {
                get {
                    try {
                        return ((string)(this[this.tablecountry.bill_customer_countryColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'bill_customer_country\' in table \'country\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablecountry.bill_customer_countryColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string purchase_order_issued_to {
                get {
                    try {
                        return ((string)(this[this.tablecountry.purchase_order_issued_toColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'purchase_order_issued_to\' in table \'country\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablecountry.purchase_order_issued_toColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string applicalbe_term_condition {
                get {
                    try {
                        return ((string)(this[this.tablecountry.applicalbe_term_conditionColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'applicalbe_term_condition\' in table \'country\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tablecountry.applicalbe_term_conditionColumn] = value;
                }
            }
        }
    }
}

#pragma warning restore 1591
