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

        public bool IsVisible
        {
            get { return !book.IsSheetHidden(book.GetSheetIndex(sheet)); }
            set { book.SetSheetHidden(book.GetSheetIndex(sheet), value ? SheetState.Visible : SheetState.Hidden); }
        }
    }
}
