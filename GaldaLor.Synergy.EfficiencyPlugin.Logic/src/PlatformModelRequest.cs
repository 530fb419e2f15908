/*
 * Holds one hardware request made of an optional platform model, an optional operating system
 * release, a shelf class and an optional site basis. EffectiveRelease and VersionedPlatform derive
 * a concrete release, or a platform/OS pairing, from those choices. Custom serialization stores
 * the rows by key (the model by Name, the release by Version) along with the enum names. The
 * deserializing constructor looks the rows up again through LazyDataManagerLoader.DataManager, so
 * that data must be loaded and must contain the saved keys.
 */
using System;
using System.Linq;
using System.Text;

using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Denotes a request for hardware to satisfy capacity requirements in a site.
    /// </summary>
    [Serializable]
    public class PlatformModelRequest : ISerializable
    {


        #region Private data

        /// <summary>
        /// These keys are shared by GetObjectData and the deserializing constructor; renaming one
        /// breaks reading data saved under the old key.
        /// </summary>
        private const string PlatformModelToken = "PlatformModel";
        private const string OperatingSystemReleaseToken = "OperatingSystemRelease";
        private const string ShelfClassToken = "ShelfClass";
        private const string SiteBasisToken = "SiteBasis";

        #endregion


        #region Properties

        /// <summary>
        /// Gets or sets the site basis of the request, if any.
        /// </summary>
        public SiteBasis? SiteBasis { get; set; }

        /// <summary>
        /// Constructs a default platform model request.
        /// </summary>
        public PlatformModelRequest()
        {
            // A new request asks for no particular shelf class.
            ShelfClass = ShelfClass.None;
        }

        /// <summary>
        /// Gets the requested operating system release.  
        /// May be null if no particular operating system release is requested.
        /// </summary>
        public OperatingSystemReleaseRow RequestedRelease { get; set; }

        /// <summary>
        /// Gets the requested platform model.
        /// May be null if no particular platform model is requested.
        /// </summary>
        public PlatformModelRow RequestedModel { get; set; }


        /// <summary>
        /// Gets the effective operating system release of the request (or default).
        /// </summary>
        public OperatingSystemReleaseRow EffectiveRelease
        {
            get
            {
                // Falls back in order: the requested release; with no model, the first of
                // StorEffCompatibilityTracker.SupportedReleases; with a model, the first release
                // supported for that model. First throws if the chosen list is empty.
                if (RequestedRelease != null)
                {
                    return RequestedRelease;
                }
                else if (RequestedModel == null)
                {
                    return StorEffCompatibilityTracker.SupportedReleases.First();
                }
                else
                {
                    return StorEffCompatibilityTracker.GetSupportedReleases(RequestedModel).First();
                }
            }
        }

        /// <summary>
        /// Gets the requested shelf class.
        /// </summary>
        public ShelfClass ShelfClass { get; set; }
        #endregion

        #region Private support code

        /// <summary>
        /// Gets either the requested release of the requsted versioned platform, or null if there 
        /// is no sufficient specification.
        /// </summary>
        public BoundPlatformOSRow VersionedPlatform
        {
            get
            {
                if (RequestedRelease != null && RequestedModel != null)
                {
                    // Platforms is indexed by model Name, which gives this release's pairing for
                    // the requested model. The getter returns null unless both the release and the
                    // model are set.
                    return RequestedRelease.Platforms[RequestedModel.Name];
                }
                else
                {
                    return null;
                }
            }
            set
            {
                // Setting a pairing splits it into its release and its model; setting null clears
                // both.
                if (value != null)
                {
                    this.RequestedRelease = value.OperatingSystemReleaseRow;
                    this.RequestedModel = value.PlatformModelRow;
                }
                else
                {
                    this.RequestedRelease = null;
                    this.RequestedModel = null;
                }
            }
        }

        #endregion

        #region Serialization/Deserialization

        /// <summary>
        /// Reads back the four values that GetObjectData writes; an empty model or release string
        /// leaves that property null.
        /// </summary>
        public PlatformModelRequest(SerializationInfo info, StreamingContext context)
        {
            ShelfClass = (ShelfClass)Enum.Parse(typeof(ShelfClass), info.GetString(ShelfClassToken));

            string requestedModelName = info.GetString(PlatformModelToken);

            if (!String.IsNullOrEmpty(requestedModelName))
            {
                // The model is found by its Name through the PlatformModel table indexer.
                this.RequestedModel = LazyDataManagerLoader.DataManager.PlatformModel[requestedModelName];
            }

            string operatingSystemReleaseVersion = info.GetString(OperatingSystemReleaseToken);

            if (!String.IsNullOrEmpty(operatingSystemReleaseVersion))
            {
                // Single throws unless exactly one release row has the saved Version.
                RequestedRelease = LazyDataManagerLoader.DataManager.
                    OperatingSystemRelease.
                    Where(os => os.Version.Equals(operatingSystemReleaseVersion)).Single();
            }

            string shelfClassName = info.GetString(ShelfClassToken);

            // Enum.Parse throws if the stored name is not a ShelfClass member.
            ShelfClass = (ShelfClass)Enum.Parse(typeof(ShelfClass), shelfClassName);

            string siteBasisStrValue = info.GetString(SiteBasisToken);

            // GetObjectData writes an empty string for a null SiteBasis, and that maps back to
            // null here.
            if(!String.IsNullOrEmpty(siteBasisStrValue))
            {
                this.SiteBasis = (SiteBasis)Enum.Parse(typeof(SiteBasis), siteBasisStrValue);
            }
            else
            {
                this.SiteBasis = null;
            }
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            // A null model or release is written as an empty string, which the constructor reads
            // back as null.
            string requestedModel = RequestedModel == null ? String.Empty : RequestedModel.Name;

            info.AddValue(PlatformModelToken, requestedModel);

            string requestedRelease = RequestedRelease == null ? String.Empty : RequestedRelease.Version;

            info.AddValue(OperatingSystemReleaseToken, requestedRelease);

            info.AddValue(ShelfClassToken, ShelfClass.ToString());

            // Nullable ToString gives an empty string when SiteBasis has no value.
            info.AddValue(SiteBasisToken, SiteBasis.ToString());
        }
        #endregion
    }
}
