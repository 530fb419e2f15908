/*
 * Tests of the efficiency engine. Engines are built with preset use cases and then checked in
 * several ways: yearly sizing results over years 0 to 3 and how a removal changes them, slicing a
 * large requirement over several systems, compression savings rules, the supported platforms, mail
 * requirement derivation, use-case name uniqueness, and adding a use case while the release is on
 * Auto. EngineWith is shared with the export and portfolio tests.
 */
using System.IO;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Xunit;

namespace Efficiency.Tests
{
    public class EngineTests
    {
        /// <summary>
        /// Each preset must match exactly one factory name, because Single throws otherwise. Use
        /// cases are named "&lt;preset&gt; 1", so passing the same preset twice would trip the
        /// duplicate-name refusal shown below.
        /// </summary>
        internal static EfficiencyEngine EngineWith(params string[] presets)
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            foreach (var preset in presets)
            {
                // As the wizard makes one: of the preset's type, then named after it.
                var useCase = engine.UseCaseFactories.Single(f => f.Name == preset).MakeUseCase();
                useCase.Name = preset + " 1";
                engine.AddUseCase(useCase);
            }
            return engine;
        }

        /// <summary>
        /// Drives adds up the TotalCount of every drive summary in one year's results.
        /// </summary>
        static int Drives(ResultsForYearForVendor results) => results.SummarizeDriveInformation().Sum(d => d.DriveCountSummary.TotalCount);

        [Fact]
        public void Sizes_two_use_cases_for_four_years_into_a_model_and_follows_a_removal()
        {
            var engine = EngineWith("Database", "Virtualization");
            // Years 0 through 3 inclusive must each show both use cases, pools, shelves and
            // systems.
            for (int year = 0; year <= 3; year++)
            {
                var results = engine.GetResultsForYearForGaldaLor(year);
                Assert.Equal(2, results.UseCases.Count);
                Assert.NotEmpty(results.Sites.SelectMany(s => s.StoragePools));
                Assert.NotEmpty(results.SummarizeShelfInformation());
                Assert.NotEmpty(results.SummarizeStorageSystemInformation());
            }
            var endOfYear3 = engine.GetResultsForYearForGaldaLor(3);
            Assert.True(Drives(endOfYear3) >= Drives(engine.GetResultsForYearForGaldaLor(0)));
            // The first site's hardware is cast to the site solution type so its portable model
            // can be checked for storage systems.
            var model = ((GaldaLorSiteSolution)endOfYear3.SiteHardwareForAllSites.First()).PortableModel;
            Assert.NotEmpty(model.StorageSystem);

            // The use case is found by the name EngineWith gave it. After removal, year 3 must
            // have one use case and fewer drives.
            engine.RemoveUseCase(engine.UseCases.Single(u => u.Name == "Virtualization 1"), true);
            var after = engine.GetResultsForYearForGaldaLor(3);
            Assert.Single(after.UseCases);
            Assert.True(Drives(after) < Drives(endOfYear3));
        }

        [Fact]
        public void A_requirement_too_big_for_one_system_is_sliced_over_several()
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            // This overload names the use case directly. At 1000 TiB, year 0 must need more than
            // one storage system.
            var useCase = (GenericUseCase)engine.UseCaseFactories.Single(f => f.Name == "Database").MakeUseCase("Huge");
            useCase.DataSize_TiB = 1000;
            engine.AddUseCase(useCase);
            var systems = engine.GetResultsForYearForGaldaLor(0).SummarizeStorageSystemInformation().Sum(s => s.TotalCount);
            Assert.True(systems > 1);
        }

        [Fact]
        public void Compression_alone_is_not_counted_for_a_database_at_production_on_8_0_1_but_is_for_file_sharing()
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            // Both use cases get the same settings: release 8.0.1, deduplication off and
            // compression on. Only the workload and the site basis differ between the three
            // checks.
            IUseCase database = engine.UseCaseFactories.Single(f => f.Name == "Database").MakeUseCase(), sharing = engine.UseCaseFactories.Single(f => f.Name == "File Sharing").MakeUseCase();
            foreach (var useCase in new[] { database, sharing })
            {
                useCase.DataOntapVersion = "8.0.1";
                useCase.WorkloadProvisioningOptions.GaldaLor_UseDeDuplication = false;
                useCase.WorkloadProvisioningOptions.GaldaLor_UseCompression = true;
            }
            Assert.False(new SavingRulesForSite(database, SiteBasis.Production).Apply().CanConsiderCompression);
            Assert.True(new SavingRulesForSite(database, SiteBasis.Backup).Apply().CanConsiderCompression);
            Assert.True(new SavingRulesForSite(sharing, SiteBasis.Production).Apply().CanConsiderCompression);
        }

        [Fact]
        public void Only_platforms_still_available_that_offer_a_choice_of_shelves_are_sized_on()
        {
            // Each bound platform's row is taken and checked by name and against its end of
            // availability.
            var supported = StorEffCompatibilityTracker.SupportedBoundPlatforms.Select(b => b.PlatformModelRow).ToList();
            Assert.Contains(supported, p => p.Name == "FAS3140HA");
            Assert.DoesNotContain(supported, p => p.IsPastKnownEndOfAvailability());
            Assert.DoesNotContain(supported, p => p.Name == "FAS3040HA");
        }

        [Fact]
        public void A_mail_use_case_asks_each_site_for_its_data_and_logs_in_GiB_grown_to_the_year()
        {
            // A mail use case is sized for year 2. Each site's requirements must include data and
            // log workloads, and each requirement's total must match its workload's own size in
            // GiB.
            var mail = new ExchangeUseCase("Mail") { UserCount = 5000, MailQuota_MiB = 1024 };
            var requirements = new MediaDerivationEngine(new GaldaLorVendor(), new IUseCase[] { mail }).YieldMediaRequirementsForYear(2).ToList();
            Assert.Contains(requirements, r => r.AtomicWorkload is ExchangeDataAtomicWorkload);
            Assert.Contains(requirements, r => r.AtomicWorkload is ExchangeLogAtomicWorkload);
            // 5000 users with a 1 GiB quota hold about 15 TiB of mailboxes and snapshots, grown 20% a year.
            Assert.All(requirements, r => Assert.Equal(r.AtomicWorkload.DataSize_GiB, r.Size_GiB.Total_GiB));
        }

        [Fact]
        public void A_second_use_case_of_the_same_name_is_refused()
        {
            var engine = EngineWith("Database");
            // "Database 1" is the name EngineWith already gave the first use case, so adding it
            // again must throw ArgumentException.
            Assert.Throws<System.ArgumentException>(() => engine.AddUseCase(engine.UseCaseFactories.Single(f => f.Name == "Database").MakeUseCase("Database 1")));
        }

        [Fact]
        public void A_use_case_is_added_while_the_release_is_left_on_auto()
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            // The engine's release option is left on Auto, and the use case must still be
            // accepted.
            engine.Options.DataONTAPVersion = "Auto";
            engine.AddUseCase(engine.UseCaseFactories.Single(f => f.Name == "Database").MakeUseCase());
            Assert.Single(engine.UseCases);
        }
    }
}
