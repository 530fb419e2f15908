/*
 * Writes the Efficiency Report Highlights sheet as a bulleted list of sentences, with a * in
 * column B and the text in column C of each row. A running row counter, curLine, moves through
 * three fixed blocks (capacity, savings, snapshots) and then a variable list of recommendations,
 * so later rows depend on which branches ran earlier. Four flags set while writing the savings
 * lines decide which recommendations are appended at the end. Every figure is rounded to two
 * decimals inside the text, and every percentage is taken against raw capacity.
 */
using System;

using Aspose.Cells;



namespace GaldaLor.Synergy.SEA.ReportEngine
{
    /// <summary>
    /// This class creates the tab with High Level information
    /// </summary>
    public class GenerateHighLevelSummary
    {

        /// <summary>
        /// Builds the whole sheet in the constructor. Raw should be nonzero, because every
        /// percentage in the first block divides by it.
        /// </summary>
        public GenerateHighLevelSummary(Workbook workBook, ReportSummaryInformation summaryInformation)
        {
            //version 1.3 - improve tab
            Worksheet worksheet = workBook.Worksheets["Efficiency Report Highlights"];

            // curLine is an offset to 1-based sheet rows. The first block writes rows 8 to 12 as
            // curLine + 1 to curLine + 5.
            int curLine = Convert.ToInt32(7);
            double used = 0, percent = 0;

            // These flags record which features show no savings, so that the recommendation block
            // at the end can suggest enabling them.
            Boolean noDedupe = false;
            Boolean noThin = false;
            Boolean noSnaps = false;
            Boolean noClone = false;


            worksheet.Cells["B" + Convert.ToInt32(curLine + 1)].PutValue("*");
            string txt = "Total RAW capacity attached to the GaldaLor storage infrastructure is " +
                    Math.Round(summaryInformation.Raw, 2) + "TB";
            worksheet.Cells["C" + Convert.ToInt32(curLine + 1)].PutValue(txt);


            // Each capacity line pairs a TB sum with its share of raw. For example, 30 TB
            // allocated efficient plus 20 TB available physical on 100 TB raw prints 50TB and 50%.
            used = (summaryInformation.AllocatedEfficient + summaryInformation.AllocatedAvailablePhy);
            percent = used / summaryInformation.Raw * 100;

            txt = "Total capacity which is either allocated or physically available for allocation is " +
               Math.Round(used, 2) + "TB which represents " + Math.Round(percent, 2) + "% of RAW capacity";
            worksheet.Cells["B" + Convert.ToInt32(curLine + 2)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 2)].PutValue(txt);

            // Uses the same allocated figure with efficient available capacity in place of
            // physical, giving the same ratio as P62 on the dashboard but as a percentage.
            used = (summaryInformation.AllocatedEfficient + summaryInformation.OverallAllocAvailableEff);
            percent = used / summaryInformation.Raw * 100;

            txt = "Assuming over provisioning is enabled and current allocation pattern is used, total capacity that would likely be allocated could reach " +
                    Math.Round(used, 2) + "TB which represents " + Math.Round(percent, 2) + "% of RAW";
            worksheet.Cells["B" + Convert.ToInt32(curLine + 3)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 3)].PutValue(txt);

            used = (summaryInformation.VolumeUsedEff + summaryInformation.AvailPhy);
            percent = used / summaryInformation.Raw * 100;

            txt = "Total amount of data stored and amount of space available to be used is " +
                    Math.Round(used, 2) + "TB which represents " + Math.Round(percent, 2) + "% of RAW capacity";
            worksheet.Cells["B" + Convert.ToInt32(curLine + 4)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 4)].PutValue(txt);

            // Uses the same terms as the dashboard's E62 ratio, expressed here as a percentage of
            // raw.
            used = (summaryInformation.VolumeUsedEff + summaryInformation.OverallAvailableEff);
            percent = used / summaryInformation.Raw * 100;

            txt = "Should available capacity be used to store data that matches the average data pattern stored so far, total amount of data stored could reach " +
                    Math.Round(used, 2) + "TB which represents " + Math.Round(percent, 2) + "% of RAW capacity";
            worksheet.Cells["B" + Convert.ToInt32(curLine + 5)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 5)].PutValue(txt);



            // Leaves one blank row, so the savings block starts at row 15.
            curLine += Convert.ToInt32(7);

            //deduption
            if (summaryInformation.DedupeSavings <= 0)
            {
                noDedupe = true;
                txt = "Deduplication is not currently being used";
            }
            else
            {
                // DedupeAverage is treated as a fraction, so 0.35 prints as 35%. DedupeSavings is
                // printed as a TB amount.
                used = summaryInformation.DedupeAverage * 100;
                percent = summaryInformation.DedupeSavings;

                txt = "The average deduplication savings for volumes for which dedupe is enabled is " +
                       Math.Round(used, 2) + "% totaling savings of " +
                       Math.Round(percent, 2) + "TB of usable capacity";
            }
            worksheet.Cells["B" + Convert.ToInt32(curLine + 1)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 1)].PutValue(txt);

            //flexclone
            worksheet.Cells["B" + Convert.ToInt32(curLine + 2)].PutValue("*");
            // The bullet written just above applies to both branches, so row curLine + 2 always
            // gets a *.
            if (summaryInformation.FlexCloneSavings <= 0)
            {
                noClone = true;
                worksheet.Cells["C" + Convert.ToInt32(curLine + 2)].PutValue("FlexClone is not currently being used");
            }
            else
            {
                worksheet.Cells["C" + Convert.ToInt32(curLine + 2)].PutValue("Current savings due to using GaldaLor's Vol FlexClone technology is " +
                       Math.Round(summaryInformation.FlexCloneSavings, 2) + "TB");
            }


            //thinking provisioning
            used = 0;
            percent = 0;
            // Thin provisioning counts as unused only when both volume and LUN savings are zero or
            // negative. Otherwise their sum is reported; for example, 1.2 plus 0.3 prints 1.5TB.
            if (summaryInformation.ThinProvSavings <= 0 && summaryInformation.LunThinSavings <= 0)
            {
                noThin = true;
                txt = "Thin provisioning is not currently being used";
            }
            else
                txt = "Current savings due to volume and LUN thin provisioning (over-allocation) is " +
                       Math.Round((summaryInformation.ThinProvSavings + summaryInformation.LunThinSavings), 2) + "TB";


            worksheet.Cells["B" + Convert.ToInt32(curLine + 3)].PutValue("*");
            worksheet.Cells["C" + Convert.ToInt32(curLine + 3)].PutValue(txt);


            //space savings
            curLine += Convert.ToInt32(5);
            // curLine is now 19, so the snapshot lines use rows 20 and 21. SnapDays is divided by
            // NumberOfSnapVolumes below to give a per-volume average.
            double usedAvg = summaryInformation.SnapDays;
            double percSpace = summaryInformation.SnapSpace;

            // The no-snapshot test checks SnapDays, not the volume count. NumberOfSnapVolumes must
            // therefore be nonzero whenever SnapDays is positive.
            if (usedAvg <= 0)
            {
                noSnaps = true;
                txt = "On-line Snapshot backups are not currently being used";

                worksheet.Cells["C" + Convert.ToInt32(curLine + 1)].PutValue(txt);
                // Clears the second snapshot row in both columns. curLine then advances to 22.
                worksheet.Cells["C" + Convert.ToInt32(curLine + 2)].PutValue(string.Empty);
                worksheet.Cells["B" + Convert.ToInt32(curLine + 2)].PutValue(string.Empty);
                curLine += Convert.ToInt32(3);
            }
            else
            {
                // Example: SnapDays of 60 over 8 volumes gives 7.5 days, and a SnapSpace of 0.12
                // prints 12%.
                used = usedAvg / summaryInformation.NumberOfSnapVolumes;
                percent = percSpace * 100;

                txt = "The average number of days Snapshots are maintained for volumes for which snaphots are enabled is " +
                       Math.Round(used, 2) + " days";
                worksheet.Cells["C" + Convert.ToInt32(curLine + 1)].PutValue(txt);
                txt = "The storage cost for keeping those " + Math.Round(used, 2) + " days of on-line backups is " +
                       Math.Round(percent, 2) + "% of the amount of data protected";
                worksheet.Cells["B" + Convert.ToInt32(curLine + 2)].PutValue("*");
                worksheet.Cells["C" + Convert.ToInt32(curLine + 2)].PutValue(txt);

                // Advances curLine to 23, one row further than the no-snapshot branch.
                // Recommendations therefore start at row 24 here and at row 23 in the other
                // branch.
                curLine += Convert.ToInt32(4);
            }

            // Recommendations are written only if one of these six conditions holds. Each line
            // increments curLine before writing, so the rows follow in the order below with no
            // gaps.
            if (noDedupe || noThin || noSnaps || noClone || summaryInformation.WhatIfThin > 0 || summaryInformation.TotalReservedSpace > 0)
            {
                if (summaryInformation.TotalReservedSpace > 0)
                {
                    curLine++;
                    // TotalReservedSpace is divided by 1073741824 before being printed as TB,
                    // unlike the figures above, which are printed as stored.
                    txt = "Currently " + Math.Round((summaryInformation.TotalReservedSpace / 1073741824), 2) + "TB of space is allocated for LUN space reservation. That capacity could be reclaimed by disabling space reservation and enabling volume autogrow and/or snapshots autodelete";
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue(txt);
                }

                // WhatIfThin is scaled by the same divisor and is shown only when it is positive.
                if (summaryInformation.WhatIfThin > 0)
                {
                    curLine++;
                    txt = "It is estimated that AT LEAST " + Math.Round((summaryInformation.WhatIfThin / 1073741824), 2) +
                        "TB of space can be reclaimed by enabling thin provisioning on volumes that are currently not thin provisioned";
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue(txt);
                }

                if (noDedupe)
                {
                    curLine++;
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue("Additional space savings could be achieved by enabling deduplication");
                }

                if (noClone)
                {
                    curLine++;
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue("Additional space savings could be achieved by leveraging FlexClones for redundant copies of datasets");
                }

                if (noThin)
                {
                    curLine++;
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue("Additional space savings could be achieved by enabling Volumes and/or LUN Thin Provisioning");
                }

                if (noSnaps)
                {
                    curLine++;
                    worksheet.Cells["B" + Convert.ToInt32(curLine)].PutValue("*");
                    worksheet.Cells["C" + Convert.ToInt32(curLine)].PutValue("Improved storage optimization as well as increased data availability could be achieved by enabling on-line Snapshots");
                }
            }
            //End version 1.3
        }
    }
}
