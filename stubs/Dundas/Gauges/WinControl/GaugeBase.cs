// Stand-in for Dundas Gauge for Windows Forms: what linear and circular gauges share.
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public abstract class GaugeBase : INamedElement
    {
        public string Name { get; set; }
        public BackFrame BackFrame { get; } = new BackFrame();
        public GaugeLocation Location { get; } = new GaugeLocation();
        public GaugeSize Size { get; } = new GaugeSize();

        /// <summary>
        /// The gauge's area within a container of that size.
        /// </summary>
        internal RectangleF Bounds(Size container)
        {
            return new RectangleF(container.Width * Location.X / 100, container.Height * Location.Y / 100,
                container.Width * Size.Width / 100, container.Height * Size.Height / 100);
        }

        internal abstract void Paint(Graphics g, RectangleF r);

        /// <summary>
        /// Moves the interactive pointers to the point p dragged with the left button.
        /// </summary>
        internal abstract void Drag(PointF p, RectangleF r);
    }
}
