/*
 * Picks a controller name not yet used anywhere in a scenario model. It starts from the total
 * controller count across all storage systems plus one, then steps the number up until
 * IsDuplicatedControllerName finds no match in any system.
 */
using System.Linq;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {
    public static class DetermineNewControllerName {
        public static int GetNumberOfControllersInScenarioModel(ScenarioModel model) {
            var numCurrentControllers = 0;
            foreach (var storageSystem in model.StorageSystems)
                numCurrentControllers += storageSystem.Controllers.Count;

            return numCurrentControllers;
        }

        public static bool IsDuplicatedControllerName(ScenarioModel model, string controllerName) {
            var isDuplicatedName = false;
            foreach (var storageSystem in model.StorageSystems) {
                // SingleOrDefault throws InvalidOperationException if one system has two
                // controllers with this name.
                var controller = storageSystem.Controllers.Where(c => c.Name == controllerName).SingleOrDefault();
                if (controller != null) {
                    isDuplicatedName = true;
                    break;
                }
            }
            return isDuplicatedName;
        }

        public static string DetermineControllerName(ScenarioModel model) {
            var numCurrentControllers = DetermineNewControllerName.GetNumberOfControllersInScenarioModel(model);
            // With 3 controllers the first candidate is "galdalor4"; if that name is taken, the
            // loop tries higher numbers.
            var newControllerName = string.Format("galdalor{0}", numCurrentControllers + 1);
            while (IsDuplicatedControllerName(model, newControllerName)) {
                numCurrentControllers++;
                newControllerName = string.Format("galdalor{0}", numCurrentControllers);
            }
            return newControllerName;
        }
    }
}
