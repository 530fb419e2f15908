/*
 * Describes a platform model for display: its name, operating-system version, disk limit, raw TB
 * limit and an image. The class is serializable for saved inputs, but the image sits in a
 * non-serialized field, so after deserialization Image is null and must be set again.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;

    [Serializable]
    public class ModelInformation
    {
        public ModelInformation()
        {
        }

        /// <summary>
        /// Sets every member at once; the parameterless constructor leaves them all at their
        /// defaults for object-initializer use.
        /// </summary>
        public ModelInformation(string modelNumber, string ontapVersion, int maxDisks, int maxRaw_TB, object image)
        {
            ModelNumber = modelNumber;
            OntapVersion = ontapVersion;
            MaximumDisks = maxDisks;
            MaximumRaw_TB = maxRaw_TB;
            Image = image;
        }

        public string ModelNumber { get; set; }
        public string OntapVersion { get; set; }
        public int MaximumDisks { get; set; }
        public int MaximumRaw_TB { get; set; }

        [NonSerialized]
        private object image;

        public object Image
        {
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
