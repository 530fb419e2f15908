// Stand-in for Dundas Gauge for Windows Forms (Dundas.Gauges.WinControl).
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public class LinearPointer : PointerBase
    {
        public Color ThermometerBackColor { get; set; }
        public Color ThermometerBackGradientEndColor { get; set; }
    }
}
