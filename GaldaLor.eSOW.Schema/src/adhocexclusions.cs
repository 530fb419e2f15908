// Typed data set adhocexclusions: exclusions the user saved to the ad hoc library.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set adhocexclusions.</summary>
    public partial class adhocexclusions : global::System.Data.DataSet {
        /// <summary>
        /// The schema is built entirely in code. The DataSetName set here is the root name that XML
        /// serialization of this data set uses.
        /// </summary>
        public adhocexclusions() {
            this.DataSetName = "adhocexclusions";
            // This table must be added before the adhocexclusion property is read. That property
            // resolves the table by name and returns null when the name is not found.
            base.Tables.Add(new adhocexclusionDataTable());
        }
        public adhocexclusionDataTable adhocexclusion { get { return (adhocexclusionDataTable)base.Tables["adhocexclusion"]; } }

        public partial class adhocexclusionDataTable : global::System.Data.TypedTableBase<adhocexclusionRow> {
            public adhocexclusionDataTable() {
                this.TableName = "adhocexclusion";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("category", typeof(string));
                this.Columns.Add("text", typeof(string));
                // Keying on id gives the column a unique constraint and forbids DBNull in it. A
                // duplicate id is rejected with a ConstraintException, and a row with no id with a
                // NoNullAllowedException, both when the row is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn categoryColumn { get { return this.Columns["category"]; } }
            public global::System.Data.DataColumn textColumn { get { return this.Columns["text"]; } }
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// The index is a position in Rows, not an id. A value at or beyond Count throws from
            /// the row collection; use FindByid to look a row up by key.
            /// </summary>
            public adhocexclusionRow this[int index] { get { return (adhocexclusionRow)this.Rows[index]; } }
            public adhocexclusionRow NewadhocexclusionRow() { return (adhocexclusionRow)this.NewRow(); }
            public void AddadhocexclusionRow(adhocexclusionRow row) { this.Rows.Add(row); }
            public void RemoveadhocexclusionRow(adhocexclusionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// A missing id yields null rather than an exception.
            /// </summary>
            public adhocexclusionRow FindByid(string id) { return (adhocexclusionRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// Clone and Copy of the table call CreateInstance. Because of this override they
            /// return an adhocexclusionDataTable, so casts to the typed table keep working on the
            /// copy.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new adhocexclusionDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new adhocexclusionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(adhocexclusionRow); }
        }

        public partial class adhocexclusionRow : global::System.Data.DataRow {
            private adhocexclusionDataTable tableadhocexclusion;
            /// <summary>
            /// The typed owning table is cached once here, so each accessor below reaches its
            /// column through a property instead of casting this.Table on every call.
            /// </summary>
            internal adhocexclusionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableadhocexclusion = (adhocexclusionDataTable)this.Table; }
            public string id { get { return (string)this[this.tableadhocexclusion.idColumn]; } set { this[this.tableadhocexclusion.idColumn] = value; } }
            public string category { get { try { return (string)this[this.tableadhocexclusion.categoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category' in table 'adhocexclusion' is DBNull.", e); } } set { this[this.tableadhocexclusion.categoryColumn] = value; } }
            public bool IscategoryNull() { return this.IsNull(this.tableadhocexclusion.categoryColumn); }
            public void SetcategoryNull() { this[this.tableadhocexclusion.categoryColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The setter stores whatever string it is given. SettextNull is how to store DBNull,
            /// and IstextNull is how to test for it, since the getter throws a
            /// StrongTypingException on DBNull.
            /// </summary>
            public string text { get { try { return (string)this[this.tableadhocexclusion.textColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'text' in table 'adhocexclusion' is DBNull.", e); } } set { this[this.tableadhocexclusion.textColumn] = value; } }
            public bool IstextNull() { return this.IsNull(this.tableadhocexclusion.textColumn); }
            public void SettextNull() { this[this.tableadhocexclusion.textColumn] = global::System.Convert.DBNull; }
        }
    }
}
