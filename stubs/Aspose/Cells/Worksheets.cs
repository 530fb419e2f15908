// Stand-in for Aspose.Cells.Worksheets: the sheets and named ranges of a workbook.
using System.Collections;
using System.Collections.Generic;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Aspose.Cells
{
    public class Worksheets : IEnumerable
    {
        readonly Workbook workbook;

        internal Worksheets(Workbook workbook) { this.workbook = workbook; }

        IWorkbook Book { get { return workbook.Book; } }

        public int Count { get { return Book.NumberOfSheets; } }

        /// <summary>
        /// Each access wraps the sheet in a new Worksheet, so two lookups of one sheet give
        /// different objects, unlike Aspose.Cells, whose collection returns the same Worksheet each
        /// time.
        /// </summary>
        public Worksheet this[int index] { get { return new Worksheet(Book, Book.GetSheetAt(index)); } }

        public Worksheet this[string name]
        {
            get { ISheet sheet = Book.GetSheet(name); return sheet == null ? null : new Worksheet(Book, sheet); }
        }

        /// <summary>Adds an empty sheet at the end.</summary>
        public Worksheet Add(string sheetName)
        {
            return new Worksheet(Book, Book.CreateSheet(sheetName));
        }

        public int ActiveSheetIndex
        {
            get { return Book.ActiveSheetIndex; }
            set { Book.SetActiveSheet(value); Book.SetSelectedTab(value); }
        }

        public IEnumerator GetEnumerator()
        {
            for (int i = 0; i < Count; i++) yield return this[i];
        }

        public Range[] GetNamedRanges()
        {
            var ranges = new List<Range>();
            foreach (IName name in Book.GetAllNames())
            {
                Range range = ToRange(name);
                if (range != null) ranges.Add(range);
            }
            return ranges.ToArray();
        }

        public Range GetRangeByName(string rangeName)
        {
            IName name = Book.GetName(rangeName);
            return name == null ? null : ToRange(name);
        }

        Range ToRange(IName name)
        {
            if (name.IsFunctionName || string.IsNullOrEmpty(name.RefersToFormula)) return null;
            var area = new AreaReference(name.RefersToFormula, Book.SpreadsheetVersion);
            CellReference first = area.FirstCell, last = area.LastCell;
            ISheet sheet = Book.GetSheet(first.SheetName);
            if (sheet == null) return null;
            return new Range(sheet, first.Row, first.Col, last.Row - first.Row + 1, last.Col - first.Col + 1, name.NameName);
        }
    }
}
