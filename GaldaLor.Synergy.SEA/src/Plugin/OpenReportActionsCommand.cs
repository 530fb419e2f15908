/*
 * Carries out the choice made in the report dialog: the radio button's Name decides whether to
 * open the report file, open its folder or just close the dialog.
 */
namespace GaldaLor.Synergy.SEA.Plugin
{
    using System;
    using System.Windows.Controls;
    using System.Windows.Input;
    using System.Diagnostics;

    using GaldaLor.Synergy.Common.Utility;

    public class OpenReportActionsCommand : ICommand
    {
        private RadioButton radioButton;

        private DialogBox dialogBox;

        private string filepath;

        public OpenReportActionsCommand(RadioButton radioButton, DialogBox dialogBox, string filepath)
        {
            this.radioButton = radioButton;
            this.dialogBox = dialogBox;
            this.filepath = filepath;
        }

        public bool CanExecute(object parameter)
        {
            return true;
        }

        public void Execute(object parameter)
        {
            if (this.radioButton.Name == "rdoopenReport")
            {
                this.radioButton.Content = "Please Wait...";
                // Starting a document path opens it in the application Windows associates with its
                // file type.
                Process.Start(filepath);
                this.dialogBox.Close();
            }
            else if (this.radioButton.Name == "rdoopenFolder")
            {
                this.radioButton.Content = "Please Wait...";
                // The folder is everything before the last backslash, so C:\Reports\Energy.xlsx
                // gives C:\Reports.
                string folder = this.filepath.Substring(0, this.filepath.LastIndexOf("\\"));
                Process.Start(folder);
                this.dialogBox.Close();
            }
            else
            {
                // Any other button name closes the dialog without launching anything.
                this.dialogBox.Close();
            }
        }

        public event EventHandler CanExecuteChanged;
    }
}
