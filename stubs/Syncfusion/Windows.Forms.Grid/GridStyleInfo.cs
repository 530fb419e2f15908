// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): GridStyleInfo.
using System.Collections.Specialized;
using System.Drawing;
using System.Windows.Forms;
using Syncfusion.Drawing;

namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>
    /// The look and kind of a cell, a column (StyleInfo of a bound column) or a whole grid. A style
    /// taken from a grid with grid[row, col] also reads and writes that cell's value (CellValue,
    /// Text); row 0 is the header row.
    /// </summary>
    public class GridStyleInfo
    {
        private readonly GridDataBoundGrid grid;
        private readonly int row, col;
        private string cellType = GridCellTypeName.TextBox;
        private bool readOnly;
        private RightToLeft rightToLeft = RightToLeft.Inherit;
        private GridHorizontalAlignment horizontalAlignment = GridHorizontalAlignment.Left;
        private Color backColor = Color.Empty;
        private bool wrapText;

        public GridStyleInfo()
        {
        }

        internal GridStyleInfo(GridDataBoundGrid grid, int row, int col)
        {
            this.grid = grid;
            this.row = row;
            this.col = col;
        }

        /// <summary>Raised when a setting that changes how the column is shown is set.</summary>
        internal event System.EventHandler Changed;

        private void OnChanged()
        {
            Changed?.Invoke(this, System.EventArgs.Empty);
        }

        /// <summary>One of GridCellTypeName (TextBox, CheckBox, ComboBox, Image, RadioButton, RichText).</summary>
        public string CellType { get => cellType; set { cellType = value; OnChanged(); } }
        public bool ReadOnly { get => readOnly; set { readOnly = value; OnChanged(); } }
        public RightToLeft RightToLeft { get => rightToLeft; set { rightToLeft = value; OnChanged(); } }
        public GridHorizontalAlignment HorizontalAlignment { get => horizontalAlignment; set { horizontalAlignment = value; OnChanged(); } }
        public GridVerticalAlignment VerticalAlignment { get; set; }
        public Color BackColor { get => backColor; set { backColor = value; OnChanged(); } }
        public BrushInfo Interior { get; set; }
        public GridFontInfo Font { get; set; } = new GridFontInfo();
        public bool Enabled { get; set; } = true;
        public string BaseStyle { get; set; }
        public GridBordersInfo Borders { get; } = new GridBordersInfo();
        public GridMarginsInfo BorderMargins { get; set; } = new GridMarginsInfo();
        public GridCellAppearance CellAppearance { get; set; }
        public GridTextAlign TextAlign { get; set; }
        public bool FloatCell { get; set; }
        public bool FloodCell { get; set; }
        public bool Clickable { get; set; }
        public GridShowButtons ShowButtons { get; set; }
        public int MaxLength { get; set; }
        public GridCheckBoxOptions CheckBoxOptions { get; } = new GridCheckBoxOptions();

        /// <summary>Choices of a radio button or combo box cell; a radio cell's value is the index of the chosen one.</summary>
        public StringCollection ChoiceList { get; set; }

        /// <summary>Images of an Image cell; ImageIndex picks the one shown.</summary>
        public ImageList ImageList { get; set; }
        public int ImageIndex { get; set; } = -1;

        /// <summary>List of a combo box cell: its items (DataSource), shown by DisplayMember, stored by ValueMember.</summary>
        public object DataSource { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public GridDropDownStyle DropDownStyle { get; set; }
        public bool ExclusiveChoiceList { get; set; }

        /// <summary>Text shown in a cell before it holds a value.</summary>
        public string DefaultText { get; private set; }

        public void ApplyText(string text)
        {
            DefaultText = text;
        }

        public bool WrapText
        {
            get => wrapText;
            set
            {
                wrapText = value;
                if (grid != null && row == 0) grid.SetHeaderWrap(value);
                OnChanged();
            }
        }

        /// <summary>The value of the cell this style was taken for.</summary>
        public object CellValue
        {
            get => grid?.GetCellValue(row, col);
            set => grid?.SetCellValue(row, col, value);
        }

        public string Text
        {
            get => System.Convert.ToString(CellValue);
            set => CellValue = value;
        }
    }
}
