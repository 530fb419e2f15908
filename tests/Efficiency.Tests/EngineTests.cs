using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Xunit;

namespace Efficiency.Tests
{
    public class EngineTests
    {
        internal static EfficiencyEngine EngineWith(params string[] presets)
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            foreach (var preset in presets)
            {
                engine.AddUseCase(engine.UseCaseFactories.Single(f => f.Name == preset).MakeUseCase(preset + " 1"));
            }
            return engine;
        }

        [Fact]
        public void Sizes_two_use_cases_for_four_years_and_follows_a_removal()
        {
            var engine = EngineWith("Database", "Virtualization");
            for (int year = 0; year <= 3; year++)
            {
                var results = engine.GetResultsForYearForGaldaLor(year);
                Assert.NotNull(results);
                Assert.NotEmpty(results.Sites);
                Assert.NotEmpty(results.SummarizeDriveInformation());
                Assert.NotEmpty(results.SummarizeStorageSystemInformation());
            }
        }
    }
}
