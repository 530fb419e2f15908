using System;
using System.Windows;
using System.Windows.Media;

namespace GaldaLor.Synergy.Resources
{
    /// <summary>
    /// Defines the static base class for all resource collections.
    /// </summary>
    public abstract class ResourceCollection
    {
        /// <summary>
        /// Gets the image for the specified key.
        /// </summary>
        /// <param name="key">The resource key.</param>
        /// <param name="resources">The resource dictionary.</param>
        /// <returns>The image.</returns>
        protected static ImageSource GetImage(string key, ResourceDictionary resources)
        {
            // try to load the image for the specified key
            ImageSource image = resources[key] as ImageSource;

            // return image
            return image;
        }

        /// <summary>
        /// Gets the resource dictionary.
        /// </summary>
        /// <param name="resourceDictionaryUri">The relative URI of the resource dictionary.</param>
        /// <returns>The resource dictionary.</returns>
        /// <remarks>
        /// A URI should be absolute (meaning that is starts with a '/'), so that it works OK, except when used in a ResourceSet.
        /// </remarks>
        protected static ResourceDictionary CreateResourceDictionary(string resourceDictionaryUri)
        {
            // create resource dictionary
            return CreateResourceDictionary(new Uri(resourceDictionaryUri, UriKind.Relative));
        }

        /// <summary>
        /// Gets the resource dictionary.
        /// </summary>
        /// <param name="resourceDictionaryUri">The URI of the resource dictionary.</param>
        /// <returns>The resource dictionary.</returns>
        protected static ResourceDictionary CreateResourceDictionary(Uri resourceDictionaryUri)
        {
            // ensure that WPF is loaded and fully initialized, since a resource dictionary fails to load otherwise
            EnsureThatWpfIsLoadedAndFullyInitialized();

            // create resource dictionary
            return new ResourceDictionary()
            {
                Source = resourceDictionaryUri
            };
        }

        /// <summary>
        /// Ensures that WPF is loaded and fully initialized.
        /// </summary>
        /// <remarks>
        /// It seems as if we need to load some code from WPF before we may use a resource dictionary in a program. If this code is not executed,
        /// an exception may get thrown, because the resource dictionary is not a DispatcherObject.
        /// </remarks>
        private static void EnsureThatWpfIsLoadedAndFullyInitialized()
        {
            // try to create an element
            new FrameworkElement();
        }
    }
}
