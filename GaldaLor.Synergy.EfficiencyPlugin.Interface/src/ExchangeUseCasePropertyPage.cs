/*
 * Provides the page for a mail-system workload, with text boxes for name, user count and mail
 * quota, each bound two-way to the use case. The boxes are created and bound in overrides that the
 * base constructor calls before this constructor's body runs. So they already exist when this
 * class's InitializeComponent executes. Each box's Validating handler sets Cancel when its check
 * fails, which in Windows Forms keeps focus in that box.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using System.Text;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class ExchangeUseCasePropertyPage : UseCasePropertyPage
    {
        private TextBox textBox_UseCaseName;
        private TextBox textBox_UserCount;
        private TextBox textBox_MailQuota_MiB;
        private IContainer components;
        public ExchangeUseCasePropertyPage()
            : this(null)
        {
        }

        public ExchangeUseCasePropertyPage(IUseCase useCase)
            : base(useCase)
        {
            this.SuspendLayout();

            this.InitializeComponent();

            this.ResumeLayout();
        }

        #region - Overrides
        #region - Internal

        protected override void PopulateControls()
        {
            base.PopulateControls();

            this.SuspendLayout();

            // The boxes are created here because the base constructor calls this method before
            // this class's constructor body runs, and CreateDataBindings, called next, needs them
            // to exist.
            textBox_UseCaseName  = new TextBox();
            textBox_UserCount    = new TextBox();
            textBox_MailQuota_MiB= new TextBox();

            var labelText = Resources.ExchangeUseCase_Label_Name;
            // Rows appear in the edit control in the order they are added: name, user count, then
            // quota.
            this.useCaseProperties.AddItem(labelText, this.textBox_UseCaseName);

            labelText = Resources.ExchangeUseCase_Label_UserCount;
            this.useCaseProperties.AddItem(labelText, this.textBox_UserCount);

            labelText = Resources.ExchangeUseCase_Label_MailQuota;
            this.useCaseProperties.AddItem(labelText, this.textBox_MailQuota_MiB);

            this.textBox_UseCaseName.Validating += new CancelEventHandler(this.TextBox_UseCaseName_Validating);
            this.textBox_UserCount.Validating   += new CancelEventHandler(this.TextBox_UserCount_Validating);
            this.textBox_MailQuota_MiB.Validating += new CancelEventHandler(this.TextBox_MailQuota_MiB_Validating);

            this.ResumeLayout();
        }

        protected override void CreateDataBindings()
        {
            // OnPropertyChanged pushes every text change into the use case at once, so the name
            // validator compares the freshly typed name. Formatting is turned off for all three
            // bindings.
            this.textBox_UseCaseName.DataBindings.Add("Text", this.UseCase, "Name"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            this.textBox_UserCount.DataBindings.Add("Text", this.UseCase, "UserCount"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            this.textBox_MailQuota_MiB.DataBindings.Add("Text", this.UseCase, "MailQuota_MiB"
														, false, DataSourceUpdateMode.OnPropertyChanged);

        }

        #endregion

        protected override String GetToolTipText()
        {
            StringBuilder toolTip = new StringBuilder();
            toolTip.AppendLine("TOOLTIP FOR THIS PAGE PENDING");

            return toolTip.ToString();
        }

        private void TextBox_UseCaseName_Validating(Object sender, CancelEventArgs e)
        {
            // The handler reads EfficiencyEngine, so that property must already be set. The shared
            // check also places the error icon beside this box.
            e.Cancel = !this.ValidateUniqueUseCaseName(sender as Control, this.EfficiencyEngine.UseCases);
        }

        private void TextBox_UserCount_Validating(Object sender, CancelEventArgs e)
        {
            // The upper bound is the largest decimal, so in practice only the zero floor limits
            // the value. The quota handler below uses the same bounds.
            e.Cancel = !this.ValidateDecimal(sender as Control, 0, Decimal.MaxValue);
        }

        private void TextBox_MailQuota_MiB_Validating(Object sender, CancelEventArgs e)
        {
            e.Cancel = !this.ValidateDecimal(sender as Control, 0, Decimal.MaxValue);
        }

        private void Panel_Resize(Object sender, EventArgs e)
        {
            this.useCaseProperties.Width = this.useCaseProperties.Parent.Width - this.useCaseProperties.Parent.Padding.Horizontal;
        }

        #endregion

        #region - Dispose

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        #endregion

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // useCaseProperties
            // 
            this.useCaseProperties.TabIndex = 0;
            // 
            // ExchangeUseCasePropertyPage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "ExchangeUseCasePropertyPage";
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
