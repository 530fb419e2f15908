// Stand-in for the ICreate.Controls library: a panel with a coloured border and an optional title.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ICreate.Controls.Bars
{
    /// <summary>
    /// Paints TitleText at (4, 4) and a border whose pen width is the BorderWidth ordinal (Thin 1,
    /// Thick 3); the picture and rounding properties are only stored.
    /// </summary>
    public class SuperPanel : Panel, ISupportInitialize
    {
        public SuperPanel()
        {
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        public Color BorderColor { get; set; }
        public BorderWidth BorderWidth { get; set; }
        public string TitleText { get; set; }
        public Font TitleFont { get; set; }
        public Rounding RoundingCorners { get; set; }
        public ImageSource Image { get; set; }
        public Rectangle ImageBounds { get; set; }
        public bool ImageFile { get; set; }
        public ImageSource Animation { get; set; }
        public Rectangle AnimationBounds { get; set; }
        public bool AnimationFile { get; set; }
        public ImageSource Watermark { get; set; }
        public Rectangle WatermarkBounds { get; set; }
        public bool WatermarkFile { get; set; }

        public void BeginInit() { }

        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!string.IsNullOrEmpty(TitleText))
                TextRenderer.DrawText(e.Graphics, TitleText, TitleFont ?? Font, new Point(4, 4), ForeColor);
            int width = (int)BorderWidth;
            if (width > 0 && !BorderColor.IsEmpty)
                using (var pen = new Pen(BorderColor, width))
                    e.Graphics.DrawRectangle(pen, width / 2, width / 2, Width - width, Height - width);
        }
    }
}
