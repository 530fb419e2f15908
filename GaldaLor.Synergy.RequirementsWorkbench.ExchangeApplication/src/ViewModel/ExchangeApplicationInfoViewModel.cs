/*
 * Edits one mail-server entry of a requirements form, where every setting lives as a string in a
 * shared option dictionary and the owning view model is told after each write so it can track
 * changes. The constructor reads the stored version and mode. It then sizes the list of profile
 * editors, which the owning view model holds. Switching between basic and advanced mode parks the
 * full editor list in a private copy and later restores it, so advanced-mode profiles survive a
 * round trip through basic mode. Changing the version reconfigures every editor. A version change
 * that would clash with the instance name is rolled back later on the dispatcher.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Model.Things;
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.Aspects;
using WindowsApp = System.Windows.Application;
using System.Windows.Threading;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.ViewModel
{
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
    [AutoNotifyPropertyChanged]
    public class ExchangeApplicationInfoViewModel
    {
        /// <summary>
        /// Values are saved with ToString, so the member names, not the Description texts, end up
        /// in the dictionary and are compared in CheckBasicOrAdvancedSelecteAndDisplayView.
        /// </summary>
        private enum ExchangeDetails
        {
            [Description("Basic")]
            Basic,
            [Description("Advanced")]
            Advanced
        }
        #region Private Variables

        /// <summary>
        /// Keys into the shared dictionary for settings this class owns. Numbers and flags are
        /// stored as their ToString text and parsed back on every read.
        /// </summary>
        private const string ProtocolKey = "Protocol";
        private const string ExchangeDetailsKey = "ExchangeDetails";
        private const string NumberofMailboxProfilesKey = "NumberofMailboxProfiles";
        private const string OnlineBackupRetentionKey = "OnlineBackupRetention";
        private const string BackupFailureRetentionKey = "BackupFailureRetention";
        private const string SnapMirroredKey = "SnapMirrored";

        private OptionDictionary applicationSpecificRequirements;
        private ExchangeViewModel exchangeViewModel;
        private string application;
        private Visibility isAdvanced;
        /// <summary>
        /// The first entry is the default version when the dictionary has none.
        /// </summary>
        private readonly string[] applicationTypes = {"Exchange 2010", "Exchange 2007"};
        private readonly string[] protocols = { "FCP", "iSCSI" };
        private bool isBasicMode = true;
        /// <summary>
        /// Holds the advanced-mode editors while the form shows basic mode, and supplies the single
        /// editor basic mode displays.
        /// </summary>
        private ObservableCollection<ExchangeApplicationParametersViewModel> tempExchangeAppParametersViewModels = new ObservableCollection<ExchangeApplicationParametersViewModel>();
        #endregion

        #region Constructors
        public ExchangeApplicationInfoViewModel(OptionDictionary applicationSpecificRequirements, ExchangeViewModel exchangeViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            this.exchangeViewModel = exchangeViewModel;
            Applications = new ObservableCollection<string>(applicationTypes.ToList());
            Protocols = new ObservableCollection<string>(protocols.ToList());
            // The chosen default is held only in the field and is not written to the dictionary
            // until the user picks a version.
            application = this.applicationSpecificRequirements.ContainsKey(Resources.ApplicationKey) ? this.applicationSpecificRequirements[Resources.ApplicationKey] : Applications[0];
            // Must run before ShowBasicOrAdvancedView, which reads isBasicMode to decide whether
            // to trim or configure the editor list.
            CheckBasicOrAdvancedSelecteAndDisplayView();
            ShowBasicOrAdvancedView();
        }
        #endregion

        #region Public Properties
        public ObservableCollection<string> Applications { get; private set; }

        public ObservableCollection<string> Protocols { get; private set; }

        public string InstanceName
        {
            get
            {
                return applicationSpecificRequirements.ContainsKey(Resources.ApplicationNameKey) ? applicationSpecificRequirements[Resources.ApplicationNameKey] : string.Empty;
            }
            set
            {
                // The dictionary is written only when the owner's check returns false. Otherwise
                // the stored name stays as it was.
                if (!exchangeViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(value, application))
                {
                    applicationSpecificRequirements[Resources.ApplicationNameKey] = value;
                    exchangeViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public string Application
        {
            get { return application; }
            set
            {
                // Kept so the deferred revert below can restore it.
                var oldValue = application;
                if (value == application)
                    return;
                application = value;
                // The new version is stored before the check, so the owner validates the current
                // name against the version being chosen.
                applicationSpecificRequirements[Resources.ApplicationKey] = value;
                exchangeViewModel.CheckIfValueChangedInDictionary();
                if (exchangeViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(InstanceName, value))
                {
                    ///Reverting to old value when InstanceName already exists.
                    WindowsApp.Current.Dispatcher.BeginInvoke(DispatcherPriority.ContextIdle,
                                                    (Action)(() => {
                                                        application = oldValue;
                                                        applicationSpecificRequirements[Resources.ApplicationKey] = oldValue;
                                                        exchangeViewModel.CheckIfValueChangedInDictionary();
                                                        (this as IHaveOnPropertyChangedMethod).OnPropertyChanged("Application"); }));
                }
                else
                    ChangeExchangeVersion();
            }
        }
        public string Protocol
        {
            get
            {
                // With no stored protocol the first entry of Protocols is reported, but nothing is
                // written until the setter runs.
                return applicationSpecificRequirements.ContainsKey(ProtocolKey) ? applicationSpecificRequirements[ProtocolKey] : Protocols[0];
            }
            set
            {
                applicationSpecificRequirements[ProtocolKey] = value;
                exchangeViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool ExchangeDetailsBasic
        {
            get { return isBasicMode; }
            set
            {
                // Acts only on a real switch from advanced to basic. Setting false, or true while
                // already basic, changes nothing.
                if (value && !isBasicMode)
                {
                    applicationSpecificRequirements[ExchangeDetailsKey] = ExchangeDetails.Basic.ToString();
                    exchangeViewModel.CheckIfValueChangedInDictionary();
                    // The snapshot must be taken before NumberofMailboxProfiles is set to 1,
                    // because that setter trims the list down to the first saved editor.
                    tempExchangeAppParametersViewModels.Clear();
                    foreach (var item in exchangeViewModel.ExchangeApplicationParametersViewModels)
                    {
                        tempExchangeAppParametersViewModels.Add(item);
                    }
                    // Re-reads the mode just written, so isBasicMode is true before the list is
                    // resized.
                    CheckBasicOrAdvancedSelecteAndDisplayView();
                    NumberofMailboxProfiles = 1;
                }
            }
        }

        public bool ExchangeDetailsAdvanced
        {
            get { return !isBasicMode; }
            set
            {
                if (value && isBasicMode)
                {
                    applicationSpecificRequirements[ExchangeDetailsKey] = ExchangeDetails.Advanced.ToString();
                    exchangeViewModel.CheckIfValueChangedInDictionary();
                    // The list is rebuilt from the copy saved on entry to basic mode. For example,
                    // three advanced profiles, then basic, then advanced again gives three editors
                    // and a count of 3.
                    exchangeViewModel.ExchangeApplicationParametersViewModels.Clear();
                    CheckBasicOrAdvancedSelecteAndDisplayView();
                    foreach (var item in tempExchangeAppParametersViewModels)
                    {
                        exchangeViewModel.ExchangeApplicationParametersViewModels.Add(item);
                    }
                    // The count now equals the list size, so the resize takes its equal-count
                    // branch; ChangeExchangeVersion then reconfigures every editor for advanced mode.
                    NumberofMailboxProfiles = exchangeViewModel.ExchangeApplicationParametersViewModels.Count;
                    ChangeExchangeVersion();
                }
            }
        }

        public Visibility IsAdvanced
        {
            get { return isAdvanced; }
            private set { isAdvanced = value; }
        }

        public int NumberofMailboxProfiles
        {
            get
            {
                // Missing means one profile. A stored value that is not an integer makes int.Parse
                // throw.
                return applicationSpecificRequirements.ContainsKey(NumberofMailboxProfilesKey) ? int.Parse(applicationSpecificRequirements[NumberofMailboxProfilesKey]) : 1;
            }
            set
            {
                applicationSpecificRequirements[NumberofMailboxProfilesKey] = value.ToString();
                exchangeViewModel.CheckIfValueChangedInDictionary();
                // Every count change resizes the editor list at once.
                ShowBasicOrAdvancedView();
            }
        }

        public int OnlineBackupRetention
        {
            get
            {
                return applicationSpecificRequirements.ContainsKey(OnlineBackupRetentionKey) ? int.Parse(applicationSpecificRequirements[OnlineBackupRetentionKey]) : 0;
            }
            set
            {
                applicationSpecificRequirements[OnlineBackupRetentionKey] = value.ToString();
                exchangeViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int BackupFailureRetention
        {
            get
            {
                return applicationSpecificRequirements.ContainsKey(BackupFailureRetentionKey) ? int.Parse(applicationSpecificRequirements[BackupFailureRetentionKey]) : 0;
            }
            set
            {
                applicationSpecificRequirements[BackupFailureRetentionKey] = value.ToString();
                exchangeViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool SnapMirrored
        {
            get
            {
                // bool.Parse accepts the text that bool.ToString writes in the setter.
                return applicationSpecificRequirements.ContainsKey(SnapMirroredKey) ? bool.Parse(applicationSpecificRequirements[SnapMirroredKey]) : false;
            }
            set
            {
                applicationSpecificRequirements[SnapMirroredKey] = value.ToString();
                exchangeViewModel.CheckIfValueChangedInDictionary();
            }
        }

        #endregion

        private void CheckBasicOrAdvancedSelecteAndDisplayView()
        {
            // A missing key means basic. Any stored text other than "Basic" counts as advanced.
            isBasicMode = applicationSpecificRequirements.ContainsKey(ExchangeDetailsKey) ? applicationSpecificRequirements[ExchangeDetailsKey].Equals(ExchangeDetails.Basic.ToString()) : true;
            // Collapsed hides the advanced-only parts of the view in basic mode.
            IsAdvanced = isBasicMode ? Visibility.Collapsed : Visibility.Visible;
        }

        private void ShowBasicOrAdvancedView()
        {
            // Basic mode shows one editor, so a longer list is replaced by the first saved editor.
            // That editor is reconfigured as profile 1 in basic mode.
            if (isBasicMode && exchangeViewModel.ExchangeApplicationParametersViewModels.Count > 1)
            {
                exchangeViewModel.ExchangeApplicationParametersViewModels.Clear();
                exchangeViewModel.ExchangeApplicationParametersViewModels.Add(tempExchangeAppParametersViewModels.First());
                exchangeViewModel.ExchangeApplicationParametersViewModels.First().ShowHideControls(!isBasicMode, application, 1);
            }

            var currentCount = exchangeViewModel.ExchangeApplicationParametersViewModels.Count;
            // Grows the list by new editors numbered on from the current size. For example, with 2
            // editors and a count of 4, editors 3 and 4 are created. The do-while is safe because
            // the guard ensures at least one pass is needed.
            if (NumberofMailboxProfiles > currentCount)
            {
                do
                {
                    var exchangeApplicationParametersViewModels = new ExchangeApplicationParametersViewModel(applicationSpecificRequirements, ++currentCount, exchangeViewModel);
                    exchangeApplicationParametersViewModels.ShowHideControls(!isBasicMode, application, currentCount);
                    exchangeViewModel.ExchangeApplicationParametersViewModels.Add(exchangeApplicationParametersViewModels);
                } while (currentCount < NumberofMailboxProfiles);
            }
            else if (NumberofMailboxProfiles < currentCount)
            {
                // Removes editors from the end until the size matches the count, so the
                // lower-numbered profiles keep their editors.
                do
                {
                    exchangeViewModel.ExchangeApplicationParametersViewModels.RemoveAt(currentCount - 1);
                    currentCount = exchangeViewModel.ExchangeApplicationParametersViewModels.Count;
                } while (currentCount > NumberofMailboxProfiles);
            }
            else if (currentCount > 0)
            {
                // With sizes equal, only the first editor is refreshed for the current mode and
                // version.
                var existingApplicationProfileViewModel = exchangeViewModel.ExchangeApplicationParametersViewModels[0];
                existingApplicationProfileViewModel.ShowHideControls(!isBasicMode, application, 1);
            }

            if (isBasicMode)
            {
                // Seeds the saved copy with the lone basic editor when it is empty, so a later
                // trim or switch to advanced has an editor to take.
                if (exchangeViewModel.ExchangeApplicationParametersViewModels.Count == 1)
                {
                    if(tempExchangeAppParametersViewModels.Count == 0)
                    {
                        tempExchangeAppParametersViewModels.Add(exchangeViewModel.ExchangeApplicationParametersViewModels.ElementAt(0));
                    }
                }
            }
        }

        private void ChangeExchangeVersion()
        {
            // Works on a snapshot of the list. Each editor gets its position plus one as its
            // profile number, matching the numbering used when editors are created.
            exchangeViewModel.ExchangeApplicationParametersViewModels.ToList().ForEachWithIndex((exchangeApplicationParametersViewModels, index) =>
            {
                exchangeApplicationParametersViewModels.ShowHideControls(!isBasicMode, application, ++index);
            });
        }
    }
}
