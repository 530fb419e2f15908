// Stand-in for Dundas Chart for Windows Forms: a named series of points. ChartType names how it is
// drawn: "Pie" and "Doughnut" as slices, anything else as columns.
using System.Collections.ObjectModel;
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Series : INamedElement
    {
        public string Name { get; set; }
        public string ChartType { get; set; } = "Column";
        public Collection<DataPoint> Points { get; } = new Collection<DataPoint>();
        public Color BorderColor { get; set; }
        public int ShadowOffset { get; set; }
        public bool ShowLabelAsValue { get; set; }
    }
}
