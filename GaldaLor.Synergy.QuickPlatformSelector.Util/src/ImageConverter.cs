/*
 * Turns a System.Drawing image into a WPF BitmapImage by writing it as BMP into memory and
 * decoding it from there.
 */
using System.Windows.Media.Imaging;
using System.Drawing;
using System.IO;
using System.Drawing.Imaging;
namespace GaldaLor.Synergy.QuickPlatformSelector.Util
{
    public class ImageConverter
    {
        public static BitmapImage ConvertImageToWPF(System.Drawing.Image img)
        {
            MemoryStream memory = new MemoryStream();
            img.Save(memory, ImageFormat.Bmp);
            // Save leaves the position at the end, so rewinding lets the decoder read the bitmap
            // from its first byte.
            memory.Seek(0, SeekOrigin.Begin);
            BitmapImage bitmap = new BitmapImage();
            bitmap.BeginInit();
            bitmap.StreamSource = memory;
            bitmap.EndInit();
            return bitmap; 
        }
 
    }
}
