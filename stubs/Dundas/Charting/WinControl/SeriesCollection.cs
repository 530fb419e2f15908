// Stand-in for Dundas Chart for Windows Forms: a chart's series, by position or by Name.
namespace Dundas.Charting.WinControl
{
    public class SeriesCollection : NamedCollection<Series>
    {
    }
}
