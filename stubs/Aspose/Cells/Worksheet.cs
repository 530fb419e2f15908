// Stand-in for Aspose.Cells.Worksheet: one sheet, its name, visibility and cells.
using NPOI.SS.UserModel;

namespace Aspose.Cells
{
    public class Worksheet
    {
        readonly IWorkbook book;
        readonly ISheet sheet;

        internal Worksheet(IWorkbook book, ISheet sheet) { this.book = book; this.sheet = sheet; }

        public string Name { get { return sheet.SheetName; } }

        public Cells Cells { get { return new Cells(sheet); } }

        public CommentCollection Comments { get { return new CommentCollection(sheet); } }

        public HyperlinkCollection Hyperlinks { get { return new HyperlinkCollection(sheet); } }

        public bool IsGridlinesVisible
        {
            get { return sheet.DisplayGridlines; }
            set { sheet.DisplayGridlines = value; }
        }

        /// <summary>Moves the sheet to a zero-based position among the workbook's sheets.</summary>
        public void Move(int index)
        {
            book.SetSheetOrder(sheet.SheetName, index);
        }

        /// <summary>Widens or narrows each column that holds a value to fit its contents.</summary>
        public void AutoFitColumns()
        {
            for (int c = Cells.MaxDataColumn; c >= 0; c--) sheet.AutoSizeColumn(c);
        }

        public bool IsVisible
        {
            get { return !book.IsSheetHidden(book.GetSheetIndex(sheet)); }
            set { book.SetSheetHidden(book.GetSheetIndex(sheet), value ? SheetState.Visible : SheetState.Hidden); }
        }
    }
}
