/*
 * The repository search screen. The user types a serial number, host name or system ID (or
 * "serial:", "name:", "system_id:" and the value) and presses Search; a BackgroundWorker asks the
 * ASUP REST API for the matching systems (FindsSystemsUsingRestApi) and for each system's ASUPs
 * (asups/SYSTEM_ID, answered as <asups><asup ASUP_ID SUBJECT DATE URL PARTNER_ASUP_ID><partner
 * .../></asup></asups>), while the button cancels. The results fill a tree of systems and their
 * ASUPs: selecting an ASUP raises SelectionAvailable, double-clicking it AsupChosen, and every step
 * of the search ProgressReported.
 */
using System;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using com.galdalor.pelnevan.synergy.AsupWrangler.Properties;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    /// <summary>
    /// Runs a search on a background thread and shows the results as a tree. The UI thread starts
    /// the BackgroundWorker with the trimmed query. Search then fills a new AsupSearchResults data
    /// set without touching any control, and SearchCompleted turns that data set into tree nodes
    /// back on the UI thread. The same button starts a search when the worker is idle and cancels
    /// it when busy. selectedAsup follows the tree's selection and backs SearchResultAvailable.
    /// </summary>
    public class AsupSearchControl : UserControl
    {
        private readonly TextBox queryBox = new TextBox { Dock = DockStyle.Fill };
        private readonly Button searchButton = new Button { Text = Resources.Search, AutoSize = true };
        private readonly TreeView resultsTree = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
        private readonly BackgroundWorker worker = new BackgroundWorker { WorkerReportsProgress = true, WorkerSupportsCancellation = true };
        private AsupSearchResults.FoundAsupRow selectedAsup;

        public AsupSearchControl()
        {
            var queryLine = new TableLayoutPanel { Dock = DockStyle.Top, AutoSize = true, ColumnCount = 3 };
            queryLine.ColumnStyles.Add(new ColumnStyle());
            queryLine.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            queryLine.Controls.Add(new Label { Text = "Serial number, host name or system ID", AutoSize = true, Anchor = AnchorStyles.Left }, 0, 0);
            queryLine.Controls.Add(queryBox, 1, 0);
            queryLine.Controls.Add(searchButton, 2, 0);
            // The Fill tree is added before the Top panel because WinForms docks later-added
            // controls first, so the panel claims the top edge and the tree takes what is left.
            Controls.Add(resultsTree);
            Controls.Add(queryLine);

            searchButton.Click += (sender, e) => SearchOrCancel();
            // Enter behaves exactly like the button, so pressing it during a search cancels that
            // search.
            queryBox.KeyDown += (sender, e) => { if (e.KeyCode == Keys.Enter) SearchOrCancel(); };
            // System nodes have no Tag, so selecting one clears the selection and raises
            // SelectionAvailable with false.
            resultsTree.AfterSelect += (sender, e) => SetSelectedAsup(e.Node.Tag as AsupSearchResults.FoundAsupRow);
            resultsTree.NodeMouseDoubleClick += (sender, e) =>
            {
                var asup = e.Node.Tag as AsupSearchResults.FoundAsupRow;
                if (asup != null && AsupChosen != null) AsupChosen(this, new AsupChosenEventArgs(asup));
            };
            // An exception thrown by Search is not raised here; it reaches SearchCompleted as
            // e.Error.
            worker.DoWork += (sender, e) => e.Result = Search((string)e.Argument);
            // Runs on the UI thread, so the finder's messages can safely reach listeners that
            // update controls.
            worker.ProgressChanged += (sender, e) => OnProgressReported(new ProgressReportedEventArgs((string)e.UserState, 0, 0, 1, null));
            worker.RunWorkerCompleted += SearchCompleted;
        }

        public event EventHandler<SelectionAvailableEventArgs> SelectionAvailable;
        public event EventHandler<AsupChosenEventArgs> AsupChosen;
        public event EventHandler<ProgressReportedEventArgs> ProgressReported;

        public bool SearchEnabled
        {
            get { return searchButton.Enabled; }
            set { searchButton.Enabled = queryBox.Enabled = value; }
        }

        public bool SearchResultAvailable
        {
            get { return selectedAsup != null; }
        }

        public bool IsBusy
        {
            get { return worker.IsBusy; }
        }

        public void CancelTheCurrentSearch()
        {
            // CancelAsync only sets CancellationPending, and the finder stops when it polls that
            // flag. The button text goes back to Search in SearchCompleted.
            worker.CancelAsync();
            searchButton.Text = Resources.Cancelling;
        }

        private void SearchOrCancel()
        {
            if (worker.IsBusy)
            {
                CancelTheCurrentSearch();
                return;
            }
            var query = queryBox.Text.Trim();
            // A blank or whitespace-only query does nothing.
            if (query.Length == 0) return;
            resultsTree.Nodes.Clear();
            // Clearing before the run tells listeners that the previous selection is gone.
            SetSelectedAsup(null);
            searchButton.Text = Resources.Cancel;
            OnProgressReported(new ProgressReportedEventArgs(string.Format(Resources.StatusLineSearchingFor, query), 0, 0, 1, null));
            worker.RunWorkerAsync(query);
        }

        /// <summary>Runs on the worker thread; a cancel keeps what was found so far.</summary>
        private AsupSearchResults Search(string query)
        {
            var results = new AsupSearchResults();
            results.SearchQuery.Rows.Add(query);
            var finder = new FindsSystemsUsingRestApi
            {
                TellsMeWhetherToCancel = () => worker.CancellationPending,
                Messenger = message => worker.ReportProgress(0, message)
            };
            foreach (var system in finder.Search(query))
            {
                // A system returned twice is skipped, so its ASUPs are requested only once.
                if (results.FoundSystem.FindBySYSTEM_ID(system["SYSTEM_ID"]) != null) continue;
                var row = results.FoundSystem.NewRow();
                // Every key the finder returns must name a column of FoundSystem, or the row
                // indexer throws and the search fails.
                foreach (var field in system) row[field.Key] = field.Value;
                row["QueryString"] = query;
                results.FoundSystem.Rows.Add(row);

                // With a null resolver, no external DTDs or entities are fetched while the
                // response is parsed.
                var asups = new XmlDocument { XmlResolver = null };
                asups.LoadXml(finder.RawApiRequestor.GetRawResponse("{0}/{1}", "asups", system["SYSTEM_ID"]));
                foreach (XmlElement asup in asups.SelectNodes("asups/asup"))
                {
                    AddFoundAsup(results, asup, system["SYSTEM_ID"]);
                    var partner = asup.SelectSingleNode("partner") as XmlElement;
                    // The partner element gets no system ID here, because the system it belongs to
                    // may not have been found yet.
                    if (partner != null) AddFoundAsup(results, partner, null);
                }
            }
            return results;
        }

        /// <summary>A partner's ASUP is kept without a system until its own system is found.</summary>
        private static void AddFoundAsup(AsupSearchResults results, XmlElement asup, string systemId)
        {
            // ASUP_ID is the key. For example, if system X's ASUP lists partner P, P is stored
            // without a system; when system Y later returns P, the SYSTEM_ID branch sets Y on that
            // same row.
            var row = results.FoundAsup.FindByAsupIdentifier(asup.GetAttribute("ASUP_ID"));
            if (row == null)
            {
                // Values are positional and must follow the column order of FoundAsup. DATE is
                // parsed with the invariant culture, and a bad date fails the whole search. A
                // missing PARTNER_ASUP_ID is stored as DBNull.
                results.FoundAsup.Rows.Add(asup.GetAttribute("ASUP_ID"), (object)systemId ?? DBNull.Value, asup.GetAttribute("URL"), asup.GetAttribute("SUBJECT"),
                    DateTime.Parse(asup.GetAttribute("DATE"), CultureInfo.InvariantCulture),
                    asup.HasAttribute("PARTNER_ASUP_ID") ? asup.GetAttribute("PARTNER_ASUP_ID") : (object)DBNull.Value);
            }
            else if (systemId != null)
            {
                row["SYSTEM_ID"] = systemId;
            }
        }

        private void SearchCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            searchButton.Text = Resources.Search;
            // When e.Error is set, reading e.Result would throw, so the method returns first and
            // leaves the tree empty.
            if (e.Error != null)
            {
                OnProgressReported(new ProgressReportedEventArgs(string.Format(Resources.StatusLineBlank, e.Error.Message), 0, 0, 1, null));
                return;
            }
            var results = (AsupSearchResults)e.Result;
            foreach (var system in results.FoundSystem)
            {
                var systemNode = resultsTree.Nodes.Add(string.Format("{0} (serial number {1}, system ID {2})", system.HostName, system.SerialNumber, system.SYSTEM_ID));
                // A partner ASUP whose own system was never found has no SYSTEM_ID, so it appears
                // under no node.
                foreach (var asup in system.GetFoundAsupRows())
                {
                    systemNode.Nodes.Add(new TreeNode(string.Format("{0:d}  {1}  {2}", asup.Date, asup.AsupIdentifier, asup.Subject)) { Tag = asup });
                }
            }
            resultsTree.ExpandAll();
            // CancellationPending is still set after a cancelled run. Cancelled outranks complete,
            // and complete needs at least one ASUP tied to a system.
            var message = worker.CancellationPending ? Resources.StatusLineSearchCancelled
                : results.FoundAsup.Any(a => a.FoundSystemRow != null) ? Resources.StatusLineSearchComplete : Resources.StatusNoAsupInformationAvailable;
            // The full data set goes to listeners along with the final status.
            OnProgressReported(new ProgressReportedEventArgs(message, 0, 1, 1, results));
        }

        private void SetSelectedAsup(AsupSearchResults.FoundAsupRow asup)
        {
            selectedAsup = asup;
            // The event fires on every call, even when the selection is unchanged.
            if (SelectionAvailable != null) SelectionAvailable(this, new SelectionAvailableEventArgs(asup != null, asup));
        }

        protected void OnProgressReported(ProgressReportedEventArgs e)
        {
            if (ProgressReported != null) ProgressReported(this, e);
        }
    }
}
