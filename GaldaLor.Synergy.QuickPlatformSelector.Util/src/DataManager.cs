/*
 * One shared DataManager, built on the first read of Instance, loads the DM basics once and hands
 * the same data to every later caller.
 */
using com.galdalor.pelnevan.synergy.dbapi20;
namespace GaldaLor.Synergy.QuickPlatformSelector.Util
{
    public class DataManager
    {
     
        #region singleton pattern

        private static DataManager singleton = null;
        private static object lockInstance = new object();

        private DataManager()
        {
            DM = ResourceLoader.LoadDataManagerBasics();
        }

        public static DataManager Instance
        {
            get
            {
                // The lock stops concurrent first reads from loading twice; if loading throws,
                // singleton stays null and the next read tries again.
                lock (lockInstance)
                {
                    if (singleton == null)
                    {
                        singleton = new DataManager();
                    }
                }
                return singleton;
            }
        }    
        #endregion

        public GaldaLor.Synergy.Data.DM DM { get; private set; }
    }


}
