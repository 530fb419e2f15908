// Stand-in for Dundas Gauge for Windows Forms: the turning pointer of a circular gauge.
namespace Dundas.Gauges.WinControl
{
    public class Knob : PointerBase
    {
    }
}
