// Typed data set assumptions: the assumption library (category, text) and its translations.
#pragma warning disable 1591
/// <summary>Typed data set assumptions.</summary>
public partial class assumptions : global::System.Data.DataSet {
    /// <summary>
    /// The class is declared in the global namespace. Its nested junctionDataTable is a type of its
    /// own, reached as assumptions.junctionDataTable.
    /// </summary>
    public assumptions() {
        this.DataSetName = "assumptions";
        base.Tables.Add(new assumptionDataTable());
        // No DataRelation is defined between the two tables. Nothing in this data set keeps
        // junction rows and assumption rows consistent with each other; any pairing lives only in
        // the values callers store.
        base.Tables.Add(new junctionDataTable());
    }
    /// <summary>
    /// The table is resolved by its name, "assumption", on each read. A null result means the table
    /// was never added under that name.
    /// </summary>
    public assumptionDataTable assumption { get { return (assumptionDataTable)base.Tables["assumption"]; } }
    public junctionDataTable junction { get { return (junctionDataTable)base.Tables["junction"]; } }

    public partial class assumptionDataTable : global::System.Data.TypedTableBase<assumptionRow> {
        public assumptionDataTable() {
            this.TableName = "assumption";
            this.Columns.Add("id", typeof(string));
            this.Columns.Add("category", typeof(string));
            this.Columns.Add("text", typeof(string));
            // The key is set only after the id column exists, because idColumn returns null for a
            // column that has not been added. The key then requires every added row to carry a
            // distinct, non-null id.
            this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
        }
        public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
        public global::System.Data.DataColumn categoryColumn { get { return this.Columns["category"]; } }
        public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
        public int Count { get { return this.Rows.Count; } }
        public assumptionRow this[int index] { get { return (assumptionRow)this.Rows[index]; } }
        public assumptionRow NewassumptionRow() { return (assumptionRow)this.NewRow(); }
        public void AddassumptionRow(assumptionRow row) { this.Rows.Add(row); }
        public void RemoveassumptionRow(assumptionRow row) { this.Rows.Remove(row); }
        /// <summary>
        /// The search uses the key index. It returns null for an unknown id.
        /// </summary>
        public assumptionRow FindByid(string id) { return (assumptionRow)this.Rows.Find(new object[] { id }); }
        protected override global::System.Data.DataTable CreateInstance() { return new assumptionDataTable(); }
        /// <summary>
        /// DataTable calls this override whenever it creates a row, including from NewRow and when
        /// loading data. That is why every row in this table is an assumptionRow and the casts in
        /// the accessors hold.
        /// </summary>
        protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new assumptionRow(builder); }
        protected override global::System.Type GetRowType() { return typeof(assumptionRow); }
    }

    public partial class assumptionRow : global::System.Data.DataRow {
        private assumptionDataTable tableassumption;
        /// <summary>
        /// Caching the owning table as assumptionDataTable lets the accessors use its named column
        /// properties. Each of those properties still performs a name lookup in Columns when it is
        /// read.
        /// </summary>
        internal assumptionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableassumption = (assumptionDataTable)this.Table; }
        /// <summary>
        /// This getter has no DBNull guard. On a row created with NewassumptionRow whose id has not
        /// been assigned yet, the cast throws InvalidCastException.
        /// </summary>
        public string id { get { return (string)this[this.tableassumption.idColumn]; } set { this[this.tableassumption.idColumn] = value; } }
        /// <summary>
        /// Unset values are stored as DBNull, which cannot be cast to string. The catch rethrows
        /// that as a StrongTypingException that names the column and table.
        /// </summary>
        public string category { get { try { return (string)this[this.tableassumption.categoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category' in table 'assumption' is DBNull.", e); } } set { this[this.tableassumption.categoryColumn] = value; } }
        public bool IscategoryNull() { return this.IsNull(this.tableassumption.categoryColumn); }
        public void SetcategoryNull() { this[this.tableassumption.categoryColumn] = global::System.Convert.DBNull; }
        public string text { get { try { return (string)this[this.tableassumption.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'assumption' is DBNull.", e); } } set { this[this.tableassumption.textColumn] = value; } }
        public bool IstextNull() { return this.IsNull(this.tableassumption.textColumn); }
        public void SettextNull() { this[this.tableassumption.textColumn] = global::System.Convert.DBNull; }
    }

    public partial class junctionDataTable : global::System.Data.TypedTableBase<junctionRow> {
        /// <summary>
        /// The junction table has its own id key and two free-text columns. Nothing here ties
        /// country_id to any other table.
        /// </summary>
        public junctionDataTable() {
            this.TableName = "junction";
            this.Columns.Add("id", typeof(string));
            this.Columns.Add("country_id", typeof(string));
            this.Columns.Add("text", typeof(string));
            // Two junction rows with the same id cannot coexist. The second one is rejected when
            // it is added.
            this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
        }
        public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
        public global::System.Data.DataColumn country_idColumn { get { return this.Columns["country_id"]; } }
        public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
        public int Count { get { return this.Rows.Count; } }
        public junctionRow this[int index] { get { return (junctionRow)this.Rows[index]; } }
        public junctionRow NewjunctionRow() { return (junctionRow)this.NewRow(); }
        public void AddjunctionRow(junctionRow row) { this.Rows.Add(row); }
        public void RemovejunctionRow(junctionRow row) { this.Rows.Remove(row); }
        /// <summary>
        /// Returns null when no junction row has the given id.
        /// </summary>
        public junctionRow FindByid(string id) { return (junctionRow)this.Rows.Find(new object[] { id }); }
        protected override global::System.Data.DataTable CreateInstance() { return new junctionDataTable(); }
        /// <summary>
        /// Any row this table creates becomes a junctionRow here. That is what makes the casts in
        /// NewjunctionRow and the indexer valid.
        /// </summary>
        protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new junctionRow(builder); }
        protected override global::System.Type GetRowType() { return typeof(junctionRow); }
    }

    public partial class junctionRow : global::System.Data.DataRow {
        private junctionDataTable tablejunction;
        internal junctionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablejunction = (junctionDataTable)this.Table; }
        public string id { get { return (string)this[this.tablejunction.idColumn]; } set { this[this.tablejunction.idColumn] = value; } }
        /// <summary>
        /// country_id is read as a string with no lookup behind it. When it is unset, reading it
        /// raises a StrongTypingException, so check Iscountry_idNull first.
        /// </summary>
        public string country_id { get { try { return (string)this[this.tablejunction.country_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country_id' in table 'junction' is DBNull.", e); } } set { this[this.tablejunction.country_idColumn] = value; } }
        /// <summary>
        /// IsNull compares the stored value with DBNull. It returns false for an empty string, so
        /// "" and an unset value are different states.
        /// </summary>
        public bool Iscountry_idNull() { return this.IsNull(this.tablejunction.country_idColumn); }
        public void Setcountry_idNull() { this[this.tablejunction.country_idColumn] = global::System.Convert.DBNull; }
        public string text { get { try { return (string)this[this.tablejunction.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'junction' is DBNull.", e); } } set { this[this.tablejunction.textColumn] = value; } }
        public bool IstextNull() { return this.IsNull(this.tablejunction.textColumn); }
        public void SettextNull() { this[this.tablejunction.textColumn] = global::System.Convert.DBNull; }
    }
}
