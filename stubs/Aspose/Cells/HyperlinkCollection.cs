// Stand-in for Aspose.Cells.HyperlinkCollection: the web links of a sheet's cells.
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Aspose.Cells
{
    public class HyperlinkCollection
    {
        readonly ISheet sheet;

        internal HyperlinkCollection(ISheet sheet) { this.sheet = sheet; }

        /// <summary>Links the block of cells from one named such as "C3" to an address.</summary>
        public void Add(string cellName, int totalRows, int totalColumns, string address)
        {
            var first = new CellReference(cellName);
            for (int r = 0; r < totalRows; r++)
                for (int c = 0; c < totalColumns; c++)
                {
                    IHyperlink link = sheet.Workbook.GetCreationHelper().CreateHyperlink(HyperlinkType.Url);
                    link.Address = address;
                    Cell.At(sheet, first.Row + r, first.Col + c).Hyperlink = link;
                }
        }
    }
}
