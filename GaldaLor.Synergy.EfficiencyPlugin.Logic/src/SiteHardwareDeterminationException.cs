/*
 * Signals that no hardware layout could be found for a site; GaldaLorSiteSolution catches it to
 * switch from the single-system solver to the multiple-system one.
 */
using System;
using GaldaLor.Synergy.Data;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable()]
    public class SiteHardwareDeterminationException : System.Exception
    {
        public SiteHardwareDeterminationException() : base() { }
        public SiteHardwareDeterminationException(string message) : base(message) { }
        public SiteHardwareDeterminationException(string message, System.Exception inner) : base(message, inner) { }

        /// <summary>
        /// Deserialization constructor used by the runtime when the serializable exception is read
        /// back.
        /// </summary>
        protected SiteHardwareDeterminationException(
        System.Runtime.Serialization.SerializationInfo info,
        System.Runtime.Serialization.StreamingContext context) : base(info, context) { }
    }
}
