/*
 * Runs the statement-of-work editor as one plug-in form whose seven tab controls share one
 * ManagerClass instance, and moves project data between those tabs, a project file, a temp
 * autosave folder and portfolio data nodes. On save, SaveTabData validates every tab and writes
 * the project through ProjectManager. createMyPortfolioDataNode then passes that data through an
 * XSLT into a node tree, with a hidden byte copy that LoadDataFromMyPortfolio reads back on open.
 * Several forms can be open at once, so static fields track instance numbers, recovered temp files
 * and open paths, and Common.projectMode is stored per form and restored on activation. After the
 * first typed key, a 10-second timer writes temp copies, and the constructor, Load and close
 * handlers offer to recover or discard them.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using com.galdalor.pelnevan.synergy.pluginAPI;
using System.IO;
using com.galdalor.pelnevan.synergy.framework;
using com.galdalor.pelnevan.synergy.common;
using System.Data;
using System.Xml;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;
using GaldaLor.eSOW.UserControls.ErrorIndicator;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Library;
using System.Xml.Xsl;
using Microsoft.Win32;
using System.Globalization;
using System.Reflection;
using System.Security.Principal;

namespace GaldaLor.eSOW
{
    /// <summary>
    /// One instance per open project window. Most state is per instance, but the static fields
    /// below are shared by every MainForm in the process and coordinate autosave recovery across
    /// them.
    /// </summary>
    public class MainForm : SynergyForm
    {
        #region Global declaration
        /// <summary>
        /// Shared by all forms. It is set to true just before PopulateTabData when data comes from
        /// a portfolio node, and set back to false by every NewProject call, whichever form makes
        /// it.
        /// </summary>
        public static bool blnOpenFormByMyPortfolio = false;
        /// <summary>
        /// Replaced wholesale by UpdateManagerReferences after a file is opened. Any tab control
        /// that keeps its own reference must be updated there as well, or it will keep reading the
        /// old manager.
        /// </summary>
        public ManagerClass _managerClass = new ManagerClass();
        /// <summary>
        /// Kept for the life of the form so that OpenProject can start the next dialog in the
        /// folder of the previously chosen file.
        /// </summary>
        OpenFileDialog OpengenInfo = new OpenFileDialog();
        /// <summary>
        /// An empty string means the form has no backing file yet. SaveTabData fills it with a temp
        /// file path on the first save, and the value is also the key used in Common.OpendFileList.
        /// </summary>
        String projectFileName = "";
        /// <summary>
        /// Set by LoadDataFromMyPortfolio. The constructor only builds the controls and calls
        /// NewProject while it is false.
        /// </summary>
        bool IsInitialized;
        /// <summary>
        /// Set by any letter or digit key (see MainForm_KeyPress). It drives both the autosave
        /// timer and the "information will be lost" prompt on close, and is cleared after a
        /// successful save or a new/recover decision.
        /// </summary>
        bool isValueEntered;
        /// <summary>
        /// True only while SystemEvents_DisplaySettingsChanged reruns MainForm_Load. It stops the
        /// one-time start-up steps from running twice, including the duplicate dictionary add and
        /// the duplicate event subscription.
        /// </summary>
        bool isResolutionChanged = false;
        ShowProgress pf;
        /// <summary>
        /// Count of recovered temp files still to be assigned to forms. It stays at -1 until the
        /// user agrees to recover, and AutoSaveBeforeLoad counts it down as each new form takes
        /// one.
        /// </summary>
        public static int numberOfTempFiles = -1;
        /// <summary>
        /// Snapshot of the temp folder taken by the first form instance only. AutoSaveOnLoad sets
        /// it back to null once the folder is empty.
        /// </summary>
        public static string[] tempFileNames;
        public static bool isNumberOfTempFilesSet = false;
        public static List<SynergyForm> _formCollect = new List<SynergyForm>();
        public Common oCommon = new Common();
        public Synchronization sync = new Synchronization();
        /// <summary>
        /// Set once when the user accepts recovery in the first instance. Later instances read it
        /// to decide whether to take a file from queueOfFileName.
        /// </summary>
        public static bool recoverFile = false;
        /// <summary>
        /// This form's instance number and assigned temp file name. AutoSaveOnLoad links it to the
        /// form in InfoDictionary, and GetSearchString reads the number back from there.
        /// </summary>
        StaticInformation info;
        /// <summary>
        /// The portfolio node this project was loaded from or last saved to. When it is null, the
        /// next save shows the save-as dialog instead of replacing an existing node.
        /// </summary>
        MyPortfolioDataRootNode SESSoruceData;
        /// <summary>
        /// Result of the last CopyDataToMyPorfolio call. The Save As handlers read it to decide
        /// whether to restore the previous node.
        /// </summary>
        Boolean isSaved;
        /// <summary>
        /// Temp file paths used while converting portfolio bytes back into a project file.
        /// LoadDataFromMyPortfolio deletes both after the tabs are populated.
        /// </summary>
        string tempSource = "";
        string tempDestination = "";
        /// <summary>
        /// Starts at -1, so the first form gets instance number 0. It rises in AutoSaveBeforeLoad
        /// and falls on close, which means a later form can reuse a freed number.
        /// </summary>
        public static int counterOfInstance = -1;
        /// <summary>
        /// Temp file paths waiting to be opened. Each new form's AutoSaveOnLoad dequeues one, so
        /// the number of forms opened during recovery decides how many files are restored.
        /// </summary>
        public static Queue<string> queueOfFileName = new Queue<string>();
        public static Boolean isQueueSet = false;
        /// <summary>
        /// Stays null until the first AutoSaveBeforeLoad with autosave enabled. While it is null,
        /// GetSearchString returns an empty string and the per-instance temp lookups are skipped.
        /// </summary>
        public static Dictionary<MainForm, StaticInformation> InfoDictionary = null;
        // New implementation of auto save feature
        bool setTimer = true;
        /// <summary>
        /// Dock style to return to when the Financials tab no longer needs tbMainForm to be
        /// undocked on a narrow window.
        /// </summary>
        DockStyle previous = DockStyle.Fill;
        #endregion

        #region For Painting the Tab Header
        /// <summary>
        /// Switches the tab strip to owner drawing and hooks tbMainForm_DrawItem. Calling this more
        /// than once would subscribe the handler again, and each tab would be painted once per
        /// subscription.
        /// </summary>
        private void PaintTabControl()
        {
            tbMainForm.DrawMode = TabDrawMode.OwnerDrawFixed;
            tbMainForm.DrawItem += new DrawItemEventHandler(tbMainForm_DrawItem);
        }
        #endregion

        string _workflowStatus = "";
        private HelpProvider SESHelpProvider = new HelpProvider();

        #region Form Constructor
        /// <summary>
        /// The form is built only for a recognised user. If IdentifyUserRole fails, no controls are
        /// created and autosave registration is skipped.
        /// </summary>
        public MainForm(SynergyPlugin plugin,
            MyPortfolioDataRootNode data)
            : base(plugin, data)
        {
            // Any unhandled exception on the UI thread is logged by HandleGlobalException and not
            // shown to the user.
            System.Windows.Forms.Application.ThreadException += new ThreadExceptionEventHandler(HandleGlobalException);
            // Sets Common.role as a side effect. ShowHideTabs later reads that value in
            // MainForm_Load.
            bool validUser = IdentifyUserRole();
            if (validUser)
            {
                #region Initialization Settings
                Common.SetBasePath(true);
                Common.ResetErrorObject(this);
                // Clears the tabs with NewProject right after building them, so each form starts
                // in SYSTEM mode with no portfolio node.
                if (!IsInitialized)
                {
                    InitializeComponent();
                    projectFileName = "";
                    NewProject();
                }
                PaintTabControl();
                eSOWToolStripMenuItem.Visible = true;
                #endregion

                // Auto Save feature
                AutoSaveBeforeLoad(plugin);
            }
        }
        #endregion

        #region Global Exception Handler
        /// <summary>
        /// Writes the exception to the log only. The application keeps running and the user sees
        /// nothing.
        /// </summary>
        private void HandleGlobalException(object sender, ThreadExceptionEventArgs e)
        {
            oCommon.WriteExceptionLog(e.Exception);
        }
        #endregion

        #region Show/Hide Utility
        /// <summary>
        /// Shows the encrypt utility button only when the command arguments contain "int" in any
        /// letter case. The test is a substring match, so any argument containing those three
        /// letters turns the button on.
        /// </summary>
        private void SetUtilityVisibility()
        {
            try
            {
                if (Common.CommandArgs.ToLower().Contains("int"))
                {
                    btnEncrypt.Visible = true;
                    toolStripSeparator7.Visible = true;
                }
                else
                {
                    btnEncrypt.Visible = false;
                    toolStripSeparator7.Visible = false;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }
        #endregion

        #region Set Application Path for Window >7

        /// <summary>
        /// Returns the folder of the entry assembly. For example, a location of C:\Tools\App.exe
        /// returns C:\Tools.
        /// </summary>
        public string getApplicationDirectory()
        {
            Assembly assembly = Assembly.GetEntryAssembly();
            string loc = assembly.Location.ToString();
            // When there is no backslash, or it is the first character, index is not above zero
            // and the full location is returned unchanged.
            int index = loc.LastIndexOf('\\');
            if (index > 0)
            {
                loc = loc.Substring(0, index);
            }
            return loc;
        }

        /// <summary>
        /// Starts strFileName, asking for elevation through the "runas" verb when the current
        /// process is not an administrator. If nWaitToComplete is above zero, it waits up to that
        /// many milliseconds. It returns true once the process has started. Any exception gives
        /// false, including a declined elevation prompt, which surfaces as an exception from Start.
        /// </summary>
        public bool runAsAdmin(string strFileName, string strArgs, int nWaitToComplete)
        {
            // Stays false unless Start returns without throwing.
            bool bret = false;
            try
            {
                System.Diagnostics.Process procProgram = new System.Diagnostics.Process();
                procProgram.StartInfo.FileName = strFileName;

                // Elevating the process if possible and necessary 
                if (haveAdminRights() == false)
                    procProgram.StartInfo.Verb = "runas";

                // Process the arguments 
                if (strArgs != null)
                    // This should be of the form "STR1 STR2" etc. 
                    procProgram.StartInfo.Arguments = strArgs;

                // Run it. 
                procProgram.Start();

                // Optional 
                if (nWaitToComplete > 0)
                    procProgram.WaitForExit(nWaitToComplete);
                // Reached even when the wait times out, because WaitForExit with a timeout does
                // not throw.
                bret = true;
            }
            catch (Exception)
            {
            }
            return bret;
        }

        /// <summary>
        /// Reports whether the current Windows identity is in the built-in Administrators role.
        /// Under User Account Control a filtered token reports false, so runAsAdmin then asks for
        /// elevation.
        /// </summary>
        public bool haveAdminRights()
        {
            bool bRet = false;
            WindowsIdentity identity = WindowsIdentity.GetCurrent();
            if (identity != null)
            {
                WindowsPrincipal principal = new WindowsPrincipal(identity);
                if (principal != null)
                    bRet = principal.IsInRole(WindowsBuiltInRole.Administrator);
            }
            return bRet;
        }

        #endregion

        #region MyPortfolioMenu Click Event
        private void toolStripSpltMyPortfolio_Click(object sender, EventArgs e)
        {
            CopyDataToMyPorfolio();
        }
        #endregion

        #region Load Tab Form on Cost Calculation Tab
        /// <summary>
        /// Runs on first show and again on every display change through
        /// SystemEvents_DisplaySettingsChanged. The steps guarded by isResolutionChanged run only
        /// on the first pass.
        /// </summary>
        private void MainForm_Load(object sender, EventArgs e)
        {
            // Stops the form's own validation from blocking focus changes. Tab validation is
            // instead forced explicitly in SaveTabData.
            this.CausesValidation = false;
            this.Text = " " + Common.ProjectName;
            eSOWToolStripMenuItem.Text = Common.ProjectNameWithoutVersion;
            // Always starts on General Information. SystemEvents_DisplaySettingsChanged restores
            // the user's tab after calling this method again.
            tbMainForm.SelectedTab = tbPageGeninfo;
            SetUtilityVisibility();
            SetDebugVisibility();
            try
            {
                if (!isResolutionChanged)
                {
                    ShowHideTabs();
                }
                ProjectManager.turnOffReadOnly();
                // Start-up sync runs once per form load, not on resolution changes.
                if (!isResolutionChanged)
                {
                    sync.SyncOnApplicationStart();
                }

                // AutoSaveOnLoad adds this form to InfoDictionary with Dictionary.Add, which
                // throws on a second add for the same key. The handler subscription would also
                // pile up. Both are therefore kept out of the resolution-change pass.
                if (!isResolutionChanged)
                {
                    AutoSaveOnLoad();  // auto save - reading from temp folder
                    SystemEvents.DisplaySettingsChanged += new EventHandler(SystemEvents_DisplaySettingsChanged);
                }
                CheckMsOffice();

                #region Set Splitter distance to default
                // Sets the default split at 460 pixels only when it fits. For example, with the
                // designer width of 1020 and Panel2MinSize 20, 1020 - 20 = 1000 > 460, so the
                // distance is set.
                if (splitContainerSES.Panel1MinSize < 460 && splitContainerSES.Width - splitContainerSES.Panel2MinSize > 460)
                {
                    splitContainerSES.SplitterDistance = 460;
                }
                #endregion

                // Runs last, so the fixed number format applies to everything the tabs format from
                // then on.
                InitializeCulture();

            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Reset Form
        /// <summary>
        /// This method will reset the Form.
        /// </summary>
        private void ResetApplication()
        {
            // A true result means the user chose to keep unsaved autosaved changes, so the reset
            // is abandoned.
            if (AutoSaveOnNew())
            {
                return;
            }
            #region Remove opened in hashtable
            // Releases this form's claim on its file path, but only when the entry belongs to this
            // form, so another window's claim on the same path is left alone.
            if (projectFileName != "" && Common.OpendFileList.ContainsKey(projectFileName) && this == (MainForm)Common.OpendFileList[projectFileName])
            {
                Common.OpendFileList.Remove(projectFileName);
            }
            #endregion
            projectFileName = "";
            NewProject();
        }
        #endregion

        #region Save Menu Clicked Event
        /// <summary>
        /// This method will save project file.
        /// </summary>
        private void SaveProject()
        {
            // Marks this as a user-requested save and stores the mode for this form.
            // CopyDataToMyPorfolio later reads the stored mode to decide whether to show the
            // success message.
            Common.projectMode = Library.Enumerations.ProjectMode.USER_SELECTION;
            AddUpdateProjectMode();
            CopyDataToMyPorfolio();
        }
        #endregion

        #region Main Menu Click Event Section
        /// <summary>
        /// This method will reset the form.
        /// </summary>
        private void newToolStripMenuItem_Click(object sender, EventArgs e)
        {
            ResetApplication();
        }

        /// <summary>
        /// This method will open the file.
        /// </summary>
        private void openToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenDataFromMyPortfolio();
        }

        /// <summary>
        /// This method will save the file.
        /// </summary>
        private void saveToolStripMenuItem_Click(object sender, EventArgs e)
        {
            SaveProject();
        }

        /// <summary>
        /// This method will save the file as .
        /// </summary>
        private void saveAsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Save As works by hiding the current node, so CopyDataToMyPorfolio takes the new-name
            // path. If that save is cancelled or fails, the old node is put back. On success the
            // form now points at the new node.
            MyPortfolioDataRootNode bakValue = SESSoruceData;
            SESSoruceData = null;
            SaveProject();
            if (!isSaved)
            {
                SESSoruceData = bakValue;
            }
        }
        /// <summary>
        /// This method will close the application.
        /// </summary>
        private void exitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region Toolstrip Click Event
        /// <summary>
        /// This method will reset the form.
        /// </summary>
        private void toolStripSpltNew_Click(object sender, EventArgs e)
        {
            ResetApplication();
        }

        /// <summary>
        /// This method will open the file.
        /// </summary>
        private void toolStripSpltOpen_Click(object sender, EventArgs e)
        {
            OpenDataFromMyPortfolio();
        }

        /// <summary>
        /// This method will save the file.
        /// </summary>
        private void toolStripSpltSave_Click(object sender, EventArgs e)
        {
            SaveProject();
        }
        private void toolStripSpltSaveAs_Click(object sender, EventArgs e)
        {

            // Same Save As sequence as the menu handler, so both entry points behave the same way.
            MyPortfolioDataRootNode bakValue = SESSoruceData;
            SESSoruceData = null;
            SaveProject();
            if (!isSaved)
            {
                SESSoruceData = bakValue;
            }
        }
        #endregion

        #region New Form
        /// <summary>
        /// This method will initilize new form again.
        /// </summary>
        private void NewProject()
        {
            // The value 1 is read elsewhere through oCommon.actionButtonClicked. OpenProject and
            // CopyDataToMyPorfolio set their own values.
            oCommon.actionButtonClicked = 1;
            blnOpenFormByMyPortfolio = false;
            // Clearing these rows removes this form's validation messages, so the error panel
            // starts empty.
            if (Common.sesGlobal.ProjectInfo(this) != null)
            {
                Common.sesGlobal.ProjectInfo(this).Rows.Clear();
            }
            // Hides the error indicator until SaveTabData finds rows to show.
            splitContainerSES.Panel2Collapsed = true;
            // Dropping the node link makes the next save ask for a name instead of overwriting the
            // previously opened portfolio item.
            SESSoruceData = null;
            // SYSTEM mode is stored per form right away. MainForm_Activated restores it whenever
            // this window becomes active.
            Common.projectMode = Library.Enumerations.ProjectMode.SYSTEM;
            AddUpdateProjectMode();
            try
            {
                if (ucGeneralInfo != null)
                {
                    ucGeneralInfo.ClearAllControls();
                }
                if (ucProjectScope != null)
                {

                    ucProjectScope.InitializeProjectScope();
                }
                if (ucProjectNotes != null)
                {
                    ucProjectNotes.InitializeProjectNotes(true);
                }
                if (ucProjectDetails != null)
                {
                    ucProjectDetails.ClearAllValues();
                }
                if (ucProjectExceptions != null)
                {
                    ucProjectExceptions.ClearAllValues();
                }
                if (ucFinancial != null)
                {
                    ucFinancial.ResetFinancialTab();
                }

                if (ucOutputForms1 != null)
                {
                    ucOutputForms1.ClearTab();
                }

                tbMainForm.SelectedTab = tbPageGeninfo;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Open File
        /// <summary>
        /// This method will open already stored file.
        /// </summary>
        private void OpenProject()
        {
            // Lets the user pick a local .csw file, refuses paths already claimed in
            // Common.OpendFileList, and then reloads every tab from it.
            oCommon.actionButtonClicked = 2;
            #region Create Default Directory - Default File Dialog Path
            //Creates a directory for default path
            if (!Directory.Exists(Common.defualtDirectoryPath))
            {
                Directory.CreateDirectory(Common.defualtDirectoryPath);
            }
            #region Set Default Directory Path
            // On the first use the dialog starts in the default directory. After that it starts in
            // the folder of the last file chosen, taken as everything before the final backslash.
            if (OpengenInfo.FileName == "")
            {
                if (OpengenInfo.InitialDirectory == "")
                {
                    OpengenInfo.InitialDirectory = Common.defualtDirectoryPath;
                }
            }
            else
            {
                OpengenInfo.InitialDirectory = OpengenInfo.FileName.Remove(OpengenInfo.FileName.LastIndexOf(@"\"));
            }
            #endregion
            #endregion

            OpengenInfo.Filter = Common.ProjectNameWithoutVersion + " files (*.csw)|*.csw|All files (*.*)|*.*";
            DialogResult res = OpengenInfo.ShowDialog(); //if file does not exist then can't open.
            if (res == DialogResult.OK) //If file exist
            {
                projectFileName = "";
                projectFileName = OpengenInfo.FileName;
                if (ucGeneralInfo != null)
                {

                    #region Make Entry of files to Hashtable & Open Form
                    // Common.OpendFileList maps a path to the form that has it open. A path that
                    // is already present blocks the open, whether this form or another one holds
                    // it.
                    if (!Common.OpendFileList.ContainsKey(projectFileName))
                    {
                        String strKey = "";
                        // Finds and removes the path this form held before, so each form claims at
                        // most one path.
                        foreach (String key in Common.OpendFileList.Keys)
                        {
                            if (Common.OpendFileList[key] == this)
                            {
                                strKey = key;
                                break;
                            }
                        }
                        if (strKey != "" && Common.OpendFileList.ContainsKey(strKey))
                        {
                            Common.OpendFileList.Remove(strKey);
                        }
                        Common.OpendFileList.Add(projectFileName, this);
                    }
                    else
                    {
                        eSOWMessageBox.Show("Can not open file '" + projectFileName + "'. File already open may be on same or other " + Common.ProjectNameWithoutVersion + " instance.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return;
                    }
                    // The tabs are cleared with NewProject before PopulateTabData, so values from
                    // the previous project cannot survive into the new one.
                    ShowProgress("Please wait while Project Data is loading...");
                    NewProject();
                    PopulateTabData();
                    HideProgress();
                    #endregion
                }
            }
        }

        /// <summary>
        /// Shows the progress form and advances it in 29 steps of 20 ms each, from 0.01 to 0.29.
        /// This blocks the UI thread for roughly 0.6 seconds before the load work starts.
        /// </summary>
        public void ShowProgress(string message)
        {
            pf = new ShowProgress();
            pf.SetupAndShow(this, message);
            for (int i = 1; i < 30; i++)
            {
                Thread.Sleep(20);
                pf.ShowInProgress(i / 100.0);
            }
        }
        /// <summary>
        /// Safe to call before ShowProgress, because it does nothing while pf is null.
        /// </summary>
        public void HideProgress()
        {
            if (pf != null)
                pf.Finish();
        }

        public void ShowInProgress(double value)
        {
            if (pf != null)
                pf.ShowInProgress(value);
        }

        /// <summary>
        /// Opens projectFileName through ProjectManager, points every tab at the manager it loads,
        /// and then has each tab read its page data. Failures are logged and leave the tabs partly
        /// filled.
        /// </summary>
        private void PopulateTabData()
        {
            try
            {
                // projectFileName must already name the file. Callers set it to a chosen path, an
                // autosave file or a re-encrypted portfolio temp file.
                ProjectManager pm = new ProjectManager(projectFileName,_managerClass);
                ProjectManager manager = pm.OpenFile();
                // Must run before any PopulatePageData call, or the tabs would read from the old,
                // empty manager.
                UpdateManagerReferences(manager);
                if (ucGeneralInfo == null)
                {
                    ucGeneralInfo = new UserControls.GeneralInfo();
                }
                ucGeneralInfo.PopulatePageData();
                if (ucProjectScope == null)
                {
                    ucProjectScope = new ProjectScope();
                }
                ucProjectScope.PopulatePageData();
                if (ucProjectNotes == null)
                {
                    ucProjectNotes = new UserControls.ucProjectNotes();
                }
                ucProjectNotes.PopulatePageData();
                if (ucProjectDetails == null)
                {
                    ucProjectDetails = new UserControls.ProjectDetails();
                }
                ucProjectDetails.PopulatePageFromFile();

                if (ucProjectExceptions == null)
                {
                    ucProjectExceptions = new UserControls.ucProjectExceptions();
                }
                ucProjectExceptions.PopulatePageFromFile();
                if (ucFinancial == null)
                {
                    ucFinancial = new UserControls.Financials();
                }
                ucFinancial.OpenFinancialInfo();
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Save Tab Data
        /// <summary>
        /// This method will save the project in .sow format.
        /// </summary>
        public string SaveTabData()
        {
            // Forces validation of the controls on these two tabs before the error and warning
            // counts are read, so that unvalidated edits are counted.
            ucGeneralInfo.ValidateChildren();
            ucGeneralInfo.ValidateGridCellsValues();
            ucProjectDetails.ValidateChildren();
            string data = "";
            try
            {
                // Lists the validation rows of the current mode in the error indicator.
                DataView dvPrjInfo = new DataView(Common.sesGlobal.ProjectInfo(this));
                // Keeps rows whose type text contains the integer value of Common.projectMode. The
                // match is a substring test, so a type value that lists several modes passes for
                // each of them.
                dvPrjInfo.RowFilter = "type like '%" + (Convert.ToInt32(Common.projectMode)).ToString() + "%' ";
                int errorCount = 0;
                int warningCount = 0;
                // The two counts decide the outcome: any error stops the save, and warnings need
                // the user's confirmation.
                oCommon.GetExceptionAndWarningCount(ref errorCount, ref warningCount);
                if (dvPrjInfo != null && dvPrjInfo.Count > 0)
                {
                    ShowErrorIndicator(dvPrjInfo);
                }
                // An empty return value tells createMyPortfolioDataNode to abort the save without
                // further messages.
                if (errorCount > 0)
                {
                    eSOWMessageBox.Show("Some required fields inputs are missing! Please provide values.", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return "";
                }
                else if (warningCount > 0)
                {
                    DialogResult dialogResult = eSOWMessageBox.Show("There are some warning message(s). Do you still want to continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                    if (dialogResult == DialogResult.No)
                    {
                        return "";
                    }
                }
                if (!Directory.Exists(Common.defualtDirectoryPath))
                {
                    Directory.CreateDirectory(Common.defualtDirectoryPath);
                }
                // Commits a cell that is still being edited in the customer contact grid, so its
                // value reaches the data before SaveGeneralInfo reads it.
                ucGeneralInfo.ucCustomerContact.dgUserInfo.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange);
                bool pass = true;
                // Tabs are saved in a fixed order and the method stops at the first tab that
                // refuses. Tabs after a failure keep their previous saved state.
                pass = ucGeneralInfo.SaveGeneralInfo(false);
                if (!pass)
                {
                    return "";
                }
                else
                {
                    ucProjectNotes.SaveProjectNotes();
                    bool valueEntered = true;
                    // Returns false when an exclusion or assumption lacks its category or detail.
                    // That is the only case that shows the message below.
                    valueEntered = ucProjectExceptions.SaveProjectException();
                    if (valueEntered == false)
                    {
                        eSOWMessageBox.Show("Category/detail is missing in the exclusion/assumption on Project Exceptions tab.", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return String.Empty;
                    }
                    bool projectDetailsPass = true;
                    // The false argument asks for a full save, as opposed to the lenient autosave
                    // call in AutoSaveTabData.
                    projectDetailsPass = ucProjectDetails.SaveProjectDetails(false);

                    if (!projectDetailsPass)
                    {
                        return String.Empty;
                    }
                    else
                    {
                        ucFinancial.SaveFinancialInfo();

                        #region Keep the track of version
                        // Stamps the file with the user name, the executing assembly's version and
                        // the role name. Enum.GetName returns null if Common.role has no matching
                        // Roles value.
                        if (myPlugin != null)
                        {
                            MiscInfo mi = new MiscInfo();
                            mi.name.User = myPlugin.GetUserName();
                            Assembly assembly = Assembly.GetExecutingAssembly();
                            AssemblyName name = assembly.GetName();
                            string version = name.Version.ToString();
                            mi.version.AppVersion = version;
                            // Common.role is 1 or 2 for a valid user (see IdentifyUserRole) and is
                            // mapped to its Roles name here.
                            mi.role.UserRole = Enum.GetName(typeof(Library.Enumerations.Roles), Common.role);
                            MiscInfoManager.miscInfoEntity = mi;
                        }
                        #endregion

                        #region Save the data
                        #region Write into temp file
                        // Path.GetTempFileName creates an empty file with a unique name and
                        // returns its path. A new one is created on every save.
                        tempSource = Path.GetTempFileName();
                        if (projectFileName == "")
                        {
                            // A project that has no file yet adopts the temp file as its file.
                            // From then on the same path is used for saving and as its
                            // OpendFileList key.
                            projectFileName = tempSource;
                        }
                        ProjectManager pm = new ProjectManager(projectFileName,_managerClass);
                        pm.MiscInfo.savedFilePath.SavedFile = projectFileName;
                        // The returned text is the saved project content.
                        // createMyPortfolioDataNode loads it as XML for the transform.
                        data = pm.SaveFile(true);
                        #endregion
                        #endregion
                        return data;
                    }
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
            // Reached only after an exception, when data is still an empty string, so callers
            // treat it the same way as a cancelled save.
            return data;
        }
        #endregion

        #region Show/Hide Error Indicator Section
        /// <summary>
        /// Passing true hides the bottom error panel and passing false shows it.
        /// </summary>
        public void ShowHideErrorIndicator(Boolean IsCollapse)
        {
            splitContainerSES.Panel2Collapsed = IsCollapse;
        }

        /// <summary>
        /// Binds the filtered validation rows to the indicator and opens the bottom panel to show
        /// them.
        /// </summary>
        public void ShowErrorIndicator(DataView dvPrjInfo)
        {
            ucErrorIndicator.DataSource = dvPrjInfo;
            splitContainerSES.Panel2Collapsed = false;
        }
        #endregion

        #region Tab custom Painting
        /// <summary>
        /// Paints each tab header. The selected tab gets a gray fill with white text and the others
        /// get a transparent fill with black text, all in bold 8-point Arial.
        /// </summary>
        private void tbMainForm_DrawItem(object sender, DrawItemEventArgs e)
        {
            try
            {
                // Creates a new font and brushes on every paint.
                Font myFont = new Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, 0x00);
                Brush fore;
                Brush back;
                // Compares with SelectedIndex, so after a selection change each header is painted
                // in the state matching the new selection.
                if (e.Index == tbMainForm.SelectedIndex)
                {
                    back = new SolidBrush(Color.Gray);
                    fore = System.Drawing.Brushes.White;
                }
                else
                {
                    back = new SolidBrush(Color.Transparent);
                    fore = new SolidBrush(Color.Black);
                }
                string TabName = tbMainForm.TabPages[e.Index].Text;
                StringFormat sf = new StringFormat();
                sf.Alignment = StringAlignment.Center;
                e.Graphics.FillRectangle(back, e.Bounds);
                Rectangle r = e.Bounds;
                // Moves the text 4 pixels down and shortens the box by 4, so the centered label
                // sits below the top edge of the tab.
                r = new Rectangle(r.X, r.Y + 4, r.Width, r.Height - 4);
                e.Graphics.DrawString(TabName, myFont, fore, r, sf);
                sf.Dispose();
                myFont.Dispose();
                back.Dispose();
                if (fore != System.Drawing.Brushes.White)
                {
                    fore.Dispose();
                }
            }
            catch
            {
            }
        }
        #endregion

        #region properties of error indicator
        /// <summary>
        /// The getter returns the label text including its "Project Name:" prefix, trimmed.
        /// CopyDataToMyPorfolio removes that prefix before offering it as the default label.
        /// </summary>
        public string ProjectName
        {
            get { return toolStripStatusPrjName.Text.Trim(); }
            set
            {
                try
                {
                    toolStripStatusPrjName.Text = value;
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Adds the "Total LOE: " prefix unless the value already contains "total loe" in any
        /// letter case. For example, "120" becomes "Total LOE: 120" and "Total LOE: 120" is kept as
        /// it is.
        /// </summary>
        public string TotalLOE
        {
            get { return toolStripStatusTotalLOE.Text.Trim(); }
            set
            {
                // Keeps a value that already carries its prefix from gaining a second one.
                if (value.ToLower().Contains("total loe"))
                {
                    toolStripStatusTotalLOE.Text = value;
                }
                else
                {

                    toolStripStatusTotalLOE.Text = "Total LOE: " + value;
                }
            }
        }

        public string CompanyName
        {
            get { return toolStripStatusCmpnyName.Text.Trim(); }
            set
            {
                if (value.ToLower().Contains("company name"))
                {
                    toolStripStatusCmpnyName.Text = value;
                }
                else
                {
                    toolStripStatusCmpnyName.Text = "Company Name: " + value;
                }
            }
        }

        /// <summary>
        /// Adds the "Cost: " prefix unless the value contains "cost" in any letter case.
        /// </summary>
        public string ProjectCost
        {
            get { return toolStripStatusCost.Text.Trim(); }
            set
            {
                if (value.ToLower().Contains("cost"))
                {
                    toolStripStatusCost.Text = value;
                }
                else
                {
                    toolStripStatusCost.Text = "Cost: " + value;
                }
                // The tooltip copies the full text, because the label has a fixed width of 120
                // pixels and long amounts are cut off.
                toolStripStatusCost.ToolTipText = toolStripStatusCost.Text;
            }
        }

        public string ProjectEstimatePrice
        {
            get { return toolStripStatusPrice.Text.Trim(); }
            set
            {
                if (value.ToLower().Contains("estimate"))
                {
                    toolStripStatusPrice.Text = value;
                }
                else
                {
                    toolStripStatusPrice.Text = "Estimate: " + value;
                }
            }
        }
        public bool CollapseErrorIndicator
        {
            get { return splitContainerSES.Panel2Collapsed; }
            set
            {
                splitContainerSES.Panel2Collapsed = value;
            }
        }

        public String WorkflowStatus
        {
            get { return _workflowStatus; }
            set { _workflowStatus = value; }
        }
        #endregion


        #region Refresh Financials Grid if selected tab is Financials Tab
        /// <summary>
        /// Fires after the tab change. Only the Financials tab recalculates its labour cost grid,
        /// and Project Details is repainted on every change.
        /// </summary>
        private void tbMainForm_Selected(object sender, TabControlEventArgs e)
        {
            try
            {
                if (tbMainForm.SelectedTab == tbPageFinance)
                {
                    // Both false arguments select a plain refresh. RefreshFinancialData lets other
                    // callers request the load-time or full cost calculation variants.
                    ucFinancial.RefreshProjectLabourCostData(false, false);
                }
                // Runs even when Project Details is not the selected tab.
                ucProjectDetails.Refresh();
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Exposes the Financials refresh to the tab controls, which hold no direct reference to
        /// one another.
        /// </summary>
        public void RefreshFinancialData(bool blnFromFormLoad, bool blnCostCalculationRequired)
        {
            ucFinancial.RefreshProjectLabourCostData(blnFromFormLoad, blnCostCalculationRequired);
        }
        #endregion

        #region Form Closing Event
        /// <summary>
        /// Releases the file claim, asks about unsaved or autosaved work, discards this instance's
        /// temp files, stops the contact lookup thread and removes this form from the shared
        /// instance tables.
        /// </summary>
        private void MainForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Replaces the mode table shared by every form, not only this one. Other open forms
            // lose their stored mode, so MainForm_Activated leaves Common.projectMode unchanged
            // for them until AddUpdateProjectMode runs again.
            Common.projectModeCollection = new Hashtable();
            // Any file in the temp folder triggers the prompt, including files written by other
            // instances.
            if (isValueEntered || Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path).Length > 0)
            {
                DialogResult dr = eSOWMessageBox.Show("You have entered some information.On closing, it will be lost.\n Do you want to continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
                if (dr == DialogResult.No)
                {
                    e.Cancel = true;
                    return;
                }
                // Removes only the temp files that match this instance's search string.
                ProjectManager.DeleteTempFile(GetSearchString());
            }

            #region Remove opened in hashtable
            // Removes the path claim once the close has been confirmed.
            if (projectFileName != "" && Common.OpendFileList.ContainsKey(projectFileName))
            {
                Common.OpendFileList.Remove(projectFileName);
            }
            #endregion

            #region Kill the async thread while opened reference is opened and main screen is closed
            // The contact grid may be filling itself on a background thread. That thread is
            // aborted here if it is still running when the form closes.
            AbortThread(ucGeneralInfo.ucCustomerContact.thrd);
            #endregion

            System.GC.Collect();

            if (InfoDictionary != null)
            {
                InfoDictionary.Remove(this);
            }
            // Frees this instance's number when it is the highest one handed out, so a form opened
            // later never receives a number that an open form still holds.
            if (info != null && info.InstanceNumber == counterOfInstance)
            {
                counterOfInstance--;
            }
            this.CausesValidation = false;
            e.Cancel = false;

        }

        /// <summary>
        /// Close Cost Graph popup if form lost focus.
        /// </summary>
        private void MainForm_Deactivate(object sender, EventArgs e)
        {
            ucFinancial.CloseGraphPopup();
        }

        private void toolStripSpltFinanceGraph_Click(object sender, EventArgs e)
        {
            ucFinancial.ShowLabourCostsGraph();
        }
        #endregion

        #region Open Data to My Portfolio
        /// <summary>
        /// Shows the portfolio open dialog. After OK, it clears the tabs and loads the chosen node
        /// while a progress window is shown.
        /// </summary>
        public void OpenDataFromMyPortfolio()
        {
            try
            {
                MyPortfolioOpenDialog untilityDialog = new MyPortfolioOpenDialog();
                untilityDialog.Plugin = this.myPlugin;

                DialogResult result = untilityDialog.ShowDialog(this);

                if (result == DialogResult.OK)
                {
                    ShowProgress("Please wait while Project Data is loading...");
                    try
                    {
                        // Clears this form before loading, so fields missing from the node do not keep
                        // values from the previous project.
                        NewProject();
                        MyPortfolioDataRootNode mpDataToOpen = untilityDialog.DataNode;
                        // Activating the form makes MainForm_Activated restore this form's mode and
                        // error indicator target before the load starts.
                        this.Activate();
                        if (mpDataToOpen != null)
                        {
                            LoadDataFromMyPortfolio(mpDataToOpen);
                        }
                    }
                    finally
                    {
                        HideProgress();
                    }
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Writes a local copy of the current project file, only when Common.SaveLocalOutput is
        /// set. FileMode.Create truncates an existing file, and without a project file the result
        /// is an empty file.
        /// </summary>
        private void SaveLocalFile(String filePath)
        {
            if (Common.SaveLocalOutput)
            {
                // FileShare.ReadWrite lets other readers and writers open the file while it is
                // being written.
                FileStream strm = new FileStream(filePath, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite);
                StreamWriter strWriter = new StreamWriter(strm);
                if (projectFileName != "")
                {
                    // The file is read as text and written back with a trailing line break.
                    strWriter.WriteLine(File.ReadAllText(projectFileName));
                }
                strWriter.Flush();
                strWriter.Close();
                strm.Close();
            }
        }
        #endregion

        #region Copy data to MyPorfolio
        /// <summary>
        /// This method will copy SES data to my portfolio. 
        /// </summary>
        public void CopyDataToMyPorfolio()
        {
            // Builds a portfolio node from the validated tabs and stores it, either under a new
            // name chosen in a dialog or over the node this form already points at. On success it
            // clears this instance's temp files and saves the portfolio. On failure or cancel it
            // renames the temp files after the project file.
            isSaved = false;
            try
            {
                // The value 4 marks a portfolio save in oCommon.actionButtonClicked, next to 1 for
                // new and 2 for open.
                oCommon.actionButtonClicked = 4;
                #region Create DataNode to upgrade to MyPortfolio
                // A null result means validation failed or the user declined warnings. Both
                // branches below then leave isSaved false.
                MyPortfolioDataRootNode mpData = createMyPortfolioDataNode(myPlugin);
                #endregion

                #region Save DataNode in MyPortfolio

                // Saving data under new name
                if (SESSoruceData == null)
                {
                    // New-name path, used for a new project and for Save As. The user picks the
                    // location and label.
                    if (mpData != null)
                    {
                        MyPortfolioSaveAsDialog saveDialog = new MyPortfolioSaveAsDialog();
                        saveDialog.PortfolioLocation = mpData.Location;
                        // The default label is the status bar project name with its "Project
                        // Name:" prefix removed.
                        saveDialog.DataLabel = this.ProjectName.Replace("Project Name:", "");
                        DialogResult result = saveDialog.ShowDialog(this);

                        if (result == DialogResult.OK)
                        {
                            mpData.Label = (saveDialog.DataLabel);
                            myPlugin.copyDataToMyPortfolio(mpData, saveDialog.PortfolioLocation);
                            // The local copy is named after the chosen label, with a .csw
                            // extension, in the default directory.
                            this.SaveLocalFile(Common.defualtDirectoryPath + saveDialog.DataLabel + ".csw");
                            isSaved = true;
                            SESSoruceData = mpData;
                        }
                        else
                        {
                            isSaved = false;
                        }
                    }
                }
                else  // Saving receive to MyPortfolio
                {
                    if (mpData != null)
                    {
                        // Existing-node path. The node is written back to its own location and
                        // replaces the stored copy.
                        myPlugin.copyDataToMyPortfolio(mpData, mpData.Location, ISynergyPluginOwner.CopyBehavior.CLONE_REPLACE_IF_EXIST);
                        isSaved = true;
                        SESSoruceData = mpData;
                    }
                }

                #endregion
                this.Focus();
                // Cancelling the save-as dialog lands here with isSaved false.
                if (isSaved)
                {
                    // Committed work no longer needs its autosave copies, and clearing
                    // isValueEntered stops the close prompt and the timer saves until the next
                    // keystroke.
                    ProjectManager.DeleteTempFile(GetSearchString());
                    isValueEntered = false;
                    frmProjects mp = frmProjects.Instance;
                    mp.saveMyPortfolio();

                    #region Message
                    // The entry exists because createMyPortfolioDataNode stored it through
                    // AddUpdateProjectMode. The message appears only for user-driven saves.
                    Common.projectMode = (Library.Enumerations.ProjectMode)Common.projectModeCollection[this];
                    if (Common.projectMode == Library.Enumerations.ProjectMode.USER_SELECTION)
                    {
                        eSOWMessageBox.Show("Information saved successfully.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                    #endregion
                }
                else
                {
                    // When nothing was saved, the temp files for this instance are handed to
                    // ReNameTempFile together with the project file path.
                    ProjectManager.ReNameTempFile(GetSearchString(), projectFileName);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Turns one transformed "row" element into a portfolio node using its NodeType, ImgIndex,
        /// LabelPrefix, LabelValue, DataValue and HideNode children. A missing child makes
        /// SelectSingleNode return null, and the NullReferenceException is wrapped by the caller.
        /// </summary>
        private MyPortfolioNode Helper(XmlNode node, MyPortfolioNode parent, MyPortfolioNodeFactory factory, MyPortfolioDataRootNode mpRoot)
        {

            // All six children are required. ImgIndex must also parse as an integer below.
            String nodeType = node.SelectSingleNode("NodeType").InnerText;

            String imgIdx = node.SelectSingleNode("ImgIndex").InnerText;

            String labelPrefix = node.SelectSingleNode("LabelPrefix").InnerText;

            String labelValue = node.SelectSingleNode("LabelValue").InnerText;


            String dataValue = node.SelectSingleNode("DataValue").InnerText;

            String hiddenNode = node.SelectSingleNode("HideNode").InnerText;

            // ResultData is optional. When it is present, it overrides the parent passed in.
            XmlNode resultTab = node.SelectSingleNode("ResultData");
            String resultData = "";
            if (resultTab != null)
            {
                resultData = node.SelectSingleNode("ResultData").InnerText;
                // "true", compared trimmed and in any letter case, attaches the row to the root's
                // Results section. Any other value attaches it to UserSelections. In both cases
                // the nesting level in the XML is ignored.
                if (resultData.ToLower().Trim() == "true")
                {
                    parent = mpRoot.Results;
                }
                else
                {
                    parent = mpRoot.UserSelections;
                }
            }


            // The factory creates the node under the chosen parent. The return value is only used
            // as the parent of the next XML level.
            MyPortfolioNode dataNode = factory.createDataNode(parent, nodeType, Convert.ToInt32(imgIdx), labelPrefix, labelValue, dataValue);
            if (hiddenNode.ToLower().Trim() == "true")
            {
                dataNode.HideNode = true;
            }
            return dataNode;
        }
        /// <summary>
        /// Reuses the node this form is tied to, or creates a fresh root. It then validates and
        /// serialises the tabs, transforms the project XML into a row tree, and adds both the tree
        /// and a hidden byte copy of the project file. It returns null when SaveTabData returns an
        /// empty string.
        /// </summary>
        private MyPortfolioDataRootNode createMyPortfolioDataNode(SynergyPlugin myplugin)
        {
            #region Open the saved data
            // The existing node is reused, so saving again keeps the same object and location.
            MyPortfolioDataRootNode myPortFolioDataRootNod = SESSoruceData;
            Boolean blnnselected = true;
            MyPortfolioNodeFactory factory = MyPortfolioNodeFactory.Instance;

            // A fresh root records the plug-in name as its database source.
            if (myPortFolioDataRootNod == null)
            {
                myPortFolioDataRootNod = factory.createDataRootNode(myplugin);
                myPortFolioDataRootNod.Specifications.DatabaseSource = myplugin.getPluginName();
            }
            else
            {
                // Old children are removed first, because every save rebuilds both sections from
                // scratch.
                myPortFolioDataRootNod.UserSelections.Children.Clear();
                myPortFolioDataRootNod.Results.Children.Clear();
            }
            #endregion

            // The mode is stored before SaveTabData, because the validation row filter there
            // depends on it.
            Common.projectMode = Library.Enumerations.ProjectMode.USER_SELECTION;
            AddUpdateProjectMode();

            //Getting SOW data from sow file or temp folder
            string fileContens = SaveTabData();

            // An empty string means validation failed or the user stopped at the warning prompt.
            if (fileContens == "")
            {
                return null;
            }

            #region Show complete screen data on result tab
            XmlDocument dataDoc = new XmlDocument();
            // No resolver is used while loading the saved project XML.
            dataDoc.XmlResolver = null;
            StringWriter sw = new StringWriter();

            XmlUrlResolver resolver = new XmlUrlResolver();
            // Enables the document() function and embedded scripts for the
            // GENERATE_MYPORTFOLIO_XML stylesheet, with an XmlUrlResolver for what they reference.
            XsltSettings settings = new XsltSettings(true, true);
            XslCompiledTransform transform = new XslCompiledTransform();
            MemoryStream outputMS = null;
            try
            {
                // The stylesheet is compiled on every save.
                transform.Load(ProjectManager.GENERATE_MYPORTFOLIO_XML, settings, resolver);
                dataDoc.LoadXml(fileContens);
                string projectType = _managerClass.General_Information_Manager.PROJECT_TYPE_FILE_PATH;
                string geoFile = _managerClass.General_Information_Manager.GARD_FILE_PATH;
                XsltArgumentList xslArg = new XsltArgumentList();
                // The stylesheet reaches ReportHelper methods through the "report:helper"
                // namespace. The three parameters give it the lookup file paths for project types,
                // geography and resource types.
                xslArg.AddExtensionObject("report:helper", new ReportHelper(_managerClass));
                xslArg.AddParam("v_project_type", "", projectType);
                xslArg.AddParam("v_geo_info", "", geoFile);
                xslArg.AddParam("v_resource_info", "", _managerClass.Project_Scope_Manager.RESOURCE_TYPE_FILE_PATH);
                // The output must be well-formed XML with a root element "root", because it is
                // parsed again immediately and walked from /root/row.
                transform.Transform(dataDoc.CreateNavigator(), xslArg, sw);
                sw.Flush();
                sw.Close();
                dataDoc = new XmlDocument();
                // dataDoc now holds the transformed tree, not the project data.
                dataDoc.LoadXml(sw.ToString());

                outputMS = new MemoryStream();
                // The stream returned for projectFileName must be a MemoryStream, or the cast
                // throws and is wrapped below. Its bytes are what LoadDataFromMyPortfolio later
                // reads back with DataSet.ReadXml.
                outputMS = (MemoryStream)EncryptDecrypt.GetData(projectFileName);
                sync.SyncOnMyPortFolioClick(outputMS, projectFileName);

                byte[] reportBytes = new byte[outputMS.Length];
                reportBytes = outputMS.ToArray();

                // The hidden "nodeSerializedData" node carries the full project.
                // LoadDataFromMyPortfolio looks up this exact type name, so the two must match.
                MyPortfolioNode resultTabData = factory.createByteDataNode(myPortFolioDataRootNod.UserSelections, "nodeSerializedData", 0, null, "Serialized Data", reportBytes);
                resultTabData.HideNode = true;

                XmlNodeList row1Node;
                XmlNodeList row2Node;
                XmlNodeList row3Node;
                XmlNodeList row4Node;
                MyPortfolioNode row1;
                MyPortfolioNode row2;
                MyPortfolioNode row3;
                // Walks at most four levels of row/rows/row nesting. Rows nested deeper are
                // skipped.
                row1Node = dataDoc.SelectNodes("/root/row");
                foreach (XmlNode MyPortfolioNodeRow1 in row1Node)
                {
                    // Top-level rows get a null parent, so they rely on their ResultData element
                    // to choose a section.
                    row1 = Helper(MyPortfolioNodeRow1, null, factory, myPortFolioDataRootNod);

                    row2Node = MyPortfolioNodeRow1.SelectNodes("rows/row");
                    foreach (XmlNode MyPortfolioNodeRow2 in row2Node)
                    {
                        row2 = Helper(MyPortfolioNodeRow2, row1, factory, myPortFolioDataRootNod);


                        row3Node = MyPortfolioNodeRow2.SelectNodes("rows/row");
                        foreach (XmlNode MyPortfolioNodeRow3 in row3Node)
                        {
                            row3 = Helper(MyPortfolioNodeRow3, row2, factory, myPortFolioDataRootNod);

                            row4Node = MyPortfolioNodeRow3.SelectNodes("rows/row");
                            foreach (XmlNode MyPortfolioNodeRow4 in row4Node)
                            {
                                Helper(MyPortfolioNodeRow4, row3, factory, myPortFolioDataRootNod);
                            }
                        }

                    }
                }
            }
            catch (Exception Ex)
            {
                // Any failure in this block, including a missing Helper element, reaches
                // CopyDataToMyPorfolio as one exception with this message.
                throw new Exception("Some information are missing to populate My Portfolio Result Tab.", Ex);
            }
            #endregion

            // blnnselected is never changed after being set to true, so both deny flags are set on
            // every node built here.
            if (blnnselected)
            {
                //read-only if approved to avoid unexpected change in project info.
                myPortFolioDataRootNod.Specifications.DenySolutionAsBuilt = true;
                myPortFolioDataRootNod.Specifications.DenyAuthoritative = true;
            }
            return myPortFolioDataRootNod;
        }

        /// <summary>
        /// Restores a project from a portfolio node. It takes the hidden byte copy, writes it out
        /// as DataSet XML, runs it through EncryptFile into a second temp file, populates the tabs
        /// from that file, and then deletes both temp files.
        /// </summary>
        private void LoadDataFromMyPortfolio(MyPortfolioDataRootNode mpSource)
        {
            // The form now counts as initialised, which stops the constructor's clear-and-reset
            // path.
            IsInitialized = true;
            SESSoruceData = mpSource;
            // Nodes made by another plug-in are ignored. SESSoruceData is still set to them,
            // though, so a later Save would write over that node.
            if (mpSource != null
                && myPlugin != null
                && mpSource.NodeType == myPlugin.getPluginId())
            {
                // A node without a UserSelections section cannot hold the serialized copy, so
                // loading stops with an exception.
                if (mpSource.UserSelections == null)
                {
                    throw new Exception("Unable to get complete information from My Portfolio.");
                }
                // Searched recursively by the type name written in createMyPortfolioDataNode.
                MyPortfolioNode nodeSerializedData = mpSource.UserSelections.FindChildNodeByType("nodeSerializedData", true);

                // A missing or empty byte copy leaves the tabs as NewProject cleared them.
                if (nodeSerializedData != null
                    && nodeSerializedData.ByteData != null
                    && nodeSerializedData.ByteData.Length > 0)
                {
                    // create byte array
                    //
                    MemoryStream strmMem = new MemoryStream(nodeSerializedData.ByteData);
                    DataSet ds = new DataSet();
                    // tempSource is reused if a save already created one. tempDestination is
                    // always new.
                    if (tempSource == "")
                    {
                        tempSource = Path.GetTempFileName();
                    }
                    tempDestination = Path.GetTempFileName();
                    try
                    {
                        // The bytes must be XML that a DataSet can read. Otherwise the error is
                        // rethrown with a message and the temp files stay on disk.
                        ds.ReadXml(strmMem);
                        ds.WriteXml(tempSource);
                    }
                    catch (Exception ex)
                    {
                        throw new Exception("Unable to load complete information from My Portfolio.", ex);

                    }

                    // PopulateTabData reads the EncryptFile output, not the plain XML, through
                    // projectFileName.
                    EncryptDecrypt.EncryptFile(tempSource, tempDestination);
                    // projectFileName points at tempDestination while the tabs load. The file is
                    // deleted right afterwards, but projectFileName is not reset here.
                    projectFileName = tempDestination;
                    blnOpenFormByMyPortfolio = true;
                    PopulateTabData();
                    // Both temp files are removed whether or not PopulateTabData logged an error.
                    if (File.Exists(tempSource))
                    {
                        File.Delete(tempSource);
                    }
                    if (File.Exists(tempDestination))
                    {
                        File.Delete(tempDestination);
                    }
                }

            }
        }
        #endregion

        #region Clone the data from myportfolio
        /// <summary>
        /// Entry point for loading from a portfolio node that the base form calls. It builds the
        /// controls first, because LoadDataFromMyPortfolio fills them.
        /// </summary>
        protected override void cloneFromData(MyPortfolioDataRootNode mpSource)
        {

            // Runs InitializeComponent directly, without the NewProject reset that the constructor
            // path does.
            InitializeComponent();
            LoadDataFromMyPortfolio(mpSource);
        }
        #endregion

        #region Verifying User is Valid or not for this tool
        /// <summary>
        /// Maps the login type to Common.role: 0 for unknown, 1 for internal and channel partner
        /// users, 2 for everyone else. It returns false when there is no plug-in or the type is
        /// unknown.
        /// </summary>
        private bool IdentifyUserRole()
        {
            // Without a plug-in, Common.role is left unchanged and the form stays uninitialised.
            if (myPlugin != null)
            {
                LoginUtil.UserType _type = LoginUtil.Instance.Type;
                // An unknown type blocks the tool and shows the message.
                if (_type == LoginUtil.UserType.UNKNOWN)
                {
                    Common.role = 0;
                    eSOWMessageBox.Show("Invalid user type, please contact tool admin", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
                else if (_type == LoginUtil.UserType.INTERNAL_USER || _type == LoginUtil.UserType.CHANNEL_PARTNER_USER)
                {
                    // Role 1 keeps every tab (see ShowHideTabs).
                    Common.role = 1;
                }
                else
                {
                    // Role 2 loses two tabs in ShowHideTabs.
                    Common.role = 2;
                }
                return true;
            }
            return false;
        }
        #endregion

        #region Show/hdie tabcontrol if external user
        /// <summary>
        /// Role 2 loses the Financials and Project Exceptions tabs. Role 1 keeps all seven, and any
        /// other value changes nothing.
        /// </summary>
        private void ShowHideTabs()
        {
            switch (Common.role)
            {
                case 1:
                    break;
                case 2:
                    // Index 5 is removed before 4 so that the first removal does not shift the
                    // second target. With the designer order, 5 is Financials and 4 is Project
                    // Exceptions.
                    tbMainForm.TabPages.RemoveAt(5);
                    tbMainForm.TabPages.RemoveAt(4);
                    break;
            }

        }
        #endregion

        #region Show/Hide ErrorIndicator

        /// <summary>
        /// Docks the General Information control to the top while the error panel is open, and
        /// fills the page when it is collapsed.
        /// </summary>
        private void ucGeneralInfo_Paint(object sender, PaintEventArgs e)
        {
            if (!ucErrorIndicator.IsCollapse)
            {
                ucGeneralInfo.Dock = DockStyle.Top;
            }
            else
            {
                ucGeneralInfo.Dock = DockStyle.Fill;
            }
        }

        private void ucProjectDetails_Paint(object sender, PaintEventArgs e)
        {
            if (!ucErrorIndicator.IsCollapse)
            {
                ucProjectDetails.Dock = DockStyle.Top;
            }
            else
            {
                ucProjectDetails.Dock = DockStyle.Fill;
            }
        }
        #endregion

        #region Tabcontrol Events
        /// <summary>
        /// Applies the same docking rule to Project Details when its page repaints.
        /// </summary>
        private void tbPagePrjDet_Paint(object sender, PaintEventArgs e)
        {
            if (!ucErrorIndicator.IsCollapse)
            {
                ucProjectDetails.Dock = DockStyle.Top;
            }
            else
            {
                ucProjectDetails.Dock = DockStyle.Fill;
            }

        }

        /// <summary>
        /// Repeats the Project Details docking rule on every tab change. When the Financials tab
        /// opens on a window narrower than 825 pixels, tbMainForm is undocked and its dock style
        /// saved, so that wide content can scroll.
        /// </summary>
        private void tbMainForm_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!ucErrorIndicator.IsCollapse)
            {
                ucProjectDetails.Dock = DockStyle.Top;
            }
            else
            {
                ucProjectDetails.Dock = DockStyle.Fill;
            }

            // Any other tab, or a wider window, puts back the dock style saved in previous.
            if (tbMainForm.SelectedTab == tbPageFinance && this.Width < 825)
            {
                previous = tbMainForm.Dock;
                tbMainForm.Dock = DockStyle.None;
            }
            else
            {
                tbMainForm.Dock = previous;
            }
        }

        /// <summary>
        /// Below 800 by 600 pixels, the tab control is undocked. Otherwise it fills its panel. The
        /// Financials rule for narrow windows is then applied again on top.
        /// </summary>
        private void MainForm_Resize(object sender, EventArgs e)
        {
            // In both branches previous is set to the dock style just applied, so the Financials
            // rule restores the size-based choice.
            if (this.Width < 800 || this.Height < 600)
            {
                tbMainForm.Dock = DockStyle.None;
                previous = tbMainForm.Dock;
            }
            else
            {
                tbMainForm.Dock = DockStyle.Fill;
                previous = tbMainForm.Dock;
            }
            // For example, at 810 pixels wide on Financials the size rule gives Fill and this rule
            // then sets None. At 900 pixels it stays Fill.
            if (tbMainForm.SelectedTab == tbPageFinance && this.Width < 825)
            {
                previous = tbMainForm.Dock;
                tbMainForm.Dock = DockStyle.None;
            }
            else
            {
                tbMainForm.Dock = previous;
            }
        }
        #endregion

        #region Auto Save

        /// <summary>
        /// KeyPreview is on, so keystrokes in any child control reach this handler.
        /// </summary>
        private void MainForm_KeyPress(object sender, KeyPressEventArgs e)
        {
            #region Set Is Value Entered
            // Only ASCII letters and digits count as edits. Deletes, punctuation and pasting with
            // the mouse do not set the flag.
            if (e.KeyChar >= 'a' && e.KeyChar <= 'z' || e.KeyChar >= 'A' && e.KeyChar <= 'Z' || e.KeyChar >= '0' && e.KeyChar <= '9')
            {
                isValueEntered = true;
                // setTimer lets the first qualifying key start the timer. After that,
                // AutoSaveTabData turns the timer off and on itself.
                if (setTimer)
                {
                    if (!tmrAutoSave.Enabled)
                    {
                        tmrAutoSave.Enabled = true;
                        setTimer = false;
                    }
                }
            }
            #endregion
        }
        #endregion

        #region Help for screen
        /// <summary>
        /// Connects F1 help to the help file. The form and each named control get the context
        /// keyword from the help data, and every tab control gets its own section of that data.
        /// </summary>
        private void SetHelpContext()
        {
            try
            {
                // A missing help file shows a message. If the Help folder itself is missing,
                // GetHelpPath throws and the catch below logs it.
                if (File.Exists(GetHelpPath()))
                {
                    SESHelpProvider.HelpNamespace = GetHelpPath();
                    // HelpContext rows are read from MiscInfoManager. A null value skips all help
                    // wiring without a message.
                    HelpContext helpContext = MiscInfoManager.getContextHelpData;
                    if (helpContext != null)
                    {
                        if (SESHelpProvider != null && helpContext.main_form != null)
                        {
                            foreach (HelpContext.main_formRow row in helpContext.main_form.Rows)
                            {
                                // The control name "this" means the form itself. Any other name is
                                // searched through all nested controls and only the first match is
                                // used.
                                if (row.control == "this")
                                {
                                    SESHelpProvider.SetHelpKeyword(this, row.context_keyword);
                                    SESHelpProvider.SetHelpNavigator(this, HelpNavigator.TableOfContents);
                                }
                                else
                                {
                                    Control[] ctrls = this.Controls.Find(row.control, true);
                                    if (ctrls != null && ctrls.Length > 0)
                                    {
                                        SESHelpProvider.SetHelpKeyword(ctrls[0], row.context_keyword);
                                        SESHelpProvider.SetHelpNavigator(ctrls[0], HelpNavigator.TableOfContents);
                                    }
                                }
                            }
                        }
                        // Help is turned on for the form even if no row named a control.
                        SESHelpProvider.SetShowHelp(this, true);
                        ucGeneralInfo.Sethelp(SESHelpProvider, helpContext.general_information);
                        ucProjectDetails.Sethelp(SESHelpProvider, helpContext.project_detail);
                        ucProjectNotes.Sethelp(SESHelpProvider, helpContext.project_notes);
                        ucProjectScope.Sethelp(SESHelpProvider, helpContext.project_scope);
                        ucProjectExceptions.Sethelp(SESHelpProvider, helpContext.project_exception);
                        ucFinancial.Sethelp(SESHelpProvider, helpContext.financial_info);
                        ucOutputForms1.Sethelp(SESHelpProvider, helpContext.output_form);
                    }
                }
                else
                {
                    eSOWMessageBox.Show(Common.ProjectNameWithoutVersion + " Help currently not installed.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Returns the first .chm file found anywhere under the Help folder of the base path, or
        /// MiscInfoManager.HELP_FILE_PATH when there is none.
        /// </summary>
        private string GetHelpPath()
        {
            // Directory.GetFiles throws if the Help folder does not exist. Both callers catch and
            // log that.
            string[] helpFilePath = Directory.GetFiles(Common.GetBasePath + "Help", "*.chm", SearchOption.AllDirectories);
            if (helpFilePath.Length > 0)
            {
                return helpFilePath[0];
            }
            else
            {
                return MiscInfoManager.HELP_FILE_PATH;
            }
        }

        /// <summary>
        /// This function opens help window and shows SES help.
        /// </summary>
        private void ShowSESHelp()
        {
            // Opens the help file at its table of contents, or shows a "not installed" message if
            // the file is missing.
            try
            {
                string sesHelp = GetHelpPath();
                // Check if "Help Dir" exists.
                if (File.Exists(sesHelp))
                {
                    Help.ShowHelp(this, sesHelp, HelpNavigator.TableOfContents);
                }
                else
                {
                    eSOWMessageBox.Show(Common.ProjectNameWithoutVersion + " Help currently not installed.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        private void toolStripSpltHelp_Click(object sender, EventArgs e)
        {
            ShowSESHelp();
        }


        /// <summary>
        /// F1 rebuilds the help wiring each time before the help provider handles the key.
        /// </summary>
        private void MainForm_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F1)
            {
                //F1 triggers help for this form -for context sensitive help.
                SetHelpContext();
            }
        }

        private void helptoolStripMenuItem_Click(object sender, EventArgs e)
        {
            ShowSESHelp();
        }

        #region Resizig window
        /// <summary>
        /// Chooses between Fill and Top docking for the Financials and Output controls. On a window
        /// narrower than 825 pixels both fill. Otherwise they dock to the top when the window is
        /// small or the error panel is open, and fill in all other cases.
        /// </summary>
        private void DoPaint()
        {
            // For example, at 840 by 700 pixels with the panel collapsed, the 850-pixel check is
            // true and 840 is not below 825, so both controls dock to the top.
            if (this.Width < 850 || this.Height < 600 || !ucErrorIndicator.IsCollapse)
            {
                if (this.Width < 825)
                {
                    ucFinancial.Dock = DockStyle.Fill;
                    ucOutputForms1.Dock = DockStyle.Fill;
                }
                else
                {
                    ucFinancial.Dock = DockStyle.Top;
                    ucOutputForms1.Dock = DockStyle.Top;
                }
            }
            else
            {
                ucFinancial.Dock = DockStyle.Fill;
                ucOutputForms1.Dock = DockStyle.Fill;
            }
        }

        private void tbPageFinance_Paint(object sender, PaintEventArgs e)
        {
            DoPaint();
        }

        private void ucOutputForms1_Paint(object sender, PaintEventArgs e)
        {
            DoPaint();
        }
        #endregion

        #region Auto save configurations
        /// <summary>
        /// This will be called on form load.
        /// It will check whether Temp folder has any file or not.
        /// If any file found with unsaved changes, ask to user to recover that file.
        /// If user says Yes, that file will be opened.
        /// If user says No, then file will be delete from Temp folder.
        /// </summary>
        public void AutoSaveOnStart()
        {

            // Offers to recover this instance's autosave file if the temp folder has one. The
            // first path containing the instance's search string is opened on Yes; on No, every
            // file matching the string is discarded.
            if (!Common.EnableAutoSave)
            {
                return;
            }
            try
            {
                // An empty search string, meaning there is no instance record yet, skips the
                // lookup but still clears isValueEntered.
                string strFileSearchString = GetSearchString();

                #region Create Directory if not there
                if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                {
                    Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                }
                #endregion

                if (strFileSearchString != string.Empty)
                {
                    string[] AutoSaveFiles = Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path);
                    string fileName = "";
                    if (AutoSaveFiles.Length > 0)
                    {
                        bool blnFileFound = false;
                        foreach (string file in AutoSaveFiles)
                        {
                            // A substring test on the full path, so the " ins_N.csw" ending
                            // identifies the instance.
                            if (file.Contains(strFileSearchString))
                            {
                                blnFileFound = true;
                                fileName = file;
                                break;
                            }
                        }
                        if (blnFileFound)
                        {
                            DialogResult dialogResult = eSOWMessageBox.Show("Auto-save has found files which are not saved.\n Do you want to recover the files?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
                            if (dialogResult == DialogResult.Yes)
                            {
                                // OpenProjectFromAutoSave loads the file and then removes it, so
                                // the same file is not offered again.
                                OpenProjectFromAutoSave(fileName);

                            }
                            else
                            {
                                Manager.ProjectManager.DeleteTempFile(strFileSearchString);
                            }
                        }
                    }
                }
                // The form counts as unchanged after this decision, so closing it right away does
                // not prompt unless temp files remain.
                isValueEntered = false;

            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Saves project data in Temp folder in encrypted format.
        /// </summary>
        public void AutoSaveTabData(string _projectFileName)
        {
            // Stops the timer while saving, so a slow save cannot overlap the next tick. The timer
            // is turned back on at the end, even after an error.
            tmrAutoSave.Enabled = false;
            try
            {
                #region Create Directory if not there
                if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                {
                    Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                }
                #endregion

                // The true arguments request lenient saves, so autosave still runs with missing
                // required fields and shows no validation dialogs.
                ucGeneralInfo.SaveGeneralInfo(true);
                ucProjectNotes.SaveProjectNotes();
                ucProjectExceptions.SaveProjectException(true);
                ucProjectDetails.SaveProjectDetails(true);
                ucFinancial.SaveFinancialInfo();

                /* For Keeping track of version start*/
                if (myPlugin != null)
                {
                    MiscInfo mi = new MiscInfo();
                    mi.name.User = myPlugin.GetUserName();
                    Assembly assembly = Assembly.GetExecutingAssembly();
                    AssemblyName name = assembly.GetName();
                    string version = name.Version.ToString();
                    mi.version.AppVersion = version;
                    mi.role.UserRole = Enum.GetName(typeof(Library.Enumerations.Roles), Common.role);
                    MiscInfoManager.miscInfoEntity = mi;
                }
                /*For Keeping track of version end*/

                ProjectManager pm = new ProjectManager(projectFileName, _managerClass);
                // An empty project name is replaced with "No Name" only while the file is written,
                // then put back (see below). The in-memory project therefore keeps an empty name
                // for validation.
                if (pm.GeneralInformation.ProjectInfo.ProjectName == string.Empty)
                {
                    pm.GeneralInformation.ProjectInfo.ProjectName = "No Name";
                }
                // The argument is what decides the temp file name, but the ProjectManager above
                // uses the projectFileName field. Callers pass that field, so the two agree.
                if (_projectFileName == string.Empty)
                {
                    // Unsaved project: the name is "Temp_", then the tool name, then the search
                    // string.
                    string fileName = Common.ProjectNameWithoutVersion + GetSearchString();
                    pm.SaveFile("Temp_" + fileName, true, false);
                }
                else
                {
                    // Saved project: the name is "Temp_", then the last path segment with ".csw"
                    // removed, then " ver_" and the search string. The instance part stays at the
                    // end either way, so the lookups by search string still find the file.
                    string[] strFileName = projectFileName.Split('\\');
                    string fileNameTemp = strFileName[strFileName.Length - 1];
                    fileNameTemp = fileNameTemp.Replace(".csw", "");
                    fileNameTemp = fileNameTemp + " ver_" + GetSearchString();
                    pm.SaveFile("Temp_" + fileNameTemp, true, true);
                }
                if (pm.GeneralInformation.ProjectInfo.ProjectName == "No Name")
                {
                    pm.GeneralInformation.ProjectInfo.ProjectName = string.Empty;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
            // Runs even after an exception, so autosave keeps trying every interval.
            tmrAutoSave.Enabled = true;
        }
        /// <summary>
        /// This event will fire every 10 seconds and check whether there is any change in form or not.
        /// If any change found, then it will save in encrypted format in temp folder.
        /// </summary>
        private void tmrAutoSave_Tick(object sender, EventArgs e)
        {
            // The flag is not cleared after an autosave, so once the user has typed, a temp copy
            // is written every 10 seconds until a successful save or a new/recover decision clears
            // it.
            if (isValueEntered && Common.EnableAutoSave)
            {
                AutoSaveTabData(projectFileName);
            }
        }

        /// <summary>
        /// Loads a temp file into the tabs and then discards it. The form is left with no file
        /// path, so the next save asks for a name.
        /// </summary>
        private void OpenProjectFromAutoSave(string file)
        {
            try
            {
                if (file != string.Empty)
                {
                    // projectFileName points at the temp file only while PopulateTabData reads it.
                    projectFileName = file;
                    if (ucGeneralInfo != null)
                    {
                        PopulateTabData();
                    }
                    // Cleared before deletion, so the form never refers to the removed temp file
                    // and does not claim it in OpendFileList.
                    projectFileName = "";
                    Manager.ProjectManager.DeleteTempFile(file);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Runs before a New. It returns true when this instance has autosaved changes and the user
        /// declines to discard them, and ResetApplication then stops. Otherwise the temp files are
        /// deleted and it returns false.
        /// </summary>
        public bool AutoSaveOnNew()
        {
            if (!Common.EnableAutoSave)
            {
                return false;
            }
            try
            {
                string strFileSearchString = GetSearchString();
                // When the folder or the instance record is missing, the folder is created and the
                // reset goes ahead.
                if (Directory.Exists(Manager.ProjectManager.Temp_Folder_Path) && strFileSearchString != string.Empty)
                {
                    string[] AutoSaveFiles = Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path);
                    bool AutoSaveFileFound = false;
                    if (AutoSaveFiles.Length > 0)
                    {
                        foreach (string file in AutoSaveFiles)
                        {
                            // Same substring match on the " ins_N.csw" ending as AutoSaveOnStart.
                            if (file.Contains(strFileSearchString))
                            {
                                AutoSaveFileFound = true;
                                break;
                            }
                        }
                        if (AutoSaveFileFound)
                        {
                            DialogResult dialogResult = eSOWMessageBox.Show("Current file has changes which are not saved.\n Do you want to continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
                            if (dialogResult == DialogResult.Yes)
                            {
                                // The user accepted losing the changes, so the autosave copies are
                                // removed before the form is cleared.
                                Manager.ProjectManager.DeleteTempFile(strFileSearchString);
                                return false;

                            }
                            else
                            {
                                // Keeps the current data and the temp files.
                                return true;
                            }
                        }
                    }
                }
                else
                {
                    #region Create Directory Of AutoSave Files if not exists
                    if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                    {
                        Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                    }
                    #endregion
                }
                // Reached when no matching file exists. The form counts as unchanged from here on.
                isValueEntered = false;
                return false;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
                return false;
            }
        }

        /// <summary>
        /// Same check as AutoSaveOnNew with the wording for opening another project. True means
        /// keep the current data.
        /// </summary>
        private bool AutoSaveOnOpen()
        {
            if (!Common.EnableAutoSave)
            {
                return false;
            }
            try
            {
                // Depends on GetSearchString, so it has no effect before this form is recorded in
                // InfoDictionary.
                string strFileSearchString = GetSearchString();
                if (Directory.Exists(Manager.ProjectManager.Temp_Folder_Path) && strFileSearchString != string.Empty)
                {
                    string[] AutoSaveFiles = Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path);
                    bool AutoSaveFileFound = false;
                    if (AutoSaveFiles.Length > 0)
                    {
                        foreach (string file in AutoSaveFiles)
                        {
                            if (file.Contains(strFileSearchString))
                            {
                                AutoSaveFileFound = true;
                                break;
                            }
                        }
                        if (AutoSaveFileFound)
                        {
                            DialogResult dialogResult = eSOWMessageBox.Show("Current file not saved.\n Do you want to continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
                            if (dialogResult == DialogResult.Yes)
                            {
                                Manager.ProjectManager.DeleteTempFile(strFileSearchString);
                                return false;

                            }
                            else
                            {
                                return true;
                            }
                        }
                    }
                }
                else
                {
                    #region Create Directory Of AutoSave Files if not exists
                    if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                    {
                        Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                    }
                    #endregion
                }
                isValueEntered = false;
                return false;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
                return false;
            }
        }

        /// <summary>
        /// Builds the suffix that ties temp files to this form: " ver_", the executing assembly's
        /// version, " ins_", this form's instance number and ".csw". For instance 3 this reads "
        /// ver_{version} ins_3.csw".
        /// </summary>
        private string GetSearchString()
        {
            try
            {
                string strFileSearchString = string.Empty;
                Assembly assembly = Assembly.GetExecutingAssembly();
                AssemblyName name = assembly.GetName();
                string version = name.Version.ToString();
                if (InfoDictionary != null)
                {
                    // If this form has no entry yet, the dictionary lookup throws and the catch
                    // returns an empty string. Every caller treats that as "skip the temp file
                    // lookup".
                    strFileSearchString = " ver_" + version + " ins_" + InfoDictionary[this].InstanceNumber + ".csw";
                }
                return strFileSearchString;
            }
            catch (Exception ex)
            {
                // Logged quietly, without a dialog.
                oCommon.WriteExceptionLog(ex, false);
                return string.Empty;
            }
        }

        /// <summary>
        /// Gives this form an instance number and, for the first instance only, offers to recover
        /// every file left in the temp folder. When recovery is accepted, it hands out file names
        /// and asks the plug-in to open extra forms until each file has one.
        /// </summary>
        private void AutoSaveBeforeLoad(SynergyPlugin plugin)
        {
            try
            {
                if (!Common.EnableAutoSave)
                {
                    return;
                }

                #region Create Directory Of AutoSave Files if not exists
                if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                {
                    Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                }
                #endregion

                #region Incereasting Static Variable Which contains number of instance created when you open a new instance
                // The dictionary is created here, but this form is added to it later in
                // AutoSaveOnLoad, after Load.
                if (InfoDictionary == null)
                {
                    InfoDictionary = new Dictionary<MainForm, StaticInformation>();
                }
                info = new StaticInformation();
                
                #endregion

                // The first form gets 0, and only that form scans the temp folder below.
                counterOfInstance++;
                info.InstanceNumber = counterOfInstance;

                // isNumberOfTempFilesSet stops a later first instance from asking again after
                // recovery was accepted, once numbers have been freed by closing forms.
                if (Directory.Exists(Manager.ProjectManager.Temp_Folder_Path) && !isNumberOfTempFilesSet && counterOfInstance == 0)
                {
                    tempFileNames = Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path);

                    if (tempFileNames != null && tempFileNames.Length > 0)
                    {
                        // Every temp path is queued once. AutoSaveOnLoad in each new form opens
                        // them from the front of the queue.
                        if (!isQueueSet)
                        {
                            //add file name in queue
                            foreach (string t in tempFileNames)
                            {
                                queueOfFileName.Enqueue(t);
                                isQueueSet = true;
                            }
                        }

                        //Create Invoke dialog box
                        string message = Common.GetApplicationName + " has detected " + tempFileNames.Length + " project file(s) were not saved properly. Do you want to recover the file(s)?";
                        DialogResult dialogResult = eSOWMessageBox.Show(message, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                        // Yes only counts the first time. Any other answer deletes every temp file
                        // through the parameterless DeleteTempFile and empties the queue.
                        if (dialogResult == DialogResult.Yes && !recoverFile)
                        {
                            recoverFile = true;
                        }
                        else
                        {
                            Manager.ProjectManager.DeleteTempFile();
                            queueOfFileName.Clear();
                        }
                        // Starts the countdown that decides how many extra forms are opened.
                        if (recoverFile)
                        {
                            numberOfTempFiles = tempFileNames.Length;
                            isNumberOfTempFilesSet = true;
                        }
                    }
                }
                // With more than one file left, this form takes the name at the new count and asks
                // for another form, which runs this method in turn. For example, with 3 files the
                // first form lowers the count to 2 and requests one new form.
                if (numberOfTempFiles > 1 && isNumberOfTempFilesSet && recoverFile)
                {
                    numberOfTempFiles--;
                    info.TempFileName = tempFileNames[numberOfTempFiles];
                    // The new form gets no data node, so recovery relies on its own constructor
                    // and Load.
                    plugin.openNewForm(null, "");
                }
                // The last remaining file name, index 0, is assigned and the count reaches 0,
                // which ends the chain.
                if (numberOfTempFiles == 1 && recoverFile)
                {
                    info.TempFileName = tempFileNames[0];
                    numberOfTempFiles--;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Runs on the first Load. It registers this form's instance record, opens the next queued
        /// recovery file, and clears the folder snapshot once the temp folder is empty.
        /// </summary>
        private void AutoSaveOnLoad()
        {
            try
            {
                if (!Common.EnableAutoSave)
                {
                    return;
                }

                #region Create Directory Of AutoSave Files if not exists
                if (!Directory.Exists(Manager.ProjectManager.Temp_Folder_Path))
                {
                    Directory.CreateDirectory(Manager.ProjectManager.Temp_Folder_Path);
                }
                #endregion

                #region Add object with object of MainForm (this)
                // Nothing is added when autosave was off at construction, because info is null
                // then.
                if (InfoDictionary != null && info != null)
                {
                    InfoDictionary.Add(this, info);
                }
                #endregion

                #region Code for AutoSave
                // Each form takes at most one file from the queue, in the order the folder listing
                // returned them.
                if (recoverFile && queueOfFileName != null)
                {
                    if (queueOfFileName.Count > 0)
                    {
                        OpenProjectFromAutoSave(queueOfFileName.Dequeue());
                    }
                    else if (queueOfFileName.Count == 0)
                    {
                        // An empty queue allows a later first instance to fill it again.
                        isQueueSet = false;
                    }
                }
                #endregion

                #region Set temp file names to null, If there is no project file in Temp Directory
                // Checked after the recovered file was opened and deleted, so the last recovering
                // form clears the shared snapshot.
                if (Directory.GetFiles(Manager.ProjectManager.Temp_Folder_Path).Length <= 0)
                {
                    tempFileNames = null;
                }
                #endregion
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }
        #endregion

        #region Encrypt Utility
        /// <summary>
        /// Opens the encrypt/decrypt utility as a modal dialog. Its button is only visible when
        /// SetUtilityVisibility allows it.
        /// </summary>
        private void btnEncrypt_Click(object sender, EventArgs e)
        {
            EncryptDecryptForm frmEncryptDecrypt = new EncryptDecryptForm();
            frmEncryptDecrypt.ShowDialog();
        }
        #endregion

        #region Enable Or Disable Debug
        /// <summary>
        /// Shows the debug information button when the "debug" config value is "true" in any letter
        /// case.
        /// </summary>
        private void SetDebugVisibility()
        {
            try
            {
                string fabricDebug = Common.GetSESConfigData("debug");
                // If GetSESConfigData returns null, ToLower throws and the catch keeps the
                // designer default, which is hidden.
                if (fabricDebug.ToLower() == "true")
                {
                    toolStripSpltGenDebug.Visible = true;
                    toolStripSeparator8.Visible = true;
                }
                else
                {
                    toolStripSpltGenDebug.Visible = false;
                    toolStripSeparator8.Visible = false;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }
        #endregion

        #region Util Method
        /// <summary>
        /// Returns file size in defined format.
        /// </summary>
        /// <param name="size">File size</param>
        /// <returns></returns>
        private string GetFileSizeString(long size)
        {
            // Zero or negative sizes give "0 Byte" and sizes under 1024 give "N bytes". Larger
            // sizes are shown in KB, or in MB once they reach 1024 KB, with one decimal. For
            // example, 1536 gives "1.5 KB" and 3145728 gives "3.0 MB".
            if (size <= 0)
            {
                return "0 Byte";
            }
            if (size >= 1024)
            {
                float fileSize = size / 1024f;
                if (fileSize >= 1024)
                {
                    // The KB value is divided by 1024 again, so MB is computed from the float
                    // result of the first division.
                    fileSize = fileSize / 1024;
                    return string.Format("{0:0.0}", fileSize) + " MB";
                }
                else
                {
                    return string.Format("{0:0.0}", fileSize) + " KB";
                }
            }
            else
            {
                return size + " bytes";
            }
        }

        private string GetFileSummaryKeyword(string filePath)
        {
            if (filePath != "")
            {


                return "";
            }
            return "";
        }
        #endregion

        #region Debug Information Generator
        /// <summary>
        /// Writes a report to a timestamped text file under "Debug Info" in the local path. It
        /// lists every DLL, XML and XSLT under the base path, appends today's exception logs, and
        /// then opens the folder in the shell.
        /// </summary>
        private void toolStripSpltGenDebug_Click(object sender, EventArgs e)
        {
            FileStream fileStrem = null;
            try
            {
                string sourcePath = Common.GetBasePath;
                string localPath = Common.GetLocalPath;
                if (!Directory.Exists(localPath + "Debug Info"))
                {
                    Directory.CreateDirectory(localPath + "Debug Info");
                }
                // OpenOrCreate plus the seek to the end below means a second report within the
                // same second is appended to the existing file instead of replacing it.
                fileStrem = new FileStream(localPath + "Debug Info" + "\\SESDebugInfo" + DateTime.Now.ToString("[MM-dd-yyyy#hh.mm.ss]") + ".txt", FileMode.OpenOrCreate);
                StreamWriter strWriter = new StreamWriter(fileStrem);
                strWriter.BaseStream.Seek(0, SeekOrigin.End);
                strWriter.WriteLine("Debug information generated on " + DateTime.Now.ToLongDateString() + " at " + DateTime.Now.ToLongTimeString());
                strWriter.WriteLine();

                // The same array variable is reused for the DLL, XML, XSLT and exception log lists
                // in turn.
                string[] assemblyList = Directory.GetFiles(sourcePath, "*.dll", SearchOption.AllDirectories);
                strWriter.WriteLine("Assembly Information:");
                strWriter.WriteLine("Total Assemblies: " + (assemblyList.Length) + " files");
                strWriter.WriteLine();
                FileInfo fileDetail;
                Assembly assembly;
                foreach (string str in assemblyList)
                {
                    fileDetail = new FileInfo(str);
                    // The full name is read from the DLL's metadata without loading it into the
                    // running process. A file that is not a managed assembly is listed by its name.
                    try
                    {
                        strWriter.WriteLine("Assembly Full Name: " + AssemblyName.GetAssemblyName(str).FullName);
                    }
                    catch (BadImageFormatException)
                    {
                        strWriter.WriteLine("File Name: " + fileDetail.Name);
                    }
                    strWriter.WriteLine("File Size: " + GetFileSizeString(fileDetail.Length));
                    strWriter.WriteLine("Creation Date: " + fileDetail.CreationTime);
                    strWriter.WriteLine("Last Modified Date: " + fileDetail.LastWriteTime);
                    strWriter.WriteLine("Last Access Date: " + fileDetail.LastAccessTime);
                    strWriter.WriteLine();
                }

                assemblyList = Directory.GetFiles(sourcePath, "*.xml", SearchOption.AllDirectories);
                strWriter.WriteLine("XML Information:");
                strWriter.WriteLine("Total XMLs: " + (assemblyList.Length) + " files");
                strWriter.WriteLine();
                foreach (string str in assemblyList)
                {
                    fileDetail = new FileInfo(str);
                    strWriter.WriteLine("XML Name: " + fileDetail.Name);
                    strWriter.WriteLine("File Size: " + GetFileSizeString(fileDetail.Length));
                    strWriter.WriteLine("Creation Date: " + fileDetail.CreationTime);
                    strWriter.WriteLine("Last Modified Date: " + fileDetail.LastWriteTime);
                    strWriter.WriteLine("Last Access Date: " + fileDetail.LastAccessTime);
                    strWriter.WriteLine();
                }

                assemblyList = Directory.GetFiles(sourcePath, "*.xslt", SearchOption.AllDirectories);
                strWriter.WriteLine("XSLT Information:");
                strWriter.WriteLine("Total XSLTs: " + (assemblyList.Length) + " files");
                strWriter.WriteLine();
                foreach (string str in assemblyList)
                {
                    fileDetail = new FileInfo(str);
                    strWriter.WriteLine("XSLT Name: " + fileDetail.Name);
                    strWriter.WriteLine("File Size: " + GetFileSizeString(fileDetail.Length));
                    strWriter.WriteLine("Creation Date: " + fileDetail.CreationTime);
                    strWriter.WriteLine("Last Modified Date: " + fileDetail.LastWriteTime);
                    strWriter.WriteLine("Last Access Date: " + fileDetail.LastAccessTime);
                    strWriter.WriteLine();
                }

                strWriter.WriteLine("########################### Exception Details ###########################");

                if (Directory.Exists(localPath + "ExceptionLog"))
                {
                    // Matches log file names that contain today's short date with "/" replaced by
                    // "-". The result therefore depends on the current culture's date pattern.
                    assemblyList = Directory.GetFiles(localPath + "ExceptionLog", "*" + DateTime.Now.ToShortDateString().Replace("/", "-") + "*.txt", SearchOption.AllDirectories);
                    if (assemblyList.Length > 0)
                    {
                        foreach (string str in assemblyList)
                        {
                            fileDetail = new FileInfo(str);
                            strWriter.WriteLine("Exception File Name: " + fileDetail.Name);
                            strWriter.WriteLine();
                            strWriter.WriteLine("******************* Start of " + fileDetail.Name + " *******************");
                            FileStream tempFs = fileDetail.OpenRead();
                            StreamReader streamReaderTemp = new StreamReader(tempFs);
                            strWriter.WriteLine(streamReaderTemp.ReadToEnd());
                            strWriter.WriteLine("******************** End " + fileDetail.Name + " ******************");
                            strWriter.WriteLine();
                            streamReaderTemp.Close();
                        }
                    }
                    else
                    {
                        strWriter.WriteLine("No Exception Files generated on " + DateTime.Now.ToLongDateString());
                    }
                }
                else
                {
                    strWriter.WriteLine("No Exception Files generated on " + DateTime.Now.ToLongDateString());
                }

                strWriter.WriteLine("######################## End Exception Details ###########################");

                strWriter.Flush();
                fileStrem.Flush();
                fileStrem.Close();
                // Opens the folder itself, not the new file.
                System.Diagnostics.Process.Start(localPath + "Debug Info");
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(new Exception("Unable to generate Debug information.", ex));
            }
            finally
            {
                if (fileStrem != null)
                {
                    fileStrem.Close();
                }
            }
        }

        /// <summary>
        /// Stores the shared Common.projectMode under this form, so MainForm_Activated can put it
        /// back when the user switches windows. Every change to the mode should be followed by this
        /// call.
        /// </summary>
        public void AddUpdateProjectMode()
        {
            if (!Common.projectModeCollection.ContainsKey(this))
            {
                Common.projectModeCollection.Add(this, Common.projectMode);
            }
            else
            {
                Common.projectModeCollection[this] = Common.projectMode;
            }
        }

        /// <summary>
        /// Makes this form the target of the shared error indicator and restores its own project
        /// mode when it gains focus.
        /// </summary>
        private void MainForm_Activated(object sender, EventArgs e)
        {
            try
            {
                // The error handling in Common reports into whichever form was activated last.
                oCommon.SetMainFormForErrorIndicator(this);
                if (Common.projectModeCollection.ContainsKey(this))
                {
                    Common.projectMode = (Library.Enumerations.ProjectMode)Common.projectModeCollection[this];
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Resolution Changed
        /// <summary>
        /// Changes property of some controls while resolution gets changed.
        /// </summary>
        protected void SystemEvents_DisplaySettingsChanged(object sender, EventArgs e)
        {
            // Reruns MainForm_Load to re-apply the layout after a display change, with
            // isResolutionChanged set so that sync, autosave loading and the event subscription
            // are not repeated.
            try
            {
                // Must be set before MainForm_Load and cleared after it, because Load reads it
                // twice.
                isResolutionChanged = true;
                TabPage selectedTab = tbMainForm.SelectedTab;
                // Load also reruns the Office check.
                MainForm_Load(sender, e);
                isResolutionChanged = false;
                // Load always selects General Information, so the saved tab is reselected
                // afterwards.
                tbMainForm.SelectedTab = selectedTab;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        /// <summary>
        /// Points every tab control at the manager loaded from the file. A tab control added later
        /// must be added here, or it will keep showing the manager created with the form.
        /// </summary>
        private void UpdateManagerReferences(ProjectManager manager)
        {
            _managerClass = manager._manager;
            ucProjectScope._managerClass = _managerClass;
            ucGeneralInfo._manager = _managerClass;
            ucProjectDetails.manager = _managerClass;
            ucFinancial._manager = _managerClass;
            ucOutputForms1.managerClass = _managerClass;
            ucProjectNotes.manager=_managerClass;
            ucProjectExceptions.managerClass = _managerClass;
        }

        #region Check MS Office
        /// <summary>
        /// Searches for Outlook and Excel in registry and shows a warning message if they are not installed.
        /// </summary>
        private void CheckMsOffice()
        {
            // Checks for two application class registrations under HKEY_CLASSES_ROOT and shows one
            // warning, depending on whether both, only the first, or only the second are missing.
            try
            {
                string outlookPath = "Outlook.Application\\CurVer";
                string excelPath = "Excel.Application\\CurVer";
                // Opened read-only. Only whether the keys exist is used, and the returned handles
                // are not read.
                RegistryKey outlookKey = Registry.ClassesRoot.OpenSubKey(outlookPath, false);
                RegistryKey excelKey = Registry.ClassesRoot.OpenSubKey(excelPath, false);
                // The combined case is tested first, so only one message appears.
                if (outlookKey == null && excelKey == null)
                {
                    eSOWMessageBox.Show("Microsoft Outlook and Excel not installed on your system.\n You will not be able to leverage few features.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
                else if (outlookKey == null)
                {
                    eSOWMessageBox.Show("Microsoft Outlook is not installed on your system.\n You will not be able to leverage some of the features", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
                else if (excelKey == null)
                {
                    eSOWMessageBox.Show("Microsoft Excel is not installed on your system.\n You will not be able to leverage some of the features ", MessageBoxButtons.OK, MessageBoxIcon.Warning);

                }
                if (outlookKey != null)
                {
                    outlookKey.Close();
                }
                if (excelKey != null)
                {
                    excelKey.Close();
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex,false);
            }
        }
        #endregion

        private void aboutUsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            AboutSES about = new AboutSES();
            about.ShowDialog();
        }

        /// <summary>
        /// Aborts the thread only when it exists and is still running. A finished or null thread is
        /// left alone.
        /// </summary>
        private void AbortThread(Thread thrd)
        {
            if (thrd != null && thrd.IsAlive)
            {
                thrd.Abort();
            }
        }

        /// <summary>
        /// This method initializes Culture of app.
        /// </summary>
        private void InitializeCulture()
        {
            // Copies the current culture and overrides its number format. For example, 1234.5
            // formatted with "N" gives "1,234.50" whatever the regional settings are.
            CultureInfo cInfo = CultureInfo.CreateSpecificCulture(CultureInfo.CurrentCulture.Name);
            // An empty currency symbol means currency formatting shows no symbol. The amounts
            // shown in the status bar depend on this.
            cInfo.NumberFormat.CurrencySymbol = string.Empty;
            cInfo.NumberFormat.NumberDecimalDigits = 2;
            cInfo.NumberFormat.NumberDecimalSeparator = ".";
            cInfo.NumberFormat.NumberGroupSeparator = ",";
            Thread.CurrentThread.CurrentCulture = cInfo;
            Thread.CurrentThread.CurrentUICulture = cInfo;
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Container for designer components such as tmrAutoSave. Dispose releases it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.ToolStripMenuItem eSOWToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem newToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem openToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem saveToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuItem;
        private System.Windows.Forms.StatusStrip statusStrpSOWPrj;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusPrjName;
        private System.Windows.Forms.ToolStrip eSOWToolStrip;
        private System.Windows.Forms.ToolStripButton toolStripSpltOpen;
        private System.Windows.Forms.ToolStripButton toolStripSpltSave;
        private System.Windows.Forms.ToolStripButton toolStripSpltNew;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusTotalLOE;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusCmpnyName;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel2;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusCost;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel3;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel4;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusPrice;
        private System.Windows.Forms.ToolStripButton toolStripSpltMyPortfolio;
        private System.Windows.Forms.ToolStripMenuItem saveAsToolStripMenuItem;
        private System.Windows.Forms.SplitContainer splitContainerSES;
        /// <summary>
        /// Public, and its page order matters: ShowHideTabs removes pages by index and assumes the
        /// designer order General, Details, Notes, Scope, Exceptions, Financials, Output.
        /// </summary>
        public System.Windows.Forms.TabControl tbMainForm;
        private System.Windows.Forms.TabPage tbPageGeninfo;
        /// <summary>
        /// Public because other code reaches it from the form, for example for the customer contact
        /// grid and its thread.
        /// </summary>
        public UserControls.GeneralInfo ucGeneralInfo;
        private System.Windows.Forms.TabPage tbPagePrjDet;
        public UserControls.ProjectDetails ucProjectDetails;
        private System.Windows.Forms.TabPage tbPagePrjNotes;
        private UserControls.ucProjectNotes ucProjectNotes;
        private System.Windows.Forms.TabPage tbPagePrjScope;
        private ProjectScope ucProjectScope;
        private System.Windows.Forms.TabPage tbPagePrjExcep;
        private UserControls.ucProjectExceptions ucProjectExceptions;
        private System.Windows.Forms.TabPage tbPageFinance;
        private System.Windows.Forms.TabPage tbPageOutput;
        private UserControls.ucOutputForms ucOutputForms1;
        private UserControls.ErrorIndicator.ErrorIndicator ucErrorIndicator;
        /// <summary>
        /// Ticks every 10 seconds and is disabled until the first letter or digit is typed.
        /// </summary>
        private System.Windows.Forms.Timer tmrAutoSave;
        private UserControls.Financials ucFinancial;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator4;
        private System.Windows.Forms.ToolStripButton toolStripSpltHelp;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator5;
        private System.Windows.Forms.ToolStripMenuItem helptoolStripMenuItem;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator6;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator7;
        private System.Windows.Forms.ToolStripButton btnEncrypt;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator8;
        private System.Windows.Forms.ToolStripButton toolStripSpltGenDebug;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator9;
        private System.Windows.Forms.ToolStripMenuItem aboutUsToolStripMenuItem;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator10;
        private System.Windows.Forms.ToolStripButton toolStripSpltSaveAs;

        /// <summary>
        /// Disposes the designer components when called with true, then lets the base form release
        /// the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                System.Windows.Forms.Application.ThreadException -= new ThreadExceptionEventHandler(HandleGlobalException);
                SystemEvents.DisplaySettingsChanged -= new EventHandler(SystemEvents_DisplaySettingsChanged);
            }
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds every control. Each tab control is created with the form's current _managerClass,
        /// so field initialisers must have run first. The designer sets KeyPreview, which
        /// MainForm_KeyPress relies on, sets the 10-second timer interval, and adds the tab pages
        /// in the order that ShowHideTabs' indices expect.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.eSOWToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.newToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.openToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.saveToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.saveAsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
            this.helptoolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
            this.aboutUsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator9 = new System.Windows.Forms.ToolStripSeparator();
            this.exitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.statusStrpSOWPrj = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusCmpnyName = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel2 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusPrjName = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusTotalLOE = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel3 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusCost = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel4 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusPrice = new System.Windows.Forms.ToolStripStatusLabel();
            this.eSOWToolStrip = new System.Windows.Forms.ToolStrip();
            this.toolStripSpltNew = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltOpen = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltSave = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator10 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltSaveAs = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltMyPortfolio = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltHelp = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator7 = new System.Windows.Forms.ToolStripSeparator();
            this.btnEncrypt = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator8 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSpltGenDebug = new System.Windows.Forms.ToolStripButton();
            this.tmrAutoSave = new System.Windows.Forms.Timer(this.components);
            this.splitContainerSES = new System.Windows.Forms.SplitContainer();
            this.tbMainForm = new System.Windows.Forms.TabControl();
            this.tbPageGeninfo = new System.Windows.Forms.TabPage();
            this.ucGeneralInfo = new UserControls.GeneralInfo(_managerClass);
            this.tbPagePrjDet = new System.Windows.Forms.TabPage();
            this.ucProjectDetails = new UserControls.ProjectDetails(_managerClass);
            this.tbPagePrjNotes = new System.Windows.Forms.TabPage();
            this.ucProjectNotes = new UserControls.ucProjectNotes(_managerClass);
            this.tbPagePrjScope = new System.Windows.Forms.TabPage();
            this.ucProjectScope = new ProjectScope(_managerClass);
            this.tbPagePrjExcep = new System.Windows.Forms.TabPage();
            this.ucProjectExceptions = new UserControls.ucProjectExceptions(_managerClass);
            this.tbPageFinance = new System.Windows.Forms.TabPage();
            this.ucFinancial = new UserControls.Financials(_managerClass);
            this.tbPageOutput = new System.Windows.Forms.TabPage();
            this.ucOutputForms1 = new UserControls.ucOutputForms(_managerClass);
            this.ucErrorIndicator = new UserControls.ErrorIndicator.ErrorIndicator();
            this.menuStrip1.SuspendLayout();
            this.statusStrpSOWPrj.SuspendLayout();
            this.eSOWToolStrip.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerSES)).BeginInit();
            this.splitContainerSES.Panel1.SuspendLayout();
            this.splitContainerSES.Panel2.SuspendLayout();
            this.splitContainerSES.SuspendLayout();
            this.tbMainForm.SuspendLayout();
            this.tbPageGeninfo.SuspendLayout();
            this.tbPagePrjDet.SuspendLayout();
            this.tbPagePrjNotes.SuspendLayout();
            this.tbPagePrjScope.SuspendLayout();
            this.tbPagePrjExcep.SuspendLayout();
            this.tbPageFinance.SuspendLayout();
            this.tbPageOutput.SuspendLayout();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.eSOWToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(1020, 24);
            this.menuStrip1.TabIndex = 1;
            this.menuStrip1.Text = "menuStrip1";
            this.menuStrip1.Visible = false;
            // 
            // eSOWToolStripMenuItem
            // 
            this.eSOWToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.newToolStripMenuItem,
            this.openToolStripMenuItem,
            this.saveToolStripMenuItem,
            this.saveAsToolStripMenuItem,
            this.toolStripSeparator5,
            this.helptoolStripMenuItem,
            this.toolStripSeparator6,
            this.aboutUsToolStripMenuItem,
            this.toolStripSeparator9,
            this.exitToolStripMenuItem});
            this.eSOWToolStripMenuItem.Name = "eSOWToolStripMenuItem";
            this.eSOWToolStripMenuItem.ShortcutKeyDisplayString = "";
            this.eSOWToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.E)));
            this.eSOWToolStripMenuItem.Size = new System.Drawing.Size(12, 20);
            // 
            // newToolStripMenuItem
            // 
            this.newToolStripMenuItem.Image = Properties.Resources.NewFile;
            this.newToolStripMenuItem.Name = "newToolStripMenuItem";
            this.newToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.N)));
            this.newToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.newToolStripMenuItem.Text = "&New";
            this.newToolStripMenuItem.Click += new System.EventHandler(this.newToolStripMenuItem_Click);
            // 
            // openToolStripMenuItem
            // 
            this.openToolStripMenuItem.Image = Properties.Resources.OpenFile;
            this.openToolStripMenuItem.Name = "openToolStripMenuItem";
            this.openToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.O)));
            this.openToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.openToolStripMenuItem.Text = "&Open";
            this.openToolStripMenuItem.Click += new System.EventHandler(this.openToolStripMenuItem_Click);
            // 
            // saveToolStripMenuItem
            // 
            this.saveToolStripMenuItem.Image = Properties.Resources.savefile;
            this.saveToolStripMenuItem.Name = "saveToolStripMenuItem";
            this.saveToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.S)));
            this.saveToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.saveToolStripMenuItem.Text = "&Save";
            this.saveToolStripMenuItem.Click += new System.EventHandler(this.saveToolStripMenuItem_Click);
            // 
            // saveAsToolStripMenuItem
            // 
            this.saveAsToolStripMenuItem.Name = "saveAsToolStripMenuItem";
            this.saveAsToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.T)));
            this.saveAsToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.saveAsToolStripMenuItem.Text = "Save &As";
            this.saveAsToolStripMenuItem.Click += new System.EventHandler(this.saveAsToolStripMenuItem_Click);
            // 
            // toolStripSeparator5
            // 
            this.toolStripSeparator5.Name = "toolStripSeparator5";
            this.toolStripSeparator5.Size = new System.Drawing.Size(250, 6);
            // 
            // helptoolStripMenuItem
            // 
            this.helptoolStripMenuItem.Image = Properties.Resources.help;
            this.helptoolStripMenuItem.Name = "helptoolStripMenuItem";
            this.helptoolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.helptoolStripMenuItem.Text = "&Help";
            this.helptoolStripMenuItem.Click += new System.EventHandler(this.helptoolStripMenuItem_Click);
            // 
            // toolStripSeparator6
            // 
            this.toolStripSeparator6.Name = "toolStripSeparator6";
            this.toolStripSeparator6.Size = new System.Drawing.Size(250, 6);
            // 
            // aboutUsToolStripMenuItem
            // 
            this.aboutUsToolStripMenuItem.Name = "aboutUsToolStripMenuItem";
            this.aboutUsToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.aboutUsToolStripMenuItem.Text = "About Services Engagement Studio";
            this.aboutUsToolStripMenuItem.Click += new System.EventHandler(this.aboutUsToolStripMenuItem_Click);
            // 
            // toolStripSeparator9
            // 
            this.toolStripSeparator9.Name = "toolStripSeparator9";
            this.toolStripSeparator9.Size = new System.Drawing.Size(250, 6);
            // 
            // exitToolStripMenuItem
            // 
            this.exitToolStripMenuItem.Name = "exitToolStripMenuItem";
            this.exitToolStripMenuItem.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Alt | System.Windows.Forms.Keys.F4)));
            this.exitToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.exitToolStripMenuItem.Text = "&Exit";
            this.exitToolStripMenuItem.Click += new System.EventHandler(this.exitToolStripMenuItem_Click);
            // 
            // statusStrpSOWPrj
            // 
            this.statusStrpSOWPrj.AutoSize = false;
            this.statusStrpSOWPrj.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.statusStrpSOWPrj.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusCmpnyName,
            this.toolStripStatusLabel2,
            this.toolStripStatusPrjName,
            this.toolStripStatusLabel1,
            this.toolStripStatusTotalLOE,
            this.toolStripStatusLabel3,
            this.toolStripStatusCost,
            this.toolStripStatusLabel4,
            this.toolStripStatusPrice});
            this.statusStrpSOWPrj.Location = new System.Drawing.Point(0, 627);
            this.statusStrpSOWPrj.Name = "statusStrpSOWPrj";
            this.statusStrpSOWPrj.Size = new System.Drawing.Size(1020, 22);
            this.statusStrpSOWPrj.TabIndex = 2;
            this.statusStrpSOWPrj.TabStop = true;
            // 
            // toolStripStatusCmpnyName
            // 
            this.toolStripStatusCmpnyName.AutoSize = false;
            this.toolStripStatusCmpnyName.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.toolStripStatusCmpnyName.Name = "toolStripStatusCmpnyName";
            this.toolStripStatusCmpnyName.Size = new System.Drawing.Size(270, 17);
            this.toolStripStatusCmpnyName.Text = "Company Name:";
            this.toolStripStatusCmpnyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // toolStripStatusLabel2
            // 
            this.toolStripStatusLabel2.Name = "toolStripStatusLabel2";
            this.toolStripStatusLabel2.Size = new System.Drawing.Size(10, 17);
            this.toolStripStatusLabel2.Text = "|";
            // 
            // toolStripStatusPrjName
            // 
            this.toolStripStatusPrjName.AutoSize = false;
            this.toolStripStatusPrjName.BackColor = System.Drawing.SystemColors.Control;
            this.toolStripStatusPrjName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripStatusPrjName.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.toolStripStatusPrjName.Name = "toolStripStatusPrjName";
            this.toolStripStatusPrjName.Size = new System.Drawing.Size(270, 17);
            this.toolStripStatusPrjName.Text = "Project Name:";
            this.toolStripStatusPrjName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(10, 17);
            this.toolStripStatusLabel1.Text = "|";
            // 
            // toolStripStatusTotalLOE
            // 
            this.toolStripStatusTotalLOE.AutoSize = false;
            this.toolStripStatusTotalLOE.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.toolStripStatusTotalLOE.Name = "toolStripStatusTotalLOE";
            this.toolStripStatusTotalLOE.Size = new System.Drawing.Size(150, 17);
            this.toolStripStatusTotalLOE.Text = "Total LOE:";
            this.toolStripStatusTotalLOE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // toolStripStatusLabel3
            // 
            this.toolStripStatusLabel3.Name = "toolStripStatusLabel3";
            this.toolStripStatusLabel3.Size = new System.Drawing.Size(10, 17);
            this.toolStripStatusLabel3.Text = "|";
            // 
            // toolStripStatusCost
            // 
            this.toolStripStatusCost.AutoSize = false;
            this.toolStripStatusCost.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.toolStripStatusCost.Name = "toolStripStatusCost";
            this.toolStripStatusCost.Size = new System.Drawing.Size(120, 17);
            this.toolStripStatusCost.Text = "Cost:";
            this.toolStripStatusCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // toolStripStatusLabel4
            // 
            this.toolStripStatusLabel4.Name = "toolStripStatusLabel4";
            this.toolStripStatusLabel4.Size = new System.Drawing.Size(10, 17);
            this.toolStripStatusLabel4.Text = "|";
            // 
            // toolStripStatusPrice
            // 
            this.toolStripStatusPrice.AutoSize = false;
            this.toolStripStatusPrice.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.toolStripStatusPrice.Name = "toolStripStatusPrice";
            this.toolStripStatusPrice.Size = new System.Drawing.Size(150, 17);
            this.toolStripStatusPrice.Text = "Estimate:";
            this.toolStripStatusPrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // eSOWToolStrip
            // 
            this.eSOWToolStrip.AutoSize = false;
            this.eSOWToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripSpltNew,
            this.toolStripSeparator3,
            this.toolStripSpltOpen,
            this.toolStripSeparator2,
            this.toolStripSpltSave,
            this.toolStripSeparator10,
            this.toolStripSpltSaveAs,
            this.toolStripSeparator1,
            this.toolStripSpltMyPortfolio,
            this.toolStripSeparator4,
            this.toolStripSpltHelp,
            this.toolStripSeparator7,
            this.btnEncrypt,
            this.toolStripSeparator8,
            this.toolStripSpltGenDebug});
            this.eSOWToolStrip.Location = new System.Drawing.Point(0, 0);
            this.eSOWToolStrip.Name = "eSOWToolStrip";
            this.eSOWToolStrip.Size = new System.Drawing.Size(1020, 21);
            this.eSOWToolStrip.TabIndex = 3;
            this.eSOWToolStrip.Text = "toolStrip1";
            // 
            // toolStripSpltNew
            // 
            this.toolStripSpltNew.AutoSize = false;
            this.toolStripSpltNew.Image = Properties.Resources.NewFile;
            this.toolStripSpltNew.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripSpltNew.Name = "toolStripSpltNew";
            this.toolStripSpltNew.Size = new System.Drawing.Size(70, 17);
            this.toolStripSpltNew.Text = "&New";
            this.toolStripSpltNew.Click += new System.EventHandler(this.toolStripSpltNew_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 21);
            // 
            // toolStripSpltOpen
            // 
            this.toolStripSpltOpen.AutoSize = false;
            this.toolStripSpltOpen.Image = Properties.Resources.OpenFolder;
            this.toolStripSpltOpen.Name = "toolStripSpltOpen";
            this.toolStripSpltOpen.Size = new System.Drawing.Size(70, 17);
            this.toolStripSpltOpen.Text = "&Open";
            this.toolStripSpltOpen.Click += new System.EventHandler(this.toolStripSpltOpen_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 21);
            // 
            // toolStripSpltSave
            // 
            this.toolStripSpltSave.AutoSize = false;
            this.toolStripSpltSave.Image = ((System.Drawing.Image)(resources.GetObject("toolStripSpltSave.Image")));
            this.toolStripSpltSave.Name = "toolStripSpltSave";
            this.toolStripSpltSave.Size = new System.Drawing.Size(70, 17);
            this.toolStripSpltSave.Text = "&Save";
            this.toolStripSpltSave.Click += new System.EventHandler(this.toolStripSpltSave_Click);
            // 
            // toolStripSeparator10
            // 
            this.toolStripSeparator10.Name = "toolStripSeparator10";
            this.toolStripSeparator10.Size = new System.Drawing.Size(6, 21);
            // 
            // toolStripSpltSaveAs
            // 
            this.toolStripSpltSaveAs.Image = ((System.Drawing.Image)(resources.GetObject("toolStripSpltSaveAs.Image")));
            this.toolStripSpltSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripSpltSaveAs.Name = "toolStripSpltSaveAs";
            this.toolStripSpltSaveAs.Size = new System.Drawing.Size(66, 18);
            this.toolStripSpltSaveAs.Text = "Save As";
            this.toolStripSpltSaveAs.Click += new System.EventHandler(this.toolStripSpltSaveAs_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 21);
            // 
            // toolStripSpltMyPortfolio
            // 
            this.toolStripSpltMyPortfolio.AutoSize = false;
            this.toolStripSpltMyPortfolio.Image = Properties.Resources.copy;
            this.toolStripSpltMyPortfolio.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripSpltMyPortfolio.Name = "toolStripSpltMyPortfolio";
            this.toolStripSpltMyPortfolio.Size = new System.Drawing.Size(135, 18);
            this.toolStripSpltMyPortfolio.Text = "&Copy to My Portfolio";
            this.toolStripSpltMyPortfolio.Visible = false;
            this.toolStripSpltMyPortfolio.Click += new System.EventHandler(this.toolStripSpltMyPortfolio_Click);
            // 
            // toolStripSeparator4
            // 
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            this.toolStripSeparator4.Size = new System.Drawing.Size(6, 21);
            this.toolStripSeparator4.Visible = false;
            // 
            // toolStripSpltHelp
            // 
            this.toolStripSpltHelp.AutoSize = false;
            this.toolStripSpltHelp.Image = Properties.Resources.help;
            this.toolStripSpltHelp.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripSpltHelp.Name = "toolStripSpltHelp";
            this.toolStripSpltHelp.Size = new System.Drawing.Size(60, 17);
            this.toolStripSpltHelp.Text = "Help";
            this.toolStripSpltHelp.Click += new System.EventHandler(this.toolStripSpltHelp_Click);
            // 
            // toolStripSeparator7
            // 
            this.toolStripSeparator7.Name = "toolStripSeparator7";
            this.toolStripSeparator7.Size = new System.Drawing.Size(6, 21);
            this.toolStripSeparator7.Visible = false;
            // 
            // btnEncrypt
            // 
            this.btnEncrypt.Image = Properties.Resources.encrypt;
            this.btnEncrypt.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnEncrypt.Name = "btnEncrypt";
            this.btnEncrypt.Size = new System.Drawing.Size(54, 18);
            this.btnEncrypt.Text = "Utility";
            this.btnEncrypt.Visible = false;
            this.btnEncrypt.Click += new System.EventHandler(this.btnEncrypt_Click);
            // 
            // toolStripSeparator8
            // 
            this.toolStripSeparator8.Name = "toolStripSeparator8";
            this.toolStripSeparator8.Size = new System.Drawing.Size(6, 21);
            this.toolStripSeparator8.Visible = false;
            // 
            // toolStripSpltGenDebug
            // 
            this.toolStripSpltGenDebug.Image = Properties.Resources.Debug_icon;
            this.toolStripSpltGenDebug.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripSpltGenDebug.Name = "toolStripSpltGenDebug";
            this.toolStripSpltGenDebug.Size = new System.Drawing.Size(165, 18);
            this.toolStripSpltGenDebug.Text = "Generate Debug Information";
            this.toolStripSpltGenDebug.Visible = false;
            this.toolStripSpltGenDebug.Click += new System.EventHandler(this.toolStripSpltGenDebug_Click);
            // 
            // tmrAutoSave
            // 
            this.tmrAutoSave.Interval = 10000;
            this.tmrAutoSave.Tick += new System.EventHandler(this.tmrAutoSave_Tick);
            // 
            // splitContainerSES
            // 
            this.splitContainerSES.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainerSES.Location = new System.Drawing.Point(0, 21);
            this.splitContainerSES.Name = "splitContainerSES";
            this.splitContainerSES.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainerSES.Panel1
            // 
            this.splitContainerSES.Panel1.AutoScroll = true;
            this.splitContainerSES.Panel1.Controls.Add(this.tbMainForm);
            this.splitContainerSES.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No;
            // 
            // splitContainerSES.Panel2
            // 
            this.splitContainerSES.Panel2.AutoScroll = true;
            this.splitContainerSES.Panel2.Controls.Add(this.ucErrorIndicator);
            this.splitContainerSES.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.splitContainerSES.Panel2Collapsed = true;
            this.splitContainerSES.Panel2MinSize = 20;
            this.splitContainerSES.Size = new System.Drawing.Size(1020, 606);
            this.splitContainerSES.SplitterDistance = 25;
            this.splitContainerSES.TabIndex = 4;
            // 
            // tbMainForm
            // 
            this.tbMainForm.Controls.Add(this.tbPageGeninfo);
            this.tbMainForm.Controls.Add(this.tbPagePrjDet);
            this.tbMainForm.Controls.Add(this.tbPagePrjNotes);
            this.tbMainForm.Controls.Add(this.tbPagePrjScope);
            this.tbMainForm.Controls.Add(this.tbPagePrjExcep);
            this.tbMainForm.Controls.Add(this.tbPageFinance);
            this.tbMainForm.Controls.Add(this.tbPageOutput);
            this.tbMainForm.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbMainForm.Font = new System.Drawing.Font("Arial", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbMainForm.Location = new System.Drawing.Point(0, 0);
            this.tbMainForm.Name = "tbMainForm";
            this.tbMainForm.Padding = new System.Drawing.Point(32, 3);
            this.tbMainForm.SelectedIndex = 0;
            this.tbMainForm.Size = new System.Drawing.Size(1020, 606);
            this.tbMainForm.TabIndex = 1;
            this.tbMainForm.SelectedIndexChanged += new System.EventHandler(this.tbMainForm_SelectedIndexChanged);
            this.tbMainForm.Selected += new System.Windows.Forms.TabControlEventHandler(this.tbMainForm_Selected);
            // 
            // tbPageGeninfo
            // 
            this.tbPageGeninfo.AutoScroll = true;
            this.tbPageGeninfo.Controls.Add(this.ucGeneralInfo);
            this.tbPageGeninfo.Location = new System.Drawing.Point(4, 22);
            this.tbPageGeninfo.Name = "tbPageGeninfo";
            this.tbPageGeninfo.Padding = new System.Windows.Forms.Padding(3);
            this.tbPageGeninfo.Size = new System.Drawing.Size(1012, 580);
            this.tbPageGeninfo.TabIndex = 0;
            this.tbPageGeninfo.Text = "General Information";
            this.tbPageGeninfo.UseVisualStyleBackColor = true;
            // 
            // ucGeneralInfo
            // 
            this.ucGeneralInfo.AutoScroll = true;
            this.ucGeneralInfo.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.ucGeneralInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucGeneralInfo.Location = new System.Drawing.Point(3, 3);
            this.ucGeneralInfo.Name = "ucGeneralInfo";
            this.ucGeneralInfo.Size = new System.Drawing.Size(1006, 574);
            this.ucGeneralInfo.TabIndex = 0;
            this.ucGeneralInfo.Paint += new System.Windows.Forms.PaintEventHandler(this.ucGeneralInfo_Paint);
            // 
            // tbPagePrjDet
            // 
            this.tbPagePrjDet.AutoScroll = true;
            this.tbPagePrjDet.Controls.Add(this.ucProjectDetails);
            this.tbPagePrjDet.Location = new System.Drawing.Point(4, 22);
            this.tbPagePrjDet.Name = "tbPagePrjDet";
            this.tbPagePrjDet.Size = new System.Drawing.Size(1012, 580);
            this.tbPagePrjDet.TabIndex = 2;
            this.tbPagePrjDet.Text = "Project Details";
            this.tbPagePrjDet.UseVisualStyleBackColor = true;
            this.tbPagePrjDet.Paint += new System.Windows.Forms.PaintEventHandler(this.tbPagePrjDet_Paint);
            // 
            // ucProjectDetails
            // 
            this.ucProjectDetails.AutoScroll = true;
            this.ucProjectDetails.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.ucProjectDetails.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucProjectDetails.Location = new System.Drawing.Point(0, 0);
            this.ucProjectDetails.Name = "ucProjectDetails";
            this.ucProjectDetails.Size = new System.Drawing.Size(1012, 580);
            this.ucProjectDetails.TabIndex = 0;
            this.ucProjectDetails.Paint += new System.Windows.Forms.PaintEventHandler(this.ucProjectDetails_Paint);
            // 
            // tbPagePrjNotes
            // 
            this.tbPagePrjNotes.Controls.Add(this.ucProjectNotes);
            this.tbPagePrjNotes.Location = new System.Drawing.Point(4, 22);
            this.tbPagePrjNotes.Name = "tbPagePrjNotes";
            this.tbPagePrjNotes.Size = new System.Drawing.Size(1012, 580);
            this.tbPagePrjNotes.TabIndex = 3;
            this.tbPagePrjNotes.Text = "Project Notes";
            this.tbPagePrjNotes.UseVisualStyleBackColor = true;
            // 
            // ucProjectNotes
            // 
            this.ucProjectNotes.AutoScroll = true;
            this.ucProjectNotes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucProjectNotes.Location = new System.Drawing.Point(0, 0);
            this.ucProjectNotes.Name = "ucProjectNotes";
            this.ucProjectNotes.Size = new System.Drawing.Size(1012, 580);
            this.ucProjectNotes.TabIndex = 0;
            // 
            // tbPagePrjScope
            // 
            this.tbPagePrjScope.AutoScroll = true;
            this.tbPagePrjScope.Controls.Add(this.ucProjectScope);
            this.tbPagePrjScope.Location = new System.Drawing.Point(4, 22);
            this.tbPagePrjScope.Name = "tbPagePrjScope";
            this.tbPagePrjScope.Padding = new System.Windows.Forms.Padding(3);
            this.tbPagePrjScope.Size = new System.Drawing.Size(1012, 580);
            this.tbPagePrjScope.TabIndex = 1;
            this.tbPagePrjScope.Text = "Project Scope";
            this.tbPagePrjScope.UseVisualStyleBackColor = true;
            // 
            // ucProjectScope
            // 
            this.ucProjectScope.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.ucProjectScope.BackColor = System.Drawing.SystemColors.Control;
            this.ucProjectScope.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.ucProjectScope.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucProjectScope.Location = new System.Drawing.Point(3, 3);
            this.ucProjectScope.Name = "ucProjectScope";
            this.ucProjectScope.Padding = new System.Windows.Forms.Padding(0, 0, 5, 0);
            this.ucProjectScope.Size = new System.Drawing.Size(186, 68);
            this.ucProjectScope.TabIndex = 0;
            // 
            // tbPagePrjExcep
            // 
            this.tbPagePrjExcep.Controls.Add(this.ucProjectExceptions);
            this.tbPagePrjExcep.Location = new System.Drawing.Point(4, 22);
            this.tbPagePrjExcep.Name = "tbPagePrjExcep";
            this.tbPagePrjExcep.Size = new System.Drawing.Size(1012, 580);
            this.tbPagePrjExcep.TabIndex = 4;
            this.tbPagePrjExcep.Text = "Project Exceptions";
            this.tbPagePrjExcep.UseVisualStyleBackColor = true;
            // 
            // ucProjectExceptions
            // 
            this.ucProjectExceptions.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucProjectExceptions.Location = new System.Drawing.Point(0, 0);
            this.ucProjectExceptions.MinimumSize = new System.Drawing.Size(500, 285);
            this.ucProjectExceptions.Name = "ucProjectExceptions";
            this.ucProjectExceptions.Size = new System.Drawing.Size(1012, 580);
            this.ucProjectExceptions.TabIndex = 0;
            // 
            // tbPageFinance
            // 
            this.tbPageFinance.AutoScroll = true;
            this.tbPageFinance.Controls.Add(this.ucFinancial);
            this.tbPageFinance.Location = new System.Drawing.Point(4, 22);
            this.tbPageFinance.Name = "tbPageFinance";
            this.tbPageFinance.Size = new System.Drawing.Size(1012, 580);
            this.tbPageFinance.TabIndex = 5;
            this.tbPageFinance.Text = "Financials";
            this.tbPageFinance.UseVisualStyleBackColor = true;
            this.tbPageFinance.Paint += new System.Windows.Forms.PaintEventHandler(this.tbPageFinance_Paint);
            // 
            // ucFinancial
            // 
            this.ucFinancial.AutoScroll = true;
            this.ucFinancial.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucFinancial.Location = new System.Drawing.Point(0, 0);
            this.ucFinancial.Name = "ucFinancial";
            this.ucFinancial.Size = new System.Drawing.Size(1012, 580);
            this.ucFinancial.TabIndex = 0;
            // 
            // tbPageOutput
            // 
            this.tbPageOutput.AutoScroll = true;
            this.tbPageOutput.Controls.Add(this.ucOutputForms1);
            this.tbPageOutput.Location = new System.Drawing.Point(4, 22);
            this.tbPageOutput.Name = "tbPageOutput";
            this.tbPageOutput.Size = new System.Drawing.Size(1012, 580);
            this.tbPageOutput.TabIndex = 6;
            this.tbPageOutput.Text = "Output Forms";
            this.tbPageOutput.UseVisualStyleBackColor = true;
            this.tbPageOutput.Paint += new System.Windows.Forms.PaintEventHandler(this.ucOutputForms1_Paint);
            // 
            // ucOutputForms1
            // 
            this.ucOutputForms1.AutoScroll = true;
            this.ucOutputForms1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucOutputForms1.Location = new System.Drawing.Point(0, 0);
            this.ucOutputForms1.Name = "ucOutputForms1";
            this.ucOutputForms1.Size = new System.Drawing.Size(1012, 580);
            this.ucOutputForms1.TabIndex = 0;
            // 
            // ucErrorIndicator
            // 
            this.ucErrorIndicator.DataSource = null;
            this.ucErrorIndicator.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucErrorIndicator.Location = new System.Drawing.Point(0, 0);
            this.ucErrorIndicator.Name = "ucErrorIndicator";
            this.ucErrorIndicator.Size = new System.Drawing.Size(150, 46);
            this.ucErrorIndicator.TabIndex = 0;
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1020, 649);
            this.Controls.Add(this.splitContainerSES);
            this.Controls.Add(this.eSOWToolStrip);
            this.Controls.Add(this.statusStrpSOWPrj);
            this.Controls.Add(this.menuStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "MainForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds;
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Activated += new System.EventHandler(this.MainForm_Activated);
            this.Deactivate += new System.EventHandler(this.MainForm_Deactivate);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm_FormClosing);
            this.Load += new System.EventHandler(this.MainForm_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.MainForm_KeyDown);
            this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.MainForm_KeyPress);
            this.Resize += new System.EventHandler(this.MainForm_Resize);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.statusStrpSOWPrj.ResumeLayout(false);
            this.statusStrpSOWPrj.PerformLayout();
            this.eSOWToolStrip.ResumeLayout(false);
            this.eSOWToolStrip.PerformLayout();
            this.splitContainerSES.Panel1.ResumeLayout(false);
            this.splitContainerSES.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerSES)).EndInit();
            this.splitContainerSES.ResumeLayout(false);
            this.tbMainForm.ResumeLayout(false);
            this.tbPageGeninfo.ResumeLayout(false);
            this.tbPagePrjDet.ResumeLayout(false);
            this.tbPagePrjNotes.ResumeLayout(false);
            this.tbPagePrjScope.ResumeLayout(false);
            this.tbPagePrjExcep.ResumeLayout(false);
            this.tbPageFinance.ResumeLayout(false);
            this.tbPageOutput.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
