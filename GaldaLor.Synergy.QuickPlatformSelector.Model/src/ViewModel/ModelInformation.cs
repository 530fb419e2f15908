/*
 * Describes a platform's model number, operating system version, drive and raw TB limits, and a
 * display image.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System;

    [Serializable]
    public class ModelInformation
    {
        /// <summary>
        /// Marked NonSerialized, so binary serialization skips the image. A deserialized instance,
        /// such as a saved selected model, has a null Image until it is set again.
        /// </summary>
        [NonSerialized]
        private object image;

        public ModelInformation()
        {

        }

        public ModelInformation(string modelNumber, string ontapVersion, int maxDisks, int maxRaw_TB, object image)
        {
            this.ModelNumber = modelNumber;
            this.OntapVersion = ontapVersion;
            this.MaximumDisks = maxDisks;
            this.MaximumRaw_TB = maxRaw_TB;
            this.Image = image;
        }

        public string ModelNumber { get; set; }
        public string OntapVersion { get; set; }
        public int MaximumDisks { get; set; }
        public int MaximumRaw_TB { get; set; }
        public object Image { 
            get
            {
                return image;
            }
            set
            {
                image = value;
            }
        }
    }
}
