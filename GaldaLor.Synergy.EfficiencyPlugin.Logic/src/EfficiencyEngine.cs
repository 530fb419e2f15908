/*
 * Keeps the set of named workloads and the solution options, and turns them into hardware results
 * per vendor and per year, on demand. A results request goes through a cache keyed by vendor name
 * and year. On a miss it builds a ResultsForYearForVendor. Before that, it computes a year-3
 * result once, so the biggest storage model at each site can serve as the model hint for sites
 * that lack a full request. Any change to a workload, to the workload set or to the options clears
 * every cache and the sensed year-3 result, so the next request recomputes from scratch. Option
 * changes also push the OS version string into each workload and switch whether its compression
 * properties are read-only.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Collections.ObjectModel;
    using System.Linq;
    using System.Runtime.Serialization;
    using GaldaLor.Synergy.CommonMath;

    /// <summary>Produces <see cref="ResultsForYearForVendor"/> by orchestrating one or more
    /// <see cref="IUseCase"/> workloads.</summary>
    [Serializable]
    public class EfficiencyEngine {
        /// <summary>
        /// Workloads keyed by name; the key is the name the workload had when AddUseCase ran.
        /// </summary>
        private Dictionary<string, IUseCase> useCases;
        private SolutionOptions options;
        [NonSerialized]
        private Dictionary<int, ResultsForYearForVendor> oldResults;
        [NonSerialized]
        private Dictionary<string, Dictionary<int, ResultsForYearForVendor>> vendorSpecificOldResults;
        [NonSerialized]
        private ResultsForYearForVendor sensedEndOfYear3;
        /// <summary>
        /// True only while SenseEndOfYear3HardwareForVendor runs. It stops the nested results build
        /// from sensing again, and it keeps GetModelHint from using the sensed result during that
        /// build.
        /// </summary>
        private bool sensingHardware;

        /// <summary>
        /// Event handlers live in NonSerialized fields, so every subscriber of these events is
        /// dropped by serialization and must subscribe again afterwards.
        /// </summary>
        [NonSerialized]
        private PropertyChangedEventHandler _PropertyChanged;
        public event PropertyChangedEventHandler PropertyChanged {
            add    { _PropertyChanged += value; }
            remove { if (_PropertyChanged != null) _PropertyChanged -= value; }
        }

        [NonSerialized]
        private CalculateResultsHandler _CalculateResultsStarting;
        public event CalculateResultsHandler CalculateResultsStarting
        {
            add { _CalculateResultsStarting += value; }
            remove { if (_CalculateResultsStarting != null) _CalculateResultsStarting -= value; }
        }

        [NonSerialized]
        private CalculateResultsHandler _CalculateResultsFinished;
        public event CalculateResultsHandler CalculateResultsFinished
        {
            add { _CalculateResultsFinished += value; }
            remove { if (_CalculateResultsFinished != null) _CalculateResultsFinished -= value; }
        }

        [NonSerialized]
        private Action<bool> _IsExceptionOccurred;
        public event Action<bool> IsExceptionOccurred
        {
            add { _IsExceptionOccurred += value; }
            remove { if (_IsExceptionOccurred != null) _IsExceptionOccurred -= value; }
        }

        [NonSerialized]
        private SiteHardwareDeterminationFailedHandler _SiteHardwareDeterminationFailed;
        public event SiteHardwareDeterminationFailedHandler SiteHardwareDeterminationFailed
        {
            add { _SiteHardwareDeterminationFailed += value; }
            remove { if (_SiteHardwareDeterminationFailed != null) _SiteHardwareDeterminationFailed -= value; }
        }

        public bool ModifiedByUser { get; set; }

        /// <summary>
        /// The caches must exist before Clear runs, because Clear calls InvalidateResults, which
        /// clears them. The options are created last, and their change notifications are wired to
        /// SolutionOptions_PropertyChanged.
        /// </summary>
        internal EfficiencyEngine() {
            this.useCases = new Dictionary<string, IUseCase>();
            this.oldResults = new Dictionary<int, ResultsForYearForVendor>();
            this.vendorSpecificOldResults = new Dictionary<string, Dictionary<int, ResultsForYearForVendor>>();
            this.sensedEndOfYear3 = null;
            this.sensingHardware = false;
            this.PlatformModelRequests = new List<PlatformModelRequest>();
            this.Vendors = Enumerable.Empty<IVendor>();
            this.UseCaseFactories = Enumerable.Empty<IUseCaseFactory>();
            Clear();
            InvalidateResults();
            options = new SolutionOptions();
            options.PropertyChanged += SolutionOptions_PropertyChanged;
        }
        
        public IEnumerable<IVendor> Vendors { get; set; }
        public IEnumerable<IUseCaseFactory> UseCaseFactories { get; set; }

        /// <summary>
        /// Each read returns a new snapshot, so callers never see later adds or removes and cannot
        /// change the set through it; the order follows the dictionary's enumeration.
        /// </summary>
        public ReadOnlyCollection<IUseCase> UseCases {
            // Return a copy of the collection with no tie to the original, because otherwise there appears
            // to be no way to trigger the PropertyChanged event to update the UI when the collection is changed.
            get { var useCaseCopy = new List<IUseCase>(useCases.Values);
                  return new ReadOnlyCollection<IUseCase>(useCaseCopy); }
        }

        public SolutionOptions Options { 
            get { return this.options; }
            set {
                if (this.options != null)
                    this.options.PropertyChanged -= SolutionOptions_PropertyChanged;
                this.options = value;
                if (this.options != null) {
                    this.options.PropertyChanged += SolutionOptions_PropertyChanged;
                    SolutionOptions_PropertyChanged(this.options, new PropertyChangedEventArgs("Options"));
                }
            }
        }

        public int Count { get { return useCases.Count; } }

        public List<PlatformModelRequest> PlatformModelRequests { get; private set; }

        /// <summary>
        /// Removes all workloads, raises UseCases and clears all cached results.
        /// </summary>
        public void Clear() {
            useCases.Clear();
            OnPropertyChanged("UseCases");
            InvalidateResults();
        }

        /// <summary>
        /// Registers a workload and returns it. The workload must be a GenericUseCase, or the cast
        /// below throws. A name already used by a different workload throws ArgumentException.
        /// Adding the same instance again skips the name check and the version setup, but still
        /// raises UseCases and clears results.
        /// </summary>
        public IUseCase AddUseCase(IUseCase useCase) {
            if (false == useCases.ContainsValue(useCase)) {
                // Unless this is already in our dictionary, reject it if its name conflicts with something already there...
                if (useCases.ContainsKey(useCase.Name))
                    throw new ArgumentException("Name conflict", "useCase");

                useCase.DataOntapVersion = this.options.DataONTAPVersion;
                GenericUseCase genericUseCase = (GenericUseCase)useCase;

                // Compression stays editable only when the options' version (with Auto, the default release) is 8.0.1 or later;
                // otherwise the compression properties are made read-only.
                OntapVersion optionsVersion = this.options.DataONTAPVersion.Equals("Auto")
                    ? OntapVersion.FromVersionString((new PlatformModelRequest()).EffectiveRelease.Version)
                    : (OntapVersion)this.options.DataONTAPVersion;
                bool useCompression = !(optionsVersion < (OntapVersion)"8.0.1");
                SetReadonlyAttributeOfCompressionProperties(genericUseCase, useCompression);

                // ... and stick it into the dictionary
                useCases.Add(useCase.Name, useCase);
            }

            // Start watching for notifications
            useCase.PropertyChanged -= UseCase_PropertyChanged;
            useCase.PropertyChanged += UseCase_PropertyChanged;

            OnPropertyChanged("UseCases");
            InvalidateResults();
            return useCase;
        }

        /// <summary>
        /// Removes whatever workload is stored under useCase.Name. With notifyChange false,
        /// UseCases is not raised and cached results are not cleared, so the caller must do both
        /// after a batch of removals.
        /// </summary>
        public void RemoveUseCase(IUseCase useCase, bool notifyChange) {
            useCases.Remove(useCase.Name);
            useCase.PropertyChanged -= UseCase_PropertyChanged;
            if (notifyChange)
            {
                OnPropertyChanged("UseCases");
                InvalidateResults();
            }
        }

        /// <summary>
        /// Single throws unless exactly one vendor in Vendors is named GaldaLor.
        /// </summary>
        public ResultsForYearForVendor GetResultsForYearForGaldaLor(int yearsSincePurchase) {
            var galdalorVendor = Vendors.Single(v => v.Name.Equals("GaldaLor"));
            return GetResultsForVendorForYear(galdalorVendor, yearsSincePurchase);
        }

        /// <summary>
        /// Results are built at most once per vendor name and year between invalidations. For
        /// example, asking for year 2 twice builds it once. A null from a failed build is returned
        /// again without a retry.
        /// </summary>
        public ResultsForYearForVendor GetResultsForVendorForYear(IVendor vendor, int yearsSincePurchase) {
            var cache = GetOrCreateVendorResultCache(vendor);
            if (false == cache.ContainsKey(yearsSincePurchase)) {
                cache[yearsSincePurchase] = GetFreshResultsForYearForVendor(vendor, yearsSincePurchase);
            }
            return cache[yearsSincePurchase];
        }

        private Dictionary<int,ResultsForYearForVendor> GetOrCreateVendorResultCache(IVendor vendor) {
            var key = vendor.Name;
            if (this.vendorSpecificOldResults.ContainsKey(key)) {
                return this.vendorSpecificOldResults[key];
            } else {
                var cache = new Dictionary<int, ResultsForYearForVendor>();
                this.vendorSpecificOldResults[key] = cache;
                return cache;
            }
        }

        /// <summary>
        /// Builds one result and raises CalculateResultsStarting and CalculateResultsFinished
        /// around it. A SiteHardwareDeterminationException becomes a null result plus a
        /// SiteHardwareDeterminationFailed event; any other exception propagates and skips the
        /// Finished event.
        /// </summary>
        private ResultsForYearForVendor GetFreshResultsForYearForVendor(IVendor vendor, int yearsSincePurchase)
        {
            // Example: a first request for year 1 runs this method again to build year 3 for the
            // same vendor, with its own Starting and Finished events. It stores that result in
            // sensedEndOfYear3, then builds year 1 with hints drawn from it. If the year-3 build
            // fails, sensedEndOfYear3 stays null and the next fresh build tries sensing again.
            if (ShouldSenseHardware())
                SenseEndOfYear3HardwareForVendor(vendor);
            OnCalculateResultsStarting();
            ResultsForYearForVendor results;
            try
            {
                results = new ResultsForYearForVendor(vendor, yearsSincePurchase, this.UseCases, GetModelHint);
                if (_IsExceptionOccurred != null)
                {
                    _IsExceptionOccurred(true);
                }
            }
            catch (SiteHardwareDeterminationException error)
            {
                results = null;
                if (_SiteHardwareDeterminationFailed != null)
                {
                    _SiteHardwareDeterminationFailed(this, new SiteHardwareDeterminationFailedEventArgs(error));
                }
                if (_IsExceptionOccurred != null)
                {
                    _IsExceptionOccurred(false);
                }
            }
            OnCalculateResultsFinished();
            return results;
        }

        private bool ShouldSenseHardware() {
            return sensingHardware == false
                && sensedEndOfYear3 == null;
        }

        /// <summary>
        /// The finally resets the flag even when the nested build throws; a flag left true would
        /// stop ShouldSenseHardware from ever allowing sensing again.
        /// </summary>
        private void SenseEndOfYear3HardwareForVendor(IVendor vendor)
        {
            try
            {
                this.sensingHardware = true;
                this.sensedEndOfYear3 = GetFreshResultsForYearForVendor(vendor, 3);
            }
            finally
            {
                this.sensingHardware = false;
            }
        }

        /// <summary>
        /// Model hint handed to each results build for a site. A request that names both a release
        /// and a model wins outright. Otherwise, once a year-3 result has been sensed, the biggest
        /// model in use at that site in year 3 and its release are returned, with the request's
        /// site basis and shelf class kept.
        /// </summary>
        private PlatformModelRequest GetModelHint(Site site, StoragePool pool)
        {
            if (site == null)
                throw new ArgumentNullException("site");
            var request = GetEffectivePlatformModelRequest(site);

            var requestedModelOS = (request != null
                && request.RequestedRelease != null
                && request.RequestedModel != null);

            if (requestedModelOS)
                return request;
            else {
                if (this.SensedEndOfYear3HardwareIsAvailable()) {
                    var modelRow = this.FindBiggestModelInUseInSensedHardware(site);
                    if (modelRow == null)
                        return request;
                    if(request == null) {
                        return new PlatformModelRequest {
                            SiteBasis = null,
                            ShelfClass = GaldaLor.Synergy.Data.ShelfClass.NotSpecified,
                            RequestedRelease = modelRow.OperatingSystemReleaseRow,
                            RequestedModel = modelRow.PlatformModelRow,
                        };
                    } else {
                        return new PlatformModelRequest {
                            SiteBasis = request.SiteBasis,
                            ShelfClass = request.ShelfClass,
                            RequestedRelease = modelRow.OperatingSystemReleaseRow,
                            RequestedModel = modelRow.PlatformModelRow,
                        };
                    }
                }
                else
                    return request;
            }
        }

        private PlatformModelRequest GetEffectivePlatformModelRequest(Site site)
        {
            // Picks the request for this site's basis, else the one with no basis, else an empty
            // request, so the result is never null. SingleOrDefault throws if two requests share a
            // basis or if two have none.
            PlatformModelRequest siteSpecificRequest = PlatformModelRequests.SingleOrDefault(request => (request.SiteBasis.HasValue)? (request.SiteBasis == site.Basis): false);
            PlatformModelRequest defaultRequest = PlatformModelRequests.SingleOrDefault(request => !request.SiteBasis.HasValue);
            PlatformModelRequest nullRequest = new PlatformModelRequest { RequestedRelease = null, RequestedModel = null, ShelfClass = GaldaLor.Synergy.Data.ShelfClass.NotSpecified };
            return  siteSpecificRequest ?? defaultRequest ?? nullRequest;
        }

        private bool SensedEndOfYear3HardwareIsAvailable()
        {
            return sensingHardware == false && sensedEndOfYear3 != null ;
        }

        /// <summary>
        /// Finds the site's hardware in the sensed year-3 result by basis; Single throws unless
        /// exactly one site matches. Among that site's storage systems it then picks the bound
        /// platform-and-OS row with the largest MaxRawCapacity_GB, ignoring null tags.
        /// </summary>
        private GaldaLor.Synergy.Data.DM.BoundPlatformOSRow FindBiggestModelInUseInSensedHardware(Site site)
        {
            var siteHardware = sensedEndOfYear3.SiteHardwareForAllSites.Single(siteHardware_ => siteHardware_.Site.Basis == site.Basis);
            if (siteHardware.SummarizeStorageSystemInformation().Count() == 0)
                return null;
            var largestBoundPlatformAndOS =
                siteHardware
                .SummarizeStorageSystemInformation()
                .Select(sysInfo => (GaldaLor.Synergy.Data.DM.BoundPlatformOSRow)(sysInfo.Tag))
                .Where(bp => null != bp)
                .OrderBy(bp => bp.MaxRawCapacity_GB)
                .Reverse().FirstOrDefault();
            return largestBoundPlatformAndOS;
        }

        #region INotifyPropertyChanged
        void OnCalculateResultsStarting() {
            if (_CalculateResultsStarting != null)
            {
                _CalculateResultsStarting(this, new EventArgs());
            }
        }

        void OnCalculateResultsFinished() {
            if (_CalculateResultsFinished != null)
            {
                _CalculateResultsFinished(this, new EventArgs());
            }
        }

        void OnPropertyChanged(string name) {
            // Send a PropertyChanged event to myself, and to anybody who subscribes.
            if (_PropertyChanged != null) {
                this._PropertyChanged(this, new PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// Clears every cached result and the sensed year-3 result, and marks the solution as
        /// modified by the user. It then raises Results so bound views fetch again.
        /// </summary>
        public void InvalidateResults() {
            ModifiedByUser = true;
            this.oldResults.Clear();
            this.vendorSpecificOldResults.Clear();
            this.sensedEndOfYear3 = null;
            OnPropertyChanged("Results");
        }
        
        /// <summary>
        /// Any property change on a registered workload, whatever the property, clears all results.
        /// </summary>
        private void UseCase_PropertyChanged(object sender, PropertyChangedEventArgs e) {
            InvalidateResults();
        }

        /// <summary>
        /// With the option set to Auto, the compression test falls back to the release of a default
        /// PlatformModelRequest. The option string itself, Auto included, is still copied to every
        /// workload. The loop casts each workload to GenericUseCase.
        /// </summary>
        void SolutionOptions_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            GaldaLor.Synergy.CommonMath.OntapVersion defaultPlatformOntapVersion = GaldaLor.Synergy.CommonMath.OntapVersion.FromVersionString((new PlatformModelRequest()).EffectiveRelease.Version);
            if(!this.Options.DataONTAPVersion.Equals("Auto"))
                defaultPlatformOntapVersion = GaldaLor.Synergy.CommonMath.OntapVersion.FromVersionString(this.Options.DataONTAPVersion);

            bool useCompression = !(defaultPlatformOntapVersion < (GaldaLor.Synergy.CommonMath.OntapVersion)"8.0.1");
            foreach (GenericUseCase pair in UseCases)
            {
                pair.DataOntapVersion = this.Options.DataONTAPVersion;
                SetReadonlyAttributeOfCompressionProperties(pair, useCompression);
            }
            OnPropertyChanged("SolutionOptions");
            OnPropertyChanged("UseCases");
            InvalidateResults();
        }

        /// <summary>
        /// Sets the provisioning flag and switches the ReadOnlyAttribute of the two named
        /// properties. Both properties must exist on the workload's type and carry a
        /// ReadOnlyAttribute, or the lookup yields null and throws.
        /// </summary>
        private void SetReadonlyAttributeOfCompressionProperties(GenericUseCase useCase, bool useCompression)
        {
            useCase.WorkloadProvisioningOptions.CompressionOptionAvailable = useCompression;
            PropertyDescriptorCollection propertyDescriptorCollection = TypeDescriptor.GetProperties(useCase.GetType());
            SetReadonlyAttributeOfProperty(propertyDescriptorCollection["Compression_Percent"], useCase, useCompression);
            SetReadonlyAttributeOfProperty(propertyDescriptorCollection["DeduplicationPlusCompression_Percent"], useCase, useCompression);
        }

        /// <summary>
        /// The descriptors come from TypeDescriptor.GetProperties for the type, not the instance.
        /// The attribute object being changed is therefore the type's own metadata, and the
        /// read-only state applies to every workload of that type. ReadOnlyAttribute has no setter,
        /// so its private isReadOnly field is written through reflection.
        /// </summary>
        private void SetReadonlyAttributeOfProperty(PropertyDescriptor propertyDescriptor, GenericUseCase useCase, bool useCompression)
        {
            ReadOnlyAttribute attribute = (ReadOnlyAttribute)propertyDescriptor.Attributes[typeof(ReadOnlyAttribute)];
            System.Reflection.FieldInfo field = attribute.GetType().GetField("isReadOnly", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                ?? attribute.GetType().GetField("<IsReadOnly>k__BackingField", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance); // Mono's name
            field.SetValue(attribute, !useCompression);
        }

        #endregion

        /// <summary>
        /// The NonSerialized caches come back null after deserialization, so they are recreated
        /// empty and the sensed result is cleared. Options are created if the stream held none.
        /// Their handlers are NonSerialized too, so the options and use cases are watched again.
        /// </summary>
        [OnDeserialized]
        protected void OnDeserialized(StreamingContext context) {
            this.oldResults = new Dictionary<int, ResultsForYearForVendor>();
            this.vendorSpecificOldResults = new Dictionary<string, Dictionary<int, ResultsForYearForVendor>>();
            this.sensedEndOfYear3 = null;
            if (this.options == null)
                this.options = new SolutionOptions();
            this.options.PropertyChanged += SolutionOptions_PropertyChanged;
            ((IDeserializationCallback)this.useCases).OnDeserialization(this); // fills the dictionary now, not after this method
            foreach (IUseCase useCase in this.useCases.Values)
                useCase.PropertyChanged += UseCase_PropertyChanged;
        }
    }
}
