/*
 * The program's own icons (the application icon, the large logo and the grid header background)
 * as static ImageSource properties, read from CommonIconResources.xaml in this assembly like the
 * other resource collections. A missing key comes back as null.
 */
using System.Windows;
using System.Windows.Media;

namespace GaldaLor.Synergy.Resources
{
    /// <summary>
    /// Defines the resource collection that contains the program's icons.
    /// </summary>
    public class Icons : ResourceCollection
    {
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/CommonIconResources.xaml");

        public static ImageSource GaldaLorIcon
        {
            get { return GetImage("GaldaLorIcon", resources); }
        }

        public static ImageSource GaldaLorLogoIconLarge
        {
            get { return GetImage("GaldaLorLogoIconLarge", resources); }
        }

        public static ImageSource GridViewHeader_bg
        {
            get { return GetImage("GridViewHeader_bg", resources); }
        }
    }
}
