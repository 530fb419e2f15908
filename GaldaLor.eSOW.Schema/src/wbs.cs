// Typed data set wbs: the work breakdown catalogue (categories, services, tasks, subtasks, deliverables) and its translations.
#pragma warning disable 1591
namespace GaldaLor.eSOW.Schema {
    /// <summary>Work breakdown catalogue: category > service > task > subtask are nested in the XML; deliverables belong to a subtask.</summary>
    public partial class wbs : global::System.Data.DataSet {
        /// <summary>
        /// All eight tables are added before any relation, because the relations below reach their
        /// columns through the typed table properties. Those properties return null for a table
        /// that has not been added yet.
        /// </summary>
        public wbs() {
            this.DataSetName = "wbs";
            base.Tables.Add(new categoryDataTable());
            base.Tables.Add(new serviceDataTable());
            base.Tables.Add(new taskDataTable());
            base.Tables.Add(new subtaskDataTable());
            base.Tables.Add(new deliverableDataTable());
            // The three junction tables get no DataRelation. Their subtask_id, deliverable_id and
            // task_id columns are ordinary strings with nothing checking them against the main
            // tables.
            base.Tables.Add(new subtask_junctionDataTable());
            base.Tables.Add(new deliverable_junctionDataTable());
            base.Tables.Add(new task_junctionDataTable());
            // Links category.id to service.category_id. With createConstraints false, no foreign
            // key is created: a service whose category_id matches no category is accepted, and its
            // categoryRow is then null. For example, a service with category_id "C1" is returned
            // by GetserviceRows on the category with id "C1". Nested makes WriteXml write service
            // elements inside their category element.
            base.Relations.Add(new global::System.Data.DataRelation("category_service", this.category.idColumn, this.service.category_idColumn, false) { Nested = true });
            // The child side is task.service_Id, spelled with a capital I; the relation binds the
            // column object directly.
            base.Relations.Add(new global::System.Data.DataRelation("service_task", this.service.idColumn, this.task.service_IdColumn, false) { Nested = true });
            // The child side is subtask.task_Id. As with the other relations, deleting a task
            // neither removes nor clears its subtasks, because no constraint and so no cascade
            // exists.
            base.Relations.Add(new global::System.Data.DataRelation("task_subtask", this.task.idColumn, this.subtask.task_IdColumn, false) { Nested = true });
            // Not nested, so WriteXml writes deliverable elements outside their subtask. The only
            // link is the subtask_id value, which GetdeliverableRows and subtaskRow match against
            // subtask.id.
            base.Relations.Add(new global::System.Data.DataRelation("subtask_deliverable", this.subtask.idColumn, this.deliverable.subtask_idColumn, false) { Nested = false });
        }
        /// <summary>
        /// Each table property casts the by-name lookup from Tables. It returns null if that table
        /// name is missing.
        /// </summary>
        public categoryDataTable category { get { return (categoryDataTable)base.Tables["category"]; } }
        public serviceDataTable service { get { return (serviceDataTable)base.Tables["service"]; } }
        public taskDataTable task { get { return (taskDataTable)base.Tables["task"]; } }
        public subtaskDataTable subtask { get { return (subtaskDataTable)base.Tables["subtask"]; } }
        public deliverableDataTable deliverable { get { return (deliverableDataTable)base.Tables["deliverable"]; } }
        /// <summary>
        /// The junction properties work like the others. Their tables take part in no relation, so
        /// rows must be matched by comparing id strings.
        /// </summary>
        public subtask_junctionDataTable subtask_junction { get { return (subtask_junctionDataTable)base.Tables["subtask_junction"]; } }
        public deliverable_junctionDataTable deliverable_junction { get { return (deliverable_junctionDataTable)base.Tables["deliverable_junction"]; } }
        public task_junctionDataTable task_junction { get { return (task_junctionDataTable)base.Tables["task_junction"]; } }

        public partial class categoryDataTable : global::System.Data.TypedTableBase<categoryRow> {
            /// <summary>
            /// Category rows sit at the top of the nested chain and are the parents in
            /// category_service.
            /// </summary>
            public categoryDataTable() {
                this.TableName = "category";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("bu", typeof(string));
                // IsPartnerCategory is a string column, not a bool. Code that tests it has to
                // compare text and handle DBNull.
                this.Columns.Add("IsPartnerCategory", typeof(string));
                // The primary key makes category ids unique. This is what lets the
                // category_service relation find at most one parent per service.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn buColumn { get { return this.Columns["bu"]; } }
            public global::System.Data.DataColumn IsPartnerCategoryColumn { get { return this.Columns["IsPartnerCategory"]; } }
            public int Count { get { return this.Rows.Count; } }
            public categoryRow this[int index] { get { return (categoryRow)this.Rows[index]; } }
            public categoryRow NewcategoryRow() { return (categoryRow)this.NewRow(); }
            public void AddcategoryRow(categoryRow row) { this.Rows.Add(row); }
            public void RemovecategoryRow(categoryRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null for an unknown id.
            /// </summary>
            public categoryRow FindByid(string id) { return (categoryRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new categoryDataTable(); }
            /// <summary>
            /// Every row created in this table becomes a categoryRow. The typed table also reports
            /// that type through GetRowType.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new categoryRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(categoryRow); }
        }

        public partial class categoryRow : global::System.Data.DataRow {
            private categoryDataTable tablecategory;
            /// <summary>
            /// The builder's table is cached as categoryDataTable so the accessors can use its
            /// named column properties.
            /// </summary>
            internal categoryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablecategory = (categoryDataTable)this.Table; }
            public string id { get { return (string)this[this.tablecategory.idColumn]; } set { this[this.tablecategory.idColumn] = value; } }
            /// <summary>
            /// An unset name is DBNull, which the string cast rejects. That failure is rethrown as
            /// a StrongTypingException naming the column.
            /// </summary>
            public string name { get { try { return (string)this[this.tablecategory.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'category' is DBNull.", e); } } set { this[this.tablecategory.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tablecategory.nameColumn); }
            public void SetnameNull() { this[this.tablecategory.nameColumn] = global::System.Convert.DBNull; }
            public string bu { get { try { return (string)this[this.tablecategory.buColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'bu' in table 'category' is DBNull.", e); } } set { this[this.tablecategory.buColumn] = value; } }
            public bool IsbuNull() { return this.IsNull(this.tablecategory.buColumn); }
            public void SetbuNull() { this[this.tablecategory.buColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Holds the stored text unchanged. Check IsIsPartnerCategoryNull before reading it.
            /// </summary>
            public string IsPartnerCategory { get { try { return (string)this[this.tablecategory.IsPartnerCategoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'IsPartnerCategory' in table 'category' is DBNull.", e); } } set { this[this.tablecategory.IsPartnerCategoryColumn] = value; } }
            public bool IsIsPartnerCategoryNull() { return this.IsNull(this.tablecategory.IsPartnerCategoryColumn); }
            public void SetIsPartnerCategoryNull() { this[this.tablecategory.IsPartnerCategoryColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Finds the service rows whose category_id equals this row's id, and returns an empty
            /// array when none match. The cast to serviceRow[] works because the service table
            /// reports serviceRow through GetRowType and builds the array with that element type.
            /// </summary>
            public serviceRow[] GetserviceRows() { return (serviceRow[])this.GetChildRows(this.Table.ChildRelations["category_service"]); }
        }

        public partial class serviceDataTable : global::System.Data.TypedTableBase<serviceRow> {
            /// <summary>
            /// Service rows are children of category through category_id and parents of task
            /// through id.
            /// </summary>
            public serviceDataTable() {
                this.TableName = "service";
                this.Columns.Add("id", typeof(string));
                // category_id is the child column of category_service. Its value alone decides
                // which category a service belongs to.
                this.Columns.Add("category_id", typeof(string));
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("partnumber", typeof(string));
                // The key makes service ids unique, so each task's service_Id resolves to at most
                // one service.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn category_idColumn { get { return this.Columns["category_id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn partnumberColumn { get { return this.Columns["partnumber"]; } }
            public int Count { get { return this.Rows.Count; } }
            public serviceRow this[int index] { get { return (serviceRow)this.Rows[index]; } }
            public serviceRow NewserviceRow() { return (serviceRow)this.NewRow(); }
            public void AddserviceRow(serviceRow row) { this.Rows.Add(row); }
            public void RemoveserviceRow(serviceRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no service has this id.
            /// </summary>
            public serviceRow FindByid(string id) { return (serviceRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new serviceDataTable(); }
            /// <summary>
            /// Makes every service row a serviceRow, which keeps the typed casts in this table
            /// valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new serviceRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(serviceRow); }
        }

        public partial class serviceRow : global::System.Data.DataRow {
            private serviceDataTable tableservice;
            /// <summary>
            /// The typed table is cached once for the accessors below.
            /// </summary>
            internal serviceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tableservice = (serviceDataTable)this.Table; }
            public string id { get { return (string)this[this.tableservice.idColumn]; } set { this[this.tableservice.idColumn] = value; } }
            /// <summary>
            /// DBNull here means the service has no parent. The getter throws for it, while
            /// categoryRow returns null.
            /// </summary>
            public string category_id { get { try { return (string)this[this.tableservice.category_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category_id' in table 'service' is DBNull.", e); } } set { this[this.tableservice.category_idColumn] = value; } }
            public bool Iscategory_idNull() { return this.IsNull(this.tableservice.category_idColumn); }
            public void Setcategory_idNull() { this[this.tableservice.category_idColumn] = global::System.Convert.DBNull; }
            public string name { get { try { return (string)this[this.tableservice.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'service' is DBNull.", e); } } set { this[this.tableservice.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tableservice.nameColumn); }
            public void SetnameNull() { this[this.tableservice.nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// partnumber is a plain string with no format applied here. Reading it while it is
            /// unset throws a StrongTypingException.
            /// </summary>
            public string partnumber { get { try { return (string)this[this.tableservice.partnumberColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'partnumber' in table 'service' is DBNull.", e); } } set { this[this.tableservice.partnumberColumn] = value; } }
            public bool IspartnumberNull() { return this.IsNull(this.tableservice.partnumberColumn); }
            public void SetpartnumberNull() { this[this.tableservice.partnumberColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The getter returns the category whose id equals category_id, or null when
            /// category_id is DBNull or matches no row. The setter copies the given category's id
            /// into category_id, and passing null sets category_id to DBNull.
            /// </summary>
            public categoryRow categoryRow { get { return (categoryRow)this.GetParentRow(this.Table.ParentRelations["category_service"]); } set { this.SetParentRow(value, this.Table.ParentRelations["category_service"]); } }
            /// <summary>
            /// Returns the tasks whose service_Id equals this id. The array is empty when none
            /// match, never null.
            /// </summary>
            public taskRow[] GettaskRows() { return (taskRow[])this.GetChildRows(this.Table.ChildRelations["service_task"]); }
        }

        public partial class taskDataTable : global::System.Data.TypedTableBase<taskRow> {
            /// <summary>
            /// Task rows are children of service through service_Id and parents of subtask through
            /// id.
            /// </summary>
            public taskDataTable() {
                this.TableName = "task";
                this.Columns.Add("id", typeof(string));
                // service_Id is the child column of service_task. Changing its value moves the
                // task to another service.
                this.Columns.Add("service_Id", typeof(string));
                this.Columns.Add("name", typeof(string));
                // desc_long here is independent of the desc_long column in subtask and in
                // task_junction. No expression or relation copies one to another.
                this.Columns.Add("desc_long", typeof(string));
                // The key keeps task ids unique, which service_task and task_subtask rely on to
                // resolve a single parent.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn service_IdColumn { get { return this.Columns["service_Id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn desc_longColumn { get { return this.Columns["desc_long"]; } }
            public int Count { get { return this.Rows.Count; } }
            public taskRow this[int index] { get { return (taskRow)this.Rows[index]; } }
            public taskRow NewtaskRow() { return (taskRow)this.NewRow(); }
            public void AddtaskRow(taskRow row) { this.Rows.Add(row); }
            public void RemovetaskRow(taskRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null for an id that no task has.
            /// </summary>
            public taskRow FindByid(string id) { return (taskRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new taskDataTable(); }
            /// <summary>
            /// Every row created by this table is a taskRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new taskRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(taskRow); }
        }

        public partial class taskRow : global::System.Data.DataRow {
            private taskDataTable tabletask;
            /// <summary>
            /// Casts this.Table once so the accessors can use the typed column properties.
            /// </summary>
            internal taskRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletask = (taskDataTable)this.Table; }
            public string id { get { return (string)this[this.tabletask.idColumn]; } set { this[this.tabletask.idColumn] = value; } }
            /// <summary>
            /// An unset service_Id is DBNull and raises a StrongTypingException. Isservice_IdNull
            /// is the way to test for a parentless task.
            /// </summary>
            public string service_Id { get { try { return (string)this[this.tabletask.service_IdColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'service_Id' in table 'task' is DBNull.", e); } } set { this[this.tabletask.service_IdColumn] = value; } }
            public bool Isservice_IdNull() { return this.IsNull(this.tabletask.service_IdColumn); }
            public void Setservice_IdNull() { this[this.tabletask.service_IdColumn] = global::System.Convert.DBNull; }
            public string name { get { try { return (string)this[this.tabletask.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'task' is DBNull.", e); } } set { this[this.tabletask.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tabletask.nameColumn); }
            public void SetnameNull() { this[this.tabletask.nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The long description is stored as given. Reading it while unset throws, so check
            /// Isdesc_longNull first.
            /// </summary>
            public string desc_long { get { try { return (string)this[this.tabletask.desc_longColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_long' in table 'task' is DBNull.", e); } } set { this[this.tabletask.desc_longColumn] = value; } }
            public bool Isdesc_longNull() { return this.IsNull(this.tabletask.desc_longColumn); }
            public void Setdesc_longNull() { this[this.tabletask.desc_longColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Follows service_task from the child side. It returns null when service_Id is DBNull
            /// or names no service. Assigning a service writes its id into service_Id, and
            /// assigning null clears it to DBNull.
            /// </summary>
            public serviceRow serviceRow { get { return (serviceRow)this.GetParentRow(this.Table.ParentRelations["service_task"]); } set { this.SetParentRow(value, this.Table.ParentRelations["service_task"]); } }
            /// <summary>
            /// Collects the subtasks whose task_Id equals this task's id, as a typed array that is
            /// empty when none match.
            /// </summary>
            public subtaskRow[] GetsubtaskRows() { return (subtaskRow[])this.GetChildRows(this.Table.ChildRelations["task_subtask"]); }
        }

        public partial class subtaskDataTable : global::System.Data.TypedTableBase<subtaskRow> {
            /// <summary>
            /// The subtask table carries 24 columns. Only id and task_Id take part in relations;
            /// the rest are plain values this schema stores but never computes.
            /// </summary>
            public subtaskDataTable() {
                this.TableName = "subtask";
                this.Columns.Add("id", typeof(string));
                // task_Id, with a capital I, is the child column of task_subtask.
                this.Columns.Add("task_Id", typeof(string));
                this.Columns.Add("name", typeof(string));
                this.Columns.Add("uom", typeof(string));
                // loe_constant_hours is a double column with no default, so an unset value is
                // DBNull, not 0.
                this.Columns.Add("loe_constant_hours", typeof(double));
                this.Columns.Add("loe_variables", typeof(string));
                this.Columns.Add("bu", typeof(string));
                // source is stored as an int. Its meaning is not defined by this schema, and unset
                // values are DBNull.
                this.Columns.Add("source", typeof(int));
                this.Columns.Add("index", typeof(int));
                // task_name is a plain column. No expression or relation keeps it equal to the
                // name of the parent task, so it can differ from task.name.
                this.Columns.Add("task_name", typeof(string));
                // multiplier is a double column and nothing here multiplies by it. Unset values
                // are DBNull, not 1 or 0.
                this.Columns.Add("multiplier", typeof(double));
                this.Columns.Add("group", typeof(string));
                this.Columns.Add("desc_short", typeof(string));
                this.Columns.Add("desc_long", typeof(string));
                this.Columns.Add("resource_type", typeof(string));
                this.Columns.Add("task_index", typeof(int));
                this.Columns.Add("ui_ref", typeof(string));
                // isZeroLevel is stored as text, not as a bool.
                this.Columns.Add("isZeroLevel", typeof(string));
                this.Columns.Add("practice", typeof(string));
                // task_id_copy is separate from task_Id. Only task_Id is bound to task_subtask, so
                // changing task_id_copy does not move the subtask.
                this.Columns.Add("task_id_copy", typeof(string));
                // category_index is an int column with no link to the category table.
                this.Columns.Add("category_index", typeof(int));
                this.Columns.Add("edit_flag", typeof(string));
                this.Columns.Add("dependencies", typeof(string));
                // total is a stored double. No Expression is set on it, so it is not derived from
                // loe_constant_hours, multiplier or any other column and changes only when
                // assigned.
                this.Columns.Add("total", typeof(double));
                // The key keeps subtask ids unique, so each deliverable's subtask_id resolves to
                // at most one subtask.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn task_IdColumn { get { return this.Columns["task_Id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn uomColumn { get { return this.Columns["uom"]; } }
            public global::System.Data.DataColumn loe_constant_hoursColumn { get { return this.Columns["loe_constant_hours"]; } }
            public global::System.Data.DataColumn loe_variablesColumn { get { return this.Columns["loe_variables"]; } }
            public global::System.Data.DataColumn buColumn { get { return this.Columns["bu"]; } }
            public global::System.Data.DataColumn sourceColumn { get { return this.Columns["source"]; } }
            /// <summary>
            /// The column is named "index" and is looked up by that name on each access.
            /// </summary>
            public global::System.Data.DataColumn indexColumn { get { return this.Columns["index"]; } }
            public global::System.Data.DataColumn task_nameColumn { get { return this.Columns["task_name"]; } }
            public global::System.Data.DataColumn multiplierColumn { get { return this.Columns["multiplier"]; } }
            public global::System.Data.DataColumn groupColumn { get { return this.Columns["group"]; } }
            public global::System.Data.DataColumn desc_shortColumn { get { return this.Columns["desc_short"]; } }
            public global::System.Data.DataColumn desc_longColumn { get { return this.Columns["desc_long"]; } }
            public global::System.Data.DataColumn resource_typeColumn { get { return this.Columns["resource_type"]; } }
            public global::System.Data.DataColumn task_indexColumn { get { return this.Columns["task_index"]; } }
            public global::System.Data.DataColumn ui_refColumn { get { return this.Columns["ui_ref"]; } }
            public global::System.Data.DataColumn isZeroLevelColumn { get { return this.Columns["isZeroLevel"]; } }
            public global::System.Data.DataColumn practiceColumn { get { return this.Columns["practice"]; } }
            public global::System.Data.DataColumn task_id_copyColumn { get { return this.Columns["task_id_copy"]; } }
            public global::System.Data.DataColumn category_indexColumn { get { return this.Columns["category_index"]; } }
            public global::System.Data.DataColumn edit_flagColumn { get { return this.Columns["edit_flag"]; } }
            public global::System.Data.DataColumn dependenciesColumn { get { return this.Columns["dependencies"]; } }
            public global::System.Data.DataColumn totalColumn { get { return this.Columns["total"]; } }
            public int Count { get { return this.Rows.Count; } }
            public subtaskRow this[int index] { get { return (subtaskRow)this.Rows[index]; } }
            public subtaskRow NewsubtaskRow() { return (subtaskRow)this.NewRow(); }
            public void AddsubtaskRow(subtaskRow row) { this.Rows.Add(row); }
            public void RemovesubtaskRow(subtaskRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when no subtask has this id.
            /// </summary>
            public subtaskRow FindByid(string id) { return (subtaskRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new subtaskDataTable(); }
            /// <summary>
            /// Every row this table creates is a subtaskRow, which keeps the typed casts valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new subtaskRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(subtaskRow); }
        }

        public partial class subtaskRow : global::System.Data.DataRow {
            private subtaskDataTable tablesubtask;
            /// <summary>
            /// The owning table is cached as subtaskDataTable for the accessors.
            /// </summary>
            internal subtaskRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablesubtask = (subtaskDataTable)this.Table; }
            public string id { get { return (string)this[this.tablesubtask.idColumn]; } set { this[this.tablesubtask.idColumn] = value; } }
            public string task_Id { get { try { return (string)this[this.tablesubtask.task_IdColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'task_Id' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.task_IdColumn] = value; } }
            public bool Istask_IdNull() { return this.IsNull(this.tablesubtask.task_IdColumn); }
            public void Settask_IdNull() { this[this.tablesubtask.task_IdColumn] = global::System.Convert.DBNull; }
            public string name { get { try { return (string)this[this.tablesubtask.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tablesubtask.nameColumn); }
            public void SetnameNull() { this[this.tablesubtask.nameColumn] = global::System.Convert.DBNull; }
            public string uom { get { try { return (string)this[this.tablesubtask.uomColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'uom' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.uomColumn] = value; } }
            public bool IsuomNull() { return this.IsNull(this.tablesubtask.uomColumn); }
            public void SetuomNull() { this[this.tablesubtask.uomColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Unboxing DBNull to double fails, and the catch turns that into a
            /// StrongTypingException. Test Isloe_constant_hoursNull before reading it.
            /// </summary>
            public double loe_constant_hours { get { try { return (double)this[this.tablesubtask.loe_constant_hoursColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'loe_constant_hours' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.loe_constant_hoursColumn] = value; } }
            public bool Isloe_constant_hoursNull() { return this.IsNull(this.tablesubtask.loe_constant_hoursColumn); }
            public void Setloe_constant_hoursNull() { this[this.tablesubtask.loe_constant_hoursColumn] = global::System.Convert.DBNull; }
            public string loe_variables { get { try { return (string)this[this.tablesubtask.loe_variablesColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'loe_variables' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.loe_variablesColumn] = value; } }
            public bool Isloe_variablesNull() { return this.IsNull(this.tablesubtask.loe_variablesColumn); }
            public void Setloe_variablesNull() { this[this.tablesubtask.loe_variablesColumn] = global::System.Convert.DBNull; }
            public string bu { get { try { return (string)this[this.tablesubtask.buColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'bu' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.buColumn] = value; } }
            public bool IsbuNull() { return this.IsNull(this.tablesubtask.buColumn); }
            public void SetbuNull() { this[this.tablesubtask.buColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// The cast unboxes the stored int. An unset source throws a StrongTypingException
            /// instead of reading as 0.
            /// </summary>
            public int source { get { try { return (int)this[this.tablesubtask.sourceColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'source' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.sourceColumn] = value; } }
            public bool IssourceNull() { return this.IsNull(this.tablesubtask.sourceColumn); }
            public void SetsourceNull() { this[this.tablesubtask.sourceColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// index reads like the other int accessors: it throws on DBNull, so check IsindexNull
            /// first.
            /// </summary>
            public int index { get { try { return (int)this[this.tablesubtask.indexColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'index' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.indexColumn] = value; } }
            public bool IsindexNull() { return this.IsNull(this.tablesubtask.indexColumn); }
            public void SetindexNull() { this[this.tablesubtask.indexColumn] = global::System.Convert.DBNull; }
            public string task_name { get { try { return (string)this[this.tablesubtask.task_nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'task_name' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.task_nameColumn] = value; } }
            public bool Istask_nameNull() { return this.IsNull(this.tablesubtask.task_nameColumn); }
            public void Settask_nameNull() { this[this.tablesubtask.task_nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// multiplier throws a StrongTypingException when unset. Code that multiplies by it
            /// needs IsmultiplierNull to choose a fallback.
            /// </summary>
            public double multiplier { get { try { return (double)this[this.tablesubtask.multiplierColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'multiplier' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.multiplierColumn] = value; } }
            public bool IsmultiplierNull() { return this.IsNull(this.tablesubtask.multiplierColumn); }
            public void SetmultiplierNull() { this[this.tablesubtask.multiplierColumn] = global::System.Convert.DBNull; }
            public string group { get { try { return (string)this[this.tablesubtask.groupColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'group' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.groupColumn] = value; } }
            public bool IsgroupNull() { return this.IsNull(this.tablesubtask.groupColumn); }
            public void SetgroupNull() { this[this.tablesubtask.groupColumn] = global::System.Convert.DBNull; }
            public string desc_short { get { try { return (string)this[this.tablesubtask.desc_shortColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_short' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.desc_shortColumn] = value; } }
            public bool Isdesc_shortNull() { return this.IsNull(this.tablesubtask.desc_shortColumn); }
            public void Setdesc_shortNull() { this[this.tablesubtask.desc_shortColumn] = global::System.Convert.DBNull; }
            public string desc_long { get { try { return (string)this[this.tablesubtask.desc_longColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_long' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.desc_longColumn] = value; } }
            public bool Isdesc_longNull() { return this.IsNull(this.tablesubtask.desc_longColumn); }
            public void Setdesc_longNull() { this[this.tablesubtask.desc_longColumn] = global::System.Convert.DBNull; }
            public string resource_type { get { try { return (string)this[this.tablesubtask.resource_typeColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'resource_type' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.resource_typeColumn] = value; } }
            public bool Isresource_typeNull() { return this.IsNull(this.tablesubtask.resource_typeColumn); }
            public void Setresource_typeNull() { this[this.tablesubtask.resource_typeColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// task_index is an int stored on the subtask. It is not read from the parent task.
            /// </summary>
            public int task_index { get { try { return (int)this[this.tablesubtask.task_indexColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'task_index' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.task_indexColumn] = value; } }
            public bool Istask_indexNull() { return this.IsNull(this.tablesubtask.task_indexColumn); }
            public void Settask_indexNull() { this[this.tablesubtask.task_indexColumn] = global::System.Convert.DBNull; }
            public string ui_ref { get { try { return (string)this[this.tablesubtask.ui_refColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'ui_ref' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.ui_refColumn] = value; } }
            public bool Isui_refNull() { return this.IsNull(this.tablesubtask.ui_refColumn); }
            public void Setui_refNull() { this[this.tablesubtask.ui_refColumn] = global::System.Convert.DBNull; }
            public string isZeroLevel { get { try { return (string)this[this.tablesubtask.isZeroLevelColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'isZeroLevel' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.isZeroLevelColumn] = value; } }
            public bool IsisZeroLevelNull() { return this.IsNull(this.tablesubtask.isZeroLevelColumn); }
            public void SetisZeroLevelNull() { this[this.tablesubtask.isZeroLevelColumn] = global::System.Convert.DBNull; }
            public string practice { get { try { return (string)this[this.tablesubtask.practiceColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'practice' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.practiceColumn] = value; } }
            public bool IspracticeNull() { return this.IsNull(this.tablesubtask.practiceColumn); }
            public void SetpracticeNull() { this[this.tablesubtask.practiceColumn] = global::System.Convert.DBNull; }
            public string task_id_copy { get { try { return (string)this[this.tablesubtask.task_id_copyColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'task_id_copy' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.task_id_copyColumn] = value; } }
            public bool Istask_id_copyNull() { return this.IsNull(this.tablesubtask.task_id_copyColumn); }
            public void Settask_id_copyNull() { this[this.tablesubtask.task_id_copyColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// category_index throws when unset, like the other int columns.
            /// </summary>
            public int category_index { get { try { return (int)this[this.tablesubtask.category_indexColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category_index' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.category_indexColumn] = value; } }
            public bool Iscategory_indexNull() { return this.IsNull(this.tablesubtask.category_indexColumn); }
            public void Setcategory_indexNull() { this[this.tablesubtask.category_indexColumn] = global::System.Convert.DBNull; }
            public string edit_flag { get { try { return (string)this[this.tablesubtask.edit_flagColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'edit_flag' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.edit_flagColumn] = value; } }
            public bool Isedit_flagNull() { return this.IsNull(this.tablesubtask.edit_flagColumn); }
            public void Setedit_flagNull() { this[this.tablesubtask.edit_flagColumn] = global::System.Convert.DBNull; }
            public string dependencies { get { try { return (string)this[this.tablesubtask.dependenciesColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dependencies' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.dependenciesColumn] = value; } }
            public bool IsdependenciesNull() { return this.IsNull(this.tablesubtask.dependenciesColumn); }
            public void SetdependenciesNull() { this[this.tablesubtask.dependenciesColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Returns whatever value was last assigned. An unset total throws rather than reading
            /// as 0.
            /// </summary>
            public double total { get { try { return (double)this[this.tablesubtask.totalColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'total' in table 'subtask' is DBNull.", e); } } set { this[this.tablesubtask.totalColumn] = value; } }
            public bool IstotalNull() { return this.IsNull(this.tablesubtask.totalColumn); }
            public void SettotalNull() { this[this.tablesubtask.totalColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Resolves the parent task through task_subtask. It returns null when task_Id is
            /// DBNull or matches no task. Setting it writes the task's id into task_Id, and setting
            /// null clears task_Id to DBNull.
            /// </summary>
            public taskRow taskRow { get { return (taskRow)this.GetParentRow(this.Table.ParentRelations["task_subtask"]); } set { this.SetParentRow(value, this.Table.ParentRelations["task_subtask"]); } }
            /// <summary>
            /// Returns the deliverables whose subtask_id equals this id, or an empty array when
            /// there are none. The relation is not nested, so this match on values is the only
            /// link.
            /// </summary>
            public deliverableRow[] GetdeliverableRows() { return (deliverableRow[])this.GetChildRows(this.Table.ChildRelations["subtask_deliverable"]); }
        }

        public partial class deliverableDataTable : global::System.Data.TypedTableBase<deliverableRow> {
            /// <summary>
            /// Deliverables belong to a subtask through subtask_id. They are not nested under
            /// subtasks in the XML.
            /// </summary>
            public deliverableDataTable() {
                this.TableName = "deliverable";
                this.Columns.Add("id", typeof(string));
                this.Columns.Add("name", typeof(string));
                // subtask_id is the child column of subtask_deliverable. Without constraints, it
                // may name a subtask that does not exist.
                this.Columns.Add("subtask_id", typeof(string));
                this.Columns.Add("desc", typeof(string));
                this.Columns.Add("source", typeof(int));
                this.Columns.Add("index", typeof(int));
                this.Columns.Add("ui_ref", typeof(string));
                // category is free text here. No relation links it to the category table of this
                // data set.
                this.Columns.Add("category", typeof(string));
                // category_index is an int that this schema does not tie to any other table.
                this.Columns.Add("category_index", typeof(int));
                // The key makes deliverable ids unique and non-null.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn nameColumn { get { return this.Columns["name"]; } }
            public global::System.Data.DataColumn subtask_idColumn { get { return this.Columns["subtask_id"]; } }
            public global::System.Data.DataColumn descColumn { get { return this.Columns["desc"]; } }
            public global::System.Data.DataColumn sourceColumn { get { return this.Columns["source"]; } }
            public global::System.Data.DataColumn indexColumn { get { return this.Columns["index"]; } }
            public global::System.Data.DataColumn ui_refColumn { get { return this.Columns["ui_ref"]; } }
            public global::System.Data.DataColumn categoryColumn { get { return this.Columns["category"]; } }
            public global::System.Data.DataColumn category_indexColumn { get { return this.Columns["category_index"]; } }
            public int Count { get { return this.Rows.Count; } }
            public deliverableRow this[int index] { get { return (deliverableRow)this.Rows[index]; } }
            public deliverableRow NewdeliverableRow() { return (deliverableRow)this.NewRow(); }
            public void AdddeliverableRow(deliverableRow row) { this.Rows.Add(row); }
            public void RemovedeliverableRow(deliverableRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Returns null when the id is not found.
            /// </summary>
            public deliverableRow FindByid(string id) { return (deliverableRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new deliverableDataTable(); }
            /// <summary>
            /// Rows created by this table are deliverableRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new deliverableRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(deliverableRow); }
        }

        public partial class deliverableRow : global::System.Data.DataRow {
            private deliverableDataTable tabledeliverable;
            /// <summary>
            /// The typed table is cached for the accessors.
            /// </summary>
            internal deliverableRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabledeliverable = (deliverableDataTable)this.Table; }
            public string id { get { return (string)this[this.tabledeliverable.idColumn]; } set { this[this.tabledeliverable.idColumn] = value; } }
            public string name { get { try { return (string)this[this.tabledeliverable.nameColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'name' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.nameColumn] = value; } }
            public bool IsnameNull() { return this.IsNull(this.tabledeliverable.nameColumn); }
            public void SetnameNull() { this[this.tabledeliverable.nameColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// DBNull here means the deliverable is attached to no subtask. The getter throws for
            /// it, while subtaskRow returns null.
            /// </summary>
            public string subtask_id { get { try { return (string)this[this.tabledeliverable.subtask_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'subtask_id' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.subtask_idColumn] = value; } }
            public bool Issubtask_idNull() { return this.IsNull(this.tabledeliverable.subtask_idColumn); }
            public void Setsubtask_idNull() { this[this.tabledeliverable.subtask_idColumn] = global::System.Convert.DBNull; }
            public string desc { get { try { return (string)this[this.tabledeliverable.descColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.descColumn] = value; } }
            public bool IsdescNull() { return this.IsNull(this.tabledeliverable.descColumn); }
            public void SetdescNull() { this[this.tabledeliverable.descColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// An unset source throws a StrongTypingException instead of reading as 0.
            /// </summary>
            public int source { get { try { return (int)this[this.tabledeliverable.sourceColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'source' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.sourceColumn] = value; } }
            public bool IssourceNull() { return this.IsNull(this.tabledeliverable.sourceColumn); }
            public void SetsourceNull() { this[this.tabledeliverable.sourceColumn] = global::System.Convert.DBNull; }
            public int index { get { try { return (int)this[this.tabledeliverable.indexColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'index' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.indexColumn] = value; } }
            public bool IsindexNull() { return this.IsNull(this.tabledeliverable.indexColumn); }
            public void SetindexNull() { this[this.tabledeliverable.indexColumn] = global::System.Convert.DBNull; }
            public string ui_ref { get { try { return (string)this[this.tabledeliverable.ui_refColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'ui_ref' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.ui_refColumn] = value; } }
            public bool Isui_refNull() { return this.IsNull(this.tabledeliverable.ui_refColumn); }
            public void Setui_refNull() { this[this.tabledeliverable.ui_refColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Plain stored text. Reading it while unset throws, so use IscategoryNull first.
            /// </summary>
            public string category { get { try { return (string)this[this.tabledeliverable.categoryColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.categoryColumn] = value; } }
            public bool IscategoryNull() { return this.IsNull(this.tabledeliverable.categoryColumn); }
            public void SetcategoryNull() { this[this.tabledeliverable.categoryColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Unboxes the stored int, and throws a StrongTypingException on DBNull.
            /// </summary>
            public int category_index { get { try { return (int)this[this.tabledeliverable.category_indexColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'category_index' in table 'deliverable' is DBNull.", e); } } set { this[this.tabledeliverable.category_indexColumn] = value; } }
            public bool Iscategory_indexNull() { return this.IsNull(this.tabledeliverable.category_indexColumn); }
            public void Setcategory_indexNull() { this[this.tabledeliverable.category_indexColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Resolves the owning subtask by matching subtask_id against subtask.id. It returns
            /// null when there is no match. Setting null clears subtask_id to DBNull.
            /// </summary>
            public subtaskRow subtaskRow { get { return (subtaskRow)this.GetParentRow(this.Table.ParentRelations["subtask_deliverable"]); } set { this.SetParentRow(value, this.Table.ParentRelations["subtask_deliverable"]); } }
        }

        public partial class subtask_junctionDataTable : global::System.Data.TypedTableBase<subtask_junctionRow> {
            /// <summary>
            /// Each row carries a country_id and two descriptions for one subtask_id. No relation
            /// is defined here.
            /// </summary>
            public subtask_junctionDataTable() {
                this.TableName = "subtask_junction";
                this.Columns.Add("id", typeof(string));
                // subtask_id is a plain string. Nothing checks it against subtask.id, and deleting
                // a subtask leaves these rows in place.
                this.Columns.Add("subtask_id", typeof(string));
                // country_id is free text, and each row holds one value.
                this.Columns.Add("country_id", typeof(string));
                this.Columns.Add("desc_short", typeof(string));
                this.Columns.Add("desc_long", typeof(string));
                // Only id is unique. Several rows may share the same subtask_id and country_id
                // pair, because no constraint covers that pair.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn subtask_idColumn { get { return this.Columns["subtask_id"]; } }
            public global::System.Data.DataColumn country_idColumn { get { return this.Columns["country_id"]; } }
            public global::System.Data.DataColumn desc_shortColumn { get { return this.Columns["desc_short"]; } }
            public global::System.Data.DataColumn desc_longColumn { get { return this.Columns["desc_long"]; } }
            public int Count { get { return this.Rows.Count; } }
            public subtask_junctionRow this[int index] { get { return (subtask_junctionRow)this.Rows[index]; } }
            public subtask_junctionRow Newsubtask_junctionRow() { return (subtask_junctionRow)this.NewRow(); }
            public void Addsubtask_junctionRow(subtask_junctionRow row) { this.Rows.Add(row); }
            public void Removesubtask_junctionRow(subtask_junctionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches by the junction row's own id, not by subtask_id. Returns null when the id
            /// is absent.
            /// </summary>
            public subtask_junctionRow FindByid(string id) { return (subtask_junctionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new subtask_junctionDataTable(); }
            /// <summary>
            /// Rows built by this table are subtask_junctionRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new subtask_junctionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(subtask_junctionRow); }
        }

        public partial class subtask_junctionRow : global::System.Data.DataRow {
            private subtask_junctionDataTable tablesubtask_junction;
            /// <summary>
            /// Caches the typed table for the accessors.
            /// </summary>
            internal subtask_junctionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablesubtask_junction = (subtask_junctionDataTable)this.Table; }
            public string id { get { return (string)this[this.tablesubtask_junction.idColumn]; } set { this[this.tablesubtask_junction.idColumn] = value; } }
            /// <summary>
            /// Throws a StrongTypingException when unset. Because no relation covers this column,
            /// matching it to a subtask has to be done by comparing strings.
            /// </summary>
            public string subtask_id { get { try { return (string)this[this.tablesubtask_junction.subtask_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'subtask_id' in table 'subtask_junction' is DBNull.", e); } } set { this[this.tablesubtask_junction.subtask_idColumn] = value; } }
            public bool Issubtask_idNull() { return this.IsNull(this.tablesubtask_junction.subtask_idColumn); }
            public void Setsubtask_idNull() { this[this.tablesubtask_junction.subtask_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Reading an unset country_id throws, so check Iscountry_idNull first.
            /// </summary>
            public string country_id { get { try { return (string)this[this.tablesubtask_junction.country_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country_id' in table 'subtask_junction' is DBNull.", e); } } set { this[this.tablesubtask_junction.country_idColumn] = value; } }
            public bool Iscountry_idNull() { return this.IsNull(this.tablesubtask_junction.country_idColumn); }
            public void Setcountry_idNull() { this[this.tablesubtask_junction.country_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Stored as given. Nothing copies it into subtask.desc_short or reads it from there.
            /// </summary>
            public string desc_short { get { try { return (string)this[this.tablesubtask_junction.desc_shortColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_short' in table 'subtask_junction' is DBNull.", e); } } set { this[this.tablesubtask_junction.desc_shortColumn] = value; } }
            public bool Isdesc_shortNull() { return this.IsNull(this.tablesubtask_junction.desc_shortColumn); }
            public void Setdesc_shortNull() { this[this.tablesubtask_junction.desc_shortColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Stored as given. An unset value makes the getter throw.
            /// </summary>
            public string desc_long { get { try { return (string)this[this.tablesubtask_junction.desc_longColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_long' in table 'subtask_junction' is DBNull.", e); } } set { this[this.tablesubtask_junction.desc_longColumn] = value; } }
            public bool Isdesc_longNull() { return this.IsNull(this.tablesubtask_junction.desc_longColumn); }
            public void Setdesc_longNull() { this[this.tablesubtask_junction.desc_longColumn] = global::System.Convert.DBNull; }
        }

        public partial class deliverable_junctionDataTable : global::System.Data.TypedTableBase<deliverable_junctionRow> {
            /// <summary>
            /// Holds per-country descriptions keyed to deliverables only by the deliverable_id
            /// value.
            /// </summary>
            public deliverable_junctionDataTable() {
                this.TableName = "deliverable_junction";
                this.Columns.Add("id", typeof(string));
                // deliverable_id is not bound by any relation or constraint. It may name a
                // deliverable that does not exist.
                this.Columns.Add("deliverable_id", typeof(string));
                this.Columns.Add("country_id", typeof(string));
                this.Columns.Add("desc", typeof(string));
                // The key makes only id unique. Duplicate deliverable_id and country_id pairs are
                // accepted.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn deliverable_idColumn { get { return this.Columns["deliverable_id"]; } }
            public global::System.Data.DataColumn country_idColumn { get { return this.Columns["country_id"]; } }
            public global::System.Data.DataColumn descColumn { get { return this.Columns["desc"]; } }
            public int Count { get { return this.Rows.Count; } }
            public deliverable_junctionRow this[int index] { get { return (deliverable_junctionRow)this.Rows[index]; } }
            public deliverable_junctionRow Newdeliverable_junctionRow() { return (deliverable_junctionRow)this.NewRow(); }
            public void Adddeliverable_junctionRow(deliverable_junctionRow row) { this.Rows.Add(row); }
            public void Removedeliverable_junctionRow(deliverable_junctionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Finds a row by its own id. It returns null when none matches and does not search
            /// deliverable_id.
            /// </summary>
            public deliverable_junctionRow FindByid(string id) { return (deliverable_junctionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new deliverable_junctionDataTable(); }
            /// <summary>
            /// Ensures every row created here is a deliverable_junctionRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new deliverable_junctionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(deliverable_junctionRow); }
        }

        public partial class deliverable_junctionRow : global::System.Data.DataRow {
            private deliverable_junctionDataTable tabledeliverable_junction;
            /// <summary>
            /// The typed table is cached for the accessors.
            /// </summary>
            internal deliverable_junctionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabledeliverable_junction = (deliverable_junctionDataTable)this.Table; }
            public string id { get { return (string)this[this.tabledeliverable_junction.idColumn]; } set { this[this.tabledeliverable_junction.idColumn] = value; } }
            /// <summary>
            /// Throws a StrongTypingException when unset. Linking the row to a deliverable means
            /// comparing this value with deliverable.id.
            /// </summary>
            public string deliverable_id { get { try { return (string)this[this.tabledeliverable_junction.deliverable_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'deliverable_id' in table 'deliverable_junction' is DBNull.", e); } } set { this[this.tabledeliverable_junction.deliverable_idColumn] = value; } }
            public bool Isdeliverable_idNull() { return this.IsNull(this.tabledeliverable_junction.deliverable_idColumn); }
            public void Setdeliverable_idNull() { this[this.tabledeliverable_junction.deliverable_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Reading country_id while it is unset throws, so check Iscountry_idNull first.
            /// </summary>
            public string country_id { get { try { return (string)this[this.tabledeliverable_junction.country_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country_id' in table 'deliverable_junction' is DBNull.", e); } } set { this[this.tabledeliverable_junction.country_idColumn] = value; } }
            public bool Iscountry_idNull() { return this.IsNull(this.tabledeliverable_junction.country_idColumn); }
            public void Setcountry_idNull() { this[this.tabledeliverable_junction.country_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// An unset desc makes this getter throw.
            /// </summary>
            public string desc { get { try { return (string)this[this.tabledeliverable_junction.descColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc' in table 'deliverable_junction' is DBNull.", e); } } set { this[this.tabledeliverable_junction.descColumn] = value; } }
            public bool IsdescNull() { return this.IsNull(this.tabledeliverable_junction.descColumn); }
            public void SetdescNull() { this[this.tabledeliverable_junction.descColumn] = global::System.Convert.DBNull; }
        }

        public partial class task_junctionDataTable : global::System.Data.TypedTableBase<task_junctionRow> {
            /// <summary>
            /// Holds per-country long descriptions for tasks, matched only by the task_id value.
            /// </summary>
            public task_junctionDataTable() {
                this.TableName = "task_junction";
                this.Columns.Add("id", typeof(string));
                // task_id is spelled with a lower-case i, unlike subtask.task_Id. No relation uses
                // it, so nothing checks it against task.id.
                this.Columns.Add("task_id", typeof(string));
                this.Columns.Add("country_id", typeof(string));
                this.Columns.Add("desc_long", typeof(string));
                // Only id is unique here. Several rows may name the same task and country.
                this.PrimaryKey = new global::System.Data.DataColumn[] { this.idColumn };
            }
            public global::System.Data.DataColumn idColumn { get { return this.Columns["id"]; } }
            public global::System.Data.DataColumn task_idColumn { get { return this.Columns["task_id"]; } }
            public global::System.Data.DataColumn country_idColumn { get { return this.Columns["country_id"]; } }
            public global::System.Data.DataColumn desc_longColumn { get { return this.Columns["desc_long"]; } }
            public int Count { get { return this.Rows.Count; } }
            public task_junctionRow this[int index] { get { return (task_junctionRow)this.Rows[index]; } }
            public task_junctionRow Newtask_junctionRow() { return (task_junctionRow)this.NewRow(); }
            public void Addtask_junctionRow(task_junctionRow row) { this.Rows.Add(row); }
            public void Removetask_junctionRow(task_junctionRow row) { this.Rows.Remove(row); }
            /// <summary>
            /// Searches the row's own id. It returns null when the id is absent and never searches
            /// task_id.
            /// </summary>
            public task_junctionRow FindByid(string id) { return (task_junctionRow)this.Rows.Find(new object[] { id }); }
            protected override global::System.Data.DataTable CreateInstance() { return new task_junctionDataTable(); }
            /// <summary>
            /// Every row built by this table is a task_junctionRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new task_junctionRow(builder); }
            protected override global::System.Type GetRowType() { return typeof(task_junctionRow); }
        }

        public partial class task_junctionRow : global::System.Data.DataRow {
            private task_junctionDataTable tabletask_junction;
            /// <summary>
            /// Casts the owning table once for the accessors.
            /// </summary>
            internal task_junctionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletask_junction = (task_junctionDataTable)this.Table; }
            public string id { get { return (string)this[this.tabletask_junction.idColumn]; } set { this[this.tabletask_junction.idColumn] = value; } }
            /// <summary>
            /// An unset task_id throws a StrongTypingException. Deleting the task leaves this value
            /// unchanged.
            /// </summary>
            public string task_id { get { try { return (string)this[this.tabletask_junction.task_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'task_id' in table 'task_junction' is DBNull.", e); } } set { this[this.tabletask_junction.task_idColumn] = value; } }
            public bool Istask_idNull() { return this.IsNull(this.tabletask_junction.task_idColumn); }
            public void Settask_idNull() { this[this.tabletask_junction.task_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// country_id throws when unset, so test Iscountry_idNull first.
            /// </summary>
            public string country_id { get { try { return (string)this[this.tabletask_junction.country_idColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'country_id' in table 'task_junction' is DBNull.", e); } } set { this[this.tabletask_junction.country_idColumn] = value; } }
            public bool Iscountry_idNull() { return this.IsNull(this.tabletask_junction.country_idColumn); }
            public void Setcountry_idNull() { this[this.tabletask_junction.country_idColumn] = global::System.Convert.DBNull; }
            /// <summary>
            /// Stored independently of task.desc_long. Nothing here copies one into the other.
            /// </summary>
            public string desc_long { get { try { return (string)this[this.tabletask_junction.desc_longColumn]; } catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'desc_long' in table 'task_junction' is DBNull.", e); } } set { this[this.tabletask_junction.desc_longColumn] = value; } }
            public bool Isdesc_longNull() { return this.IsNull(this.tabletask_junction.desc_longColumn); }
            public void Setdesc_longNull() { this[this.tabletask_junction.desc_longColumn] = global::System.Convert.DBNull; }
        }
    }
}
