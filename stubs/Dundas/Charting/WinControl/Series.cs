// Stand-in for Dundas Chart for Windows Forms: a named series of points. ChartType names how it is
// drawn: "Pie" and "Doughnut" as slices, "StackedColumn" and "StackedBar100" stacked on the series of
// the same "StackedGroupName" attribute, anything else as columns; Type is the same as an enum.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace Dundas.Charting.WinControl
{
    public class Series : INamedElement
    {
        private readonly Dictionary<string, string> attributes = new Dictionary<string, string>();

        public Series()
        {
        }

        public Series(string name)
        {
            Name = name;
        }

        public string Name { get; set; }
        public string ChartType { get; set; } = "Column";
        public DataPointCollection Points { get; } = new DataPointCollection();

        public SeriesChartType Type
        {
            get => (SeriesChartType)Enum.Parse(typeof(SeriesChartType), ChartType);
            set => ChartType = value.ToString();
        }

        /// <summary>The chart area (by name) the series is drawn in.</summary>
        public string ChartArea { get; set; } = "Default";
        public Color Color { get; set; }
        public int BorderWidth { get; set; }
        public ChartDashStyle BorderStyle { get; set; }

        /// <summary>A custom attribute such as "StackedGroupName"; null when unset.</summary>
        public string this[string name]
        {
            get => attributes.TryGetValue(name, out var value) ? value : null;
            set => attributes[name] = value;
        }

        /// <summary>The custom attributes as "Name=Value,Name=Value".</summary>
        public string CustomAttributes
        {
            get => string.Join(",", attributes.Select(a => a.Key + "=" + a.Value));
            set
            {
                attributes.Clear();
                foreach (var pair in value.Split(',').Select(a => a.Split('=')).Where(a => a.Length == 2))
                    attributes[pair[0].Trim()] = pair[1].Trim();
            }
        }
        public Color BorderColor { get; set; }
        public int ShadowOffset { get; set; }
        public bool ShowLabelAsValue { get; set; }
    }
}
