/*
 * Tests of saving the engine to a portfolio node tree. The data node is read back through the
 * window's own binder, which must refuse other types, and through an XML round trip into a new
 * root node. The model is translated into a scenario whose system count must match the sizing. A
 * cloned engine must size again after an edit. PluginIdentity supplies the identity the node
 * factory reads.
 */
using System;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.EfficiencyPlugin.Interface;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Translation;
using Xunit;

namespace Efficiency.Tests
{
    /// <summary>The plug-in's identity as the portfolio nodes read it (the window passes its EfficiencyPlugin).</summary>
    public class PluginIdentity
    {
        /// <summary>
        /// Per the expectation at 588, the node type of a saved root equals this Id.
        /// </summary>
        public string Id => "GaldaLor.Synergy.EfficiencyPlugin";
        public string Name => "Storage Efficiency Proposer";
        public System.Version Version => new System.Version(0, 0, 0, 0);
    }

    /// <summary>Data of another application, counted each time a reader builds it.</summary>
    [Serializable]
    public class OtherApplicationData
    {
        /// <summary>
        /// Built is static, so it counts every OnDeserialized call in the whole test process.
        /// </summary>
        public static int Built;
        [OnDeserialized] void Count(StreamingContext context) => Built++;
    }

    public class PortfolioTests
    {
        [Fact]
        public void The_window_reads_a_saved_engine_but_builds_no_other_type_found_in_the_data_node()
        {
            // The window (whose plug-in class needs WPF, not in Mono) reads the data node with this binder.
            var binderType = typeof(EfficiencyMainForm).GetNestedType("SerializedEngineBinder", System.Reflection.BindingFlags.NonPublic);
            Assert.NotNull(binderType);
            var read = new BinaryFormatter { Binder = (SerializationBinder)Activator.CreateInstance(binderType) };

            var engine = EngineTests.EngineWith("Database", "File Sharing");
            // A production platform request is added so the round trip can show it survives.
            engine.PlatformModelRequests.Add(new PlatformModelRequest { SiteBasis = SiteBasis.Production });
            var root = MyPortfolioNodeFactory.Instance.createDataRootNode(new PluginIdentity());
            new MyPortfolioExporter(engine).PopulateRootNode(root);
            var data = root.UserSelections.FindChildNodeByType("nodeSerializedData", true).ByteData;
            var restored = (EfficiencyEngine)read.Deserialize(new MemoryStream(data));
            Assert.Equal(engine.UseCases.Select(u => u.Name), restored.UseCases.Select(u => u.Name));
            Assert.Equal(SiteBasis.Production, restored.PlatformModelRequests.Single().SiteBasis);

            var other = new MemoryStream();
            new BinaryFormatter().Serialize(other, new OtherApplicationData());
            other.Position = 0;
            // The binder rejects the foreign type with SerializationException before any object is
            // built, so the count stays 0.
            Assert.Throws<SerializationException>(() => read.Deserialize(other));
            Assert.Equal(0, OtherApplicationData.Built);
        }

        [Fact]
        public void Saved_to_my_portfolio_the_engine_comes_back_in_a_new_window_and_its_systems_go_into_the_scenario()
        {
            var engine = EngineTests.EngineWith("Database", "Virtualization");
            var root = MyPortfolioNodeFactory.Instance.createDataRootNode(new PluginIdentity());
            new MyPortfolioExporter(engine).PopulateRootNode(root);

            // What the window saves and what a new window reads back from the scenario.
            var saved = (MyPortfolioDataRootNode)MyPortfolioNodeFactory.Instance.createNode(root.toXML(""));
            Assert.Equal("GaldaLor.Synergy.EfficiencyPlugin", saved.NodeType);
            var data = saved.UserSelections.FindChildNodeByType("nodeSerializedData", true).ByteData;
            // This read uses a plain formatter with no binder.
            var restored = (EfficiencyEngine)new BinaryFormatter().Deserialize(new MemoryStream(data));
            Assert.Equal(engine.UseCases.Select(u => u.Name), restored.UseCases.Select(u => u.Name));
            // The restored engine must size year 3 to the same drive total as the original.
            Assert.Equal(engine.GetResultsForYearForGaldaLor(3).SummarizeDriveInformation().Sum(d => d.DriveCountSummary.TotalCount),
                         restored.GetResultsForYearForGaldaLor(3).SummarizeDriveInformation().Sum(d => d.DriveCountSummary.TotalCount));

            // The root's model, taken as a portable model, is translated into an empty scenario.
            // It must hold as many storage systems as the year-3 summary counts.
            var scenario = ((PortableModel)root.Model).TranslateToScenarioModel(new ScenarioModel(new SimpleStorageForModels()));
            Assert.Equal(engine.GetResultsForYearForGaldaLor(3).SummarizeStorageSystemInformation().Sum(s => s.TotalCount), scenario.StorageSystems.Count);
        }

        [Fact]
        public void A_restored_engine_sizes_again_after_its_use_case_is_edited()
        {
            // The engine is sized once through a clone.
            var restored = ObjectHelper.Clone(EngineTests.EngineWith("Database"));
            var before = restored.GetResultsForYearForGaldaLor(0);
            ((GenericUseCase)restored.UseCases.Single()).DataSize_TiB = 500;
            // After the data size becomes 500 TiB, the next request must return a different
            // results object, not the one from before the edit.
            Assert.NotSame(before, restored.GetResultsForYearForGaldaLor(0));
        }
    }
}
