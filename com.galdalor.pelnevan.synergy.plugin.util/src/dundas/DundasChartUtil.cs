/*
 * Renders a chart into a new bitmap of a given pixel size by painting it with the chart's print
 * painting onto the bitmap's graphics; the caller owns the returned bitmap.
 */
using System.Drawing;

using Dundas.Charting.WinControl;

namespace com.galdalor.pelnevan.synergy.plugin.util.dundas {
    public class DundasChartUtil {

        private static DundasChartUtil  dcuInstance = null;
        private static object           objLock     = new object();
        public  static DundasChartUtil  Instance {
            get {
                lock (objLock) {
                    if (dcuInstance == null) {
                        dcuInstance = new DundasChartUtil();
                    }
                    return dcuInstance;
                }
            }
        }
        private DundasChartUtil() { }

        /// <summary>
        /// A null chart gives null, and the whole bitmap is the paint area; a width or height of
        /// zero makes the Bitmap constructor throw.
        /// </summary>
        public Bitmap RenderChartBitmap(Chart chart, int pixWidth, int pixHeight) {
            Bitmap bitmap = null;
            if (chart != null) {
                bitmap      = new Bitmap(pixWidth, pixHeight);
                Graphics graphics = Graphics.FromImage(bitmap);
                chart.Printing.PrintPaint(graphics, new Rectangle(0, 0, bitmap.Width, bitmap.Height));
                graphics.Dispose();
            }
            return bitmap;
        }
    }
}
