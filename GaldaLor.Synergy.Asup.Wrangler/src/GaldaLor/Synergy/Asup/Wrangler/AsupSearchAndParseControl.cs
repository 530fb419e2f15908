/*
 * Drives a multi-step wizard that collects support diagnostic reports (ASUPs) from local folders,
 * a live storage system or a repository search, downloads them, parses them and hands the
 * resulting model to whoever listens. The Back, Next and Cancel buttons have no fixed meaning:
 * each Switch method swaps the child control shown in MainPanel and stores delegates that the
 * button Click handlers invoke. Downloading runs on the BackgroundWorker, which reports progress
 * back to the UI thread. When the worker completes, parsing and sanity checks run on the UI
 * thread. Accepting the review checks that the parsed model and version exist in the data
 * repository, then raises ResultsAccepted.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using Synergy.AsupFetch;
using GaldaLor.Synergy.Asup.Parsing;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Metrics;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    [Guid("07252096-B7D2-459E-9C64-A048E87575FC")]
    public partial class AsupSearchAndParseControl : UserControl
    {
        /// <summary>
        /// Each step's child control is created once here and reused every time the user returns to
        /// that step. Their events are wired so the host can enable Next or follow progress; the
        /// first screen is shown from the Load handler, not here.
        /// </summary>
        public AsupSearchAndParseControl()
            : base()
        {
            this.InitializeComponent();

            this.fetchMethodChoiceControl = new AsupFetchMethodChoiceControl();
            this.selectFoldersControl = new AsupSelectFoldersControl();
            this.selectFoldersControl.ProvidersChanged += new EventHandler<EventArgs>(this.SelectedFoldersChanged);
            this.selectSystemControl = new AsupSelectSystemControl();
            this.selectSystemControl.StorageSystemConfigured += StorageSystemConfigured;
            this.selectSystemControl.IsBusyInSystemTesting += new Action<bool>(SetIsBusyInSystemTesting);
            this.searchControl = new AsupSearchControl();
            this.searchControl.SelectionAvailable += this.SearchControl_SelectionAvailable;
            this.searchControl.AsupChosen += this.SearchControl_AsupChosen;
            this.searchControl.ProgressReported += SearchControl_ProgressReported;
            this.progressControl = new SimpleProgressDisplayControl();
            this.reviewControl = new AsupParsingResultReviewControl();

            // Optional hook run after a successful download and before the review screen; it
            // starts out empty so nothing extra runs.
            this.whatToDoAfterDownload = null;
        }

        /// <summary>By default the search option is not available.</summary>
        public bool SearchEnabled
        {
            get
            {
                return this.searchEnabled;
            }
            set
            {
                // The value is pushed to both the method-choice screen and the search screen so
                // that they stay consistent with this property.
                this.searchEnabled = value;

                this.fetchMethodChoiceControl.SearchEnabled = value;
                this.searchControl.SearchEnabled = value;
            }
        }

        /// <summary>
        /// Raised when the user cancels the wizard; if nothing subscribes, the Cancel button is
        /// hidden on every screen that goes through
        /// AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] 
        public event EventHandler<EventArgs> CancelRequested;


        /// <summary>
        /// Carries the parsed model together with the metadata of every provider used, so
        /// subscribers can tell which reports the model came from.
        /// </summary>
        public class ResultsAcceptedEventArgs : EventArgs
        {
            public ResultsAcceptedEventArgs(PortableModel model, IEnumerable<AsupMetaData> asupMetaData)
            {
                this.Model = model;
                this.AsupMetaData = asupMetaData;
            }

            public PortableModel Model { get; private set; }
            public IEnumerable<AsupMetaData> AsupMetaData { get; private set; }
        }


        /// <summary>
        /// Raised only from AcceptReview, after the repository check has passed.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public event EventHandler<ResultsAcceptedEventArgs> ResultsAccepted;

        protected virtual void OnCancelRequested()
        {
            if (CancelRequested != null)
            {
                CancelRequested(this, new EventArgs());
            }
        }

        protected virtual void OnResultsAccepted()
        {
            if (ResultsAccepted != null)
            {
                // The metadata sequence is a deferred Select over the provider list, so it is
                // evaluated when the subscriber enumerates it. By this point the list has already
                // been turned into a concrete list in the worker, so the same provider objects are
                // used.
                ResultsAcceptedEventArgs args = new ResultsAcceptedEventArgs(this.parsedModel, this.downloadFromTheseProviders.Select(p => p.AsupMetaData));
                ResultsAccepted(this, args);
            }
        }
        
        /// <remarks>If the cancel requested event is not hooked up, then make sure the cancel button is disabled and invisible.</remarks>
        private void AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(bool visible, bool enabled, Action whenClicked)
        {
            // Every screen that calls this clears the download-cancel flag. That guarantees the
            // flag is false when the next download starts, including after Back from a cancelled
            // download.
            this.cancelButtonClicked = false;
            if (this.CancelRequested == null)
            {
                // The expression is combined with false, so when no handler is subscribed the
                // button is hidden and disabled whatever is passed in, and clicks are ignored.
                this.CancelButton.Visible = (false && visible);
                this.CancelButton.Enabled = (false && enabled);
                this.whenCancelButtonClicked = null;
            }
            else
            {
                this.CancelButton.Visible = visible;
                this.CancelButton.Enabled = enabled;
                this.whenCancelButtonClicked = whenClicked;
            }
        }

        /// <summary>Change the dialog display to make the user choose the fetch method.</summary>
        private void SwitchToChoiceControl()
        {
            this.ChangeDisplayedControl(this.fetchMethodChoiceControl);
            this.EmptyStatusLine();
            this.BackButton.Enabled = false;
            this.BackButton.Visible = false;
            this.whenBackButtonClicked = null;
            this.NextButton.Visible = true;
            this.NextButton.Enabled = true;
            // Next reads the radio choice only when it is clicked, so the user can change the
            // choice freely before that.
            this.whenNextButtonClicked = this.SwitchToChosenControl;
            // Cancel on the first screen goes through CancelSearch, which is harmless there
            // because the search control is not busy.
            this.AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(true, true, this.CancelSearch);
        }

        private void SwitchToChosenControl()
        {
            switch (this.fetchMethodChoiceControl.ChosenFetchMethod)
            {
                case FetchMethod.GenerateFromSystem:
                    this.SwitchToSelectSystemControl();
                    break;

                case FetchMethod.LoadFromFile:
                    this.SwitchToSelectFoldersControl();
                    break;

                case FetchMethod.SearchRepository:
                    this.SwitchToSearchControl();
                    break;

                // With no method chosen, Next does nothing and the wizard stays on the choice
                // screen.
                case FetchMethod.NothingChosen:
                    break;
            }
        }

        private void SwitchToSelectFoldersControl()
        {
            this.ChangeDisplayedControl(this.selectFoldersControl);
            this.EmptyStatusLine();
            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            this.NextButton.Visible = true;
            // Next starts out matching the folder control's current state and is then kept in sync
            // by SelectedFoldersChanged.
            this.NextButton.Enabled = this.selectFoldersControl.OK;
            this.whenNextButtonClicked = this.SwitchFromSelectFoldersControlToDownloadProgressControl;
            this.AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(true, true, this.CancelSearch);
        }

        private void SelectedFoldersChanged(Object sender, EventArgs e)
        {
            this.NextButton.Enabled = this.selectFoldersControl.OK;
        }


        private void SwitchFromSelectFoldersControlToDownloadProgressControl()
        {
            // The provider list is captured when Next is clicked, so later edits on the folder
            // screen take effect only after going Back and pressing Next again.
            this.downloadFromTheseProviders = this.selectFoldersControl.Providers;
            // Back is set here rather than in SwitchToDownloadProgressControl, so from the
            // progress and review screens Back returns to the screen that started the download.
            this.whenBackButtonClicked = () => { this.SwitchToSelectFoldersControl(); };
            this.howToGoBackFromReviewControl = this.SwitchToSelectFoldersControl;
            this.SwitchToDownloadProgressControl();
        }


        private void SwitchToSelectSystemControl()
        {
            this.ChangeDisplayedControl(this.selectSystemControl);
            this.EmptyStatusLine();
            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            this.NextButton.Visible = true;
            // Next stays disabled until the system screen reports a successful configuration
            // through StorageSystemConfigured.
            this.NextButton.Enabled = this.selectSystemControl.ConfiguredSuccessfully;
            this.whenNextButtonClicked = this.SwitchFromSystemSelectionControlToDownloadControl;
            this.AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(true, true, this.CancelSearch);
        }

        private void StorageSystemConfigured(Object sender, EventArgs e)
        {
            this.NextButton.Enabled = this.selectSystemControl.ConfiguredSuccessfully;
        }


        /// <summary>
        /// When the argument is false, the status shows a testing message and Back and Cancel are
        /// disabled. When it is true, the status is cleared and both buttons are re-enabled.
        /// </summary>
        private void SetIsBusyInSystemTesting(Boolean enable)
        {
            if (!enable)
            {
                this.statusLabel.Text = "Testing system connectivity.";
            }
            else
            {
                this.statusLabel.Text = String.Empty;
            }

            this.BackButton.Enabled = enable;
            this.CancelButton.Enabled = enable;
        }

        private void SwitchFromSystemSelectionControlToDownloadControl()
        {
            // Select is deferred, so each enumeration would build new provider objects. The worker
            // turns this into a list first, so the download and the later parsing see the same
            // instances and their cached sections.
            this.downloadFromTheseProviders = this.selectSystemControl.StorageSystems.Select(
                (storageSystem) => {return (ProvidesAsupSectionContent)new ProvidesAsupSectionContentFromStorageSystem(storageSystem);});
            this.whenBackButtonClicked = () => { this.SwitchToSelectSystemControl(); };
            this.howToGoBackFromReviewControl = () => { this.SwitchToSelectSystemControl(); };
            this.SwitchToDownloadProgressControl();
        }

        private void SwitchToSearchControl()
        {
            ChangeDisplayedControl(this.searchControl);
            // The search screen is always made searchable here, whatever the SearchEnabled
            // property currently holds.
            this.searchControl.SearchEnabled = true;
            this.EmptyStatusLine();
            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            this.AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(true, true, this.CancelSearch);
            this.NextButton.Visible = true;
            // Next reflects whether the search control already has a result, for example when the
            // user returns here with Back.
            this.NextButton.Enabled = this.searchControl.SearchResultAvailable;
            this.whenNextButtonClicked = this.SwitchFromSearchControlToDownloadProgressControl;
        }

        private void SwitchFromSearchControlToDownloadProgressControl()
        {
            List<ProvidesAsupSectionContent> concreteNotDeferred = new List<ProvidesAsupSectionContent>();

            // The chosen report goes first so that parsing treats it as the main ASUP; its
            // partner, if any, becomes the second provider.
            concreteNotDeferred.Add(BuildProviderForFoundAsupRow(this.selectedAsup));

            if (this.selectedAsup.PartnerAsup != null)
            {
                concreteNotDeferred.Add(BuildProviderForFoundAsupRow(this.selectedAsup.PartnerAsup));
            }
            this.whenBackButtonClicked = () => { this.SwitchToSearchControl(); };

            this.downloadFromTheseProviders = concreteNotDeferred;
            this.howToGoBackFromReviewControl = () => { this.SwitchToSearchControl(); };

            this.SwitchToDownloadProgressControl();
        }

        private static ProvidesAsupSectionContentFromRepository BuildProviderForFoundAsupRow(AsupSearchResults.FoundAsupRow asup)
        {
            return new ProvidesAsupSectionContentFromRepository(asup.AsupFetchUrl, asup.Subject, asup.Date);
        }

        /// <summary>Called when the search control has something to say about whether or not the
        /// Next button should be enabled or disabled.  It says we can go Next iff we can go Next.</summary>
        private void SearchControl_SelectionAvailable(Object sender, SelectionAvailableEventArgs args)
        {
            // The selected row is stored even when Available is false, so selectedAsup always
            // mirrors the search control's latest report.
            this.NextButton.Enabled = args.Available;
            this.selectedAsup = args.SelectedAsup;
        }

        private void SearchControl_AsupChosen(Object sender, AsupChosenEventArgs e)
        {
            this.selectedAsup = e.ChosenAsup;
            // A direct choice, such as activating a result row, acts like pressing Next. It reuses
            // whichever Next action the search screen installed.
            whenNextButtonClicked();
        }

        private void SearchControl_ProgressReported(Object sender, ProgressReportedEventArgs e)
        {
            this.UpdateStatusBarFromSearchProgressReport(e);
        }
        
        private void CancelSearch()
        {
            // An in-progress search is stopped first so that it doesn't keep reporting progress
            // into a wizard that is being closed.
            if (this.searchControl.IsBusy)
            {
                this.searchControl.CancelTheCurrentSearch();
            }

            this.DisableButtonsAndFireCancelRequestedEvent();
        }

        private void DisableButtonsAndFireCancelRequestedEvent()
        {
            // The panel is emptied and every button disabled before the event fires, so the user
            // cannot act on the wizard while the host reacts.
            this.ChangeDisplayedControl(null);
            this.BackButton.Enabled = false;
            this.NextButton.Enabled = false;
            this.CancelButton.Enabled = false;
            this.OnCancelRequested();
        }

        /// <summary>Show the progress control and start the downloading.</summary>
        private void SwitchToDownloadProgressControl()
        {
            this.ChangeDisplayedControl(this.progressControl);
            this.EmptyStatusLine();
            this.progressControl.ClearDisplay();
            this.progressControl.AddLine("Starting download...");

            this.BackButton.Visible = true;
            // Both Back and Next stay disabled during the download. Completion either moves
            // straight to review or re-enables only Back through
            // AllowBackOnlyInCaseOfDownloadCancelledOrException.
            this.BackButton.Enabled = false; // May get set to true when download is done if NextButton is hit.
            this.NextButton.Visible = true;
            this.NextButton.Enabled = false; // May get enabled after the background worker is done.
            this.whenNextButtonClicked = this.SwitchToReviewControl;

            this.backgroundWorker.RunWorkerAsync();
            this.CancelButton.Visible = true;
            this.CancelButton.Enabled = true;
            // Download cancel sets its own flag and disables itself against repeated clicks. The
            // fetcher polls CancellationPending through TellsMeWhetherToCancel, and
            // RunWorkerCompleted checks the flag.
            this.whenCancelButtonClicked = () =>
            {
                this.cancelButtonClicked = true;
                this.CancelButton.Enabled = false;
                this.backgroundWorker.CancelAsync();
                this.statusLabel.Text = "Cancelling ...";
            };
        }

        /// <summary>Show the review control, and start parsing what we just downloaded.</summary>
        private void SwitchToReviewControl()
        {
            this.ChangeDisplayedControl(this.reviewControl);
            this.EmptyStatusLine();
            this.reviewControl.Clear();

            this.BackButton.Visible = true;
            this.BackButton.Enabled = true; // May get set to false when parsing is done for accepting the review.
            this.NextButton.Visible = true;
            // Next stays off until RunParserAndUpdateInterface finishes every step without an
            // exception.
            this.NextButton.Enabled = false;
            this.whenNextButtonClicked = this.AcceptReview;
            this.AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(true, true, this.DisableButtonsAndFireCancelRequestedEvent);

            // The model is cleared before parsing so that a previous run's model is not kept if
            // parsing throws.
            this.parsedModel = null;

            // Parsing runs synchronously on the UI thread; the calls to Update in
            // ParseAndSetVisibleDetails repaint the status before each blocking parse.
            var parser = new AsupParser();
            this.RunParserAndUpdateInterface(parser);
            // Messages are read after the call, so they include the success or failure lines added
            // in its catch blocks. parsedModel is set even after a failure, but Next stays
            // disabled then.
            this.reviewControl.Messages = parser.Messenger.Messages;
            this.parsedModel = parser.Model;
        }

        private void RunParserAndUpdateInterface(AsupParser parser)
        {
            try
            {
                // Only the first two providers are used: the first as the main ASUP and the second
                // as its partner. An empty list makes First throw, which ends up in the general
                // catch as a crash.
                var majorProviderForAsup = this.downloadFromTheseProviders.First();

                ProvidesAsupSectionContent partnerProviderForAsup = null;
                if (this.downloadFromTheseProviders.Count() > 1)
                {
                    partnerProviderForAsup = this.downloadFromTheseProviders.ElementAt(1);
                }

                // Both calls feed the same parser, so the partner ASUP adds to the model built
                // from the main one.
                this.ParseAndSetVisibleDetails(parser, majorProviderForAsup, (AsupDetails details) => { this.reviewControl.Asup1Details = details; });
                if (partnerProviderForAsup != null)
                {
                    this.ParseAndSetVisibleDetails(parser, partnerProviderForAsup, (AsupDetails details) => { this.reviewControl.Asup2Details = details; });
                }
                // A model with two controllers built from a single ASUP is refused: a clustered
                // system must be supplied as a matching pair.
                if (parser.Model.Controller.Count == 2 && partnerProviderForAsup == null)
                {
                    throw new ParsingRefusalException("Parsing of clustered system requires two matching Asups");
                }

                Parsing.SanityChecks.SanityChecksAsupParsingResults sanityChecker = new Parsing.SanityChecks.SanityChecksAsupParsingResults(parser);
                sanityChecker.Check();

                // Reached only if parsing, the cluster check and Check all returned without
                // throwing; any exception skips this and leaves Next disabled.
                this.NextButton.Enabled = true;
                parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.Success, "Sanity check: Passed.");
                this.statusLabel.Text = "Parsing complete.";
            }
            catch (ParsingFailureException e)
            {
                parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.Error, "Parsing failed: {0}", e.ShortMessage == null ? e.Message : e.ShortMessage);
                this.statusLabel.Text = "Parsing failed.";
            }
            catch (ParsingRefusalException e)
            {
                parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.FatalError, "Parsing refused: {0}", e.ShortMessage == null ? e.Message : e.ShortMessage);
                this.statusLabel.Text = "Parsing was refused.";
            }
            catch (Exception e)
            {
                parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.Severe, "Parser crashed: {0}", e.Message);
                parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.Severe, "Stack trace: {0}", e.StackTrace);
                this.statusLabel.Text = "Parsing crashed.";
            }
            finally
            {
                // The log line is the fetch method's name, then an identifier in parentheses, then
                // every parser message followed by ';'. For example: SearchRepository(serial)
                // :Parsing complete.;Sanity check: Passed.;
                string logMessageToAppend = GetNameofFetchMethod(this.fetchMethodChoiceControl.ChosenFetchMethod);
                if (this.fetchMethodChoiceControl.ChosenFetchMethod == FetchMethod.SearchRepository)
                    logMessageToAppend += "(" + selectedAsup.FoundSystemRow.SerialNumber + ") :";
                else
                    logMessageToAppend += "(" + parser.CurrentAsup.AsupIdentifier + ") :";

                foreach (var item in parser.Messenger.Messages)
                {
                    logMessageToAppend += item.Message + ";";                    
                }
                SynergyMetricsLog.Instance.Log("com.galdalor.sepo.synergy.SynergyApp", (int)MetricCode.AsupParsed, 0, logMessageToAppend);
            }

        }

        private void ParseAndSetVisibleDetails(AsupParser parser, ProvidesAsupSectionContent provider, Action<AsupDetails> setAsupDetails)
        {
            // Short details without host information are shown before parsing. Once the parser
            // knows the sending controller, they are replaced by the long details.
            setAsupDetails(this.MakeShortAsupDetails(provider.AsupMetaData));
            this.statusLabel.Text = String.Format("Parsing {0}...", provider.AsupMetaData.ShortIdentifier);
            // Forces a repaint so the "Parsing ..." text appears before the parse blocks the UI
            // thread.
            this.Update();
            parser.Parse(MakeAsupContentsFromProviderCache(provider));
            setAsupDetails(this.MakeLongAsupDetails(parser, provider.AsupMetaData));
            parser.Messenger.AddMessage(AsupParsingMessage.WarningLevel.Informational, "Parsing complete.");
            this.statusLabel.Text = provider.AsupMetaData.ShortIdentifier + ": Parsing complete.";
        }

        /// <summary>
        /// Rebuilds parser input from what the provider holds under CachedKeys, one section per
        /// key, rather than from the worker's result.
        /// </summary>
        public static AsupContents MakeAsupContentsFromProviderCache(ProvidesAsupSectionContent provider)
        {
            AsupContents contents = new AsupContents(provider.AsupMetaData.Identifier);
            foreach (String key in provider.CachedKeys)
            {
                contents.SectionContents[key] = provider[key];
            }
            return contents;
        }

        private AsupDetails MakeLongAsupDetails(AsupParser parser, AsupMetaData metadata)
        {
            return new AsupDetails()
            {
                AsupID = metadata.ShortIdentifier,
                Subject = metadata.Comment,
                Date = metadata.GenerationDate,
                HostName = parser.SendingController.Name,
                HostSerial = parser.SendingController.ImportedSerialNumber
            };
        }

        private AsupDetails MakeShortAsupDetails(AsupMetaData metadata)
        {
            return new AsupDetails()
            {
                AsupID = metadata.ShortIdentifier,
                Subject = metadata.Comment,
                Date = metadata.GenerationDate,
                HostName = String.Empty,
                HostSerial = String.Empty
            };
        }


        private void AcceptReview()
        {
            // If the model or its version is not in the repository, the user sees the model and OS
            // version and the wizard stays on the review screen with its buttons unchanged.
            if (!this.IsMappingFoundForSystemInDM())
            {
                MessageBox.Show(string.Format("GaldaLor Synergy is unable to import the selected system because the model “{0}” was not found in the data repository. Please contact GaldaLor Synergy Technical Support for assistance.", parsedModel.StorageSystem[0].ImportedModel + " (" + parsedModel.StorageSystem[0].ImportedOperatingSystemVersion + ")"), "Unable to import system", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            // All buttons are disabled and Next and Back hidden before the event fires, so the
            // results cannot be accepted twice.
            this.NextButton.Enabled = false;
            this.CancelButton.Enabled = false;
            this.BackButton.Enabled = false;
            this.NextButton.Visible = false;
            this.BackButton.Visible = false;
            this.OnResultsAccepted();
        }

        private Boolean IsMappingFoundForSystemInDM()
        {
            // Only the first storage system is looked up. The system counts as clustered when the
            // parsed model has more than one controller.
            PlatformModelRow platformModel = LazyDataManagerLoader.DataManager.PlatformModel.FindModelConsideringWhetherSystemIsClustered(
                parsedModel.StorageSystem[0].ImportedModel,
                parsedModel.Controller.Count > 1,
                parsedModel.StorageSystem[0].HasIOExpansionModule);
            if (platformModel != null)
            {
                OntapVersion version = OntapVersion.FromVersionString(this.parsedModel.StorageSystem[0].ImportedOperatingSystemVersion);
                return this.CheckIfRequiredVersionExists(platformModel, version);
            }
            return false;
        }

        /// <summary>
        /// An exact version match is tried first. If that fails and the version has a suffix, the
        /// suffix is removed and the lookup is tried again. For example, text "9.1P2" with suffix
        /// "P2" is retried as "9.1"; a version without a suffix gets no second try.
        /// </summary>
        private Boolean CheckIfRequiredVersionExists(PlatformModelRow platformModel, OntapVersion version)
        {
            if (!platformModel.VersionedSelves.ContainsKey(version.ToString()))
            {
                if (!String.IsNullOrEmpty(version.Suffix))
                {
                    // Replace removes every occurrence of the suffix text, not only the one at the
                    // end.
                    String versionStringWithoutSuffix = version.ToString().Replace(version.Suffix, String.Empty);
                    return platformModel.VersionedSelves.ContainsKey(versionStringWithoutSuffix);
                }
                return false;
            }
            return true;
        }

        private void ChangeDisplayedControl(Control newControl)
        {
            this.SuspendLayout();
            this.MainPanel.SuspendLayout();

            // Controls.Clear removes the old child without disposing it, which lets the same step
            // controls be shown again later. Passing null leaves the panel empty.
            this.MainPanel.Controls.Clear();
            if (newControl != null)
            {
                this.MainPanel.Controls.Add(newControl);
                newControl.Dock = DockStyle.Fill;
                newControl.PerformLayout();
            }

            this.MainPanel.ResumeLayout();
            this.ResumeLayout();
        }

        /// <summary>
        /// The three Click handlers only run whichever delegate the current screen installed; an
        /// unset delegate makes the button a no-op.
        /// </summary>
        private void CancelButton_Click(object sender, EventArgs e)
        {
            if (this.whenCancelButtonClicked != null)
            {
                this.whenCancelButtonClicked();
            }
        }

        private void BackButton_Click(object sender, EventArgs e)
        {
            if (this.whenBackButtonClicked != null)
            {
                this.whenBackButtonClicked();
            }
        }

        private void NextButton_Click(object sender, EventArgs e)
        {
            if (this.whenNextButtonClicked != null)
            {
                this.whenNextButtonClicked();
            }
        }

        private void BackgroundWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // This must run before the providers are enumerated; otherwise a deferred sequence
            // would create new providers whose downloaded sections the parser would never see.
            this.MakeProviderSequenceConcreteSoItIsNotReCreatedWhenEnumerated();

            LoadsAsupSectionsViaProvidersAndReportsProgress fetcher = new LoadsAsupSectionsViaProvidersAndReportsProgress();

            foreach (var provider in this.downloadFromTheseProviders)
            {
                fetcher.AddConfiguredProvider(provider);
            }

            fetcher.TellsMeWhetherToCancel = () => { return this.backgroundWorker.CancellationPending; };
            fetcher.ProgressReported += this.DownloaderProgressReported;
            // Event logs are skipped and only the sections the parser needs are fetched, which
            // keeps the download to the required sections.
            AsupSectionFilterOptions filterOptions = new AsupSectionFilterOptions()
            {
                SkipOptions = SectionSkipOptions.EventLogs,
                SpecifiedSections = KnowsWhichAsupSectionsWeNeedForParsing.DefaultRequiredSections
            };
            IEnumerable<LoadsAsupSectionsViaProvidersAndReportsProgress.FetchedAsupSectionDetail> loadResults = fetcher.Load(filterOptions);
            e.Result = ConvertLoaderResults(loadResults);
        }

        private void MakeProviderSequenceConcreteSoItIsNotReCreatedWhenEnumerated()
        {
            this.downloadFromTheseProviders = this.downloadFromTheseProviders.ToList();
        }

        public static IEnumerable<AsupContents> ConvertLoaderResults(IEnumerable<LoadsAsupSectionsViaProvidersAndReportsProgress.FetchedAsupSectionDetail> fetchedAsupSectionDetails)
        {
            // Sections are grouped into one AsupContents per provider. If a provider reports the
            // same section name twice, the later content replaces the earlier one.
            Dictionary<ProvidesAsupSectionContent, AsupContents> parsables = new Dictionary<ProvidesAsupSectionContent, AsupContents>();
            try
            {
                foreach (var section in fetchedAsupSectionDetails)
                {
                    if (!parsables.ContainsKey(section.Provider))
                    {
                        parsables[section.Provider] = new AsupContents(section.Provider.AsupMetaData.Identifier);
                    }
                    AsupContents contents = parsables[section.Provider];
                    contents.SectionContents[section.Section] = section.Content;
                }
            }
            catch (Exception e)
            {
                String crashMessage = e.Message;
                throw;
            }
            return parsables.Values.AsEnumerable();
        }

        private void DownloaderProgressReported(Object sender, LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs e)
        {
            // This runs on the worker thread. ReportProgress hands the report to ProgressChanged
            // on the UI thread; the percentage argument is always 0 because all the data travels
            // in UserState.
            this.backgroundWorker.ReportProgress(0, e);
        }

        private void BackgroundWorker_ProgressChanged(Object sender, ProgressChangedEventArgs e)
        {
            var progressData = e.UserState as LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs;
            this.UpdateStatusBarFromDownloadProgressReport(progressData);
            this.progressControl.AddLine(progressData.RecentlyLoadedSection.Section);
        }

        private void UpdateStatusBarFromDownloadProgressReport(LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs progress)
        {
            try
            {
                // Maximum is set before Value so that the loaded count is within range. For
                // example, with 20 expected sections and 5 loaded, the bar shows a quarter.
                this.progressBar.Minimum = 0;
                this.progressBar.Maximum = progress.ExpectedNumberOfSections;
                this.progressBar.Value = progress.NumberOfSectionsLoaded;
                this.statusLabel.Text = progress.RecentlyLoadedSection.Section;
            }
            catch (NullReferenceException)
            {
            }
        }

        private void UpdateStatusBarFromSearchProgressReport(ProgressReportedEventArgs progress)
        {
            try
            {
                this.progressBar.Minimum = progress.Minimum;
                this.progressBar.Maximum = progress.Maximum;
                this.progressBar.Value = progress.Value;
                this.statusLabel.Text = progress.Message;
            }
            catch (NullReferenceException)
            {
            }
        }

        private void BackgroundWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Cancellation is detected from the flag set by the Cancel button, not from
            // e.Cancelled.
            if (this.cancelButtonClicked)
            {
                this.statusLabel.Text = "Download process cancelled";
                this.AllowBackOnlyInCaseOfDownloadCancelledOrException();
            }
            else
            {
                if (e.Error == null)
                {
                    // Shows the review control which will switch into Next/Back mode.
                    if (this.whatToDoAfterDownload != null)
                    {
                        this.whatToDoAfterDownload();
                    }

                    // On success the wizard moves straight to review and parsing, without the user
                    // pressing Next.
                    this.SwitchToReviewControl();
                }
                else
                {
                    // A download error is shown in both the progress list and the status line, and
                    // only Back is left enabled so the user can change the source.
                    this.progressControl.AddLine(e.Error.Message);
                    this.statusLabel.Text = e.Error.Message;
                    this.AllowBackOnlyInCaseOfDownloadCancelledOrException();
                }
            }
        }

        private void AllowBackOnlyInCaseOfDownloadCancelledOrException()
        {
            this.NextButton.Enabled = false;
            this.BackButton.Enabled = true;
            this.CancelButton.Enabled = false;
        }

        private void EmptyStatusLine()
        {
            this.statusLabel.Text = String.Empty;
            // Minimum and Value are zeroed before Maximum is set, so Value stays in range whatever
            // the previous settings were.
            this.progressBar.Minimum = 0;
            this.progressBar.Value = 0;
            this.progressBar.Maximum = 10;
        }

        private void AsupSearchAndParseControl_Load(object sender, EventArgs e)
        {
            // The wizard always starts at the fetch-method choice, and it does so only once the
            // control is loaded.
            this.SwitchToChoiceControl();
        }

        String GetNameofFetchMethod(FetchMethod method)
        {
            // Returns the enum member's name, such as "LoadFromFile", which serves as the prefix
            // of the metrics log line.
            return Enum.GetName(typeof(FetchMethod), method);
        }

        private AsupFetchMethodChoiceControl fetchMethodChoiceControl;
        private AsupSelectFoldersControl selectFoldersControl;
        private AsupSelectSystemControl selectSystemControl;
        private AsupSearchControl searchControl;
        /// <summary>
        /// Providers for the current download: set by the step that pressed Next, turned into a
        /// list in the worker, and read again for parsing and for ResultsAccepted.
        /// </summary>
        private IEnumerable<ProvidesAsupSectionContent> downloadFromTheseProviders;
        private Action whatToDoAfterDownload;
        private Action howToGoBackFromReviewControl;
        private SimpleProgressDisplayControl progressControl;
        private AsupParsingResultReviewControl reviewControl;
        /// <summary>
        /// The three button delegates are replaced by each Switch method, so the buttons' meaning
        /// is always that of the currently displayed step.
        /// </summary>
        private Action whenCancelButtonClicked;
        private Action whenNextButtonClicked;
        private Action whenBackButtonClicked;
        /// <summary>
        /// The repository row most recently selected or chosen in the search screen; its partner
        /// row, if any, is downloaded too.
        /// </summary>
        private AsupSearchResults.FoundAsupRow selectedAsup;

        private PortableModel parsedModel;

        private Boolean searchEnabled;

        /// <summary>
        /// Set only by the download Cancel button and cleared by
        /// AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp; RunWorkerCompleted reads it to
        /// tell a cancellation from a success.
        /// </summary>
        private Boolean cancelButtonClicked;
    }
}
