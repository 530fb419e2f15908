/*
 * Pictures of storage platforms, read from PlatformImageResources.xaml in this assembly. A
 * platform is looked up by each of its identifiers in turn (model name, then family name); when
 * none has a picture, the generic one for its height in rack units ("Generic3U", "Generic6U") is
 * taken, and null when there is none for that height either.
 */
using System.Collections.Generic;
using System.Windows;
using System.Windows.Media;

namespace GaldaLor.Synergy.Resources
{
    public class PlatformImages : ResourceCollection
    {
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/PlatformImageResources.xaml");

        public static ImageSource GetPlatformImageByNameWithFallback(decimal rackUnits, IEnumerable<string> identifiers)
        {
            foreach (string identifier in identifiers)
            {
                ImageSource image = GetImage(identifier, resources);
                if (image != null)
                {
                    return image;
                }
            }
            return GetImage(string.Format("Generic{0:0}U", rackUnits), resources);
        }
    }
}
