// Stand-in for Dundas Gauge for Windows Forms: a pointer's value, and how the user may drag it.
using System;
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public abstract class PointerBase : INamedElement
    {
        public string Name { get; set; }
        public double Value { get; set; }
        public bool Interactive { get; set; }
        public bool SnappingEnabled { get; set; }
        public double SnappingInterval { get; set; }
        public Color FillColor { get; set; } = Color.White;
        public GradientType FillGradientType { get; set; }

        /// <summary>
        /// Sets the value a drag reached, rounded to the snapping interval when snapping is on.
        /// </summary>
        internal void Drag(double value)
        {
            Value = SnappingEnabled && SnappingInterval > 0 ? Math.Round(value / SnappingInterval) * SnappingInterval : value;
        }
    }
}
