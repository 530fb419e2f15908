// Stand-in for Dundas Gauge for Windows Forms: the control holding linear and circular gauges and
// numeric indicators. It draws them plainly; a left-button press or drag moves the interactive
// pointers before the control's MouseDown/MouseMove handlers run, so they read the new values.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Dundas.Gauges.WinControl
{
    public class GaugeContainer : Control, ISupportInitialize
    {
        public GaugeContainer()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true);
        }

        public BackFrame BackFrame { get; } = new BackFrame();
        public bool InternalBackgroundPaint { get; set; }
        public NamedCollection<LinearGauge> LinearGauges { get; } = new NamedCollection<LinearGauge>();
        public NamedCollection<CircularGauge> CircularGauges { get; } = new NamedCollection<CircularGauge>();
        public NamedCollection<NumericIndicator> NumericIndicators { get; } = new NamedCollection<NumericIndicator>();
        public NamedCollection<InputValue> Values { get; } = new NamedCollection<InputValue>();

        public void BeginInit() { }

        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            // Only BackFrame.BackColor is used here; the frame, border and gradient settings are
            // ignored in this stub, whereas Dundas Gauge draws the frame they describe.
            if (BackFrame.BackColor.A > 0)
                using (var b = new SolidBrush(BackFrame.BackColor)) e.Graphics.FillRectangle(b, ClientRectangle);
            foreach (LinearGauge gauge in LinearGauges) gauge.Paint(e.Graphics, gauge.Bounds(ClientSize));
            foreach (CircularGauge gauge in CircularGauges) gauge.Paint(e.Graphics, gauge.Bounds(ClientSize));
            foreach (NumericIndicator indicator in NumericIndicators) indicator.Paint(e.Graphics, ClientSize);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Drag(e);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            Drag(e);
            base.OnMouseMove(e);
        }

        void Drag(MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left) return;
            foreach (LinearGauge gauge in LinearGauges) gauge.Drag(e.Location, gauge.Bounds(ClientSize));
            foreach (CircularGauge gauge in CircularGauges) gauge.Drag(e.Location, gauge.Bounds(ClientSize));
            Invalidate();
        }
    }
}
