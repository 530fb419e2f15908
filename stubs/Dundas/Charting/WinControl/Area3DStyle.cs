// Stand-in for Dundas Chart for Windows Forms: 3D settings of a chart area (drawn flat here).
namespace Dundas.Charting.WinControl
{
    public class Area3DStyle
    {
        public bool Enable3D { get; set; }
        public LightStyle Light { get; set; }
    }
}
