// Typed data set FinancialInfo: a project's expenses, labour cost per resource type and expense-type totals.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set FinancialInfo.</summary>
    public partial class FinancialInfo : global::System.Data.DataSet {
        /// <summary>
        /// Builds the three empty tables and registers them in a fixed order, so Tables[0] is
        /// projectexpense, Tables[1] is projectlabourcost and Tables[2] is projecttypeexpense. The
        /// typed properties below find each table again by the TableName that its own constructor
        /// sets. Renaming a table in its constructor without changing the matching property
        /// therefore makes that property return null. No relations or constraints between the three
        /// tables are created here, so each one stands alone.
        /// </summary>
        public FinancialInfo() {
            // When the set is written with WriteXml, the data set name becomes the root element.
            this.DataSetName = "FinancialInfo";
            base.Tables.Add(new projectexpenseDataTable());
            base.Tables.Add(new projectlabourcostDataTable());
            base.Tables.Add(new projecttypeexpenseDataTable());
        }
        /// <summary>
        /// Looks the table up by name on every call rather than keeping a field. If no table in
        /// Tables has this name, the lookup yields null and so does the property. If a caller
        /// removes the table and adds a plain DataTable under the same name, the cast throws
        /// InvalidCastException.
        /// </summary>
        public projectexpenseDataTable projectexpense { get { return (projectexpenseDataTable)base.Tables["projectexpense"]; } }
        public projectlabourcostDataTable projectlabourcost { get { return (projectlabourcostDataTable)base.Tables["projectlabourcost"]; } }
        public projecttypeexpenseDataTable projecttypeexpense { get { return (projecttypeexpenseDataTable)base.Tables["projecttypeexpense"]; } }

        public partial class projectexpenseDataTable : global::System.Data.TypedTableBase<projectexpenseRow> {
            /// <summary>
            /// Columns are added in a fixed order, so id is column 0 and expense_total is column 6.
            /// Any code that reads ItemArray or columns by position depends on this order.
            /// </summary>
            public projectexpenseDataTable() {
                // This name must equal the key that the data set's projectexpense property uses to
                // fetch the table.
                this.TableName = "projectexpense";
                { global::System.Data.DataColumn c = this.Columns.Add("id", typeof(int)); c.AutoIncrement = true; c.AutoIncrementSeed = 1; }
                // Every column after id is typed string, expense_total included. The table stores
                // amounts as text and never checks that they are numeric, so callers must parse
                // totals themselves. Sorting or Select comparisons on such a column compare text,
                // which puts "100" before "20".
                this.Columns.Add("expensetype_id", typeof(string));
                this.Columns.Add("expense_name", typeof(string));
                this.Columns.Add("description", typeof(string));
                this.Columns.Add("purchased_from", typeof(string));
                this.Columns.Add("reason", typeof(string));
                this.Columns.Add("expense_total", typeof(string));
                // Must run after id has been added, because idColumn finds the column by name. The
                // key makes id unique and non-null, and Rows.Find in FindByid searches on it. The
                // id column was also set to auto-increment with seed 1 and the default step of 1,
                // so rows added without setting id get 1, 2, 3 and so on.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            /// <summary>
            /// Each column property looks the column up by name on every call and returns null if
            /// the name is missing. These strings must match the names given in the constructor.
            /// </summary>
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn expensetype_idColumn { get { return this.Columns["expensetype_id"]; } }
            public global::System.Data.DataColumn expense_nameColumn { get { return this.Columns["expense_name"]; } }
            public global::System.Data.DataColumn descriptionColumn { get { return this.Columns["description"]; } }
            public global::System.Data.DataColumn purchased_fromColumn { get { return this.Columns["purchased_from"]; } }
            public global::System.Data.DataColumn reasonColumn { get { return this.Columns["reason"]; } }
            public global::System.Data.DataColumn expense_totalColumn { get { return this.Columns["expense_total"]; } }
            /// <summary>
            /// Rows.Count includes rows that were marked deleted with Delete() but not yet
            /// accepted. Reading a field from such a row throws DeletedRowInaccessibleException, so
            /// loops that pair Count with the indexer should check RowState.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// The index is zero-based over Rows in insertion order. An index equal to Count or
            /// larger throws from the underlying row collection.
            /// </summary>
            public projectexpenseRow this[int index] { get { return (projectexpenseRow)this.Rows[index]; } }
            /// <summary>
            /// NewRow goes through NewRowFromBuilder, which is why the cast to projectexpenseRow
            /// holds. The returned row has this table's columns and defaults but stays detached.
            /// Count does not include it and FindByid cannot find it until AddprojectexpenseRow is
            /// called.
            /// </summary>
            public projectexpenseRow NewprojectexpenseRow() { return (projectexpenseRow)this.NewRow(); }
            /// <summary>
            /// Adding checks the primary key, so a row whose id was set by hand to a value already
            /// present throws ConstraintException. A row that already belongs to a table is
            /// rejected as well.
            /// </summary>
            public void AddprojectexpenseRow(projectexpenseRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Remove takes the row out of the collection at once instead of marking it Deleted. No
            /// pending deletion is left behind for change tracking such as GetChanges.
            /// </summary>
            public void RemoveprojectexpenseRow(projectexpenseRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Wraps id in a one-element key array that matches the single-column primary key.
            /// Returns null when no row has that id, so callers must test the result before using
            /// it.
            /// </summary>
            public projectexpenseRow FindByid(int id) { return (projectexpenseRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// Lets Clone and Copy produce a projectexpenseDataTable rather than a plain DataTable,
            /// so copies keep the typed members.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new projectexpenseDataTable(); }
            /// <summary>
            /// Every row this table creates is built here, which is what makes the casts in the
            /// indexer and in NewprojectexpenseRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new projectexpenseRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(projectexpenseRow); }
        }

        public partial class projectexpenseRow : global::System.Data.DataRow {
            /// <summary>
            /// Holds the owning table, cached once so each property can reach its column objects
            /// without a cast on every call.
            /// </summary>
            private projectexpenseDataTable tableprojectexpense;
            /// <summary>
            /// The cast succeeds because rows of this type are built only through NewRowFromBuilder
            /// of a projectexpenseDataTable, and Table is that table.
            /// </summary>
            internal projectexpenseRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableprojectexpense = (projectexpenseDataTable)this.Table; }
            /// <summary>
            /// Unlike the string properties, id has no DBNull handling, so a DBNull value here
            /// would surface as a plain InvalidCastException. Rows added to the table cannot hold
            /// one, because the primary key forbids nulls.
            /// </summary>
            public int id { get { return (int)this[this.tableprojectexpense.idColumn]; } set { this[this.tableprojectexpense.idColumn] = value; } }
            /// <summary>
            /// Casting DBNull to string throws InvalidCastException, which is rethrown as
            /// StrongTypingException with the original as the inner exception. Call
            /// Isexpensetype_idNull first when the column may be empty.
            /// </summary>
            public string expensetype_id { get { try { return (string)this[this.tableprojectexpense.expensetype_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'expensetype_id' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.expensetype_idColumn] = value; } }
            /// <summary>
            /// Returns true for DBNull, which every string column of a new row holds until it is
            /// set.
            /// </summary>
            public bool Isexpensetype_idNull() { return this.IsNull(this.tableprojectexpense.expensetype_idColumn); }
            /// <summary>
            /// Writes DBNull rather than an empty string. Afterwards the getter throws and
            /// Isexpensetype_idNull returns true.
            /// </summary>
            public void Setexpensetype_idNull() { this[this.tableprojectexpense.expensetype_idColumn] = global::System.Convert.DBNull; }
            public string expense_name { get { try { return (string)this[this.tableprojectexpense.expense_nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'expense_name' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.expense_nameColumn] = value; } }
            public bool Isexpense_nameNull() { return this.IsNull(this.tableprojectexpense.expense_nameColumn); }
            public void Setexpense_nameNull() { this[this.tableprojectexpense.expense_nameColumn] = global::System.Convert.DBNull; }
            public string description { get { try { return (string)this[this.tableprojectexpense.descriptionColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'description' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.descriptionColumn] = value; } }
            public bool IsdescriptionNull() { return this.IsNull(this.tableprojectexpense.descriptionColumn); }
            public void SetdescriptionNull() { this[this.tableprojectexpense.descriptionColumn] = global::System.Convert.DBNull; }
            public string purchased_from { get { try { return (string)this[this.tableprojectexpense.purchased_fromColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'purchased_from' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.purchased_fromColumn] = value; } }
            public bool Ispurchased_fromNull() { return this.IsNull(this.tableprojectexpense.purchased_fromColumn); }
            public void Setpurchased_fromNull() { this[this.tableprojectexpense.purchased_fromColumn] = global::System.Convert.DBNull; }
            public string reason { get { try { return (string)this[this.tableprojectexpense.reasonColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'reason' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.reasonColumn] = value; } }
            public bool IsreasonNull() { return this.IsNull(this.tableprojectexpense.reasonColumn); }
            public void SetreasonNull() { this[this.tableprojectexpense.reasonColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns the total as text exactly as stored, with no parsing. A DBNull value throws
            /// StrongTypingException, as in the other string columns.
            /// </summary>
            public string expense_total { get { try { return (string)this[this.tableprojectexpense.expense_totalColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'expense_total' in table 'projectexpense' is DBNull.", e); } } set { this[this.tableprojectexpense.expense_totalColumn] = value; } }
            public bool Isexpense_totalNull() { return this.IsNull(this.tableprojectexpense.expense_totalColumn); }
            public void Setexpense_totalNull() { this[this.tableprojectexpense.expense_totalColumn] = global::System.Convert.DBNull; }
        }

        public partial class projectlabourcostDataTable : global::System.Data.TypedTableBase<projectlabourcostRow> {
            /// <summary>
            /// Uses the same layout as the expense table: an auto-increment id key first, then six
            /// string columns in fixed order, from resource_type_id at position 1 to
            /// risk_mitigation at position 6.
            /// </summary>
            public projectlabourcostDataTable() {
                // Must match the name the data set's projectlabourcost property uses to fetch this
                // table.
                this.TableName = "projectlabourcost";
                { global::System.Data.DataColumn c = this.Columns.Add("id", typeof(int)); c.AutoIncrement = true; c.AutoIncrementSeed = 1; }
                this.Columns.Add("resource_type_id", typeof(string));
                // LOE, labour_cost, labour_rate, markuppercentage and risk_mitigation are all
                // strings. The table computes none of them from the others, so any calculation
                // across them must parse the values in the caller.
                this.Columns.Add("LOE", typeof(string));
                this.Columns.Add("labour_cost", typeof(string));
                this.Columns.Add("labour_rate", typeof(string));
                this.Columns.Add("markuppercentage", typeof(string));
                this.Columns.Add("risk_mitigation", typeof(string));
                // Sets the key on id after that column exists. As in the expense table, ids start
                // at 1 and FindByid depends on this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn resource_type_idColumn { get { return this.Columns["resource_type_id"]; } }
            public global::System.Data.DataColumn LOEColumn { get { return this.Columns["LOE"]; } }
            public global::System.Data.DataColumn labour_costColumn { get { return this.Columns["labour_cost"]; } }
            public global::System.Data.DataColumn labour_rateColumn { get { return this.Columns["labour_rate"]; } }
            public global::System.Data.DataColumn markuppercentageColumn { get { return this.Columns["markuppercentage"]; } }
            public global::System.Data.DataColumn risk_mitigationColumn { get { return this.Columns["risk_mitigation"]; } }
            /// <summary>
            /// Counts rows in every state, including deleted rows that have not yet been accepted.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            public projectlabourcostRow this[int index] { get { return (projectlabourcostRow)this.Rows[index]; } }
            public projectlabourcostRow NewprojectlabourcostRow() { return (projectlabourcostRow)this.NewRow(); }
            public void AddprojectlabourcostRow(projectlabourcostRow row) { this.Rows.Add(row); }
            public void RemoveprojectlabourcostRow(projectlabourcostRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no row has the given id.
            /// </summary>
            public projectlabourcostRow FindByid(int id) { return (projectlabourcostRow)this.Rows.Find(new object[] { id }); }
            /// <summary>
            /// Keeps copies made with Clone or Copy typed as projectlabourcostDataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new projectlabourcostDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new projectlabourcostRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(projectlabourcostRow); }
        }

        public partial class projectlabourcostRow : global::System.Data.DataRow {
            /// <summary>
            /// Holds the owning table, cached so column lookups need no cast per access.
            /// </summary>
            private projectlabourcostDataTable tableprojectlabourcost;
            internal projectlabourcostRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableprojectlabourcost = (projectlabourcostDataTable)this.Table; }
            /// <summary>
            /// id has no DBNull wrapper. The primary key keeps added rows from holding DBNull in
            /// this column.
            /// </summary>
            public int id { get { return (int)this[this.tableprojectlabourcost.idColumn]; } set { this[this.tableprojectlabourcost.idColumn] = value; } }
            public string resource_type_id { get { try { return (string)this[this.tableprojectlabourcost.resource_type_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'resource_type_id' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.resource_type_idColumn] = value; } }
            public bool Isresource_type_idNull() { return this.IsNull(this.tableprojectlabourcost.resource_type_idColumn); }
            public void Setresource_type_idNull() { this[this.tableprojectlabourcost.resource_type_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// A DBNull LOE makes this getter throw StrongTypingException, so check IsLOENull
            /// first.
            /// </summary>
            public string LOE { get { try { return (string)this[this.tableprojectlabourcost.LOEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'LOE' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.LOEColumn] = value; } }
            public bool IsLOENull() { return this.IsNull(this.tableprojectlabourcost.LOEColumn); }
            public void SetLOENull() { this[this.tableprojectlabourcost.LOEColumn] = global::System.Convert.DBNull; }
            public string labour_cost { get { try { return (string)this[this.tableprojectlabourcost.labour_costColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'labour_cost' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.labour_costColumn] = value; } }
            public bool Islabour_costNull() { return this.IsNull(this.tableprojectlabourcost.labour_costColumn); }
            public void Setlabour_costNull() { this[this.tableprojectlabourcost.labour_costColumn] = global::System.Convert.DBNull; }
            public string labour_rate { get { try { return (string)this[this.tableprojectlabourcost.labour_rateColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'labour_rate' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.labour_rateColumn] = value; } }
            public bool Islabour_rateNull() { return this.IsNull(this.tableprojectlabourcost.labour_rateColumn); }
            public void Setlabour_rateNull() { this[this.tableprojectlabourcost.labour_rateColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// This column is spelled markuppercentage, while the type-expense table uses
            /// markup_percentage. Lookups by name need each table's exact spelling.
            /// </summary>
            public string markuppercentage { get { try { return (string)this[this.tableprojectlabourcost.markuppercentageColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'markuppercentage' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.markuppercentageColumn] = value; } }
            public bool IsmarkuppercentageNull() { return this.IsNull(this.tableprojectlabourcost.markuppercentageColumn); }
            public void SetmarkuppercentageNull() { this[this.tableprojectlabourcost.markuppercentageColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// risk_mitigation also appears in projecttypeexpense, but the two columns are separate
            /// and nothing here copies values between them.
            /// </summary>
            public string risk_mitigation { get { try { return (string)this[this.tableprojectlabourcost.risk_mitigationColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'risk_mitigation' in table 'projectlabourcost' is DBNull.", e); } } set { this[this.tableprojectlabourcost.risk_mitigationColumn] = value; } }
            public bool Isrisk_mitigationNull() { return this.IsNull(this.tableprojectlabourcost.risk_mitigationColumn); }
            public void Setrisk_mitigationNull() { this[this.tableprojectlabourcost.risk_mitigationColumn] = global::System.Convert.DBNull; }
        }

        public partial class projecttypeexpenseDataTable : global::System.Data.TypedTableBase<projecttypeexpenseRow> {
            /// <summary>
            /// Follows the same pattern as the other financial tables, with four string columns
            /// after the auto-increment id.
            /// </summary>
            public projecttypeexpenseDataTable() {
                this.TableName = "projecttypeexpense";
                { global::System.Data.DataColumn c = this.Columns.Add("id", typeof(int)); c.AutoIncrement = true; c.AutoIncrementSeed = 1; }
                // expensetype_id also exists in projectexpense, but no DataRelation or foreign key
                // links the two tables. Nothing checks that a value here matches one there, or
                // that a value appears only once.
                this.Columns.Add("expensetype_id", typeof(string));
                this.Columns.Add("risk_mitigation", typeof(string));
                this.Columns.Add("expensetype_total", typeof(string));
                this.Columns.Add("markup_percentage", typeof(string));
                // The key covers id only, so two rows may carry the same expensetype_id.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn expensetype_idColumn { get { return this.Columns["expensetype_id"]; } }
            public global::System.Data.DataColumn risk_mitigationColumn { get { return this.Columns["risk_mitigation"]; } }
            public global::System.Data.DataColumn expensetype_totalColumn { get { return this.Columns["expensetype_total"]; } }
            public global::System.Data.DataColumn markup_percentageColumn { get { return this.Columns["markup_percentage"]; } }
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Zero-based access in insertion order; an index of Count or more throws.
            /// </summary>
            public projecttypeexpenseRow this[int index] { get { return (projecttypeexpenseRow)this.Rows[index]; } }
            public projecttypeexpenseRow NewprojecttypeexpenseRow() { return (projecttypeexpenseRow)this.NewRow(); }
            public void AddprojecttypeexpenseRow(projecttypeexpenseRow row) { this.Rows.Add(row); }
            public void RemoveprojecttypeexpenseRow(projecttypeexpenseRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches by id, not by expensetype_id. Finding the row for a given expense type
            /// needs a scan over the rows or a Select call.
            /// </summary>
            public projecttypeexpenseRow FindByid(int id) { return (projecttypeexpenseRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new projecttypeexpenseDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new projecttypeexpenseRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(projecttypeexpenseRow); }
        }

        public partial class projecttypeexpenseRow : global::System.Data.DataRow {
            private projecttypeexpenseDataTable tableprojecttypeexpense;
            /// <summary>
            /// The cast holds because only projecttypeexpenseDataTable builds rows of this type.
            /// </summary>
            internal projecttypeexpenseRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableprojecttypeexpense = (projecttypeexpenseDataTable)this.Table; }
            public int id { get { return (int)this[this.tableprojecttypeexpense.idColumn]; } set { this[this.tableprojecttypeexpense.idColumn] = value; } }
            public string expensetype_id { get { try { return (string)this[this.tableprojecttypeexpense.expensetype_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'expensetype_id' in table 'projecttypeexpense' is DBNull.", e); } } set { this[this.tableprojecttypeexpense.expensetype_idColumn] = value; } }
            public bool Isexpensetype_idNull() { return this.IsNull(this.tableprojecttypeexpense.expensetype_idColumn); }
            public void Setexpensetype_idNull() { this[this.tableprojecttypeexpense.expensetype_idColumn] = global::System.Convert.DBNull; }
            public string risk_mitigation { get { try { return (string)this[this.tableprojecttypeexpense.risk_mitigationColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'risk_mitigation' in table 'projecttypeexpense' is DBNull.", e); } } set { this[this.tableprojecttypeexpense.risk_mitigationColumn] = value; } }
            public bool Isrisk_mitigationNull() { return this.IsNull(this.tableprojecttypeexpense.risk_mitigationColumn); }
            public void Setrisk_mitigationNull() { this[this.tableprojecttypeexpense.risk_mitigationColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// expensetype_total is not computed from the expense_total values in projectexpense.
            /// The getter returns whatever string was set.
            /// </summary>
            public string expensetype_total { get { try { return (string)this[this.tableprojecttypeexpense.expensetype_totalColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'expensetype_total' in table 'projecttypeexpense' is DBNull.", e); } } set { this[this.tableprojecttypeexpense.expensetype_totalColumn] = value; } }
            public bool Isexpensetype_totalNull() { return this.IsNull(this.tableprojecttypeexpense.expensetype_totalColumn); }
            public void Setexpensetype_totalNull() { this[this.tableprojecttypeexpense.expensetype_totalColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// A DBNull value throws StrongTypingException, so check Ismarkup_percentageNull first.
            /// </summary>
            public string markup_percentage { get { try { return (string)this[this.tableprojecttypeexpense.markup_percentageColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'markup_percentage' in table 'projecttypeexpense' is DBNull.", e); } } set { this[this.tableprojecttypeexpense.markup_percentageColumn] = value; } }
            public bool Ismarkup_percentageNull() { return this.IsNull(this.tableprojecttypeexpense.markup_percentageColumn); }
            /// <summary>
            /// Writes DBNull, after which the getter throws until a string is set again.
            /// </summary>
            public void Setmarkup_percentageNull() { this[this.tableprojecttypeexpense.markup_percentageColumn] = global::System.Convert.DBNull; }
        }
    }
}
