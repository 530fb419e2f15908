/*
 * Holds a storage system's shelf-stack limits: user-stated caps on shelves per FC loop and per SAS
 * stack, counts for particular shelf types and cabinets, and the system they belong to. The class
 * only stores these values; nothing here checks or enforces them.
 */
#region

using GaldaLor.Synergy.Model.Things;

#endregion

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class StorageSystemStackLimitOptions : BelongsToScenario
    {
        //          user phrase desired limit on the number of shelves attachable to a 
        //          single FC loop on the active active side of the FAS

        public int UserExpressedLimitOnShelvesPerFCLoop { get; set; }
        /// <summary>
        /// Counterpart of the FC loop limit for SAS stacks; like every count here, it is 0 until
        /// set.
        /// </summary>
        public int UserExpressedLimitOnShelvesPerSASStack { get; set; }

        //The StorageSystem whose limits these are.
        public StorageSystem StorageSystem { get; set; }
        //how many shelves of this type can be hung off a FAS controller port;
        //this is a fixed limit and non-negotiable.
        public int DS14FCMinimum { get; set; }

        //how many shelves of this type can be hung off a FAS controller DB9 connection (only Xyratex)
        public int DS14ATMinimum { get; set; }

        //how many shelves of this type can be hung off a SAS wire
        public int DS4243Minimum { get; set; }

        //how many shelves of this type can be hung off a SAS wire 
        public int DS2246Minimum { get; set; }

        public int CabinetMinimum { get; set; }
    
    }
}
