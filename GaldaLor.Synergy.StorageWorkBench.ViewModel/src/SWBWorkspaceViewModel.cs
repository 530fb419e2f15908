/*
 * Keeps the workspace's list of storage-system view models in step with the scenario, and builds
 * new systems with named controllers from a chosen platform. The constructor wraps every existing
 * system, naming any unnamed controllers, and adds a default system when the list comes out empty.
 * Setting either platform property stores the choice in a shared field and immediately builds a
 * system from it. That build takes the platform's newest operating-system binding and adds one
 * named controller per controller the platform reports. Removals from the scenario's system
 * collection drop the matching view model and per-system summary, then rebuild the result summary
 * once.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using System.ComponentModel.DataAnnotations;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Collections.Specialized;
using System.Windows;

using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.StorageWorkBench.Util;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.StorageWorkBench.Model;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// The explicit IHaveOnPropertyChangedMethod member at the end forwards to the protected
    /// OnPropertyChanged, which raises the PropertyChanged event.
    /// </summary>
    [AutoNotifyPropertyChanged]  // this relieves us of the burden of having to manually implement INotifyPropertyChanged.
    public class SWBWorkspaceViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        private const string DEFAULTONTAPVERISON = "7.3.2";
        /// <summary>
        /// Written by both platform setters and by the default-system method, then read by
        /// AddNewStorageSystemBasedOnSelectedPlatform and CreateInitialSystemWithControllersOnly,
        /// so it must be set before either runs.
        /// </summary>
        private PlatformModelRow selectedPlatform;

        /// <summary>
        /// Holds one StorageViewModel per storage system; only removals from the scenario are
        /// mirrored back here automatically.
        /// </summary>
        public ObservableCollection<StorageViewModel> SelectedSystems { get; set; }               

        public ObservableCollection<PlatformModelRow> SupportedHASystems { get; private set; }

        public ObservableCollection<PlatformModelRow> SupportedStandAloneSystems { get; private set; }

        public ScenarioModel ScenarioModel { get; private set; }

        public StorageViewModel SelectedSystem { get; private set; }

        public ResultSummaryViewModel ResultSummary { get; private set; }

        public ComposableCommand ExpandCollpaseAllProject { get; private set; }        

        public StorageWorkbenchSettings MySWBSetting { get; set; }
        public DetermineReportSummary SummaryReporter { get; private set; }
        
        /// <summary>
        /// The removal handler is subscribed before loading, so removals made from then on are
        /// mirrored; the supported-platform lists and the command are built after any default
        /// system is added.
        /// </summary>
        public SWBWorkspaceViewModel(ScenarioModel scenarioModel, StorageWorkbenchSettings setting)
        {
            ScenarioModel = scenarioModel;
            MySWBSetting = setting;
            SummaryReporter = new DetermineReportSummary(scenarioModel);
            ResultSummary = new ResultSummaryViewModel();
            SelectedSystems = new ObservableCollection<StorageViewModel>();
            ScenarioModel.StorageSystems.CollectionChanged += new NotifyCollectionChangedEventHandler(OnStorageSystemRepositoryChanged);

            LoadAllStorageSystemsFromScenarioModel();
            // The default system is added only when the scenario had no storage systems to load.
            if (SelectedSystems.Count == 0)
            {
                Stopwatch stopWatch = Stopwatch.StartNew();
                AddDefaultStorageSystemIfThereIsNoOne();
                stopWatch.Stop();                       
               
            }
            SupportedHASystems = GaldaLorSupportedPlatform.GetSupportedHASystems();
            SupportedStandAloneSystems = GaldaLorSupportedPlatform.GetSupportedStandAloneSystems();
            ExpandCollpaseAllProject = new ComposableCommand(ExpandCollapseProjects);   
        }

        private void LoadAllStorageSystemsFromScenarioModel()
        {            
            //for each storge system , create a corresponding storage view model
            ScenarioModel.StorageSystems.ToList().ForEach(
                s =>
                {
                    // Controllers with a null or empty name get a generated name before the view
                    // model wraps the system.
                    if (s.Controllers != null)
                    {
                        s.Controllers.ToList().ForEach(
                       c =>
                       {
                           if (c.Name == null || c.Name.Length == 0)
                           {
                               c.Name = DetermineNewControllerName.DetermineControllerName(ScenarioModel);
                           }
                       });
                    }                    

                    StorageViewModel storageViewModel = new StorageViewModel(s,this);
                    SelectedSystems.Add(storageViewModel);
                });
        }

        /// <summary>
        /// Setting this property adds a system at once; the getter always returns null.
        /// </summary>
        public PlatformModelRow SelectedHAPlatform
        {
            set
            {
                selectedPlatform = value;
                AddNewStorageSystemBasedOnSelectedPlatform();
            }
            get
            {
                return null;
            }
        }

        public PlatformModelRow SelectedStandAlonePlatform
        {
            set
            {
                selectedPlatform = value;
                AddNewStorageSystemBasedOnSelectedPlatform();
            }
            get
            {
                return null; 
            }
        }

        public void AddNewStorageSystemBasedOnSelectedPlatform()
        {
            // A null platform adds nothing.
            if (selectedPlatform != null)
            {
                // For V-series platforms the user is asked first, and choosing Cancel stops before
                // any system is created.
                if (selectedPlatform.IsVSeriesSystem() && !IsContinueIfVSeries())
                {
                    return;
                }
                StorageSystem storageSystem = CreateInitialSystemWithControllersOnly();
                SelectedSystems.Add(new StorageViewModel(storageSystem,this));
            }
        }

        public void AddDefaultStorageSystemIfThereIsNoOne()
        {
            // The default comes from a fixed platform key in the data manager's platform table.
            selectedPlatform = LazyDataManagerLoader.DataManager.PlatformModel["FAS6080HA"];
            AddNewStorageSystemBasedOnSelectedPlatform();
        }

        public void OnStorageSystemRepositoryChanged(object sender, NotifyCollectionChangedEventArgs args)
        {
            // Only Remove actions are handled; additions, moves and resets leave SelectedSystems
            // unchanged.
            if (args.Action == NotifyCollectionChangedAction.Remove)
            {
                foreach (StorageSystem system in args.OldItems)
                {
                    // Matches by reference to the wrapped system; SingleOrDefault throws if two
                    // view models wrap the same system.
                    var storageViewModel = SelectedSystems.Where(s => s.SelectedSystem == system).SingleOrDefault();
                    if (storageViewModel != null)
                    {
                        SelectedSystems.Remove(storageViewModel);
                    }
                    SummaryReporter.RemoveSystemSummary(system);
                }
                // The result summary is rebuilt once, after every removed system has been
                // processed.
                ResultSummary.BuildResult(SummaryReporter.GetModelDriveCountAndCapacity());
            }
        }    
      
        public StorageSystem CreateInitialSystemWithControllersOnly()
        {
            // Picks the binding with the highest operating-system release version; with versions
            // 7.2 and 7.3 bound, the 7.3 row is used.
            var mostRecentOSRelease = selectedPlatform.GetBoundPlatformOSRows()
                .OrderByDescending(bp => bp.OperatingSystemReleaseRow.Version)
                .FirstOrDefault();
            var storageSystem = new StorageSystem
            {
                BoundPlatformIfKnown = mostRecentOSRelease,
                Model = ScenarioModel
            };

            // A platform reporting 2 controllers gets two controllers, each with a freshly
            // generated name.
            var controllerCount = storageSystem.BoundPlatformIfKnown.PlatformModelRow.GetControllerCount();
            foreach (var i in Enumerable.Range(0, controllerCount))
            {
                // The new controller is not stored here; it is linked only through its
                // StorageSystem and Model initializers.
                new Controller
                {
                    Name = DetermineNewControllerName.DetermineControllerName(ScenarioModel),
                    StorageSystem = storageSystem,
                    Model = ScenarioModel
                };
            }
            return storageSystem;
        }
        /// <summary>
        /// Shows a modal OK/Cancel box; only Cancel, which closing the box also returns, gives
        /// false.
        /// </summary>
        public static Boolean IsContinueIfVSeries()
        {
            MessageBoxResult mr = System.Windows.MessageBox.Show("Third party LUNs are not supported for V-Series now. You can only size GaldaLor drives with v-series in this release! Click OK to continue add/edit this system or click cancel it. ", "V-Series support limitation", MessageBoxButton.OKCancel);
            if (mr == MessageBoxResult.Cancel)
                return false;
            else
                return true;
        }
        private void ExpandCollapseProjects(Object isExpandAll)
        {
            SelectedSystems.ToList().ForEach(sv =>
            {
                // The argument is compared with the string "true", so the string "true" expands
                // everything, while "false" or a boxed bool true collapses everything.
                sv.IsExpanded = isExpandAll.Equals("true") ? true : false;
                ((IHaveOnPropertyChangedMethod)sv).OnPropertyChanged("IsExpaned");
            });           
        }
        public event PropertyChangedEventHandler PropertyChanged;

        protected virtual void OnPropertyChanged(string propertyName)
        {
            // Copies the handler into a local so an unsubscribe between the null check and the
            // call cannot leave it null.
            var handler = PropertyChanged;
            if (handler != null) handler(this, new PropertyChangedEventArgs(propertyName));
        }

        /// <summary>
        /// Explicit implementation that forwards to the protected method.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            this.OnPropertyChanged(propertyName);
        }
    }       
    
}
