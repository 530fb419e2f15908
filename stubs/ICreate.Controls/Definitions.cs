// Stand-in for the ICreate.Controls library: the enums and brush/pen descriptions its bars are styled with.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace ICreate.Controls.Bars
{
    public enum BrushStyle { Solid, InternalGradient }

    public enum FadeDirection { None, Horizontal, Vertical }

    public enum Justification { Near, Center, Far }

    public enum Position { Top, Bottom, Left, Right }

    public enum ButtonBarPosition { Top, Bottom, BarHorizontal }

    public enum ButtonBarStyle { Corporate }

    /// <summary>Border width in pixels.</summary>
    public enum BorderWidth { None, Thin, Medium, Thick }

    /// <summary>A fill: one colour, or a gradient from the first colour to the fourth.</summary>
    public class BrushDefinition
    {
        private readonly BrushStyle style;
        private readonly Color start, end;
        private readonly FadeDirection fade;

        public BrushDefinition(BrushStyle style, Color color1, byte alpha1, Color color2, byte alpha2, FadeDirection fade,
            Color color3, byte alpha3, Color color4, byte alpha4)
        {
            this.style = style;
            this.fade = fade;
            start = color1.IsEmpty ? color1 : Color.FromArgb(alpha1, color1);
            end = color4.IsEmpty ? start : Color.FromArgb(alpha4, color4);
        }

        /// <summary>Nothing when the definition has no colour.</summary>
        internal Brush CreateBrush(Rectangle bounds)
        {
            if (start.IsEmpty || bounds.Width <= 0 || bounds.Height <= 0) return null;
            if (style == BrushStyle.Solid || fade == FadeDirection.None) return new SolidBrush(start);
            return new LinearGradientBrush(bounds, start, end, fade == FadeDirection.Horizontal ? LinearGradientMode.Horizontal : LinearGradientMode.Vertical);
        }
    }

    public class PenDefinition
    {
        private readonly Color color;

        public PenDefinition(Color color, byte alpha)
        {
            this.color = color.IsEmpty ? color : Color.FromArgb(alpha, color);
        }

        /// <summary>Nothing when the definition has no colour.</summary>
        internal Pen CreatePen(int width) => color.IsEmpty || width <= 0 ? null : new Pen(color, width);
    }

    /// <summary>Picture settings of a SuperPanel as stored in form resources.</summary>
    [Serializable]
    public class ImageSource { }

    /// <summary>Which corners of a SuperPanel are rounded, as stored in form resources.</summary>
    [Serializable]
    public class Rounding { }
}
