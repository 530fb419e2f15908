/*
 * Writes the capacity figures, savings and energy cost inputs of one summary onto the
 * EfficiencyDashboard sheet, and does all of it in the constructor, so creating the object is the
 * whole operation. Four column blocks (D, E, O and P, rows 53 to 62) lay out the same capacity
 * stack twice: once from used space and once from allocated space, each in a physical and an
 * efficient form. Each block attaches explanatory cell comments taken from resources. Later
 * regions write savings with "Not Used" placeholders, disk and SAN protocol shares, three derived
 * snapshot scenarios and the two energy prices. Every cell address is fixed, so the sheet must
 * keep this layout.
 */
using System;

using Aspose.Cells;



namespace GaldaLor.Synergy.SEA.ReportEngine
{
    /// <summary>
    /// This class populates the EfficiencyDashboard tab
    /// </summary>
    public class GenerateEfficiencyDashboard
    {
        /// <summary>
        /// Keeps no state. Every value comes from summaryInformation except the title text and the
        /// two cost arguments, which are copied into D96 and D97 unchanged.
        /// </summary>
        public GenerateEfficiencyDashboard(Workbook workBook, ReportSummaryInformation summaryInformation, String customerName, double costOfKWPerHour, double costOfTherm)
        {
            Worksheet worksheet = workBook.Worksheets["EfficiencyDashboard"];

            // String concatenation treats a null customerName as empty, so the title then holds
            // only the prefix text.
            worksheet.Cells["C2"].PutValue("Efficiency Dashboard for " + customerName);

            #region As-Is Storage Infrastructure - Capacity Pyramid Diagram
            // Rows 53 to 56 repeat raw capacity and its deductions identically in columns D, E, O
            // and P. The four blocks differ only from row 57 on.
            worksheet.Cells["D53"].PutValue(summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "D53", Properties.Resources.Raw);

            worksheet.Cells["D54"].PutValue(summaryInformation.OverHead);
            SheetStyles.AddComments(worksheet, "D54", Properties.Resources.RightSizing);

            worksheet.Cells["D55"].PutValue(summaryInformation.Reserved);
            SheetStyles.AddComments(worksheet, "D55", Properties.Resources.DataONTAPReserved);

            worksheet.Cells["D56"].PutValue(summaryInformation.Protection);
            SheetStyles.AddComments(worksheet, "D56", Properties.Resources.FaultTolerance);

            worksheet.Cells["D57"].PutValue(summaryInformation.VolumeUsed);
            SheetStyles.AddComments(worksheet, "D57", Properties.Resources.UsableUsedPhysical);

            worksheet.Cells["D58"].PutValue(string.Empty);    //No NAS on FC/SATA
            worksheet.Cells["D59"].PutValue(string.Empty);    //No SAN on FC/SATA

            worksheet.Cells["D60"].PutValue(summaryInformation.AvailPhy);
            SheetStyles.AddComments(worksheet, "D60", Properties.Resources.UsableAvailablePhysical);
            #endregion


            #region Efficient Storage Environment - Capacity Pyramid Diagram
            // Column E is the efficient counterpart of column D. Row 57 switches to the efficient
            // used figure, and rows 58 and 59 split it into NAS and SAN parts, which column D
            // leaves blank.
            worksheet.Cells["E53"].PutValue(summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "E53", Properties.Resources.Raw);

            worksheet.Cells["E54"].PutValue(summaryInformation.OverHead);
            SheetStyles.AddComments(worksheet, "E54", Properties.Resources.RightSizing);

            worksheet.Cells["E55"].PutValue(summaryInformation.Reserved);
            SheetStyles.AddComments(worksheet, "E55", Properties.Resources.DataONTAPReserved);

            worksheet.Cells["E56"].PutValue(summaryInformation.Protection);
            SheetStyles.AddComments(worksheet, "E56", Properties.Resources.FaultTolerance);

            worksheet.Cells["E57"].PutValue(summaryInformation.VolumeUsedEff);
            SheetStyles.AddComments(worksheet, "E57", Properties.Resources.UsableUsedEfficient);

            worksheet.Cells["E58"].PutValue(summaryInformation.VolumeNASUsedEfficent);
            worksheet.Cells["E59"].PutValue(summaryInformation.VolumeSANUsedEfficent);

            worksheet.Cells["E60"].PutValue(summaryInformation.OverallAvailableEff);
            SheetStyles.AddComments(worksheet, "E60", Properties.Resources.UsableAvailableEfficient);

            // Row 61 takes a ratio already computed in the summary, while row 62 is computed here
            // from the same terms as rows 57 and 60.
            worksheet.Cells["E61"].PutValue(summaryInformation.NetToRawAsIs);
            SheetStyles.AddComments(worksheet, "E61", Properties.Resources.UsableToRawAsIs);

            // Potential ratio is efficient used plus efficient available, divided by raw. For
            // example, 40 TB used and 20 TB available on 100 TB raw gives 0.6. Raw must be nonzero
            // for a meaningful value.
            worksheet.Cells["E62"].PutValue((summaryInformation.VolumeUsedEff + summaryInformation.OverallAvailableEff) / summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "E62", Properties.Resources.UsableToRawPotential);
            #endregion

            #region As-Is Storage Infrastructure - Capacity Pyramid Diagram
            // Columns O and P repeat the pyramid with allocated capacity in rows 57 and 60 in
            // place of used capacity. Their region titles match those of columns D and E.
            worksheet.Cells["O53"].PutValue(summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "O53", Properties.Resources.Raw);

            worksheet.Cells["O54"].PutValue(summaryInformation.OverHead);
            SheetStyles.AddComments(worksheet, "O54", Properties.Resources.RightSizing);

            worksheet.Cells["O55"].PutValue(summaryInformation.Reserved);
            SheetStyles.AddComments(worksheet, "O55", Properties.Resources.DataONTAPReserved);

            worksheet.Cells["O56"].PutValue(summaryInformation.Protection);
            SheetStyles.AddComments(worksheet, "O56", Properties.Resources.FaultTolerance);

            worksheet.Cells["O57"].PutValue(summaryInformation.AllocatedPhysical);
            SheetStyles.AddComments(worksheet, "O57", Properties.Resources.AllocatedUsedPhysical);

            worksheet.Cells["O58"].PutValue(string.Empty);    //No NAS on FC/SATA
            worksheet.Cells["O59"].PutValue(string.Empty);    //No SAN on FC/SATA

            worksheet.Cells["O60"].PutValue(summaryInformation.AllocatedAvailablePhy);
            SheetStyles.AddComments(worksheet, "O60", Properties.Resources.AllocatedAvailablePhysical);
            #endregion


            #region Efficient Storage Environment - Capacity Pyramid Diagram
            worksheet.Cells["P53"].PutValue(summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "P53", Properties.Resources.Raw);

            worksheet.Cells["P54"].PutValue(summaryInformation.OverHead);
            SheetStyles.AddComments(worksheet, "P54", Properties.Resources.RightSizing);

            worksheet.Cells["P55"].PutValue(summaryInformation.Reserved);
            SheetStyles.AddComments(worksheet, "P55", Properties.Resources.DataONTAPReserved);

            worksheet.Cells["P56"].PutValue(summaryInformation.Protection);
            SheetStyles.AddComments(worksheet, "P56", Properties.Resources.FaultTolerance);

            worksheet.Cells["P57"].PutValue(summaryInformation.AllocatedEfficient);
            SheetStyles.AddComments(worksheet, "P57", Properties.Resources.AllocatedUsedEfficient);

            // NAS and SAN allocated parts fill rows 58 and 59 only in the efficient column P,
            // matching the blanks written to column O.
            worksheet.Cells["P58"].PutValue(summaryInformation.VolumeNASAllocated);
            worksheet.Cells["P59"].PutValue(summaryInformation.VolumeSANAllocated);

            worksheet.Cells["P60"].PutValue(summaryInformation.OverallAllocAvailableEff);
            SheetStyles.AddComments(worksheet, "P60", Properties.Resources.AllocatedAvailableEfficient);

            worksheet.Cells["P61"].PutValue(summaryInformation.AllocatedToRawAsIs);
            SheetStyles.AddComments(worksheet, "P61", Properties.Resources.AllocatedToRawAsIs);

            // Same formula as E62, using the allocated terms. For example, (50 + 25) / 100 gives
            // 0.75.
            worksheet.Cells["P62"].PutValue((summaryInformation.AllocatedEfficient + summaryInformation.OverallAllocAvailableEff) / summaryInformation.Raw);
            SheetStyles.AddComments(worksheet, "P62", Properties.Resources.AllocatedToRawPotential);
            #endregion

            //version 1.3
            #region Area 1

            //Efficiency Summary Info - Area 1

            if (summaryInformation.DedupeSavings > 0)
            {
                // Cells J52 to J56 show the value only when it is strictly positive. Zero or
                // negative savings are replaced by the text "Not Used", so each of these cells
                // holds either a number or text.
                worksheet.Cells["J52"].PutValue(summaryInformation.DedupeSavings);
            }
            else
            {
                worksheet.Cells["J52"].PutValue("Not Used");
            }
            // Cell comments for the average and snapshot rows go on the label column I, not on the
            // value cell in J.
            SheetStyles.AddComments(worksheet, "I53", Properties.Resources.AverageDeduplicationRatio);
            if (summaryInformation.DedupeAverage > 0)
            {
                worksheet.Cells["J53"].PutValue(summaryInformation.DedupeAverage);
            }
            else
            {
                worksheet.Cells["J53"].PutValue("Not Used");
            }

            if (summaryInformation.FlexCloneSavings > 0)
            {
                worksheet.Cells["J54"].PutValue(summaryInformation.FlexCloneSavings);
            }
            else
            {
                worksheet.Cells["J54"].PutValue("Not Used");
            }

            if (summaryInformation.ThinProvSavings > 0)
            {
                worksheet.Cells["J55"].PutValue(summaryInformation.ThinProvSavings);
            }
            else
            {
                worksheet.Cells["J55"].PutValue("Not Used");
            }

            if (summaryInformation.LunThinSavings > 0)
            {
                worksheet.Cells["J56"].PutValue(summaryInformation.LunThinSavings);
            }
            else
            {
                worksheet.Cells["J56"].PutValue("Not Used");
            }

            // Both snapshot savings figures are written as they are, with no "Not Used"
            // substitution, so a zero shows as 0.
            worksheet.Cells["J57"].PutValue(summaryInformation.SnapSavingsEff);
            worksheet.Cells["J58"].PutValue(summaryInformation.SnapSavingsFull);

            SheetStyles.AddComments(worksheet, "I59", Properties.Resources.AverageNumberOfSnapshotsDays);
            if (summaryInformation.NumberOfSnapVolumes > 0)
            {
                // Gives the average number of snapshot days per snapshot-enabled volume.
                // Converting SnapDays to double forces floating-point division, so 45 days over 4
                // volumes gives 11.25 rather than 11. The volume-count test above keeps a zero
                // divisor out.
                worksheet.Cells["J59"].PutValue(Convert.ToDouble(summaryInformation.SnapDays) / summaryInformation.NumberOfSnapVolumes);
            }
            else
            {
                worksheet.Cells["J59"].PutValue("Not Used");
            }

            SheetStyles.AddComments(worksheet, "I60", Properties.Resources.AverageSpaceSonsumedBySnapshots);
            if (summaryInformation.SnapSpace > 0)
            {
                worksheet.Cells["J60"].PutValue(summaryInformation.SnapSpace);
            }
            else
            {
                worksheet.Cells["J60"].PutValue("Not Used");
            }

            worksheet.Cells["J61"].PutValue(summaryInformation.TotalSaving);
            SheetStyles.AddComments(worksheet, "J61", Properties.Resources.TotalSaving);
            worksheet.Cells["J62"].PutValue(summaryInformation.TotalExtremeSaving);
            SheetStyles.AddComments(worksheet, "J62", Properties.Resources.TotalSavingComparedToFullBackups);
            #endregion
            #region Area 2

            // Each disk type is shown as a fraction of TotalDiskCapacity. For example, 30 TB of FC
            // out of 120 TB total gives 0.25. TotalDiskCapacity must be nonzero here, whereas
            // GenerateOnePager checks it before computing its SATA share.
            worksheet.Cells["D141"].PutValue(summaryInformation.TotalFCDiskCapacity / summaryInformation.TotalDiskCapacity);
            worksheet.Cells["E141"].PutValue(summaryInformation.TotalSATADiskCapacity / summaryInformation.TotalDiskCapacity);
            worksheet.Cells["F141"].PutValue(summaryInformation.TotalVSeriesCapacity / summaryInformation.TotalDiskCapacity);
            #endregion

            #region Area 3
            // Splits SAN usage between FCP and iSCSI, so the two cells sum to 1. The FCP share
            // goes to row 202 and the iSCSI share to row 201. If both usages are zero, the
            // floating-point division yields NaN rather than throwing.
            double totalProtoUsage = summaryInformation.SANUsageFCP + summaryInformation.SANUsageISCSI;
            worksheet.Cells["E202"].PutValue(summaryInformation.SANUsageFCP / totalProtoUsage);
            worksheet.Cells["E201"].PutValue(summaryInformation.SANUsageISCSI / totalProtoUsage);
            #endregion
            //End version 1.3
            #region Area 5

            worksheet.Cells["D72"].PutValue(summaryInformation.Total_Usage_Capacity);
            // Row 72 holds the same total usage for the current column D and the three scenario
            // columns E to G. In row 77, D holds raw capacity while E to G hold each scenario's
            // derived total.
            worksheet.Cells["E72"].PutValue(summaryInformation.Total_Usage_Capacity);
            worksheet.Cells["F72"].PutValue(summaryInformation.Total_Usage_Capacity);
            worksheet.Cells["G72"].PutValue(summaryInformation.Total_Usage_Capacity);

             
            worksheet.Cells["D77"].PutValue(summaryInformation.Raw);

            

            // Every scenario starts from the data in use plus the efficient snapshot savings.
            double totalUsed = summaryInformation.Total_Usage_Capacity + summaryInformation.SnapSavingsEff;

            // Treats totalUsed as the remaining share of a larger total. The divisor equals 0.9 *
            // 0.985 * (1 - f), with f = 0.125 in column E, 0.25 in F and 0.5 in G; here 0.8865 *
            // 0.875 = 0.7756875. The four parts therefore add back up to the total: 0.8865 * f +
            // 0.0135 + 0.1 + 0.8865 * (1 - f) = 1. For totalUsed = 7.756875 this gives E77 = 10,
            // E74 = 1.108125, E75 = 0.135 and E76 = 1.
            double raidgroup_snap_unusable = totalUsed / 0.7756875;
            double raidgroup_snap_usable = raidgroup_snap_unusable * 0.9 * 0.985 * 0.125;
            double raidgroup_vol_unusable = raidgroup_snap_unusable * 0.9 * 0.015;
            double raidgroup_offline_unusable = raidgroup_snap_unusable * 0.1;
            
            // Row 73 repeats the snapshot savings in each scenario column. Rows 74 to 76 take the
            // three computed parts, and row 77 takes the column total they add up to together with
            // totalUsed.
            worksheet.Cells["E73"].PutValue(summaryInformation.SnapSavingsEff);
            worksheet.Cells["E74"].PutValue(raidgroup_snap_usable);
            worksheet.Cells["E75"].PutValue(raidgroup_vol_unusable);
            worksheet.Cells["E76"].PutValue(raidgroup_offline_unusable);
            worksheet.Cells["E77"].PutValue(raidgroup_snap_unusable);

            // Same split with f = 0.25, since 0.8865 * 0.75 = 0.664875. The usable snapshot part
            // is therefore a quarter of 0.8865 times the column total.
            raidgroup_snap_unusable = totalUsed / 0.664875;
            raidgroup_snap_usable = raidgroup_snap_unusable * 0.9 * 0.985 * 0.25;
            raidgroup_vol_unusable = raidgroup_snap_unusable * 0.9 * 0.015;
            raidgroup_offline_unusable = raidgroup_snap_unusable * 0.1;

            worksheet.Cells["F73"].PutValue(summaryInformation.SnapSavingsEff);
            worksheet.Cells["F74"].PutValue(raidgroup_snap_usable);
            worksheet.Cells["F75"].PutValue(raidgroup_vol_unusable);
            worksheet.Cells["F76"].PutValue(raidgroup_offline_unusable);
            worksheet.Cells["F77"].PutValue(raidgroup_snap_unusable);

            // Same split with f = 0.5, since 0.8865 * 0.5 = 0.44325. The column total is therefore
            // about 2.26 times totalUsed.
            raidgroup_snap_unusable = totalUsed / 0.44325;
            raidgroup_snap_usable = raidgroup_snap_unusable * 0.9 * 0.985 * 0.5;
            raidgroup_vol_unusable = raidgroup_snap_unusable * 0.9 * 0.015;
            raidgroup_offline_unusable = raidgroup_snap_unusable * 0.1;

            worksheet.Cells["G73"].PutValue(summaryInformation.SnapSavingsEff);
            worksheet.Cells["G74"].PutValue(raidgroup_snap_usable);
            worksheet.Cells["G75"].PutValue(raidgroup_vol_unusable);
            worksheet.Cells["G76"].PutValue(raidgroup_offline_unusable);
            worksheet.Cells["G77"].PutValue(raidgroup_snap_unusable);
             

            #endregion

            #region ValueStreamSummary - Savings

            // Energy prices are stored exactly as passed, with no conversion or range check.
            worksheet.Cells["D96"].PutValue(costOfKWPerHour);
            worksheet.Cells["D97"].PutValue(costOfTherm);

            #endregion
        }
    }
}
