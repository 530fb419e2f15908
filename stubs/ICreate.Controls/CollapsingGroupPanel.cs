// Stand-in for the ICreate.Controls library: a group panel whose header click collapses it to the header.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ICreate.Controls.Bars
{
    public class CollapsingGroupPanel : Panel, ISupportInitialize
    {
        private const int HeaderHeight = 32;
        private readonly HashSet<Control> invisible = new HashSet<Control>();
        private bool collapsed;
        private int expandedHeight = 150;

        public CollapsingGroupPanel()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        public bool Animate { get; set; }
        public int BorderWidth { get; set; } = 1;
        public PenDefinition BorderPen { get; set; }
        public PenDefinition BodyBorderPen { get; set; }
        public BrushDefinition BodyBrush { get; set; }
        public PenDefinition HeaderBorderPen { get; set; }
        public BrushDefinition HeaderBrush { get; set; }
        public BrushDefinition HeaderLineBrush { get; set; }
        public Font HeaderFont { get; set; }
        public Image HeaderImage { get; set; }
        public string HeaderText { get; set; }
        public Font LabelFont { get; set; }
        public bool ShowFooter { get; set; }
        public PenDefinition FooterBorderPen { get; set; }
        public BrushDefinition FooterBrush { get; set; }
        public BrushDefinition FooterLineBrush { get; set; }
        public Font FooterFont { get; set; }
        public Image FooterImage { get; set; }
        public string FooterText { get; set; }
        public string FooterTextCollapsed { get; set; }
        public int ExpandedWidth { get; set; }
        public Rectangle WatermarkBounds { get; set; }

        public int ExpandedHeight
        {
            get => expandedHeight;
            set { expandedHeight = value; if (!collapsed) Height = value; }
        }

        public bool Collapsed
        {
            get => collapsed;
            set { collapsed = value; Height = value ? HeaderHeight : expandedHeight; Invalidate(); }
        }

        public void Expand() => Collapsed = false;

        public void Collapse() => Collapsed = true;

        // Extender properties the real library offers per child link; only "invisible" changes anything here.
        public void SetHideHighlight(Control control, bool value) { }

        public void SetLabel(Control control, string value) { }

        public void SetTextOnFooter(Control control, string value) { }

        public void SetInvisible(Control control, bool value)
        {
            if (value) invisible.Add(control); else invisible.Remove(control);
            control.Visible = !value;
        }

        public bool GetInvisible(Control control) => invisible.Contains(control);

        public void BeginInit() { }

        public void EndInit() { }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Button == MouseButtons.Left && e.Y < HeaderHeight) Collapsed = !collapsed;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            var header = new Rectangle(0, 0, Width, HeaderHeight - 2);
            var body = new Rectangle(0, HeaderHeight - 2, Width, Height - HeaderHeight + 2);
            Fill(g, BodyBrush, body);
            Fill(g, HeaderBrush, header);
            int x = 4;
            if (HeaderImage != null)
            {
                g.DrawImage(HeaderImage, new Rectangle(x, 3, header.Height - 6, header.Height - 6));
                x += header.Height - 2;
            }
            var font = HeaderFont ?? Font;
            TextRenderer.DrawText(g, HeaderText ?? Text, font, new Rectangle(x, 0, Width - x - 20, header.Height), ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            TextRenderer.DrawText(g, collapsed ? "\u25BC" : "\u25B2", font, new Rectangle(Width - 20, 0, 16, header.Height), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            Outline(g, HeaderBorderPen, header);
            Outline(g, BorderPen, new Rectangle(0, 0, Width, Height));
        }

        private static void Fill(Graphics g, BrushDefinition definition, Rectangle r)
        {
            using (var brush = definition?.CreateBrush(r))
                if (brush != null) g.FillRectangle(brush, r);
        }

        private void Outline(Graphics g, PenDefinition definition, Rectangle r)
        {
            using (var pen = definition?.CreatePen(BorderWidth))
                if (pen != null) g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1);
        }
    }
}
