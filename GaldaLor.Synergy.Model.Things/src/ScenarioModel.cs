/*
 * Keeps a scenario's objects in the model's storage and exposes them through a single ScenarioRoot
 * object stored alongside them. The root holds a serialized change counter and the tool usage
 * information. It also receives, from the index registry, lazily built collections of all storage
 * systems, requirements and preserved tool states. The constructor attaches the registry, then
 * reuses a stored root or creates a new one, and wires every indexed-collection change to
 * increment the counter. Comparing ChangeCount with LastChangeCount therefore shows whether
 * anything has changed since construction, or since the caller last updated the baseline.
 */
namespace GaldaLor.Synergy.Model.Things
{
    using System;
    using System.Linq;
    using System.Runtime.Serialization;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.ModelSupport;

    public class ScenarioModel : SimpleModel
    {
        [Serializable]
        [AutoNotifyPropertyChanged]
        private class ScenarioRoot : BelongsToScenario, IWantToRegisterIndexes
        {
            /// <summary>
            /// The index collections are not serialized and exist only after DeclareIndexes has
            /// run. Before that the Lazy fields are null, and the collection getters fail.
            /// </summary>
            [NonSerialized]
            private Lazy<INotifiableCollection<StorageSystem>> storageSystems;
            [NonSerialized]
            private Lazy<INotifiableCollection<PreservedToolState>> preservedToolStates;
            [NonSerialized]
            private Lazy<INotifiableCollection<Requirement>> requirements;
            /// <summary>
            /// This field is not marked NonSerialized, so the count is kept whenever the root is
            /// serialized.
            /// </summary>
            private long changeCount;
            private ToolUsageInformation toolUsageInformation;

            public ScenarioRoot(ScenarioModel model)
            {
                changeCount = 0;
                toolUsageInformation = new ToolUsageInformation(model);
            }

            public long ChangeCount
            {
                get { return changeCount; }
            }

            public void IncrementChangeCount()
            {
                ++changeCount;
            }

            /// <summary>
            /// Gets the tool usage information
            /// </summary>
            public ToolUsageInformation ToolUsageInformation
            {
                get { return toolUsageInformation; }
                internal set { toolUsageInformation = value; }
            }

            public INotifiableCollection<StorageSystem> StorageSystems
            {
                get { return storageSystems.Value; }
            }

            public INotifiableCollection<PreservedToolState> PreservedToolStates
            {
                get { return preservedToolStates.Value; }
            }

            public INotifiableCollection<Requirement> Requirements
            {
                get { return requirements.Value; }
            }

            void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
            {
                // Each predicate accepts every object, so each index holds all objects of its
                // type.
                storageSystems = registry.DeclareIndex<StorageSystem>(this, system => true);
                preservedToolStates = registry.DeclareIndex<PreservedToolState>(this, toolState => true);
                requirements = registry.DeclareIndex<Requirement>(this, req => true);
            }

            [OnDeserializing]
            public void OnDeserializing(StreamingContext streamingContext)
            {
                InitializeAspects();
            }
        }

        private ScenarioRoot root;
        [NonSerialized]
        private NotifiesIndexOfChangesToObservableCollection notifier;

        public ScenarioModel(IStoreObjectsForModels storage)
            : base(storage)
        {
            CreateAndAttachIndexRegistry();
            // SingleOrDefault throws if the storage holds more than one ScenarioRoot, so the model
            // relies on there being at most one.
            root = storage.OfType<ScenarioRoot>().SingleOrDefault();
            if (null == root)
            {
                CreateScenarioRoot();
            }
            else
            {
                // A loaded root may lack tool usage information, in which case it is recreated. In
                // either case its Model is set to this instance before the after-deserialization
                // fix-up runs. A newly created root skips the fix-up.
                if (null == root.ToolUsageInformation)
                {
                    root.ToolUsageInformation = new ToolUsageInformation(this);
                }
                root.ToolUsageInformation.Model = this;

                new FixesModelAfterDeSerialization(this).Fix();
            }
            // Sets the baseline equal to the current count. For a loaded root with a count of 5,
            // LastChangeCount becomes 5, and one later collection change event raises ChangeCount
            // to 6.
            LastChangeCount = ChangeCount;
            notifier.IndexedCollectionChanged += (s, a) => root.IncrementChangeCount();
        }

        public Guid Identifier { get; set; }
        public long LastChangeCount { get; set; }

        public long ChangeCount
        {
            get { return root.ChangeCount; }
        }

        public INotifiableCollection<StorageSystem> StorageSystems
        {
            get { return root.StorageSystems; }
        }

        public INotifiableCollection<Requirement> Requirements
        {
            get { return root.Requirements; }
        }

        public ToolUsageInformation ToolUsageInformation
        {
            get { return root.ToolUsageInformation; }
        }

        public INotifiableCollection<PreservedToolState> PreservedToolStates
        {
            get { return root.PreservedToolStates; }
        }

        public void DeleteEverythingExceptRequirementsAndPreservedToolState()
        {
            // Keeps the root along with requirements and preserved tool states, and deletes every
            // other BelongsToScenario object.
            System.Func<BelongsToScenario, bool> memberShouldBePreserved = m => m is ScenarioRoot || m is Requirement || m is PreservedToolState;
            var toRemove = this.OfType<BelongsToScenario>().Where(m => !memberShouldBePreserved(m));
            ExtendsEnumerationsOfModelObjects.DeleteAll(toRemove);
        }

        private void CreateAndAttachIndexRegistry()
        {
            // The registry is created before the root is looked up or added. The notifier is
            // subscribed to at the end of the constructor, so it must exist by then.
            var maintainer = new MaintainsSelfRegisteredIndexes();
            notifier = new NotifiesIndexOfChangesToObservableCollection(this, maintainer);
        }

        private void CreateScenarioRoot()
        {
            root = new ScenarioRoot(this);
            Add(root);
        }
    }
}
