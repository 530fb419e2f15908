/*
 * Fills the 1-Pager sheet with short savings texts in column N and a block of counts and ratios in
 * rows 142 to 151, all from the same summary. Each savings cell gets a rounded TB string, or an
 * empty string when the feature shows no savings, so unused features leave blank cells rather than
 * zeros. The snapshot and total cells combine several fields. The ratio cells are written only
 * when their divisor is positive; otherwise they are not touched.
 */
using System;

using Aspose.Cells;



namespace GaldaLor.Synergy.SEA.ReportEngine
{
    /// <summary>
    /// This class populates the OnePager tab
    /// </summary>
    /// 
    public class GenerateOnePager
    {

        public GenerateOnePager(Workbook workbook, ReportSummaryInformation summaryInformation, string customerName)
        {
            //version 1.3 - improve tab

            Worksheet worksheet = workbook.Worksheets["1-Pager"];

            double sSavings = 0.0d, fSavings = 0.0d;
            string txt = string.Empty;
            double oldVersionSavings = 0.0d;
            double daysAvg = 0.0d, avgSpace = 0.0d, sUsage = 0.0d, fUsage = 0.0d, tSaving = 0.0d;
            
            worksheet.Cells["B2"].PutValue("1-Pager for " + customerName);

            #region 1.3


            #region value streaming

            //value streaming
            if (summaryInformation.DedupeSavings > 0)
            {
                // Rounding to two decimals happens before the TB suffix is appended, so 3.456
                // becomes "3.46 TB".
                txt = Math.Round(summaryInformation.DedupeSavings, 2) + " TB";
            }
            else
            {
                txt = string.Empty;
            }
            worksheet.Cells["N27"].PutValue(txt);

            // Volume and LUN thin provisioning savings are shown as one combined figure.
            if (summaryInformation.ThinProvSavings + summaryInformation.LunThinSavings > 0)
            {
                txt = Math.Round((summaryInformation.ThinProvSavings +
                        summaryInformation.LunThinSavings), 2) + " TB";
            }
            else
            {
                txt = string.Empty;
            }
            worksheet.Cells["N29"].PutValue(txt);

            
            if (summaryInformation.FlexCloneSavings > 0)
            {
                txt = Math.Round(summaryInformation.FlexCloneSavings, 2) + " TB";
            }
            else
            {
                txt = string.Empty;
            }
            worksheet.Cells["N31"].PutValue(txt);

            // Average snapshot days per volume, set to 0 when no volume has snapshots. A zero
            // average sends the code to the blanking branch below.
            daysAvg = summaryInformation.NumberOfSnapVolumes > 0
                ? Convert.ToDouble(summaryInformation.SnapDays) / summaryInformation.NumberOfSnapVolumes
                : 0.0d;
            avgSpace = summaryInformation.SnapSpace; 
            sSavings = summaryInformation.SnapSavingsEff;
            fSavings = summaryInformation.SnapSavingsFull;

            if (daysAvg > 0)
            {
                sUsage = daysAvg;
                // SnapSpace is a fraction shown as a percentage, so 0.12 prints 12%.
                fUsage = avgSpace * 100;

                txt = "Average of " + Math.Round(sUsage, 2) + " days of backups, kept for " +
                        Math.Round(fUsage, 2) + "% space";

                worksheet.Cells["N33"].PutValue(txt);

                // N34 is written only when snapshots are in use and at least one savings figure is
                // positive. Otherwise it keeps whatever the sheet already held.
                if (summaryInformation.SnapSavingsEff > 0 || summaryInformation.SnapSavingsFull > 0)
                {
                    txt = Math.Round(summaryInformation.SnapSavingsEff, 2) + "TB - " +
                           Math.Round(summaryInformation.SnapSavingsFull, 2) + " TB";
                    worksheet.Cells["N34"].PutValue(txt);
                }
            }
            else
            {
                txt = string.Empty;
                worksheet.Cells["N33"].PutValue(txt);   worksheet.Cells["N34"].PutValue(txt);
            }

            // N43 sums dedupe, volume thin, LUN thin and snapshot savings, leaving FlexClone out.
            // When full savings exceed efficient savings it shows a range: for example, dedupe 2,
            // thin 1, LUN thin 0.5, efficient 1 and full 3 gives "4.5 TB - 6.5 TB". Otherwise it
            // shows one figure.
            if (fSavings > sSavings)
            {
                oldVersionSavings = summaryInformation.DedupeSavings + 
                    summaryInformation.ThinProvSavings + summaryInformation.LunThinSavings + sSavings;
                tSaving = summaryInformation.DedupeSavings + summaryInformation.ThinProvSavings + summaryInformation.LunThinSavings + fSavings;
                txt = Math.Round(oldVersionSavings, 2) + " TB - " + Math.Round(tSaving, 2) + " TB";

            }
            else
            {
                oldVersionSavings = summaryInformation.DedupeSavings + summaryInformation.ThinProvSavings +
                    summaryInformation.LunThinSavings + sSavings;
                txt = Math.Round(oldVersionSavings, 2) + " TB";
            }
            worksheet.Cells["N43"].PutValue(txt);

            
            #endregion

            #region Version 8 area highlights

           
            worksheet.Cells["D142"].PutValue(summaryInformation.Raw);
            worksheet.Cells["E142"].PutValue(summaryInformation.Total_Usage_Capacity);
            // Shows usage as a percentage of raw, written only when raw is positive.
            if (summaryInformation.Raw > 0)
            {
                txt = Math.Round(((summaryInformation.Total_Usage_Capacity / summaryInformation.Raw) * 100), 2) + "%";
                worksheet.Cells["N45"].PutValue(txt);
            }
             
            double tValue = 0.0d;
            // Each ratio is rounded to two decimals and written only when its denominator is
            // positive. For example, NumberOfRaidDP of 3 over 4 aggregates gives 0.75.
            if (summaryInformation.NumberOfAggregates > 0)
            {
                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfRaidDP) / Convert.ToDouble(summaryInformation.NumberOfAggregates), 2);
                worksheet.Cells["E145"].PutValue(tValue);
            }
             
            if (summaryInformation.TotalDiskCapacity > 0)
            {
                tValue = Math.Round((summaryInformation.TotalSATADiskCapacity / summaryInformation.TotalDiskCapacity), 2);
                worksheet.Cells["E146"].PutValue(tValue);
            }

            // The five volume ratios share this one NumberOfVolumes check, so with zero volumes
            // none of E147 to E151 is written.
            if (summaryInformation.NumberOfVolumes > 0)
            {
                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfSnapVolumes) / Convert.ToDouble(summaryInformation.NumberOfVolumes), 2);
                worksheet.Cells["E147"].PutValue(tValue);
                
                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfDedupeVolumes) / Convert.ToDouble(summaryInformation.NumberOfVolumes), 2);
                worksheet.Cells["E148"].PutValue(tValue);

                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfThinVolumes) / Convert.ToDouble(summaryInformation.NumberOfVolumes), 2);
                worksheet.Cells["E149"].PutValue(tValue);

                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfCloneVolumes) / Convert.ToDouble(summaryInformation.NumberOfVolumes), 2);
                worksheet.Cells["E150"].PutValue(tValue);
                 
                tValue = Math.Round(Convert.ToDouble(summaryInformation.NumberOfSnapMirror) / Convert.ToDouble(summaryInformation.NumberOfVolumes), 2);
                worksheet.Cells["E151"].PutValue(tValue);
            }
             
            #endregion
            #endregion

        }
    }
}
