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

        /// <summary>Draws the chart into the rectangle of the graphics.</summary>
        public void PrintPaint(System.Drawing.Graphics graphics, System.Drawing.Rectangle position)
        {
            chart.Draw(graphics, position);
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
