/*
 * Generates the report for the storage system selected in the grid. It finds the imported model
 * that belongs to that system and reads the electricity cost, gas cost and customer name from the
 * view. It then passes these, with the serial number, to the report generator. Without a selection
 * it only shows an error.
 */
namespace GaldaLor.Synergy.SEA
{
    using System;
    using System.Windows;
    using System.Windows.Input;

    using Telerik.Windows.Controls;

    using global::Synergy.AsupFetch;
    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Model.Portability;
    using GaldaLor.Synergy.SEA.Model;
    using GaldaLor.Synergy.SEA.Plugin;
    using GaldaLor.Synergy.SEA.View;
    using GaldaLor.Synergy.Resources;

    public class GenerateReportCommand : ICommand
    {
        private SEAModel SEAModel { get; set; }

        private SEAView main;

        public GenerateReportCommand(SEAView mainView, SEAModel seaModel)
        {
            this.SEAModel = seaModel;
            this.main = mainView;
        }

        public bool CanExecute(object parameter)
        {
            return true;
        }

        public void Execute(object parameter)
        {
            PortableModel portablemeODEL = new PortableModel();
            RadGridView grd = new RadGridView();
            grd = this.main.StorageSystemView.radGrid;
            if (grd.SelectedItem != null)
            {
                string sid = ((StorageSystem)grd.SelectedItem).SerialNumber;
                // The lookup is by serial number and stops at the first match; if none matches,
                // the empty model created above is what gets passed on.
                foreach (StorageSystem s in SEAModel.StorageSystems)
                {
                    if (s.SerialNumber == sid)
                    {
                        portablemeODEL = s.Model;
                        break;
                    }
                }

                // The cost values are passed as the raw text of the fields, without any parsing
                // here.
                string sKilo = this.main.ReportOptionsView.CostOfKiloWattsTextBox.Text;
                string sTherm = this.main.ReportOptionsView.CostOfThermTextBox.Text;
                string sCustomer = this.main.CustomerInformationView.CustomerNameTextBox.Text;
                GenerateReport g = new GenerateReport(portablemeODEL, Convert.ToInt64(sid), sKilo, sTherm, sCustomer);
            }
            else
            {
                MessageBox.Show("Please select Storage System to generate report.", "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        public event EventHandler CanExecuteChanged;
    }
}
