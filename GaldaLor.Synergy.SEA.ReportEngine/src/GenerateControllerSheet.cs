/*
 * Builds one worksheet per storage system inside a shared workbook and adds that system's figures
 * to a shared summary object. The constructor runs a fixed sequence: header block, aggregate
 * table, volume table, disk table, license table, then the capacity analysis block. Each section
 * starts from the cellNumber row cursor left by the one before and advances it. GenerateDisk
 * stores a recommended spare count on each disk detail that the capacity analysis later reads, and
 * the capacity analysis rewrites LUN fields on the volumes in place, so the sections cannot be
 * reordered freely. Nearly every summary value is added to rather than set, so building several
 * sheets with one summary object gives workbook-wide totals.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using Aspose.Cells;
using GaldaLor.Synergy.SEA.Model;
using System.Drawing;

namespace GaldaLor.Synergy.SEA.ReportEngine
{
    /// <summary>
    /// All work happens in the constructor. The private methods share the two properties and the
    /// row cursor, and they depend on running in the order the constructor calls them.
    /// </summary>
    public class GenerateControllerSheet
    {
        /// <summary>
        /// Source of every value written. Its Volumes and DiskDetails entries are also modified by
        /// GenerateDisk and GenerateCapacityAnalysisDetails.
        /// </summary>
        private StorageSystem StorageSystem { get; set; }
        /// <summary>
        /// Shared across sheets. Counters and totals here are incremented rather than set, except
        /// TotalVolumeAvailable, which GenerateAggregateDetails assigns.
        /// </summary>
        private ReportSummaryInformation SummaryInformation { get; set; }
        /// <summary>
        /// One-based row cursor shared by all sections. Each section starts from the value the
        /// previous one left. GenerateAggregateDetails resets it to 8, so this initial value is
        /// never read.
        /// </summary>
        int cellNumber = 8;

        /// <summary>
        /// Generate Report Workbook
        /// </summary>
        /// <param name="workBook">Output Workbook</param>
        /// <param name="summaryInformation">Overall summary form Illustrator</param>
        /// <param name="storageSystem">Summary of Controller data</param>
        public GenerateControllerSheet(Workbook workBook, ReportSummaryInformation summaryInformation, StorageSystem storageSystem)
        {
            // Create Controller sheet for Report Output
            StorageSystem = storageSystem;
            SummaryInformation = summaryInformation;
            // Named after the serial number so each system gets its own tab. Worksheets.Add
            // appends the new sheet at the end of the collection.
            Worksheet sheet = workBook.Worksheets.Add(string.Format("EfficiencyData-{0}", storageSystem.SerialNumber));
            Worksheets worksheetCollection = workBook.Worksheets;
            // Takes whatever sheet sits at index 4 after the add and moves it to index 5. The
            // workbook must already hold at least five sheets for these indexes to exist.
            Worksheet tempSheet = worksheetCollection[4];
            tempSheet.Move(5);
            // Sections are written top to bottom on the sheet. GenerateDisk must run before the
            // capacity analysis because it fills SpareBestPractice. The volume table must also
            // come first, because the capacity pass overwrites LUN fields that the table displays.
            GenerateControllerDetails(sheet);
            GenerateAggregateDetails(sheet);
            GenerateVolumesDetails(sheet);
            GenerateDisk(sheet);
            GerateLicences(sheet);
            GenerateCapacityAnalysisDetails(workBook, sheet);
            // Runs last so column widths reflect every value written, including the block copied
            // from the dashboard.
            sheet.AutoFitColumns();
        }

        /// <summary>
        /// Generate Controller Details
        /// </summary>
        /// <param name="sheet"></param>
        private void GenerateControllerDetails(Worksheet sheet)
        {
            // Fixed five-row label block in column B, with the values in column C, above the
            // aggregate table that begins at row 7.
            sheet.Cells["B" + 1].PutValue("Host Name:");
            sheet.Cells["B" + 2].PutValue("FAS Model:");
            sheet.Cells["B" + 3].PutValue("Serial Number:");
            sheet.Cells["B" + 4].PutValue("Data ONTAP Version:");
            sheet.Cells["B" + 5].PutValue("Based on ASUP Dated:");
            
            sheet.Cells["C" + 1].PutValue(StorageSystem.HostName);

            sheet.Cells["C" + 2].PutValue(StorageSystem.Model);

            // The serial cell also gets a hyperlink and a blue single-underline font. The font is
            // applied by reading the cell's style, changing it and writing it back with SetStyle.
            sheet.Cells["C" + 3].PutValue(StorageSystem.SerialNumber.ToString());
            sheet.Hyperlinks.Add("C" + 3, 1, 1, "http://products.example/installed_product_details.php?serial=" + StorageSystem.SerialNumber);
            Style serialCellStyle = sheet.Cells["C" + 3].GetStyle();
            serialCellStyle.Font.Color = Color.Blue;
            serialCellStyle.Font.Underline = FontUnderlineType.Single;
            sheet.Cells["C" + 3].SetStyle(serialCellStyle);

            sheet.Cells["C" + 4].PutValue(StorageSystem.Version);
            // Only the date part of GenerationDate is written, formatted by the current culture's
            // short date pattern.
            sheet.Cells["C" + 5].PutValue(StorageSystem.GenerationDate.ToShortDateString());

            Cells cells = sheet.Cells;
            // Bolds the whole B1:C5 block. The StyleFlag limits ApplyStyle to the bold setting, so
            // other formatting on these cells, such as the serial cell's link font, is kept.
            Range range = cells.CreateRange("B1", "C5");
            Style style = sheet.Cells["B1"].GetStyle();
            style.Font.IsBold = true;

            StyleFlag styleFlag = new StyleFlag();
            styleFlag.FontBold = true;
            range.ApplyStyle(style, styleFlag);
        }

        /// <summary>
        /// Generate Aggregate Details
        /// </summary>
        /// <param name="sheet"></param>
        private void GenerateAggregateDetails(Worksheet sheet)
        {
            // The header sits on row 7 and data starts on row 8, regardless of the controller
            // block above.
            cellNumber = 8;
            // Summed in KB across all aggregates and stored in the summary unscaled at the end.
            double TotalVolumeAvailable = 0;
            sheet.Cells["B" + (cellNumber - 1)].PutValue("Aggregate Name");
            sheet.Cells["C" + (cellNumber - 1)].PutValue("Allocated(MB)");
            sheet.Cells["D" + (cellNumber - 1)].PutValue("Used(MB)");
            sheet.Cells["E" + (cellNumber - 1)].PutValue("Avail(MB)");
            sheet.Cells["F" + (cellNumber - 1)].PutValue("Avail in Volumes(MB)");
            sheet.Cells["G" + (cellNumber - 1)].PutValue("Aggregate Type");
            sheet.Cells["H" + (cellNumber - 1)].PutValue("RAID-DP?");
            foreach (Aggregate aggregate in StorageSystem.Aggregates)
            {
                double aggregateAvailableVol = 0;
                // Volumes are matched to an aggregate by exact name string. A volume that names an
                // aggregate not in the list is never counted here.
                IEnumerable<Volume> volumes = StorageSystem.Volumes.Where(vol => vol.Aggregate == aggregate.Name);
                foreach (var vol in volumes)
                {
                    // Only non-thin volumes add free space to the Avail in Volumes column.
                    // Example: thick volumes with 2048 KB and 1024 KB free plus a thin one with
                    // 4096 KB give 3072 KB, shown as 3.
                    if (!vol.IsThin)
                    {
                        aggregateAvailableVol += vol.AvailableInKB;
                    }
                }

                TotalVolumeAvailable += aggregateAvailableVol;
                sheet.Cells["B" + (cellNumber)].PutValue(aggregate.Name);
                // Allocated is derived as available plus used, then scaled from KB to MB by
                // dividing by 1024. Example: 1,048,576 KB available and 524,288 KB used shows
                // 1536.
                sheet.Cells["C" + (cellNumber)].PutValue((aggregate.AvailableInKB + aggregate.UsedInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "C" + (cellNumber));
                sheet.Cells["D" + (cellNumber)].PutValue((aggregate.UsedInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "D" + (cellNumber));
                sheet.Cells["E" + (cellNumber)].PutValue((aggregate.AvailableInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "E" + (cellNumber));
                sheet.Cells["F" + (cellNumber)].PutValue((aggregateAvailableVol) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "F" + (cellNumber));
                sheet.Cells["G" + (cellNumber)].PutValue(aggregate.Type);
                if (aggregate.IsRaidDP)
                    sheet.Cells["H" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["H" + (cellNumber)].PutValue("NO");
                cellNumber++;
            }

            // Styles the header row and borders the table from row 7 down to the last data row.
            // With no aggregates the border covers only the header.
            if (cellNumber - 1 >= 3)
            {
                SheetStyles.SetHeaderRowStyle(sheet, "B7", "H7", 12.5);
                SheetStyles.SetBorderStyle(sheet, "B7", ("H" + (cellNumber - 1)));
            }

            // Assigned, not added, so after several controllers the summary holds only the latest
            // controller's figure.
            SummaryInformation.TotalVolumeAvailable = TotalVolumeAvailable;
            // FillNotes receives the first row after the table. The increment afterwards and the
            // next section's +3 place the next header further down. Example: two aggregates fill
            // rows 8 and 9, notes start at row 10, and the volume header lands on row 13.
            SheetStyles.FillNotes(sheet, "B", cellNumber, 2, 1, 3);
            cellNumber++;
        }

        /// <summary>
        /// Generate Volumes Details
        /// </summary>
        /// <param name="sheet"></param>
        private void GenerateVolumesDetails(Worksheet sheet)
        {
            // Reserved LUN space in KB for this controller's non-NAS volumes. It is added to the
            // summary once, after the loop.
            double TotalReservedSpace = 0;
            // The header goes on cellNumber - 1 and data starts at cellNumber, so borderStart - 1
            // is the header row used when drawing the border.
            cellNumber = cellNumber + 3;
            int borderStart = cellNumber;
            SheetStyles.SetHeaderRowStyle(sheet, "B" + (cellNumber - 1), "Y" + (cellNumber - 1), 14);
            sheet.Cells["B" + (cellNumber - 1)].PutValue("Volume Name");
            sheet.Cells["C" + (cellNumber - 1)].PutValue("Allocated (MB)");
            sheet.Cells["D" + (cellNumber - 1)].PutValue("Used - Data (MB)");
            sheet.Cells["E" + (cellNumber - 1)].PutValue("Used - Snapshots (MB)");
            sheet.Cells["F" + (cellNumber - 1)].PutValue("Avail (MB)");
            sheet.Cells["G" + (cellNumber - 1)].PutValue("Dedupe Enabled?");
            sheet.Cells["H" + (cellNumber - 1)].PutValue("Dedupe Savings (MB)");
            sheet.Cells["I" + (cellNumber - 1)].PutValue("Snapshots Used?");
            sheet.Cells["J" + (cellNumber - 1)].PutValue("Number of Snapshots");
            sheet.Cells["K" + (cellNumber - 1)].PutValue("Number of Days Snapshots Are Kept For");
            sheet.Cells["L" + (cellNumber - 1)].PutValue("Luns Thin Provisioned?");
            sheet.Cells["M" + (cellNumber - 1)].PutValue("Full Luns Size (MB)");
            sheet.Cells["N" + (cellNumber - 1)].PutValue("Space in LUN Reserve (MB)");
            sheet.Cells["O" + (cellNumber - 1)].PutValue("Vol Thin Provisioned?");
            sheet.Cells["P" + (cellNumber - 1)].PutValue("Vol Thin Provisioning Type");
            sheet.Cells["Q" + (cellNumber - 1)].PutValue("Is a Clone?");
            sheet.Cells["R" + (cellNumber - 1)].PutValue("Actually Used (MB)");
            sheet.Cells["S" + (cellNumber - 1)].PutValue("Is a FlexCache?");
            sheet.Cells["T" + (cellNumber - 1)].PutValue("Is SnapLocked?");
            sheet.Cells["U" + (cellNumber - 1)].PutValue("Is SnapMirrored?");
            sheet.Cells["V" + (cellNumber - 1)].PutValue("Is SnapVaulted?");
            sheet.Cells["W" + (cellNumber - 1)].PutValue("Volume Type");
            sheet.Cells["X" + (cellNumber - 1)].PutValue("Application");
            sheet.Cells["Y" + (cellNumber - 1)].PutValue("Containing Aggregate");
            foreach (Volume volume in StorageSystem.Volumes)
            {
                // Summary counters are incremented per volume for every controller processed, so
                // they end up holding workbook-wide counts.
                SummaryInformation.NumberOfVolumes++;
                sheet.Cells["B" + (cellNumber)].PutValue("/vol/" + volume.Name + "/");
                sheet.Cells["C" + (cellNumber)].PutValue((volume.SizeInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "C" + (cellNumber));
                sheet.Cells["D" + (cellNumber)].PutValue((volume.DataUsedInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "D" + (cellNumber));
                // Snapshot usage is left blank when it is zero or negative, but the number style
                // is applied either way.
                if (volume.UsedBySnapshotInKB > 0)
                {
                    sheet.Cells["E" + (cellNumber)].PutValue((volume.UsedBySnapshotInKB) / 1024);
                }
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "E" + (cellNumber));
                sheet.Cells["F" + (cellNumber)].PutValue((volume.AvailableInKB) / 1024);
                SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "F" + (cellNumber));
                if (volume.IsDeduped)
                    sheet.Cells["G" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["G" + (cellNumber)].PutValue("NO");
                if (volume.SavedInKB > 0)
                {
                    sheet.Cells["H" + (cellNumber)].PutValue((volume.SavedInKB) / 1024);
                    SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "H" + (cellNumber));
                }
                // A volume counts as using snapshots only by its snapshot count. The retention
                // days in column K are written independently, whenever SnapDays is positive.
                if (volume.NumberOfSnaps > 0)
                {
                    sheet.Cells["I" + (cellNumber)].PutValue("YES");
                    SummaryInformation.NumberOfSnapVolumes++;
                    sheet.Cells["J" + (cellNumber)].PutValue(volume.NumberOfSnaps);
                }
                else
                {
                    sheet.Cells["I" + (cellNumber)].PutValue("NO");
                    sheet.Cells["J" + (cellNumber)].PutValue(string.Empty);
                }
                if (volume.SnapDays > 0)
                {
                    sheet.Cells["K" + (cellNumber)].PutValue((volume.SnapDays));
                }
                // LUN columns L to N and the reserved-space total are filled only for volumes
                // whose Type is not "NAS". Type must be non-null or Equals throws. NAS rows leave
                // those cells empty.
                if (!volume.Type.Equals("NAS"))
                {
                    if (volume.IsLunThin)
                        sheet.Cells["L" + (cellNumber)].PutValue("YES");
                    else
                        sheet.Cells["L" + (cellNumber)].PutValue("NO");

                    // Full LUN size is shown when the LUN is thin or the volume's ThinType is
                    // exactly "none". Otherwise the cell is cleared.
                    if (volume.IsLunThin == true || (!String.IsNullOrEmpty(volume.ThinType) && volume.ThinType.Equals("none")))
                    {
                        sheet.Cells["M" + (cellNumber)].PutValue((volume.LunFullSizeInKB) / 1024);
                    }
                    else
                    {
                        sheet.Cells["M" + (cellNumber)].PutValue(string.Empty);
                    }
                    // The reserve column is written for every non-NAS volume, zero included.
                    sheet.Cells["N" + (cellNumber)].PutValue((volume.LunReservedInKB) / 1024);
                    SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "M" + (cellNumber));
                    SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "N" + (cellNumber));
                    // Accumulated in KB, not MB, and added to the summary's TotalReservedSpace
                    // after the loop.
                    TotalReservedSpace = TotalReservedSpace + volume.LunReservedInKB;
                }

                if (volume.IsThin)
                    sheet.Cells["O" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["O" + (cellNumber)].PutValue("NO");
                // ThinType is written as given, even when empty.
                sheet.Cells["P" + (cellNumber)].PutValue(volume.ThinType);
                if (volume.IsClone)
                {
                    SummaryInformation.NumberOfCloneVolumes++;
                    sheet.Cells["Q" + (cellNumber)].PutValue("YES");
                }
                else
                    sheet.Cells["Q" + (cellNumber)].PutValue("NO");
                // Actually Used is filled only when CloneUsedInKB is positive and is left empty
                // otherwise.
                if (volume.CloneUsedInKB > 0)
                {
                    sheet.Cells["R" + (cellNumber)].PutValue((volume.CloneUsedInKB) / 1024);
                    SheetStyles.SetNumberStyleWithThousandSeparator(sheet, "R" + (cellNumber));
                }
                else
                {
                    sheet.Cells["R" + (cellNumber)].PutValue(string.Empty);
                }
                if (volume.IsFlexCache)
                    sheet.Cells["S" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["S" + (cellNumber)].PutValue("NO");
                if (volume.IsSnapLock)
                    sheet.Cells["T" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["T" + (cellNumber)].PutValue("NO");
                if (volume.IsSnapMirror)
                    sheet.Cells["U" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["U" + (cellNumber)].PutValue("NO");
                if (volume.IsSnapVault)
                    sheet.Cells["V" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["V" + (cellNumber)].PutValue("NO");
                sheet.Cells["W" + (cellNumber)].PutValue(volume.Type);
                sheet.Cells["X" + (cellNumber)].PutValue(volume.Application);
                sheet.Cells["Y" + (cellNumber)].PutValue(volume.Aggregate);

                // Application must be non-null. It is matched by case-sensitive substring, so a
                // volume whose text contains several keywords raises several application counters.
                if (volume.Application.Contains("VMware"))
                    SummaryInformation.NumberOfSMVI++;
                if (volume.Application.Contains("Oracle"))
                    SummaryInformation.NumberOfSMO++;
                if (volume.Application.Contains("Exchange"))
                    SummaryInformation.NumberOfSME++;
                if (volume.Application.Contains("MS-SQL"))
                    SummaryInformation.NumberOfSMSQL++;
                // A volume counts once as thin if either the volume or its LUN is thin.
                if (volume.IsThin || volume.IsLunThin)
                    SummaryInformation.NumberOfThinVolumes++;
                if (volume.IsSnapMirror)
                    SummaryInformation.NumberOfSnapMirror++;
                if (volume.IsSnapVault)
                    SummaryInformation.NumberOfSnapVaultVolumes++;
                if (volume.IsFlexCache)
                    SummaryInformation.NumberOfFlexCacheVolumes++;
                if (volume.IsSnapLock)
                    SummaryInformation.NumberOfSnapLockVolumes++;

                cellNumber++;

            }

            SummaryInformation.TotalReservedSpace += TotalReservedSpace;
            // The border spans from the header row to the last volume row.
            SheetStyles.SetBorderStyle(sheet, ("B" + (borderStart - 1)), ("Y" + (cellNumber - 1)));
            SheetStyles.FillNotes(sheet, "B", cellNumber, 2, 4, 7);
            cellNumber++;
        }

        /// <summary>
        /// Generate Disk Information.
        /// </summary>
        /// <param name="sheet"></param>
        private void GenerateDisk(Worksheet sheet)
        {
            // Same spacing as the volume table: the data starts three rows below the previous
            // cursor value, with the header one row above it.
            cellNumber = cellNumber + 3;
            int borderStart = cellNumber;
            SheetStyles.SetHeaderRowStyle(sheet, "B" + (cellNumber - 1), "F" + (cellNumber - 1), 14);
            sheet.Cells["B" + (cellNumber - 1)].PutValue("Disk Size");
            sheet.Cells["C" + (cellNumber - 1)].PutValue("# of Data Drives");
            sheet.Cells["D" + (cellNumber - 1)].PutValue("# of Parity Drives");
            sheet.Cells["E" + (cellNumber - 1)].PutValue("# of Spare Drives");
            sheet.Cells["F" + (cellNumber - 1)].PutValue("Recommended # of Spare Drives");

            double sum = 0;
            int tempSpare = 0;
            // Disk groups are listed from largest Raw size to smallest. The dictionary key is not
            // used.
            foreach (var item in StorageSystem.DiskDetails.OrderByDescending(d => d.Value.Raw))
            {
                var diskDetail = item.Value;
                tempSpare = 0;
                // Drive counts are narrowed with Convert.ToInt16, which throws OverflowException
                // for any count above 32767.
                sum = Convert.ToInt16(diskDetail.Data) + Convert.ToInt16(diskDetail.Parity) + Convert.ToInt16(diskDetail.Spare);
                if (sum > 0)
                {
                    // Recommended spares are 2 for up to 100 drives, plus one more for each
                    // started block of 84 drives beyond 100. Example: 150 drives gives 150 - 100 =
                    // 50, 50 / 84 ≈ 0.595, ceiling 1, so 3. Likewise 185 drives gives 4, 100
                    // drives gives 2 and 0 drives gives 0.
                    if (sum < 101)
                    {
                        tempSpare = 2;
                    }
                    else
                    {
                        sum = sum - 100;

                        tempSpare = 2 + Convert.ToInt16(Math.Ceiling(Convert.ToDecimal(sum / 84)));
                    }
                }
                sheet.Cells["B" + (cellNumber)].PutValue((diskDetail.Raw) + "GB");
                sheet.Cells["C" + (cellNumber)].PutValue(diskDetail.Data);
                sheet.Cells["D" + (cellNumber)].PutValue(diskDetail.Parity);
                sheet.Cells["E" + (cellNumber)].PutValue(diskDetail.Spare);
                sheet.Cells["F" + (cellNumber)].PutValue(tempSpare);

                // Stored on the shared disk detail so GenerateCapacityAnalysisDetails can compare
                // it with the actual spare count.
                diskDetail.SpareBestPractice = tempSpare;
                cellNumber++;
            }
            SheetStyles.SetBorderStyle(sheet, ("B" + (borderStart - 1)), ("F" + (cellNumber - 1)));
            SheetStyles.FillNotes(sheet, "B", cellNumber, 2, 8, 10);
            cellNumber++;
        }

        /// <summary>
        /// Generate Licenses Information.
        /// </summary>
        /// <param name="sheet"></param>
        private void GerateLicences(Worksheet sheet)
        {
            // Licenses follow the disk table with the same three-row spacing. This section calls
            // no FillNotes and skips the extra increment, so the capacity block is placed relative
            // to the row just after the last license.
            cellNumber = cellNumber + 3;
            int borderStart = cellNumber;
            SheetStyles.SetHeaderRowStyle(sheet, "B" + (cellNumber - 1), "C" + (cellNumber - 1), 14);
            sheet.Cells["B" + (cellNumber - 1)].PutValue("Installed License");
            sheet.Cells["C" + (cellNumber - 1)].PutValue("Temporary Key?");
            foreach (License license in StorageSystem.Licenses)
            {
                sheet.Cells["B" + (cellNumber)].PutValue(license.Name);
                if (license.IsTemporary)
                    sheet.Cells["C" + (cellNumber)].PutValue("YES");
                else
                    sheet.Cells["C" + (cellNumber)].PutValue("NO");
                cellNumber++;
            }
            SheetStyles.SetBorderStyle(sheet, ("B" + (borderStart - 1)), ("C" + (cellNumber - 1)));
        }

        /// <summary>
        /// Copies the dashboard's explanation block into this sheet and classifies every volume to
        /// build used, allocated and savings totals. It turns disk group counts into raw,
        /// right-sized and reserved capacity, writes the results at fixed offsets of the copied
        /// block and adds them to the summary. Sizes are summed in KB and scaled by powers of 1024.
        /// Values divided by 1024 squared are divided by 1024 again before writing, so all written
        /// sizes share the 1024-cubed scale.
        /// </summary>
        private void GenerateCapacityAnalysisDetails(Workbook wb, Worksheet sheet)
        {
            // The workbook must already contain a sheet named EfficiencyDashboard.
            Worksheet mainsheet = wb.Worksheets["EfficiencyDashboard"];

            // Copies styles and then contents of dashboard B51:S62 into a block starting three
            // rows below the cursor. After the cursor moves by 3, sheet row cellNumber + k holds
            // what was copied from dashboard row 51 + k, so every value written later lands inside
            // that layout.
            Range mainTooltip = mainsheet.Cells.CreateRange("B51", "S62");
            Range tooltip = sheet.Cells.CreateRange("B" + (cellNumber + 3), "S"+ (cellNumber + 20));
            tooltip.CopyStyle(mainTooltip);
            tooltip.Copy(mainTooltip);
            cellNumber = cellNumber + 3;

            // Starts true and turns false once any clone, or any thin volume whose ThinType is
            // "none", reports a CloneUsedInKB of exactly 0. Below, it decides whether the clone
            // usage fields or the plain usage fields are summed.
            Boolean isClonePresent = true;
            foreach (Volume volume in StorageSystem.Volumes)
            {
                if (volume.IsClone || (volume.IsThin && !string.IsNullOrEmpty(volume.ThinType) && volume.ThinType.Equals("none")))
                {
                    if((volume.CloneUsedInKB).Equals(0))
                    {
                        isClonePresent = false;
                    }
                }
            }

            {
                double TotalAggregateUsedInKB = 0;
                foreach (Aggregate aggregate in StorageSystem.Aggregates)
                {
                    // The aggregate count and the IsRaidDP count go to the summary here, not in
                    // GenerateAggregateDetails.
                    SummaryInformation.NumberOfAggregates++;
                    TotalAggregateUsedInKB = TotalAggregateUsedInKB + aggregate.UsedInKB;
                }
                // Each aggregate total is converted from KB to GB by dividing by 1024 squared. The
                // written figures divide by 1024 once more.
                TotalAggregateUsedInKB = TotalAggregateUsedInKB / Math.Pow(1024, 2);

                double TotalAggregateAvailableInKB = 0;
                foreach (Aggregate aggregate in StorageSystem.Aggregates)
                {
                    TotalAggregateAvailableInKB = TotalAggregateAvailableInKB + aggregate.AvailableInKB;
                }
                TotalAggregateAvailableInKB = TotalAggregateAvailableInKB / Math.Pow(1024, 2);

                double TotalAggregateSizeInKB = 0;
                foreach (Aggregate aggregate in StorageSystem.Aggregates)
                {
                    TotalAggregateSizeInKB = TotalAggregateSizeInKB + aggregate.SizeInKB;
                    if (aggregate.IsRaidDP)
                        SummaryInformation.NumberOfRaidDP++;
                }
                TotalAggregateSizeInKB = TotalAggregateSizeInKB / Math.Pow(1024, 2);

                // All accumulators below start at zero for this controller. Those named InKB hold
                // KB until the scaling step after the loop.
                double TotalUsedInKB = 0;
                double TotalNASUsed = 0;
                double TotalSanUsed = 0;
                double TotalSizeInKB = 0;
                double TotalNASSize = 0;
                double TotalSanSize = 0;
                double TotalUsedEfficientInKB = 0;
                double TotalNASNoSnapUsed = 0;
                double TotalSanNoSnapUsed = 0;
                double TotalAllocatedInKB = 0;
                double TotalNASAllocated = 0;
                double TotalSanAllocated = 0;
                double TotalAvailable = 0;
                double TotalVolumeAvailable = 0;
                bool isCloneVolumePresent = false;
                bool isThinPresent = false;
                bool isSnapShotPresent = false;
                bool isLunThinPresent = false;
                double TotalLunThinSaving = 0;
                double TotalDedupeSavingInKb = 0;
                double TotalSnapSavingEffInKb = 0;
                double TotalSnapSavingFullInKb = 0;
                double TotalISCSILunSize = 0;
                double TotalFCPLunSize = 0;
                int TotalISCSILuns = 0;
                int TotalFCPLuns = 0;
                int TotalMappedLuns = 0;
                double TotalFlexCloneSavingInKb = 0;
                double TotalVolDataSpace = 0;
                double TotalSnapUsed = 0;
                int TotalSnapVolumeWithDays = 0;
                long TotalSnapVolumeDays = 0;
                double dedupeSaving = 0;
                double dedupeData = 0;

                foreach (Volume volume in StorageSystem.Volumes)
                {
                    // NAS volumes have their LUN fields zeroed on the shared Volume object. SAN
                    // volumes whose LUN is not thin lose their full LUN size unless ThinType is
                    // "none". These in-place changes feed every sum below and any later reader of
                    // the same volumes.
                    if (volume.Type.Equals("NAS"))
                    {
                        volume.IsLunThin = false;
                        volume.LunFullSizeInKB = 0;
                        volume.LunReservedInKB = 0;
                    }
                    else if (!volume.IsLunThin)
                    {
                        if (String.IsNullOrEmpty(volume.ThinType) || !volume.ThinType.Equals("none"))
                        {
                            volume.LunFullSizeInKB = 0;
                        }
                    }

                    if (!volume.IsThin)
                    {
                        // Free space of non-thin volumes is added to the summary in raw KB.
                        SummaryInformation.WhatIfThin += volume.AvailableInKB;
                    }
                    // Each volume lands in one of six branches, chosen by its clone flag and by
                    // whether it is thin with ThinType "none", thin otherwise, or thick. The
                    // branch decides which figures feed TotalUsedInKB and TotalAllocatedInKB. A
                    // thin non-clone volume must have a non-null ThinType for the first check.
                    if (!volume.IsClone)
                    {
                        if (volume.IsThin && volume.ThinType.Equals("none"))
                        {
                            isThinPresent = true;
                            // When every clone-like volume reported clone usage, the clone used
                            // and allocated figures are taken. Otherwise UsedInKB stands for both
                            // used and allocated.
                            if (isClonePresent)
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.CloneUsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.CloneAllocatedInKB;
                            }
                            else
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.UsedInKB;
                            }
                            // LUN thin value is full LUN size plus LUN reserve minus data used
                            // minus dedupe savings, counted only when positive. Example: 500 + 0 -
                            // 200 - 50 = 250 KB. In the "none" branches it raises efficient usage
                            // but is not added to TotalLunThinSaving.
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB += thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                        else if (volume.IsThin)
                        {
                            isThinPresent = true;
                            // Thin volumes without "none" count allocation as what they use, so
                            // their unused size shows up later as thin-provisioning saving.
                            TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                            TotalAllocatedInKB = TotalAllocatedInKB + volume.UsedInKB;
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + thinValue;
                                    TotalLunThinSaving = TotalLunThinSaving + thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                        else
                        {
                            // Thick volumes count their full SizeInKB as allocated.
                            TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                            TotalAllocatedInKB = TotalAllocatedInKB + volume.SizeInKB;
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + thinValue;
                                    TotalLunThinSaving = TotalLunThinSaving + thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                    }
                    else
                    {
                        // Any clone sets the flag that enables the clone-saving and clone-overhead
                        // logic after the loop.
                        isCloneVolumePresent = true;
                        if (volume.IsThin && !string.IsNullOrEmpty(volume.ThinType) && volume.ThinType.Equals("none"))
                        {
                            isThinPresent = true;
                            if (isClonePresent)
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.CloneUsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.CloneAllocatedInKB;
                            }
                            else
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.UsedInKB;
                            }
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                        else if (volume.IsThin)
                        {
                            isThinPresent = true;
                            // Among thin clones without "none", only NAS ones switch to the clone
                            // fields when isClonePresent holds. SAN ones always use UsedInKB.
                            if (volume.Type.Equals("NAS"))
                            {
                                if (isClonePresent)
                                {
                                    TotalUsedInKB = TotalUsedInKB + volume.CloneUsedInKB;
                                    TotalAllocatedInKB = TotalAllocatedInKB + volume.CloneAllocatedInKB;
                                }
                                else
                                {
                                    TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                                    TotalAllocatedInKB = TotalAllocatedInKB + volume.UsedInKB;
                                }
                            }
                            else
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.UsedInKB;
                            }
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + thinValue;
                                    TotalLunThinSaving = TotalLunThinSaving + thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                        else
                        {
                            // Thick clones use the clone fields when isClonePresent holds.
                            // Otherwise they use UsedInKB for used and the full SizeInKB for
                            // allocated, as thick non-clones do.
                            if (isClonePresent)
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.CloneUsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.CloneAllocatedInKB;
                            }
                            else
                            {
                                TotalUsedInKB = TotalUsedInKB + volume.UsedInKB;
                                TotalAllocatedInKB = TotalAllocatedInKB + volume.SizeInKB;
                            }
                            if (volume.IsLunThin)
                            {
                                double thinValue = volume.LunFullSizeInKB + volume.LunReservedInKB - volume.DataUsedInKB - volume.SavedInKB;
                                if (thinValue > 0)
                                {
                                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + thinValue;
                                    TotalLunThinSaving = TotalLunThinSaving + thinValue;
                                    isLunThinPresent = true;
                                }
                            }
                        }
                    }
                    // Regardless of branch, efficient usage gains used plus dedupe savings, the
                    // space the data would take without deduplication.
                    TotalSizeInKB = TotalSizeInKB + volume.SizeInKB;
                    TotalUsedEfficientInKB = TotalUsedEfficientInKB + (volume.UsedInKB + volume.SavedInKB);
                    // Builds the NAS/SAN split of efficient usage and size. Any Type other than
                    // "NAS" counts as SAN here.
                    if (volume.Type.Equals("NAS"))
                    {
                        TotalNASNoSnapUsed = TotalNASNoSnapUsed + (volume.UsedInKB + volume.SavedInKB);
                        TotalNASSize = TotalNASSize + volume.SizeInKB;
                    }
                    else
                    {
                        // For a thin-LUN SAN volume that is not a clone and whose ThinType is not
                        // "none", the full LUN size replaces the data actually written: used +
                        // full LUN - data used. Example: used 300, full LUN 1000 and data 250 give
                        // 1050 KB. All other SAN cases add used plus dedupe savings.
                        if (volume.IsLunThin)
                        {
                            if (String.IsNullOrEmpty(volume.ThinType) || !volume.ThinType.Equals("none"))
                            {
                                if (!volume.IsClone)
                                {
                                    TotalSanNoSnapUsed = TotalSanNoSnapUsed + (volume.UsedInKB + volume.LunFullSizeInKB - volume.DataUsedInKB);
                                }
                                else
                                {
                                    TotalSanNoSnapUsed = TotalSanNoSnapUsed + (volume.UsedInKB + volume.SavedInKB);
                                }
                            }
                            else
                            {
                                TotalSanNoSnapUsed = TotalSanNoSnapUsed + (volume.UsedInKB + volume.SavedInKB);
                            }
                        }
                        else
                        {
                            TotalSanNoSnapUsed = TotalSanNoSnapUsed + (volume.UsedInKB + volume.SavedInKB);
                        }
                        TotalSanSize = TotalSanSize + volume.SizeInKB;
                    }
                    // Summed over every volume. By contrast, dedupeSaving below sums only volumes
                    // flagged as deduplicated.
                    TotalDedupeSavingInKb = TotalDedupeSavingInKb + volume.SavedInKB;
                    // Snapshot savings need both snapshot usage and a snapshot count, which keeps
                    // the division by NumberOfSnaps away from zero. usedinkb is live data without
                    // snapshots but with dedupe savings. The effective saving subtracts one
                    // average snapshot, and the full saving compares N full copies with snapshot
                    // usage. Example: used 100, snapshots 20, saved 10 and 4 snaps give 90,
                    // effective 90 - 5 = 85 and full 360 - 20 = 340.
                    if (volume.UsedBySnapshotInKB > 0 && volume.NumberOfSnaps > 0)
                    {
                        isSnapShotPresent = true;
                        double usedinkb = volume.UsedInKB - volume.UsedBySnapshotInKB + volume.SavedInKB;
                        double snapEffective = usedinkb - (volume.UsedBySnapshotInKB / volume.NumberOfSnaps);
                        double snapFull = (volume.NumberOfSnaps * usedinkb) - volume.UsedBySnapshotInKB;
                        if (snapEffective > 0)
                        {
                            TotalSnapSavingEffInKb = TotalSnapSavingEffInKb + snapEffective;
                        }
                        if (snapFull > 0)
                        {
                            TotalSnapSavingFullInKb = TotalSnapSavingFullInKb + snapFull;
                        }
                    }
                    // LUN sizes and counts are totalled for this controller, and the counts also
                    // go straight into the summary.
                    TotalISCSILunSize = TotalISCSILunSize + volume.SizeOfiSCSILunsInKB;
                    TotalFCPLunSize = TotalFCPLunSize + volume.SizeOfFCPLunsInKB;
                    TotalISCSILuns = TotalISCSILuns + volume.NumberOfiSCSILuns;
                    TotalFCPLuns = TotalFCPLuns + volume.NumberOfFCPLuns;
                    TotalMappedLuns = TotalMappedLuns + volume.NumberOfMappedLuns;
                    SummaryInformation.NumberOfFCPLuns = SummaryInformation.NumberOfFCPLuns + volume.NumberOfFCPLuns;
                    SummaryInformation.NumberOFISCSILuns = SummaryInformation.NumberOFISCSILuns + volume.NumberOfiSCSILuns;
                    SummaryInformation.NumberOfMappedLuns = SummaryInformation.NumberOfMappedLuns + volume.NumberOfMappedLuns;
                    // The clone saving per clone is its used space minus the space the clone
                    // itself reports.
                    if (volume.IsClone)
                    {
                        TotalFlexCloneSavingInKb = TotalFlexCloneSavingInKb + (volume.UsedInKB - volume.CloneUsedInKB);
                    }
                    // Snapshot overhead inputs count only volumes with snapshot usage.
                    // Deduplicated ones also add their savings to data space, so the ratio is
                    // taken against data size before deduplication.
                    if (volume.UsedBySnapshotInKB > 0)
                    {
                        TotalVolDataSpace = TotalVolDataSpace + (volume.DataUsedInKB);
                        TotalSnapUsed = TotalSnapUsed + (volume.UsedBySnapshotInKB);
                        if (volume.IsDeduped)
                        {
                            TotalVolDataSpace = TotalVolDataSpace + volume.SavedInKB;
                        }
                    }
                    // Days are summed over every volume, but only volumes with positive days are
                    // counted, so the average below ignores volumes without retention.
                    TotalSnapVolumeDays = TotalSnapVolumeDays + volume.SnapDays;
                    if (volume.SnapDays > 0)
                        TotalSnapVolumeWithDays++;
                    if (volume.IsDeduped)
                    {
                        SummaryInformation.NumberOfDedupeVolumes++;
                        dedupeSaving = dedupeSaving + volume.SavedInKB;
                        dedupeData = dedupeData + volume.DataUsedInKB;
                    }
                }

                // The first group is scaled from KB to GB and divided by 1024 again later. The
                // NAS/SAN and snapshot figures go straight to the 1024-cubed scale.
                TotalUsedInKB = TotalUsedInKB / Math.Pow(1024, 2);
                TotalNASUsed = TotalNASUsed / Math.Pow(1024, 2);
                // SAN used and allocated are derived as the totals minus the NAS parts.
                TotalSanUsed = TotalUsedInKB - TotalNASUsed;
                TotalVolumeAvailable = TotalVolumeAvailable / Math.Pow(1024, 2);
                TotalSizeInKB = TotalSizeInKB / Math.Pow(1024, 2);
                TotalAllocatedInKB = TotalAllocatedInKB / Math.Pow(1024, 2);
                TotalNASAllocated = TotalNASAllocated / Math.Pow(1024, 2);
                TotalSanAllocated = TotalAllocatedInKB - TotalNASAllocated;
                TotalUsedEfficientInKB = TotalUsedEfficientInKB / Math.Pow(1024, 2);
                TotalNASNoSnapUsed = TotalNASNoSnapUsed / Math.Pow(1024, 3);
                TotalSanNoSnapUsed = TotalSanNoSnapUsed / Math.Pow(1024, 3);
                TotalNASSize = TotalNASSize / Math.Pow(1024, 3);
                TotalSanSize = TotalSanSize / Math.Pow(1024, 3);
                TotalSnapSavingEffInKb = TotalSnapSavingEffInKb / Math.Pow(1024, 3);
                TotalSnapSavingFullInKb = TotalSnapSavingFullInKb / Math.Pow(1024, 3);

                double CloneOverhead = 0;
                // When clones exist but at least one lacked clone usage, SAN allocation beyond the
                // aggregates' used space counts as clone overhead and is removed from the used
                // totals. Example: 12 GB of SAN allocated against 10 GB of aggregate used removes
                // 2 GB from TotalUsedInKB and TotalSanUsed.
                if (isCloneVolumePresent && !isClonePresent)
                {
                    CloneOverhead = TotalSanAllocated - TotalAggregateUsedInKB;
                    if (CloneOverhead > 0)
                    {
                        TotalUsedInKB = TotalUsedInKB - CloneOverhead;
                        TotalSanUsed = TotalSanUsed - CloneOverhead;
                    }
                }
                // Available space is derived as aggregate used minus SAN used plus volume
                // available, all in GB.
                TotalAvailable = TotalAggregateUsedInKB - TotalSanUsed + TotalVolumeAvailable;

                {
                    double TotalCapacity = 0;
                    double RightSizedCapacity = 0;
                    double DataDrives = 0;
                    double TotalReservedDisk = 0;
                    double TotalSpareShort = 0;
                    double TotalDiskCapacity = 0;
                    double TotalFCDiskCapacity = 0;
                    double TotalSATADiskCapacity = 0;
                    double TotalVSeriesCapacity = 0;
                    // For each disk group, capacity by drive type is summed before any spare
                    // adjustment. The spare count is then trimmed to the recommended one, with the
                    // excess moved to data and parity.
                    foreach (var item in StorageSystem.DiskDetails)
                    {
                        var diskDetail = item.Value;
                        int Data = diskDetail.Data;
                        int Parity = diskDetail.Parity;
                        int Spares = diskDetail.Spare;
                        int Spare = diskDetail.SpareBestPractice;
                        int ShortSpare = 0;


                        int sum = diskDetail.Data + diskDetail.Parity + diskDetail.Spare;
                        // Empty groups add nothing to the per-type capacities. Any Type other than
                        // exactly "FC" or "SATA" goes to the third bucket.
                        if (sum > 0)
                        {
                            TotalDiskCapacity = TotalDiskCapacity + ((diskDetail.Data + diskDetail.Spare + diskDetail.Parity) * diskDetail.Raw);
                            if (diskDetail.Type == "FC")
                            {
                                TotalFCDiskCapacity = TotalFCDiskCapacity + ((diskDetail.Data + diskDetail.Spare + diskDetail.Parity) * diskDetail.Raw);
                            }
                            else if (diskDetail.Type == "SATA")
                            {
                                TotalSATADiskCapacity = TotalSATADiskCapacity + ((diskDetail.Data + diskDetail.Spare + diskDetail.Parity) * diskDetail.Raw);
                            }
                            else
                            {
                                TotalVSeriesCapacity = TotalVSeriesCapacity + ((diskDetail.Data + diskDetail.Spare + diskDetail.Parity) * diskDetail.Raw);
                            }
                        }
                        // Spares above the recommendation are reassigned. An excess of 1 or 2
                        // becomes data drives. A larger excess gives 2 parity drives per started
                        // 16, and the rest goes to data. Example: an excess of 20 gives
                        // ceiling(20/16) = 2, addOn 4 and ShortSpare 16, so spares drop by 20,
                        // data gains 16 and parity gains 4. Zero or negative excess leaves the
                        // counts unchanged.
                        int diff = Spares - Spare;
                        if (diff == 1 || diff == 2)
                        {
                            Spares = Spares - diff;
                            Data = Data + diff;
                            ShortSpare = diff;
                        }
                        else if (diff > 2)
                        {
                            int addOn = (Convert.ToInt32(Math.Ceiling((double)diff / 16)) * 2);
                            ShortSpare = (diff - addOn);

                            Spares = Spares - diff;
                            Data = Data + ShortSpare;
                            Parity = Parity + addOn;
                        }
                        // Totals use the adjusted counts. The reserve is 10% of each data drive's
                        // RightSize less a fixed .02001953125. Example with RightSize 560: (560 -
                        // .02001953125) * .1 = 55.997998046875 per data drive.
                        TotalCapacity = TotalCapacity + ((Data + Parity + Spares) * diskDetail.Raw);
                        RightSizedCapacity = RightSizedCapacity + ((Data + Parity + Spares) * diskDetail.RightSize);
                        DataDrives = DataDrives + (Data * diskDetail.RightSize);
                        TotalReservedDisk = TotalReservedDisk + (Data * (diskDetail.RightSize - .02001953125) * .1);

                        // Each reassigned spare counts as its RightSize minus that same 10%
                        // reserve, and the result is added to availability below. Example: one
                        // spare of RightSize 560 adds 560 - 55.997998046875 = 504.002001953125.
                        TotalSpareShort = TotalSpareShort + (ShortSpare * diskDetail.RightSize) - (ShortSpare * (diskDetail.RightSize - .02001953125) * .1);
                    }
                    // Raw is divided by 1000 and the right-sized figures by 1024, so
                    // ParityAndSpareRS reflects both the size gap and the two scalings. Example:
                    // 14 drives of Raw 600 and RightSize 560, 10 of them data, give raw 8.4,
                    // right-sized 7.65625 and data drives 5.46875. That makes ParityAndSpareRS
                    // 0.74375 and ReservedSpace 2.1875.
                    TotalCapacity = TotalCapacity / 1000;
                    RightSizedCapacity = RightSizedCapacity / 1024;
                    DataDrives = DataDrives / 1024;
                    TotalReservedDisk = TotalReservedDisk / 1024;
                    double ParityAndSpareRS = TotalCapacity - RightSizedCapacity;
                    double ReservedDisk = TotalReservedDisk;
                    double ReservedSpace = RightSizedCapacity - DataDrives;
                    // GB totals are divided by 1024 for reporting.
                    double TotalUsedForReport = TotalUsedInKB / 1024;
                    double AllocatedPhysical = (TotalAggregateUsedInKB + TotalNASAllocated) / 1024;
                    double AllocatedEfficient = TotalSizeInKB / 1024;
                    // Efficient allocation is never left below physical. When it is raised, the
                    // NAS/SAN split is adjusted so the two parts still add up to it. Example: NAS
                    // 3, SAN 1 and a new efficient value of 5 give NAS 5 - 1 = 4. With NAS 0, the
                    // SAN figure takes the whole value.
                    if (AllocatedPhysical > AllocatedEfficient)
                    {
                        AllocatedEfficient = AllocatedPhysical;
                        if (TotalNASSize == 0)
                            TotalSanSize = AllocatedEfficient;
                        else if (TotalSanSize == 0)
                            TotalNASSize = AllocatedEfficient;
                        else if (TotalNASSize > TotalSanSize)
                            TotalNASSize = AllocatedEfficient - TotalSanSize;
                        else
                            TotalSanSize = AllocatedEfficient - TotalNASSize;
                    }
                    // Clone saving comes from the per-clone differences when clone data was
                    // complete, and from the clone overhead divided by 1024 when it was not. It is
                    // zero without clones.
                    if (isCloneVolumePresent)
                    {
                        if (isClonePresent)
                            TotalFlexCloneSavingInKb = TotalFlexCloneSavingInKb / Math.Pow(1024, 3);
                        else if (CloneOverhead > 0)
                            TotalFlexCloneSavingInKb = CloneOverhead / 1024;
                        else
                            TotalFlexCloneSavingInKb = 0;
                    }
                    else
                    {
                        TotalFlexCloneSavingInKb = 0;
                    }
                    TotalDedupeSavingInKb = TotalDedupeSavingInKb / Math.Pow(1024, 3);

                    // Thin saving is efficient minus physical allocation, computed only when some
                    // volume is thin and floored at zero.
                    double TotalThinSaving = 0;
                    if (isThinPresent)
                        TotalThinSaving = AllocatedEfficient - AllocatedPhysical;
                    if (TotalThinSaving < 0)
                        TotalThinSaving = 0;

                    double LunThinSaving = 0;
                    // LUN thin saving is reported only if some branch found a positive LUN value.
                    if (!isLunThinPresent)
                    {
                        TotalLunThinSaving = 0;
                        LunThinSaving = 0;
                    }
                    else
                    {
                        TotalLunThinSaving = TotalLunThinSaving / Math.Pow(1024, 3);
                        LunThinSaving = TotalLunThinSaving;
                    }

                    // The two totals differ only in which snapshot saving they include, effective
                    // or full-copy. Both are summed before the snapshot values are reset when no
                    // snapshots were found.
                    double TotalSaving = TotalDedupeSavingInKb + TotalThinSaving + TotalFlexCloneSavingInKb + TotalSnapSavingEffInKb + LunThinSaving;
                    double TotalSavingFull = TotalDedupeSavingInKb + TotalThinSaving + TotalFlexCloneSavingInKb + TotalSnapSavingFullInKb + LunThinSaving;
                    if (!isSnapShotPresent)
                    {
                        TotalSnapSavingEffInKb = 0;
                        TotalSnapSavingFullInKb = 0;
                    }

                    // Efficient availability scales physical availability by the same efficiency
                    // as usage: AvailEff = AvailPhy * UsedEfficient / TotalUsedForReport. Example:
                    // 2 used and 3 efficient give a ratio of 1/3, so 4 available becomes 6. With
                    // no usage at all, the double arithmetic yields NaN rather than an exception.
                    double AvailPhy = (TotalAvailable + TotalAggregateAvailableInKB + TotalSpareShort) / 1024;
                    double UsedEfficient = TotalUsedEfficientInKB / 1024;
                    double AvailEffRatio = 1 - (TotalUsedForReport / UsedEfficient);
                    double AvailEff = AvailPhy / (1 - AvailEffRatio);
                    double AllocatedAvailablePhy = (TotalAggregateAvailableInKB + TotalSpareShort) / 1024;
                    // Allocation efficiency works the same way, but its ratio is floored at 0, so
                    // efficient availability never drops below physical. Example: physical 4 and
                    // efficient 5 give 0.2, so 1.6 available becomes 2.
                    double AllocatedRatio = 1 - (AllocatedPhysical / AllocatedEfficient);
                    if (AllocatedRatio < 0)
                        AllocatedRatio = 0;
                    double AllocatedAvailableEff = AllocatedAvailablePhy / (1 - AllocatedRatio);
                    // Usable-to-raw and allocated-to-raw ratios come in two forms: as-is with
                    // physical availability and potential with efficient availability. All are
                    // taken against the raw TotalCapacity, so a controller without disks gives
                    // infinity or NaN.
                    double UsableToRawPotential = (UsedEfficient + AvailEff) / TotalCapacity;
                    double AllocatedToRawPotential = (AllocatedEfficient + AllocatedAvailableEff) / TotalCapacity;
                    double UsableToRawAsIs = (UsedEfficient + AvailPhy) / TotalCapacity;
                    double AllocatedToRawAsIs = (AllocatedEfficient + AllocatedAvailablePhy) / TotalCapacity;

                    double AverageSnapDays = 0;
                    double SnapOverhead = 0;
                    double DedupeRatio = 0;
                    // The average counts days only over volumes with positive retention. Snapshot
                    // overhead, snapshot space over data space, is computed only in that case too.
                    if (TotalSnapVolumeWithDays == 0)
                    {
                        AverageSnapDays = 0;
                        SnapOverhead = 0;
                    }
                    else
                    {
                        AverageSnapDays = Convert.ToDouble(TotalSnapVolumeDays) / TotalSnapVolumeWithDays;
                        SnapOverhead = TotalSnapUsed / TotalVolDataSpace;
                    }
                    // The dedupe ratio is savings over data plus savings. For example, 100 saved
                    // on 300 of data gives 0.25. It stays 0 without deduplicated volumes.
                    if (dedupeData + dedupeSaving > 0)
                        DedupeRatio = dedupeSaving / (dedupeData + dedupeSaving);

                    #region Report Values
                    // Rows cellNumber+2 to +11 of columns D/E (usable view) and O/P (allocated
                    // view) fall inside the copied block. The first column of each pair takes
                    // physical figures and the second efficient ones. The raw, right-sizing,
                    // reserve and fault-tolerance rows are identical in both. AddComments attaches
                    // a resource text to each cell.
                    sheet.Cells["D" + (cellNumber + 2)].PutValue(TotalCapacity);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 2), Synergy.SEA.ReportEngine.Properties.Resources.Raw);
                    sheet.Cells["E" + (cellNumber + 2)].PutValue(TotalCapacity);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 2), Synergy.SEA.ReportEngine.Properties.Resources.Raw);

                    sheet.Cells["D" + (cellNumber + 3)].PutValue(ParityAndSpareRS);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 3), Synergy.SEA.ReportEngine.Properties.Resources.RightSizing);
                    sheet.Cells["E" + (cellNumber + 3)].PutValue(ParityAndSpareRS);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 3), Synergy.SEA.ReportEngine.Properties.Resources.RightSizing);

                    sheet.Cells["D" + (cellNumber + 4)].PutValue(ReservedDisk);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 4), Synergy.SEA.ReportEngine.Properties.Resources.DataONTAPReserved);
                    sheet.Cells["E" + (cellNumber + 4)].PutValue(ReservedDisk);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 4), Synergy.SEA.ReportEngine.Properties.Resources.DataONTAPReserved);

                    sheet.Cells["D" + (cellNumber + 5)].PutValue(ReservedSpace);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 5), Synergy.SEA.ReportEngine.Properties.Resources.FaultTolerance);
                    sheet.Cells["E" + (cellNumber + 5)].PutValue(ReservedSpace);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 5), Synergy.SEA.ReportEngine.Properties.Resources.FaultTolerance);

                    sheet.Cells["D" + (cellNumber + 6)].PutValue(TotalUsedForReport);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 6), Synergy.SEA.ReportEngine.Properties.Resources.UsableUsedPhysical);
                    sheet.Cells["E" + (cellNumber + 6)].PutValue(UsedEfficient);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 6), Synergy.SEA.ReportEngine.Properties.Resources.UsableUsedEfficient);

                    // The NAS and SAN breakdown rows carry only efficient values, and the physical
                    // column is cleared.
                    sheet.Cells["D" + (cellNumber + 7)].PutValue(string.Empty);
                    sheet.Cells["E" + (cellNumber + 7)].PutValue(TotalNASNoSnapUsed);
                    sheet.Cells["D" + (cellNumber + 8)].PutValue(string.Empty);
                    sheet.Cells["E" + (cellNumber + 8)].PutValue(TotalSanNoSnapUsed);

                    sheet.Cells["D" + (cellNumber + 9)].PutValue(AvailPhy);
                    SheetStyles.AddComments(sheet, "D" + (cellNumber + 9), Synergy.SEA.ReportEngine.Properties.Resources.UsableAvailablePhysical);
                    sheet.Cells["E" + (cellNumber + 9)].PutValue(AvailEff);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 9), Synergy.SEA.ReportEngine.Properties.Resources.UsableAvailableEfficient);

                    sheet.Cells["E" + (cellNumber + 10)].PutValue(UsableToRawAsIs);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 10), Synergy.SEA.ReportEngine.Properties.Resources.UsableToRawAsIs);
                    sheet.Cells["E" + (cellNumber + 11)].PutValue(UsableToRawPotential);
                    SheetStyles.AddComments(sheet, "E" + (cellNumber + 11), Synergy.SEA.ReportEngine.Properties.Resources.UsableToRawPotential);

                    sheet.Cells["O" + (cellNumber + 2)].PutValue(TotalCapacity);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 2), Synergy.SEA.ReportEngine.Properties.Resources.Raw);
                    sheet.Cells["P" + (cellNumber + 2)].PutValue(TotalCapacity);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 2), Synergy.SEA.ReportEngine.Properties.Resources.Raw);

                    sheet.Cells["O" + (cellNumber + 3)].PutValue(ParityAndSpareRS);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 3), Synergy.SEA.ReportEngine.Properties.Resources.RightSizing);
                    sheet.Cells["P" + (cellNumber + 3)].PutValue(ParityAndSpareRS);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 3), Synergy.SEA.ReportEngine.Properties.Resources.RightSizing);

                    sheet.Cells["O" + (cellNumber + 4)].PutValue(ReservedDisk);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 4), Synergy.SEA.ReportEngine.Properties.Resources.DataONTAPReserved);
                    sheet.Cells["P" + (cellNumber + 4)].PutValue(ReservedDisk);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 4), Synergy.SEA.ReportEngine.Properties.Resources.DataONTAPReserved);

                    sheet.Cells["O" + (cellNumber + 5)].PutValue(ReservedSpace);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 5), Synergy.SEA.ReportEngine.Properties.Resources.FaultTolerance);
                    sheet.Cells["P" + (cellNumber + 5)].PutValue(ReservedSpace);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 5), Synergy.SEA.ReportEngine.Properties.Resources.FaultTolerance);

                    sheet.Cells["O" + (cellNumber + 6)].PutValue(AllocatedPhysical);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 6), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedUsedPhysical);
                    sheet.Cells["P" + (cellNumber + 6)].PutValue(AllocatedEfficient);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 6), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedUsedEfficient);
                    sheet.Cells["O" + (cellNumber + 7)].PutValue(string.Empty);
                    sheet.Cells["P" + (cellNumber + 7)].PutValue(TotalNASSize);
                    sheet.Cells["O" + (cellNumber + 8)].PutValue(string.Empty);
                    sheet.Cells["P" + (cellNumber + 8)].PutValue(TotalSanSize);

                    sheet.Cells["O" + (cellNumber + 9)].PutValue(AllocatedAvailablePhy);
                    SheetStyles.AddComments(sheet, "O" + (cellNumber + 9), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedAvailablePhysical);
                    sheet.Cells["P" + (cellNumber + 9)].PutValue(AllocatedAvailableEff);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 9), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedAvailableEfficient);

                    sheet.Cells["P" + (cellNumber + 10)].PutValue(AllocatedToRawAsIs);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 10), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedToRawAsIs);
                    sheet.Cells["P" + (cellNumber + 11)].PutValue(AllocatedToRawPotential);
                    SheetStyles.AddComments(sheet, "P" + (cellNumber + 11), Synergy.SEA.ReportEngine.Properties.Resources.AllocatedToRawPotential);

                    // Savings column J, rows cellNumber+1 to +9, shows "Not Used" in place of a
                    // zero or negative figure.
                    if (TotalDedupeSavingInKb > 0)
                        sheet.Cells["J" + (cellNumber + 1)].PutValue(TotalDedupeSavingInKb);
                    else
                        sheet.Cells["J" + (cellNumber + 1)].PutValue("Not Used");

                    SheetStyles.AddComments(sheet, "I" + (cellNumber + 2), Synergy.SEA.ReportEngine.Properties.Resources.AverageDeduplicationRatio);
                    if (DedupeRatio > 0)
                        sheet.Cells["J" + (cellNumber + 2)].PutValue(DedupeRatio);
                    else
                        sheet.Cells["J" + (cellNumber + 2)].PutValue("Not Used");
                    if (TotalFlexCloneSavingInKb > 0)
                        sheet.Cells["J" + (cellNumber + 3)].PutValue(TotalFlexCloneSavingInKb);
                    else
                        sheet.Cells["J" + (cellNumber + 3)].PutValue("Not Used");
                    if (TotalThinSaving > 0)
                        sheet.Cells["J" + (cellNumber + 4)].PutValue(TotalThinSaving);
                    else
                        sheet.Cells["J" + (cellNumber + 4)].PutValue("Not Used");
                    if (TotalLunThinSaving > 0)
                        sheet.Cells["J" + (cellNumber + 5)].PutValue(TotalLunThinSaving);
                    else
                        sheet.Cells["J" + (cellNumber + 5)].PutValue("Not Used");
                    if (TotalSnapSavingEffInKb > 0)
                        sheet.Cells["J" + (cellNumber + 6)].PutValue(TotalSnapSavingEffInKb);
                    else
                        sheet.Cells["J" + (cellNumber + 6)].PutValue("Not Used");
                    if (TotalSnapSavingFullInKb > 0)
                        sheet.Cells["J" + (cellNumber + 7)].PutValue(TotalSnapSavingFullInKb);
                    else
                        sheet.Cells["J" + (cellNumber + 7)].PutValue("Not Used");
                    SheetStyles.AddComments(sheet, "I" + (cellNumber + 8), Synergy.SEA.ReportEngine.Properties.Resources.AverageNumberOfSnapshotsDays);
                    if (AverageSnapDays > 0)
                        sheet.Cells["J" + (cellNumber + 8)].PutValue(AverageSnapDays);
                    else
                        sheet.Cells["J" + (cellNumber + 8)].PutValue("Not Used");
                    SheetStyles.AddComments(sheet, "I" + (cellNumber + 9), Synergy.SEA.ReportEngine.Properties.Resources.AverageSpaceSonsumedBySnapshots);
                    if (SnapOverhead > 0)
                        sheet.Cells["J" + (cellNumber + 9)].PutValue(SnapOverhead);
                    else
                        sheet.Cells["J" + (cellNumber + 9)].PutValue("Not Used");

                    // The two grand totals are always written, even when zero.
                    SheetStyles.AddComments(sheet, "J" + (cellNumber + 10), Synergy.SEA.ReportEngine.Properties.Resources.TotalSaving);
                    sheet.Cells["J" + (cellNumber + 10)].PutValue(TotalSaving);
                    SheetStyles.AddComments(sheet, "J" + (cellNumber + 11), Synergy.SEA.ReportEngine.Properties.Resources.TotalSavingComparedToFullBackups);
                    sheet.Cells["J" + (cellNumber + 11)].PutValue(TotalSavingFull);

                    // Each controller figure is added to the shared summary, so it holds
                    // workbook-wide totals after the last controller. Dedupe data and savings are
                    // converted from KB with 1024 cubed here, while snapshot space and data space
                    // are added in KB.
                    SummaryInformation.VolumeSANUsedEfficent = SummaryInformation.VolumeSANUsedEfficent + (TotalSanNoSnapUsed);
                    SummaryInformation.VolumeNASUsedEfficent = SummaryInformation.VolumeNASUsedEfficent + (TotalNASNoSnapUsed);
                    SummaryInformation.AllocatedPhysical = SummaryInformation.AllocatedPhysical + (AllocatedPhysical);
                    SummaryInformation.AllocatedEfficient = SummaryInformation.AllocatedEfficient + (AllocatedEfficient);
                    SummaryInformation.Raw = SummaryInformation.Raw + (TotalCapacity);
                    SummaryInformation.Reserved = SummaryInformation.Reserved + (ReservedDisk);
                    SummaryInformation.UsableSizeGB = SummaryInformation.UsableSizeGB + (DataDrives);
                    SummaryInformation.RightSizedCapacity = SummaryInformation.RightSizedCapacity + (RightSizedCapacity);
                    SummaryInformation.AllocatedAvailablePhy = SummaryInformation.AllocatedAvailablePhy + (AllocatedAvailablePhy);
                    SummaryInformation.AllocatedAvailableEff = SummaryInformation.AllocatedAvailableEff + (AllocatedAvailableEff);
                    SummaryInformation.VolumeUsedEff = SummaryInformation.VolumeUsedEff + (UsedEfficient);
                    SummaryInformation.VolumeUsed = SummaryInformation.VolumeUsed + (TotalUsedForReport);
                    SummaryInformation.AvailPhy = SummaryInformation.AvailPhy + (AvailPhy);
                    SummaryInformation.AvailEff = SummaryInformation.AvailEff + (AvailEff);
                    SummaryInformation.DedupeData = SummaryInformation.DedupeData + (dedupeData / Math.Pow(1024, 3));
                    SummaryInformation.DedupeSavings = SummaryInformation.DedupeSavings + (dedupeSaving / Math.Pow(1024, 3));
                    SummaryInformation.ThinProvSavings = SummaryInformation.ThinProvSavings + (TotalThinSaving);
                    SummaryInformation.LunThinSavings = SummaryInformation.LunThinSavings + (TotalLunThinSaving);
                    SummaryInformation.SnapSavingsEff = SummaryInformation.SnapSavingsEff + (TotalSnapSavingEffInKb);
                    SummaryInformation.SnapSavingsFull = SummaryInformation.SnapSavingsFull + (TotalSnapSavingFullInKb);
                    SummaryInformation.SnapDays = SummaryInformation.SnapDays + (TotalSnapVolumeDays);
                    SummaryInformation.TotalSnapSpace = SummaryInformation.TotalSnapSpace + (TotalSnapUsed);
                    SummaryInformation.TotalDataSpace = SummaryInformation.TotalDataSpace + (TotalVolDataSpace);
                    SummaryInformation.VolumeNASAllocated = SummaryInformation.VolumeNASAllocated + (TotalNASSize);
                    SummaryInformation.VolumeSANAllocated = SummaryInformation.VolumeSANAllocated + (TotalSanSize);
                    SummaryInformation.FlexCloneSavings = SummaryInformation.FlexCloneSavings + (TotalFlexCloneSavingInKb);
                    
                    // Disk capacities are added only for controllers with at least one drive.
                    if (TotalDiskCapacity > 0)
                    {
                        SummaryInformation.TotalDiskCapacity = SummaryInformation.TotalDiskCapacity + (TotalDiskCapacity);
                        SummaryInformation.TotalFCDiskCapacity = SummaryInformation.TotalFCDiskCapacity + (TotalFCDiskCapacity);
                        SummaryInformation.TotalSATADiskCapacity = SummaryInformation.TotalSATADiskCapacity + (TotalSATADiskCapacity);
                        SummaryInformation.TotalVSeriesCapacity = SummaryInformation.TotalVSeriesCapacity + (TotalVSeriesCapacity);
                    }

                    // SAN protocol usage adds the LUN sizes in KB when any exist. Otherwise a
                    // fixed 100 goes to FCP if FCP LUNs are counted, and to iSCSI in every other
                    // case, including controllers with no LUNs at all.
                    if ((TotalFCPLunSize + TotalISCSILunSize) > 0)
                    {
                        SummaryInformation.SANUsageFCP = SummaryInformation.SANUsageFCP + TotalFCPLunSize;
                        SummaryInformation.SANUsageISCSI = SummaryInformation.SANUsageISCSI + TotalISCSILunSize;
                    }
                    else if (TotalFCPLuns > 0)
                    {
                        SummaryInformation.SANUsageFCP = SummaryInformation.SANUsageFCP + 100;
                        SummaryInformation.SANUsageISCSI = SummaryInformation.SANUsageISCSI + 0;
                    }
                    else
                    {
                        SummaryInformation.SANUsageFCP = SummaryInformation.SANUsageFCP + 0;
                        SummaryInformation.SANUsageISCSI = SummaryInformation.SANUsageISCSI + 100;
                    }
                    #endregion
                    // FillNotes is given the row just below the block's value rows.
                    SheetStyles.FillNotes(sheet, "C", cellNumber + 12, 3, 11, 15);
                    cellNumber++;
                }
            }
        }
    }
}
