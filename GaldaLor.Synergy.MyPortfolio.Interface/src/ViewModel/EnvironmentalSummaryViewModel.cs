/*
 * Builds one summary row per controller platform or shelf-and-drive combination found in the
 * scenario's storage systems, filling each row's per-unit specs and multiplying them by the row's
 * quantity. The constructor walks controllers, then shelves, looking up environmental data for
 * each row, and then sums the columns into the Total properties. Changing the line voltage or the
 * typical/worst selection reloads only the power columns, keeping each row's quantity. Changing
 * units converts the weights already held on the rows. Each change recomputes the totals. Export
 * and print hand the whole view model to ExportEnvironmentDataToFile.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class EnvironmentalSummaryViewModel
    {
        #region propetie's


        /// <summary>
        /// One entry per distinct component key; the lookups use SingleOrDefault, so a key must
        /// never appear twice.
        /// </summary>
        public ObservableCollection<Environmental> Environmentals { get; private set; }

        /// <summary>
        /// Copies of the private arrays below; the selection setters compare against those arrays,
        /// so both must keep the same order.
        /// </summary>
        public List<int> LineVoltages { get; private set; }
        
        public List<string> ResultTypes { get; private set; }

        public List<string> ResultUnits { get; private set; }
        
        /// <summary>
        /// Only a real change triggers a recalculation; setting the current value again does
        /// nothing.
        /// </summary>
        public int LineVoltage
        {
            get { return lineVoltage; }
            set
            {
                if (lineVoltage != value)
                {
                    lineVoltage = value;
                    UpdateGridViewValuesOnResultTypeOrLineVoltageChanged();
                }
            }
        }

        public string ResultType
        {
            get { return resultType; }
            set
            {
                if (resultType != value)
                {
                    resultType = value;
                    UpdateGridViewValuesOnResultTypeOrLineVoltageChanged();
                }
            }
        }

        /// <summary>
        /// Unlike voltage and result type, a unit change converts the stored weights instead of
        /// reloading data.
        /// </summary>
        public string ResultUnit
        {
            get { return resultUnit; }
            set
            {
                if (resultUnit != value)
                {
                    resultUnit = value;
                    UpdateGridViewValuesOnResultUnitChanged();
                }
            }
        }

        /// <summary>
        /// Column title that follows the selected unit; starts as the English title.
        /// </summary>
        public string WeightHeader { get; private set; }

        /// <summary>
        /// True only when at least one row was found when the view model was built; it is not
        /// recomputed later.
        /// </summary>
        public bool IsEnabled { get; private set; }

        /// <summary>
        /// Sums of the matching columns over all rows, refreshed by ShowTotals after every change.
        /// </summary>
        public decimal TotalQuantity { get; private set; }
        public decimal TotalAmps { get; private set; }
        public decimal TotalInrush { get; private set; }
        public decimal TotalWatts { get; private set; }
        public decimal TotalVA { get; private set; }
        public decimal TotalRackUnits { get; private set; }
        public decimal TotalOutlets { get; private set; }
        public decimal TotalBTU { get; private set; }
        public decimal TotalWeight { get; private set; }

        public ComposableCommand ExportCommand { get; private set; }
        public ComposableCommand PrintCommand { get; private set; }

        #endregion


        #region fields

        /// <summary>
        /// Index 1 (220) is the default voltage, and index 0 of each string array is treated as
        /// "typical" and "English" by the checks below.
        /// </summary>
        private int[] lineVoltages = new int[] {110, 220};
        private string[] resultTypes = new string[] {"Typical Case", "Worst Case"};
        private string[] resultUnits = new string[] { "English", "Metric" };

        private const string WeightHeaderEnglish = "Weight(Lb)";
        private const string WeightHeaderMetric =  "Weight(Kg)";
        
        /// <summary>
        /// Read only during construction to discover controllers and shelves.
        /// </summary>
        private ScenarioModel scenarioModel;

        /// <summary>
        /// Backing fields are set directly in the constructor so the setters' recalculation does
        /// not run on an empty grid.
        /// </summary>
        private int lineVoltage;
        private string resultType;
        private string resultUnit;

        #endregion
        

        #region ctor

        public EnvironmentalSummaryViewModel(ScenarioModel scenarioModel)
        {
            this.scenarioModel = scenarioModel;
            Environmentals = new ObservableCollection<Environmental>();

            LineVoltages = new List<int>(lineVoltages);
            ResultTypes = new List<string>(resultTypes);
            ResultUnits = new List<string>(resultUnits);

            // These defaults must be in place before the Determine calls, because the spec lookup
            // reads lineVoltage and isTypical.
            lineVoltage = lineVoltages[1];
            resultType = resultTypes[0];
            resultUnit = resultUnits[0];

            isTypical = true;
            WeightHeader = WeightHeaderEnglish;

            // Controllers come before shelves, so their rows appear first in the grid; totals are
            // summed only after both have been filled.
            AttachCommands();
            
            DetermineControllersEnvironmentalSummmary();
            DetermineShelvesEnvironmentalSummmary();

            ShowTotals();

            // Evaluated once here, after both passes.
            IsEnabled = Environmentals.Count() > 0;
        }

        private void AttachCommands()
        {
            ExportCommand = new ComposableCommand(ExportButtonClicked);
            PrintCommand = new ComposableCommand(PrintButtonClicked);
        }

        #endregion


        #region Export

        /// <summary>
        /// The exporter reads the current rows, totals and unit labels from this instance, so it
        /// reflects the selections at click time.
        /// </summary>
        private void ExportButtonClicked()
        {
            var export = new ExportEnvironmentDataToFile(this);
            export.ExportDataToFile();
        }

        #endregion

        #region Print
        private void PrintButtonClicked()
        {
            var export = new ExportEnvironmentDataToFile(this);
            export.Print();
  
        }
        #endregion


        #region VA change on ResultType or Voltage and units
        /// <summary>
        /// Per-unit power values are reloaded from the data rows and multiplied by the current
        /// quantity; rack units, outlets, weight and inrush are left as they are because the false
        /// flag skips them.
        /// </summary>
        private void UpdateGridViewValuesOnResultTypeOrLineVoltageChanged()
        {
            // Must run before the loop so that the spec lookup sees the new typical/worst choice.
            CheckIfResultTypeSelectedIsTypicalAndAssignValue();

            // ToList takes a snapshot because List.ForEach is not defined on ObservableCollection.
            Environmentals.ToList().ForEach(environmental =>
                {
                    GetDMDataForTypeAndUpdateEnvironmentalSummary(environmental, false);
                });

            ShowTotals();
        }

       

        /// <summary>
        /// Converts each row's stored total weight between units; the totals follow through
        /// ShowTotals.
        /// </summary>
        private void UpdateGridViewValuesOnResultUnitChanged()
        {
            bool isEnglish = CheckIfResultUnitSelectedIsEnglish;
            WeightHeader = isEnglish ? WeightHeaderEnglish : WeightHeaderMetric;
            
            Environmentals.ToList().ForEach(environmental =>
            {
                // Example of going back to English: a row holding 10 kg becomes 10 × 0.00220462262
                // × 1000 ≈ 22.05 lb, while 22.05 lb to metric is 22.05 × 0.45359237 ≈ 10.00 kg.
                decimal valueInUnit = isEnglish ?
                    environmental.Weight * GramstoPound * 1000:
                    environmental.Weight * PoundsToKilograms;
                
                
                // Rounding on each switch means repeated toggling can drift by a few hundredths.
                environmental.Weight = Math.Round(valueInUnit, 2);
            });
            ShowTotals();
        }
        #endregion

        #region GetSelectedValues

        /// <summary>
        /// Updates the shared isTypical flag that UpdateEnvironmentConfigSpecs reads.
        /// </summary>
        private void CheckIfResultTypeSelectedIsTypicalAndAssignValue()
        {
            isTypical = resultType == resultTypes[0];
        }
        
        private bool CheckIfResultUnitSelectedIsEnglish
        {
            get { return resultUnit == resultUnits[0]; }
        }

        /// <summary>
        /// Short unit label matching the current selection, "Lb" for English and "Kg" for Metric.
        /// </summary>
        public string  GetSelectedResultUnitType
        {
            get { return CheckIfResultUnitSelectedIsEnglish ? "Lb": "Kg"; }
        }
        #endregion

        #region Controller

        /// <summary>
        /// Each storage system adds one count per distinct platform model among its controllers,
        /// however many controllers share it; two systems on the same platform give a row with
        /// Quantity 2.
        /// </summary>
        private void DetermineControllersEnvironmentalSummmary()
        {
            scenarioModel.StorageSystems.ToList().ForEach(system =>
                {
                    system.Controllers.GroupBy(controller => controller.StorageSystem.BoundPlatformIfKnown.PlatformModelRow).ToList().ForEach(platformModelRow =>
                        {
                            // A platform already in the grid is counted again rather than getting
                            // a second row.
                            if(!CheckIfTheControllerAlreadyExistsAndIncrementTheQuantity(platformModelRow.Key))
                                {
                                    Environmental environmental = new Environmental()
                                    {
                                        ComponentId = platformModelRow.Key,
                                        ComponentType = platformModelRow.Key.IsEmbedded() ? Environmental.Type.Embedded : Environmental.Type.Controller,
                                        Component = platformModelRow.Key.Name,
                                        Quantity = 1
                                    };

                                    GetDMDataForTypeAndUpdateEnvironmentalSummary(environmental,true);
                                    Environmentals.Add(environmental);
                                }

                        });
                });
        }

        /// <summary>
        /// Reloads specs with the flag true, so per-unit values are fetched afresh and multiplied
        /// by the new quantity instead of compounding the previous totals.
        /// </summary>
        private bool CheckIfTheControllerAlreadyExistsAndIncrementTheQuantity(PlatformModelRow platformModelRow)
        {
            // Check If Already the controler exists Increment the count
            Environmental environmenal = Environmentals.Where(environmental => platformModelRow.Equals(environmental.ComponentId)).SingleOrDefault();
            if (environmenal != null)
            {
                environmenal.Quantity = environmenal.Quantity + 1;

                //Get Dm Data
                GetDMDataForTypeAndUpdateEnvironmentalSummary(environmenal,true);
            }

            return environmenal != null;
        }
        #endregion

        #region Shelves

        /// <summary>
        /// Only shelves that have drives, a known model for their first drive, and a known shelf
        /// model are counted; the first drive's model stands for the whole shelf.
        /// </summary>
        private void DetermineShelvesEnvironmentalSummmary()
        {
            scenarioModel.StorageSystems.ToList().ForEach(system =>
                {
                    system.Shelves.Where(shelf => shelf.Drives.Count() > 0).
                        Where(shelf => shelf.Drives.First().PhysicalModelIfKnown != null)
                        .Where(shelf => shelf.ShelfModelIfKnown!=null)
                        .Select(shelf => new BoundedShelfDrive(shelf.ShelfModelIfKnown, shelf.Drives.First().PhysicalModelIfKnown, shelf.Drives.Count)).
                        GroupBy(shelf => shelf).ToList().ForEach(shelf =>
                        {
                            // Equal BoundedShelfDrive values within one system are grouped, and
                            // the group size is added to the quantity.
                            if(!CheckIfTheShelfDriveAlreadyExistsAndIncrementTheQuantity(shelf.Key, shelf.Count()))
                                {
                                    Environmental environmental = new Environmental()
                                    {
                                        ComponentId = shelf.Key,
                                        ComponentType = Environmental.Type.Shelf,
                                        Component = string.Format("{0} {1}", shelf.Key.ShelfRow.ShelfName, shelf.Key.DisplayName),
                                        Quantity = shelf.Count()
                                    };

                                    GetDMDataForTypeAndUpdateEnvironmentalSummary(environmental, true);
                                    Environmentals.Add(environmental);
                                }
                        });
                });
        }

        /// <summary>
        /// Same reload-from-scratch approach as the controller check, but adds the group size
        /// instead of one.
        /// </summary>
        private bool CheckIfTheShelfDriveAlreadyExistsAndIncrementTheQuantity(BoundedShelfDrive boundedShelfDrive, int quantity)
        {
            // Check If Already the shelf drive exists Increment the count
            Environmental environmental = Environmentals.Where(env => boundedShelfDrive.Equals(env.ComponentId)).SingleOrDefault();
            if (environmental != null)
            {
                environmental.Quantity = environmental.Quantity + quantity;

                //Get Dm Data
                GetDMDataForTypeAndUpdateEnvironmentalSummary(environmental, true);
            }

            return environmental != null;
        }

        #endregion

        #region Get DM Data

        /// <summary>
        /// Finds the environmental data row that matches the component's kind and ids. When one is
        /// found, it copies per-unit values onto the row. It then always scales the row by
        /// quantity. Passing true also refreshes rack units, outlets, weight and inrush.
        /// </summary>
        private void GetDMDataForTypeAndUpdateEnvironmentalSummary(Environmental environment, bool updateSpecsAlso)
        {
            PlatformModelRow platformModelRow;
            PlatformModelRow embeddedPlatformModelRow;
            BoundedShelfDrive shelDrivefRow;
            // The component type decides what ComponentId holds: a PlatformModelRow for
            // controllers and embedded platforms, and a BoundedShelfDrive for shelves.
            switch (environment.ComponentType)
            {
                case Environmental.Type.Controller:
                    platformModelRow = environment.ComponentId as PlatformModelRow;
                    var platformEnvData = platformModelRow.GetBoundEnvPlatformConfigRows().Where(envData => envData.PlatformModelId == platformModelRow.PlatformModelId).FirstOrDefault();
                    if (platformEnvData != null)
                    {
                        UpdateEnvironmentConfigSpecs(platformEnvData.EnvProductConfigRow, environment, updateSpecsAlso);
                    }
                  break;
                case Environmental.Type.Embedded:
                    embeddedPlatformModelRow = environment.ComponentId as PlatformModelRow;
                    var embedEnvData = embeddedPlatformModelRow.GetBoundEnvEmbeddedPlatformRows().Where(envData => envData.PlatformModelId == embeddedPlatformModelRow.PlatformModelId).FirstOrDefault();
                    if (embedEnvData != null)
                    {
                        UpdateEnvironmentConfigSpecs(embedEnvData.EnvProductConfigRow, environment, updateSpecsAlso);
                    }
                    break;
                case Environmental.Type.Shelf:
                    // A shelf's data must match both its shelf id and the drive id of the
                    // shelf-drive pair.
                    shelDrivefRow = environment.ComponentId as BoundedShelfDrive;
                    var boundData = shelDrivefRow.ShelfRow.GetBoundEnvShelfDriveRows()
                    .Where(envData => envData.ShelfId == shelDrivefRow.ShelfRow.ShelfId &&
                        envData.DriveId == shelDrivefRow.DriveRow.DriveId).FirstOrDefault();
                    if (boundData != null)
                    {
                        UpdateEnvironmentConfigSpecs(boundData.EnvProductConfigRow, environment, updateSpecsAlso);
                    }
                    break;
           }

           UpdateEnvironmentalData(environment, updateSpecsAlso);
        }

        /// <summary>
        /// Copies per-unit values from one config row; UpdateEnvironmentalData later multiplies
        /// them by quantity.
        /// </summary>
        private void UpdateEnvironmentConfigSpecs(EnvProductConfigRow envProductConfigRow, Environmental environment, bool updateSpecsAlso)
        {
            if (updateSpecsAlso)
            {
                environment.RackUnits = envProductConfigRow.RackUnits;
                environment.Outlets = GetNumberOfOutlets(environment.Component);
                environment.Weight = (decimal)envProductConfigRow.Weight;
            }

            // Selecting 220 matches power rows whose actual voltage is 200; any other selection
            // matches 100.
            var powerSpecsRow = envProductConfigRow.GetEnvProductConfigPowerSpecsRows().
                Where(envPowerData => envPowerData.EnvProductConfigId == envProductConfigRow.EnvProductConfigId &&
                    envPowerData.LineVoltageActual == (lineVoltage ==  lineVoltages[1] ? 200 : 100)).FirstOrDefault();

                if (powerSpecsRow != null)
                {
                    // Null source columns become 0 rather than failing, so such a row just adds
                    // nothing to the totals.
                    environment.Amps = isTypical ? !powerSpecsRow.IsAmpsTypicalNull() ? powerSpecsRow.AmpsTypical : 0 
                        : !powerSpecsRow.IsAmpsWorstNull() ? powerSpecsRow.AmpsWorst : 0;
                    environment.Watts = isTypical ? !powerSpecsRow.IsWattsTypicalNull() ? powerSpecsRow.WattsTypical : 0 
                        : !powerSpecsRow.IsWattsWorstNull() ? powerSpecsRow.WattsWorst : 0;

                    environment.BTU = isTypical ? !powerSpecsRow.IsBtusPerHourTypicalNull() ? powerSpecsRow.BtusPerHourTypical : 0
                        : !powerSpecsRow.IsBtusPerHourWorstNull() ? powerSpecsRow.BtusPerHourWorst : 0;

                    // VA is derived from watts, not read: 950 W gives 950 / 0.95 = 1000.00 VA.
                    environment.VA = Math.Round(environment.Watts / 0.95m, 2);
                    // Inrush reloads only with the spec flag, matching the other fixed columns.
                    if (updateSpecsAlso)
                    { 
                        environment.Inrush = !powerSpecsRow.IsInrushPeakAmpsNull() ? powerSpecsRow.InrushPeakAmps : 0;
                    }
                }
                else
                {
                    // No power data for this voltage: clear the power columns so nothing stale is scaled.
                    environment.Amps = 0;
                    environment.Watts = 0;
                    environment.BTU = 0;
                    environment.VA = 0;
                    if (updateSpecsAlso)
                    {
                        environment.Inrush = 0;
                    }
                }
        }

        /// <summary>
        /// Outlets come from the component name: names containing the model string get 2 if they
        /// also contain "SATA", otherwise 4; everything else gets 2.
        /// </summary>
        private int GetNumberOfOutlets(string name)
        {

            if (name.Contains("DS4243"))
            {
                return (name.Contains("SATA")) ? 2 : 4;
            }
            return 2;
        }

        /// <summary>
        /// Turns per-unit values into row totals, so it must run exactly once after each reload of
        /// per-unit values.
        /// </summary>
        private void UpdateEnvironmentalData(Environmental environment, bool updateSpecsAlso)
        {
            int quantity = environment.Quantity;

            if (updateSpecsAlso)
            {
                environment.RackUnits = environment.RackUnits * quantity;
                environment.Outlets = environment.Outlets * quantity;
                // Converts the data weight to pounds as it scales: a weight of 10000 at quantity 2
                // gives 10000 × 0.00220462262 × 2 ≈ 44.09. This assumes English is selected, which
                // holds when the row is built in the constructor.
                environment.Weight = Math.Round(environment.Weight * GramstoPound * quantity,2);
                environment.Inrush = environment.Inrush * quantity;
            }
            // Power columns are scaled on every call, because they are reloaded on every call.
            environment.Amps = environment.Amps * quantity;
            environment.Watts = environment.Watts * quantity;
            environment.BTU = environment.BTU * quantity;
            environment.VA = environment.VA * quantity;
        }


        #endregion

        #region TotalBinding

        /// <summary>
        /// Plain sums over the rows; an empty grid gives zero for every total.
        /// </summary>
        private void ShowTotals()
        {
            TotalQuantity = Environmentals.Sum(environmentals => environmentals.Quantity);
            TotalAmps = Environmentals.Sum(environmentals => environmentals.Amps);
            TotalInrush = Environmentals.Sum(environmentals => environmentals.Inrush);
            TotalWatts = Environmentals.Sum(environmentals => environmentals.Watts);
            TotalVA = Environmentals.Sum(environmentals => environmentals.VA);
            TotalRackUnits = Environmentals.Sum(environmentals => environmentals.RackUnits);
            TotalOutlets = Environmentals.Sum(environmentals => environmentals.Outlets);
            TotalBTU = Environmentals.Sum(environmentals => environmentals.BTU);
            TotalWeight = Environmentals.Sum(environmentals => environmentals.Weight);
        }

        #endregion

        #region Common

        /// <summary>
        /// Shared with the spec lookup; true selects the typical columns, false the worst-case
        /// ones.
        /// </summary>
        private bool isTypical = true;
        private static readonly decimal PoundsToKilograms = 0.45359237M;
        private static readonly decimal GramstoPound = 0.00220462262M;


        #endregion

    }
}
