/*
 * Extension method that converts a ScenarioModel into a PortableModel by building a
 * TranslatesScenarioModelToPortableModel over it and returning its GetResult.
 */
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Translation;

namespace GaldaLor.Synergy.Model.Translation
{
    public static class ExtendsScenarioModel
    {
        public static PortableModel TranslateToPortableModel(this ScenarioModel source)
        {
            return new TranslatesScenarioModelToPortableModel(source).GetResult();
        }
    }
}
