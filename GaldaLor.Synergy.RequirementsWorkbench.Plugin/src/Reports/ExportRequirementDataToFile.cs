/*
 * Turns the scenario model and project held since construction into a requirements document,
 * either saved as Word or PDF at a path the user picks or shown in a print preview. Both paths
 * build a fresh ExportDocumentEngine from the same two fields, so nothing is cached between calls.
 */
using Microsoft.Win32;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using Aspose.Words;
using System.Windows;
using com.galdalor.pelnevan.synergy.plugin.util.aspose;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.Reports
{
	public class ExportRequirementDataToFile
	{
		ScenarioModel model;
		Project project;

		public ExportRequirementDataToFile(ScenarioModel model, Project project)
		{
			this.model = model;
			this.project = project;
		}

		public void ExportDataToFile()
		{
			SaveFileDialog saveFiles = new SaveFileDialog();

			// Set title
			saveFiles.Title = "Export to File...";

			// Set filter with doc and pdf files
			saveFiles.Filter = "Word document (*.doc)|*.doc|PDF (*.pdf)|*.pdf";

			// Show the dialog
			if(saveFiles.ShowDialog() == true) {
				// FilterIndex is one-based and follows the order of the Filter string, so 1 is
				// Word and 2 is PDF; reordering the filter entries changes which export runs. A
				// cancelled dialog returns false and skips the switch.
				switch(saveFiles.FilterIndex) {
					case 1: // Doc
					ExportDocumentEngine wordDocument = new ExportDocumentEngine(model, project);
					wordDocument.ExportToWord(saveFiles.FileName);
					break;

					case 2: // PDF
					ExportDocumentEngine pdfDocument = new ExportDocumentEngine(model, project);
					pdfDocument.ExportToPDF(saveFiles.FileName);
					break;
				}
			}
		}

		/// <summary>
		/// Builds the document in memory only and hands it to the preview, so no file is written.
		/// </summary>
		public void Print()
		{
			ExportDocumentEngine exporDocumentEngine = new ExportDocumentEngine(model, project);
			Document aspposeDocument = exporDocumentEngine.BuildDocument();
			AsposeWordsUtil.Instance.ShowPrintPreview(aspposeDocument, "Requirement Workbench");
		}
	}
}
