/*
 * Converts a shape's size on the slide into pixel dimensions for a bitmap, using the resolution of
 * a new 10×10 bitmap.
 */
using System;
using System.Drawing;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class SlideHelper
    {
        public static Size GetBitmapSize(this Shape shape)
        {
            // Treat wonky resolution issues.
            var bmpdummy = new Bitmap(10, 10);

            var toPixels = new Func<int, float, int>((pptsize, resolution) =>
            {
                // Rounding happens before scaling, so results are whole multiples of the
                // resolution: at resolution 96, a width of 5720 gives Round(10) × 96 = 960.
                double inches = Math.Round(pptsize / 572.0);
                return (int)(inches * (resolution > 0 ? resolution : 96)); // Mono's new bitmaps have no resolution
            });

            var target = new Size(toPixels(shape.Width, bmpdummy.HorizontalResolution)
                                    , toPixels(shape.Height, bmpdummy.VerticalResolution));
            bmpdummy.Dispose();
            return target;
        }
    }
}
