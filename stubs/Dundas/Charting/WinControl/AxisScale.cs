// Stand-in for Dundas Chart for Windows Forms: an axis' range; Maximum is NaN until set (the chart
// then scales to its largest value).
namespace Dundas.Charting.WinControl
{
    public class AxisScale
    {
        public double Maximum { get; set; } = double.NaN;
    }
}
