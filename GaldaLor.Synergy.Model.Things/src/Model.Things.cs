/*
 * Adds bulk deletion over sequences of scenario members, plus an obsolete wrapper that clears a
 * model.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    public static class ExtendsEnumerationsOfModelObjects
    {
        public static void DeleteAll(this IEnumerable<BelongsToScenario> members)
        {
            // The sequence is copied first, so deletions that change the source do not break
            // enumeration. Members already detached by an earlier deletion, with a null Model, are
            // skipped.
            members.ToList().ForEach(DeleteModelMemberIfStillInModel);
        }

        private static void DeleteModelMemberIfStillInModel(BelongsToScenario member) { if (member.Model != null) member.Delete(); }

        [Obsolete("Use model.DeleteEverythingExceptRequirementsAndPreservedToolState")]
        public static void ClearStorageSystemInModel(this ScenarioModel model)
        {
            model.DeleteEverythingExceptRequirementsAndPreservedToolState();
        }
    }
}
