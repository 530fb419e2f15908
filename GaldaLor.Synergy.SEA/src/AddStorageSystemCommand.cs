/*
 * Imports storage systems for the report. Once a customer name is entered, it opens a dialog that
 * hosts the support-data search control. When the user accepts results, each newly seen controller
 * is added to the shared model's system list. The dialog is a field used by both Execute, which
 * shows it, and the results handler, which closes it. Accepting results is also what turns on the
 * report button.
 */
namespace GaldaLor.Synergy.SEA
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Windows;
    using System.Windows.Input;

    using global::Synergy.AsupFetch;
    using GaldaLor.Synergy.Asup.Wrangler;
    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.Model.Portability;
    using GaldaLor.Synergy.SEA.Model;
    using GaldaLor.Synergy.SEA.View;
    using GaldaLor.Synergy.Resources;

    public class AddStorageSystemCommand : ICommand
    {
        internal SEAModel SEAModel { get; private set; }
        private SEAView main;
        private PortableModel model;
        private IEnumerable<AsupMetaData> provider;
        /// <summary>
        /// Created once per command and reused on every Execute; the results handler closes this
        /// same instance.
        /// </summary>
        DialogBox dialogBox = new DialogBox();
        public AddStorageSystemCommand(SEAView mainView, SEAModel seaModel)
        {
            this.main = mainView;
            this.SEAModel = seaModel;
        }

        public bool CanExecute(object parameter)
        {
            return true;
        }

        public void Execute(object parameter)
        {
            string customerName = string.Empty;
            customerName = this.main.CustomerInformationView.CustomerNameTextBox.Text.Trim();
            // The text is trimmed first, so a name of only spaces counts as empty and stops the
            // import before any dialog opens.
            if (customerName == null || customerName == string.Empty)
            {
                MessageBox.Show("Please fill the Customer Name", "Error", MessageBoxButton.OK, MessageBoxImage.Error);
                return;
            }

            // A new search control and a new ResultsAccepted subscription are created on every
            // run.
            AsupSearchAndParseControl asupSearchAndParseControl = new AsupSearchAndParseControl();
            asupSearchAndParseControl.Dock = System.Windows.Forms.DockStyle.Fill;
            asupSearchAndParseControl.Font = new System.Drawing.Font("Arial", 9.75F,
                                                        System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            asupSearchAndParseControl.Location = new System.Drawing.Point(0, 0);
            asupSearchAndParseControl.Name = "asupSearchAndParseControl1";
            asupSearchAndParseControl.SearchEnabled = true;
            asupSearchAndParseControl.Size = new System.Drawing.Size(777, 359);
            asupSearchAndParseControl.TabIndex = 1;

            asupSearchAndParseControl.ResultsAccepted += new System.EventHandler<AsupSearchAndParseControl.ResultsAcceptedEventArgs>(AsupSearchAndParseControl_ResultsAccepted);

            AddStorageSystems asuploadControl = new AddStorageSystems(asupSearchAndParseControl);
            // The hosted control closes the dialog through the shared dialog field.
            asuploadControl.CloseDialogBox = new ComposableCommand(this.dialogBox.Close);
            asuploadControl.Height = 515;
            asuploadControl.Width = 655;
            this.dialogBox.ToolWindowStyle = WindowStyle.SingleBorderWindow;
            this.dialogBox.Show(asuploadControl, "GaldaLor Synergy", Icons.GaldaLorIcon, this.main.Parent as Window);
        }

        private void AsupSearchAndParseControl_ResultsAccepted(object sender, AsupSearchAndParseControl.ResultsAcceptedEventArgs e)
        {
            this.model = e.Model;
            this.provider = e.AsupMetaData;
            // Each controller becomes one storage system keyed by its imported ID, and IDs already
            // in the list are skipped; importing IDs 5 and 7 when 5 is present adds only 7.
            for (int j = 0; j < this.model.Controller.Count; j++)
            {
                var storageSystm = from s in SEAModel.StorageSystems where s.Id == Convert.ToInt32(model.Controller[j].ImportedSystemID) select s;
                if (storageSystm.Count() <= 0)
                {
                    StorageSystem stroageSystems = new StorageSystem();
                    stroageSystems.HostName = this.model.Controller[j].Name;
                    stroageSystems.Id = Convert.ToInt32(model.Controller[j].ImportedSystemID);
                    stroageSystems.SerialNumber = model.Controller[j].ImportedSerialNumber;
                    // Every system added from one import points at the same model object taken
                    // from the event.
                    stroageSystems.Model = model;
                    SEAModel.StorageSystems.Add(stroageSystems);
                }
            }

            // Enabled whenever results are accepted, even if every controller was a duplicate and
            // nothing was added.
            this.main.ButtonBarView.GenerateReportButton.IsEnabled = true;
            this.dialogBox.Close();
        }

        public event EventHandler CanExecuteChanged;
    }
}
