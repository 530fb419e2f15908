/*
 * Hosts a storage efficiency engine inside a WinForms control and moves the user among a welcome
 * panel, a use case wizard and a reusable workbench. On construction it either restores an engine
 * from bytes stored under the plugin's saved node, or builds a fresh engine. Those bytes are read
 * with a binary formatter whose binder admits only engine and listed framework types. Engine
 * recalculation events open a progress dialog and start a timer that later closes it. The host's
 * save and add-systems requests export the engine into a portfolio root node. That node becomes
 * either the plugin's saved XML state or a translation into the scenario model.
 */
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;
using GaldaLor.Synergy.Wizard;
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;
using System.Reflection;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Translation;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public partial class EfficiencyMainForm : UserControl
    {
        /// <summary>
        /// Set only while SaveToMyPortfolio runs; while true, recalculation start events are
        /// ignored, so a save shows no dialog or wait cursor.
        /// </summary>
        private bool isSaving;
        /// <summary>
        /// The panel filling the control; null only briefly during a switch. On a switch a
        /// workbench here is hidden, while any other panel is disposed.
        /// </summary>
        private UserControl currentPanel;
        /// <summary>
        /// Kept across panel switches so the workbench keeps its state through a wizard round trip;
        /// set to null to force a new one bound to the current engine.
        /// </summary>
        private WorkbenchControl workbench;
        /// <summary>
        /// Non-null exactly while a recalc dialog is open, which keeps ShowRecalcDialog from
        /// opening a second one.
        /// </summary>
        private RecalcDialog recalcDialog;
        private EfficiencyEngine engine;
        /// <summary>
        /// Snapshot taken when a wizard opens in edit mode, before the edited use case is removed;
        /// it is restored if that wizard is cancelled.
        /// </summary>
        private EfficiencyEngine clonedEfficiencyEngine;

        private EfficiencyPlugin MyPlugin { get; set; }

        private ScenarioModel PluginOwner { get; set; }

        /// <summary>
        /// Builds an engine without a plugin, so MyPlugin stays null and no panel is shown; members
        /// that reach the host through MyPlugin need the other constructor.
        /// </summary>
        public EfficiencyMainForm()
        {
            InitializeComponent();
            EfficiencyEngine = EfficiencyEngineFactory.BuildEngine();
        }

        public EfficiencyMainForm(EfficiencyPlugin plugin, MyPortfolioDataRootNode cloneFrom)
        {
            // Stored first because later steps and the handlers registered below reach the host
            // through MyPlugin.
            MyPlugin = plugin;

            InitializeComponent();

            // Each host request acts on whatever engine is current when it fires, not the one
            // present at registration.
            plugin.Context.AddSystems += (s, e) =>
            {
                AddSystemToModel();
            };

            plugin.Context.SaveState += (s, e) =>
            {
                SaveToMyPortfolio();
            };

            // we're done with initializing by ourselves
            plugin.Context.ReportPluginSavingState(false);

            // Restores only when the saved root belongs to this plugin and holds a non-empty
            // serialized data node; in every other case the engine stays null and the fallback
            // below applies.
            if (cloneFrom != null)
            {
                // there could be multiple nodes in the initial (deserialized) 
                // tree, but this isn't legacy opening anymore

                if (cloneFrom.NodeType == MyPlugin.Id)
                {
                    // get to the serialized data node
                    MyPortfolioNode serializedDataNode =
                        cloneFrom.UserSelections.FindChildNodeByType("nodeSerializedData", true);

                    if (serializedDataNode != null && serializedDataNode.ByteData != null && serializedDataNode.ByteData.Length > 0)
                    {
                        // Hooked only for the read, so type lookups by the binder can match
                        // assemblies already loaded in the domain; the finally removes it again,
                        // and any failure, including a binder rejection, still propagates out of
                        // the constructor.
                        AppDomain.CurrentDomain.AssemblyResolve += new ResolveEventHandler(CurrentDomain_AssemblyResolve);

                        MemoryStream memoryStream = new MemoryStream(serializedDataNode.ByteData);

                        try
                        {
                            System.Runtime.Serialization.IFormatter formatter = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
                            // The binder throws on any type outside the engine's assembly and the
                            // listed framework types, which ends the read before an object of that
                            // type is built.
                            formatter.Binder = new SerializedEngineBinder();
                            EfficiencyEngine = (EfficiencyEngine)formatter.Deserialize(memoryStream);
                        }
                        finally
                        {
                            memoryStream.Close();
                            AppDomain.CurrentDomain.AssemblyResolve -= new ResolveEventHandler(CurrentDomain_AssemblyResolve);
                        }

                        // A just-loaded engine counts as unchanged, so SaveToMyPortfolio writes
                        // nothing until the user edits it.
                        EfficiencyEngine.ModifiedByUser = false;

                        ShowWorkbenchPanel();
                    }
                }
            }
            // Reached when there was no saved state, when it belonged to another plugin, or when
            // its data node was empty.
            if (EfficiencyEngine == null)
            {
                EfficiencyEngine = EfficiencyEngineFactory.BuildEngine();
                ShowWelcomePanel();
            }
        }

        #region Engine

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public EfficiencyEngine EfficiencyEngine
        {
            get { return engine; }
            // Moves the three engine handlers from the old engine to the new one, so only the
            // current engine drives the dialog and timer, and a replaced engine no longer calls
            // into this form through them.
            private set
            {
                if (engine != null)
                {
                    engine.CalculateResultsStarting -= Engine_CalculateResultsStarting;
                    engine.CalculateResultsFinished -= Engine_CalculateResultsFinished;
                    engine.SiteHardwareDeterminationFailed -= Engine_SiteHardwareDeterminationFailed;
                }

                engine = value;

                if (engine != null)
                {
                    engine.CalculateResultsStarting += Engine_CalculateResultsStarting;
                    engine.CalculateResultsFinished += Engine_CalculateResultsFinished;
                    engine.SiteHardwareDeterminationFailed += Engine_SiteHardwareDeterminationFailed;
                }
            }
        }

        public void Engine_SiteHardwareDeterminationFailed(object sender, SiteHardwareDeterminationFailedEventArgs args)
        {
            MessageBox.Show("Site hardware determination failed. Sorry.");
        }

        /// <summary>
        /// Creates an empty root node stamped with the plugin's name, version and built-in image;
        /// both the save and the add-systems paths fill it through the exporter.
        /// </summary>
        public MyPortfolioDataRootNode MakeBlankMyPortfolioDataRootNode()
        {
            // set up the framework for our little collection of data
            MyPortfolioDataRootNode myPortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(MyPlugin);

            // our plugin has version, name, etc (this is scenario level info)
            myPortfolioDataRootNode.Specifications.updateSpecs(MyPlugin, MyPlugin.Name, MyPlugin.Version.ToString());

            // built-in image stuff
            myPortfolioDataRootNode.ImageIndex = Convert.ToInt32(SynergyImages.MyPortfolioImage.xpMyPlugins);
            // The same image is used for the selected and unselected states, so the icon does not
            // change on selection.
            myPortfolioDataRootNode.SelectedImageIndex = myPortfolioDataRootNode.ImageIndex;

            return myPortfolioDataRootNode;
        }
        #endregion

        #region Event Handling

        void WelcomePanel_StartWizard(object sender, StartWizardEventArgs e)
        {
            // A null use case makes the wizard create a new use case instead of editing one.
            ShowWizardPanel(null, e.EditWizardMode);
        }

        void WelcomePanel_StartWorkbench(object sender, EventArgs e)
        {
            ShowWorkbenchPanel();
        }

        void WizardPanel_Finished(object sender, EventArgs e)
        {
            // For an edit, ShowWizardPanel already removed the original, so this adds back the
            // changed version instead of a duplicate.
            UseCaseWizard wizard = currentPanel as UseCaseWizard;
            if (wizard.CurrentUseCase != null)
            {
                EfficiencyEngine.AddUseCase(wizard.CurrentUseCase);
            }

            // Show the results workbench
            ShowWorkbenchPanel();
        }

        private void Engine_CalculateResultsStarting(object sender, EventArgs e)
        {
            if (isSaving)
                return;

            // The long interval is a fallback: if no finish event arrives, the tick still closes
            // the dialog and resets the cursor after about five seconds.
            timer1.Interval = 5000;
            timer1.Start();
            Cursor = Cursors.WaitCursor;

            ShowRecalcDialog();

            // Pumps pending messages so the dialog and wait cursor get painted before this handler
            // returns to the engine.
            Application.DoEvents();
        }

        private void Engine_CalculateResultsFinished(object sender, EventArgs e)
        {
            // Switches the timer to a short interval so the dialog and wait cursor are cleared
            // soon after the calculation ends.
            timer1.Interval = 200;
            timer1.Start();
        }

        private void ShowRecalcDialog()
        {
            if (recalcDialog == null)
            {
                recalcDialog = new RecalcDialog();
                recalcDialog.StartPosition = FormStartPosition.CenterScreen;

                // Shown modeless and owned by the current panel, so work continues while it is
                // open.
                recalcDialog.Show(currentPanel);
            }
        }

        private void CloseRecalcDialog()
        {
            if (recalcDialog != null)
            {
                // Cleared right after closing, so a later tick finds null and skips the host
                // update below.
                recalcDialog.Close();
                recalcDialog = null;

                // activate the "send data to Synergy" button
                ResultsForYearForVendor resultsForYearForVendor = EfficiencyEngine.GetResultsForYearForGaldaLor(3);
                // The host's saving state is switched on only when the results returned for 3
                // exist and hold at least one use case; a null result counts as none.
                if (resultsForYearForVendor != null && resultsForYearForVendor.UseCases.Count > 0)
                {
                    MyPlugin.Context.ReportPluginSavingState(true);
                }
                else
                {
                    MyPlugin.Context.ReportPluginSavingState(false);
                }
            }
        }

        void WizardPanel_Cancelled(object sender, EventArgs e)
        {
            // Tag carries the use case the wizard was opened with; non-null means an existing use
            // case was being edited and had been removed from the engine.
            IUseCase useCase = currentPanel.Tag as IUseCase;
            if (useCase != null)
            {
                // Restores the snapshot that still holds the removed use case; the workbench is
                // disposed because it stays bound to the engine it was built with, so
                // ShowWorkbenchPanel builds a new one.
                EfficiencyEngine = clonedEfficiencyEngine;
                RemoveControl(workbench);
                workbench = null;
            }
            // For a new use case nothing was added to the engine, so returning to the workbench is
            // enough.
            ShowWorkbenchPanel();
        }

        void WorkbenchPanel_StartWizard(object sender, StartWizardEventArgs e)
        {
            ShowWizardPanel(e.UseCase, e.EditWizardMode);
        }

        void WorkbenchPanel_ExportToFile(object sender, EventArgs e)
        {
            ExportToFile();
        }

        void Workbench_SaveToMyPortfolio(object sender, EventArgs e)
        {
            SaveToMyPortfolio();
        }
        #endregion

        #region UI Panel Management

        /// <summary>
        /// Detaches and disposes the control, then takes focus back so focus does not stay on a
        /// disposed control; null does nothing.
        /// </summary>
        private void RemoveControl(Control control)
        {
            if (control != null)
            {
                this.Controls.Remove(control);
                control.Dispose();
                this.Focus();
            }
        }

        /// <summary>
        /// Hides instead of disposing, so the control and its state can be shown again.
        /// </summary>
        private void HideControl(Control control)
        {
            if (control != null)
            {
                control.Hide();
                this.Focus();
            }
        }

        private void ShowWelcomePanel()
        {
            this.SuspendLayout();

            // The workbench is only hidden so it keeps its state; any other panel, or null, goes
            // to RemoveControl, which ignores null.
            if ((currentPanel != null) && (currentPanel is WorkbenchControl))
            {
                HideControl(currentPanel);
            }
            else
            {
                RemoveControl(currentPanel);
            }

            currentPanel = null;

            WelcomePanel welcomePanel = new WelcomePanel();
            welcomePanel.BackColor = Color.FromArgb(0, 103, 197);
            welcomePanel.Dock = DockStyle.Fill;
            welcomePanel.StartWizard += new StartWizardEventHandler(WelcomePanel_StartWizard);
            welcomePanel.StartWorkbench += new StartWorkbenchEventHandler(WelcomePanel_StartWorkbench);
            this.Controls.Add(welcomePanel);
            currentPanel = welcomePanel;
            currentPanel.Focus();

            this.ResumeLayout();
            this.Invalidate();
        }

        private void ShowWizardPanel(IUseCase useCase, bool editWizardMode)
        {
            this.SuspendLayout();

            if ((currentPanel != null) && (currentPanel is WorkbenchControl))
            {
                HideControl(currentPanel);
            }
            else
            {
                RemoveControl(currentPanel);
            }

            currentPanel = null;

            // The clone is taken before the use case is removed below, so a cancel restores an
            // engine that still contains it.
            if (editWizardMode)
            {
                clonedEfficiencyEngine = ObjectHelper.Clone<EfficiencyEngine>(EfficiencyEngine);
            }

            // Remove the use case for re-adding at the end of the wizard
            if (useCase != null)
            {
                // Taken out now and re-added from the wizard's result on finish, so the engine
                // never holds both the old and the edited versions.
                EfficiencyEngine.RemoveUseCase(useCase, false);
            }

            UseCaseWizard usageWizard = new UseCaseWizard(EfficiencyEngine, useCase);
            usageWizard.Tag = useCase;
            usageWizard.BackColor = Color.FromArgb(0, 103, 197);
            usageWizard.ForeColor = Color.White;
            usageWizard.Dock = DockStyle.Fill;
            usageWizard.Finished += new WizardFinishedEventHandler(WizardPanel_Finished);
            usageWizard.Cancelled += new WizardCancelledEventHandler(WizardPanel_Cancelled);
            this.Controls.Add(usageWizard);
            currentPanel = usageWizard;
            currentPanel.Focus();

            this.ResumeLayout();
        }

        private void ShowWorkbenchPanel()
        {
            this.SuspendLayout();

            if ((currentPanel != null) && (currentPanel is WorkbenchControl))
            {
                HideControl(currentPanel);
            }
            else if (currentPanel != null)
            {
                RemoveControl(currentPanel);
            }

            currentPanel = null;

            // Built once and then reused; it is bound to the engine current at creation, which is
            // why a cancel that swaps the engine also drops it.
            if (workbench == null)
            {
                WorkbenchControl workbenchControl = new WorkbenchControl();
                workbenchControl.EfficiencyEngine = EfficiencyEngine;
                workbenchControl.Dock = DockStyle.Fill;
                workbenchControl.StartWizard += new StartWizardEventHandler(WorkbenchPanel_StartWizard);
                workbenchControl.ExportToFile += new ExportToFileEventHandler(WorkbenchPanel_ExportToFile);
                workbenchControl.SaveToMyPortfolio +=new SaveToMyPortfolioEventHandler(Workbench_SaveToMyPortfolio);
                this.Controls.Add(workbenchControl);
                workbench = workbenchControl;
            }
            currentPanel = workbench;
            workbench.Show();
            currentPanel.Focus();

            // Searches the whole control tree under the workbench for the tab to focus.
            SetFocusOnWorkbenchTab(currentPanel.Controls);

            this.ResumeLayout();
        }

        /// <summary>
        /// Depth-first walk that focuses and selects every control named tabWorkbench and keeps
        /// going after a match, so with several matches the last one visited keeps focus.
        /// </summary>
        private void SetFocusOnWorkbenchTab(Control.ControlCollection controls)
        {
            foreach (Control control in controls)
            {
                if (control.Name.Equals("tabWorkbench"))
                {
                    control.Focus();
                    control.Select();
                }

                if (control.HasChildren)
                {
                    SetFocusOnWorkbenchTab(control.Controls);
                }
            }
        }

        #endregion

        #region MyPortfolio

        /// <summary>
        /// Writes the engine into the host's saved state only when the user changed it; otherwise
        /// the earlier state stays. isSaving is cleared in the finally, so an export exception
        /// still propagates but later recalculations are not left suppressed.
        /// </summary>
        private void SaveToMyPortfolio()
        {
            try
            {
                if (EfficiencyEngine.ModifiedByUser)
                {
                    isSaving = true;

                    MyPortfolioExporter exporter = new MyPortfolioExporter(EfficiencyEngine);

                    MyPortfolioDataRootNode root = MakeBlankMyPortfolioDataRootNode();

                    exporter.PopulateRootNode(root);

                    // serialize our results to the project
                    MyPlugin.Context.SerializedPluginState = root.toXML("");
                }
            }
            finally
            {
                isSaving = false;
            }
        }

        /// <summary>
        /// Runs the same export as a save, then translates the exported model into the plugin's
        /// current scenario model and stores the result on the plugin, whether or not the engine
        /// was modified.
        /// </summary>
        private void AddSystemToModel()
        {
            MyPortfolioExporter exporter = new MyPortfolioExporter(EfficiencyEngine);

            MyPortfolioDataRootNode root = MakeBlankMyPortfolioDataRootNode();

            exporter.PopulateRootNode(root);
            MyPlugin.ScenarioModel = ((GaldaLor.Synergy.Model.Portability.PortableModel)root.Model).TranslateToScenarioModel(MyPlugin.ScenarioModel);
        }

        #endregion

        #region Export
        private void ExportToFile()
        {
            SaveFileDialog sfdOutput = new SaveFileDialog();
            sfdOutput.Title = "Export to File...";
            sfdOutput.Filter = "Word document (*.doc)|*.doc|Word PDF (*.pdf)|*.pdf|Powerpoint presentation (*.ppt)|*.ppt|Powerpoint PDF (*.pdf)|*.pdf";
            DialogResult result = sfdOutput.ShowDialog(this);

            // Deferred so the slide exporter and its substitutions, which read the current date,
            // are built only when a PowerPoint format is chosen.
            Func<SlideExporter> CreateSlideExporter =
                () => new EngineSlideExporter(EfficiencyEngine, "StorEffTemplate.ppt", DefineSubstitutionsForExport());

            // Cancelling the dialog exports nothing.
            if (result == DialogResult.OK)
            {
                // FilterIndex is 1-based and follows the filter string's order; the two PDF
                // entries share an extension, so only the index tells Word PDF (2) from PowerPoint
                // PDF (4).
                switch (sfdOutput.FilterIndex)
                {
                    // Word .doc
                    case 1:
                        {
                            EngineWordExporter exporter = new EngineWordExporter(EfficiencyEngine, "StorEffTemplate.doc");
                            exporter.ExportToWord(sfdOutput.FileName);
                        }
                        break;
                    // Word .pdf
                    case 2:
                        {
                            EngineWordExporter exporter = new EngineWordExporter(EfficiencyEngine, "StorEffTemplate.doc");
                            exporter.ExportToPDF(sfdOutput.FileName);
                        }
                        break;
                    // Powerpoint .ppt
                    case 3:
                        {
                            CreateSlideExporter().ExportToPowerPoint(sfdOutput.FileName);
                        }
                        break;
                    // Powerpoint .pdf
                    case 4:
                        {
                            CreateSlideExporter().ExportToPDF(sfdOutput.FileName);
                        }
                        break;
                }
            }
        }

        private SlideSubstitutions DefineSubstitutionsForExport()
        {
            SlideSubstitutions slideSubstitutions = new SlideSubstitutions();
            slideSubstitutions.Add("<_CopyrightYear>", DateTime.Now.Year.ToString());
            slideSubstitutions.Add("<_PluginName>", this.MyPlugin.Name);
            slideSubstitutions.Add("<_PluginVersion>", this.MyPlugin.Version.ToString());
            slideSubstitutions.Add("<_DateGenerated>", DateTime.Now.ToLongDateString());

            return slideSubstitutions;
        }

        #endregion

        #region Timer UI Support

        // Even though timer control (used to show the recalc dialog) has short interval,
        // it can be fired more than once, simultaneously causing multiple instances of the
        // the RecalcDialog to be created when applications runs on slow machines.
        //
        private void Timer1_Tick(object sender, EventArgs e)
        {
            // Stopped first so one tick does the close; if a finish event restarts the timer
            // afterwards, the next tick finds no dialog and only resets the cursor.
            timer1.Stop();

            CloseRecalcDialog();
            Cursor = Cursors.Default;
        }

        /// <summary>
        /// Compares only the text before the first comma, so for a request such as "Name,
        /// Culture=neutral" any loaded assembly whose full name starts with "Name," matches. It
        /// returns the first match in load order, or null, which leaves the load failing.
        /// </summary>
        private Assembly CurrentDomain_AssemblyResolve(object sender, ResolveEventArgs args)
        {
            /*
             *  if serialized data is put on MyPortfolio node by third-party application,
             *  as in our case by Validator, assemblies will not be automaically found,
             *  so they must be resolved manually (which here basically just goes through
             *  the list of loaded assemblies and returns the matching one).
             */

            Assembly assemblyEntry = null;

            // get the assembly name (not the file name!)
            string fullAssemblyName = args.Name.Split(',')[0];

            // search the list of assemblies that have been loaded
            Assembly[] assemblies = AppDomain.CurrentDomain.GetAssemblies();
            foreach (Assembly assembly in assemblies)
            {
                // get its name
                string assemblyName = assembly.FullName.Split(',')[0];

                // if it's the one we need, return it
                if (fullAssemblyName == assemblyName)
                {
                    assemblyEntry = assembly;
                    break;
                }
            }

            return assemblyEntry;
        }

        /// <summary>
        /// Binds only the types that a serialized engine holds: those of the engine's assembly and
        /// the framework's collections, comparers and delegate holders that its fields use. Any
        /// other type in the data node stops the read before an object of it is built.
        /// </summary>
        private sealed class SerializedEngineBinder : System.Runtime.Serialization.SerializationBinder
        {
            /// <summary>
            /// Generic entries are open definitions compared against a type's generic definition;
            /// the comparer and holder entries are looked up by name in the core library rather
            /// than by typeof.
            /// </summary>
            private static readonly Type[] frameworkTypes =
            {
                typeof(System.Collections.Generic.List<>), typeof(System.Collections.Generic.Dictionary<,>),
                typeof(System.Collections.Generic.KeyValuePair<,>),
                typeof(object).Assembly.GetType("System.Collections.Generic.GenericEqualityComparer`1"),
                typeof(object).Assembly.GetType("System.Collections.Generic.EnumEqualityComparer`1"),
                typeof(object).Assembly.GetType("System.Collections.Generic.ObjectEqualityComparer`1"),
                typeof(object).Assembly.GetType("System.DelegateSerializationHolder"),
                typeof(object).Assembly.GetType("System.DelegateSerializationHolder+DelegateEntry"),
                typeof(object).Assembly.GetType("System.Reflection.MemberInfoSerializationHolder")
            };

            public override Type BindToType(string assemblyName, string typeName)
            {
                // With AssemblyResolve hooked during the read, the lookup can reach assemblies
                // already loaded under the same simple name; an unresolvable name gives null and
                // is rejected like a disallowed type.
                Type type = Type.GetType(typeName + ", " + assemblyName);
                if (type == null || !IsAllowed(type))
                    throw new System.Runtime.Serialization.SerializationException("The serialized data holds a type that is not part of an engine: " + typeName);
                return type;
            }

            private static bool IsAllowed(Type type)
            {
                // Types from the engine's assembly, primitives and string pass directly. Anything
                // else must be a listed type or a constructed form of a listed generic whose
                // arguments all pass the same test: List<string> passes, while Dictionary<string,
                // Uri> fails on Uri.
                if (type.Assembly == typeof(EfficiencyEngine).Assembly || type.IsPrimitive || type == typeof(string))
                    return true;
                return Array.IndexOf(frameworkTypes, type.IsGenericType ? type.GetGenericTypeDefinition() : type) >= 0
                    && Array.TrueForAll(type.GetGenericArguments(), IsAllowed);
            }
        }
        #endregion
    }
}
