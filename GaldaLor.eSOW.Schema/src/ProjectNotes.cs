// Typed data set ProjectNotes: a project's notes.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Typed data set ProjectNotes.</summary>
    public partial class ProjectNotes : global::System.Data.DataSet {
        /// <summary>
        /// Builds the schema in code: names the set and adds one ProjectNoteDataTable, whose
        /// constructor sets the name "ProjectNote" that the ProjectNote property later uses to find
        /// it.
        /// </summary>
        public ProjectNotes() {
            this.DataSetName = "ProjectNotes";
            base.Tables.Add(new ProjectNoteDataTable());
        }
        /// <summary>
        /// Looks the table up by name on every call and casts it, so this returns null if a table
        /// of that name is no longer in the set.
        /// </summary>
        public ProjectNoteDataTable ProjectNote { get { return (ProjectNoteDataTable)base.Tables["ProjectNote"]; } }

        public partial class ProjectNoteDataTable : global::System.Data.TypedTableBase<ProjectNoteRow> {
            public ProjectNoteDataTable() {
                this.TableName = "ProjectNote";
                { global::System.Data.DataColumn c = this.Columns.Add("Id", typeof(int)); c.AutoIncrement = true; c.AutoIncrementSeed = 1; }
                this.Columns.Add("project_type", typeof(string));
                this.Columns.Add("project_title", typeof(string));
                this.Columns.Add("project_details", typeof(string));
                // Making Id the key also marks it unique and non-null, so adding a second row
                // whose Id is 1 throws ConstraintException, and FindById searches this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.IdColumn };
            }
            public global::System.Data.DataColumn IdColumn { get { return this.Columns["Id"]; } }
            public global::System.Data.DataColumn project_typeColumn { get { return this.Columns["project_type"]; } }
            public global::System.Data.DataColumn project_titleColumn { get { return this.Columns["project_title"]; } }
            public global::System.Data.DataColumn project_detailsColumn { get { return this.Columns["project_details"]; } }
            /// <summary>
            /// Rows keeps rows marked deleted until changes are accepted, so they are counted here
            /// and returned by the indexer, though reading their fields throws.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            public ProjectNoteRow this[int index] { get { return (ProjectNoteRow)this.Rows[index]; } }
            public ProjectNoteRow NewProjectNoteRow() { return (ProjectNoteRow)this.NewRow(); }
            public void AddProjectNoteRow(ProjectNoteRow row) { this.Rows.Add(row); }
            /// <summary>
            /// Rows.Remove takes the row out at once instead of marking it deleted, so GetChanges
            /// will not report the removal.
            /// </summary>
            public void RemoveProjectNoteRow(ProjectNoteRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no row has this Id; the key array holds a single value because the
            /// primary key has one column.
            /// </summary>
            public ProjectNoteRow FindById(int Id) { return (ProjectNoteRow)this.Rows.Find(new object[] { Id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new ProjectNoteDataTable(); }
            /// <summary>
            /// DataTable calls this from NewRow, which is what lets the casts in NewProjectNoteRow
            /// and the indexer succeed; CreateInstance does the same for Clone and Copy.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new ProjectNoteRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(ProjectNoteRow); }
        }

        public partial class ProjectNoteRow : global::System.Data.DataRow {
            private ProjectNoteDataTable tableProjectNote;
            /// <summary>
            /// Caches the owning table, cast to its typed class, so the accessors below can reach
            /// the column properties.
            /// </summary>
            internal ProjectNoteRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableProjectNote = (ProjectNoteDataTable)this.Table; }
            public int Id { get { return (int)this[this.tableProjectNote.IdColumn]; } set { this[this.tableProjectNote.IdColumn] = value; } }
            /// <summary>
            /// A DBNull value fails the string cast, and that InvalidCastException is rethrown as
            /// StrongTypingException, so call Isproject_typeNull first; project_title and
            /// project_details follow the same pattern.
            /// </summary>
            public string project_type { get { try { return (string)this[this.tableProjectNote.project_typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'project_type' in table 'ProjectNote' is DBNull.", e); } } set { this[this.tableProjectNote.project_typeColumn] = value; } }
            public bool Isproject_typeNull() { return this.IsNull(this.tableProjectNote.project_typeColumn); }
            /// <summary>
            /// Stores DBNull, after which Isproject_typeNull returns true and the project_type
            /// getter throws.
            /// </summary>
            public void Setproject_typeNull() { this[this.tableProjectNote.project_typeColumn] = global::System.Convert.DBNull; }
            public string project_title { get { try { return (string)this[this.tableProjectNote.project_titleColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'project_title' in table 'ProjectNote' is DBNull.", e); } } set { this[this.tableProjectNote.project_titleColumn] = value; } }
            public bool Isproject_titleNull() { return this.IsNull(this.tableProjectNote.project_titleColumn); }
            public void Setproject_titleNull() { this[this.tableProjectNote.project_titleColumn] = global::System.Convert.DBNull; }
            public string project_details { get { try { return (string)this[this.tableProjectNote.project_detailsColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'project_details' in table 'ProjectNote' is DBNull.", e); } } set { this[this.tableProjectNote.project_detailsColumn] = value; } }
            public bool Isproject_detailsNull() { return this.IsNull(this.tableProjectNote.project_detailsColumn); }
            public void Setproject_detailsNull() { this[this.tableProjectNote.project_detailsColumn] = global::System.Convert.DBNull; }
        }
    }
}
