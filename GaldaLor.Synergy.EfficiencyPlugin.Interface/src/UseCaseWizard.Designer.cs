using GaldaLor.Synergy.Wizard;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    partial class UseCaseWizard
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private StartPage startPage;
        private SolutionOptionsPage solutionOptionsPage;
        private UseCaseTypeSelectionPage useCaseSelectionPage;
        private StorageTechSelectionPage storageTechSelectionPage;
        private UseCasePropertyPage useCasePage;
        private System.Collections.Generic.List<StorageTechPropertyPage> storageTechPropertyPageList = new System.Collections.Generic.List<StorageTechPropertyPage>();
        private FinishPage finishPage;

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.Name = "UseCaseWizard";
            this.Size = new System.Drawing.Size(643, 489);
            this.Cancelled += new GaldaLor.Synergy.Wizard.WizardCancelledEventHandler(this.UseCaseWizard_Cancelled);
            this.Finished += new GaldaLor.Synergy.Wizard.WizardFinishedEventHandler(this.UseCaseWizard_Finished);
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code
    }
}
