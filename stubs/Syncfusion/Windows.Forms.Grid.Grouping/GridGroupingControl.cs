// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): GridGroupingControl on a DataGridView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>
    /// Shows the rows of a DataTable (DataSource, or DataSource's table DataMember) grouped by the
    /// first grouped column: a caption row for the table, then per group a caption row followed by
    /// its records (as they stand in the table's default view). Groups are ordered by the average of
    /// a group summary when the grouped column asks for it, else by their values. A click on a group
    /// caption folds the group. The shown rows follow the data; they are rebuilt when the data
    /// changes, and the records' selection is kept by data row.
    /// </summary>
    public class GridGroupingControl : Control, ISupportInitialize, IRecordOwner
    {
        private readonly DataGridView view = new GridView();
        private readonly List<Element> elements = new List<Element>();
        private readonly HashSet<DataRow> selected = new HashSet<DataRow>();
        private readonly Dictionary<string, bool> expanded = new Dictionary<string, bool>();
        private object dataSource;
        private string dataMember;
        private DataView list;
        private bool dirty = true, updating;
        private DataRow currentRow;

        public GridGroupingControl()
        {
            view.Dock = DockStyle.Fill;
            view.AllowUserToAddRows = false;
            view.AllowUserToDeleteRows = false;
            view.AllowUserToResizeRows = false;
            // The whole view is read only, and the ReadOnly setting of each column descriptor is
            // never read. Syncfusion's grid lets record cells be edited by default.
            view.ReadOnly = true;
            view.RowHeadersWidth = 20;
            view.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            view.BackgroundColor = SystemColors.Window;
            Controls.Add(view);
            Table = new GridTable(this);
            TableControl = new GridTableControl(this);
            view.SelectionChanged += View_SelectionChanged;
            view.CellClick += View_CellClick;
            view.DragEnter += (s, e) => OnDragEnter(e);
            view.DragOver += (s, e) => OnDragOver(e);
            view.DragDrop += (s, e) => OnDragDrop(e);
            view.KeyPress += (s, e) => OnKeyPress(e);
        }

        internal DataGridView View => view;

        public event GridTableControlCellClickEventHandler TableControlCellClick;
        public event SelectedRecordsChangedEventHandler SelectedRecordsChanged;

        public object DataSource { get => dataSource; set { dataSource = value; Bind(); } }

        public string DataMember { get => dataMember; set { dataMember = value; Bind(); } }

        public GridTableDescriptor TableDescriptor { get; } = new GridTableDescriptor();
        public GridTable Table { get; }
        public GridTableControl TableControl { get; }
        public GridTableModel TableModel { get; } = new GridTableModel();
        public GridTableOptions TableOptions { get; } = new GridTableOptions();
        public GridGroupOptions TopLevelGroupOptions { get; } = new GridGroupOptions();
        public GridGroupOptions ChildGroupOptions { get; } = new GridGroupOptions();
        public GridAppearance Appearance { get; } = new GridAppearance();
        public string VersionInfo { get; set; }

        public override bool AllowDrop { get => base.AllowDrop; set { base.AllowDrop = value; view.AllowDrop = value; } }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            foreach (GridColumnDescriptor column in TableDescriptor.Columns)
            {
                column.Changed += (s, e) => MarkDirty();
            }
            Bind();
        }

        private void Bind()
        {
            if (list != null) list.ListChanged -= List_ListChanged;
            DataTable table = dataSource as DataTable;
            if (dataSource is DataSet dataSet && !string.IsNullOrEmpty(dataMember) && dataSet.Tables.Contains(dataMember)) table = dataSet.Tables[dataMember];
            list = dataSource as DataView ?? table?.DefaultView;
            if (list != null) list.ListChanged += List_ListChanged;
            selected.Clear();
            currentRow = null;
            MarkDirty();
        }

        private void List_ListChanged(object sender, ListChangedEventArgs e)
        {
            dirty = true;
            if (IsHandleCreated) BeginInvoke(new Action(EnsureUpToDate));
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            EnsureUpToDate();
            base.OnPaint(e);
        }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            EnsureUpToDate();
        }

        private void MarkDirty()
        {
            dirty = true;
            if (IsHandleCreated) BeginInvoke(new Action(EnsureUpToDate));
        }

        private void EnsureUpToDate()
        {
            if (dirty && !updating) Rebuild();
        }

        /// <summary>
        /// Only the first grouped column is used, so records get at most one group level below the
        /// table caption. Syncfusion's grid nests one group level for each grouped column.
        /// </summary>
        private string GroupColumn => TableDescriptor.GroupedColumns.Count > 0 && list != null && list.Table.Columns.Contains(TableDescriptor.GroupedColumns[0].Name) ? TableDescriptor.GroupedColumns[0].Name : null;

        private GridGroupOptions GroupOptions => TableDescriptor.ChildGroupOptions.CaptionText != null ? TableDescriptor.ChildGroupOptions : ChildGroupOptions;

        /// <summary>Builds the display elements from the data and shows them.</summary>
        private void Rebuild()
        {
            updating = true;
            dirty = false;
            elements.Clear();
            List<DataRow> rows = list == null ? new List<DataRow>() : list.Cast<DataRowView>().Select(v => v.Row).ToList();
            elements.Add(new Element(DisplayElementKind.Caption, new GridGroup(null, rows.Count, TopLevelGroupOptions), 0));
            string groupColumn = GroupColumn;
            if (groupColumn == null)
            {
                elements.AddRange(rows.Select(r => new Record(this, r, elements[0].ParentGroup, 0)));
            }
            else
            {
                // Rows are grouped by their value turned into a string. Groups with no summary
                // order are then sorted as text, so "10" comes before "9". Syncfusion's grid
                // groups and sorts by the values themselves.
                foreach (IGrouping<string, DataRow> group in OrderGroups(rows.GroupBy(r => Convert.ToString(r[groupColumn]))))
                {
                    GridGroup gridGroup = new GridGroup(group.Key, group.Count(), GroupOptions);
                    elements.Add(new Element(DisplayElementKind.Caption, gridGroup, 1));
                    if (!expanded.ContainsKey(group.Key)) expanded[group.Key] = GroupOptions.IsExpandedInitialValue;
                    if (expanded[group.Key]) elements.AddRange(group.Select(r => new Record(this, r, gridGroup, 1)));
                }
            }
            selected.RemoveWhere(r => r.RowState == DataRowState.Deleted || r.RowState == DataRowState.Detached || !rows.Contains(r));
            ShowElements();
            updating = false;
        }

        /// <summary>By the average of the group summary the grouped column sorts by, else by value.</summary>
        private IEnumerable<IGrouping<string, DataRow>> OrderGroups(IEnumerable<IGrouping<string, DataRow>> groups)
        {
            SortColumnDescriptor sort = TableDescriptor.GroupedColumns[0];
            GridSummaryColumnDescriptor summary = TableDescriptor.SummaryRows.SelectMany(r => r.SummaryColumns).FirstOrDefault(c => c.GetSummaryDescriptorName() == sort.GroupSortSummaryName);
            if (summary != null && sort.GroupSortSummaryProperty == "Average" && list.Table.Columns.Contains(summary.DataMember))
            {
                return groups.OrderBy(g => g.Average(r => r[summary.DataMember] is DBNull ? 0 : Convert.ToDouble(r[summary.DataMember], CultureInfo.InvariantCulture)));
            }
            return groups.OrderBy(g => g.Key, StringComparer.CurrentCulture);
        }

        private List<string> ShownColumns()
        {
            if (TableDescriptor.Columns.Count > 0) return TableDescriptor.Columns.Select(c => c.MappingName).ToList();
            return list == null ? new List<string>() : list.Table.Columns.Cast<DataColumn>().Where(c => c.ColumnMapping != MappingType.Hidden).Select(c => c.ColumnName).ToList();
        }

        private void ShowElements()
        {
            view.Rows.Clear();
            view.Columns.Clear();
            List<string> columns = ShownColumns();
            foreach (string name in columns)
            {
                GridColumnDescriptor descriptor = TableDescriptor.Columns[name];
                // Columns are made NotSortable, so a header click never sorts. Syncfusion's grid
                // sorts a column when its header is clicked.
                DataGridViewTextBoxColumn column = new DataGridViewTextBoxColumn { Name = name, HeaderText = descriptor?.HeaderText ?? name, SortMode = DataGridViewColumnSortMode.NotSortable };
                if (descriptor != null) column.Width = Math.Max(2, descriptor.Width);
                view.Columns.Add(column);
            }
            if (columns.Count == 0) return;
            HashSet<DataRow> highlighted = new HashSet<DataRow>();
            foreach (GridConditionalFormatDescriptor format in TableDescriptor.ConditionalFormats)
            {
                try { highlighted.UnionWith(list.Table.Select(format.Expression)); } catch (Exception) { }
            }
            foreach (Element element in elements)
            {
                int index;
                if (element is Record record)
                {
                    index = view.Rows.Add(columns.Select(c => list.Table.Columns.Contains(c) ? record.Row[c] : null).ToArray());
                    view.Rows[index].Height = TableOptions.RecordRowHeight;
                    // A row matched by any conditional format takes the back colour of the first
                    // format only, and other appearance settings are ignored. Syncfusion's grid
                    // applies each matching format's own appearance.
                    if (highlighted.Contains(record.Row)) view.Rows[index].DefaultCellStyle.BackColor = TableDescriptor.ConditionalFormats.First().Appearance.AnyRecordFieldCell.BackColor;
                }
                else
                {
                    index = view.Rows.Add();
                    GridGroup group = (GridGroup)element.ParentGroup;
                    string caption = (group.GroupOptions.CaptionText ?? (element.GroupLevel == 0 ? "{RecordCount} Items" : "{Category}: {RecordCount} Items"))
                        .Replace("{Category}", Convert.ToString(group.Category)).Replace("{RecordCount}", group.RecordCount.ToString());
                    if (element.GroupLevel > 0) caption = (expanded[Convert.ToString(group.Category)] ? "- " : "+ ") + caption;
                    view.Rows[index].Cells[0].Value = caption;
                    view.Rows[index].Height = TableOptions.CaptionRowHeight;
                    view.Rows[index].DefaultCellStyle.Font = new Font(view.Font, FontStyle.Bold);
                    view.Rows[index].DefaultCellStyle.BackColor = SystemColors.Control;
                }
            }
            view.ClearSelection();
            for (int i = 0; i < elements.Count; i++)
            {
                if (elements[i] is Record record)
                {
                    if (record.Row == currentRow) view.CurrentCell = view.Rows[i].Cells[0];
                    if (selected.Contains(record.Row)) view.Rows[i].Selected = true;
                }
            }
        }

        internal List<Element> GetElements()
        {
            EnsureUpToDate();
            return elements;
        }

        internal List<Record> GetRecords() => GetElements().OfType<Record>().ToList();

        internal List<SelectedRecord> GetSelectedRecords() => GetRecords().Where(r => selected.Contains(r.Row)).Select(r => new SelectedRecord(r)).ToList();

        internal void ClearSelection()
        {
            selected.Clear();
            updating = true;
            view.ClearSelection();
            updating = false;
        }

        void IRecordOwner.SetSelected(Record record, bool isSelected)
        {
            if (isSelected) selected.Add(record.Row); else selected.Remove(record.Row);
            int index = GetElements().FindIndex(e => e is Record r && r.Row == record.Row);
            if (index >= 0 && index < view.Rows.Count)
            {
                updating = true;
                view.Rows[index].Selected = isSelected;
                updating = false;
            }
        }

        internal Record GetCurrentRecord()
        {
            List<Element> shown = GetElements();
            return currentRow == null ? null : shown.OfType<Record>().FirstOrDefault(r => r.Row == currentRow);
        }

        internal void SetCurrentRecord(Record record)
        {
            currentRow = record?.Row;
            int index = GetElements().FindIndex(e => e is Record r && r.Row == currentRow);
            if (index >= 0 && index < view.Rows.Count && view.Columns.Count > 0)
            {
                updating = true;
                view.CurrentCell = view.Rows[index].Cells[0];
                view.Rows[index].Selected = selected.Contains(currentRow);
                updating = false;
            }
        }

        internal void SetAllGroupsExpanded(bool isExpanded)
        {
            foreach (string key in expanded.Keys.ToList()) expanded[key] = isExpanded;
            Rebuild();
        }

        private void View_SelectionChanged(object sender, EventArgs e)
        {
            if (updating) return;
            selected.Clear();
            foreach (DataGridViewRow row in view.SelectedRows)
            {
                if (row.Index < elements.Count && elements[row.Index] is Record record) selected.Add(record.Row);
            }
            currentRow = view.CurrentRow != null && view.CurrentRow.Index < elements.Count && elements[view.CurrentRow.Index] is Record current ? current.Row : null;
            SelectedRecordsChanged?.Invoke(this, new SelectedRecordsChangedEventArgs());
        }

        private void View_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0 && e.RowIndex < elements.Count && elements[e.RowIndex].Kind == DisplayElementKind.Caption && elements[e.RowIndex].GroupLevel > 0)
            {
                string key = Convert.ToString(((GridGroup)elements[e.RowIndex].ParentGroup).Category);
                expanded[key] = !expanded[key];
                Rebuild();
                return;
            }
            TableControlCellClick?.Invoke(this, new GridTableControlCellClickEventArgs());
        }
    }
}
