/*
 * Runs a wizard that walks the user from choosing how to obtain support reports, through picking
 * folders, a storage system or a repository search hit, to a download page and then a review page
 * that parses the downloaded sections and raises ResultsAccepted with the model. Each page switch
 * swaps the child control in MainPanel and rebinds the three button actions, so Back, Next and
 * Cancel always do what the current page needs. The chosen providers, the selected search row and
 * the parsed model are shared across pages. Providers must be set before the download page starts
 * the background worker, and parsing on the review page reads the sections those same providers
 * cached during download.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.metrics;
using com.galdalor.pelnevan.synergy.ModelPortability;
using Synergy.AsupFetch;
using Synergy.AsupParsing;
using Synergy.AsupParsing.SanityChecks;

#endregion

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    /// <summary>
    /// A composite control that allows the user to search for ASUPs
    /// and parse them.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("07252096-B7D2-459E-9C64-A048E87575FC")]
    public partial class AsupSearchAndParseControl : UserControl
    {
        #region State private to this class

        private AsupFetchMethodChoiceControl fetchMethodChoiceControl;
        private AsupSelectFoldersControl selectFoldersControl;
        private AsupSelectSystemControl selectSystemControl;
        private AsupSearchControl searchControl;
        /// <summary>
        /// Set by each SwitchFrom... method just before the download page. It may be a lazy LINQ
        /// sequence until BackgroundWorker_DoWork turns it into a list. Its first element is parsed
        /// as the first ASUP and its second, if any, as the second, and OnResultsAccepted reads its
        /// metadata.
        /// </summary>
        private IEnumerable<ProvidesAsupSectionContent> downloadFromTheseProviders;
        private Action whatToDoAfterDownload;
        private Action howToGoBackFromReviewControl;
        private SimpleProgressDisplayControl progressControl;
        private AsupParsingResultReviewControl reviewControl;
        /// <summary>
        /// The three click handlers invoke these delegates, and every page switch rebinds them; a
        /// null delegate makes the matching click do nothing.
        /// </summary>
        private Action whenCancelButtonClicked;
        private Action whenNextButtonClicked;
        private Action whenBackButtonClicked;
        /// <summary>
        /// Set by the search control's SelectionAvailable and AsupChosen events. Its PartnerAsup
        /// adds a second provider, and its FoundSystemRow serial number goes into the usage log
        /// after parsing.
        /// </summary>
        private AsupSearchResults.FoundAsupRow selectedAsup;

        /// <summary>
        /// Cleared before parsing and assigned from the parser afterwards, whether or not parsing
        /// succeeded; only a successful run enables Next, so only then can it be handed out.
        /// </summary>
        private PortableModel parsedModel;
        private bool searchEnabled = false;
        /// <summary>
        /// Set only by the download page's cancel action and reset on every AdjustCancelButton...
        /// call; the worker completion handler reads it to tell a user cancel apart from success or
        /// error.
        /// </summary>
        private bool cancelButtonClicked = false;

        #endregion

        #region CTORs

        /// <summary>
        /// Create an instance.
        /// </summary>
        public AsupSearchAndParseControl()
        {
            // The designer code also wires Load, whose handler shows the first page using the
            // sub-controls created below.
            InitializeComponent();

            // Create the controls used within. We hold on to these so they
            // remember our their internal state.
            this.fetchMethodChoiceControl = new AsupFetchMethodChoiceControl();
            this.selectFoldersControl = new AsupSelectFoldersControl();
            // Re-evaluates whether Next is allowed each time the chosen folders change.
            this.selectFoldersControl.ProvidersChanged
                += new EventHandler<EventArgs>(this.SelectedFoldersChanged);
            this.selectSystemControl = new AsupSelectSystemControl();
            this.selectSystemControl.StorageSystemConfigured
                += new EventHandler<EventArgs>(this.StorageSystemConfigured);
            this.searchControl = new AsupSearchControl();
            // SelectionAvailable records the selection and toggles Next; AsupChosen acts as if
            // Next had been pressed; ProgressReported drives the status bar.
            this.searchControl.SelectionAvailable
                += new EventHandler<SelectionAvailableEventArgs>(
                    this.SearchControl_SelectionAvailable);
            this.searchControl.AsupChosen
                += new EventHandler<AsupChosenEventArgs>(
                    this.SearchControl_AsupChosen);
            this.searchControl.ProgressReported
                += new EventHandler<ProgressReportedEventArgs>(
                    this.SearchControl_ProgressReported);
            // The progress and review pages raise no events here; this control drives them
            // directly.
            this.progressControl = new SimpleProgressDisplayControl();
            this.reviewControl = new AsupParsingResultReviewControl();
        }

        #endregion

        #region To separate user type (psuperuser, superuser & common) if search is available or not.
        /// <summary>
        /// Gets or sets the flag for accessing sub asup search functionality.
        /// </summary>
        public bool SearchEnabled
        {
            get
            {
                return this.searchEnabled;
            }
            set
            {
                this.searchEnabled = value;
                // Pushes the flag down to both child controls, though SwitchToSearchControl later
                // forces the search control's flag to true whenever that page is shown.
                this.fetchMethodChoiceControl.SearchEnabled = value;
                this.searchControl.SearchEnabled = value;
            }
        }
        #endregion

        #region Cancel requested event

        /// <summary>
        /// Something the user wished to cancel wants to be told about it.
        /// </summary>
        [DesignerSerializationVisibility(
             DesignerSerializationVisibility.Content)]
        public event EventHandler<EventArgs> CancelRequested;

        #endregion

        #region Results available event

        /// <summary>
        /// Something the user wants a copy of the parsed ASUP.
        /// </summary>
        [DesignerSerializationVisibility(
             DesignerSerializationVisibility.Content)]
        public event EventHandler<ResultsAcceptedEventArgs> ResultsAccepted;

        #endregion

        #region Helper methods to operate events

        #pragma warning disable 1591

        /// <summary>
        /// Raise the <code>CancelRequested</code> event.
        /// </summary>
        protected virtual void OnCancelRequested()
        {
            // With no subscriber nothing is raised.
            if (this.CancelRequested != null)
            {
                EventArgs e = new EventArgs();
                this.CancelRequested(this, e);
            }
        }

        /// <summary>
        /// Raise the <code>ResultsAccepted</code> event.
        /// </summary>
        protected virtual void OnResultsAccepted()
        {
            if (this.ResultsAccepted != null)
            {
                // The Select is lazy, so the metadata is read from the providers when the handler
                // enumerates it; by then DoWork has already made the providers a concrete list.
                ResultsAcceptedEventArgs e
                    = new ResultsAcceptedEventArgs(
                        this.parsedModel,
                        this.downloadFromTheseProviders.Select(p => p.AsupMetaData));
                this.ResultsAccepted(this, e);
            }
        }

        #pragma warning restore 1591
        #endregion

        #region de-canceling UI switching methods

        /// <summary>
        /// When nobody listens to CancelRequested, the button is hidden and its action cleared,
        /// because the cancel actions bound here end by raising that event. The download page sets
        /// the button directly instead, so cancelling a download works either way.
        /// </summary>
        private void AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
            bool visible, bool enabled, Action whenClicked)
        {
            // We don't know what the current state is, so reset it or a later
            // click that occurs without a change in button status would not
            // recognized as being a change of state.
            this.cancelButtonClicked = false;

            // Only make the button ready for clicking if somebody is watching.
            if (this.CancelRequested != null)
            {
                this.CancelButton.Visible = visible;
                this.CancelButton.Enabled = enabled;
                this.whenCancelButtonClicked = whenClicked;
            }
            else
            {
                this.CancelButton.Visible = false;
                this.CancelButton.Enabled = false;
                this.whenCancelButtonClicked = null;
            }
        }

        #endregion

        #region AsupFetchMethodChoice UI switching methods

        /// <summary>
        /// First page, shown on Load: Back is hidden and Next dispatches on the fetch method picked
        /// in the choice control.
        /// </summary>
        private void SwitchToChoiceControl()
        {
            this.ChangeDisplayedControl(this.fetchMethodChoiceControl);
            this.EmptyStatusLine();

            this.BackButton.Enabled = false;
            this.BackButton.Visible = false;
            this.whenBackButtonClicked = null;

            this.NextButton.Visible = true;
            this.NextButton.Enabled = true;
            this.whenNextButtonClicked = this.SwitchToChosenControl;
            AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
                true, true, this.CancelSearch);
        }

        private void SwitchToChosenControl()
        {
            switch (this.fetchMethodChoiceControl.ChosenFetchMethod)
            {
                // When no known method is chosen, Next leaves the wizard on the choice page.
                default:
                    return;

                case FetchMethod.GenerateFromSystem:
                    this.SwitchToSelectSystemControl();
                    break;

                case FetchMethod.LoadFromFile:
                    this.SwitchToSelectFoldersControl();
                    break;

                case FetchMethod.SearchRepository:
                    this.SwitchToSearchControl();
                    break;
            }
        }

        #endregion

        #region SelectFolders UI switching methods

        /// <summary>
        /// Next is enabled only while the folder control reports OK; the folder-changed handler
        /// keeps it in step afterwards.
        /// </summary>
        private void SwitchToSelectFoldersControl()
        {
            this.ChangeDisplayedControl(this.selectFoldersControl);
            this.EmptyStatusLine();

            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            this.NextButton.Visible = true;
            this.NextButton.Enabled = selectFoldersControl.OK;
            this.whenNextButtonClicked = this.SwitchFromSelectFoldersControlToDownloadProgressControl;
            AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
                true, true, this.CancelSearch);
        }

        void SelectedFoldersChanged(object sender, EventArgs e)
        {
            this.NextButton.Enabled = this.selectFoldersControl.OK;
        }

        private void SwitchFromSelectFoldersControlToDownloadProgressControl()
        {
            // Takes the folder control's providers as they are; Back stays pointed at this page
            // through the download and review pages, because neither of them rebinds the back
            // action.
            this.downloadFromTheseProviders = this.selectFoldersControl.Providers;
            this.whenBackButtonClicked = () =>
            {
                this.SwitchToSelectFoldersControl();
            };
            this.howToGoBackFromReviewControl = this.SwitchToSelectFoldersControl;
            this.SwitchToDownloadProgressControl();
        }

        #endregion

        #region SelectSystem UI switching methods

        /// <summary>
        /// Next becomes usable only once the system control reports a successful configuration;
        /// StorageSystemConfigured re-checks it when that changes.
        /// </summary>
        private void SwitchToSelectSystemControl()
        {
            this.ChangeDisplayedControl(this.selectSystemControl);
            this.EmptyStatusLine();

            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            this.NextButton.Visible = true;
            this.NextButton.Enabled = selectSystemControl.ConfiguredSuccessfully;
            this.whenNextButtonClicked = SwitchFromSystemSelectionControlToDownloadControl;
            AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
                true, true, this.CancelSearch);
        }

        void StorageSystemConfigured(object sender, EventArgs e)
        {
            this.NextButton.Enabled = selectSystemControl.ConfiguredSuccessfully;
        }

        private void SwitchFromSystemSelectionControlToDownloadControl()
        {
            // Each enumeration of this lazy Select builds new provider objects, so DoWork converts
            // the sequence to a list; download, parsing and the results event then all see the
            // same instances.
            this.downloadFromTheseProviders = this.selectSystemControl.StorageSystems.Select(
                storageSystem =>
                    (ProvidesAsupSectionContent)new ProvidesAsupSectionContentFromStorageSystem(storageSystem));

            this.whenBackButtonClicked = () =>
            {
                this.SwitchToSelectSystemControl();
            };
            this.howToGoBackFromReviewControl = () =>
            {
                this.SwitchToSelectSystemControl();
            };

            this.SwitchToDownloadProgressControl();
        }

        #endregion

        #region AsupSearch UI switching methods

        /// <summary>
        /// The search control is re-enabled every time this page is shown, and Next reflects
        /// whether it already holds a result from an earlier visit.
        /// </summary>
        private void SwitchToSearchControl()
        {
            this.ChangeDisplayedControl(this.searchControl);
            this.searchControl.SearchEnabled = true;
            this.EmptyStatusLine();

            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.whenBackButtonClicked = this.SwitchToChoiceControl;
            AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
                true, true, this.CancelSearch);
            this.NextButton.Visible = true;
            this.NextButton.Enabled = this.searchControl.SearchResultAvailable;
            this.whenNextButtonClicked
                = this.SwitchFromSearchControlToDownloadProgressControl;
        }

        /// <summary>
        /// Builds one provider for the selected row and a second for its partner row when one
        /// exists; the order matters because the first is parsed as ASUP 1. It needs selectedAsup
        /// to be set, which the selection events do before Next is enabled.
        /// </summary>
        private void SwitchFromSearchControlToDownloadProgressControl()
        {
            List<ProvidesAsupSectionContent> providers
                = new List<ProvidesAsupSectionContent>();
            providers.Add(BuildProviderForFoundAsupRow(this.selectedAsup));

            if (selectedAsup.PartnerAsup != null)
            {
                providers.Add(BuildProviderForFoundAsupRow(this.selectedAsup.PartnerAsup));
            }

            this.whenBackButtonClicked = () =>
            {
                this.SwitchToSearchControl();
            };
            this.downloadFromTheseProviders = providers;
            this.howToGoBackFromReviewControl = () =>
            {
                this.SwitchToSearchControl();
            };

            this.SwitchToDownloadProgressControl();
        }

        /// <summary>
        /// A repository provider is built from the found row's fetch URL, subject and date.
        /// </summary>
        private static ProvidesAsupSectionContentFromRepository BuildProviderForFoundAsupRow(AsupSearchResults.FoundAsupRow asup)
        {
            return new ProvidesAsupSectionContentFromRepository(
                asup.AsupFetchUrl, asup.Subject, asup.Date);
        }

        private void SearchControl_SelectionAvailable(
            object sender, SelectionAvailableEventArgs args)
        {
            this.NextButton.Enabled = args.Available;
            this.selectedAsup = args.SelectedAsup;
        }

        /// <summary>
        /// Choosing a row runs whatever Next currently does, which on the search page is the move
        /// to the download page.
        /// </summary>
        private void SearchControl_AsupChosen(
            object sender, AsupChosenEventArgs e)
        {
            this.selectedAsup = e.ChosenAsup;
            this.whenNextButtonClicked();
        }

        private void SearchControl_ProgressReported(
            object sender, ProgressReportedEventArgs e)
        {
            this.UpdateStatusBarFromSearchProgressReport(e);
        }

        /// <summary>
        /// Stops a running search before tearing the wizard down, so no search progress arrives
        /// after the cancel.
        /// </summary>
        private void CancelSearch()
        {
            if (this.searchControl.IsBusy)
            {
                this.searchControl.CancelTheCurrentSearch();
            }
            DisableButtonsAndFireCancelRequestedEvent();
        }

        /// <summary>
        /// Leaves the control blank with every button disabled; nothing here restores a page, so
        /// what happens next is up to the CancelRequested subscriber.
        /// </summary>
        private void DisableButtonsAndFireCancelRequestedEvent()
        {
            this.ChangeDisplayedControl(null);
            this.BackButton.Enabled = false;
            this.NextButton.Enabled = false;
            this.CancelButton.Enabled = false;
            this.OnCancelRequested();
        }

        #endregion

        #region Switch to timed DownloadProgress control

        /// <summary>
        /// Back and Next start disabled and only the completion handler re-enables Back.
        /// RunWorkerAsync throws while the worker is busy, and keeping both disabled stops this
        /// page from being re-entered mid-download. Next is preset to the review page, although a
        /// successful completion switches there itself.
        /// </summary>
        private void SwitchToDownloadProgressControl()
        {
            this.ChangeDisplayedControl(this.progressControl);
            this.EmptyStatusLine();
            this.progressControl.ClearDisplay();
            this.progressControl.AddLine("Starting download...");

            this.BackButton.Visible = true;
            this.BackButton.Enabled = false;
            this.NextButton.Visible = true;
            this.NextButton.Enabled = false;
            this.whenNextButtonClicked = this.SwitchToReviewControl;

            // Kick off the BackgroundWorker.
            this.backgroundWorker.RunWorkerAsync();
            CancelButton.Visible = true;
            CancelButton.Enabled = true;
            // The fetcher polls CancellationPending through TellsMeWhetherToCancel, so the
            // download stops at its next check, and the completion handler then sees the flag set
            // here.
            this.whenCancelButtonClicked = () =>
            {
                this.cancelButtonClicked = true;
                this.CancelButton.Enabled = false;
                // don't switch back to the search control here - wait until
                // the backgroundWorker notifies us it has stopped.
                this.backgroundWorker.CancelAsync();
                this.statusLabel.Text = "Cancelling ...";
            };
        }

        #endregion

        #region Switch to Review/Results display control

        /// <summary>
        /// Parsing runs synchronously on the UI thread. Back keeps the action set by the
        /// SwitchFrom... method, returning to the selection page. Next stays disabled unless
        /// RunParserAndUpdateInterface gets through the sanity checks.
        /// </summary>
        private void SwitchToReviewControl()
        {
            this.ChangeDisplayedControl(this.reviewControl);
            this.EmptyStatusLine();
            this.reviewControl.Clear();

            this.BackButton.Visible = true;
            this.BackButton.Enabled = true;
            this.NextButton.Visible = true;
            this.NextButton.Enabled = false;
            this.whenNextButtonClicked = this.AcceptReview;
            AdjustCancelButtonOnlyIfCancelRequestedEventIsHookedUp(
                true, true, this.DisableButtonsAndFireCancelRequestedEvent);

            // Make and run the parser.
            this.parsedModel = null;
            AsupParser parser = new AsupParser();
            this.RunParserAndUpdateInterface(parser);
            // Messages are handed to the review control only after parsing ends, so any failure
            // messages added in the catch blocks are shown too.
            this.reviewControl.Messages = parser.Messenger.Messages;
            this.parsedModel = parser.Model;
        }

        /// <summary>
        /// Parses the first and, if present, the second provider into one parser, so both ASUPs of
        /// a cluster feed a single model. It then refuses a two-controller model built from one
        /// ASUP and runs the sanity checks. The exception type chooses the message level and status
        /// text, and the finally block always logs the outcome.
        /// </summary>
        private void RunParserAndUpdateInterface(AsupParser parser)
        {
            try
            {
                // We treat the first two asups to a model in a special way because
                // if there are two, they're almost certainly both parts of clusters.
                ProvidesAsupSectionContent asup1 = this.downloadFromTheseProviders.First();
                // For example, a search hit with a partner yields two providers, so asup2 is the
                // partner; a single folder or system yields one, so asup2 is null.
                ProvidesAsupSectionContent asup2
                    = this.downloadFromTheseProviders.Count() == 1
                    ? null : this.downloadFromTheseProviders.ElementAt(1);
                
                this.ParseAndSetVisibleDetails(
                    parser,
                    asup1,
                    (AsupDetails details) => this.reviewControl.Asup1Details = details);
                // Example: one ASUP whose parse produces two controllers gets through the first
                // parse, then is refused below because asup2 is null.
                if (asup2 != null)
                {
                    this.ParseAndSetVisibleDetails(
                        parser,
                        asup2,
                        (AsupDetails details) => this.reviewControl.Asup2Details = details);
                }

                // If we are to parse a cluster, we must have both of its participants.
                if (parser.Model.Controller.Count == 2 && asup2 == null)
                {
                    throw new ParsingRefusalException(
                        "Parsing of clustered system requires two matching Asups");
                }

                // Only if the checks return without throwing does control reach the lines that
                // enable Next.
                new SanityChecksAsupParsingResults(parser).Check();

                // The user can compare the results now.
                NextButton.Enabled = true;
                parser.Messenger.AddMessage(
                    AsupParsingMessage.WarningLevel.Success,
                    "Sanity check: Passed.");
                statusLabel.Text = "Parsing complete.";
            }
            catch (ParsingFailureException problem)
            {
                // The short message is preferred when the exception carries one, otherwise the
                // full message.
                parser.Messenger.AddMessage(
                    AsupParsingMessage.WarningLevel.Error,
                    "Parsing failed: {0}",
                    problem.ShortMessage == null ? problem.Message : problem.ShortMessage);
                statusLabel.Text = "Parsing failed.";
            }
            catch (ParsingRefusalException problem)
            {
                parser.Messenger.AddMessage(
                    AsupParsingMessage.WarningLevel.Refusal,
                    "Parsing refused: {0}",
                    problem.ShortMessage == null ? problem.Message : problem.ShortMessage);
                statusLabel.Text = "Parsing was refused.";
            }
            catch (Exception problem)
            {
                // Anything else, including errors from the sanity checks that are not parsing
                // exceptions, is recorded as fatal together with its stack trace.
                parser.Messenger.AddMessage(
                    AsupParsingMessage.WarningLevel.Fatal,
                    "Parser crashed: {0}",
                    problem.Message);
                parser.Messenger.AddMessage(
                    AsupParsingMessage.WarningLevel.Fatal,
                    "Stack trace: {0}",
                    problem.StackTrace);
                statusLabel.Text = "Parsing crashed.";
            }
            finally
            {
                // Builds one usage line: the fetch method name, an identifier in parentheses, then
                // every parser message followed by a semicolon, e.g. "LoadFromFile(id) :Parsing
                // complete.;Sanity check: Passed.;".
                string logMessageToAppend = this.GetNameofFetchMethod(
                    this.fetchMethodChoiceControl.ChosenFetchMethod);
                if (this.fetchMethodChoiceControl.ChosenFetchMethod
                        == FetchMethod.SearchRepository)
                {
                    // Repository fetches log the found system's serial number; the other methods
                    // log the identifier of the ASUP the parser handled last.
                    logMessageToAppend = logMessageToAppend + "(" + this.selectedAsup.FoundSystemRow.SerialNumber + ") :";
                }
                else
                {
                    logMessageToAppend = logMessageToAppend + "(" + parser.CurrentAsup.AsupIdentifier + ") :";
                }

                foreach (AsupParsingMessage msg in parser.Messenger.Messages)
                {
                    logMessageToAppend = logMessageToAppend + msg.Message + ";";
                }

                // Sent with the fixed arguments shown, on success and failure alike.
                SynergyMetricsLog.logData(
                        "com.galdalor.sepo.synergy.SynergyApp",
                        401,
                        0,
                        logMessageToAppend);
            }
        }

        /// <summary>
        /// Shows the metadata with empty host fields first, then parses, then replaces it with
        /// details that include the sending controller. If Parse throws, the long details are never
        /// set and the exception reaches the caller's catch blocks.
        /// </summary>
        void ParseAndSetVisibleDetails(
            AsupParser parser,
            ProvidesAsupSectionContent provider,
            Action<AsupDetails> setAsupDetails)
        {
            // Tell the user about this Asup.
            setAsupDetails(this.MakeShortAsupDetails(provider.AsupMetaData));
            // Parsing blocks the UI thread, so the status text and details are forced to paint
            // before it starts.
            statusLabel.Text = string.Format(
                "Parsing {0}...", provider.AsupMetaData.ShortIdentifier);
            // Workaround hack to make sure paint happens before parsing.
            this.Update();

            // Get the Asup from the provider's cache.
            parser.Parse(MakeAsupContentsFromProviderCache(provider));

            // Tell the user we are finished, too.
            setAsupDetails(this.MakeLongAsupDetails(parser, provider.AsupMetaData));
            parser.Messenger.AddMessage(
                AsupParsingMessage.WarningLevel.Normal, "Parsing complete.");
            statusLabel.Text
                = provider.AsupMetaData.ShortIdentifier + ": Parsing complete.";
        }

        /// <summary>
        /// Copies every section the provider holds in its cache into a new AsupContents keyed by
        /// the provider's identifier; sections never cached are simply absent.
        /// </summary>
        public static AsupContents MakeAsupContentsFromProviderCache(
            ProvidesAsupSectionContent provider)
        {
            AsupContents result
                = new AsupContents(provider.AsupMetaData.Identifier);

            foreach (string key in provider.CachedKeys)
            {
                result.SectionContents[key] = provider[key];
            }

            return result;
        }

        /// <summary>
        /// Must be called after Parse, because the host name and serial come from the parser's
        /// sending controller.
        /// </summary>
        private AsupDetails MakeLongAsupDetails(
            AsupParser parser, AsupMetaData metadata)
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
                HostName = string.Empty,
                HostSerial = string.Empty
            };
        }

        #endregion

        #region Accept results of review

        /// <summary>
        /// All buttons are disabled first so the results can be accepted only once.
        /// </summary>
        private void AcceptReview()
        {
            NextButton.Enabled = false;
            CancelButton.Enabled = false;
            BackButton.Enabled = false;
            this.OnResultsAccepted();
        }

        #endregion

        #region UI Common Layout and Utility Methods

        /// <summary>
        /// Remove the existing control holder from its parent, and replace
        /// it with a new one.
        /// </summary>
        void ChangeDisplayedControl(Control newControl)
        {
            // Layout is suspended on both levels so the swap triggers a single layout pass.
            this.SuspendLayout();
            this.MainPanel.SuspendLayout();

            // Controls.Clear removes the children without disposing them, so the reused page
            // controls keep their state for later visits; a null argument leaves the panel empty.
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
        /// Each button only forwards to the action bound by the current page.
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

        #endregion

        #region Background Worker for downloads

        /// <summary>
        /// Runs on the worker thread, so it touches no controls directly and sends progress through
        /// ReportProgress instead. Exceptions thrown here reach the completion handler as e.Error.
        /// </summary>
        private void BackgroundWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            this.MakeProviderSequenceConcreteSoItIsNotReCreatedWhenEnumerated();

            LoadsAsupSectionsViaProvidersAndReportsProgress contentFetcher
                = new LoadsAsupSectionsViaProvidersAndReportsProgress();

            foreach (ProvidesAsupSectionContent provider in downloadFromTheseProviders)
            {
                contentFetcher.AddConfiguredProvider(provider);
            }

            // The loader calls this from the worker thread; it reads the flag that CancelAsync
            // sets.
            contentFetcher.TellsMeWhetherToCancel = () =>
                {
                    return this.backgroundWorker.CancellationPending;
                };

            contentFetcher.ProgressReported
                += new EventHandler<LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs>(
                    this.DownloaderProgressReported);

            // Asks for the default required sections with nothing skipped.
            AsupSectionFilterOptions filter
                = new AsupSectionFilterOptions()
                {  
                    SkipOptions = SectionSkipOptions.SkipNothing,                           
                    SpecifiedSections = KnowsWhichAsupSectionsWeNeedForParsing.DefaultRequiredSections
                };

            e.Result = AsupSearchAndParseControl.ConvertLoaderResults(
                contentFetcher.Load(filter));
        }

        /// <summary>
        /// Makes the providers a list on the first call; later calls copy it into a new list
        /// holding the same provider objects.
        /// </summary>
        private void MakeProviderSequenceConcreteSoItIsNotReCreatedWhenEnumerated()
        {
            this.downloadFromTheseProviders = this.downloadFromTheseProviders.ToList();
        }

        /// <summary>
        /// Convert loader object output to ASUP Parsing content objects, one
        /// for each provider.
        /// </summary>
        /// <param name="fetchedAsupSectionDetails"></param>
        /// <returns></returns>
        public static IEnumerable<AsupContents> ConvertLoaderResults(
            IEnumerable<LoadsAsupSectionsViaProvidersAndReportsProgress.FetchedAsupSectionDetail>
                fetchedAsupSectionDetails)
        {
            // Groups section details by provider: the first detail from a provider creates its
            // AsupContents, and each detail stores its content under its section name, a repeated
            // section overwriting the earlier one. Example: (P1,"A"), (P1,"B"), (P2,"A") gives two
            // results, P1 holding A and B and P2 holding A.
            Dictionary<ProvidesAsupSectionContent, AsupContents>
                mapOfProvidersToContents
                    = new Dictionary<ProvidesAsupSectionContent, AsupContents>();

            try
            {
                foreach (LoadsAsupSectionsViaProvidersAndReportsProgress.FetchedAsupSectionDetail sectionDetail in fetchedAsupSectionDetails)
                {
                    if (!mapOfProvidersToContents.ContainsKey(sectionDetail.Provider))
                    {
                        mapOfProvidersToContents[sectionDetail.Provider]
                            = new AsupContents(
                                sectionDetail.Provider.AsupMetaData.Identifier);
                    }

                    AsupContents contentObject = mapOfProvidersToContents[sectionDetail.Provider];
                    contentObject.SectionContents[sectionDetail.Section] = sectionDetail.Content;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return mapOfProvidersToContents.Values.AsEnumerable<AsupContents>();
        }

        private void DownloaderProgressReported(object sender, LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs e)
        {
            // Called on the worker thread; ReportProgress raises ProgressChanged on the thread
            // that created the worker. The percentage is always 0 because the real counts travel
            // in the user state.
            this.backgroundWorker.ReportProgress(0, e);
        }

        /// <summary>
        /// Runs on the UI thread: updates the bar and appends the section just loaded to the
        /// progress list.
        /// </summary>
        private void BackgroundWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs progress = e.UserState as LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs;
            this.UpdateStatusBarFromDownloadProgressReport(progress);
            this.progressControl.AddLine(progress.RecentlyLoadedSection.Section);
        }

        /// <summary>
        /// Maximum is set before Value, so the new value is checked against the new range; e.g. 12
        /// expected sections and 3 loaded puts the bar at 3 of 12.
        /// </summary>
        private void UpdateStatusBarFromDownloadProgressReport(
            LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs progress)
        {
            try
            {
                this.progressBar.Minimum = 0;
                this.progressBar.Maximum = progress.ExpectedNumberOfSections;
                this.progressBar.Value = progress.NumberOfSectionsLoaded;
                this.statusLabel.Text = progress.RecentlyLoadedSection.Section;
            }
            // Null is benign due to race conditions
            catch (NullReferenceException) { return; }
        }

        /// <summary>
        /// The search control supplies its own range, value and message.
        /// </summary>
        private void UpdateStatusBarFromSearchProgressReport(
            ProgressReportedEventArgs progress)
        {
            try
            {
                this.progressBar.Minimum = progress.Minimum;
                this.progressBar.Maximum = progress.Maximum;
                this.progressBar.Value = progress.Value;
                this.statusLabel.Text = progress.Message;
            }
            // Null is benign due to race conditions
            catch (NullReferenceException) { return; }
        }

        /// <summary>
        /// Runs on the UI thread. A user cancel takes precedence over everything else, so an error
        /// arriving after Cancel is reported as a cancellation. On success the review page starts
        /// parsing at once.
        /// </summary>
        private void BackgroundWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (cancelButtonClicked)
            {
                statusLabel.Text = "Download process cancelled";
                this.AllowBackOnlyInCaseOfDownloadCancelledOrException();
            }
            else if (e.Error == null)
            {
                if (whatToDoAfterDownload != null) whatToDoAfterDownload();
                this.SwitchToReviewControl();
            }
            else // show the error to the user.
            {
                progressControl.AddLine(e.Error.Message);
                statusLabel.Text = e.Error.Message;
                AllowBackOnlyInCaseOfDownloadCancelledOrException();
            }
        }

        /// <summary>
        /// Only Back stays usable, and it runs the back action set by the SwitchFrom... method,
        /// returning to the selection page.
        /// </summary>
        private void AllowBackOnlyInCaseOfDownloadCancelledOrException()
        {
            NextButton.Enabled = false;
            BackButton.Enabled = true;
            CancelButton.Enabled = false;
        }

        #endregion

        #region Small Utility Functions

        /// <summary>
        /// Value is reset to 0 before Maximum changes, so it always lies within the range being
        /// set.
        /// </summary>
        private void EmptyStatusLine()
        {
            statusLabel.Text = string.Empty;
            progressBar.Minimum = 0;
            progressBar.Value = 0;
            progressBar.Maximum = 10;
        }

        /// <summary>
        /// The first page is shown only once the control loads, after construction has created all
        /// the sub-controls.
        /// </summary>
        private void AsupSearchAndParseControl_Load(object sender, EventArgs e)
        {
            this.SwitchToChoiceControl();
        }

        #endregion

        /// <summary>
        /// Returns null for a value that is not a defined FetchMethod; concatenating null in the
        /// usage log yields an empty prefix.
        /// </summary>
        string GetNameofFetchMethod(FetchMethod method)
        {
            return Enum.GetName(typeof(FetchMethod), method);
        }

        #region results class

        /// <summary>
        /// Event raised with ASUP(s) as downloaded and the model as parsed.
        /// </summary>
        public class ResultsAcceptedEventArgs : EventArgs
        {
            /// <summary>
            /// Create an instance of this class holding the model parsed.
            /// </summary>
            /// <param name="model">The model that was parsed</param>
            /// <param name="asupMetaData">The ASUPs downloaded as part of the fetch process</param>
            public ResultsAcceptedEventArgs(PortableModel model, IEnumerable<AsupMetaData> asupMetaData)
            {
                // Both values are stored as given; the metadata sequence is evaluated only when a
                // handler enumerates it.
                this.Model = model;
                this.AsupMetaData = asupMetaData;
            }

            /// <summary>
            /// The model that was parsed.
            /// </summary>
            public PortableModel Model { get; private set; }

            /// <summary>
            /// The ASUPs downloaded.
            /// </summary>
            public IEnumerable<AsupMetaData> AsupMetaData { get; private set;}
        }

        #endregion
    }
}
