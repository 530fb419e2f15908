// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Chart): a point of a chart series.
namespace Syncfusion.Windows.Forms.Chart
{
    public class ChartPoint
    {
        public ChartPoint(string category, double y)
        {
            Category = category;
            Y = y;
        }

        public string Category { get; }
        public double Y { get; }
    }
}
