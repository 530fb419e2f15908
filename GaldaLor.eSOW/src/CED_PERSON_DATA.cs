// Typed data set CED_PERSON_DATA: the staff directory's answer, one PERSON element per person.
#pragma warning disable 1591
namespace GaldaLor.eSOW {
    /// <summary>Typed data set CED_PERSON_DATA.</summary>
    public partial class CED_PERSON_DATA : global::System.Data.DataSet {
        /// <summary>
        /// Creates the data set with its one PERSON table, named "CED_PERSON_DATA". The PERSON
        /// property depends on the table name set in PERSONDataTable's constructor.
        /// </summary>
        public CED_PERSON_DATA() {
            this.DataSetName = "CED_PERSON_DATA";
            base.Tables.Add(new PERSONDataTable());
        }
        /// <summary>
        /// Finds the table by its name "PERSON" and casts it. The constructor always adds this
        /// table.
        /// </summary>
        public PERSONDataTable PERSON { get { return (PERSONDataTable)base.Tables["PERSON"]; } }

        public partial class PERSONDataTable : global::System.Data.TypedTableBase<PERSONRow> {
            /// <summary>
            /// Seven string columns are added in this order. Unlike alDataTable, this table has no
            /// AddPERSONRow overload that takes values, so rows are filled through the typed
            /// properties instead of by position.
            /// </summary>
            public PERSONDataTable() {
                this.TableName = "PERSON";
                this.Columns.Add("LAST_NAME", typeof(string));
                this.Columns.Add("FIRST_NAME", typeof(string));
                this.Columns.Add("EMAIL", typeof(string));
                this.Columns.Add("JOB_TITLE", typeof(string));
                this.Columns.Add("PHONE_NUM", typeof(string));
                this.Columns.Add("NICKNAME", typeof(string));
                this.Columns.Add("USERNAME", typeof(string));
            }
            /// <summary>
            /// Each column accessor looks up its column by name on every call. The names must match
            /// the ones added in the constructor exactly.
            /// </summary>
            public global::System.Data.DataColumn LAST_NAMEColumn { get { return this.Columns["LAST_NAME"]; } }
            public global::System.Data.DataColumn FIRST_NAMEColumn { get { return this.Columns["FIRST_NAME"]; } }
            public global::System.Data.DataColumn EMAILColumn { get { return this.Columns["EMAIL"]; } }
            public global::System.Data.DataColumn JOB_TITLEColumn { get { return this.Columns["JOB_TITLE"]; } }
            public global::System.Data.DataColumn PHONE_NUMColumn { get { return this.Columns["PHONE_NUM"]; } }
            public global::System.Data.DataColumn NICKNAMEColumn { get { return this.Columns["NICKNAME"]; } }
            public global::System.Data.DataColumn USERNAMEColumn { get { return this.Columns["USERNAME"]; } }
            /// <summary>
            /// Counts every row currently held in the Rows collection.
            /// </summary>
            public int Count { get { return this.Rows.Count; } }
            /// <summary>
            /// The cast to PERSONRow holds because NewRowFromBuilder creates every row. An index
            /// out of range throws.
            /// </summary>
            public PERSONRow this[int index] { get { return (PERSONRow)this.Rows[index]; } }
            /// <summary>
            /// The row comes back detached. Set its properties, then pass it to AddPERSONRow to put
            /// it in the table.
            /// </summary>
            public PERSONRow NewPERSONRow() { return (PERSONRow)this.NewRow(); }
            /// <summary>
            /// Adding the same row instance a second time, or a row from another table, throws.
            /// </summary>
            public void AddPERSONRow(PERSONRow row) { this.Rows.Add(row); }
            /// <summary>
            /// The row is removed outright rather than marked as deleted.
            /// </summary>
            public void RemovePERSONRow(PERSONRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Used when the table is copied or cloned, so the copy keeps the typed columns and row
            /// class.
            /// </summary>
            protected override global::System.Data.DataTable CreateInstance() { return new PERSONDataTable(); }
            /// <summary>
            /// Every row made for this table is a PERSONRow. The indexer and Select-based casts
            /// rely on this.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new PERSONRow(builder); }
            /// <summary>
            /// Reports the row class so that DataTable can create arrays of PERSONRow.
            /// </summary>
            protected override global::System.Type GetRowType() { return typeof(PERSONRow); }
        }

        public partial class PERSONRow : global::System.Data.DataRow {
            /// <summary>
            /// The owning table is cached when the row is built. The property accessors use it to
            /// reach their columns.
            /// </summary>
            private PERSONDataTable tablePERSON;
            /// <summary>
            /// Rows can only be created by the table, through NewRowFromBuilder.
            /// </summary>
            internal PERSONRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablePERSON = (PERSONDataTable)this.Table; }
            /// <summary>
            /// Reading a column that holds DBNull fails the cast and throws StrongTypingException.
            /// Test IsLAST_NAMENull first for any column that may be missing.
            /// </summary>
            public string LAST_NAME { get { try { return (string)this[this.tablePERSON.LAST_NAMEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'LAST_NAME' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.LAST_NAMEColumn] = value; } }
            /// <summary>
            /// True when the column holds DBNull, which is the state of every column on a new row
            /// until it is set.
            /// </summary>
            public bool IsLAST_NAMENull() { return this.IsNull(this.tablePERSON.LAST_NAMEColumn); }
            /// <summary>
            /// Writes DBNull, which makes the matching getter throw until a value is stored again.
            /// </summary>
            public void SetLAST_NAMENull() { this[this.tablePERSON.LAST_NAMEColumn] = global::System.Convert.DBNull; }
            public string FIRST_NAME { get { try { return (string)this[this.tablePERSON.FIRST_NAMEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'FIRST_NAME' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.FIRST_NAMEColumn] = value; } }
            public bool IsFIRST_NAMENull() { return this.IsNull(this.tablePERSON.FIRST_NAMEColumn); }
            public void SetFIRST_NAMENull() { this[this.tablePERSON.FIRST_NAMEColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// EMAIL follows the same rule: check IsEMAILNull before reading it when it may be
            /// missing.
            /// </summary>
            public string EMAIL { get { try { return (string)this[this.tablePERSON.EMAILColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'EMAIL' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.EMAILColumn] = value; } }
            public bool IsEMAILNull() { return this.IsNull(this.tablePERSON.EMAILColumn); }
            public void SetEMAILNull() { this[this.tablePERSON.EMAILColumn] = global::System.Convert.DBNull; }
            public string JOB_TITLE { get { try { return (string)this[this.tablePERSON.JOB_TITLEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'JOB_TITLE' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.JOB_TITLEColumn] = value; } }
            public bool IsJOB_TITLENull() { return this.IsNull(this.tablePERSON.JOB_TITLEColumn); }
            public void SetJOB_TITLENull() { this[this.tablePERSON.JOB_TITLEColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// PHONE_NUM is kept as a string, so any formatting is stored unchanged.
            /// </summary>
            public string PHONE_NUM { get { try { return (string)this[this.tablePERSON.PHONE_NUMColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'PHONE_NUM' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.PHONE_NUMColumn] = value; } }
            public bool IsPHONE_NUMNull() { return this.IsNull(this.tablePERSON.PHONE_NUMColumn); }
            public void SetPHONE_NUMNull() { this[this.tablePERSON.PHONE_NUMColumn] = global::System.Convert.DBNull; }
            public string NICKNAME { get { try { return (string)this[this.tablePERSON.NICKNAMEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'NICKNAME' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.NICKNAMEColumn] = value; } }
            public bool IsNICKNAMENull() { return this.IsNull(this.tablePERSON.NICKNAMEColumn); }
            public void SetNICKNAMENull() { this[this.tablePERSON.NICKNAMEColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// USERNAME uses the same getter, null test and null setter pattern as the other six
            /// columns.
            /// </summary>
            public string USERNAME { get { try { return (string)this[this.tablePERSON.USERNAMEColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'USERNAME' in table 'PERSON' is DBNull.", e); } } set { this[this.tablePERSON.USERNAMEColumn] = value; } }
            public bool IsUSERNAMENull() { return this.IsNull(this.tablePERSON.USERNAMEColumn); }
            public void SetUSERNAMENull() { this[this.tablePERSON.USERNAMEColumn] = global::System.Convert.DBNull; }
        }
    }
}
