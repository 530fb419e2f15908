/*
 * Fills a Word template with the sizing inputs and results, and returns it as an Aspose.Words
 * document that can be saved as Word or PDF. The constructor finds the template path next to the
 * plugin assembly and keeps the gatherer's inputs and results. BuildDocument opens the template
 * and runs four passes in order: requirements, results, bill of materials and licenses. Each pass
 * writes named document properties through the shared helper, and the fields are refreshed at the
 * end. Every export call builds a fresh document, so one exporter can write several files from the
 * same gathered data.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Aspose.Words;
using com.galdalor.pelnevan.synergy.plugin.util.aspose;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.QuickPlatformSelector.Model;
using GaldaLor.Synergy.QuickPlatformSelector.ViewModel;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.QuickPlatformSelector.Reports
{
	public class EngineWordExporter
	{
		/// <summary>
		/// Maps each license identifier from the license selections to the document property that
		/// shows it. CopyLicenses looks identifiers up here, and an identifier with no entry makes
		/// the indexer throw KeyNotFoundException.
		/// </summary>
		static private Dictionary<string, string> licenseFieldMap = new Dictionary<string, string>();

        /// <summary>
        /// Runs once before the type is first used, so the map is filled before any exporter writes
        /// licenses.
        /// </summary>
        static EngineWordExporter()
		{
			licenseFieldMap["nfs"] = "_License_NFS";
			licenseFieldMap["cifs"] = "_License_CIFS";
			licenseFieldMap["fcp"] = "_License_FCP";
			licenseFieldMap["iscsi"] = "_License_ISCSI";
			licenseFieldMap["fcoe"] = "_License_FCoE";
			licenseFieldMap["snapmirror"] = "_License_SnapMirror";
			licenseFieldMap["snapmirror_sync"] = "_License_SyncSnapMirror";
			licenseFieldMap["sv_ontap_pri"] = "_License_SnapVaultPrimary";
			licenseFieldMap["sv_ontap_sec"] = "_License_SnapVaultSecondary";
			licenseFieldMap["syncmirror_local"] = "_License_SyncMirror";
			licenseFieldMap["multistore"] = "_License_MultiStore";
			licenseFieldMap["snaplock"] = "_License_SnapLockCompliance";
			licenseFieldMap["snaplock_enterprise"] = "_License_SnapLockEnterprise";
		}

		/// <summary>
		/// Stores the gatherer's inputs and results once here, and the copy passes read them
		/// through the properties below.
		/// </summary>
		public EngineWordExporter(IGatheredEverything gatherer, string templateFileName)
		{
			this.GatheredEverything = gatherer;
			this.GatheredInputs = gatherer.Inputs;
			this.GatheredResults = gatherer.Results;
			this.TemplateFileName = GetFullTemplatePath(templateFileName);
		}

		/// <summary>
		/// Builds the path from the assembly's own location, not the working directory.
		/// EscapedCodeBase is a file URI, and LocalPath turns it back into a file system path,
		/// unescaping characters such as spaces. The template is then looked up in a
		/// DocumentTemplates folder next to the assembly.
		/// </summary>
		private string GetFullTemplatePath(string filename)
		{
			Uri pluginAssemblyUri = new Uri(this.GetType().Assembly.EscapedCodeBase);
			string pluginDirectory = Path.GetDirectoryName(pluginAssemblyUri.LocalPath);
			string assetsPath = Path.Combine(pluginDirectory, "DocumentTemplates");
			string fullPath = System.IO.Path.Combine(assetsPath, filename);

			return fullPath;
		}

        protected IGatheredEverything GatheredEverything { get; private set; }

        protected UserInputsAndSelectionsWeNeedToSave GatheredInputs { get; private set; }

        protected ResultsWeNeedToPresent GatheredResults { get; private set; }

        protected string TemplateFileName { get; private set; }
		
		/// <summary>
		/// Opens the template from disk on every call, so each document starts from the unchanged
		/// template. UpdateFields must come after all four copy passes so that field results are
		/// recomputed with every value already set.
		/// </summary>
		public Document BuildDocument()
		{
			AsposeWordsUtil util = AsposeWordsUtil.Instance;
			Document doc = new Document(TemplateFileName);

			CopyRequirements(util, doc);
            CopyResults(util, doc);
            CopyBillOfMaterials(util, doc);
			CopyLicenses(util, doc);

			doc.UpdateFields();
			return doc;
		}

		private void CopyRequirements(AsposeWordsUtil util, Document doc)
		{
			var gatheredStorageRequirementSelections = GatheredInputs.StorageRequirementSelections;
			var gatheredDiskShelfAndOperatingSystemSelections = GatheredInputs.DiskShelfAndOperatingSystemSelections;
			var gatheredSystemBuildOptionSelections = GatheredInputs.SystemBuildOptionSelections;

			// SANProportion is a fraction, and scaling it by 100 lets the NAS share be its
			// complement. For example, 0.3 gives 30 and the text "70% NAS  /  30% SAN"; the N0
			// format rounds to whole numbers.
			decimal sanPercent = gatheredStorageRequirementSelections.SANProportion.Value * 100;
			bool mpha = gatheredSystemBuildOptionSelections.MultiPathHighAvailability;
			bool dedicatedRootAggr = gatheredSystemBuildOptionSelections.DedicatedRootAggregate;
			// Both reserves are held as fractions and shown as whole percents below, so 0.2
			// becomes "20%".
			decimal snapReserve = (decimal)gatheredStorageRequirementSelections.SnapReserve;
			decimal fractionalReserve = (decimal)gatheredStorageRequirementSelections.FractionalReserve;

			util.SetDocumentProperty(doc, "_UsableTB", gatheredStorageRequirementSelections.TotalDataSize.ToString());
			util.SetDocumentProperty(doc, "_NasSanPct", string.Format("{0:N0}% NAS  /  {1:N0}% SAN", 100 - sanPercent, sanPercent));
			util.SetDocumentProperty(doc, "_SnapReserve", string.Format("{0:N0}%", snapReserve * 100));
			util.SetDocumentProperty(doc, "_SpaceReserve", string.Format("{0:N0}%", fractionalReserve * 100));
			util.SetDocumentProperty(doc, "_DiskDriveModel", gatheredDiskShelfAndOperatingSystemSelections.SelectedDrive.ToString());
			util.SetDocumentProperty(doc, "_ShelfModel", gatheredDiskShelfAndOperatingSystemSelections.SelectedShelf.ToString());
			util.SetDocumentProperty(doc, "_ONTAPVersion", gatheredDiskShelfAndOperatingSystemSelections.SelectedOperatingSystem);
			util.SetDocumentProperty(doc, "_MPHA", mpha? "Yes" : "No");
			util.SetDocumentProperty(doc, "_DedicatedRootAggr", dedicatedRootAggr? "Yes" : "No");
			// Both cable descriptions depend on one shelf-name test. The single name checked here
			// gets the SFP description, and every other shelf gets the QSFP one.
			util.SetDocumentProperty(doc, "_Cables_ControllerToShelfDesc", gatheredDiskShelfAndOperatingSystemSelections.SelectedShelf.Name.ToString() == "DS14" ? "SFP to SFP Cable" : "QSFP to QSFP Cable");
			util.SetDocumentProperty(doc, "_Cables_ShelfToShelfDesc", gatheredDiskShelfAndOperatingSystemSelections.SelectedShelf.Name.ToString() == "DS14" ? "SFP to SFP Cable" : "QSFP to QSFP Cable");
		}

		/// <summary>
		/// Writes the chosen controller model and the consumed disk, shelf, stack and port counts.
		/// </summary>
		private void CopyResults(AsposeWordsUtil util, Document doc)
		{
			ModelInformation gatheredModelInformation = GatheredInputs.SelectedModel;

			string model = gatheredModelInformation.ModelNumber;
			int disks = GatheredResults.Consumption.ConsumedDisks.TotalCount;
			int internalDisks = GatheredResults.Consumption.ConsumedShelvesAndPorts.InternalDiskCount;
			// External disks are derived, not read: total consumed minus the disks in internal
			// shelves. For example, 36 total with 12 internal gives 24.
			int externalDisks = disks - internalDisks;
			// Shelf quantity counts internal and external shelves together.
			int shelves = GatheredResults.Consumption.ConsumedShelvesAndPorts.InternalShelfCount + GatheredResults.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount;
			int stacks = GatheredResults.Consumption.ConsumedShelvesAndPorts.ExternalStackCount;

			// Port types missing from the consumption dictionary count as zero through
			// GetPortCount.
			int ControllerPortCount = GetPortCount(ShelfConnectionType.FC);
			int SASPortCount = GetPortCount(ShelfConnectionType.SAS);


			//Apply values with correct formatting
			util.SetDocumentProperty(doc, "_ControllerModel", model);
			util.SetDocumentProperty(doc, "_InternalDiskCount", internalDisks.ToString());
			util.SetDocumentProperty(doc, "_ExternalDiskCount", externalDisks.ToString());
			util.SetDocumentProperty(doc, "_DiskCount", disks.ToString());
			util.SetDocumentProperty(doc, "_ShelfQuantity", shelves.ToString());
			util.SetDocumentProperty(doc, "_StackCount", stacks.ToString());
			util.SetDocumentProperty(doc, "_FCPortCount", ControllerPortCount.ToString());
			util.SetDocumentProperty(doc, "_SASPortCount", SASPortCount.ToString());
		}

		/// <summary>
		/// Sets the quantities for the bill-of-materials table, then deletes the rows whose
		/// quantity is zero.
		/// </summary>
		private void CopyBillOfMaterials(AsposeWordsUtil util, Document doc)
		{
			int shelves = GatheredResults.Consumption.ConsumedShelvesAndPorts.InternalShelfCount + GatheredResults.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount;
			int stacks = GatheredResults.Consumption.ConsumedShelvesAndPorts.ExternalStackCount;
			int ControllerPortCount = GetPortCount(ShelfConnectionType.FC);
			int SASPortCount = GetPortCount(ShelfConnectionType.SAS);

			int PCICardQty = 0;
			// One controller-to-shelf cable for each consumed FC or SAS port.
			int CablesControllerToShelf = ControllerPortCount + SASPortCount;
			// Each shelf beyond the first in a stack adds two shelf-to-shelf cables. For example,
			// 5 shelves in 2 stacks give 2 * 3 = 6. Zero shelves and zero stacks give 0, which
			// removes that row below.
			int CablesShelfToShelf = 2 * (GatheredResults.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount - stacks);

			//Apply values with correct formatting
			util.SetDocumentProperty(doc, "_PCICardQty", PCICardQty.ToString());
			util.SetDocumentProperty(doc, "_Cables_ControllerToShelf", CablesControllerToShelf.ToString());
			util.SetDocumentProperty(doc, "_Cables_ShelfToShelf", CablesShelfToShelf.ToString());

			// Remove BOM rows with no materials
			Aspose.Words.Tables.Table BOMTable = doc.FirstSection.Body.Tables[2];
			Aspose.Words.Tables.RowCollection BOMRows = BOMTable.Rows;
			// The rows are copied into an array before anything is removed, so each index keeps
			// pointing at the same row. Indexing the live collection would shift the later rows
			// after the first Remove.
			Node[] BOMRowsArray = BOMRows.ToArray();
			if (shelves == 0)
			{
				BOMRowsArray[2].Remove();			
			}
			if (PCICardQty == 0)
			{
				BOMRowsArray[3].Remove();			
			}
			if (CablesControllerToShelf == 0)
			{
				BOMRowsArray[4].Remove();
			}
			if (CablesShelfToShelf == 0)
			{
				BOMRowsArray[5].Remove();
			}
		}

		/// <summary>
		/// Writes Y or N into the license property for each selection. A null selection list leaves
		/// every license property as the template has it.
		/// </summary>
		private void CopyLicenses(AsposeWordsUtil util, Document doc)
		{
			IEnumerable<LicenseOptionSelection> licenseSelections = GatheredInputs.LicenseOptionSelections;
			if (licenseSelections != null)
			{
				foreach (LicenseOptionSelection selection in licenseSelections)
				{
					var selected = selection.IsChecked;
					var licenseIdentifier = selection.LicenseOption.LicenseIdentifier;

					util.SetDocumentProperty(doc, licenseFieldMap[licenseIdentifier], selected? "Y" : "N");
				}
			}
		}

		/// <summary>
		/// Returns how many ports of one connection type were consumed, or 0 when the type has no
		/// entry, instead of throwing.
		/// </summary>
		private int GetPortCount(ShelfConnectionType port)
		{
			var portsConsumed = GatheredResults.Consumption.ConsumedShelvesAndPorts.PortsConsumed;
			if (portsConsumed.ContainsKey(port))
			{
				return portsConsumed[port];
			}
			return 0;
		}

        /// <summary>
        /// Builds a new document and saves it, and Aspose's Save picks the output format from the
        /// file name's extension. Always returns true; any failure surfaces as an exception.
        /// </summary>
        public bool ExportToWord(string strFilename)
        {
            var doc = BuildDocument();
            doc.Save(strFilename);
            return true;
        }

        /// <summary>
        /// Same as ExportToWord, but always writes PDF whatever the file name.
        /// </summary>
        public bool ExportToPDF(string strFilename)
        {
			var doc = BuildDocument();
            doc.SaveToPdf(strFilename);
            return true;
        }
	}
}
