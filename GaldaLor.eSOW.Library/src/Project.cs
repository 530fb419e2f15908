// Typed data set Project: the validation rows of one project window (see SES_Global).
#pragma warning disable 1591
namespace GaldaLor.eSOW.Library {
    /// <summary>Validation rows of a project window, one per control (control_id); type lists the project modes the row counts in.</summary>
    public partial class Project : global::System.Data.DataSet {
        public Project() {
            this.DataSetName = "Project";
            // Tables are looked up by name, so the Error property finds this table only because
            // the ErrorDataTable constructor names it "Error"; renaming one without the other
            // makes Error return null.
            base.Tables.Add(new ErrorDataTable());
        }
        /// <summary>
        /// Each read fetches the table by name from the collection, so it always returns the table
        /// this constructor added.
        /// </summary>
        public ErrorDataTable Error { get { return (ErrorDataTable)base.Tables["Error"]; } }

        public partial class ErrorDataTable : global::System.Data.TypedTableBase<ErrorRow> {
            public ErrorDataTable() {
                this.TableName = "Error";
                this.Columns.Add("control_id", typeof(string));
                this.Columns.Add("type", typeof(string));
                this.Columns.Add("parent_control", typeof(string));
                this.Columns.Add("parent_control_display_name", typeof(string));
                this.Columns.Add("control_display_name", typeof(string));
                this.Columns.Add("message", typeof(string));
                this.Columns.Add("error_type", typeof(short));
                // Making control_id the primary key keeps one row per control: adding a second row
                // with the same control_id throws ConstraintException, and the column stops
                // accepting null. FindBycontrol_id also depends on this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.control_idColumn };
            }
            /// <summary>
            /// Each column accessor looks its column up by name on every call, so each name must
            /// match the one passed to Columns.Add above.
            /// </summary>
            public global::System.Data.DataColumn control_idColumn { get { return this.Columns["control_id"]; } }
            public global::System.Data.DataColumn typeColumn { get { return this.Columns["type"]; } }
            public global::System.Data.DataColumn parent_controlColumn { get { return this.Columns["parent_control"]; } }
            public global::System.Data.DataColumn parent_control_display_nameColumn { get { return this.Columns["parent_control_display_name"]; } }
            public global::System.Data.DataColumn control_display_nameColumn { get { return this.Columns["control_display_name"]; } }
            public global::System.Data.DataColumn messageColumn { get { return this.Columns["message"]; } }
            public global::System.Data.DataColumn error_typeColumn { get { return this.Columns["error_type"]; } }
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Valid indexes run from 0 to Count - 1; any other index throws.
            /// </summary>
            public ErrorRow this[int index] { get { return (ErrorRow)this.Rows[index]; } }
            /// <summary>
            /// The new row is detached and carries the table's columns. It is not in Rows, and so
            /// not counted or found, until AddErrorRow adds it.
            /// </summary>
            public ErrorRow NewErrorRow() { return (ErrorRow)this.NewRow(); }
            /// <summary>
            /// A row whose control_id is already present throws ConstraintException and is not
            /// added.
            /// </summary>
            public void AddErrorRow(ErrorRow row) { this.Rows.Add(row); }
            public void RemoveErrorRow(ErrorRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches by the primary key and returns null when no row matches. For example, with
            /// a single row for "txtName", looking up "txtName" returns that row and "txtCity"
            /// returns null.
            /// </summary>
            public ErrorRow FindBycontrol_id(string control_id) { return (ErrorRow)this.Rows.Find(new object[] { control_id }); }
            /// <summary>
            /// Clone and Copy create their table through this method, so copies stay ErrorDataTable
            /// rather than a plain DataTable.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new ErrorDataTable(); }
            /// <summary>
            /// Every row the table creates comes through here. That is why the casts to ErrorRow in
            /// NewErrorRow, the indexer and FindBycontrol_id succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new ErrorRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(ErrorRow); }
        }

        public partial class ErrorRow : global::System.Data.DataRow {
            private ErrorDataTable tableError;
            /// <summary>
            /// The owning table is cast once and kept, so each property reaches its typed column
            /// without casting again.
            /// </summary>
            internal ErrorRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableError = (ErrorDataTable)this.Table; }
            /// <summary>
            /// Unlike the other getters, this one has no DBNull handling, because the primary key
            /// keeps control_id from being null.
            /// </summary>
            public string control_id { get { return (string)this[this.tableError.control_idColumn]; } set { this[this.tableError.control_idColumn] = value; } }
            /// <summary>
            /// A DBNull value fails the string cast, and the InvalidCastException is rethrown as
            /// StrongTypingException. Call IstypeNull first when the column may be empty.
            /// </summary>
            public string type { get { try { return (string)this[this.tableError.typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'type' in table 'Error' is DBNull.", e); } } set { this[this.tableError.typeColumn] = value; } }
            public bool IstypeNull() { return this.IsNull(this.tableError.typeColumn); }
            /// <summary>
            /// Stores DBNull, after which the type getter throws until a value is set again.
            /// </summary>
            public void SettypeNull() { this[this.tableError.typeColumn] = global::System.Convert.DBNull; }
            public string parent_control { get { try { return (string)this[this.tableError.parent_controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'parent_control' in table 'Error' is DBNull.", e); } } set { this[this.tableError.parent_controlColumn] = value; } }
            public bool Isparent_controlNull() { return this.IsNull(this.tableError.parent_controlColumn); }
            public void Setparent_controlNull() { this[this.tableError.parent_controlColumn] = global::System.Convert.DBNull; }
            public string parent_control_display_name { get { try { return (string)this[this.tableError.parent_control_display_nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'parent_control_display_name' in table 'Error' is DBNull.", e); } } set { this[this.tableError.parent_control_display_nameColumn] = value; } }
            public bool Isparent_control_display_nameNull() { return this.IsNull(this.tableError.parent_control_display_nameColumn); }
            public void Setparent_control_display_nameNull() { this[this.tableError.parent_control_display_nameColumn] = global::System.Convert.DBNull; }
            public string control_display_name { get { try { return (string)this[this.tableError.control_display_nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control_display_name' in table 'Error' is DBNull.", e); } } set { this[this.tableError.control_display_nameColumn] = value; } }
            public bool Iscontrol_display_nameNull() { return this.IsNull(this.tableError.control_display_nameColumn); }
            public void Setcontrol_display_nameNull() { this[this.tableError.control_display_nameColumn] = global::System.Convert.DBNull; }
            public string message { get { try { return (string)this[this.tableError.messageColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'message' in table 'Error' is DBNull.", e); } } set { this[this.tableError.messageColumn] = value; } }
            public bool IsmessageNull() { return this.IsNull(this.tableError.messageColumn); }
            public void SetmessageNull() { this[this.tableError.messageColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Stored as short to match the column's type; an unset value raises
            /// StrongTypingException here, so check Iserror_typeNull first.
            /// </summary>
            public short error_type { get { try { return (short)this[this.tableError.error_typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'error_type' in table 'Error' is DBNull.", e); } } set { this[this.tableError.error_typeColumn] = value; } }
            public bool Iserror_typeNull() { return this.IsNull(this.tableError.error_typeColumn); }
            public void Seterror_typeNull() { this[this.tableError.error_typeColumn] = global::System.Convert.DBNull; }
        }
    }
}
