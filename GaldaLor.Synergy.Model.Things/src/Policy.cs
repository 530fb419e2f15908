/*
 * Base for policies that belong to a scenario. Each policy can name one storage system it targets.
 * Clone makes a copy that drops its scenario and storage-system links and asks for a new
 * identifier before it is returned.
 */
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Logging.Aspects;
using System;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.Model.Things
{
	/// <summary>This is the base class for all policies.</summary>
	[AutoNotifyPropertyChanged]
	[ElsatraModelLogging(Mode = ElsatraModelLoggingMode.CopyAndPaste)]
	[Serializable]
	public abstract class Policy : BelongsToScenario
    {
        /// <summary> Identifies the storage system for which this policy set is applied.  If null,
        /// the policy is applied to every system defined in the scenario. </summary>
        [AutoNotifyPropertyChanged("Policy.StorageSystem")]
        public StorageSystem StorageSystem { get; set; }

        /// <summary>This creates a replica of a policy object.  The setting of StorageSystem is NOT
        /// copied; the default inherits this policy from the scenario.</summary>
        public virtual Policy Clone()
        {
            // MemberwiseClone copies fields shallowly, so a subclass's reference-typed members
            // stay shared with the original until they are replaced.
            var policy = (Policy)this.MemberwiseClone();
            ResetClonePointers(policy);
            ((IHaveGloballyUniqueIdentifier)policy).GetNewIdentifier();
            return policy;
        }

        /// <summary> This resets any values that are incorrect after they're cloned, and so have to be 
        /// changed to the default, which will be set properly later.</summary>
        private static void ResetClonePointers(Policy clone)
        {
            // Clearing StorageSystem makes the copy apply to every system of whatever scenario it
            // later joins, as the property's rule states.
            clone.Model = null;     // gets set properly later
            clone.StorageSystem = null;     // gets inherited

        }
    }
}
