/*
 * Pictures of disk shelves, read from ShelfImageResources.xaml in this assembly: the picture of
 * the named shelf, or the generic one when that shelf has none.
 */
using System.Windows;
using System.Windows.Media;

namespace GaldaLor.Synergy.Resources
{
    public class ShelfImages : ResourceCollection
    {
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/ShelfImageResources.xaml");

        public static ImageSource GetShelfImageByNameWithFallback(string shelfName)
        {
            return GetImage(shelfName, resources) ?? GetImage("GenericShelf", resources);
        }
    }
}
