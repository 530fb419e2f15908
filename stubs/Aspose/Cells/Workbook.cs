// Stand-in for Aspose.Cells.Workbook: an Excel workbook (.xls or .xlsx) read and written through NPOI.
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Aspose.Cells
{
    public class Workbook
    {
        internal IWorkbook Book;

        public Workbook() { Book = new HSSFWorkbook(); }

        public Worksheets Worksheets { get { return new Worksheets(this); } }

        public void Open(string fileName)
        {
            using (var stream = new FileStream(fileName, FileMode.Open, FileAccess.Read))
                Book = WorkbookFactory.Create(stream);
        }

        public void Open(Stream stream)
        {
            Book = WorkbookFactory.Create(stream);
        }

        /// <summary>Works out every formula's value; with ignoreError a formula that fails keeps its old value.</summary>
        public void CalculateFormula(bool ignoreError)
        {
            IFormulaEvaluator evaluator = Book.GetCreationHelper().CreateFormulaEvaluator();
            for (int s = 0; s < Book.NumberOfSheets; s++)
                foreach (IRow row in Book.GetSheetAt(s))
                    foreach (ICell cell in row)
                        if (cell.CellType == CellType.Formula)
                            try { evaluator.EvaluateFormulaCell(cell); }
                            catch (System.Exception) when (ignoreError) { }
        }

        /// <summary>Saves as an Excel 2007 workbook, whatever the file name.</summary>
        public void Save(string fileName, FileFormatType fileFormatType)
        {
            // fileFormatType is ignored and the book is always written as .xlsx, whereas Aspose
            // writes the format the argument names.
            if (!(Book is XSSFWorkbook)) Book = Convert(Book, true);
            using (var stream = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                Book.Write(stream, false);
        }

        public void Save(string fileName)
        {
            // The workbook is written in the format its file name asks for.
            bool xlsx = fileName.EndsWith(".xlsx", System.StringComparison.OrdinalIgnoreCase);
            // Only an .xlsx name gives .xlsx; any other name, .csv or .xlsm included, gives binary
            // .xls, whereas Aspose picks among its many formats by extension.
            if (xlsx != (Book is XSSFWorkbook)) Book = Convert(Book, xlsx);
            using (var stream = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                Book.Write(stream, false);
        }

        /// <summary>
        /// Only cell values and hidden rows reach the new book; styles, column widths, merges,
        /// comments and names are not copied, which Aspose keeps when saving in another format.
        /// </summary>
        static IWorkbook Convert(IWorkbook source, bool xlsx)
        {
            using (var data = new MemoryStream())
            {
                source.Write(data, true);
                data.Position = 0;
                IWorkbook copy = xlsx ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
                for (int s = 0; s < source.NumberOfSheets; s++)
                {
                    ISheet from = source.GetSheetAt(s), to = copy.CreateSheet(from.SheetName);
                    for (int r = 0; r <= from.LastRowNum; r++)
                    {
                        IRow row = from.GetRow(r);
                        if (row == null) continue;
                        IRow newRow = to.CreateRow(r);
                        newRow.ZeroHeight = row.ZeroHeight;
                        foreach (ICell cell in row)
                            Cell.Set(newRow.CreateCell(cell.ColumnIndex), new Cell(cell).Value);
                    }
                }
                return copy;
            }
        }
    }
}
