/*
 * Drives report generation. Create makes one ReportSummaryInformation and hands that same instance
 * first to a controller sheet per storage system, then to each dashboard, so the per-controller
 * step always runs first. CustomerName and the two cost properties are read only inside Create, so
 * they must be set before calling it.
 */
using System.Collections.ObjectModel;
using Aspose.Cells;

namespace GaldaLor.Synergy.SEA.ReportEngine
{
    using GaldaLor.Synergy.SEA.Model;

    public class ReportEngine
    {
        public ObservableCollection<StorageSystem> StorageSystems { get; set; }
        public Workbook ReportWorkBook { get; set; }
        public string CustomerName { get; set; }

        /// <summary>
        /// Passed to the efficiency dashboard together with CostIfTherm.
        /// </summary>
        public double CostOfKWPerHour { get; set; }

        public double CostIfTherm { get; set; }

        public ReportEngine(Workbook workBook, ObservableCollection<StorageSystem> storageSystems)
        {
            ReportWorkBook = workBook;
            StorageSystems = storageSystems;
        }

        public void Create()
        {
            ReportSummaryInformation summaryInformation = new ReportSummaryInformation();

            foreach (StorageSystem storageSystem in StorageSystems)
            {
                // Only the constructor call matters here; the instance is not kept.
                GenerateControllerSheet controllerSheet = new GenerateControllerSheet(ReportWorkBook, summaryInformation, storageSystem);
            }
            GenerateEfficiencyDashboard efficiencydash = new GenerateEfficiencyDashboard(ReportWorkBook, summaryInformation, CustomerName, CostOfKWPerHour, CostIfTherm);
            GenerateSoftwareStickiness softwareStick = new GenerateSoftwareStickiness(ReportWorkBook, summaryInformation, StorageSystems, CustomerName);
            GenerateOnePager onePager = new GenerateOnePager(ReportWorkBook, summaryInformation, CustomerName);
            GenerateHighLevelSummary hls = new GenerateHighLevelSummary(ReportWorkBook, summaryInformation);
            // Moves the Notes sheet to the last index once every other sheet has been filled.
            ReportWorkBook.Worksheets["Notes"].Move(ReportWorkBook.Worksheets.Count - 1);
        }
    }
}
