// Typed data set AddressList: people the contact grid suggests (from the staff directory, the address book or the contacts).
#pragma warning disable 1591
namespace GaldaLor.eSOW {
    /// <summary>Typed data set AddressList.</summary>
    public partial class AddressList : global::System.Data.DataSet {
        /// <summary>
        /// Builds the data set with its single table. The `al` property below finds that table by
        /// the name "al", which alDataTable's constructor assigns, so the two names must stay the
        /// same.
        /// </summary>
        public AddressList() {
            this.DataSetName = "AddressList";
            base.Tables.Add(new alDataTable());
        }
        /// <summary>
        /// Looks the table up by name and casts it. The constructor always adds it, so this returns
        /// the table unless it has been removed from Tables.
        /// </summary>
        public alDataTable al { get { return (alDataTable)base.Tables["al"]; } }

        public partial class alDataTable : global::System.Data.TypedTableBase<alRow> {
            /// <summary>
            /// All five columns are strings, added in the order name, title, phone, email,
            /// displayName. AddalRow(string, ...) fills a row by position, so it depends on this
            /// order.
            /// </summary>
            public alDataTable() {
                this.TableName = "al";
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("title", typeof(string));
                this.Columns.Add("phone", typeof(string));
                this.Columns.Add("email", typeof(string));
                this.Columns.Add("displayName", typeof(string));
            }
            /// <summary>
            /// Each column accessor looks its column up by name on every call. Renaming a column in
            /// the constructor means renaming it here too.
            /// </summary>
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn titleColumn { get { return this.Columns["title"]; } }
            public global::System.Data.DataColumn phoneColumn { get { return this.Columns["phone"]; } }
            public global::System.Data.DataColumn emailColumn { get { return this.Columns["email"]; } }
            public global::System.Data.DataColumn displayNameColumn { get { return this.Columns["displayName"]; } }
            /// <summary>
            /// Counts every row in the table's Rows collection.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// The cast works because NewRowFromBuilder makes every row an alRow. An index outside
            /// 0 to Count - 1 throws.
            /// </summary>
            public alRow this[int index] { get { return (alRow)this.Rows[index]; } }
            /// <summary>
            /// The new row is detached. It has no place in the table until it is passed to
            /// AddalRow.
            /// </summary>
            public alRow NewalRow() { return (alRow)this.NewRow(); }
            public void AddalRow(alRow row) { this.Rows.Add(row); }
            /// <summary>
            /// The values are placed by position through ItemArray. For example, the third argument
            /// lands in "phone". A null argument leaves that column at its default, DBNull, so the
            /// matching property getter would then throw until a value is set.
            /// </summary>
            public alRow AddalRow(string name, string title, string phone, string email, string displayName) {
                alRow row = (alRow)this.NewRow();
                row.ItemArray = new object[] { name, title, phone, email, displayName };
                this.Rows.Add(row);
                return row;
            }
            /// <summary>
            /// Rows.Remove takes the row out of the table at once. It is not merely marked as
            /// deleted.
            /// </summary>
            public void RemovealRow(alRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// DataTable calls this when it copies or clones the table, so a copy is again an
            /// alDataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new alDataTable(); }
            /// <summary>
            /// This override is what makes NewRow return alRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new alRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(alRow); }
        }

        public partial class alRow : global::System.Data.DataRow {
            /// <summary>
            /// The owning table is cached once, so each property can reach its column through the
            /// typed accessors.
            /// </summary>
            private alDataTable tableal;
            /// <summary>
            /// Rows are created only by the table, through NewRowFromBuilder.
            /// </summary>
            internal alRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableal = (alDataTable)this.Table; }
            /// <summary>
            /// A DBNull value fails the cast to string and is rethrown as StrongTypingException.
            /// Callers should test IsnameNull first when the column may be empty.
            /// </summary>
            public string name { get { try { return (string)this[this.tableal.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'al' is DBNull.", e); } } set { this[this.tableal.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tableal.nameColumn); }
            /// <summary>
            /// Convert.DBNull is DBNull.Value, so IsnameNull returns true afterwards.
            /// </summary>
            public void SetnameNull() { this[this.tableal.nameColumn] = global::System.Convert.DBNull; }
            public string title { get { try { return (string)this[this.tableal.titleColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'title' in table 'al' is DBNull.", e); } } set { this[this.tableal.titleColumn] = value; } }
            public bool IstitleNull() { return this.IsNull(this.tableal.titleColumn); }
            public void SettitleNull() { this[this.tableal.titleColumn] = global::System.Convert.DBNull; }
            public string phone { get { try { return (string)this[this.tableal.phoneColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'phone' in table 'al' is DBNull.", e); } } set { this[this.tableal.phoneColumn] = value; } }
            public bool IsphoneNull() { return this.IsNull(this.tableal.phoneColumn); }
            public void SetphoneNull() { this[this.tableal.phoneColumn] = global::System.Convert.DBNull; }
            public string email { get { try { return (string)this[this.tableal.emailColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'email' in table 'al' is DBNull.", e); } } set { this[this.tableal.emailColumn] = value; } }
            public bool IsemailNull() { return this.IsNull(this.tableal.emailColumn); }
            public void SetemailNull() { this[this.tableal.emailColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// displayName follows the same pattern as the other columns: the getter throws on
            /// DBNull, so it is paired with IsdisplayNameNull and SetdisplayNameNull.
            /// </summary>
            public string displayName { get { try { return (string)this[this.tableal.displayNameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'displayName' in table 'al' is DBNull.", e); } } set { this[this.tableal.displayNameColumn] = value; } }
            public bool IsdisplayNameNull() { return this.IsNull(this.tableal.displayNameColumn); }
            public void SetdisplayNameNull() { this[this.tableal.displayNameColumn] = global::System.Convert.DBNull; }
        }
    }
}
