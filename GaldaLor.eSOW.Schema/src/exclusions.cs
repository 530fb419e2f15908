// Typed data set exclusions: the exclusion library (category, text) and its translations.
#pragma warning disable 1591
/// <summary>Typed data set exclusions.</summary>
public partial class exclusions : global::System.Data.DataSet {
    /// <summary>
    /// Two independent tables are created and no DataRelation is added. Any link between an
    /// exclusion and a junction row is not enforced by this data set.
    /// </summary>
    public exclusions() {
        this.DataSetName = "exclusions";
        base.Tables.Add(new exclusionDataTable());
        // This junctionDataTable is nested inside exclusions, so it is a distinct type from any
        // other class of the same name nested elsewhere.
        base.Tables.Add(new junctionDataTable());
    }
    /// <summary>
    /// The cast on the by-name lookup yields null if no table named "exclusion" is present. It
    /// yields the typed table once the constructor has run.
    /// </summary>
    public exclusionDataTable exclusion { get { return (exclusionDataTable)base.Tables["exclusion"]; } }
    public junctionDataTable junction { get { return (junctionDataTable)base.Tables["junction"]; } }

    public partial class exclusionDataTable : global::System.Data.TypedTableBase<exclusionRow> {
        public exclusionDataTable() {
            this.TableName = "exclusion";
            this.Columns.Add("id", typeof(string));
            this.Columns.Add("category", typeof(string));
            this.Columns.Add("text", typeof(string));
            // Setting the key makes id unique and non-null. A second row with an id already in use
            // is refused when it is added, not when its id is assigned.
            this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
        }
        public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
        public global::System.Data.DataColumn categoryColumn { get { return this.Columns["category"]; } }
        public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
        public int Count { get { return this.Rows.Count; } }
        public exclusionRow this[int index] { get { return (exclusionRow)this.Rows[index]; } }
        /// <summary>
        /// The returned row is detached and has all columns DBNull. It joins the table only through
        /// AddexclusionRow, which is also where the key checks happen.
        /// </summary>
        public exclusionRow NewexclusionRow() { return (exclusionRow)this.NewRow(); }
        public void AddexclusionRow(exclusionRow row) { this.Rows.Add(row); }
        /// <summary>
        /// The row leaves the collection immediately and becomes detached. It is not kept as a
        /// Deleted row for later change tracking.
        /// </summary>
        public void RemoveexclusionRow(exclusionRow row) { this.Rows.Remove(row); }
        /// <summary>
        /// The lookup goes through the primary key and returns null when the id is absent.
        /// </summary>
        public exclusionRow FindByid(string id) { return (exclusionRow)this.Rows.Find(new object[] { id }); }
        protected override global::System.Data.DataTable CreateInstance() { return new exclusionDataTable(); }
        /// <summary>
        /// Every row the table builds is an exclusionRow, so the casts in the indexer and in
        /// NewexclusionRow do not fail.
        /// </summary>
        protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new exclusionRow(builder); }
        protected override global::System.Type GetRowType() { return typeof(exclusionRow); }
    }

    public partial class exclusionRow : global::System.Data.DataRow {
        private exclusionDataTable tableexclusion;
        /// <summary>
        /// this.Table is the table the builder came from. Casting it once gives the accessors typed
        /// column properties.
        /// </summary>
        internal exclusionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableexclusion = (exclusionDataTable)this.Table; }
        /// <summary>
        /// Unlike the other getters, an unset id surfaces as an InvalidCastException rather than a
        /// StrongTypingException.
        /// </summary>
        public string id { get { return (string)this[this.tableexclusion.idColumn]; } set { this[this.tableexclusion.idColumn] = value; } }
        public string category { get { try { return (string)this[this.tableexclusion.categoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category' in table 'exclusion' is DBNull.", e); } } set { this[this.tableexclusion.categoryColumn] = value; } }
        public bool IscategoryNull() { return this.IsNull(this.tableexclusion.categoryColumn); }
        public void SetcategoryNull() { this[this.tableexclusion.categoryColumn] = global::System.Convert.DBNull; }
        /// <summary>
        /// A DBNull text value is turned into a StrongTypingException. IstextNull lets callers
        /// branch without catching it.
        /// </summary>
        public string text { get { try { return (string)this[this.tableexclusion.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'exclusion' is DBNull.", e); } } set { this[this.tableexclusion.textColumn] = value; } }
        public bool IstextNull() { return this.IsNull(this.tableexclusion.textColumn); }
        public void SettextNull() { this[this.tableexclusion.textColumn] = global::System.Convert.DBNull; }
    }

    public partial class junctionDataTable : global::System.Data.TypedTableBase<junctionRow> {
        /// <summary>
        /// Its columns mirror those of the other junction table in the program, but this instance
        /// belongs only to exclusions, and nothing links its country_id to another table.
        /// </summary>
        public junctionDataTable() {
            this.TableName = "junction";
            this.Columns.Add("id", typeof(string));
            this.Columns.Add("country_id", typeof(string));
            this.Columns.Add("text", typeof(string));
            // The key forbids DBNull and duplicates in id.
            this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
        }
        public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
        public global::System.Data.DataColumn country_idColumn { get { return this.Columns["country_id"]; } }
        public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
        public int Count { get { return this.Rows.Count; } }
        public junctionRow this[int index] { get { return (junctionRow)this.Rows[index]; } }
        public junctionRow NewjunctionRow() { return (junctionRow)this.NewRow(); }
        /// <summary>
        /// Adding a junction row whose id is already present throws, leaving the table unchanged.
        /// </summary>
        public void AddjunctionRow(junctionRow row) { this.Rows.Add(row); }
        public void RemovejunctionRow(junctionRow row) { this.Rows.Remove(row); }
        public junctionRow FindByid(string id) { return (junctionRow)this.Rows.Find(new object[] { id }); }
        protected override global::System.Data.DataTable CreateInstance() { return new junctionDataTable(); }
        protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new junctionRow(builder); }
        protected override global::System.Type GetRowType() { return typeof(junctionRow); }
    }

    public partial class junctionRow : global::System.Data.DataRow {
        private junctionDataTable tablejunction;
        internal junctionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablejunction = (junctionDataTable)this.Table; }
        public string id { get { return (string)this[this.tablejunction.idColumn]; } set { this[this.tablejunction.idColumn] = value; } }
        /// <summary>
        /// country_id holds free text. An unset value makes this getter throw a
        /// StrongTypingException.
        /// </summary>
        public string country_id { get { try { return (string)this[this.tablejunction.country_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country_id' in table 'junction' is DBNull.", e); } } set { this[this.tablejunction.country_idColumn] = value; } }
        public bool Iscountry_idNull() { return this.IsNull(this.tablejunction.country_idColumn); }
        /// <summary>
        /// Writing DBNull marks the column as unset. Iscountry_idNull then returns true and the
        /// getter throws until a value is stored again.
        /// </summary>
        public void Setcountry_idNull() { this[this.tablejunction.country_idColumn] = global::System.Convert.DBNull; }
        public string text { get { try { return (string)this[this.tablejunction.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'junction' is DBNull.", e); } } set { this[this.tablejunction.textColumn] = value; } }
        public bool IstextNull() { return this.IsNull(this.tablejunction.textColumn); }
        public void SettextNull() { this[this.tablejunction.textColumn] = global::System.Convert.DBNull; }
    }
}
