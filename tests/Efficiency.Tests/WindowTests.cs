/*
 * Tests that drive the efficiency plugin's wizard and workbench as real controls inside a shown
 * form. Each test docks its control in a form through Show, pumps pending messages, and then finds
 * child controls with All, so index-based lookups depend on the order in which children were
 * added. AnsweringMessageBoxes closes modal dialogs from a timer while the test body runs. The
 * tests cover three things: the wizard walk with validation, skipping a switched-off storage
 * technology page, and the workbench's tabs, key handling, chart copy and platform selection.
 */
using System.Linq;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;
using GaldaLor.Synergy.Wizard;
using Xunit;

namespace Efficiency.Tests
{
    /// <summary>The window's wizard and workbench, shown in a form (under Xvfb).</summary>
    public class WindowTests
    {
        /// <summary>
        /// Returns every descendant of root that is a T, depth-first in pre-order: each child comes
        /// before its own descendants. Root itself is never included. An index such as [1]
        /// therefore means the second T in that order.
        /// </summary>
        internal static T[] All<T>(Control root) where T : Control =>
            root.Controls.Cast<Control>().SelectMany(c => (c is T t ? new[] { t } : new T[0]).Concat(All<T>(c))).ToArray();

        /// <summary>
        /// The caller disposes the returned form with using, which also ends the hosted control's
        /// life with it.
        /// </summary>
        static Form Show(Control control)
        {
            var form = new Form { Width = 1100, Height = 760 };
            control.Dock = DockStyle.Fill;
            form.Controls.Add(control);
            form.Show();
            // Lets handle creation, layout and queued messages run before the test inspects the
            // controls.
            Application.DoEvents();
            return form;
        }

        /// <summary>Closes the message boxes shown while body runs and returns their captions.</summary>
        static System.Collections.Generic.List<string> AnsweringMessageBoxes(System.Action body)
        {
            var captions = new System.Collections.Generic.List<string>();
            // A WinForms timer ticks only while messages are pumped. A modal dialog opened inside
            // body runs its own message loop, so ticks still arrive while body is blocked in it.
            // Ticks come every 200 ms.
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // ToList takes a snapshot first, so closing a form does not change OpenForms while
                // it is being enumerated.
                foreach (var box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    captions.Add(box.Text);
                    box.Close();
                }
            };
            timer.Start();
            // The timer is disposed even if body throws, so no later tick can close another test's
            // dialogs.
            try { body(); }
            finally { timer.Dispose(); }
            return captions;
        }

        [Fact]
        public void The_wizard_walks_its_pages_refuses_a_bad_value_and_finishes_with_the_use_case()
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            var wizard = new UseCaseWizard(engine);
            bool finished = false;
            wizard.Finished += (s, e) => finished = true;
            using (Show(wizard))
            {
                Assert.IsType<SolutionOptionsPage>(wizard.ActivePage);
                wizard.Next();
                Assert.IsType<StartPage>(wizard.ActivePage);
                wizard.Next();
                var types = Assert.IsType<UseCaseTypeSelectionPage>(wizard.ActivePage);
                // Selecting a type moves the wizard on by itself; no Next is called before the
                // next page is checked.
                types.Select(engine.UseCaseFactories.Single(f => f.Name == "Database"));

                var useCasePage = Assert.IsType<GenericUseCasePropertyPage>(wizard.ActivePage);
                Assert.Equal("Database 1", wizard.CurrentUseCase.Name);
                // Choosing the Database type builds the full page list, 13 pages in all.
                Assert.Equal(13, wizard.Pages.Count);
                // This is the second TextBox in pre-order. The test treats it as the data size
                // field, as the final DataSize_TiB check of 3 confirms.
                var sizeBox = All<TextBox>(useCasePage)[1];
                // Setting Text validates at once. The out-of-range value shows exactly one dialog,
                // which is closed and whose caption is recorded.
                var boxes = AnsweringMessageBoxes(() => sizeBox.Text = "-5");
                Assert.Equal(new[] { "Value is out of Range" }, boxes);
                wizard.Next();
                // Next on a page with an invalid value leaves the wizard on the same page
                // instance.
                Assert.Same(useCasePage, wizard.ActivePage);
                Assert.Equal(WizardStatusPanel.PageValidationStatus.Invalid, useCasePage.ValidationStatus);
                sizeBox.Text = "3";
                wizard.Next();
                Assert.IsType<StorageTechSelectionPage>(wizard.ActivePage);
                // The loop is bounded at 10 steps, so a wizard that never reaches its finish page
                // fails the following assert instead of looping forever.
                for (int i = 0; i < 10 && !wizard.ActivePage.IsFinishPage; i++)
                    wizard.Next();
                Assert.IsType<FinishPage>(wizard.ActivePage);
                wizard.Finish();
            }
            Assert.True(finished);
            // The use case is added to the engine here, after Finish, so it can be read back as
            // the engine's single use case.
            engine.AddUseCase(wizard.CurrentUseCase);
            Assert.Equal(3m, ((GenericUseCase)engine.UseCases.Single()).DataSize_TiB);
        }

        [Fact]
        public void A_storage_technology_turned_off_leaves_its_page_out_of_the_walk()
        {
            var engine = EngineTests.EngineWith("Database");
            var wizard = new UseCaseWizard(engine);
            using (Show(wizard))
            {
                // With this engine, one Next reaches the type selection page, as the cast
                // requires.
                wizard.Next();
                ((UseCaseTypeSelectionPage)wizard.ActivePage).Select(engine.UseCaseFactories.Single(f => f.Name == "Virtualization"));
                wizard.Next();
                var boxes = All<CheckBox>(wizard.ActivePage);
                // Each check box carries the property page it switches in its Tag.
                var snapshots = boxes.First(b => ((StorageTechPropertyPage)b.Tag) is SnapShotPropertyPage);
                // Unchecking it drops the snapshot page from the walk and clears the snapshot
                // option on the use case, both of which are asserted below.
                snapshots.Checked = false;
                var visited = new System.Collections.Generic.List<WizardPage>();
                // Records the page reached after each Next, including the finish page. The walk is
                // bounded at 10 steps, as in the first test.
                for (int i = 0; i < 10 && !wizard.ActivePage.IsFinishPage; i++) { wizard.Next(); visited.Add(wizard.ActivePage); }
                Assert.DoesNotContain(visited, p => p is SnapShotPropertyPage);
                Assert.All(visited.OfType<StorageTechPropertyPage>(), p => Assert.True(p.OptionsEnabled));
                Assert.Contains(visited, p => p is ThinProvisioningPropertyPage);
                Assert.False(wizard.CurrentUseCase.WorkloadProvisioningOptions.GaldaLor_SnapshotsEnabled);
            }
        }

        [Fact]
        public void The_workbench_shows_its_four_tabs_pools_by_use_case_and_a_chart_for_each_series_factory()
        {
            var engine = EngineTests.EngineWith("Database", "Virtualization");
            var workbench = new WorkbenchControl();
            using (Show(workbench))
            {
                // The engine is assigned after the form is shown; DoEvents then lets the workbench
                // fill its tabs and trees.
                workbench.EfficiencyEngine = engine;
                Application.DoEvents();
                var tabs = All<TabControl>(workbench).Single();
                Assert.Equal(new[] { "Solution Options", "Use Cases", "Pools and Sites", "Graphs" }, tabs.TabPages.Cast<TabPage>().Select(t => t.Text));
                var trees = All<Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.MultiColumnTreeView>(workbench);
                // Use case names sit at the second level of the tree views, under their top-level
                // nodes.
                var useCaseNames = trees.SelectMany(t => t.Nodes.Cast<TreeNode>()).SelectMany(n => n.Nodes.Cast<TreeNode>()).Select(n => n.Text);
                Assert.Contains("Database 1", useCaseNames);
                var charts = All<SeriesFactoryChartControl>(workbench);
                // Exactly one chart is expected for each automatic series factory, and every chart
                // must already hold series.
                Assert.Equal(SeriesFactoryFinder.FindSortedAutomaticSeriesFactories().Count, charts.Length);
                Assert.All(charts, c => Assert.NotEmpty(All<Dundas.Charting.WinControl.Chart>(c).Single().Series));

                StartWizardEventArgs wizard = null;
                workbench.StartWizard += (s, e) => wizard = e;
                // Alt+W pressed in the use case list: the key message goes up to the workbench's key preview.
                var list = All<ListBox>(workbench).Single();
                // wParam carries the key code combined with the Alt modifier flag, as the key
                // processing reads it.
                var altW = Message.Create(list.Handle, 0x0104 /* WM_SYSKEYDOWN */, (System.IntPtr)(int)(Keys.W | Keys.Alt), System.IntPtr.Zero);
                // ProcessKeyMessage is not public, so it is called through reflection. The key
                // message then reaches the workbench's key preview.
                typeof(Control).GetMethod("ProcessKeyMessage", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(list, new object[] { altW });
                Assert.NotNull(wizard);
                // A null UseCase is expected here, meaning the wizard is asked for without an
                // existing use case.
                Assert.Null(wizard.UseCase);

                // A chart's menu copies it as tab-separated rows: name, title, labels, a row a series.
                charts.Single(c => c.SeriesFactory is FourYearStorageSystemCount).ContextMenuStrip.Items[0].PerformClick();
                // Splitting on both line-ending forms and dropping empty entries means lines[2] is
                // the labels row, with 6 tab-separated fields.
                var lines = Clipboard.GetText().Split(new[] { "\r\n", "\n" }, System.StringSplitOptions.RemoveEmptyEntries);
                Assert.StartsWith("Name:\t", lines[0]);
                Assert.Equal(6, lines[2].Split('\t').Length);
                Assert.Contains(lines.Skip(3), l => l.StartsWith("GaldaLor\t"));

                // Pools and sites: the platform chosen in the selector and applied is the one sized on.
                tabs.SelectedIndex = 2;
                var selector = All<PlatformSelectionControl>(workbench).Single();
                // The second ComboBox in pre-order within the selector is taken to be the model
                // list.
                var models = All<ComboBox>(selector)[1];
                var chosen = models.Items.Cast<GaldaLor.Synergy.Data.DM.PlatformModelRow>().Last();
                models.SelectedItem = chosen;
                // The selector's single button applies the choice and records one platform model
                // request on the engine.
                All<Button>(selector).Single().PerformClick();
                Assert.Same(chosen, engine.PlatformModelRequests.Single().RequestedModel);
                // Every storage system summarized for year 0 must report the chosen model's name.
                Assert.All(engine.GetResultsForYearForGaldaLor(0).SummarizeStorageSystemInformation(), s => Assert.Equal(chosen.Name, s.ModelName));
            }
        }
    }
}
