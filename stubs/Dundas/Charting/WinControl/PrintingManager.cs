// Stand-in for Dundas Chart for Windows Forms: printing a chart; the document draws the chart
// into the page's margins.
using System.Drawing.Printing;

namespace Dundas.Charting.WinControl
{
    public class PrintingManager
    {
        readonly Chart chart;

        internal PrintingManager(Chart chart)
        {
            this.chart = chart;
        }

        public PrintDocument PrintDocument
        {
            get
            {
                var doc = new PrintDocument();
                doc.PrintPage += (s, e) => chart.Draw(e.Graphics, e.MarginBounds);
                return doc;
            }
        }
    }
}
