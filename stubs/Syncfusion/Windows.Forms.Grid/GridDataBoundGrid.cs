// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): GridDataBoundGrid on a DataGridView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>
    /// Shows a DataTable (or DataView) in a DataGridView. Indexes follow the Syncfusion grid: row 0
    /// is the header and records start at row 1; column 0 is the row header and the shown columns
    /// (Binder.InternalColumns) start at column 1. Check box and radio button cells toggle on a
    /// click; a radio cell holds the index of its chosen choice ("0") or False. Rich text cells
    /// show and take plain text.
    /// </summary>
    public class GridDataBoundGrid : Control, ISupportInitialize
    {
        private readonly DataGridView view = new GridView();
        private readonly System.Windows.Forms.RichTextBox rtf = new System.Windows.Forms.RichTextBox();
        private object dataSource;
        private DataView list;
        private Control editor;

        public GridDataBoundGrid()
        {
            view.Dock = DockStyle.Fill;
            view.AutoGenerateColumns = false;
            view.AllowUserToResizeRows = false;
            view.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2;
            view.RowHeadersWidth = 20;
            view.BackgroundColor = SystemColors.Window;
            Controls.Add(view);
            Model = new GridModel(this);
            Binder = new GridModelDataBinder(this);
            CurrentCell = new GridCurrentCell(this);
            Selections = new GridRangeInfoList(this);
            Properties = new GridProperties(this);
            view.CellClick += View_CellClick;
            // Raised only for record cells, counted from 1; Syncfusion raises DrawCell for the
            // header row and column (index 0) too.
            view.CellPainting += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) DrawCell?.Invoke(this, new GridDrawCellEventArgs(e.RowIndex + 1, e.ColumnIndex + 1, e.Graphics, e.CellBounds)); };
            view.CellFormatting += View_CellFormatting;
            view.CellParsing += View_CellParsing;
            view.DataError += (s, e) => e.ThrowException = false;
            view.EditingControlShowing += View_EditingControlShowing;
            view.MouseUp += (s, e) => GridControlMouseUp?.Invoke(this, new CancelMouseEventArgs(e));
            view.KeyDown += (s, e) => OnKeyDown(e);
            view.GotFocus += (s, e) => OnGotFocus(e);
        }

        internal DataGridView View => view;

        internal DataView List => list;

        internal HashSet<string> HiddenColumns { get; } = new HashSet<string>();

        public event GridCellClickEventHandler CellClick;
        public event GridCellClickEventHandler CheckBoxClick;
        public event GridDrawCellEventHandler DrawCell;
        public event EventHandler CurrentCellChanged;
        public event KeyEventHandler CurrentCellKeyUp;
        public event KeyPressEventHandler CurrentCellKeyPress;
        public event GridCurrentCellShowingDropDownEventHandler CurrentCellShowingDropDown;
        public event PopupClosedEventHandler CurrentCellCloseDropDown;
        public event CancelMouseEventHandler GridControlMouseUp;

        /// <summary>A DataTable or a DataView.</summary>
        public object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                DataView newList = value as DataView ?? (value as DataTable)?.DefaultView;
                if (newList != list)
                {
                    // Heard before the DataGridView hears of the change (it listens once bound).
                    if (list != null) list.ListChanged -= List_ListChanging;
                    if (newList != null) newList.ListChanged += List_ListChanging;
                }
                list = newList;
                Binder.InitializeColumns();
            }
        }

        public GridModel Model { get; }
        public GridModelDataBinder Binder { get; }
        public GridBoundColumnsCollection GridBoundColumns { get; } = new GridBoundColumnsCollection();
        public GridCurrentCell CurrentCell { get; }
        public GridRangeInfoList Selections { get; }
        public GridProperties Properties { get; }
        public GridBaseStylesMap BaseStylesMap { get; } = new GridBaseStylesMap();

        public GridStyleInfo TableStyle { get; set; } = new GridStyleInfo();

        /// <summary>Shows a row for new records below the last one.</summary>
        public bool EnableAddNew { get; set; } = true;

        /// <summary>
        /// This and the settings below it, except SortBehavior and BorderStyle, are only stored:
        /// nothing in this stub reads them, while Syncfusion's grid changes its behavior by each.
        /// </summary>
        public bool UseRightToLeftCompatibleTextBox { get; set; }
        public bool UseListChangedEvent { get; set; }
        public bool SmartSizeBox { get; set; }
        public bool AllowDragSelectedCols { get; set; }
        public bool OptimizeInsertRemoveCells { get; set; }
        public bool AllowResizeToFit { get; set; }
        public GridSortBehavior SortBehavior { get; set; } = GridSortBehavior.DoubleClick;
        public GridShowCurrentCellBorder ShowCurrentCellBorderBehavior { get; set; }
        public GridCellActivateAction ActivateCurrentCellBehavior { get; set; }
        public GridScrollbarMode VScrollBehavior { get; set; }
        public BorderStyle BorderStyle { get => view.BorderStyle; set => view.BorderStyle = value; }

        public GridStyleInfo this[int rowIndex, int colIndex] => new GridStyleInfo(this, rowIndex, colIndex);

        /// <summary>Writes the value being typed into the data.</summary>
        public void CommitChanges()
        {
            if (view.IsCurrentCellInEditMode) view.EndEdit();
            if (list != null && BindingContext != null) ((CurrencyManager)BindingContext[list]).EndCurrentEdit();
        }

        /// <summary>Deletes the records from row fromRow to row toRow.</summary>
        public void DeleteRecordsAtRowIndex(int fromRow, int toRow)
        {
            for (int row = Math.Min(toRow, list.Count); row >= Math.Max(1, fromRow); row--)
            {
                list[row - 1].Delete();
            }
        }

        /// <summary>
        /// Ignores the row and column and always gives the current cell's renderer; Syncfusion
        /// gives the renderer for the type of the cell asked for.
        /// </summary>
        public GridCellRendererBase GetCellRenderer(int rowIndex, int colIndex) => CurrentCell.Renderer;

        /// <summary>
        /// Only suspends layout here; Syncfusion's BeginUpdate also holds back painting of the grid
        /// until EndUpdate.
        /// </summary>
        public void BeginUpdate() => SuspendLayout();

        public void EndUpdate() => ResumeLayout();

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            view.DefaultCellStyle.WrapMode = TableStyle.WrapText ? DataGridViewTriState.True : DataGridViewTriState.NotSet;
        }

        internal object GetCellValue(int row, int col)
        {
            if (col == 0) return string.Empty;
            GridBoundColumn column = Binder.InternalColumns[col - 1];
            if (row == 0) return column.HeaderText;
            if (row > list.Count) return null;
            DataRowView record = list[row - 1];
            return record.Row.Table.Columns.Contains(column.MappingName) ? record[column.MappingName] : null;
        }

        internal void SetCellValue(int row, int col, object value)
        {
            if (col == 0) return;
            GridBoundColumn column = Binder.InternalColumns[col - 1];
            if (row == 0)
            {
                column.HeaderText = Convert.ToString(value);
                view.Columns[col - 1].HeaderText = column.HeaderText;
                return;
            }
            if (row > list.Count) return;
            DataRowView record = list[row - 1];
            DataColumn dataColumn = record.Row.Table.Columns[column.MappingName];
            record[column.MappingName] = value == null || value is DBNull ? (object)DBNull.Value
                : dataColumn.DataType == typeof(string) ? Convert.ToString(value) : Convert.ChangeType(value, dataColumn.DataType);
            record.EndEdit();
            view.InvalidateRow(row - 1);
        }

        internal void SetHeaderWrap(bool wrap)
        {
            view.ColumnHeadersDefaultCellStyle.WrapMode = wrap ? DataGridViewTriState.True : DataGridViewTriState.False;
        }

        /// <summary>Shows the internal columns in the DataGridView, as their styles say.</summary>
        internal void BuildColumns()
        {
            // Mono's DataGridView loses track of its current cell when columns are cleared under bound rows.
            view.DataSource = null;
            view.Columns.Clear();
            ShowNewRecordRow();
            foreach (GridBoundColumn bound in Binder.InternalColumns)
            {
                GridStyleInfo style = bound.StyleInfo;
                style.Changed -= Style_Changed;
                style.Changed += Style_Changed;
                DataGridViewColumn column;
                if (style.CellType == GridCellTypeName.Image)
                {
                    Image image = style.ImageList != null && style.ImageIndex >= 0 && style.ImageIndex < style.ImageList.Images.Count ? style.ImageList.Images[style.ImageIndex] : null;
                    column = new DataGridViewImageColumn { Image = image };
                    column.DefaultCellStyle.NullValue = image;
                }
                else if (style.CellType == GridCellTypeName.ComboBox && style.DataSource != null)
                {
                    column = new DataGridViewComboBoxColumn { DataSource = style.DataSource, DisplayMember = style.DisplayMember, ValueMember = style.ValueMember, DataPropertyName = bound.MappingName };
                }
                else
                {
                    column = new DataGridViewTextBoxColumn { DataPropertyName = bound.MappingName, MaxInputLength = style.MaxLength > 0 ? style.MaxLength : 32767 };
                }
                column.Name = bound.MappingName;
                column.HeaderText = bound.HeaderText;
                column.ReadOnly = style.ReadOnly || style.CellType == GridCellTypeName.CheckBox || style.CellType == GridCellTypeName.RadioButton;
                column.Visible = !HiddenColumns.Contains(bound.MappingName);
                column.SortMode = SortBehavior == GridSortBehavior.None ? DataGridViewColumnSortMode.NotSortable : DataGridViewColumnSortMode.Automatic;
                column.DefaultCellStyle.Alignment = style.HorizontalAlignment == GridHorizontalAlignment.Center ? DataGridViewContentAlignment.MiddleCenter
                    : style.HorizontalAlignment == GridHorizontalAlignment.Right || style.RightToLeft == RightToLeft.Yes ? DataGridViewContentAlignment.MiddleRight
                    : DataGridViewContentAlignment.MiddleLeft;
                if (!style.BackColor.IsEmpty) column.DefaultCellStyle.BackColor = style.BackColor;
                view.Columns.Add(column);
            }
            view.DataSource = list;
            if (list != null)
            {
                list.ListChanged -= List_ListChanged;
                list.ListChanged += List_ListChanged;
            }
            SizeColumns();
        }

        private void ShowNewRecordRow()
        {
            bool show = EnableAddNew && list != null && list.AllowNew;
            if (view.AllowUserToAddRows != show) view.AllowUserToAddRows = show;
        }

        /// <summary>
        /// Mono's DataGridView moves its current cell onto the row for new records when code adds the first
        /// record to an empty list, which begins a second record: that row is hidden until the grid shows the record.
        /// </summary>
        private void List_ListChanging(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.ItemAdded && list.Count == 1 && !list[e.NewIndex].IsNew) view.AllowUserToAddRows = false;
        }

        private void List_ListChanged(object sender, ListChangedEventArgs e)
        {
            if (sender == list) ShowNewRecordRow();
        }

        private void Style_Changed(object sender, EventArgs e)
        {
            BuildColumns();
        }

        /// <summary>Asks Model.QueryColWidth for every column's width.</summary>
        private void SizeColumns()
        {
            for (int col = 1; col <= view.Columns.Count; col++)
            {
                view.Columns[col - 1].Width = Math.Max(2, Model.QueryWidth(col, view.Columns[col - 1].Width));
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            SizeColumns();
        }

        private GridStyleInfo StyleOf(int columnIndex) => Binder.InternalColumns[columnIndex].StyleInfo;

        private void View_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.ColumnIndex >= 0 && e.RowIndex >= 0 && list != null && e.RowIndex < list.Count)
            {
                string cellType = StyleOf(e.ColumnIndex).CellType;
                if (cellType == GridCellTypeName.CheckBox)
                {
                    // The mouse event is null here and in CellClick below; Syncfusion passes the
                    // click's MouseEventArgs.
                    GridCellClickEventArgs args = new GridCellClickEventArgs(e.RowIndex + 1, e.ColumnIndex + 1, null);
                    CheckBoxClick?.Invoke(this, args);
                    if (!args.Cancel)
                    {
                        bool isChecked = IsChecked(e.ColumnIndex, GetCellValue(e.RowIndex + 1, e.ColumnIndex + 1));
                        GridCheckBoxOptions options = StyleOf(e.ColumnIndex).CheckBoxOptions;
                        SetCellValue(e.RowIndex + 1, e.ColumnIndex + 1, isChecked ? options.UncheckedValue : options.CheckedValue);
                        CurrentCellChanged?.Invoke(this, EventArgs.Empty);
                    }
                }
                else if (cellType == GridCellTypeName.RadioButton)
                {
                    // Always stores choice 0, the first; Syncfusion's radio button cell stores the
                    // index of the choice that was clicked.
                    SetCellValue(e.RowIndex + 1, e.ColumnIndex + 1, 0);
                    CurrentCellChanged?.Invoke(this, EventArgs.Empty);
                }
            }
            CellClick?.Invoke(this, new GridCellClickEventArgs(e.RowIndex + 1, e.ColumnIndex + 1, null));
        }

        private bool IsChecked(int columnIndex, object value) =>
            string.Equals(Convert.ToString(value), StyleOf(columnIndex).CheckBoxOptions.CheckedValue, StringComparison.OrdinalIgnoreCase);

        private void View_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.ColumnIndex < 0 || e.ColumnIndex >= Binder.InternalColumns.Count) return;
            GridStyleInfo style = StyleOf(e.ColumnIndex);
            if (style.CellType == GridCellTypeName.CheckBox)
            {
                // Shown as text; Syncfusion draws a check box in the cell.
                e.Value = IsChecked(e.ColumnIndex, e.Value) ? "[X]" : "[  ]";
                e.FormattingApplied = true;
            }
            else if (style.CellType == GridCellTypeName.RadioButton)
            {
                e.Value = Convert.ToString(e.Value) == "0" ? "(o)" : "(  )";
                e.FormattingApplied = true;
            }
            else if (style.CellType == GridCellTypeName.RichText && e.Value is string text && text.StartsWith(@"{\rtf"))
            {
                rtf.Rtf = text;
                e.Value = rtf.Text;
                e.FormattingApplied = true;
            }
        }

        private void View_CellParsing(object sender, DataGridViewCellParsingEventArgs e)
        {
            if (e.ColumnIndex >= 0 && StyleOf(e.ColumnIndex).CellType == GridCellTypeName.RichText && Convert.ToString(view[e.ColumnIndex, e.RowIndex].Value).StartsWith(@"{\rtf"))
            {
                rtf.Text = Convert.ToString(e.Value);
                e.Value = rtf.Rtf;
                e.ParsingApplied = true;
            }
        }

        private void View_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            if (editor != null)
            {
                editor.TextChanged -= Editor_TextChanged;
                editor.KeyPress -= Editor_KeyPress;
                editor.KeyUp -= Editor_KeyUp;
                if (editor is ComboBox oldCombo)
                {
                    oldCombo.DropDown -= Editor_DropDown;
                    oldCombo.DropDownClosed -= Editor_DropDownClosed;
                }
            }
            editor = e.Control;
            editor.TextChanged += Editor_TextChanged;
            editor.KeyPress += Editor_KeyPress;
            editor.KeyUp += Editor_KeyUp;
            if (editor is ComboBox combo)
            {
                combo.DropDown += Editor_DropDown;
                combo.DropDownClosed += Editor_DropDownClosed;
            }
        }

        private void Editor_TextChanged(object sender, EventArgs e)
        {
            if (view.IsCurrentCellInEditMode) CurrentCellChanged?.Invoke(this, EventArgs.Empty);
        }

        private void Editor_KeyPress(object sender, KeyPressEventArgs e) => CurrentCellKeyPress?.Invoke(this, e);

        private void Editor_KeyUp(object sender, KeyEventArgs e) => CurrentCellKeyUp?.Invoke(this, e);

        /// <summary>
        /// A handler's changes to Size and Cancel are ignored here; in Syncfusion they resize or
        /// cancel the drop-down.
        /// </summary>
        private void Editor_DropDown(object sender, EventArgs e) =>
            CurrentCellShowingDropDown?.Invoke(this, new GridCurrentCellShowingDropDownEventArgs(((Control)sender).Size));

        private void Editor_DropDownClosed(object sender, EventArgs e) =>
            CurrentCellCloseDropDown?.Invoke(this, new PopupClosedEventArgs());
    }

    /// <summary>
    /// The grid shown inside the stand-in grids (this one and GridGroupingControl): a type of its own,
    /// since a Syncfusion grid is no DataGridView.
    /// </summary>
    internal class GridView : DataGridView
    {
    }
}
