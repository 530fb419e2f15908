/*
 * Defines status and kind values for disk assignment, spare disks, drive limits and ports, each
 * member carrying a DescriptionAttribute with the label to show for it.
 */
namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public enum DiskAssignmentStatus
    {
        [System.ComponentModel.Description("Sufficient")]
        Sufficient,
        [System.ComponentModel.Description("Insufficient")]
        Insufficient
    }

    public enum DiskSpareStatus
    {
        [System.ComponentModel.Description("Maximum Spares")]
        Maximum_Spares,
        [System.ComponentModel.Description("Balanced")]
        Balanced,
        [System.ComponentModel.Description("Minimum Spares")]
        Minimum_Spares,
        /// <summary>
        /// Insufficient is set explicitly to 4, so the members hold 0, 1, 2 and 4, and no member
        /// has the value 3.
        /// </summary>
        [System.ComponentModel.Description("Insufficient")]
        Insufficient = 4,
    }

    public enum DiskStatus
    {
        [System.ComponentModel.Description("Sufficient")]
        Sufficient,
        [System.ComponentModel.Description("Over Drive Limit")]
        Over_Drive_Limit
    }

    public enum PortStatus
    {
        [System.ComponentModel.Description("Sufficient")]
        Sufficient,
        [System.ComponentModel.Description("More SAS Ports Needed")]
        More_SAS_Ports_Needed,
        [System.ComponentModel.Description("More FC Ports Needed")]
        More_FC_Ports_Needed,
        /// <summary>
        /// More_FC_SAS_Ports_Needed is a separate member with value 3, not a combination of the FC
        /// and SAS values, since the enum has no Flags attribute and uses default numbering.
        /// </summary>
        [System.ComponentModel.Description("More FC/SAS Ports Needed")]
        More_FC_SAS_Ports_Needed
    }

    public enum PortType
    {
        [System.ComponentModel.Description("FC Initiator Port")]
        FC_Initiator_Port,
        [System.ComponentModel.Description("SAS Initiator Port")]
        SAS_Initiator_Port,
        [System.ComponentModel.Description("FC Target Port")]
        FC_Target_Port,
        [System.ComponentModel.Description("Ethernet Port")]
        Ethernet_Port,
        [System.ComponentModel.Description("UTA Port")]
        UTA_Port
    }     
}
