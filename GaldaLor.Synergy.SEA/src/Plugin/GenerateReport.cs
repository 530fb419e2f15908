/*
 * Builds and saves the efficiency report, and all of the work runs inside the constructor. The
 * constructor opens the Excel template read-only, proposes a file name in the user's documents
 * folder that no existing file uses, and asks where to save. Only if the user confirms does it
 * recalculate the template's formulas, let ReportEngine fill the workbook, and call
 * SaveReportToDisk. SaveReportToDisk opens the containing folder on success and offers a retry on
 * failure.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.MyPortfolio.Model;
using System.IO;
using System.Collections.ObjectModel;
using Aspose.Cells;
using Microsoft.Win32;
using System.Text;

namespace GaldaLor.Synergy.SEA.Plugin
{
	public class GenerateReport
	{
		FileStream fstream;
		/// <summary>
		/// This default path is replaced by the chosen file before any save.
		/// </summary>
		string filepath = AppDomain.CurrentDomain.BaseDirectory + @"plugins\Storage Efficiency Analyzer";
		string templatepath = AppDomain.CurrentDomain.BaseDirectory + @"plugins\Storage Efficiency Analyzer\DocumentTemplates\modeler_Template.xlsx";
		DialogBox dialogBox = new DialogBox();
		Workbook workbook = new Workbook();
		Microsoft.Win32.SaveFileDialog savedlg = new Microsoft.Win32.SaveFileDialog();
		
		public GenerateReport(ObservableCollection<StorageSystem> storageSystems, double costperkw, double costpertherm, string customerName, Project project, ScenarioMetadata scenarioMetadata)
		{
			fstream = new FileStream(templatepath, FileMode.Open, FileAccess.Read, FileShare.Read);
			savedlg.DefaultExt = ".xlsx";
			savedlg.Filter = "Excel Files (.xlsx)|*.xlsx"; 
		    var mydocpath = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
			savedlg.InitialDirectory = mydocpath;
			savedlg.FileName = System.IO.Path.Combine(mydocpath, GetFileName(storageSystems, project, scenarioMetadata) + ".xlsx");
			workbook.Open(fstream);
			fstream.Close();
			// ShowDialog returns a nullable bool, so cancelling or closing the dialog skips the
			// report entirely.
			if(savedlg.ShowDialog() == true)
			{
			    filepath = savedlg.FileName;
				workbook.CalculateFormula(true);
				GaldaLor.Synergy.SEA.ReportEngine.ReportEngine engine = new GaldaLor.Synergy.SEA.ReportEngine.ReportEngine(workbook, storageSystems);
				engine.StorageSystems = storageSystems;
				engine.ReportWorkBook = workbook;
				engine.CustomerName = customerName;
				engine.CostOfKWPerHour = costperkw;
				engine.CostIfTherm = costpertherm;
				engine.Create();
			
                SaveReportToDisk();
			}
		}
		
		string GetFileName(ObservableCollection<StorageSystem> storageSystems, Project project, ScenarioMetadata scenarioMetadata)		          
		{
			var filename = new StringBuilder();
			// The name is the project name, then the scenario name unless it is "Untitled", each
			// followed by a hyphen, then the first system's host name. For example, project
			// "Alpha", scenario "Untitled" and host "filer1" give "Alpha-filer1".
			if(project != null && !string.IsNullOrEmpty(project.Name))
			{
				filename.Append(project.Name);
				filename.Append("-");
			}
			if(scenarioMetadata != null && !("Untitled").Equals(scenarioMetadata.Name))
			{
				filename.Append(scenarioMetadata.Name);
				filename.Append("-");
			}
			if(storageSystems.Count > 0)
				filename.Append(storageSystems.FirstOrDefault().HostName);
			return CreateNewFileName(filename.ToString(), 1);
		}
		/// <summary>
		/// While a file with this name exists in the documents folder, the name is passed through
		/// Util.GetIndex and given "(count)", and the search recurses with the count raised by one.
		/// </summary>
		string CreateNewFileName(string fileName, int count)
		{
			var strPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
			var totalPath = System.IO.Path.Combine(strPath, fileName + ".xlsx");
			if (File.Exists(totalPath))
			{
				fileName = GaldaLor.Synergy.MyPortfolio.Interface.Utility.Util.GetIndex(fileName) + "(" + count + ")";
				fileName = CreateNewFileName(fileName, count = count + 1);
			}
			return fileName;
		}
		
		void SaveReportToDisk()
		{
			try
			{
				workbook.Save(filepath, Aspose.Cells.FileFormatType.Excel2007Xlsx);
				var folderPath = filepath.Substring(0, filepath.LastIndexOf(@"\"));
				System.Diagnostics.Process.Start(folderPath);
			}
			catch
			{
				// Any exception during saving or opening the folder shows this prompt. Retry calls
				// the method again recursively, and Cancel leaves the report unsaved.
				var result = System.Windows.Forms.MessageBox.Show("File already exist and it is being opened or used by another process. Please close the process and try again.", "GaldaLor Synergy - Error",
				                                                  MessageBoxButtons.RetryCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2);
				if(result == System.Windows.Forms.DialogResult.Retry)
				   SaveReportToDisk();
			}
		}
	}
}
