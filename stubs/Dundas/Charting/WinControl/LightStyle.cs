// Stand-in for Dundas Chart for Windows Forms (Dundas.Charting.WinControl).
namespace Dundas.Charting.WinControl
{
    public enum LightStyle { Realistic }
}
