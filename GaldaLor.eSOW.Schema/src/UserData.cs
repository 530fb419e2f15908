// Typed data set UserData: the user's list of customer companies.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set UserData.</summary>
    public partial class UserData : global::System.Data.DataSet {
        /// <summary>
        /// Builds the set with one companyinfo table, registered under the table's own TableName so
        /// that the companyinfo property can find it by name.
        /// </summary>
        public UserData() {
            this.DataSetName = "UserData";
            base.Tables.Add(new companyinfoDataTable());
        }
        /// <summary>
        /// Looks the table up by the name "companyinfo", so it only works while the constructor of
        /// companyinfoDataTable keeps that exact TableName.
        /// </summary>
        public companyinfoDataTable companyinfo { get { return (companyinfoDataTable)base.Tables["companyinfo"]; } }

        public partial class companyinfoDataTable : global::System.Data.TypedTableBase<companyinfoRow> {
            /// <summary>
            /// Sets up the column layout: id first, set to auto-increment from 1, then the nine
            /// data columns in a fixed order.
            /// </summary>
            public companyinfoDataTable() {
                this.TableName = "companyinfo";
                { global::System.Data.DataColumn c = this.Columns.Add("id", typeof(int)); c.AutoIncrement = true; c.AutoIncrementSeed = 1; }
                // The order in which columns are added here must match the positions in the
                // ItemArray built by AddcompanyinfoRow; inserting or reordering a column would
                // shift every value into the wrong column.
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("street", typeof(string));
                this.Columns.Add("city", typeof(string));
                this.Columns.Add("state", typeof(string));
                this.Columns.Add("zip", typeof(string));
                this.Columns.Add("country", typeof(string));
                // Both date columns are plain strings, so nothing here checks or parses their
                // format.
                this.Columns.Add("created_date", typeof(string));
                this.Columns.Add("last_modified_date", typeof(string));
                this.Columns.Add("isactive", typeof(bool));
                // Making id the primary key keeps ids unique and non-null in the table, and it is
                // what FindByid's Rows.Find depends on; idColumn resolves by name, so this must
                // follow the line that adds id.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            /// <summary>
            /// Each column accessor looks its column up by name on every call; if a name changes in
            /// the constructor but not here, the accessor returns null.
            /// </summary>
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn streetColumn { get { return this.Columns["street"]; } }
            public global::System.Data.DataColumn cityColumn { get { return this.Columns["city"]; } }
            public global::System.Data.DataColumn stateColumn { get { return this.Columns["state"]; } }
            public global::System.Data.DataColumn zipColumn { get { return this.Columns["zip"]; } }
            public global::System.Data.DataColumn countryColumn { get { return this.Columns["country"]; } }
            public global::System.Data.DataColumn created_dateColumn { get { return this.Columns["created_date"]; } }
            public global::System.Data.DataColumn last_modified_dateColumn { get { return this.Columns["last_modified_date"]; } }
            public global::System.Data.DataColumn isactiveColumn { get { return this.Columns["isactive"]; } }
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Throws if index is outside 0 to Count minus 1; the cast holds because
            /// NewRowFromBuilder makes every row of this table a companyinfoRow.
            /// </summary>
            public companyinfoRow this[int index] { get { return (companyinfoRow)this.Rows[index]; } }
            /// <summary>
            /// The new row is detached and gets its auto-increment id now; it joins the table only
            /// when passed to AddcompanyinfoRow.
            /// </summary>
            public companyinfoRow NewcompanyinfoRow() { return (companyinfoRow)this.NewRow(); }
            public void AddcompanyinfoRow(companyinfoRow row) { this.Rows.Add(row); }
            public companyinfoRow AddcompanyinfoRow(string name, string street, string city, string state, string zip, string country, string created_date, string last_modified_date, bool isactive) {
                companyinfoRow row = (companyinfoRow)this.NewRow();
                // The null in the id slot means no value was given for id, so the auto-increment
                // value stays; on an empty table, two calls give ids 1 and 2.
                row.ItemArray = new object[] { null, name, street, city, state, zip, country, created_date, last_modified_date, isactive };
                // Adding enforces the primary key, so a row whose id was set by hand to an
                // existing id makes this throw a ConstraintException.
                this.Rows.Add(row);
                return row;
            }
            /// <summary>
            /// Rows.Remove takes the row out at once instead of marking it Deleted, so the removal
            /// is not kept as a pending change.
            /// </summary>
            public void RemovecompanyinfoRow(companyinfoRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches by primary key and returns null when no row has that id.
            /// </summary>
            public companyinfoRow FindByid(int id) { return (companyinfoRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// Lets Clone and Copy of this table produce another typed companyinfoDataTable rather
            /// than a plain DataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new companyinfoDataTable(); }
            /// <summary>
            /// Every row the table creates goes through here, which is why the casts to
            /// companyinfoRow elsewhere succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new companyinfoRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(companyinfoRow); }
        }

        public partial class companyinfoRow : global::System.Data.DataRow {
            /// <summary>
            /// Holds the owning table, set once at construction, so the property accessors can
            /// reach its typed column accessors.
            /// </summary>
            private companyinfoDataTable tablecompanyinfo;
            internal companyinfoRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablecompanyinfo = (companyinfoDataTable)this.Table; }
            /// <summary>
            /// Unlike the other properties, id has no DBNull wrapper; the primary key keeps id
            /// non-null once the row is in the table.
            /// </summary>
            public int id { get { return (int)this[this.tablecompanyinfo.idColumn]; } set { this[this.tablecompanyinfo.idColumn] = value; } }
            /// <summary>
            /// Casting a DBNull value to string throws InvalidCastException, which is rethrown as a
            /// StrongTypingException naming the column; call IsnameNull first to avoid it.
            /// </summary>
            public string name { get { try { return (string)this[this.tablecompanyinfo.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tablecompanyinfo.nameColumn); }
            /// <summary>
            /// Stores DBNull, the value that IsnameNull and the getter's exception both detect.
            /// </summary>
            public void SetnameNull() { this[this.tablecompanyinfo.nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// street, city, state, zip and country use the same pattern as name: the getter throws
            /// on DBNull, and the Is and Set methods test or store DBNull.
            /// </summary>
            public string street { get { try { return (string)this[this.tablecompanyinfo.streetColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'street' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.streetColumn] = value; } }
            public bool IsstreetNull() { return this.IsNull(this.tablecompanyinfo.streetColumn); }
            public void SetstreetNull() { this[this.tablecompanyinfo.streetColumn] = global::System.Convert.DBNull; }
            public string city { get { try { return (string)this[this.tablecompanyinfo.cityColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'city' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.cityColumn] = value; } }
            public bool IscityNull() { return this.IsNull(this.tablecompanyinfo.cityColumn); }
            public void SetcityNull() { this[this.tablecompanyinfo.cityColumn] = global::System.Convert.DBNull; }
            public string state { get { try { return (string)this[this.tablecompanyinfo.stateColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'state' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.stateColumn] = value; } }
            public bool IsstateNull() { return this.IsNull(this.tablecompanyinfo.stateColumn); }
            public void SetstateNull() { this[this.tablecompanyinfo.stateColumn] = global::System.Convert.DBNull; }
            public string zip { get { try { return (string)this[this.tablecompanyinfo.zipColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'zip' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.zipColumn] = value; } }
            public bool IszipNull() { return this.IsNull(this.tablecompanyinfo.zipColumn); }
            public void SetzipNull() { this[this.tablecompanyinfo.zipColumn] = global::System.Convert.DBNull; }
            public string country { get { try { return (string)this[this.tablecompanyinfo.countryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.countryColumn] = value; } }
            public bool IscountryNull() { return this.IsNull(this.tablecompanyinfo.countryColumn); }
            public void SetcountryNull() { this[this.tablecompanyinfo.countryColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The date properties hand back and accept whatever string is stored, with no
            /// conversion.
            /// </summary>
            public string created_date { get { try { return (string)this[this.tablecompanyinfo.created_dateColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'created_date' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.created_dateColumn] = value; } }
            public bool Iscreated_dateNull() { return this.IsNull(this.tablecompanyinfo.created_dateColumn); }
            public void Setcreated_dateNull() { this[this.tablecompanyinfo.created_dateColumn] = global::System.Convert.DBNull; }
            public string last_modified_date { get { try { return (string)this[this.tablecompanyinfo.last_modified_dateColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'last_modified_date' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.last_modified_dateColumn] = value; } }
            public bool Islast_modified_dateNull() { return this.IsNull(this.tablecompanyinfo.last_modified_dateColumn); }
            public void Setlast_modified_dateNull() { this[this.tablecompanyinfo.last_modified_dateColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Unboxing DBNull to bool also throws InvalidCastException, so a row whose isactive
            /// was never set fails here unless IsisactiveNull is checked first.
            /// </summary>
            public bool isactive { get { try { return (bool)this[this.tablecompanyinfo.isactiveColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isactive' in table 'companyinfo' is DBNull.", e); } } set { this[this.tablecompanyinfo.isactiveColumn] = value; } }
            public bool IsisactiveNull() { return this.IsNull(this.tablecompanyinfo.isactiveColumn); }
            /// <summary>
            /// Clearing isactive leaves the row in the state that makes the isactive getter throw.
            /// </summary>
            public void SetisactiveNull() { this[this.tablecompanyinfo.isactiveColumn] = global::System.Convert.DBNull; }
        }
    }
}
