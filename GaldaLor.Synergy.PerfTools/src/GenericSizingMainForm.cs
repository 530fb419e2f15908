/*
 * Base user control that embeds a browser showing a web sizer, tracks its load and detection
 * state, and moves the form's inputs to and from the host's saved plugin state. On load, saved
 * state is parsed into a node tree, turned into an XML string and posted back to the sizer home
 * page; without saved state the home page is simply opened. On save, visible form fields are read
 * into string arrays and turned into portfolio nodes under per-sizer header nodes. The result is
 * serialized to the host only if some value differs from what was restored. Subclasses supply the
 * sizer-specific header and result nodes.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using GaldaLor.Synergy.Model.Things;
using com.galdalor.pelnevan.synergy.pluginAPI;
using System.Collections;
using System.Text;
using System.ComponentModel.Composition;
using GaldaLor.Synergy.Plugin.Interfaces;
using System.Text.RegularExpressions;
using System.Collections.Generic;

namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Subclasses fill SizerInputTable and HeaderTable before inputs are collected. Each
    /// SizerInputTable entry is a string array read by index (0 header key, 1 node key, 2 display
    /// value, 3 unique key, 4 replay value), so every array needs at least five slots.
    /// </summary>
    public abstract class GenericSizingMainForm : UserControl
    {
        #region Data Members
        private ScenarioModel scenarioModel;
        /// <summary>
        /// Host context: it holds the serialized portfolio state that is read on load and written
        /// on save, and it raises the SaveState event hooked in the constructor.
        /// </summary>
        private IPluginContext owner;
        /// <summary>
        /// Maps unique key to saved value and is filled while saved state is turned into replay
        /// XML, then updated after each write to the host; CreateSelectionNodes compares current
        /// values against it to decide whether anything changed. While filling from saved state,
        /// only the first value seen for a key is kept.
        /// </summary>
        private Hashtable inputsSavedInResult = new Hashtable();
        /// <summary>
        /// Set by CreateSelectionNodes; both save paths write to the host only when it is true.
        /// </summary>
        private bool modifiedByUser = false;
        // to hold all visible inputs of form.
        private Hashtable sizerInputTable = new Hashtable();
        // to hold all the user selections node depending on the sizer version like Exchange, SQLServer etc
        private Hashtable headerTable = new Hashtable();
        /// <summary>
        /// Result nodes looked up by string key; SaveXMLInputsForUnifiedSizer writes under the
        /// entry at key "2".
        /// </summary>
        private Hashtable resultsNodeTable = new Hashtable();
        /// <summary>
        /// Arrays for the inputs found visible in the current page, emptied by ClearSelections and
        /// refilled by the value readers on every collection pass.
        /// </summary>
        private ArrayList visibleElementList = new ArrayList();
        /// <summary>
        /// Accumulates the replay XML; Rehdyrate appends to it and Rehydrate posts whatever it
        /// holds at that moment.
        /// </summary>
        private StringBuilder rehydrateStringBuilder = new StringBuilder();
        private ArrayList sizerOutputList = new ArrayList();
        /// <summary>
        /// Plugin whose configuration supplies the home page URL and version detection, and whose
        /// name appears in the login warning.
        /// </summary>
        private SizingPluginBase myPlugin = null;
        #endregion

        #region Controls
        private System.ComponentModel.Container components = null;
        internal Button bbRefresh;
        internal Button bbBack;
        internal Button bbForward;
        internal Button bbHome;
        internal ExtendedWebBrowser browser;
        internal Button bbStop;
        internal StatusStrip statusStrip;
        internal ToolStripStatusLabel statusLabel;
        internal ToolStripProgressBar progressBar;
        internal SplitContainer splitContainer;
        internal Label lblSizerLayoutReceived;
        internal Label lblSizerConfigurationReceived;
        internal Label lblSizerDetected;
        /// <summary>
        /// The True icons sit at the same position as their False counterparts and start hidden;
        /// making one visible marks that step as reached.
        /// </summary>
        internal PictureBox pbSizerLayoutReceivedTrue;
        internal PictureBox pbSizerConfigurationReceivedTrue;
        internal PictureBox pbSizerDetectedTrue;
        /// <summary>
        /// Starts hidden in the designer; its Enabled state is switched by page loads and form
        /// submits.
        /// </summary>
        internal Button bbCopyToMyPortfolio;
        internal PictureBox pbSizerLayoutReceivedFalse;
        internal PictureBox pbSizerConfigurationReceivedFalse;
        internal PictureBox pbSizerDetectedFalse;
        private TableLayoutPanel tblLayout;
        private Panel pnlLabels;
        #endregion

        #region Public Properties

        protected Hashtable InputsSavedInResult
        {
            get { return inputsSavedInResult; }
            set { this.inputsSavedInResult = value; }
        }

        protected bool ModifiedByUser
        {
            get { return modifiedByUser; }
            set { this.modifiedByUser = value; }
        }

        protected Hashtable SizerInputTable
        {
            get { return sizerInputTable; }
            set { this.sizerInputTable = value; }
        }

        protected Hashtable HeaderTable
        {
            get { return headerTable; }
            set { this.headerTable = value; }
        }

        protected Hashtable ResultsNodeTable
        {
            get { return resultsNodeTable; }
            set { resultsNodeTable = value; }
        }

        protected ArrayList VisibleElementList
        {
            get { return visibleElementList; }
            set { this.visibleElementList = value; }
        }

        protected StringBuilder RehydrateStringBuilder
        {
            get { return rehydrateStringBuilder; }
            set { rehydrateStringBuilder = value; }
        }

        protected ArrayList SizerOutputList
        {
            get { return sizerOutputList; }
            set { sizerOutputList = value; }
        }

        protected SizingPluginBase MyPlugin
        {
            get { return myPlugin; }
            set { myPlugin = value; }
        }
        #endregion

        #region Abstract Methods
        /// <summary>
        /// Called in PrepareSelections after visible values are read and before data nodes are
        /// created, so the header nodes that CreateSelectionNodes looks up in HeaderTable are in
        /// place.
        /// </summary>
        protected abstract void AddSubHeaderNodes();
        /// <summary>
        /// Called on save only when Back is enabled, which DocumentCompleted does for result pages,
        /// and only in internal context; SavePlugInData swallows NotImplementedException from it.
        /// </summary>
        protected abstract void PrepareResults();
        #endregion

        #region Constructor

        /// <summary>
        /// Stores the plugin and host, then subscribes to SaveState so every host save runs
        /// SavePlugInData; LoadForm must be called separately before any page is shown.
        /// </summary>
        public GenericSizingMainForm(SizingPluginBase plugin, ScenarioModel scenarioModel, IPluginContext owner)
        {
            InitializeComponent();

            // push by value the plugin that's associated with this form
            myPlugin = plugin;

            //Initialize data
            this.scenarioModel = scenarioModel;
            this.owner = owner;

            // Hook delegate to save current portfolio data in synergy.
            owner.SaveState += (s, e) => SavePlugInData();
        }

        private SizerConfiguration SizerConfiguration
        {
            get { return this.MyPlugin.Configuration.SizerConfiguration; }
        }

        /// <summary>
        /// May be null; LoadHomePage and Rehydrate both treat null as having no usable URL, and
        /// LoadHomePage's warning ties that case to not being logged in.
        /// </summary>
        private string EffectiveHomePage
        {
            get
            {
                return this.SizerConfiguration.HomePage.GetEffectiveUrlGivenFrameworkContext();
            }
        }

        /// <summary>
        /// Opens the sizer start page, or shows a warning and leaves the browser as it is when no
        /// effective URL exists.
        /// </summary>
        private void LoadHomePage()
        {
            if(this.EffectiveHomePage != null)
            {
                this.browser.Navigate(this.EffectiveHomePage);
            }
            else
            {
                string errorMessage = "You must be logged in to run " + MyPlugin.Name + ". Please restart GaldaLor Synergy and log in, then run " + MyPlugin.Name + " again.";
                MessageBox.Show(errorMessage, "Unable to run " + MyPlugin.Name, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
        #endregion

        #region Event Handlers
        /// <summary>
        /// Perfstat upload and feedback pages are left through browser history. Every other page,
        /// such as one showing "Sizing ID:", is left by re-posting the selections held in
        /// PortfolioDataRootNode to the home page.
        /// </summary>
        private void BrowserBack_Click(object sender, System.EventArgs e)
        {
            string formType = this.GetType().ToString();
            string newDoc = browser.DocumentText;
            // The form kind is matched on the runtime type name, so a subclass named differently
            // always takes the re-post path.
            if ((formType.Contains("CustomApplicationSizingForm")) && (newDoc.Contains("Perfstat Upload")))
            {
                browser.GoBack();
            }
            else if (formType.Contains("DatabaseSizingForm"))
            {
                // Lower-casing makes the match case-insensitive, but the markup must still match
                // exactly, including single quotes and spacing.
                if (newDoc.ToLower().Contains("<input type='file' name='perfstatfile'>") || newDoc.ToLower().Contains("sizing estimate - feedback submitted"))
                {
                    browser.GoBack();
                }
                else
                {
                    HandleBackButtonClick();
                }
            }
            else
            {
                HandleBackButtonClick();
            }
        }

        /// <summary>
        /// Back is disabled first, so a second click cannot start another replay before the next
        /// completed load enables it again. The XML is rebuilt from PortfolioDataRootNode and then
        /// posted, in that order, because Rehydrate sends the builder's current contents.
        /// </summary>
        private void HandleBackButtonClick()
        {
            bbBack.Enabled = false;
            RehydrateStringBuilder = new StringBuilder();
            Rehdyrate(PortfolioDataRootNode);
            Rehydrate();
        }

        private void BrowserForward_Click(object sender, System.EventArgs e)
        {
            browser.GoForward();
        }

        private void BrowserRefresh_Click(object sender, System.EventArgs e)
        {
            browser.Refresh();
        }

        private void BrowserHome_Click(object sender, System.EventArgs e)
        {
            // resetting the form to the default page.
            LoadHomePage();
        }

        private void BrowserStop_Click(object sender, System.EventArgs e)
        {
            browser.Stop();
        }
        // navigation complete handling has to be done here and should be able to disable the stop button when the rendering finishes.
        private void WebBrowser1_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
        {
            // Runs after each page finishes loading and resets button and icon state from text
            // markers in the page. A progress of 0 or 100 means loading finished, and this is one
            // of two places where Copy to My Portfolio is re-enabled after DoFormSubmit disabled
            // it.
            bbForward.Enabled = false;
            // hide the progress bar & Hide Status label when progression of load completes
            if ((this.progressBar.Value == 0) || (this.progressBar.Value == 100))
            {
                progressBar.Visible = false;
                statusLabel.Visible = false;
                bbCopyToMyPortfolio.Enabled = true;
            }
            else
            {
                progressBar.Visible = true;
                statusLabel.Visible = true;
            }

            // Version detection runs on every completed page; see SenseVersionAndUpdateFormState
            // for why the icon persists.
            SenseVersionAndUpdateFormState();
            //Display/Hide Sizer Controls as appropriate on document load completion
            string newDoc = browser.DocumentText;

            string formType = this.GetType().ToString();
            // The checks run in order and the first match wins. A page with "Sizing ID:" or the
            // error text counts as a received configuration and enables Back, whatever the form
            // type.
            if (newDoc.Contains("Sizing ID:") || newDoc.Contains("An Error occured "))
            {
                pbSizerConfigurationReceivedTrue.Visible = true;
                bbBack.Enabled = true;
            }
            else if ((formType.Contains("CustomApplicationSizingForm")) && (newDoc.Contains("Perfstat Upload")))
            {
                bbCopyToMyPortfolio.Enabled = false;
                bbBack.Enabled = true;
            }
            else if (formType.Contains("DatabaseSizingForm"))
            {
                // On the DB sizer's upload or feedback page, the element with id "problem" is
                // disabled when present, Copy is turned off, and Back is enabled so
                // BrowserBack_Click uses history there.
                if (newDoc.ToLower().Contains("<input type='file' name='perfstatfile'>") || newDoc.ToLower().Contains("sizing estimate - feedback submitted"))
                {
                    HtmlElement  btnFB= browser.Document.GetElementById("problem");
                    if (btnFB != null)
                    {
                        btnFB.SetAttribute("disabled", "true");
                    }
                    bbCopyToMyPortfolio.Enabled = false;
                    bbBack.Enabled = true;
                }
                else
                {
                    pbSizerConfigurationReceivedTrue.Visible = false;
                    bbBack.Enabled = false;
                }
            }
            else
            {
                // Any other page hides the configuration icon and disables Back, so saving from it
                // takes the input-collection path.
                pbSizerConfigurationReceivedTrue.Visible = false;
                bbBack.Enabled = false;
            }

            // This check is independent of the chain above, so a layout page sets the layout icon
            // and re-enables Copy even after a branch disabled it.
            if (browser.DocumentText.Contains("Layout Suggestions</title>"))
            {
                pbSizerLayoutReceivedTrue.Visible = true;
                bbCopyToMyPortfolio.Enabled = true;
            }
        }

        private bool sizerVersionDetected = false;
        /// <summary>
        /// Asks the sizer configuration to find a version in the page text. Once any page has
        /// yielded a version, sizerVersionDetected stays true, so later pages without one keep the
        /// icon and the last label instead of hiding them.
        /// </summary>
        private void SenseVersionAndUpdateFormState()
        {
            string sensedVersion = this.SizerConfiguration.DetectSizerVersion(browser.DocumentText);
            if (sensedVersion != null)
            {
                sizerVersionDetected = true;
                pbSizerDetectedTrue.Visible = true;
                lblSizerDetected.Text = ConstructDetectionLabel(sensedVersion);
            }
            else
            {
                if (!sizerVersionDetected)
                {
                    pbSizerDetectedTrue.Visible = false;
                }
            }
        }

        private string ConstructDetectionLabel(string sensedVersion)
        {
            // Only placeholder {1} appears in the format, so the label carries just the sensed
            // version: "7" gives "Sizer version 7 detected."
            return string.Format("Sizer version {1} detected.", this.SizerConfiguration.Name, sensedVersion);
        }

        //when  Naviagting completes, display the Stop button
        private void WebBrowser1_Navigating(object sender, WebBrowserNavigatingEventArgs e)
        {
            // Stop is enabled whenever a navigation starts, including the re-posts made by
            // Rehydrate.
            bbStop.Enabled = true;
        }

        /// <summary>
        /// Subclasses override this to handle new-window requests; setting e.Cancel there keeps the
        /// browser from opening a separate window.
        /// </summary>
        protected virtual void WebBrowser1_NewWindow(object sender, System.ComponentModel.CancelEventArgs e)
        {
            //Act as a place-holder for when a form wants to implement something here
        }

        private void WebBrowser1_ProgressChanged(object sender, WebBrowserProgressChangedEventArgs e)
        {
            // Progress is converted to a percentage only when the maximum is nonzero and not below
            // the current value. This avoids dividing by zero and avoids values over 100, which
            // the bar would reject. Example: 30 of 120 gives 3000 / 120 = 25.
            if (e.MaximumProgress != 0 && e.MaximumProgress >= e.CurrentProgress)
                progressBar.Value = System.Convert.ToInt32(((100 * e.CurrentProgress) / e.MaximumProgress));

            // hide the progress bar when progression of load completes
            if ((progressBar.Value == 0) || (progressBar.Value == 100))
            {
                // Both 0 and 100 count as finished, so the bar shows only between them; when a
                // progress event is skipped, the previous value decides.
                progressBar.Visible = false;
                statusLabel.Visible = false;
            }
            else
            {
                progressBar.Visible = true;
                statusLabel.Visible = true;
            }
        }
        #endregion

        #region LoadForm Method
        /// <summary>
        /// Returns true only when the host holds non-empty saved state. As a side effect, that
        /// state is parsed into a node tree and its selections are appended to the replay XML; the
        /// parsed tree is not kept in PortfolioDataRootNode.
        /// </summary>
        private bool CheckIfPluginDataExistsAndRehydrate()
        {
            string portfolioData = owner.SerializedPluginState;
            MyPortfolioDataRootNode dataNode = null;
            if (!string.IsNullOrEmpty(portfolioData))
            {
                dataNode = (MyPortfolioDataRootNode)MyPortfolioNodeFactory.Instance.createNode(portfolioData);
                Rehdyrate(dataNode);
            }
            return dataNode != null;
        }

        /// <summary>
        /// This is the entry point after construction. Script errors are suppressed before any
        /// navigation, then saved state is replayed or the home page is opened.
        /// </summary>
        public void LoadForm()
        {
            // suppress script errors.
            this.browser.ScriptErrorsSuppressed = true;
            if (CheckIfPluginDataExistsAndRehydrate())
            {
                Rehydrate();
            }
            else
            {
                LoadHomePage();
            }
        }
        #endregion

        #region Form submit and Copy to My Portfolio
        /// <summary>
        /// Submits the first form in the page; pages without forms are left as they are. Subclasses
        /// can override this to choose another form.
        /// </summary>
        protected virtual void DoFormSubmit()
        {
            if (browser.Document.Forms.Count > 0)
            {
                DoFormSubmit(browser.Document.Forms[0]);
            }
        }

        /// <summary>
        /// Selections are captured before the submit because the post replaces the page and its
        /// inputs. Copy stays disabled until a later completed load re-enables it.
        /// </summary>
        protected void DoFormSubmit(HtmlElement frmElement)
        {
            FixFormElement(frmElement);
            PrepareSelections();

            this.bbCopyToMyPortfolio.Enabled = false;

            // invoke the submit method of form to submit it.
            frmElement.InvokeMember("Submit");
        }

        /// <summary>
        /// Clears a non-empty target so the form's response loads in this browser instead of a
        /// named frame or window.
        /// </summary>
        private void FixFormElement(HtmlElement frmElement)
        {
            if (!String.IsNullOrEmpty(frmElement.GetAttribute("target")))
            {
                frmElement.SetAttribute("target", String.Empty);
            }
        }

        /// <summary>
        /// Manual save. On a result page (Back enabled), results are prepared only in internal
        /// context; otherwise the visible inputs are collected, after a confirmation for DB sizer
        /// URLs. Host state is written only when ModifiedByUser is true, and that flag keeps its
        /// value from the last collection pass when no collection runs.
        /// </summary>
        protected virtual void CopyToMyPortfolio_Click(object sender, System.EventArgs e)
        {
            // internal sizer ... sizer is to be treated differently until we productize it into PM and our own instance
            bool internalSizerContext = SizingUrlPair.IsContextInternal();

            // check to see if the Save to My Portfolio action is after the results have been shown. If yes, handle differently
            if (this.bbBack.Enabled)
            {
                if (internalSizerContext)
                {
                    PrepareResults();
                }
            }
            else
            {
                // EffectiveHomePage is matched on the substring "DBSizer"; declining the dialog
                // returns before anything is collected or saved.
                if (this.EffectiveHomePage.Contains("DBSizer"))
                {
                    string confirmationText = "Inputs saved to My Portfolio will not be reloaded. To reload the inputs, estimate the configuration, then save from the results page. Do you want to continue?";
                    DialogResult dialogResult = MessageBox.Show(confirmationText, "Save inputs to My Portfolio?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
                    if (dialogResult == DialogResult.No)
                    {
                        return;
                    }
                }
                PrepareSelections();
            }

            if (ModifiedByUser)
            {
                CopyToMyPortfolio();
            }
        }

        /// <summary>
        /// Serializes PortfolioDataRootNode into the host's state string, replacing what was there;
        /// LoadForm reads the same string back.
        /// </summary>
        private void CopyToMyPortfolio()
        {
            owner.SerializedPluginState = PortfolioDataRootNode.toXML(String.Empty);
            foreach (string[] data in VisibleElementList)
            {
                InputsSavedInResult[data[3]] = data[3].StartsWith("synergySpl") ? data[4] : data[2];
            }
        }

        private com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode dataRootNode;
        /// <summary>
        /// Nothing in this class assigns it; it has to be set through this property before a Back
        /// replay or a save reads it.
        /// </summary>
        protected com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode PortfolioDataRootNode
        {
            get { return dataRootNode; }
            set { dataRootNode = value; }
        }

        /// <summary>
        /// The collection pass runs in a fixed order: a fresh replay builder, emptied header nodes
        /// and list, visible values read, sub-header nodes added, data nodes created with change
        /// detection, then the HideNodes hook. Creating nodes before clearing or reading would mix
        /// in values from the previous pass.
        /// </summary>
        private void PrepareSelections()
        {
            // reinitialize the string builder to store rehydration string
            RehydrateStringBuilder = new StringBuilder();
            ClearSelections();
            GetValuesOfAllVisibleInputElements();
            AddSubHeaderNodes();
            CreateSelectionNodes();
            HideNodes();
        }

        /// <summary>
        /// Hook run last in PrepareSelections; it does nothing by default.
        /// </summary>
        protected virtual void HideNodes()
        {
        }

        /// <summary>
        /// Walks every element in the page, not just the first form, and dispatches by upper-case
        /// tag name and input type. Input types other than text, checkbox and radio are ignored,
        /// and only names present in SizerInputTable are recorded.
        /// </summary>
        protected virtual void GetValuesOfAllVisibleInputElements()
        {
            // fetch html elements of the forms.
            HtmlDocument doc = this.browser.Document;
            HtmlElementCollection htmlElements = doc.All;
            foreach (HtmlElement inputElement in htmlElements)
            {
                string tagName = inputElement.TagName;
                if (tagName == "INPUT")
                {
                    string inputType = inputElement.GetAttribute("type");
                    if (inputType == "text")
                    {
                        GetTextFieldValue(inputElement);
                    }
                    else if (inputType == "checkbox")
                    {
                        GetCheckBoxValue(inputElement);
                    }
                    else if (inputType == "radio")
                    {
                        GetRadioValue(inputElement);
                    }
                }
                else if (tagName == "SELECT")
                {
                    GetSelectFieldValue(inputElement);
                }
                else if (tagName == "TEXTAREA")
                {
                    GetTextAreaValue(inputElement);
                }
            }
        }

        /// <summary>
        /// A text input is recorded when visible, or always when it is named usrIOPSperMailbox1.
        /// The table's own array is changed in place and added to the list, so slots 2 and 3 keep
        /// the latest values. Slot 4 is not written here, and CreateSelectionNodes uses slot 2 for
        /// both display and replay because the unique key is the bare name.
        /// </summary>
        private void GetTextFieldValue(HtmlElement inputElement)
        {
            string name = inputElement.GetAttribute("name");
            if (IsVisible(inputElement) || name == "usrIOPSperMailbox1")
            {
                if (SizerInputTable.Contains(name))
                {
                    string[] data = (string[])SizerInputTable[name];
                    string value = (inputElement.GetAttribute("value"));
                    data[2] = value;
                    // store the unique id generated to avoid replication on rehydration
                    data[3] = name;
                    VisibleElementList.Add(data);
                }
            }
        }

        /// <summary>
        /// Radios that share a name are visited one by one, and only the one whose markup contains
        /// "checked" is recorded. The display text is "New" for rblMigration with value N and
        /// "Migration" for any other checked radio. The actual value goes to slot 4 for replay
        /// under the synergySplSelect prefix.
        /// </summary>
        private void GetRadioValue(HtmlElement inputElement)
        {
            string name = inputElement.GetAttribute("name");
            if (IsVisible(inputElement))
            {
                //get name of the radio button and match it with the sizer mapper table find the value that matches the mapper and assign 
                if (SizerInputTable.Contains(name))
                {
                    string[] data = (string[])SizerInputTable[name];
                    // get value of the current radio button.
                    string outerHtml = inputElement.OuterHtml;
                    if (outerHtml.ToLower().Contains("checked"))
                    {
                        string value = inputElement.GetAttribute("value");
                        string outputVal = "Migration";
                        if ((name == "rblMigration") && (value == "N"))
                        {
                            outputVal = "New";
                        }
                        data[2] = outputVal;
                        // store the unique id generated to avoid replication on rehydration
                        data[3] = "synergySplSelect:" + name;
                        data[4] = value;
                        VisibleElementList.Add(data);
                    }
                }
            }
        }

        /// <summary>
        /// Options whose markup contains "selected" are gathered into comma lists: values for
        /// replay and inner HTML for display. Example: options A and C selected give "A,C" once the
        /// trailing comma is removed; with none selected, both lists stay empty.
        /// </summary>
        private void GetSelectFieldValue(HtmlElement inputElement)
        {
            //Get visibility of the select element
            if (IsVisible(inputElement))
            {
                //Get all childrent of the select element
                string selectedValues = string.Empty;
                string selectedText = string.Empty;
                HtmlElementCollection children = inputElement.Children;

                foreach (HtmlElement option in children)
                {
                    string h = option.OuterHtml;
                    if (h.Contains("selected"))
                    {
                        selectedValues = selectedValues + option.GetAttribute("value") + ",";
                        selectedText = selectedText + option.InnerHtml + ",";
                    }
                }

                // getting rid of last ',' as this needs to be stored as csv for rehdrator to understand.
                int lastIndex = selectedValues.LastIndexOf(",");
                if (lastIndex != -1)
                {
                    selectedValues = selectedValues.Remove(lastIndex, 1);
                }

                // getting rid of last ',' much like above for displaying the selected values in the user selections.
                lastIndex = selectedText.LastIndexOf(",");
                if (lastIndex != -1)
                {
                    selectedText = selectedText.Remove(lastIndex, 1);
                }

                string name = inputElement.GetAttribute("name");
                if (SizerInputTable.Contains(name))
                {
                    string[] data = (string[])SizerInputTable[name];
                    data[2] = selectedText;
                    // store the unique id generated to avoid replication on rehydration
                    data[3] = "synergySplSelect:" + name;
                    data[4] = selectedValues;
                    VisibleElementList.Add(data);
                }
            }
        }

        /// <summary>
        /// Uses InnerHtml as the value and the bare name as the unique key, so, as with text
        /// fields, the same string is both shown and replayed.
        /// </summary>
        private void GetTextAreaValue(HtmlElement inputElement)
        {
            if (IsVisible(inputElement))
            {
                string name = inputElement.GetAttribute("name");
                if (SizerInputTable.Contains(name))
                {
                    string[] data = (string[])SizerInputTable[name];
                    string value = inputElement.InnerHtml;
                    data[2] = value;
                    // store the unique id generated to avoid replication on rehydration
                    data[3] = name;
                    VisibleElementList.Add(data);
                }
            }
        }

        /// <summary>
        /// Checkbox state is read from whether the markup contains "checked". Display is Yes or No,
        /// and the replay value is 1 or 0, or on or off for names containing contentIndexing. The
        /// synergySplCheckBox prefix lets replay strip it and send a single value.
        /// </summary>
        private void GetCheckBoxValue(HtmlElement inputElement)
        {
            if (IsVisible(inputElement))
            {
                string outerHtml = inputElement.OuterHtml;
                // getting value of the current checkbox.
                string name = inputElement.GetAttribute("name");
                if (SizerInputTable.Contains(name))
                {
                    string[] data = (string[])SizerInputTable[name];
                    string checkBoxValue = "Yes";
                    string value = "1";
                    // fix for rendering issue with checkbox for rehydratation will not work for other sizers
                    if (name.Contains("contentIndexing"))
                    {
                        value = "on";
                    }
                    if (!outerHtml.ToLower().Contains("checked"))
                    {
                        checkBoxValue = "No";
                        value = "0";
                        // fix for rendering issue with checkbox for rehydratation will not work for other sizers
                        if (name.Contains("contentIndexing"))
                        {
                            value = "off";
                        }
                    }
                    data[2] = checkBoxValue;
                    // store the unique id generated to avoid replication on rehydration
                    data[3] = "synergySplCheckBox:" + name;
                    data[4] = value;
                    VisibleElementList.Add(data);
                }
            }
        }

        /// <summary>
        /// Walks up from the element. The first FORM reached ends the walk as visible, an inline
        /// style containing "visibility: hidden" or "display: none" ends it as hidden, and elements
        /// without a style are passed over. Only the inline style attribute is read, so style-sheet
        /// rules are not seen.
        /// </summary>
        private bool IsVisible(HtmlElement inputElement)
        {
            if (inputElement == null)
            {
                // walked past the document root without finding anything hidden
                return true;
            }
            string inputElementStyle = inputElement.Style;
            if (inputElement.TagName == "FORM")
            {
                //  at the end reached root element, nothing can be hidden above it
                return true;
            }
            if (string.IsNullOrEmpty(inputElementStyle))
            {
                // check parent element visibility.
                return IsVisible(inputElement.Parent);
            }
            else
            {
                if ((inputElementStyle.ToLower().Contains("visibility: hidden")) ||
                    (inputElementStyle.ToLower().Contains("display: none")))
                {
                    return false;
                }
                else
                {
                    return IsVisible(inputElement.Parent);
                }
            }
        }

        /// <summary>
        /// Empties each header node's children and the visible list, so each pass starts from
        /// nothing; subclasses can override this to clear more.
        /// </summary>
        protected virtual void ClearSelections()
        {
            foreach (DictionaryEntry header in HeaderTable)
            {
                MyPortfolioNode pfNode = (MyPortfolioNode)header.Value;
                pfNode.Children.Clear();
            }
            VisibleElementList.Clear();
        }
        /// <summary>
        /// Image index of the cog icon given to every data node, taken from the enum value's
        /// integer.
        /// </summary>
        protected int GetCogIndex()
        {
            return Convert.ToInt32(SynergyImages.MyPortfolioImage.MyPortfolioCog);
        }
        /// <summary>
        /// Turns each recorded array into a data node under its header and sets ModifiedByUser. A
        /// value counts as changed if it differs from the one saved for its key, or if the key was
        /// never saved and the value is not empty. Example: saved synergySplCheckBox:x = 1 and now
        /// 0 means modified; a new key with empty text does not.
        /// </summary>
        private void CreateSelectionNodes()
        {
            // The flag is reset first, so only this pass decides it.
            ModifiedByUser = false;
            foreach (string[] data in VisibleElementList)
            {
                string headerDataKey = data[0];
                string key = data[1];
                string value = data[2];
                string rehydratedValue = data[4];
                string uniqueKey = data[3];
                string valueForSavedParams = string.Empty;
                // added unique identifier to handle rehydration perfectly.
                if (uniqueKey.StartsWith("synergySpl"))
                {
                    // Prefixed keys store slot 4 as the replay value and compare it against the
                    // saved value; plain keys reuse slot 2 for both.
                    MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)HeaderTable[headerDataKey], uniqueKey, GetCogIndex(), key, value, rehydratedValue);
                    valueForSavedParams = rehydratedValue;
                }
                else
                {
                    MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)HeaderTable[headerDataKey], uniqueKey, GetCogIndex(), key, value, value);
                    valueForSavedParams = value;
                }
                // Determine if saved parameters are different from current ones
                if (this.InputsSavedInResult.ContainsKey(uniqueKey))
                {
                    if (!this.InputsSavedInResult[uniqueKey].Equals(valueForSavedParams))
                    {
                        ModifiedByUser = true;
                    }
                }
                else if (!String.IsNullOrEmpty(valueForSavedParams))
                {
                    ModifiedByUser = true;
                }
            }
        }

        /// <summary>
        /// Wraps the leaf nodes of all user-selection groups in the xmlapi, sizing, sizing_data,
        /// sizing_input and params envelope that Rehydrate posts. It appends to whatever the
        /// builder already holds; PrepareSelections and HandleBackButtonClick make a fresh builder.
        /// </summary>
        protected virtual void Rehdyrate(MyPortfolioDataRootNode data)
        {
            // retrieve all the children of the selections node
            MyPortfolioNodeList nodeList = data.UserSelections.Children;

            RehydrateStringBuilder.Append("<xmlapi><sizing><sizing_data><sizing_input><params>");

            foreach (MyPortfolioNode node in nodeList)
            {
                GenerateRehydrateXMLForChildNodes(node);
            }
            RehydrateStringBuilder.Append("</params></sizing_input></sizing_data></sizing></xmlapi>");
        }

        /// <summary>
        /// Recurses through nested nodes; each leaf becomes one param, with its node type as the
        /// name and its text as the value.
        /// </summary>
        private void GenerateRehydrateXMLForChildNodes(MyPortfolioNode node)
        {
            if (node.HasChildren)
            {
                foreach (MyPortfolioNode childNode in node.Children)
                {
                    if (childNode.HasChildren)
                    {
                        GenerateRehydrateXMLForChildNodes(childNode);
                    }
                    else
                    {
                        //populate sizingInput param for rehydration as inner
                        // XML in this format params/param/name and params/param/values/value
                        string parameterName = childNode.NodeType;
                        string parameterValue = childNode.TextData;
                        // Records the saved value for change detection under the full prefixed
                        // key, so it matches the unique keys that CreateSelectionNodes uses.
                        if (!InputsSavedInResult.ContainsKey(parameterName))
                        {
                            InputsSavedInResult.Add(parameterName, parameterValue);
                        }
                        bool hasMultipleValues = false;
                        // Prefixes are stripped by length: 17 characters for "synergySplSelect:"
                        // and 19 for "synergySplCheckBox:". Select values are split on commas into
                        // one value element each, so "A,C" gives <value>A</value><value>C</value>.
                        if (parameterName.StartsWith("synergySplSelect:"))
                        {
                            hasMultipleValues = true;
                            parameterName = parameterName.Substring(17);
                        }
                        else if (parameterName.StartsWith("synergySplCheckBox:"))
                        {
                            parameterName = parameterName.Substring(19);
                        }
                        // Leaves named synergyUserProfilesNode are still recorded for change
                        // detection but are left out of the XML.
                        if (parameterName != "synergyUserProfilesNode")
                        {
                            RehydrateStringBuilder.Append("<param>");
                            RehydrateStringBuilder.Append("<name>");
                            RehydrateStringBuilder.Append(parameterName);
                            RehydrateStringBuilder.Append("</name>");
                            if (hasMultipleValues)
                            {
                                char[] delimiters = { ',' };
                                string[] multiValues = parameterValue.Split(delimiters);
                                foreach (string value in multiValues)
                                {
                                    RehydrateStringBuilder.Append("<value>");
                                    RehydrateStringBuilder.Append(System.Security.SecurityElement.Escape(value));
                                    RehydrateStringBuilder.Append("</value>");
                                }
                            }
                            else
                            {
                                RehydrateStringBuilder.Append("<value>");
                                RehydrateStringBuilder.Append(System.Security.SecurityElement.Escape(parameterValue));
                                RehydrateStringBuilder.Append("</value>");
                            }
                            RehydrateStringBuilder.Append("</param>");
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Posts the replay XML to the home page as the form body
        /// "processorType=rehydrate&amp;sizingInput=" followed by the XML, and does nothing when no
        /// home page URL exists. Only the encoding varies: UTF-16 for URLs containing DBSizer, and
        /// the system default code page otherwise.
        /// </summary>
        private void Rehydrate()
        {
            byte[] data = null;
            string navigationUrl = EffectiveHomePage;

            if (navigationUrl == null)
            {
                return;
            }

            string mimeType = "Content-Type: application/x-www-form-urlencoded\n";
            string strInput = "processorType=rehydrate&sizingInput=";
            strInput = strInput + RehydrateStringBuilder.ToString();

            // for unifed sizer apps, where we should pass UTF-16 bytes
            if (navigationUrl.Contains("DBSizer"))
            {
                UnicodeEncoding uni = new UnicodeEncoding();
                data = uni.GetBytes(strInput);
            }
            else
            {
                // default encoding - for apps running under NA TLS
                data = System.Text.Encoding.Default.GetBytes(strInput);
            }

            browser.Navigate(navigationUrl, string.Empty, data, mimeType);
        }

        /// <summary>
        /// Returns the first match of the pattern in the text, with ^ and $ also matching at line
        /// breaks, or an empty string when nothing matches.
        /// </summary>
        protected string GetMatchingXMLTag(string matchPattern, string sizerResultXML)
        {
            Regex regEx = new Regex(matchPattern, RegexOptions.Multiline);
            MatchCollection captures = regEx.Matches(sizerResultXML);

            if (captures.Count > 0)
            {
                return captures[0].Value;
            }

            return string.Empty;
        }

        /// <summary>
        /// Stores the prefix plus the first match as a data node under the results node at key "2",
        /// with the same text shown and replayed.
        /// </summary>
        protected void SaveXMLInputsForUnifiedSizer(string xmlInputForUnifiedSizer, string matchPattern, string prependStr)
        {
            string data = prependStr + GetMatchingXMLTag(matchPattern, xmlInputForUnifiedSizer);
            MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)ResultsNodeTable["2"], "xmlInputResultForMyPortfolio", GetCogIndex(), 
                                                            "Unified Sizer data ", data, data);
        }
        #endregion

        /// <summary>
        /// Runs on the host's SaveState event and takes the same steps as the Copy button,
        /// including the DB sizer confirmation dialog. It ends quietly when any step throws
        /// NotImplementedException.
        /// </summary>
        private void SavePlugInData()
        {
            try
            {
                // internal sizer ... sizer is to be treated differently until we productize it into PM and our own instance
                bool internalSizerContext = SizingUrlPair.IsContextInternal();

                // check to see if the Save to My Portfolio action is after the results have been shown. If yes, handle differently
                if (this.bbBack.Enabled)
                {
                    if (internalSizerContext)
                    {
                        PrepareResults();
                    }
                }
                else
                {
                    if (this.EffectiveHomePage.Contains("DBSizer"))
                    {
                        string confirmationText = "Inputs saved to My Portfolio will not be reloaded. To reload the inputs, estimate the configuration, then save from the results page. Do you want to continue?";
                        DialogResult dialogResult = MessageBox.Show(confirmationText, "Save inputs to My Portfolio?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
                        if (dialogResult == DialogResult.No)
                        {
                            return;
                        }
                    }
                    PrepareSelections();
                }
                if (ModifiedByUser)
                {
                    CopyToMyPortfolio();
                }
            }
            catch (NotImplementedException) // Some sizers do not save results to myPortfolio, in this case do nothing.
            {

            }
        }

        #region Component Designer generated code
        /// <summary>
        /// Disposes designer components before the base control; the base call is in finally so it
        /// runs even if that disposal throws.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Designer layout: a split container whose fixed top panel holds a six-column row of
        /// buttons above a label row, and whose bottom panel holds the browser and the status
        /// strip. The browser's four events are wired here. Copy to My Portfolio starts disabled
        /// and hidden, and the True icons start hidden.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GenericSizingMainForm));
            this.bbRefresh = new Button();
            this.bbBack = new Button();
            this.bbForward = new Button();
            this.bbHome = new Button();
            this.browser = new ExtendedWebBrowser(this);
            this.bbStop = new Button();
            this.statusStrip = new StatusStrip();
            this.statusLabel = new ToolStripStatusLabel();
            this.progressBar = new ToolStripProgressBar();
            this.splitContainer = new SplitContainer();
            this.tblLayout = new TableLayoutPanel();
            this.pnlLabels = new Panel();
            this.pbSizerDetectedTrue = new PictureBox();
            this.pbSizerLayoutReceivedTrue = new PictureBox();
            this.pbSizerConfigurationReceivedTrue = new PictureBox();
            this.pbSizerLayoutReceivedFalse = new PictureBox();
            this.pbSizerConfigurationReceivedFalse = new PictureBox();
            this.pbSizerDetectedFalse = new PictureBox();
            this.lblSizerLayoutReceived = new Label();
            this.lblSizerConfigurationReceived = new Label();
            this.lblSizerDetected = new Label();
            this.bbCopyToMyPortfolio = new Button();
            this.statusStrip.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer)).BeginInit();
            this.splitContainer.Panel1.SuspendLayout();
            this.splitContainer.Panel2.SuspendLayout();
            this.splitContainer.SuspendLayout();
            this.tblLayout.SuspendLayout();
            this.pnlLabels.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerDetectedTrue)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerLayoutReceivedTrue)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerConfigurationReceivedTrue)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerLayoutReceivedFalse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerConfigurationReceivedFalse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerDetectedFalse)).BeginInit();
            this.SuspendLayout();
            // 
            // bbRefresh
            // 
            this.bbRefresh.Font = new Font("Arial", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.bbRefresh.ForeColor = Color.White;
            this.bbRefresh.Image = ((Image)(resources.GetObject("bbRefresh.Image")));
            this.bbRefresh.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbRefresh.Location = new Point(277, 3);
            this.bbRefresh.Name = "bbRefresh";
            this.bbRefresh.Size = new Size(90, 44);
            this.bbRefresh.TabIndex = 0;
            this.bbRefresh.Text = "Refresh";
            this.bbRefresh.TextAlign = ContentAlignment.MiddleRight;
            this.bbRefresh.Click += new System.EventHandler(this.BrowserRefresh_Click);
            // 
            // bbBack
            // 
            this.bbBack.Font = new Font("Arial", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.bbBack.ForeColor = Color.White;
            this.bbBack.Image = ((Image)(resources.GetObject("bbBack.Image")));
            this.bbBack.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbBack.Location = new Point(3, 3);
            this.bbBack.Name = "bbBack";
            this.bbBack.Size = new Size(81, 44);
            this.bbBack.TabIndex = 0;
            this.bbBack.Text = "Back";
            this.bbBack.TextAlign = ContentAlignment.MiddleRight;
            this.bbBack.Click += new System.EventHandler(this.BrowserBack_Click);
            // 
            // bbForward
            // 
            this.bbForward.Font = new Font("Arial", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.bbForward.ForeColor = Color.White;
            this.bbForward.Image = ((Image)(resources.GetObject("bbForward.Image")));
            this.bbForward.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbForward.Location = new Point(90, 3);
            this.bbForward.Name = "bbForward";
            this.bbForward.Size = new Size(100, 44);
            this.bbForward.TabIndex = 0;
            this.bbForward.Text = "Forward";
            this.bbForward.TextAlign = ContentAlignment.MiddleRight;
            this.bbForward.Click += new System.EventHandler(this.BrowserForward_Click);
            // 
            // bbHome
            // 
            this.bbHome.Font = new Font("Arial", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.bbHome.ForeColor = Color.White;
            this.bbHome.Image = ((Image)(resources.GetObject("bbHome.Image")));
            this.bbHome.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbHome.Location = new Point(373, 3);
            this.bbHome.Name = "bbHome";
            this.bbHome.Size = new Size(92, 44);
            this.bbHome.TabIndex = 0;
            this.bbHome.Text = "Reload";
            this.bbHome.TextAlign = ContentAlignment.MiddleRight;
            this.bbHome.Click += new System.EventHandler(this.BrowserHome_Click);
            // 
            // browser
            // 
            this.browser.Dock = DockStyle.Fill;
            this.browser.Location = new Point(0, 0);
            this.browser.Margin = new Padding(3, 4, 3, 4);
            this.browser.MinimumSize = new Size(23, 25);
            this.browser.Name = "browser";
            this.browser.Size = new Size(782, 501);
            this.browser.TabIndex = 12;
            this.browser.DocumentCompleted += new WebBrowserDocumentCompletedEventHandler(this.WebBrowser1_DocumentCompleted);
            this.browser.Navigating += new WebBrowserNavigatingEventHandler(this.WebBrowser1_Navigating);
            this.browser.NewWindow += new System.ComponentModel.CancelEventHandler(this.WebBrowser1_NewWindow);
            this.browser.ProgressChanged += new WebBrowserProgressChangedEventHandler(this.WebBrowser1_ProgressChanged);
            // 
            // bbStop
            // 
            this.bbStop.Font = new Font("Arial", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.bbStop.ForeColor = Color.White;
            this.bbStop.Image = ((Image)(resources.GetObject("bbStop.Image")));
            this.bbStop.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbStop.Location = new Point(196, 3);
            this.bbStop.Name = "bbStop";
            this.bbStop.Size = new Size(75, 44);
            this.bbStop.TabIndex = 0;
            this.bbStop.Text = "Stop";
            this.bbStop.TextAlign = ContentAlignment.MiddleRight;
            this.bbStop.Click += new System.EventHandler(this.BrowserStop_Click);
            // 
            // statusStrip
            // 
            this.statusStrip.Items.AddRange(new ToolStripItem[] {
            this.statusLabel,
            this.progressBar});
            this.statusStrip.Location = new Point(0, 501);
            this.statusStrip.Name = "statusStrip";
            this.statusStrip.Padding = new Padding(1, 0, 16, 0);
            this.statusStrip.Size = new Size(782, 26);
            this.statusStrip.TabIndex = 13;
            this.statusStrip.Text = "StatusStrip1";
            // 
            // statusLabel
            // 
            this.statusLabel.Name = "statusLabel";
            this.statusLabel.Size = new Size(38, 21);
            this.statusLabel.Text = "Status";
            // 
            // progressBar
            // 
            this.progressBar.Name = "progressBar";
            this.progressBar.Size = new Size(117, 20);
            // 
            // splitContainer
            // 
            this.splitContainer.Dock = DockStyle.Fill;
            this.splitContainer.FixedPanel = FixedPanel.Panel1;
            this.splitContainer.Location = new Point(0, 0);
            this.splitContainer.Margin = new Padding(3, 4, 3, 4);
            this.splitContainer.Name = "splitContainer";
            this.splitContainer.Orientation = Orientation.Horizontal;
            // 
            // splitContainer.Panel1
            // 
            this.splitContainer.Panel1.BackColor = Color.FromArgb(0, 103, 197);
            this.splitContainer.Panel1.Controls.Add(this.tblLayout);
            this.splitContainer.Panel1MinSize = 100;
            // 
            // splitContainer.Panel2
            // 
            this.splitContainer.Panel2.Controls.Add(this.browser);
            this.splitContainer.Panel2.Controls.Add(this.statusStrip);
            this.splitContainer.Size = new Size(782, 632);
            this.splitContainer.SplitterDistance = 100;
            this.splitContainer.SplitterWidth = 5;
            this.splitContainer.TabIndex = 14;
            // 
            // tblLayout
            // 
            this.tblLayout.ColumnCount = 6;
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.ColumnStyles.Add(new ColumnStyle());
            this.tblLayout.Controls.Add(this.bbHome, 4, 0);
            this.tblLayout.Controls.Add(this.bbRefresh, 3, 0);
            this.tblLayout.Controls.Add(this.pnlLabels, 0, 1);
            this.tblLayout.Controls.Add(this.bbBack, 0, 0);
            this.tblLayout.Controls.Add(this.bbForward, 1, 0);
            this.tblLayout.Controls.Add(this.bbStop, 2, 0);
            this.tblLayout.Controls.Add(this.bbCopyToMyPortfolio, 5, 0);
            this.tblLayout.Dock = DockStyle.Fill;
            this.tblLayout.GrowStyle = TableLayoutPanelGrowStyle.FixedSize;
            this.tblLayout.Location = new Point(0, 0);
            this.tblLayout.Name = "tblLayout";
            this.tblLayout.RowCount = 2;
            this.tblLayout.RowStyles.Add(new RowStyle(SizeType.Percent, 50F));
            this.tblLayout.RowStyles.Add(new RowStyle(SizeType.Percent, 50F));
            this.tblLayout.Size = new Size(782, 100);
            this.tblLayout.TabIndex = 0;
            this.tblLayout.SetColumnSpan(this.pnlLabels, 6);
            // 
            // pnlLabels
            // 
            this.pnlLabels.Controls.Add(this.pbSizerDetectedTrue);
            this.pnlLabels.Controls.Add(this.pbSizerLayoutReceivedTrue);
            this.pnlLabels.Controls.Add(this.pbSizerConfigurationReceivedTrue);
            this.pnlLabels.Controls.Add(this.pbSizerLayoutReceivedFalse);
            this.pnlLabels.Controls.Add(this.pbSizerConfigurationReceivedFalse);
            this.pnlLabels.Controls.Add(this.pbSizerDetectedFalse);
            this.pnlLabels.Controls.Add(this.lblSizerLayoutReceived);
            this.pnlLabels.Controls.Add(this.lblSizerConfigurationReceived);
            this.pnlLabels.Controls.Add(this.lblSizerDetected);
            this.pnlLabels.Dock = DockStyle.Fill;
            this.pnlLabels.Location = new Point(3, 53);
            this.pnlLabels.Name = "pnlLabels";
            this.pnlLabels.Size = new Size(776, 44);
            this.pnlLabels.TabIndex = 1;
            // 
            // pbSizerDetectedTrue
            // 
            this.pbSizerDetectedTrue.Image = ((Image)(resources.GetObject("pbSizerDetectedTrue.Image")));
            this.pbSizerDetectedTrue.Location = new Point(9, 4);
            this.pbSizerDetectedTrue.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerDetectedTrue.Name = "pbSizerDetectedTrue";
            this.pbSizerDetectedTrue.Size = new Size(42, 36);
            this.pbSizerDetectedTrue.TabIndex = 10;
            this.pbSizerDetectedTrue.TabStop = false;
            this.pbSizerDetectedTrue.Visible = false;
            // 
            // pbSizerLayoutReceivedTrue
            // 
            this.pbSizerLayoutReceivedTrue.Image = ((Image)(resources.GetObject("pbSizerLayoutReceivedTrue.Image")));
            this.pbSizerLayoutReceivedTrue.Location = new Point(500, 4);
            this.pbSizerLayoutReceivedTrue.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerLayoutReceivedTrue.Name = "pbSizerLayoutReceivedTrue";
            this.pbSizerLayoutReceivedTrue.Size = new Size(42, 36);
            this.pbSizerLayoutReceivedTrue.TabIndex = 12;
            this.pbSizerLayoutReceivedTrue.TabStop = false;
            this.pbSizerLayoutReceivedTrue.Visible = false;
            // 
            // pbSizerConfigurationReceivedTrue
            // 
            this.pbSizerConfigurationReceivedTrue.Image = ((Image)(resources.GetObject("pbSizerConfigurationReceivedTrue.Image")));
            this.pbSizerConfigurationReceivedTrue.Location = new Point(258, 4);
            this.pbSizerConfigurationReceivedTrue.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerConfigurationReceivedTrue.Name = "pbSizerConfigurationReceivedTrue";
            this.pbSizerConfigurationReceivedTrue.Size = new Size(42, 36);
            this.pbSizerConfigurationReceivedTrue.TabIndex = 11;
            this.pbSizerConfigurationReceivedTrue.TabStop = false;
            this.pbSizerConfigurationReceivedTrue.Visible = false;
            // 
            // pbSizerLayoutReceivedFalse
            // 
            this.pbSizerLayoutReceivedFalse.Image = ((Image)(resources.GetObject("pbSizerLayoutReceivedFalse.Image")));
            this.pbSizerLayoutReceivedFalse.Location = new Point(500, 4);
            this.pbSizerLayoutReceivedFalse.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerLayoutReceivedFalse.Name = "pbSizerLayoutReceivedFalse";
            this.pbSizerLayoutReceivedFalse.Size = new Size(42, 36);
            this.pbSizerLayoutReceivedFalse.TabIndex = 18;
            this.pbSizerLayoutReceivedFalse.TabStop = false;
            // 
            // pbSizerConfigurationReceivedFalse
            // 
            this.pbSizerConfigurationReceivedFalse.Image = ((Image)(resources.GetObject("pbSizerConfigurationReceivedFalse.Image")));
            this.pbSizerConfigurationReceivedFalse.Location = new Point(258, 4);
            this.pbSizerConfigurationReceivedFalse.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerConfigurationReceivedFalse.Name = "pbSizerConfigurationReceivedFalse";
            this.pbSizerConfigurationReceivedFalse.Size = new Size(42, 36);
            this.pbSizerConfigurationReceivedFalse.TabIndex = 17;
            this.pbSizerConfigurationReceivedFalse.TabStop = false;
            // 
            // pbSizerDetectedFalse
            // 
            this.pbSizerDetectedFalse.Image = ((Image)(resources.GetObject("pbSizerDetectedFalse.Image")));
            this.pbSizerDetectedFalse.Location = new Point(9, 4);
            this.pbSizerDetectedFalse.Margin = new Padding(3, 4, 3, 4);
            this.pbSizerDetectedFalse.Name = "pbSizerDetectedFalse";
            this.pbSizerDetectedFalse.Size = new Size(42, 36);
            this.pbSizerDetectedFalse.TabIndex = 16;
            this.pbSizerDetectedFalse.TabStop = false;
            // 
            // lblSizerLayoutReceived
            // 
            this.lblSizerLayoutReceived.AutoSize = true;
            this.lblSizerLayoutReceived.ForeColor = Color.White;
            this.lblSizerLayoutReceived.Location = new Point(544, 15);
            this.lblSizerLayoutReceived.Name = "lblSizerLayoutReceived";
            this.lblSizerLayoutReceived.Size = new Size(103, 16);
            this.lblSizerLayoutReceived.TabIndex = 15;
            this.lblSizerLayoutReceived.Text = "Layout Received";
            // 
            // lblSizerConfigurationReceived
            // 
            this.lblSizerConfigurationReceived.AutoSize = true;
            this.lblSizerConfigurationReceived.ForeColor = Color.White;
            this.lblSizerConfigurationReceived.Location = new Point(303, 15);
            this.lblSizerConfigurationReceived.Name = "lblSizerConfigurationReceived";
            this.lblSizerConfigurationReceived.Size = new Size(139, 16);
            this.lblSizerConfigurationReceived.TabIndex = 14;
            this.lblSizerConfigurationReceived.Text = "Configuration Received";
            // 
            // lblSizerDetected
            // 
            this.lblSizerDetected.AutoSize = true;
            this.lblSizerDetected.ForeColor = Color.White;
            this.lblSizerDetected.Location = new Point(54, 15);
            this.lblSizerDetected.Name = "lblSizerDetected";
            this.lblSizerDetected.Size = new Size(148, 16);
            this.lblSizerDetected.TabIndex = 13;
            this.lblSizerDetected.Text = "No Sizing Tool Detected";
            // 
            // bbCopyToMyPortfolio
            // 
            this.bbCopyToMyPortfolio.Enabled = false;
            this.bbCopyToMyPortfolio.Font = new Font("Arial", 9.75F, FontStyle.Bold);
            this.bbCopyToMyPortfolio.ForeColor = Color.White;
            this.bbCopyToMyPortfolio.Image = ((Image)(resources.GetObject("bbCopyToMyPortfolio.Image")));
            this.bbCopyToMyPortfolio.ImageAlign = ContentAlignment.MiddleLeft;
            this.bbCopyToMyPortfolio.Location = new Point(471, 3);
            this.bbCopyToMyPortfolio.Name = "bbCopyToMyPortfolio";
            this.bbCopyToMyPortfolio.Size = new Size(179, 44);
            this.bbCopyToMyPortfolio.TabIndex = 0;
            this.bbCopyToMyPortfolio.Text = "Copy to My Portfolio";
            this.bbCopyToMyPortfolio.TextAlign = ContentAlignment.MiddleRight;
            this.bbCopyToMyPortfolio.Visible = false;
            this.bbCopyToMyPortfolio.Click += new System.EventHandler(this.CopyToMyPortfolio_Click);
            // 
            // GenericSizingMainForm
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.AutoScroll = true;
            this.AutoScrollMinSize = new Size(760, 600);
            this.Controls.Add(this.splitContainer);
            this.Font = new Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.Margin = new Padding(3, 4, 3, 4);
            this.Name = "GenericSizingMainForm";
            this.Size = new Size(782, 632);
            this.statusStrip.ResumeLayout(false);
            this.statusStrip.PerformLayout();
            this.splitContainer.Panel1.ResumeLayout(false);
            this.splitContainer.Panel2.ResumeLayout(false);
            this.splitContainer.Panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer)).EndInit();
            this.splitContainer.ResumeLayout(false);
            this.tblLayout.ResumeLayout(false);
            this.pnlLabels.ResumeLayout(false);
            this.pnlLabels.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerDetectedTrue)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerLayoutReceivedTrue)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerConfigurationReceivedTrue)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerLayoutReceivedFalse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerConfigurationReceivedFalse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbSizerDetectedFalse)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
