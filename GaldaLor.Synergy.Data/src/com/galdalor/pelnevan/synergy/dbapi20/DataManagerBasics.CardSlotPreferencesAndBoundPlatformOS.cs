/*
 * Holds the sizing tool's in-memory tables as a typed DataSet. A card slot preferences table
 * records which cards fit which slots for a platform model and operating system release pairing,
 * keyed by BoundPlatformOSCardId. A typed row exposes the capacity and virtual-tape limits of each
 * platform and operating system pairing. The table builds its columns and constraints, creates its
 * typed rows, and adds, finds, enumerates and removes them. Each row change first reaches the base
 * DataTable events and then the matching typed event. The typed row reads and writes columns
 * through references it caches from its owning table, and it reaches its parent rows through named
 * relations.
 */
namespace com.galdalor.pelnevan.synergy.dbapi20 {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class DataManagerBasics : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class CardSlotPreferencesDataTable : global::System.Data.DataTable, global::System.Collections.IEnumerable {

            /// <summary>
            ///Occurs when the row is being changed.
            ///</summary>
            public event CardSlotPreferencesRowChangeEventHandler CardSlotPreferencesRowChanging {
                // Synchronized locks the table instance for the add and remove, so two threads
                // subscribing at once cannot both read the old cardSlotPreferencesRowChanging value and lose one handler;
                // OnRowChanging invokes whatever delegate cardSlotPreferencesRowChanging holds.
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    // Delegate.Combine builds a new invocation list rather than changing the old
                    // one, so the result must be stored back; combining with a null cardSlotPreferencesRowChanging just yields
                    // value.
                    this.cardSlotPreferencesRowChanging = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Combine(this.cardSlotPreferencesRowChanging, value);
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    // Removing a handler that was never added leaves cardSlotPreferencesRowChanging as it was; removing the
                    // last one sets cardSlotPreferencesRowChanging to null, which is what the null check in OnRowChanging
                    // relies on.
                    this.cardSlotPreferencesRowChanging = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Remove(this.cardSlotPreferencesRowChanging, value);
                }
            }

            /// <summary>
            /// Handlers are kept in cardSlotPreferencesRowChanged and raised by OnRowChanged, after the change has been
            /// applied and the base DataTable event has run.
            /// </summary>
            public event CardSlotPreferencesRowChangeEventHandler CardSlotPreferencesRowChanged {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.cardSlotPreferencesRowChanged = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Combine(this.cardSlotPreferencesRowChanged, value);
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.cardSlotPreferencesRowChanged = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Remove(this.cardSlotPreferencesRowChanged, value);
                }
            }

            /// <summary>
            /// Handlers are kept in cardSlotPreferencesRowDeleting and raised by OnRowDeleting before the row is marked
            /// deleted, while its values can still be read.
            /// </summary>
            public event CardSlotPreferencesRowChangeEventHandler CardSlotPreferencesRowDeleting {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.cardSlotPreferencesRowDeleting = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Combine(this.cardSlotPreferencesRowDeleting, value);
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.cardSlotPreferencesRowDeleting = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Remove(this.cardSlotPreferencesRowDeleting, value);
                }
            }

            /// <summary>
            /// Handlers are kept in cardSlotPreferencesRowDeleted and raised by OnRowDeleted after the row's state has become
            /// Deleted.
            /// </summary>
            public event CardSlotPreferencesRowChangeEventHandler CardSlotPreferencesRowDeleted {
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                add {
                    this.cardSlotPreferencesRowDeleted = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Combine(this.cardSlotPreferencesRowDeleted, value);
                }
                [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
                remove {
                    this.cardSlotPreferencesRowDeleted = (CardSlotPreferencesRowChangeEventHandler)global::System.Delegate.Remove(this.cardSlotPreferencesRowDeleted, value);
                }
            }

            /// <summary>
            /// The row must come from NewCardSlotPreferencesRow on this same table and not belong
            /// to any table yet; Rows.Add checks the constraints from InitClass, so a second row
            /// with an existing BoundPlatformOSCardId or a missing required value throws here.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void AddCardSlotPreferencesRow(CardSlotPreferencesRow row) {
                this.Rows.Add(row);
            }
            
            /// <summary>
            /// Builds, fills and adds a row in one call; the parent rows are optional, and a null
            /// parent leaves the matching key column without a value.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public CardSlotPreferencesRow AddCardSlotPreferencesRow(string IsStrictOrder, int BoundPlatformOSCardId, string PartNumberMask, int MaxCount, string OrderedSlotPreferences, PlatformModelRow parentPlatformModelRowByFK_PlatformModel_CardSlotPreferences, OperatingSystemReleaseRow parentOperatingSystemReleaseRowByFK_OperatingSystemRelease_CardSlotPreferences) {
                CardSlotPreferencesRow rowCardSlotPreferencesRow = ((CardSlotPreferencesRow)(this.NewRow()));
                // The array order must match the column order created in InitClass: IsStrictOrder,
                // BoundPlatformOSCardId, PartNumberMask, MaxCount, OrderedSlotPreferences,
                // PlatformModelId, OSId; a null slot means no value is given for that column.
                object[] columnValuesArray = new object[] {
                        IsStrictOrder,
                        BoundPlatformOSCardId,
                        PartNumberMask,
                        MaxCount,
                        OrderedSlotPreferences,
                        null,
                        null};
                // With a null platform model parent, slot 5 stays null and PlatformModelId gets no
                // value, which the column accepts because AllowDBNull is left at its default.
                if ((parentPlatformModelRowByFK_PlatformModel_CardSlotPreferences != null)) {
                    // The key is copied by column position 0 of the parent row, not by name, so
                    // this line depends on the column order of the platform model table.
                    columnValuesArray[5] = parentPlatformModelRowByFK_PlatformModel_CardSlotPreferences[0];
                }
                if ((parentOperatingSystemReleaseRowByFK_OperatingSystemRelease_CardSlotPreferences != null)) {
                    // OSId is taken from column position 2 of the release row, so reordering that
                    // table's columns would silently put a different value here.
                    columnValuesArray[6] = parentOperatingSystemReleaseRowByFK_OperatingSystemRelease_CardSlotPreferences[2];
                }
                // Assigning the whole array checks each value against its column, so a wrong type
                // or an IsStrictOrder longer than 3 characters fails here, before the row is in
                // the table.
                rowCardSlotPreferencesRow.ItemArray = columnValuesArray;
                // Adding raises RowChanging and RowChanged with Action Add, which reach the typed
                // events through the overrides below; a duplicate BoundPlatformOSCardId throws
                // here and leaves the row detached.
                this.Rows.Add(rowCardSlotPreferencesRow);
                return rowCardSlotPreferencesRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public CardSlotPreferencesRow FindByBoundPlatformOSCardId(int BoundPlatformOSCardId) {
                // Rows.Find searches on the primary key that InitClass sets on
                // BoundPlatformOSCardId, and it returns null when no row has that key, so a caller
                // asking for an absent id gets null rather than an exception.
                return ((CardSlotPreferencesRow)(this.Rows.Find(new object[] {
                            BoundPlatformOSCardId})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public virtual global::System.Collections.IEnumerator GetEnumerator() {
                // Enumerates the DataRowCollection, which also holds rows marked Deleted until
                // changes are accepted; reading current values from such a row throws.
                return this.Rows.GetEnumerator();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public override global::System.Data.DataTable Clone() {
                // base.Clone copies the schema without the rows and creates the new table through
                // CreateInstance, which is why the cast to the typed table holds.
                CardSlotPreferencesDataTable cln = ((CardSlotPreferencesDataTable)(base.Clone()));
                // The clone's column objects are new, so the cached column fields must be looked
                // up again; without this, the typed accessors on the clone would point at the
                // original table's columns.
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override global::System.Data.DataTable CreateInstance() {
                // The base DataTable calls this whenever it needs a fresh table of the same kind,
                // for example in Clone.
                return new CardSlotPreferencesDataTable();
            }
            
            /// <summary>
            /// Binds the cached column fields to existing columns by name; a name missing from
            /// Columns leaves its field null, and a typed accessor using that field then fails.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCode()]
            internal void InitVars() {
                this.columnIsStrictOrder = base.Columns["IsStrictOrder"];
                this.columnBoundPlatformOSCardId = base.Columns["BoundPlatformOSCardId"];
                this.columnPartNumberMask = base.Columns["PartNumberMask"];
                this.columnMaxCount = base.Columns["MaxCount"];
                this.columnOrderedSlotPreferences = base.Columns["OrderedSlotPreferences"];
                this.columnPlatformModelId = base.Columns["PlatformModelId"];
                this.columnOSId = base.Columns["OSId"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            private void InitClass() {
                // The order in which InitClass adds columns fixes the positions that ItemArray
                // uses in AddCardSlotPreferencesRow, so adding or moving a column here changes
                // that mapping.
                this.columnIsStrictOrder = new global::System.Data.DataColumn("IsStrictOrder", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnIsStrictOrder);
                this.columnBoundPlatformOSCardId = new global::System.Data.DataColumn("BoundPlatformOSCardId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBoundPlatformOSCardId);
                this.columnPartNumberMask = new global::System.Data.DataColumn("PartNumberMask", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPartNumberMask);
                this.columnMaxCount = new global::System.Data.DataColumn("MaxCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMaxCount);
                this.columnOrderedSlotPreferences = new global::System.Data.DataColumn("OrderedSlotPreferences", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOrderedSlotPreferences);
                this.columnPlatformModelId = new global::System.Data.DataColumn("PlatformModelId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlatformModelId);
                this.columnOSId = new global::System.Data.DataColumn("OSId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOSId);
                // The final true makes this constraint the table's primary key, which
                // FindByBoundPlatformOSCardId needs; without a primary key Rows.Find throws.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnBoundPlatformOSCardId}, true));
                // IsStrictOrder is required and holds at most 3 characters; a longer string is
                // refused when assigned.
                this.columnIsStrictOrder.AllowDBNull = false;
                this.columnIsStrictOrder.MaxLength = 3;
                this.columnBoundPlatformOSCardId.AllowDBNull = false;
                // Unique repeats the rule of the constraint above on the column itself; a
                // duplicate id is refused when the row is added.
                this.columnBoundPlatformOSCardId.Unique = true;
                // PartNumberMask is required and capped at 20 characters; MaxCount below is
                // required too, while the two parent key columns accept no value.
                this.columnPartNumberMask.AllowDBNull = false;
                this.columnPartNumberMask.MaxLength = 20;
                this.columnMaxCount.AllowDBNull = false;
                // OrderedSlotPreferences is marked read-only, so edits to it through the row
                // indexer are refused once the row is in the table.
                this.columnOrderedSlotPreferences.ReadOnly = true;
                // 2147483647 is int.MaxValue, so this string column has no practical length cap.
                this.columnOrderedSlotPreferences.MaxLength = 2147483647;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public CardSlotPreferencesRow NewCardSlotPreferencesRow() {
                // Returns a detached row carrying the typed row class; it joins the table only
                // through AddCardSlotPreferencesRow(row), and until then no constraint is checked.
                return ((CardSlotPreferencesRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // DataTable creates every row through this hook, so each row in the table is a
                // CardSlotPreferencesRow and the casts in the event overrides below always
                // succeed.
                return new CardSlotPreferencesRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override global::System.Type GetRowType() {
                // Tells DataTable which row class to expect, keeping it consistent with
                // NewRowFromBuilder.
                return typeof(CardSlotPreferencesRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                // The base call runs first, so subscribers to the untyped DataTable.RowChanged
                // event see the change before the typed handlers in cardSlotPreferencesRowChanged do.
                base.OnRowChanged(e);
                // A null cardSlotPreferencesRowChanged means no typed handler is attached, and the typed event is skipped.
                if ((this.cardSlotPreferencesRowChanged != null)) {
                    this.cardSlotPreferencesRowChanged(this, new CardSlotPreferencesRowChangeEvent(((CardSlotPreferencesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                // Raising the base event first lets an untyped handler throw and cancel the change
                // before any typed handler in cardSlotPreferencesRowChanging runs.
                base.OnRowChanging(e);
                if ((this.cardSlotPreferencesRowChanging != null)) {
                    this.cardSlotPreferencesRowChanging(this, new CardSlotPreferencesRowChangeEvent(((CardSlotPreferencesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                // Runs once the row is marked Deleted; a typed handler in cardSlotPreferencesRowDeleted cannot read the row's
                // current values any more.
                base.OnRowDeleted(e);
                if ((this.cardSlotPreferencesRowDeleted != null)) {
                    this.cardSlotPreferencesRowDeleted(this, new CardSlotPreferencesRowChangeEvent(((CardSlotPreferencesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                // Runs before the delete takes effect, so handlers in cardSlotPreferencesRowDeleting can still read the row.
                base.OnRowDeleting(e);
                if ((this.cardSlotPreferencesRowDeleting != null)) {
                    this.cardSlotPreferencesRowDeleting(this, new CardSlotPreferencesRowChangeEvent(((CardSlotPreferencesRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void RemoveCardSlotPreferencesRow(CardSlotPreferencesRow row) {
                // Rows.Remove takes the row out of the collection at once instead of only marking
                // it Deleted, so no pending delete is left for the row; a row from another table
                // throws.
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                // A fresh DataManagerBasics supplies the namespace and the full DataSet schema for
                // the checks below.
                DataManagerBasics ds = new DataManagerBasics();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                // The first wildcard admits any number of elements from the XML Schema namespace,
                // from zero up, processed laxly.
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                // The second wildcard requires at least one element from the diffgram namespace,
                // which carries the table's rows.
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                // Fixes the namespace attribute to the DataSet's namespace, so a reader can match
                // this type to the right DataSet schema.
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                // Fixes tableTypeName so the reader knows which typed table class to rebuild.
                attribute2.FixedValue = "CardSlotPreferencesDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                // The DataSet schema is serialized and compared with any schema already held in xs
                // under the same target namespace.
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                // The byte comparison below runs only when xs already holds a schema for this
                // namespace; otherwise dsSchema is added directly.
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        // The DataSet schema is written to s1 once, and each candidate in xs is
                        // written to s2 in turn for comparison.
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            // s2 is emptied before each candidate so that only the current
                            // schema's bytes are compared.
                            s2.SetLength(0);
                            schema.Write(s2);
                            // A difference in length rules a candidate out without reading any
                            // bytes.
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                // Reads both streams in step and stops at the first differing byte
                                // or at the end of s1.
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                // If the scan reached the end of s1, the candidate counts as the
                                // same schema, and the type is returned without adding a second
                                // copy to xs.
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        // The finally block closes both streams on every path, including the early
                        // return inside the loop.
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                // Reached when no equal schema was found or the namespace was absent, so the
                // DataSet schema is registered before the type is returned.
                xs.Add(dsSchema);
                return type;
            }
        }

        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class BoundPlatformOSRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Holds the owning table cast once, so every accessor reaches its column objects
            /// without a lookup by name.
            /// </summary>
            private BoundPlatformOSDataTable tableBoundPlatformOS;

            [global::System.Diagnostics.DebuggerNonUserCode()]
            internal BoundPlatformOSRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // this.Table is already set by the base constructor from the builder, so the cast
                // here gives the row its table.
                this.tableBoundPlatformOS = ((BoundPlatformOSDataTable)(this.Table));
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int BoundPlatformOSId {
                get {
                    // There is no null guard here; if this column ever held DBNull, the cast would
                    // throw InvalidCastException directly.
                    return ((int)(this[this.tableBoundPlatformOS.BoundPlatformOSIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOS.BoundPlatformOSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int OSId {
                get {
                    return ((int)(this[this.tableBoundPlatformOS.OSIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOS.OSIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int PlatformModelId {
                get {
                    return ((int)(this[this.tableBoundPlatformOS.PlatformModelIdColumn]));
                }
                set {
                    this[this.tableBoundPlatformOS.PlatformModelIdColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal MaxRawCapacity_GB {
                get {
                    try {
                        // Nullable columns hold DBNull when no value is set, and casting DBNull to
                        // decimal throws InvalidCastException, which is caught below.
                        return ((decimal)(this[this.tableBoundPlatformOS.MaxRawCapacity_GBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Rethrows as StrongTypingException with the column and table named and
                        // the cast error kept inside; callers avoid it by checking
                        // IsMaxRawCapacity_GBNull first.
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxRawCapacity_GB\' in table \'BoundPlatformOS\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.MaxRawCapacity_GBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int MaxExtDiskShelves {
                get {
                    try {
                        // Same guarded pattern: when IsMaxExtDiskShelvesNull() is true, reading
                        // this property throws rather than returning 0.
                        return ((int)(this[this.tableBoundPlatformOS.MaxExtDiskShelvesColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxExtDiskShelves\' in table \'BoundPlatformOS\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.MaxExtDiskShelvesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int MaxBackEndFCLoops {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOS.MaxBackEndFCLoopsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxBackEndFCLoops\' in table \'BoundPlatformOS\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.MaxBackEndFCLoopsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int MaxLuns {
                get {
                    try {
                        // For example, after SetMaxLunsNull() this getter throws
                        // StrongTypingException instead of returning a default, so zero never
                        // stands in for a missing limit.
                        return ((int)(this[this.tableBoundPlatformOS.MaxLunsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxLuns\' in table \'BoundPlatformOS\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.MaxLunsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxUseCap_TB {
                get {
                    try {
                        // The decimal VTL capacity and rate columns are all read the same way;
                        // check the matching IsVTL_..._Null method before reading.
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxUseCap_TBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxUseCap_TB\' in table \'BoundPlatformOS\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxUseCap_TBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxUseCapCompressed_TB {
                get {
                    try {
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxUseCapCompressed_TBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxUseCapCompressed_TB\' in table \'BoundPlatformOS\' i" +
                                "s DBNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxUseCapCompressed_TBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxWriteCap_MByps {
                get {
                    try {
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxWriteCap_MBypsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxWriteCap_MByps\' in table \'BoundPlatformOS\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxWriteCap_MBypsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxWriteCapCompressed_MByps {
                get {
                    try {
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxWriteCapCompressed_MBypsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxWriteCapCompressed_MByps\' in table \'BoundPlatformO" +
                                "S\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxWriteCapCompressed_MBypsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxReadCap_MByps {
                get {
                    try {
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxReadCap_MBypsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxReadCap_MByps\' in table \'BoundPlatformOS\' is DBN" +
                                "ull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxReadCap_MBypsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal VTL_MaxReadCapCompressed_MByps {
                get {
                    try {
                        return ((decimal)(this[this.tableBoundPlatformOS.VTL_MaxReadCapCompressed_MBypsColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxReadCapCompressed_MByps\' in table \'BoundPlatformOS\'" +
                                " is DBNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxReadCapCompressed_MBypsColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int VTL_MaxVirtualTapes {
                get {
                    try {
                        // An integer count such as this one also throws when the column is DBNull,
                        // so a missing value is never read as 0 tapes.
                        return ((int)(this[this.tableBoundPlatformOS.VTL_MaxVirtualTapesColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxVirtualTapes\' in table \'BoundPlatformOS\' is DBNu" +
                                "ll.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxVirtualTapesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int VTL_MaxVirtualDrives {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOS.VTL_MaxVirtualDrivesColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxVirtualDrives\' in table \'BoundPlatformOS\' is DB" +
                                "Null.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxVirtualDrivesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int VTL_MaxVirtualLibraries {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOS.VTL_MaxVirtualLibrariesColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'VTL_MaxVirtualLibraries\' in table \'BoundPlatformOS\' is" +
                                " DBNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.VTL_MaxVirtualLibrariesColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public decimal SDS_MaxAggVolSize_TB {
                get {
                    try {
                        // Read like the other nullable limits; IsSDS_MaxAggVolSize_TBNull reports
                        // whether a value is present.
                        return ((decimal)(this[this.tableBoundPlatformOS.SDS_MaxAggVolSize_TBColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'SDS_MaxAggVolSize_TB\' in table \'BoundPlatformOS\' is D" +
                                "BNull.", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.SDS_MaxAggVolSize_TBColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public int MaxDriveCount {
                get {
                    try {
                        return ((int)(this[this.tableBoundPlatformOS.MaxDriveCountColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'MaxDriveCount\' in table \'BoundPlatformOS\' is DBNull." +
                                "", e);
                    }
                }
                set {
                    this[this.tableBoundPlatformOS.MaxDriveCountColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public string Version {
                get {
                    // No DBNull guard wraps this string cast, so callers rely on Version always
                    // holding a value; DBNull would throw InvalidCastException.
                    return ((string)(this[this.tableBoundPlatformOS.VersionColumn]));
                }
                set {
                    this[this.tableBoundPlatformOS.VersionColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public string PlatformModel {
                get {
                    // Like Version, PlatformModel is read without a null check and must always be
                    // set.
                    return ((string)(this[this.tableBoundPlatformOS.PlatformModelColumn]));
                }
                set {
                    this[this.tableBoundPlatformOS.PlatformModelColumn] = value;
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            public OperatingSystemReleaseRow OperatingSystemReleaseRow {
                get {
                    // Looks up the parent through the relation named FK_BoundPlatformOS_OS;
                    // GetParentRow returns null when no release row has a matching key.
                    return ((OperatingSystemReleaseRow)(this.GetParentRow(this.Table.ParentRelations["FK_BoundPlatformOS_OS"])));
                }
                set {
                    // SetParentRow copies the parent's key values into this row's foreign key
                    // columns, linking the two rows through that relation.
                    this.SetParentRow(value, this.Table.ParentRelations["FK_BoundPlatformOS_OS"]);
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public PlatformModelRow PlatformModelRow {
                get {
                    // Resolves the platform model through the relation named
                    // PlatformModel_BoundPlatformOS; the name must match the relation registered
                    // on the DataSet.
                    return ((PlatformModelRow)(this.GetParentRow(this.Table.ParentRelations["PlatformModel_BoundPlatformOS"])));
                }
                set {
                    // Assigning a platform model row rewrites the foreign key column of this row
                    // to match that parent's key.
                    this.SetParentRow(value, this.Table.ParentRelations["PlatformModel_BoundPlatformOS"]);
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsMaxRawCapacity_GBNull() {
                // Returns true when the column holds DBNull; callers test this before reading
                // MaxRawCapacity_GB, whose getter would throw.
                return this.IsNull(this.tableBoundPlatformOS.MaxRawCapacity_GBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetMaxRawCapacity_GBNull() {
                // Convert.DBNull is DBNull.Value; after this call IsMaxRawCapacity_GBNull returns
                // true and the getter throws.
                this[this.tableBoundPlatformOS.MaxRawCapacity_GBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsMaxExtDiskShelvesNull() {
                return this.IsNull(this.tableBoundPlatformOS.MaxExtDiskShelvesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetMaxExtDiskShelvesNull() {
                // Clears the shelf limit the same way, so the row stores no value instead of 0.
                this[this.tableBoundPlatformOS.MaxExtDiskShelvesColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsMaxBackEndFCLoopsNull() {
                return this.IsNull(this.tableBoundPlatformOS.MaxBackEndFCLoopsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetMaxBackEndFCLoopsNull() {
                this[this.tableBoundPlatformOS.MaxBackEndFCLoopsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsMaxLunsNull() {
                // Checking IsMaxLunsNull first is the only way to read MaxLuns without risking an
                // exception.
                return this.IsNull(this.tableBoundPlatformOS.MaxLunsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetMaxLunsNull() {
                this[this.tableBoundPlatformOS.MaxLunsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxUseCap_TBNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxUseCap_TBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxUseCap_TBNull() {
                // Clears the VTL usable capacity; the typed getter throws from here on until a
                // value is set again.
                this[this.tableBoundPlatformOS.VTL_MaxUseCap_TBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxUseCapCompressed_TBNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxUseCapCompressed_TBColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxUseCapCompressed_TBNull() {
                this[this.tableBoundPlatformOS.VTL_MaxUseCapCompressed_TBColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxWriteCap_MBypsNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxWriteCap_MBypsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxWriteCap_MBypsNull() {
                this[this.tableBoundPlatformOS.VTL_MaxWriteCap_MBypsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxWriteCapCompressed_MBypsNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxWriteCapCompressed_MBypsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxWriteCapCompressed_MBypsNull() {
                this[this.tableBoundPlatformOS.VTL_MaxWriteCapCompressed_MBypsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxReadCap_MBypsNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxReadCap_MBypsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxReadCap_MBypsNull() {
                this[this.tableBoundPlatformOS.VTL_MaxReadCap_MBypsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxReadCapCompressed_MBypsNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxReadCapCompressed_MBypsColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxReadCapCompressed_MBypsNull() {
                this[this.tableBoundPlatformOS.VTL_MaxReadCapCompressed_MBypsColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxVirtualTapesNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxVirtualTapesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxVirtualTapesNull() {
                // Marks the virtual tape limit as unknown, which later reads must test through
                // IsVTL_MaxVirtualTapesNull.
                this[this.tableBoundPlatformOS.VTL_MaxVirtualTapesColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxVirtualDrivesNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxVirtualDrivesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxVirtualDrivesNull() {
                this[this.tableBoundPlatformOS.VTL_MaxVirtualDrivesColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsVTL_MaxVirtualLibrariesNull() {
                return this.IsNull(this.tableBoundPlatformOS.VTL_MaxVirtualLibrariesColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public void SetVTL_MaxVirtualLibrariesNull() {
                this[this.tableBoundPlatformOS.VTL_MaxVirtualLibrariesColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCode()]
            public bool IsSDS_MaxAggVolSize_TBNull() {
                // Tells whether SDS_MaxAggVolSize_TB holds a value, so the decimal getter can be
                // read without a StrongTypingException.
                return this.IsNull(this.tableBoundPlatformOS.SDS_MaxAggVolSize_TBColumn);
            }
        }
    }
}

#pragma warning restore 1591
