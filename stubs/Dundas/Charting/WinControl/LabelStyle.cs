// Stand-in for Dundas Chart for Windows Forms: how an axis writes its values (Format, a .NET number format).
namespace Dundas.Charting.WinControl
{
    public class LabelStyle
    {
        public string Format { get; set; } = "";
    }
}
