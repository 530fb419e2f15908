// Typed data set SeedDataSet: tables and relations (the row classes of the first seven tables are in SeedDataSet.Designer.cs).
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Reference data: geography (geo, area, region, district), labour cost and resource types, SOW/purchase/solution types, country billing rules, expense, project and note types.</summary>
    public partial class SeedDataSet : global::System.Data.DataSet {
        /// <summary>
        /// Builds the whole schema in code: thirteen typed tables are added first, then five
        /// relations. That order matters, because each relation reaches its columns through table
        /// properties such as geo and area, which look the tables up by name and would return null
        /// if the tables were not yet added.
        /// </summary>
        public SeedDataSet() {
            this.DataSetName = "SeedDataSet";
            base.Tables.Add(new geoDataTable());
            base.Tables.Add(new areaDataTable());
            base.Tables.Add(new regionDataTable());
            base.Tables.Add(new districtDataTable());
            base.Tables.Add(new laborcostDataTable());
            base.Tables.Add(new resourcetypeDataTable());
            base.Tables.Add(new sowtypeDataTable());
            base.Tables.Add(new purchasedfromDataTable());
            base.Tables.Add(new consultingsolutiontypeDataTable());
            base.Tables.Add(new countryDataTable());
            base.Tables.Add(new expensetypeDataTable());
            base.Tables.Add(new projecttypeDataTable());
            base.Tables.Add(new notetypeDataTable());
            // The false argument means no constraints are created, so an area row whose geo_id
            // matches no geo id can still be added, and deleting a geo row leaves its area rows in
            // place. Parent and child columns are both strings, as DataRelation needs matching
            // types, and Nested false keeps child rows as separate elements when the set is
            // written as XML.
            base.Relations.Add(new global::System.Data.DataRelation("geo_area", this.geo.idColumn, this.area.geo_idColumn, false) { Nested = false });
            // area_region and region_district continue the chain geo, area, region, district: each
            // child points at its parent's id through a column named after the parent, and
            // DataRow.GetChildRows or GetParentRow with the relation name walks the chain in
            // either direction.
            base.Relations.Add(new global::System.Data.DataRelation("area_region", this.area.idColumn, this.region.area_idColumn, false) { Nested = false });
            base.Relations.Add(new global::System.Data.DataRelation("region_district", this.region.idColumn, this.district.region_idColumn, false) { Nested = false });
            // laborcost has two parents: geo through the column geoid, which has no underscore,
            // and resourcetype through resource_type_id, so a labour cost row can be reached from
            // a geo row or from a resourcetype row.
            base.Relations.Add(new global::System.Data.DataRelation("geo_laborcost", this.geo.idColumn, this.laborcost.geoidColumn, false) { Nested = false });
            base.Relations.Add(new global::System.Data.DataRelation("resourcetype_laborcost", this.resourcetype.idColumn, this.laborcost.resource_type_idColumn, false) { Nested = false });
        }
        /// <summary>
        /// Each table property looks its table up by name on every call and casts it; a missing
        /// table gives null, and a table of that name of another class throws InvalidCastException.
        /// </summary>
        public geoDataTable geo { get { return (geoDataTable)base.Tables["geo"]; } }
        public areaDataTable area { get { return (areaDataTable)base.Tables["area"]; } }
        public regionDataTable region { get { return (regionDataTable)base.Tables["region"]; } }
        public districtDataTable district { get { return (districtDataTable)base.Tables["district"]; } }
        public laborcostDataTable laborcost { get { return (laborcostDataTable)base.Tables["laborcost"]; } }
        public resourcetypeDataTable resourcetype { get { return (resourcetypeDataTable)base.Tables["resourcetype"]; } }
        public sowtypeDataTable sowtype { get { return (sowtypeDataTable)base.Tables["sowtype"]; } }
        public purchasedfromDataTable purchasedfrom { get { return (purchasedfromDataTable)base.Tables["purchasedfrom"]; } }
        public consultingsolutiontypeDataTable consultingsolutiontype { get { return (consultingsolutiontypeDataTable)base.Tables["consultingsolutiontype"]; } }
        public countryDataTable country { get { return (countryDataTable)base.Tables["country"]; } }
        public expensetypeDataTable expensetype { get { return (expensetypeDataTable)base.Tables["expensetype"]; } }
        public projecttypeDataTable projecttype { get { return (projecttypeDataTable)base.Tables["projecttype"]; } }
        public notetypeDataTable notetype { get { return (notetypeDataTable)base.Tables["notetype"]; } }

        public partial class geoDataTable : global::System.Data.TypedTableBase<geoRow> {
            public geoDataTable() {
                this.TableName = "geo";
                // All four geo columns are strings, isactive included, so any filter on it must
                // compare text rather than a bool.
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("location", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                // gard_id appears only in geo among these tables and takes part in no relation.
                this.Columns.Add("gard_id", typeof(string));
                // The key column becomes unique and non-null; since CaseSensitive keeps its
                // default of false, ids "A" and "a" count as duplicates and FindByid matches
                // either one.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn locationColumn { get { return this.Columns["location"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public global::System.Data.DataColumn gard_idColumn { get { return this.Columns["gard_id"]; } }
            /// <summary>
            /// Rows keeps rows marked deleted until changes are accepted, so Count and the indexer
            /// still see them, though reading their fields throws.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            public geoRow this[int index] { get { return (geoRow)this.Rows[index]; } }
            /// <summary>
            /// The new row already has the table's columns but is detached: it is not counted or
            /// found until AddgeoRow is called, and its string columns hold DBNull until set.
            /// </summary>
            public geoRow NewgeoRow() { return (geoRow)this.NewRow(); }
            /// <summary>
            /// Adding throws NoNullAllowedException if id was never set, and ConstraintException if
            /// another row already has that id.
            /// </summary>
            public void AddgeoRow(geoRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Rows.Remove takes the row out at once instead of marking it deleted, so GetChanges
            /// will not report the removal.
            /// </summary>
            public void RemovegeoRow(geoRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no row has this id, so callers must check before using the result.
            /// </summary>
            public geoRow FindByid(string id) { return (geoRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// These three overrides make NewRow, Clone, Copy and loading produce geoRow instances,
            /// which is what lets the casts in NewgeoRow and the indexer succeed.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new geoDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new geoRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(geoRow); }
        }

        public partial class geoRow {
            /// <summary>
            /// Caches the owning table, cast to geoDataTable, so id and location can reach their
            /// column objects without recasting Table on each access.
            /// </summary>
            internal geoRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablegeo = (geoDataTable)this.Table; }
            public string id { get { return (string)this[this.tablegeo.idColumn]; } set { this[this.tablegeo.idColumn] = value; } }
            /// <summary>
            /// Unlike the wrapped accessors in other row classes, this getter casts directly, so a
            /// DBNull location throws InvalidCastException rather than StrongTypingException; the
            /// same holds for id.
            /// </summary>
            public string location { get { return (string)this[this.tablegeo.locationColumn]; } set { this[this.tablegeo.locationColumn] = value; } }
        }

        public partial class areaDataTable : global::System.Data.TypedTableBase<areaRow> {
            public areaDataTable() {
                this.TableName = "area";
                this.Columns.Add("id", typeof(string));
                // geo_id is the child side of geo_area; with no constraint it may hold a value
                // that no geo row has, in which case GetParentRow("geo_area") returns null.
                this.Columns.Add("geo_id", typeof(string));
                this.Columns.Add("location", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn geo_idColumn { get { return this.Columns["geo_id"]; } }
            public global::System.Data.DataColumn locationColumn { get { return this.Columns["location"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public areaRow this[int index] { get { return (areaRow)this.Rows[index]; } }
            public areaRow NewareaRow() { return (areaRow)this.NewRow(); }
            public void AddareaRow(areaRow row) { this.Rows.Add(row); }
            public void RemoveareaRow(areaRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no row has this id; with the key case-insensitive, FindByid("ab")
            /// also finds a row whose id is "AB".
            /// </summary>
            public areaRow FindByid(string id) { return (areaRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new areaDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new areaRow(builder); }
            /// <summary>
            /// GetRowType names the row class the typed table holds, matching what
            /// NewRowFromBuilder creates.
            /// </summary>
            protected override global::System.Type GetRowType() { return typeof(areaRow); }
        }

        public partial class areaRow {
        }

        public partial class regionDataTable : global::System.Data.TypedTableBase<regionRow> {
            public regionDataTable() {
                this.TableName = "region";
                this.Columns.Add("id", typeof(string));
                // region repeats area's layout one level down: area_id is the child column of
                // area_region.
                this.Columns.Add("area_id", typeof(string));
                this.Columns.Add("location", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn area_idColumn { get { return this.Columns["area_id"]; } }
            public global::System.Data.DataColumn locationColumn { get { return this.Columns["location"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public regionRow this[int index] { get { return (regionRow)this.Rows[index]; } }
            public regionRow NewregionRow() { return (regionRow)this.NewRow(); }
            public void AddregionRow(regionRow row) { this.Rows.Add(row); }
            public void RemoveregionRow(regionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// A region's parent area can be found by passing its area_id to area.FindByid, or
            /// through GetParentRow with the name "area_region".
            /// </summary>
            public regionRow FindByid(string id) { return (regionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new regionDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new regionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(regionRow); }
        }

        public partial class regionRow {
        }

        public partial class districtDataTable : global::System.Data.TypedTableBase<districtRow> {
            public districtDataTable() {
                this.TableName = "district";
                this.Columns.Add("id", typeof(string));
                // region_id is the child column of region_district, the last link of the geo,
                // area, region, district chain.
                this.Columns.Add("region_id", typeof(string));
                this.Columns.Add("location", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn region_idColumn { get { return this.Columns["region_id"]; } }
            public global::System.Data.DataColumn locationColumn { get { return this.Columns["location"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public districtRow this[int index] { get { return (districtRow)this.Rows[index]; } }
            public districtRow NewdistrictRow() { return (districtRow)this.NewRow(); }
            public void AdddistrictRow(districtRow row) { this.Rows.Add(row); }
            public void RemovedistrictRow(districtRow row) { this.Rows.Remove(row); }
            public districtRow FindByid(string id) { return (districtRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new districtDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new districtRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(districtRow); }
        }

        public partial class districtRow {
        }

        public partial class laborcostDataTable : global::System.Data.TypedTableBase<laborcostRow> {
            public laborcostDataTable() {
                this.TableName = "laborcost";
                this.Columns.Add("id", typeof(string));
                // geoid and resource_type_id are the child columns of geo_laborcost and
                // resourcetype_laborcost, and neither is checked against its parent when rows are
                // added.
                this.Columns.Add("geoid", typeof(string));
                this.Columns.Add("resource_type_id", typeof(string));
                // cost is held as a string, so sums or comparisons need parsing first; compared as
                // text, "100" sorts before "90".
                this.Columns.Add("cost", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                // The key is laborcost's own id, not the pair of geoid and resource_type_id, so
                // the same pair can appear in several rows.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn geoidColumn { get { return this.Columns["geoid"]; } }
            public global::System.Data.DataColumn resource_type_idColumn { get { return this.Columns["resource_type_id"]; } }
            public global::System.Data.DataColumn costColumn { get { return this.Columns["cost"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public laborcostRow this[int index] { get { return (laborcostRow)this.Rows[index]; } }
            public laborcostRow NewlaborcostRow() { return (laborcostRow)this.NewRow(); }
            public void AddlaborcostRow(laborcostRow row) { this.Rows.Add(row); }
            public void RemovelaborcostRow(laborcostRow row) { this.Rows.Remove(row); }
            public laborcostRow FindByid(string id) { return (laborcostRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new laborcostDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new laborcostRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(laborcostRow); }
        }

        public partial class laborcostRow {
        }

        public partial class resourcetypeDataTable : global::System.Data.TypedTableBase<resourcetypeRow> {
            public resourcetypeDataTable() {
                this.TableName = "resourcetype";
                // This id is the parent column of resourcetype_laborcost, so GetChildRows on a
                // resourcetype row with that relation name returns the laborcost rows whose
                // resource_type_id equals it.
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("title", typeof(string));
                this.Columns.Add("abrreviation", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn titleColumn { get { return this.Columns["title"]; } }
            public global::System.Data.DataColumn abrreviationColumn { get { return this.Columns["abrreviation"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public resourcetypeRow this[int index] { get { return (resourcetypeRow)this.Rows[index]; } }
            public resourcetypeRow NewresourcetypeRow() { return (resourcetypeRow)this.NewRow(); }
            public void AddresourcetypeRow(resourcetypeRow row) { this.Rows.Add(row); }
            public void RemoveresourcetypeRow(resourcetypeRow row) { this.Rows.Remove(row); }
            public resourcetypeRow FindByid(string id) { return (resourcetypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new resourcetypeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new resourcetypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(resourcetypeRow); }
        }

        public partial class resourcetypeRow {
        }

        public partial class sowtypeDataTable : global::System.Data.TypedTableBase<sowtypeRow> {
            public sowtypeDataTable() {
                this.TableName = "sowtype";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("type", typeof(string));
                // isactive is bool here and in purchasedfrom and consultingsolutiontype, but a
                // string in every other table of this set that has the column, so code filtering
                // on it must use the matching type for each table.
                this.Columns.Add("isactive", typeof(bool));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public sowtypeRow this[int index] { get { return (sowtypeRow)this.Rows[index]; } }
            public sowtypeRow NewsowtypeRow() { return (sowtypeRow)this.NewRow(); }
            public void AddsowtypeRow(sowtypeRow row) { this.Rows.Add(row); }
            public void RemovesowtypeRow(sowtypeRow row) { this.Rows.Remove(row); }
            public sowtypeRow FindByid(string id) { return (sowtypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new sowtypeDataTable(); }
            /// <summary>
            /// NewRowFromBuilder is where sowtypeRow instances come from; without it
            /// NewsowtypeRow's cast would fail.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new sowtypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(sowtypeRow); }
        }

        public partial class sowtypeRow {
        }

        public partial class purchasedfromDataTable : global::System.Data.TypedTableBase<purchasedfromRow> {
            public purchasedfromDataTable() {
                this.TableName = "purchasedfrom";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("from", typeof(string));
                // A new row holds DBNull in this bool column until it is set, because the column
                // has no default value.
                this.Columns.Add("isactive", typeof(bool));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn fromColumn { get { return this.Columns["from"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public purchasedfromRow this[int index] { get { return (purchasedfromRow)this.Rows[index]; } }
            public purchasedfromRow NewpurchasedfromRow() { return (purchasedfromRow)this.NewRow(); }
            public void AddpurchasedfromRow(purchasedfromRow row) { this.Rows.Add(row); }
            public void RemovepurchasedfromRow(purchasedfromRow row) { this.Rows.Remove(row); }
            public purchasedfromRow FindByid(string id) { return (purchasedfromRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new purchasedfromDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new purchasedfromRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(purchasedfromRow); }
        }

        public partial class purchasedfromRow {
        }

        public partial class consultingsolutiontypeDataTable : global::System.Data.TypedTableBase<consultingsolutiontypeRow> {
            public consultingsolutiontypeDataTable() {
                this.TableName = "consultingsolutiontype";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("type", typeof(string));
                // consultingsolutiontype has sowtype's id, type and bool isactive columns plus one
                // more string column after them.
                this.Columns.Add("isactive", typeof(bool));
                this.Columns.Add("abrreviation", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public global::System.Data.DataColumn abrreviationColumn { get { return this.Columns["abrreviation"]; } }
            public int Count { get { return this.Rows.Count; } }
            public consultingsolutiontypeRow this[int index] { get { return (consultingsolutiontypeRow)this.Rows[index]; } }
            public consultingsolutiontypeRow NewconsultingsolutiontypeRow() { return (consultingsolutiontypeRow)this.NewRow(); }
            public void AddconsultingsolutiontypeRow(consultingsolutiontypeRow row) { this.Rows.Add(row); }
            public void RemoveconsultingsolutiontypeRow(consultingsolutiontypeRow row) { this.Rows.Remove(row); }
            public consultingsolutiontypeRow FindByid(string id) { return (consultingsolutiontypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new consultingsolutiontypeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new consultingsolutiontypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(consultingsolutiontypeRow); }
        }

        public partial class consultingsolutiontypeRow {
        }

        public partial class countryDataTable : global::System.Data.TypedTableBase<countryRow> {
            public countryDataTable() {
                this.TableName = "country";
                this.Columns.Add("id", typeof(string));
                // country has six string columns, no isactive column, and takes part in no
                // relation.
                this.Columns.Add("service_recipent_country", typeof(string));
                this.Columns.Add("bill_customer_country", typeof(string));
                this.Columns.Add("purchase_order_issued_to", typeof(string));
                this.Columns.Add("applicalbe_term_condition", typeof(string));
                this.Columns.Add("url", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn service_recipent_countryColumn { get { return this.Columns["service_recipent_country"]; } }
            public global::System.Data.DataColumn bill_customer_countryColumn { get { return this.Columns["bill_customer_country"]; } }
            public global::System.Data.DataColumn purchase_order_issued_toColumn { get { return this.Columns["purchase_order_issued_to"]; } }
            public global::System.Data.DataColumn applicalbe_term_conditionColumn { get { return this.Columns["applicalbe_term_condition"]; } }
            public global::System.Data.DataColumn urlColumn { get { return this.Columns["url"]; } }
            public int Count { get { return this.Rows.Count; } }
            public countryRow this[int index] { get { return (countryRow)this.Rows[index]; } }
            public countryRow NewcountryRow() { return (countryRow)this.NewRow(); }
            public void AddcountryRow(countryRow row) { this.Rows.Add(row); }
            public void RemovecountryRow(countryRow row) { this.Rows.Remove(row); }
            public countryRow FindByid(string id) { return (countryRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new countryDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new countryRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(countryRow); }
        }

        public partial class countryRow {
            /// <summary>
            /// Reading url when it holds DBNull throws StrongTypingException wrapping the failed
            /// cast, so test IsurlNull first.
            /// </summary>
            public string url { get { try { return (string)this[this.tablecountry.urlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'url' in table 'country' is DBNull.", e); } } set { this[this.tablecountry.urlColumn] = value; } }
            public bool IsurlNull() { return this.IsNull(this.tablecountry.urlColumn); }
            /// <summary>
            /// Stores DBNull rather than an empty string, so IsurlNull returns true afterwards.
            /// </summary>
            public void SeturlNull() { this[this.tablecountry.urlColumn] = global::System.Convert.DBNull; }
        }

        public partial class expensetypeDataTable : global::System.Data.TypedTableBase<expensetypeRow> {
            public expensetypeDataTable() {
                this.TableName = "expensetype";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("nature", typeof(string));
                this.Columns.Add("type", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                // expensetype has no relation, and its isactive, like most tables here, is a
                // string.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn natureColumn { get { return this.Columns["nature"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public expensetypeRow this[int index] { get { return (expensetypeRow)this.Rows[index]; } }
            public expensetypeRow NewexpensetypeRow() { return (expensetypeRow)this.NewRow(); }
            public void AddexpensetypeRow(expensetypeRow row) { this.Rows.Add(row); }
            public void RemoveexpensetypeRow(expensetypeRow row) { this.Rows.Remove(row); }
            public expensetypeRow FindByid(string id) { return (expensetypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new expensetypeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new expensetypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(expensetypeRow); }
        }

        public partial class expensetypeRow : global::System.Data.DataRow {
            private expensetypeDataTable tableexpensetype;
            /// <summary>
            /// Caches the owning table, cast to expensetypeDataTable, for the accessors below.
            /// </summary>
            internal expensetypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableexpensetype = (expensetypeDataTable)this.Table; }
            /// <summary>
            /// id has no DBNull wrap: the key forbids DBNull only once the row is in the table, so
            /// reading id on a detached row from NewexpensetypeRow before setting it throws
            /// InvalidCastException.
            /// </summary>
            public string id { get { return (string)this[this.tableexpensetype.idColumn]; } set { this[this.tableexpensetype.idColumn] = value; } }
            /// <summary>
            /// nature, type and isactive all rethrow a failed cast on DBNull as
            /// StrongTypingException naming the column and table; each has an Is...Null test to
            /// call first.
            /// </summary>
            public string nature { get { try { return (string)this[this.tableexpensetype.natureColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'nature' in table 'expensetype' is DBNull.", e); } } set { this[this.tableexpensetype.natureColumn] = value; } }
            public bool IsnatureNull() { return this.IsNull(this.tableexpensetype.natureColumn); }
            /// <summary>
            /// Stores DBNull, after which IsnatureNull returns true and the nature getter throws
            /// StrongTypingException.
            /// </summary>
            public void SetnatureNull() { this[this.tableexpensetype.natureColumn] = global::System.Convert.DBNull; }
            public string type { get { try { return (string)this[this.tableexpensetype.typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'type' in table 'expensetype' is DBNull.", e); } } set { this[this.tableexpensetype.typeColumn] = value; } }
            public bool IstypeNull() { return this.IsNull(this.tableexpensetype.typeColumn); }
            public void SettypeNull() { this[this.tableexpensetype.typeColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// isactive is text here, so an absent value (DBNull, tested by IsisactiveNull) is
            /// distinct from any stored string.
            /// </summary>
            public string isactive { get { try { return (string)this[this.tableexpensetype.isactiveColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isactive' in table 'expensetype' is DBNull.", e); } } set { this[this.tableexpensetype.isactiveColumn] = value; } }
            public bool IsisactiveNull() { return this.IsNull(this.tableexpensetype.isactiveColumn); }
            public void SetisactiveNull() { this[this.tableexpensetype.isactiveColumn] = global::System.Convert.DBNull; }
        }

        public partial class projecttypeDataTable : global::System.Data.TypedTableBase<projecttypeRow> {
            public projecttypeDataTable() {
                this.TableName = "projecttype";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("type", typeof(string));
                // description is the only column projecttype has beyond id, type and isactive, the
                // layout notetype also uses.
                this.Columns.Add("description", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn descriptionColumn { get { return this.Columns["description"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public projecttypeRow this[int index] { get { return (projecttypeRow)this.Rows[index]; } }
            public projecttypeRow NewprojecttypeRow() { return (projecttypeRow)this.NewRow(); }
            public void AddprojecttypeRow(projecttypeRow row) { this.Rows.Add(row); }
            public void RemoveprojecttypeRow(projecttypeRow row) { this.Rows.Remove(row); }
            public projecttypeRow FindByid(string id) { return (projecttypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new projecttypeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new projecttypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(projecttypeRow); }
        }

        public partial class projecttypeRow : global::System.Data.DataRow {
            private projecttypeDataTable tableprojecttype;
            /// <summary>
            /// Caches the owning table, cast to projecttypeDataTable, for the accessors below.
            /// </summary>
            internal projecttypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableprojecttype = (projecttypeDataTable)this.Table; }
            /// <summary>
            /// As in expensetypeRow, id is read without a DBNull wrap, so it must be set before it
            /// is read on a detached row.
            /// </summary>
            public string id { get { return (string)this[this.tableprojecttype.idColumn]; } set { this[this.tableprojecttype.idColumn] = value; } }
            public string type { get { try { return (string)this[this.tableprojecttype.typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'type' in table 'projecttype' is DBNull.", e); } } set { this[this.tableprojecttype.typeColumn] = value; } }
            public bool IstypeNull() { return this.IsNull(this.tableprojecttype.typeColumn); }
            public void SettypeNull() { this[this.tableprojecttype.typeColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// description throws StrongTypingException when it holds DBNull; IsdescriptionNull
            /// tells the two cases apart, and SetdescriptionNull stores DBNull.
            /// </summary>
            public string description { get { try { return (string)this[this.tableprojecttype.descriptionColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'description' in table 'projecttype' is DBNull.", e); } } set { this[this.tableprojecttype.descriptionColumn] = value; } }
            public bool IsdescriptionNull() { return this.IsNull(this.tableprojecttype.descriptionColumn); }
            public void SetdescriptionNull() { this[this.tableprojecttype.descriptionColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// isactive is a string column here, so the getter returns text and never a bool.
            /// </summary>
            public string isactive { get { try { return (string)this[this.tableprojecttype.isactiveColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isactive' in table 'projecttype' is DBNull.", e); } } set { this[this.tableprojecttype.isactiveColumn] = value; } }
            public bool IsisactiveNull() { return this.IsNull(this.tableprojecttype.isactiveColumn); }
            public void SetisactiveNull() { this[this.tableprojecttype.isactiveColumn] = global::System.Convert.DBNull; }
        }

        public partial class notetypeDataTable : global::System.Data.TypedTableBase<notetypeRow> {
            public notetypeDataTable() {
                this.TableName = "notetype";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("type", typeof(string));
                // notetype has only id, type and isactive, all strings, and takes part in no
                // relation.
                this.Columns.Add("isactive", typeof(string));
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public notetypeRow this[int index] { get { return (notetypeRow)this.Rows[index]; } }
            public notetypeRow NewnotetypeRow() { return (notetypeRow)this.NewRow(); }
            public void AddnotetypeRow(notetypeRow row) { this.Rows.Add(row); }
            public void RemovenotetypeRow(notetypeRow row) { this.Rows.Remove(row); }
            public notetypeRow FindByid(string id) { return (notetypeRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new notetypeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new notetypeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(notetypeRow); }
        }

        public partial class notetypeRow : global::System.Data.DataRow {
            private notetypeDataTable tablenotetype;
            /// <summary>
            /// Caches the owning table, cast to notetypeDataTable, for the accessors below.
            /// </summary>
            internal notetypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablenotetype = (notetypeDataTable)this.Table; }
            public string id { get { return (string)this[this.tablenotetype.idColumn]; } set { this[this.tablenotetype.idColumn] = value; } }
            /// <summary>
            /// type and isactive rethrow a failed cast on DBNull as StrongTypingException, so test
            /// IstypeNull or IsisactiveNull first.
            /// </summary>
            public string type { get { try { return (string)this[this.tablenotetype.typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'type' in table 'notetype' is DBNull.", e); } } set { this[this.tablenotetype.typeColumn] = value; } }
            public bool IstypeNull() { return this.IsNull(this.tablenotetype.typeColumn); }
            public void SettypeNull() { this[this.tablenotetype.typeColumn] = global::System.Convert.DBNull; }
            public string isactive { get { try { return (string)this[this.tablenotetype.isactiveColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isactive' in table 'notetype' is DBNull.", e); } } set { this[this.tablenotetype.isactiveColumn] = value; } }
            public bool IsisactiveNull() { return this.IsNull(this.tablenotetype.isactiveColumn); }
            /// <summary>
            /// Stores DBNull, after which IsisactiveNull returns true and the isactive getter
            /// throws.
            /// </summary>
            public void SetisactiveNull() { this[this.tablenotetype.isactiveColumn] = global::System.Convert.DBNull; }
        }
    }
}
