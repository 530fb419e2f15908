// Typed data set zone: countries with their pricing zone, and the labour rate of each resource type per zone.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set zone.</summary>
    public partial class zone : global::System.Data.DataSet {
        /// <summary>
        /// Builds both tables in the constructor so that the typed properties below always find
        /// them; DataSetName also becomes the root element name when the set is written or read as
        /// XML.
        /// </summary>
        public zone() {
            this.DataSetName = "zone";
            base.Tables.Add(new countryDataTable());
            base.Tables.Add(new zone_resourcesDataTable());
        }
        /// <summary>
        /// Looks the table up by name on each call and casts it, so the name given in
        /// countryDataTable's constructor must stay "country" or this property breaks.
        /// </summary>
        public countryDataTable country { get { return (countryDataTable)base.Tables["country"]; } }
        public zone_resourcesDataTable zone_resources { get { return (zone_resourcesDataTable)base.Tables["zone_resources"]; } }

        public partial class countryDataTable : global::System.Data.TypedTableBase<countryRow> {
            /// <summary>
            /// All three columns hold strings. Making id the primary key also makes it unique and
            /// non-null, so FindByid and AddcountryRow depend on this step.
            /// </summary>
            public countryDataTable() {
                this.TableName = "country";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("designation", typeof(string));
                // Must run after the columns are added, because idColumn looks the column up by
                // name and would return null before then.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn designationColumn { get { return this.Columns["designation"]; } }
            /// <summary>
            /// Counts every row in the collection, including rows marked Deleted that have not yet
            /// been removed by AcceptChanges.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            public countryRow this[int index] { get { return (countryRow)this.Rows[index]; } }
            /// <summary>
            /// The new row is detached and typed because NewRow goes through NewRowFromBuilder; it
            /// only joins the table once passed to AddcountryRow.
            /// </summary>
            public countryRow NewcountryRow() { return (countryRow)this.NewRow(); }
            /// <summary>
            /// Adding enforces the primary key: a second row with id "FR" throws
            /// ConstraintException, and a row whose id was never set throws NoNullAllowedException.
            /// </summary>
            public void AddcountryRow(countryRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Removes the row outright, so no deletion is recorded for AcceptChanges or
            /// RejectChanges, unlike calling Delete on the row.
            /// </summary>
            public void RemovecountryRow(countryRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches through the primary key index and returns null when no row has that id.
            /// </summary>
            public countryRow FindByid(string id) { return (countryRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// Lets Clone and Copy produce a countryDataTable rather than a plain DataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new countryDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new countryRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(countryRow); }
        }

        public partial class countryRow : global::System.Data.DataRow {
            private countryDataTable tablecountry;
            /// <summary>
            /// Keeps the owning table so each accessor can reach its column objects without a name
            /// lookup on the row.
            /// </summary>
            internal countryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablecountry = (countryDataTable)this.Table; }
            /// <summary>
            /// Has no DBNull guard because stored rows cannot hold a null id; reading it on a new
            /// row before it is set throws InvalidCastException directly.
            /// </summary>
            public string id { get { return (string)this[this.tablecountry.idColumn]; } set { this[this.tablecountry.idColumn] = value; } }
            /// <summary>
            /// A DBNull value makes the string cast fail, and that failure is rethrown as
            /// StrongTypingException; callers should check IsnameNull first.
            /// </summary>
            public string name { get { try { return (string)this[this.tablecountry.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'country' is DBNull.", e); } } set { this[this.tablecountry.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tablecountry.nameColumn); }
            /// <summary>
            /// Convert.DBNull is the same value as DBNull.Value, so IsnameNull returns true
            /// afterwards.
            /// </summary>
            public void SetnameNull() { this[this.tablecountry.nameColumn] = global::System.Convert.DBNull; }
            public string designation { get { try { return (string)this[this.tablecountry.designationColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'designation' in table 'country' is DBNull.", e); } } set { this[this.tablecountry.designationColumn] = value; } }
            public bool IsdesignationNull() { return this.IsNull(this.tablecountry.designationColumn); }
            public void SetdesignationNull() { this[this.tablecountry.designationColumn] = global::System.Convert.DBNull; }
        }

        public partial class zone_resourcesDataTable : global::System.Data.TypedTableBase<zone_resourcesRow> {
            public zone_resourcesDataTable() {
                this.TableName = "zone_resources";
                this.Columns.Add("id", typeof(string));
                // zone and resource_type_id are plain strings with no relation or constraint to
                // other tables, so several rows may share the same pair and nothing checks they
                // match existing values.
                this.Columns.Add("zone", typeof(string));
                this.Columns.Add("resource_type_id", typeof(string));
                // rate and isactive are stored as text, so any arithmetic or true/false test needs
                // the caller to parse them.
                this.Columns.Add("rate", typeof(string));
                this.Columns.Add("isactive", typeof(string));
                // Only id is unique; see the note on the country table for what the key enforces.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn zoneColumn { get { return this.Columns["zone"]; } }
            public global::System.Data.DataColumn resource_type_idColumn { get { return this.Columns["resource_type_id"]; } }
            public global::System.Data.DataColumn rateColumn { get { return this.Columns["rate"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            public zone_resourcesRow this[int index] { get { return (zone_resourcesRow)this.Rows[index]; } }
            public zone_resourcesRow Newzone_resourcesRow() { return (zone_resourcesRow)this.NewRow(); }
            public void Addzone_resourcesRow(zone_resourcesRow row) { this.Rows.Add(row); }
            public void Removezone_resourcesRow(zone_resourcesRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no row has the given id, just as country's FindByid does.
            /// </summary>
            public zone_resourcesRow FindByid(string id) { return (zone_resourcesRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new zone_resourcesDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new zone_resourcesRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(zone_resourcesRow); }
        }

        public partial class zone_resourcesRow : global::System.Data.DataRow {
            private zone_resourcesDataTable tablezone_resources;
            internal zone_resourcesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablezone_resources = (zone_resourcesDataTable)this.Table; }
            public string id { get { return (string)this[this.tablezone_resources.idColumn]; } set { this[this.tablezone_resources.idColumn] = value; } }
            /// <summary>
            /// Every column other than id may be DBNull; each getter rethrows the failed cast as
            /// StrongTypingException, so test with the matching Is...Null method before reading.
            /// </summary>
            public string zone { get { try { return (string)this[this.tablezone_resources.zoneColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'zone' in table 'zone_resources' is DBNull.", e); } } set { this[this.tablezone_resources.zoneColumn] = value; } }
            public bool IszoneNull() { return this.IsNull(this.tablezone_resources.zoneColumn); }
            public void SetzoneNull() { this[this.tablezone_resources.zoneColumn] = global::System.Convert.DBNull; }
            public string resource_type_id { get { try { return (string)this[this.tablezone_resources.resource_type_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'resource_type_id' in table 'zone_resources' is DBNull.", e); } } set { this[this.tablezone_resources.resource_type_idColumn] = value; } }
            public bool Isresource_type_idNull() { return this.IsNull(this.tablezone_resources.resource_type_idColumn); }
            public void Setresource_type_idNull() { this[this.tablezone_resources.resource_type_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The setter stores the string unchanged; no format or range check is applied to the
            /// rate.
            /// </summary>
            public string rate { get { try { return (string)this[this.tablezone_resources.rateColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'rate' in table 'zone_resources' is DBNull.", e); } } set { this[this.tablezone_resources.rateColumn] = value; } }
            public bool IsrateNull() { return this.IsNull(this.tablezone_resources.rateColumn); }
            public void SetrateNull() { this[this.tablezone_resources.rateColumn] = global::System.Convert.DBNull; }
            public string isactive { get { try { return (string)this[this.tablezone_resources.isactiveColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isactive' in table 'zone_resources' is DBNull.", e); } } set { this[this.tablezone_resources.isactiveColumn] = value; } }
            public bool IsisactiveNull() { return this.IsNull(this.tablezone_resources.isactiveColumn); }
            public void SetisactiveNull() { this[this.tablezone_resources.isactiveColumn] = global::System.Convert.DBNull; }
        }
    }
}
