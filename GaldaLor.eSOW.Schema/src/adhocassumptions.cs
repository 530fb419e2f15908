// Typed data set adhocassumptions: assumptions the user saved to the ad hoc library.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set adhocassumptions.</summary>
    public partial class adhocassumptions : global::System.Data.DataSet {
        /// <summary>
        /// Both the table and its key are built in code. The table must be added here before the
        /// adhocassumption property is read, because that property finds the table by name and
        /// would otherwise return null.
        /// </summary>
        public adhocassumptions() {
            this.DataSetName = "adhocassumptions";
            base.Tables.Add(new adhocassumptionDataTable());
        }
        /// <summary>
        /// The table is looked up by the name "adhocassumption" on every call. If the TableName set
        /// in the table constructor were changed, the lookup would find nothing and this property
        /// would return null instead of throwing.
        /// </summary>
        public adhocassumptionDataTable adhocassumption { get { return (adhocassumptionDataTable)base.Tables["adhocassumption"]; } }

        public partial class adhocassumptionDataTable : global::System.Data.TypedTableBase<adhocassumptionRow> {
            public adhocassumptionDataTable() {
                this.TableName = "adhocassumption";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("category", typeof(string));
                this.Columns.Add("text", typeof(string));
                // idColumn looks the column up by name, so the id column must already have been
                // added by this point. Making id the primary key also makes it unique and
                // non-null. Adding a row whose id repeats an existing one, or whose id was never
                // set, therefore throws inside AddadhocassumptionRow.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn categoryColumn { get { return this.Columns["category"]; } }
            public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
            public int Count { get { return this.Rows.Count; } }
            public adhocassumptionRow this[int index] { get { return (adhocassumptionRow)this.Rows[index]; } }
            /// <summary>
            /// NewRow builds the row through the NewRowFromBuilder override below, which is why
            /// this cast succeeds. The row stays detached, with every column still DBNull, until it
            /// is passed to AddadhocassumptionRow.
            /// </summary>
            public adhocassumptionRow NewadhocassumptionRow() { return (adhocassumptionRow)this.NewRow(); }
            public void AddadhocassumptionRow(adhocassumptionRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Rows.Remove takes the row out of the table at once rather than marking it Deleted.
            /// Change tracking such as GetChanges therefore never reports it as a deletion.
            /// </summary>
            public void RemoveadhocassumptionRow(adhocassumptionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// The search runs through the primary-key index. When no row has this id, it returns
            /// null, so callers must check the result before using it.
            /// </summary>
            public adhocassumptionRow FindByid(string id) { return (adhocassumptionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new adhocassumptionDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new adhocassumptionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(adhocassumptionRow); }
        }

        public partial class adhocassumptionRow : global::System.Data.DataRow {
            private adhocassumptionDataTable tableadhocassumption;
            internal adhocassumptionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableadhocassumption = (adhocassumptionDataTable)this.Table; }
            /// <summary>
            /// id is the only accessor without a DBNull guard. On a fresh row whose id was never
            /// set, the cast throws a bare InvalidCastException instead of a StrongTypingException.
            /// </summary>
            public string id { get { return (string)this[this.tableadhocassumption.idColumn]; } set { this[this.tableadhocassumption.idColumn] = value; } }
            /// <summary>
            /// A DBNull category fails the string cast, and the catch turns that into a
            /// StrongTypingException. Test IscategoryNull before reading a row whose category may
            /// be unset.
            /// </summary>
            public string category { get { try { return (string)this[this.tableadhocassumption.categoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category' in table 'adhocassumption' is DBNull.", e); } } set { this[this.tableadhocassumption.categoryColumn] = value; } }
            public bool IscategoryNull() { return this.IsNull(this.tableadhocassumption.categoryColumn); }
            public void SetcategoryNull() { this[this.tableadhocassumption.categoryColumn] = global::System.Convert.DBNull; }
            public string text { get { try { return (string)this[this.tableadhocassumption.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'adhocassumption' is DBNull.", e); } } set { this[this.tableadhocassumption.textColumn] = value; } }
            public bool IstextNull() { return this.IsNull(this.tableadhocassumption.textColumn); }
            public void SettextNull() { this[this.tableadhocassumption.textColumn] = global::System.Convert.DBNull; }
        }
    }
}
