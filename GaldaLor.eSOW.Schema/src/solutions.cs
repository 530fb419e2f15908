// Typed data set solutions: consulting solution types.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set solutions.</summary>
    public partial class solutions : global::System.Data.DataSet {
        /// <summary>
        /// A single table is created. The solution property depends on it having been added under
        /// its TableName.
        /// </summary>
        public solutions() {
            this.DataSetName = "solutions";
            base.Tables.Add(new solutionDataTable());
        }
        /// <summary>
        /// Resolved by name on every call. Returns null if "solution" is not among the tables.
        /// </summary>
        public solutionDataTable solution { get { return (solutionDataTable)base.Tables["solution"]; } }

        public partial class solutionDataTable : global::System.Data.TypedTableBase<solutionRow> {
            public solutionDataTable() {
                this.TableName = "solution";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("primary", typeof(string));
                this.Columns.Add("select", typeof(string));
                this.Columns.Add("name", typeof(string));
                // Every column here, percentage included, is typed string. Values are kept exactly
                // as given and compare as text: "10" orders before "9", so sorting or filtering on
                // percentage does not follow numeric order unless callers convert.
                this.Columns.Add("percentage", typeof(string));
                // id is the key: unique and non-null. The other four columns accept DBNull.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn primaryColumn { get { return this.Columns["primary"]; } }
            public global::System.Data.DataColumn selectColumn { get { return this.Columns["select"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            /// <summary>
            /// The column is looked up by name in Columns on each access.
            /// </summary>
            public global::System.Data.DataColumn percentageColumn { get { return this.Columns["percentage"]; } }
            public int Count { get { return this.Rows.Count; } }
            public solutionRow this[int index] { get { return (solutionRow)this.Rows[index]; } }
            public solutionRow NewsolutionRow() { return (solutionRow)this.NewRow(); }
            public void AddsolutionRow(solutionRow row) { this.Rows.Add(row); }
            public void RemovesolutionRow(solutionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when the id is not present.
            /// </summary>
            public solutionRow FindByid(string id) { return (solutionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new solutionDataTable(); }
            /// <summary>
            /// Ensures that rows built by this table, including those from NewsolutionRow, are
            /// solutionRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new solutionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(solutionRow); }
        }

        public partial class solutionRow : global::System.Data.DataRow {
            private solutionDataTable tablesolution;
            /// <summary>
            /// Casting the owning table once lets the accessors reach its typed column properties.
            /// </summary>
            internal solutionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablesolution = (solutionDataTable)this.Table; }
            public string id { get { return (string)this[this.tablesolution.idColumn]; } set { this[this.tablesolution.idColumn] = value; } }
            /// <summary>
            /// primary is plain text. No value check is applied, so what it holds is whatever the
            /// caller or the loaded data put there.
            /// </summary>
            public string primary { get { try { return (string)this[this.tablesolution.primaryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'primary' in table 'solution' is DBNull.", e); } } set { this[this.tablesolution.primaryColumn] = value; } }
            public bool IsprimaryNull() { return this.IsNull(this.tablesolution.primaryColumn); }
            public void SetprimaryNull() { this[this.tablesolution.primaryColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// select is stored as text like the other non-key columns. Reading it while unset
            /// raises a StrongTypingException.
            /// </summary>
            public string select { get { try { return (string)this[this.tablesolution.selectColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'select' in table 'solution' is DBNull.", e); } } set { this[this.tablesolution.selectColumn] = value; } }
            public bool IsselectNull() { return this.IsNull(this.tablesolution.selectColumn); }
            public void SetselectNull() { this[this.tablesolution.selectColumn] = global::System.Convert.DBNull; }
            public string name { get { try { return (string)this[this.tablesolution.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'solution' is DBNull.", e); } } set { this[this.tablesolution.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tablesolution.nameColumn); }
            public void SetnameNull() { this[this.tablesolution.nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns the raw text. A caller that needs a number must parse it itself and cope
            /// with DBNull and unparsable values.
            /// </summary>
            public string percentage { get { try { return (string)this[this.tablesolution.percentageColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'percentage' in table 'solution' is DBNull.", e); } } set { this[this.tablesolution.percentageColumn] = value; } }
            /// <summary>
            /// Checks for DBNull only. An empty string counts as set.
            /// </summary>
            public bool IspercentageNull() { return this.IsNull(this.tablesolution.percentageColumn); }
            public void SetpercentageNull() { this[this.tablesolution.percentageColumn] = global::System.Convert.DBNull; }
        }
    }
}
