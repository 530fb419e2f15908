// Stand-in for Dundas Chart for Windows Forms: one point of a series. An Empty point is not drawn.
namespace Dundas.Charting.WinControl
{
    public class DataPoint
    {
        public DataPoint()
        {
        }

        public DataPoint(double xValue, double yValue)
        {
            XValue = xValue;
            YValues[0] = yValue;
        }

        public double XValue { get; set; }
        public double[] YValues { get; set; } = new double[1];
        public bool Empty { get; set; }
        public string AxisLabel { get; set; } = "";
        public bool ShowInLegend { get; set; } = true;
        public bool ShowLabelAsValue { get; set; }
    }
}
