/*
 * Lets the user add storage systems to the customer's list. AddStorageSystemToList first requires
 * a customer name, then opens a dialog that hosts a support-data search-and-parse control. When
 * that control raises ResultsAccepted, the handler turns the parsed model into storage systems and
 * merges them into SEAModel by SystemId. It then enables report generation and closes the dialog
 * it opened, reaching it through the shared dialogBox field.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using Synergy.AsupFetch;
using GaldaLor.Synergy.Asup.Wrangler;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.SEA.View;

namespace GaldaLor.Synergy.SEA.Plugin
{
	public class AddStorageSystemCommand
	{
		/// <summary>
		/// The handler uses main to reach the button bar. dialogBox is replaced on every call, so
		/// the handler closes whichever dialog was opened last.
		/// </summary>
		SEAView main;
		/// <summary>
		/// These hold the last accepted parse result and are overwritten each time results are
		/// accepted.
		/// </summary>
		PortableModel model;
		DialogBox dialogBox;
		IEnumerable<AsupMetaData> provider;

		internal SEAModel SEAModel { get; private set; }
		
		public ComposableCommand AddStorageSystem { get; private set; }

		public AddStorageSystemCommand(SEAView mainView, SEAModel seaModel)
		{
			main = mainView;
			SEAModel = seaModel;
			AddStorageSystem = new ComposableCommand(AddStorageSystemToList);
		}

		public void AddStorageSystemToList()
		{
		    var customerName = string.Empty;
            customerName = main.CustomerInformationView.CustomerNameTextBox.Text.Trim();
			// The name is trimmed first, so a name made only of spaces is rejected and no dialog
			// opens.
			if(customerName == null || customerName == string.Empty)
			{
				MessageBox.Show("Please fill the Customer Name", "Error", MessageBoxButton.OK, MessageBoxImage.Error);
				return;
			}

			var asupSearchAndParseControl = new AsupSearchAndParseControl();
			asupSearchAndParseControl.Dock = System.Windows.Forms.DockStyle.Fill;
			asupSearchAndParseControl.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			asupSearchAndParseControl.Location = new System.Drawing.Point(0, 0);
			asupSearchAndParseControl.Name = "asupSearchAndParseControl1";
            // Searching is enabled only when the framework runs in the Project context.
            asupSearchAndParseControl.SearchEnabled = FrameworkContextTools.GetFrameworkContext().Equals(FrameworkContext.Project);
			asupSearchAndParseControl.Size = new System.Drawing.Size(777, 359);
			asupSearchAndParseControl.TabIndex = 1;
			asupSearchAndParseControl.ResultsAccepted +=  new EventHandler<AsupSearchAndParseControl.ResultsAcceptedEventArgs> (AsupSearchAndParseControl_ResultsAccepted);
			
			dialogBox = new DialogBox();
            var addstorageSystems = new AddStorageSystems(asupSearchAndParseControl) 
            {
            	CloseDialogBox = new ComposableCommand(dialogBox.Close),
            	Height = 515,
            	Width = 655
            };
            dialogBox.ToolWindowStyle = WindowStyle.SingleBorderWindow;
            dialogBox.Show (addstorageSystems, "GaldaLor Synergy", Icons.GaldaLorIcon, (main.Parent as Window), false);
		}
		
		void AsupSearchAndParseControl_ResultsAccepted (object sender, AsupSearchAndParseControl.ResultsAcceptedEventArgs e)
		{
			model = e.Model;
			provider = e.AsupMetaData;
			var generatedStroageSystems = model.GenerateStorageSystem(provider);
			foreach ( var storageSystem in generatedStroageSystems) 
			{
				// A system whose SystemId is already listed is skipped. Each new system is added
				// at once, so duplicates within the same batch are dropped too.
				if (SEAModel.StorageSystems.Where(sys => sys.SystemId == storageSystem.SystemId).Count() == 0)
				{
					SEAModel.StorageSystems.Add(storageSystem);
				}	
			}
            // The button is enabled even when every generated system was a duplicate.
            main.ButtonBarView.GenerateReportButton.IsEnabled = true;
			dialogBox.Close();
		}
	}
}
