// Stand-in for Dundas Gauge for Windows Forms: where a gauge part sits, in percent of its container.
namespace Dundas.Gauges.WinControl
{
    public class GaugeLocation
    {
        public float X { get; set; }
        public float Y { get; set; }
    }
}
