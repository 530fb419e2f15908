/*
 * Holds the figures of one assessment: counts and capacities that callers set, plus derived ratios
 * and totals that are recomputed on every read, since nothing is cached. Some derived values build
 * on others: Total_Usage_Capacity uses OverallAllocAvailableEff and OverallAvailableEff, and the
 * two savings totals add up the savings properties. All arithmetic is in double, so a zero
 * denominator gives Infinity or NaN rather than an exception.
 */
namespace GaldaLor.Synergy.SEA.ReportEngine
{
    public class ReportSummaryInformation
    {
        public int NumberOfDedupeVolumes { get; set; }
        public int NumberOfVolumes { get; set; }
        public int NumberOfAggregates { get; set; }
        public int NumberOfRaidDP { get; set; }
        public int NumberOfSnapVolumes { get; set; }
        public int NumberOfThinVolumes { get; set; }
        public int NumberOfCloneVolumes { get; set; }
        public int NumberOfSnapMirror { get; set; }
        
        public double TotalReservedSpace { get; set; }	
        public double AllocatedPhysical { get; set; }	
        public double AllocatedEfficient { get; set; }	
        public double Raw { get; set; }
        /// <summary>
        /// For example, Raw 100 with RightSizedCapacity 85 gives an OverHead of 15.
        /// </summary>
        public double OverHead { get { return Raw - RightSizedCapacity; } }	
        public double Reserved { get; set; }	
        public double UsableSizeGB { get; set; }	
        public double RightSizedCapacity { get; set; }
        /// <summary>
        /// For example, RightSizedCapacity 85 with UsableSizeGB 70 gives a Protection of 15.
        /// </summary>
        public double Protection { get { return RightSizedCapacity - UsableSizeGB; } }	
                                    
        public double AllocatedAvailablePhy { get; set; }	
        public double AllocatedAvailableEff { get; set; }

        /// <summary>
        /// Scales AllocatedAvailablePhy by the ratio AllocatedEfficient / AllocatedPhysical and
        /// never returns less than AllocatedAvailablePhy. For example, 100 available at 300
        /// efficient over 200 physical gives 150; a ratio below 1 falls back to 100.
        /// </summary>
        public double OverallAllocAvailableEff
        {
            get
            {
                double savings = (AllocatedAvailablePhy * AllocatedEfficient / AllocatedPhysical);
                // If AllocatedPhysical is zero, the division gives Infinity or NaN. NaN fails this
                // comparison, so NaN is returned as it is.
                if (savings < AllocatedAvailablePhy)
                    savings = AllocatedAvailablePhy;
                return savings;
            }
        }

        public double VolumeUsedEff { get; set; }	
        public double VolumeUsed { get; set; }

        /// <summary>
        /// Follows the same rule as OverallAllocAvailableEff, applying VolumeUsedEff / VolumeUsed
        /// to AvailPhy, with AvailPhy as the floor.
        /// </summary>
        public double OverallAvailableEff
        {
            get
            {
                double savings = (AvailPhy * VolumeUsedEff/VolumeUsed);
                if (savings < AvailPhy)
                    savings = AvailPhy;
                return savings;
            }
        }

        public double AvailPhy { get; set; }	
        public double AvailEff { get; set; }
        public double DedupeData { get; set; }
        public double DedupeSavings { get; set; }
        /// <summary>
        /// Gives the share of savings in data plus savings. For example, 30 saved against 70 stored
        /// gives 0.3. When the sum is zero or negative it returns 0 and does not divide.
        /// </summary>
        public double DedupeAverage
        {
 	        get
	        {
                 if ((DedupeData + DedupeSavings) > 0)
                    return (DedupeSavings / (DedupeData + DedupeSavings));
                 else
                     return 0;
	        }
        }
        
        public double ThinProvSavings { get; set; }
        public double LunThinSavings { get; set; }	
        public double SnapSavingsEff { get; set; }
        public double SnapSavingsFull { get; set; }	
        public long SnapDays { get; set; }
        public double TotalSnapSpace { get; set; }
        public double TotalDataSpace { get; set; }
        /// <summary>
        /// Has no guard, so a TotalDataSpace of 0 yields Infinity, or NaN when TotalSnapSpace is
        /// also 0.
        /// </summary>
        public double SnapSpace
        {
            get
            {
                return (TotalSnapSpace/TotalDataSpace);
            }
        }
        public double TotalDiskCapacity { get; set; }
        public double TotalFCDiskCapacity { get; set; }
        public double TotalSATADiskCapacity { get; set; }
        public double TotalVSeriesCapacity { get; set; }	
        public double SANUsageFCP { get; set; }
        public double SANUsageISCSI { get; set; }
        /// <summary>
        /// Returns the larger of the allocation view and the usage view. For example, allocated 500
        /// + 150 = 650 against used 400 + 200 = 600 returns 650.
        /// </summary>
        public double Total_Usage_Capacity
        {
            get
            {
                double allocated = AllocatedEfficient + OverallAllocAvailableEff;
                double used = VolumeUsedEff + OverallAvailableEff;
                return allocated > used ? allocated : used;
            }
        }
        public double TotalVolumeAvailable { get; set; }
        /// <summary>
        /// Includes SnapSavingsEff. TotalExtremeSaving below is identical except that it uses
        /// SnapSavingsFull.
        /// </summary>
        public double TotalSaving
        {
            get
            {
                return DedupeSavings + FlexCloneSavings + ThinProvSavings + SnapSavingsEff + LunThinSavings;
            }
        }
        public double TotalExtremeSaving
        {
            get
            {
                return DedupeSavings + FlexCloneSavings + ThinProvSavings + SnapSavingsFull + LunThinSavings;
            }
        }
        public double VolumeSANUsedEfficent { get; set; }
        public double VolumeNASUsedEfficent { get; set; }
        /// <summary>
        /// The plain version adds efficient available space (AvailEff) and the AsIs version adds
        /// physical (AvailPhy); both are divided by Raw. AllocatedToRaw and AllocatedToRawAsIs
        /// follow the same pairing.
        /// </summary>
        public double NetToRaw
        {
            get { return (VolumeUsedEff + AvailEff) / Raw; }
        }
        public double NetToRawAsIs
        {
            get { return (VolumeUsedEff + AvailPhy) / Raw; }
        }
        public double VolumeNASAllocated { get; set; }
        public double VolumeSANAllocated { get; set; }
        public double AllocatedToRawAsIs
        {
             get { return (AllocatedEfficient + AllocatedAvailablePhy) / Raw; }
        }
        public double AllocatedToRaw
        {
             get { return (AllocatedEfficient + AllocatedAvailableEff) / Raw; }
        }
        public double WhatIfThin { get; set; }
        public int NumberOfFlexCacheVolumes { get; set; }	
        public int NumberOfSnapLockVolumes { get; set; }	
        public int NumberOfSnapVaultVolumes { get; set; }	
        public int NumberOfSMVI { get; set; }
        public int NumberOfSMO { get; set; }
        public int NumberOfSME { get; set; }
        public int NumberOfSMSQL { get; set; }
        public int NumberOFISCSILuns { get; set; }
        public int NumberOfMappedLuns { get; set; }
        public int NumberOfFCPLuns { get; set; }
        public double FlexCloneSavings { get; set; }		
    }
}
