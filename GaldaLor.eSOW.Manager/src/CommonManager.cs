/*
 * Exposes reads and writes for project note types, lightweight components and resource names, each
 * forwarding to Storage.Common inside ExecuteInTransaction at the caller's isolation level. The
 * delegates return nothing, so each read method stores the storage result in a local the delegate
 * captures and reads it only after ExecuteInTransaction returns. The class keeps no state of its
 * own between calls.
 */
namespace GaldaLor.eSOW.Manager
{
    using GaldaLor.eSOW.Library;
    using GaldaLor.eSOW.Entity;
    using GaldaLor.eSOW.Schema;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.Transactions;
    using IsolationLevel = System.Transactions.IsolationLevel;
    using GaldaLor.eSOW.Manager.Properties; 
    using SESWS;

    public class CommonManager : ManagerBase
    {
        /// <summary>
        /// Returns a new array copied from the list Storage.Common gave, so callers never hold that
        /// list itself.
        /// </summary>
        public string[] GetProjectNoteTypes(IsolationLevel Level)
        {
            List<string> Data = null;
            this.ExecuteInTransaction(Level, delegate {
                Data = Storage.Common.GetProjectNoteTypes();
            });
            return Data.ToArray();
        }
        public string GetLightWeightComponentName(IsolationLevel isolation, int sowId, int sowVersionId)
        {
            string lightWeightVersionName = String.Empty;
            this.ExecuteInTransaction(isolation, delegate()
            {
                lightWeightVersionName = Storage.Common.GetLightWeightComponentName(sowId, sowVersionId);
            });
            return lightWeightVersionName;
        }

        /// <summary>
        /// The answer is whatever Storage.Common.ValidateResource reports; this method adds no
        /// checks of its own on resource.
        /// </summary>
        public bool validateResource(string resource, IsolationLevel isolation)
        {
            bool result = false;
            this.ExecuteInTransaction(isolation, delegate()
            {
                result = Storage.Common.ValidateResource(resource);
            });
            return result;
        }
        #region LightWeightComponent
        /// <summary>
        /// Nothing is returned to confirm the write.
        /// </summary>
        public void CreateLightWeightComponent(LightWeight lightWeightVersion, IsolationLevel isolation)
        {
            ExecuteInTransaction(isolation, delegate()
            {
                Storage.Common.CreateLightWeightComponent(lightWeightVersion);
            });
        }

        /// <summary>
        /// sowId is taken as long, but the version id comes back as int.
        /// </summary>
        public int GetSOWVersionOfLWC(IsolationLevel isolation, long sowId)
        {
            int sowVersionId = 0;
            this.ExecuteInTransaction(isolation, delegate()
            {
                sowVersionId = Storage.Common.GetSOWVersionOfLWC(sowId);
            });
            return sowVersionId;
        }

        /// <summary>
        /// As in GetProjectNoteTypes, the list is copied to an array only after the transaction
        /// call has finished.
        /// </summary>
        public SOWEsaActuals[] GetlightweightActualsEsa(IsolationLevel isolation, long sowId, long sowVersionId)
        {
             List<SOWEsaActuals> list = null;
             
            this.ExecuteInTransaction(isolation, delegate()
            {
                list = Storage.Common.GetlightweightActualsEsa(sowId, sowVersionId);
            });
            return list.ToArray();
        }
        
        #endregion
    }
}
