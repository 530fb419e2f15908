/*
 * Extension methods that convert a PortableModel into a ScenarioModel, each building a
 * TranslatesPortableModelToScenarioModel over the source and returning its GetResult.
 */
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Translation;

namespace GaldaLor.Synergy.Model.Translation
{
    public static class ExtendsPortableModel
    {
        public static ScenarioModel TranslateToScenarioModel(this PortableModel source)
        {
            // Passes null to GetResult, whereas the two-argument overload passes the caller's
            // model through.
            return new TranslatesPortableModelToScenarioModel(source).GetResult(null);
        }

        public static ScenarioModel TranslateToScenarioModel(
            this PortableModel source, ScenarioModel model)
        {
            return new TranslatesPortableModelToScenarioModel(source).GetResult(model);
        }
    }
}
