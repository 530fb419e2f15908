// Typed data set HelpContext: the help keyword of each control, per screen.
#pragma warning disable 1591
namespace GaldaLor.eSOW {
    /// <summary>Typed data set HelpContext.</summary>
    public partial class HelpContext : global::System.Data.DataSet {
        /// <summary>
        /// Creates eight empty tables, one per screen, each with the same two string columns. They
        /// are registered in this order, so Tables[0] is main_form and Tables[7] is output_form. No
        /// rows are loaded and nothing links the tables. Callers fill them, for example with
        /// ReadXml or the Add methods of each table.
        /// </summary>
        public HelpContext() {
            // When the set is written with WriteXml, the data set name becomes the root element.
            this.DataSetName = "HelpContext";
            base.Tables.Add(new main_formDataTable());
            base.Tables.Add(new general_informationDataTable());
            base.Tables.Add(new project_detailDataTable());
            base.Tables.Add(new project_notesDataTable());
            base.Tables.Add(new project_scopeDataTable());
            base.Tables.Add(new project_exceptionDataTable());
            base.Tables.Add(new financial_infoDataTable());
            base.Tables.Add(new output_formDataTable());
        }
        /// <summary>
        /// Fetches the table by name on every call. Yields null if no table of that name is in
        /// Tables, and throws InvalidCastException if a plain DataTable has been put under that
        /// name.
        /// </summary>
        public main_formDataTable main_form { get { return (main_formDataTable)base.Tables["main_form"]; } }
        public general_informationDataTable general_information { get { return (general_informationDataTable)base.Tables["general_information"]; } }
        public project_detailDataTable project_detail { get { return (project_detailDataTable)base.Tables["project_detail"]; } }
        public project_notesDataTable project_notes { get { return (project_notesDataTable)base.Tables["project_notes"]; } }
        public project_scopeDataTable project_scope { get { return (project_scopeDataTable)base.Tables["project_scope"]; } }
        public project_exceptionDataTable project_exception { get { return (project_exceptionDataTable)base.Tables["project_exception"]; } }
        public financial_infoDataTable financial_info { get { return (financial_infoDataTable)base.Tables["financial_info"]; } }
        /// <summary>
        /// The name used here must match the TableName set in output_formDataTable's constructor,
        /// or the property returns null.
        /// </summary>
        public output_formDataTable output_form { get { return (output_formDataTable)base.Tables["output_form"]; } }

        public partial class main_formDataTable : global::System.Data.TypedTableBase<main_formRow> {
            /// <summary>
            /// Unlike the financial tables, these tables have no id column and no primary key.
            /// There is no FindBy method, Rows.Find on them throws MissingPrimaryKeyException, and
            /// the same control may appear in more than one row.
            /// </summary>
            public main_formDataTable() {
                this.TableName = "main_form";
                // control is column 0 and context_keyword is column 1. Both are strings and both
                // may be DBNull.
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            /// <summary>
            /// Looks the column up by name on each call and returns null if the name differs from
            /// the one added in the constructor.
            /// </summary>
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            /// <summary>
            /// Includes rows that were marked deleted but not yet accepted.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// Zero-based index in insertion order; the row collection throws once the index
            /// reaches Count.
            /// </summary>
            public main_formRow this[int index] { get { return (main_formRow)this.Rows[index]; } }
            /// <summary>
            /// The cast holds because NewRowFromBuilder builds a main_formRow. The new row is
            /// detached, and both of its fields are DBNull until set.
            /// </summary>
            public main_formRow Newmain_formRow() { return (main_formRow)this.NewRow(); }
            /// <summary>
            /// Nothing checks for duplicates. Adding a second row for the same control keeps both,
            /// and a lookup that stops at the first match returns the earlier one.
            /// </summary>
            public void Addmain_formRow(main_formRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Removes the row at once instead of marking it Deleted, so no pending change is left
            /// for GetChanges.
            /// </summary>
            public void Removemain_formRow(main_formRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Keeps the table typed when it is cloned or copied.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new main_formDataTable(); }
            /// <summary>
            /// Builds every row this table makes; the row casts in the indexer and Newmain_formRow
            /// rely on it.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new main_formRow(builder); }
            /// <summary>
            /// Reports main_formRow as the row type of this table.
            /// </summary>
            protected override global::System.Type GetRowType() { return typeof(main_formRow); }
        }

        public partial class main_formRow : global::System.Data.DataRow {
            /// <summary>
            /// Holds the owning table, cached for column lookups.
            /// </summary>
            private main_formDataTable tablemain_form;
            /// <summary>
            /// The cast holds because this row type is built only by main_formDataTable.
            /// </summary>
            internal main_formRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablemain_form = (main_formDataTable)this.Table; }
            /// <summary>
            /// DBNull makes the string cast throw InvalidCastException, which is rethrown as
            /// StrongTypingException. Test IscontrolNull first when a row may lack a control.
            /// </summary>
            public string control { get { try { return (string)this[this.tablemain_form.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'main_form' is DBNull.", e); } } set { this[this.tablemain_form.controlColumn] = value; } }
            /// <summary>
            /// Returns true for DBNull, which a new row's fields hold until they are set.
            /// </summary>
            public bool IscontrolNull() { return this.IsNull(this.tablemain_form.controlColumn); }
            /// <summary>
            /// Stores DBNull, not an empty string, so IscontrolNull becomes true.
            /// </summary>
            public void SetcontrolNull() { this[this.tablemain_form.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns the keyword exactly as stored, with no trimming or change of case. A DBNull
            /// value throws StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tablemain_form.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'main_form' is DBNull.", e); } } set { this[this.tablemain_form.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tablemain_form.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tablemain_form.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class general_informationDataTable : global::System.Data.TypedTableBase<general_informationRow> {
            /// <summary>
            /// Same keyless two-column layout as main_form. To get a control's keyword, loop over
            /// Count with the indexer or call Select. Select's string comparison ignores case by
            /// default, because CaseSensitive is false unless it is set, while a plain == in a loop
            /// does not ignore case.
            /// </summary>
            public general_informationDataTable() {
                this.TableName = "general_information";
                this.Columns.Add("control", typeof(string));
                // context_keyword is column 1. It may be DBNull even when control is set.
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public general_informationRow this[int index] { get { return (general_informationRow)this.Rows[index]; } }
            public general_informationRow Newgeneral_informationRow() { return (general_informationRow)this.NewRow(); }
            /// <summary>
            /// Accepts any number of rows for one control.
            /// </summary>
            public void Addgeneral_informationRow(general_informationRow row) { this.Rows.Add(row); }
            public void Removegeneral_informationRow(general_informationRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new general_informationDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new general_informationRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(general_informationRow); }
        }

        public partial class general_informationRow : global::System.Data.DataRow {
            private general_informationDataTable tablegeneral_information;
            /// <summary>
            /// The cast is valid because rows come only from
            /// general_informationDataTable.NewRowFromBuilder.
            /// </summary>
            internal general_informationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablegeneral_information = (general_informationDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tablegeneral_information.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'general_information' is DBNull.", e); } } set { this[this.tablegeneral_information.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tablegeneral_information.controlColumn); }
            public void SetcontrolNull() { this[this.tablegeneral_information.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Check Iscontext_keywordNull before reading, since a DBNull keyword throws
            /// StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tablegeneral_information.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'general_information' is DBNull.", e); } } set { this[this.tablegeneral_information.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tablegeneral_information.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tablegeneral_information.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class project_detailDataTable : global::System.Data.TypedTableBase<project_detailRow> {
            /// <summary>
            /// Two string columns with no key, the same as the other screen tables.
            /// </summary>
            public project_detailDataTable() {
                this.TableName = "project_detail";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public project_detailRow this[int index] { get { return (project_detailRow)this.Rows[index]; } }
            public project_detailRow Newproject_detailRow() { return (project_detailRow)this.NewRow(); }
            /// <summary>
            /// Adds the row without any uniqueness check on control.
            /// </summary>
            public void Addproject_detailRow(project_detailRow row) { this.Rows.Add(row); }
            public void Removeproject_detailRow(project_detailRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new project_detailDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new project_detailRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(project_detailRow); }
        }

        public partial class project_detailRow : global::System.Data.DataRow {
            private project_detailDataTable tableproject_detail;
            /// <summary>
            /// Caches the owning project_detailDataTable for column access.
            /// </summary>
            internal project_detailRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableproject_detail = (project_detailDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tableproject_detail.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'project_detail' is DBNull.", e); } } set { this[this.tableproject_detail.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tableproject_detail.controlColumn); }
            public void SetcontrolNull() { this[this.tableproject_detail.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns the stored text unchanged; a DBNull value throws StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tableproject_detail.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'project_detail' is DBNull.", e); } } set { this[this.tableproject_detail.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tableproject_detail.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tableproject_detail.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class project_notesDataTable : global::System.Data.TypedTableBase<project_notesRow> {
            /// <summary>
            /// A keyless table of control and context_keyword strings; its name must match the
            /// project_notes property.
            /// </summary>
            public project_notesDataTable() {
                this.TableName = "project_notes";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public project_notesRow this[int index] { get { return (project_notesRow)this.Rows[index]; } }
            public project_notesRow Newproject_notesRow() { return (project_notesRow)this.NewRow(); }
            /// <summary>
            /// Keeps duplicate controls.
            /// </summary>
            public void Addproject_notesRow(project_notesRow row) { this.Rows.Add(row); }
            public void Removeproject_notesRow(project_notesRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new project_notesDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new project_notesRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(project_notesRow); }
        }

        public partial class project_notesRow : global::System.Data.DataRow {
            private project_notesDataTable tableproject_notes;
            /// <summary>
            /// The cast holds because only project_notesDataTable builds this row type.
            /// </summary>
            internal project_notesRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableproject_notes = (project_notesDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tableproject_notes.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'project_notes' is DBNull.", e); } } set { this[this.tableproject_notes.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tableproject_notes.controlColumn); }
            public void SetcontrolNull() { this[this.tableproject_notes.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Wraps the InvalidCastException from a DBNull keyword in a StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tableproject_notes.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'project_notes' is DBNull.", e); } } set { this[this.tableproject_notes.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tableproject_notes.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tableproject_notes.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class project_scopeDataTable : global::System.Data.TypedTableBase<project_scopeRow> {
            /// <summary>
            /// Same layout again; the name must match the project_scope property.
            /// </summary>
            public project_scopeDataTable() {
                this.TableName = "project_scope";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public project_scopeRow this[int index] { get { return (project_scopeRow)this.Rows[index]; } }
            public project_scopeRow Newproject_scopeRow() { return (project_scopeRow)this.NewRow(); }
            /// <summary>
            /// No uniqueness check is made on control.
            /// </summary>
            public void Addproject_scopeRow(project_scopeRow row) { this.Rows.Add(row); }
            public void Removeproject_scopeRow(project_scopeRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new project_scopeDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new project_scopeRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(project_scopeRow); }
        }

        public partial class project_scopeRow : global::System.Data.DataRow {
            private project_scopeDataTable tableproject_scope;
            /// <summary>
            /// Caches the owning table for column lookups.
            /// </summary>
            internal project_scopeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableproject_scope = (project_scopeDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tableproject_scope.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'project_scope' is DBNull.", e); } } set { this[this.tableproject_scope.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tableproject_scope.controlColumn); }
            public void SetcontrolNull() { this[this.tableproject_scope.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Check Iscontext_keywordNull first, because a DBNull keyword throws.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tableproject_scope.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'project_scope' is DBNull.", e); } } set { this[this.tableproject_scope.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tableproject_scope.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tableproject_scope.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class project_exceptionDataTable : global::System.Data.TypedTableBase<project_exceptionRow> {
            /// <summary>
            /// A keyless two-column table, so Rows.Find on it throws MissingPrimaryKeyException.
            /// </summary>
            public project_exceptionDataTable() {
                this.TableName = "project_exception";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public project_exceptionRow this[int index] { get { return (project_exceptionRow)this.Rows[index]; } }
            public project_exceptionRow Newproject_exceptionRow() { return (project_exceptionRow)this.NewRow(); }
            /// <summary>
            /// Duplicate rows are allowed.
            /// </summary>
            public void Addproject_exceptionRow(project_exceptionRow row) { this.Rows.Add(row); }
            public void Removeproject_exceptionRow(project_exceptionRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new project_exceptionDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new project_exceptionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(project_exceptionRow); }
        }

        public partial class project_exceptionRow : global::System.Data.DataRow {
            private project_exceptionDataTable tableproject_exception;
            /// <summary>
            /// The cast is valid because rows come only from this table's builder.
            /// </summary>
            internal project_exceptionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableproject_exception = (project_exceptionDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tableproject_exception.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'project_exception' is DBNull.", e); } } set { this[this.tableproject_exception.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tableproject_exception.controlColumn); }
            public void SetcontrolNull() { this[this.tableproject_exception.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// A DBNull keyword raises StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tableproject_exception.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'project_exception' is DBNull.", e); } } set { this[this.tableproject_exception.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tableproject_exception.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tableproject_exception.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class financial_infoDataTable : global::System.Data.TypedTableBase<financial_infoRow> {
            /// <summary>
            /// Holds only control and keyword strings. No relation links it to the tables of the
            /// FinancialInfo data set.
            /// </summary>
            public financial_infoDataTable() {
                this.TableName = "financial_info";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public financial_infoRow this[int index] { get { return (financial_infoRow)this.Rows[index]; } }
            public financial_infoRow Newfinancial_infoRow() { return (financial_infoRow)this.NewRow(); }
            /// <summary>
            /// Makes no duplicate check.
            /// </summary>
            public void Addfinancial_infoRow(financial_infoRow row) { this.Rows.Add(row); }
            public void Removefinancial_infoRow(financial_infoRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new financial_infoDataTable(); }
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new financial_infoRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(financial_infoRow); }
        }

        public partial class financial_infoRow : global::System.Data.DataRow {
            private financial_infoDataTable tablefinancial_info;
            /// <summary>
            /// Caches the owning table.
            /// </summary>
            internal financial_infoRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablefinancial_info = (financial_infoDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tablefinancial_info.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'financial_info' is DBNull.", e); } } set { this[this.tablefinancial_info.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tablefinancial_info.controlColumn); }
            public void SetcontrolNull() { this[this.tablefinancial_info.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns the keyword as stored; DBNull throws.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tablefinancial_info.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'financial_info' is DBNull.", e); } } set { this[this.tablefinancial_info.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tablefinancial_info.context_keywordColumn); }
            public void Setcontext_keywordNull() { this[this.tablefinancial_info.context_keywordColumn] = global::System.Convert.DBNull; }
        }

        public partial class output_formDataTable : global::System.Data.TypedTableBase<output_formRow> {
            /// <summary>
            /// The last of the eight tables, registered as Tables[7].
            /// </summary>
            public output_formDataTable() {
                this.TableName = "output_form";
                this.Columns.Add("control", typeof(string));
                this.Columns.Add("context_keyword", typeof(string));
            }
            public global::System.Data.DataColumn controlColumn { get { return this.Columns["control"]; } }
            public global::System.Data.DataColumn context_keywordColumn { get { return this.Columns["context_keyword"]; } }
            public int Count { get { return this.Rows.Count; } }
            public output_formRow this[int index] { get { return (output_formRow)this.Rows[index]; } }
            public output_formRow Newoutput_formRow() { return (output_formRow)this.NewRow(); }
            /// <summary>
            /// Keeps duplicate controls.
            /// </summary>
            public void Addoutput_formRow(output_formRow row) { this.Rows.Add(row); }
            public void Removeoutput_formRow(output_formRow row) { this.Rows.Remove(row); }
            protected override global::System.Data.DataTable CreateInstance() { return new output_formDataTable(); }
            /// <summary>
            /// Builds output_formRow, which makes the row casts valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new output_formRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(output_formRow); }
        }

        public partial class output_formRow : global::System.Data.DataRow {
            private output_formDataTable tableoutput_form;
            /// <summary>
            /// The cast holds because only output_formDataTable builds this row type.
            /// </summary>
            internal output_formRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableoutput_form = (output_formDataTable)this.Table; }
            public string control { get { try { return (string)this[this.tableoutput_form.controlColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'control' in table 'output_form' is DBNull.", e); } } set { this[this.tableoutput_form.controlColumn] = value; } }
            public bool IscontrolNull() { return this.IsNull(this.tableoutput_form.controlColumn); }
            public void SetcontrolNull() { this[this.tableoutput_form.controlColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// A DBNull keyword throws StrongTypingException.
            /// </summary>
            public string context_keyword { get { try { return (string)this[this.tableoutput_form.context_keywordColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'context_keyword' in table 'output_form' is DBNull.", e); } } set { this[this.tableoutput_form.context_keywordColumn] = value; } }
            public bool Iscontext_keywordNull() { return this.IsNull(this.tableoutput_form.context_keywordColumn); }
            /// <summary>
            /// Writes DBNull, so later reads of context_keyword throw until a string is set again.
            /// </summary>
            public void Setcontext_keywordNull() { this[this.tableoutput_form.context_keywordColumn] = global::System.Convert.DBNull; }
        }
    }
}
