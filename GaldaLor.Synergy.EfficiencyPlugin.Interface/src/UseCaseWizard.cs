/*
 * Builds a wizard that either edits one existing use case or walks the user through creating a new
 * one, and keeps its page list in step with the chosen use case. For a new use case some pages are
 * added once: solution options (only when the engine holds no use cases), start and type
 * selection. When the user leaves the type selection page by Next with a different type, all use
 * case pages are torn down and rebuilt. Each rebuild adds, in order, a use case property page, a
 * storage tech selection page, seven storage tech property pages and a finish page. CurrentUseCase
 * and the page fields are the shared state that the build, teardown and closing handlers all read
 * and replace.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Printing;
using System.Globalization;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Wizard;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public partial class UseCaseWizard : Wizard.Wizard
    {
        /// <summary>
        /// Opens the wizard in create mode: a null use case makes InitializePages add the selection
        /// pages instead of the edit pages.
        /// </summary>
        public UseCaseWizard(EfficiencyEngine engine)
            : this(engine, useCase: null)
        {
        }

        public UseCaseWizard(
            EfficiencyEngine engine,
            IUseCase useCase)
        {
            // The engine and use case must be set before InitializePages runs, since page
            // construction reads both.
            EfficiencyEngine = engine;
            CurrentUseCase = useCase;
            InitializeComponent();
            InitializePages(useCase);
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public IUseCase CurrentUseCase
        {
            get;
            protected set;
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public EfficiencyEngine EfficiencyEngine
        {
            get;
            set;
        }

        /// <summary>
        /// Tries "&lt;name&gt; 1", "&lt;name&gt; 2" and so on until no use case in the collection
        /// has that exact name, compared case-sensitively. For example, with "Mail 1" and "Mail 3"
        /// taken and a use case named "Mail", it returns "Mail 2", so gaps are filled rather than
        /// skipped. A null collection yields "&lt;name&gt; 1".
        /// </summary>
        public static string GenerateDefaultUseCaseInstanceName(IUseCase useCase, IEnumerable<IUseCase> useCases)
        {
            var n = 1;
            var defaultName = String.Empty;
            while (true)
            {
                defaultName = String.Format("{0} {1}", useCase.Name, n);
                var nameCollision = false;
                if (useCases != null)
                {
                    foreach (var c in useCases)
                    {
                        if (c.Name == defaultName)
                        {
                            nameCollision = true;
                            break;
                        }
                    }
                }
                if (nameCollision == false)
                {
                    break;
                }
                n++;
            }
            return defaultName;
        }

        /// <summary>
        /// Builds the pages that exist for the wizard's whole life. In edit mode these are only the
        /// use case pages, and they are never rebuilt, because the type selection page that
        /// triggers a rebuild is not added.
        /// </summary>
        private void InitializePages(IUseCase useCase)
        {
            var isEditingExistingUseCase = (useCase != null);

            // One-time page setup
            if (isEditingExistingUseCase == true)
            {
                // If the user is editing an existing use case,
                // don't show them the solution options or use case selection pages.
                // Go straight to a use cases-edit-specific property page
                InitializeUseCasePages(CurrentUseCase, isEditingExistingUseCase: true);
                ActivatePage(useCasePage);
            }
            else
            {
                // If the user is creating a new solution and is not editing an existing one,
                // Show solution options page only when no solution is loaded
                if (EfficiencyEngine.UseCases.Count == 0)
                {
                    solutionOptionsPage = new SolutionOptionsPage(EfficiencyEngine);
                    solutionOptionsPage.StatusText = Resources.solutionOptionsPage_StatusText;
                    AddPage(solutionOptionsPage);
                }

                // User select use cases page is added after solution option page.
                startPage = new StartPage();
                startPage.StatusText = Resources.StartPage_StatusText;
                AddPage(startPage);

                // User select use cases page is added after Start Page
                useCaseSelectionPage = new UseCaseTypeSelectionPage(EfficiencyEngine.UseCaseFactories);
                useCaseSelectionPage.StatusText = Resources.UseCaseSelect_StatusText;
                // Subscribing here lets a type choice move the wizard on at once; the rebuild for
                // that type happens later, in HandlePageClosing.
                useCaseSelectionPage.UseCaseTypeSelected += new UseCaseTypeSelectionEventHandler(UseCaseSelectionPage_UseCaseTypeSelected);
                AddPage(useCaseSelectionPage);

                ActivatePage(solutionOptionsPage);
            }
        }

        /// <summary>
        /// Every page goes through here or the overload below, so it is wired to the shared closing
        /// and showing handlers.
        /// </summary>
        private void AddPage(WizardPage page)
        {
            AddPage(page, false);
        }

        private void AddPage(WizardPage page, bool isFinishPage)
        {
            // Only the finish page added at the end of InitializeUseCasePages is given true here.
            page.IsFinishPage = isFinishPage;
            // The same four handlers are attached to every page, so HandlePageClosing sees every
            // page close and must filter on page type.
            page.ClosingFromBack += WizardPage_ClosingFromBack;
            page.ClosingFromNext += WizardPage_ClosingFromNext;
            page.ShowFromBack += WizardPage_ShowFromBack;
            page.ShowFromNext += WizardPage_ShowFromNext;
            base.AddPage(page);
        }

        /// <summary>
        /// Detaches exactly the handlers AddPage attached before removing the page, so a page
        /// dropped during a rebuild no longer calls into this wizard.
        /// </summary>
        private void RemovePage(WizardPage page)
        {
            page.ClosingFromBack -= WizardPage_ClosingFromBack;
            page.ClosingFromNext -= WizardPage_ClosingFromNext;
            page.ShowFromBack -= WizardPage_ShowFromBack;
            page.ShowFromNext -= WizardPage_ShowFromNext;
            base.RemovePage(page);
        }

        /// <summary>
        /// Resets the wizard UI to the default workload selected.
        /// </summary>
        private void ResetForNewUseCase(IUseCase useCase)
        {
            // Layout is held off while up to ten pages are removed and re-added, so the window and
            // status panel lay out once rather than once per page.
            SuspendLayout();
            wizardStatus.SuspendLayout();
            RemovePagesForCurrentUseCase();
            InitializeUseCasePages(useCase, isEditingExistingUseCase: false);
            ResumeLayout();
            wizardStatus.ResumeLayout();
        }

        /// <summary>
        /// Drops every page InitializeUseCasePages added. The Contains checks let this run on the
        /// first type selection, when none of these pages exist yet.
        /// </summary>
        private void RemovePagesForCurrentUseCase()
        {
            // Remove the use case property page
            if (Pages.Contains(useCasePage))
            {
                RemovePage(useCasePage);
            }
            useCasePage = null;

            // Remove the storage tech selection page
            if (Pages.Contains(storageTechSelectionPage))
            {
                RemovePage(storageTechSelectionPage);
            }
            // Remove the storage tech use case pages
            foreach (var page in storageTechPropertyPageList)
            {
                if (Pages.Contains(page))
                {
                    RemovePage(page);
                }
            }
            // Clearing is needed because InitializeUseCasePages appends to this list; without it
            // the selection page would also be given the previous use case's pages.
            storageTechPropertyPageList.Clear();

            // Remove the finish page
            if (Pages.Contains(finishPage))
            {
                RemovePage(finishPage);
            }
        }

        /// <summary>
        /// Builds all pages for one use case and stores them in the page fields that
        /// RemovePagesForCurrentUseCase later reads.
        /// </summary>
        private void InitializeUseCasePages(IUseCase useCase, bool isEditingExistingUseCase)
        {
            // Initialize the use case property page
            var propertyPage = UseCasePageMapper.CreateUseCasePropertyPageForUseCase(useCase);
            propertyPage.EfficiencyEngine = EfficiencyEngine;

            // Title-cases the type's name for display, so that "file share" becomes "File Share".
            var displayName = CultureInfo.CurrentCulture.TextInfo.ToTitleCase(useCase.Name);
            if (!isEditingExistingUseCase)
            {
                // The name must be title-cased before numbering, because
                // GenerateDefaultUseCaseInstanceName reads useCase.Name. "file share" thus becomes
                // "File Share 1" if no use case holds that name yet. Editing keeps the stored name
                // unchanged.
                useCase.Name = displayName;
                useCase.Name = GenerateDefaultUseCaseInstanceName(useCase, EfficiencyEngine.UseCases);
            }

            var statusFieldStatusText=Resources.UseCasePage_StatusText;
            // Status text and title are formatted with the un-numbered display name, not the
            // instance name.
            propertyPage.StatusText = string.Format(statusFieldStatusText, displayName);

            statusFieldStatusText=Resources.UseCasePage_Title;
            propertyPage.Title = string.Format(statusFieldStatusText, displayName);
            useCasePage = propertyPage;
            AddPage(propertyPage);

            // Initialize the use case-specific pages
            foreach (var p in YieldStorageTechPropertyPages(useCase))
            {
                storageTechPropertyPageList.Add(p);
            }
            storageTechSelectionPage = new StorageTechSelectionPage(storageTechPropertyPageList);
            storageTechSelectionPage.StatusText = Resources.TechSelectionPage_StatusText;
            AddPage(storageTechSelectionPage);

            // Add storage tech-specific pages
            AddStorageTechPropertyPages(storageTechPropertyPageList);

            // Initialize the finish page
            finishPage = new FinishPage();
            // The finish page is created anew on each rebuild and added last, with the finish flag
            // set.
            finishPage.StatusText = Resources.FinishPage_StatusText;
            AddPage(finishPage, true);
        }

        /// <summary>
        /// Creates a property page for a given use case.  Since the page types
        /// will vary per storage type, and the constructor will vary depending on the
        /// page type, we'll do the instantiation through the passed System.Type.
        /// </summary>
        /// <param name="type">System.Type of the StorageTechPropertyPage to instantiate.</param>
        /// <returns>Instance of a StorageTechPropertyPage</returns>
        private StorageTechPropertyPage CreateStorageTechPropertyPage(
            Type type, string name, IUseCase useCase)
        {
            // Looks for a constructor of the given type that takes the single use case argument.
            // Activator.CreateInstance throws if none matches, and the cast throws if the type is
            // not a StorageTechPropertyPage.
            var propertyPage = (StorageTechPropertyPage)Activator.CreateInstance(
                type, new[] {useCase});

            // Page stuff
            propertyPage.Title = name;
            propertyPage.Text = name;
            var statusFieldStatusText = Resources.TechPage_StatusText;
            propertyPage.StatusText = string.Format(statusFieldStatusText, name);

            // A page whose options are disabled is still added to the wizard but is marked as not
            // visible in it.
            propertyPage.VisibleInWizard = propertyPage.OptionsEnabled;

            return propertyPage;
        }

        /// <summary>
        /// Adds pages to the wizard and does some housekeeping.
        /// </summary>
        /// <param name="pages">Pages to add.</param>
        private void AddStorageTechPropertyPages(IEnumerable<StorageTechPropertyPage> pages)
        {
            // Pages are added in the order the sequence yields them.
            SuspendLayout();
            wizardStatus.SuspendLayout();
            foreach (var page in pages)
            {
                AddPage(page);
            }
            ResumeLayout();
            wizardStatus.ResumeLayout();
        }

        private void UseCaseSelectionPage_UseCaseTypeSelected(object sender, UseCaseTypeSelectionEventArgs args)
        {
            // Advance the wizard when a usecase is selected.
            Next();
        }

        /// <summary>
        /// Generic handler for page closing.
        /// </summary>
        /// <param name="args">Wizard page args.</param>
        /// <param name="closingNext">True if closing from Next.</param>
        private void HandlePageClosing(PageEventArgs args, Boolean closingNext)
        {
            // Only a Next from the type selection page triggers any work; closing any other page,
            // or going Back, changes nothing here.
            var page = args.Page;


            // Reset the wizard and start over for the New Use case
            // if the user is navigating to a different use case

            if (closingNext == true && (page) is UseCaseTypeSelectionPage)
            {
                // Leaving the selection page by Next is always marked valid here.
                page.ValidationStatus = WizardStatusPanel.PageValidationStatus.Valid;
                var useCaseSelectionPage = (page) as UseCaseTypeSelectionPage;

                // Reselecting the type already in use keeps the existing pages and any values
                // entered on them; only a different type causes a rebuild.
                if (useCaseSelectionPage.SelectedUseCase != CurrentUseCase)
                {
                    CurrentUseCase = useCaseSelectionPage.SelectedUseCase;
                    // Compression is offered only when the engine's configured version compares at
                    // or above the threshold given here. The flag is set before the rebuild, so
                    // the new pages are created from a use case that already carries it.
                    var enableCompresion = OntapVersion.FromVersionString(EfficiencyEngine.Options.DataONTAPVersion) >= OntapVersion.FromVersionString("8.0.1");
                    CurrentUseCase.WorkloadProvisioningOptions.CompressionOptionAvailable = enableCompresion;
                    ResetForNewUseCase(CurrentUseCase);
                }
            }
        }

        private void WizardPage_ClosingFromNext(object sender, PageEventArgs args)
        {
            HandlePageClosing(args, true);
        }

        private void WizardPage_ClosingFromBack(object sender, PageEventArgs args)
        {
            HandlePageClosing(args, false);
        }

        private void WizardPage_ShowFromNext(object sender, PageEventArgs e)
        {
        }

        private void WizardPage_ShowFromBack(object sender, PageEventArgs e)
        {
        }

        /// <summary>
        /// Clearing CurrentUseCase on cancel lets the caller recognise a cancelled wizard by a null
        /// use case.
        /// </summary>
        private void UseCaseWizard_Cancelled(object sender, EventArgs e)
        {
            CurrentUseCase = null;
        }

        private void UseCaseWizard_Finished(object sender, EventArgs e)
        {
            // The dialog result is set from the main form, so the main form can manipulate the use case
        }

        protected override void Dispose(
            Boolean disposing)
        {
            // Designer components are released only on explicit disposal, not when called with
            // disposing false.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Use Case Pages

        /// <summary>
        /// Yields StorageTechPropertyPage objects where each one is a page
        /// that can model the specified storage techology type.
        /// </summary>
        private IEnumerable<StorageTechPropertyPage> YieldStorageTechPropertyPages(IUseCase useCase)
        {
            // Pages are created lazily, one per step of the enumeration, in a fixed order:
            // snapshot, mirroring, vaulting, clones, disk choice, deduplication, thin
            // provisioning. That order is the order in which they are added to the wizard.
            var snapShotPage = CreateStorageTechPropertyPage(
                typeof (SnapShotPropertyPage), Resources.SnapShot_Name, useCase);
            yield return snapShotPage;

            var snapMirrorPage = CreateStorageTechPropertyPage(
                typeof (SnapMirrorPropertyPage), Resources.SnapMirror_Name, useCase);
            yield return snapMirrorPage;

            var snapVaultPage = CreateStorageTechPropertyPage(
                typeof(SnapVaultPropertyPage), Resources.SnapVault_Name, useCase);
            yield return snapVaultPage;

            var snapClonePage = CreateStorageTechPropertyPage(
                typeof(ClonesPropertyPage), Resources.Clone_Name, useCase);
            yield return snapClonePage;

            var setSataPage = CreateStorageTechPropertyPage(
                typeof(DiskChoicePropertyPage), Resources.SATA_Name, useCase);
            yield return setSataPage;

            var setDeDuplicationPage = CreateStorageTechPropertyPage(
                typeof(DeDuplicationPropertyPage), Resources.DeDup_Name, useCase);
            yield return setDeDuplicationPage;

            var thinProvisionPage = CreateStorageTechPropertyPage(
                typeof(ThinProvisioningPropertyPage), Resources.ThinProv_Name, useCase);
            yield return thinProvisionPage;
        }

        #endregion Use Case Pages
    }
}
