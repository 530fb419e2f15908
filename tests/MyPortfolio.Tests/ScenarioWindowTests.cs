/*
 * Builds one scenario holding a single FAS3140HA system with two external DS4243 shelves, then
 * checks three things against it: the summary view models' counts and power totals, the Word
 * export of the environmental summary, and how PluginContext passes add-system, save and closing
 * requests to the handlers a plug-in subscribes. Each test builds its own model through
 * ScenarioWithOneSystem, so the only state the tests share is the static data manager.
 */
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.Plugin.Interfaces;
using Ionic.Zip;
using Xunit;

namespace MyPortfolio.Tests
{
    /// <summary>The scenario window's summaries, export and plug-in control, on a scenario with one HA pair and two shelves.</summary>
    public class ScenarioWindowTests
    {
        /// <summary>
        /// Shared by every test. The shelf and drive lookups below use Single, so they throw unless
        /// the catalogue holds exactly one DS4243 shelf and one X291A drive.
        /// </summary>
        static readonly DM dm = LazyDataManagerLoader.DataManager;

        /// <summary>
        /// Returns a new model on every call, so one test's changes never reach another. The system
        /// is built with version 8.1, two DS4243 shelves and X291A drives.
        /// </summary>
        static ScenarioModel ScenarioWithOneSystem()
        {
            var model = new ScenarioModel(new SimpleStorageForModels());
            new StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1")
                .WithExternalShelves(dm.Shelf.Single(s => s.ShelfName == "DS4243"), 2)
                .Containing(dm.Drive.Single(d => d.PartNumber == "X291A"));
            return model;
        }

        [Fact]
        public void The_summaries_count_the_hardware_and_total_its_power_for_the_chosen_voltage_and_units()
        {
            var summary = new SummaryViewModel(ScenarioWithOneSystem());

            // The HA system counts as two controllers. The 48 disks are two shelves of 24 bays
            // each.
            Assert.Equal(2, summary.ScenarioSummaryViewModel.ControllerCounts);
            Assert.Equal(2, summary.ScenarioSummaryViewModel.DS4243Counts);
            Assert.Equal(48, summary.ScenarioSummaryViewModel.TotalDisks);

            var environmental = summary.EnvironmentalSummaryViewModel;
            // Each component text starts with the model name, and splitting at the first space
            // keeps only that name. The system is one row of quantity 1 even though it has two
            // controllers, so the total quantity is 1 + 2 = 3.
            Assert.Equal(new[] { "FAS3140HA", "DS4243" }, environmental.Environmentals.Select(e => e.Component.Split(' ')[0]));
            Assert.Equal(new[] { 1, 2 }, environmental.Environmentals.Select(e => e.Quantity));
            Assert.Equal(3m, environmental.TotalQuantity);
            Assert.Equal(6m, environmental.TotalAmps);
            Assert.Equal(1140m, environmental.TotalWatts);
            Assert.Equal(1200m, environmental.TotalVA);
            Assert.Equal(11m, environmental.TotalRackUnits);
            Assert.Equal(10m, environmental.TotalOutlets);

            // Setting the line voltage to 110 doubles the total amps from 6 to 12. The rack units
            // stay at 11 because they do not depend on voltage.
            environmental.LineVoltage = 110;
            Assert.Equal(12m, environmental.TotalAmps);
            Assert.Equal(11m, environmental.TotalRackUnits);

            // The weight is read in pounds before the switch. Metric then multiplies by the exact
            // pound-to-kilogram factor 0.45359237, and the result is compared to two decimals.
            var pounds = environmental.TotalWeight;
            environmental.ResultUnit = "Metric";
            Assert.Equal("Weight(Kg)", environmental.WeightHeader);
            Assert.Equal(Math.Round(pounds * 0.45359237m, 2), environmental.TotalWeight, 2);
        }

        [Fact]
        public void The_environmental_summary_exports_to_a_word_document_from_its_template()
        {
            var environmental = new EnvironmentalSummaryViewModel(ScenarioWithOneSystem());
            // A GUID in the file name keeps runs from colliding, and the finally block deletes the
            // file even when an assertion fails.
            var file = Path.Combine(Path.GetTempPath(), "environmentals-" + Guid.NewGuid() + ".doc");
            try
            {
                Assert.True(new ExportDocumentEngine(environmental, "EnvironmentalsTemplate_en_Letter.doc").ExportToWord(file));

                string text;
                // The .doc output is an Office Open XML package, so it opens as a zip archive
                // whose main part is word/document.xml.
                using (var package = ZipFile.Read(file))
                using (var reader = new StreamReader(package["word/document.xml"].OpenReader()))
                {
                    // Replacing every tag with a space leaves only the document's text for the
                    // Contains checks.
                    text = Regex.Replace(reader.ReadToEnd(), "<[^>]+>", " ");
                }
                Assert.Contains("FAS3140HA", text);
                Assert.Contains("DS4243", text);
                Assert.Contains(environmental.TotalVA.ToString(), text);
                // The template's TableStart marker text must not survive into the output.
                Assert.DoesNotContain("TableStart", text);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void The_open_plugin_is_asked_to_add_or_replace_systems_and_to_save_through_its_context()
        {
            // One PluginContext serves both sides: the host issues requests through
            // IControlPlugins, and the plug-in subscribes to events through IPluginContext.
            IControlPlugins controller = new PluginContext(null, null, ScenarioWithOneSystem());
            var context = (IPluginContext)controller;
            // With no AddSystems handler subscribed, the request reports no failure.
            Assert.False(controller.RequestAddSystemsAndGetFailure(true));

            bool? replacing = null;
            // The handler records the Replacing flag and fails only when not replacing. So passing
            // true reports success, and passing false reports failure.
            context.AddSystems += (s, e) => { replacing = e.Replacing; e.Failed = !e.Replacing; };
            Assert.False(controller.RequestAddSystemsAndGetFailure(true));
            Assert.True(replacing);
            Assert.True(controller.RequestAddSystemsAndGetFailure(false));

            // A handler that cancels the save makes RequestSave return true.
            context.SaveState += (s, e) => e.Cancelled = true;
            Assert.True(controller.RequestSave());

            var asked = 0;
            // The first handler cancels only a forced close. When forced, it cancels and the
            // second handler is not reached, so asked is 1. When not forced, both handlers run and
            // asked rises to 3.
            context.Closing += (s, e) => { asked++; e.Cancel = e.Forced; };
            context.Closing += (s, e) => asked++;
            Assert.True(controller.WarnClosingAndGetCancellation(true));
            Assert.Equal(1, asked);
            Assert.False(controller.WarnClosingAndGetCancellation(false));
            Assert.Equal(3, asked);
        }
    }
}
