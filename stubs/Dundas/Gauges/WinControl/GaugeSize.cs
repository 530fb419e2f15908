// Stand-in for Dundas Gauge for Windows Forms: the size of a gauge part, in percent of its container.
namespace Dundas.Gauges.WinControl
{
    public class GaugeSize
    {
        public float Width { get; set; } = 100;
        public float Height { get; set; } = 100;
    }
}
