/*
 * Gives every caller one shared DM, created through ResourceLoader the first time the property is
 * read.
 */
using com.galdalor.pelnevan.synergy.dbapi20;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class EfficiencyEngineResourceLoader
    {
        public static DM DM
        {
            get
            {
                return Nested.Instance;
            }
        }

        private class Nested
        {
            /// <summary>
            /// The runtime runs this only once, on first use, even across threads.
            /// </summary>
            static Nested()
            {
                Instance = ResourceLoader.LoadDataManagerBasics();
            }

            internal static readonly DM Instance;
        }
    }
}
