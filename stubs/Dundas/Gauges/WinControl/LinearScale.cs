// Stand-in for Dundas Gauge for Windows Forms (Dundas.Gauges.WinControl).
namespace Dundas.Gauges.WinControl
{
    public class LinearScale : ScaleBase
    {
    }
}
