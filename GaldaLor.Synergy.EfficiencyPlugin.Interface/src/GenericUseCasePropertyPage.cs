/*
 * Provides the page for a generic data workload: name, data size in TiB, daily block turnover and
 * yearly growth. Each field is bound two-way to the use case and range-checked on Validating. As
 * on the mail page, the text boxes are created and bound in overrides that the base constructor
 * calls, so they exist before this constructor's own InitializeComponent runs. A failed check sets
 * Cancel, keeping focus in the offending box. The help tooltip text is read from a resource.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class GenericUseCasePropertyPage : UseCasePropertyPage
    {
        private TextBox textBox_UseCaseName;
        private TextBox textBox_BlockTurnOverPerDay;
        private TextBox textBox_DataGrowthPerYear;
        private TextBox textBox_dataSize;
        private IContainer components;
        public GenericUseCasePropertyPage()
            : this(null)
        {
        }

        public GenericUseCasePropertyPage(IUseCase useCase)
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

            // All four boxes are built here because the base constructor calls this method before
            // this class's constructor body. CreateDataBindings, which the base calls next,
            // dereferences each of them.
            this.textBox_UseCaseName = new TextBox();
            this.textBox_dataSize    = new TextBox();
            this.textBox_BlockTurnOverPerDay = new TextBox();
            this.textBox_DataGrowthPerYear   = new TextBox();

            // Rows appear in the order added: name, size, turnover, then growth. The binding order
            // below does not change this layout.
            var labelText = Resources.GenericUseCase_Label_Name;
            this.useCaseProperties.AddItem(labelText, this.textBox_UseCaseName);

            labelText = Resources.GenericUseCase_Label_DataSize;
            this.useCaseProperties.AddItem(labelText, this.textBox_dataSize);

            labelText = Resources.GenericUseCase_Label_BlockTurnOverPerDay;
            this.useCaseProperties.AddItem(labelText, this.textBox_BlockTurnOverPerDay);

            labelText = Resources.GenericUseCase_Label_DataGrowthPerYear;
            this.useCaseProperties.AddItem(labelText, this.textBox_DataGrowthPerYear);

            this.textBox_UseCaseName.Validating += new CancelEventHandler(this.TextBox_UseCaseName_Validating);
            this.textBox_dataSize.Validating    += new CancelEventHandler(this.TextBox_dataSize_Validating);
            this.textBox_BlockTurnOverPerDay.Validating += new CancelEventHandler(this.TextBox_BlockTurnOverPerDay_Validating);
            this.textBox_DataGrowthPerYear.Validating   += new CancelEventHandler(this.TextBox_DataGrowthPerYear_Validating);

            this.ResumeLayout();
        }

        protected override void CreateDataBindings()
        {
            this.textBox_UseCaseName.DataBindings.Add("Text", this.UseCase, "Name"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            // The size box binds to DataSize_TiB, and the turnover box binds to the per-active-day
            // percentage. OnPropertyChanged writes each keystroke straight into the use case.
            this.textBox_dataSize.DataBindings.Add("Text", this.UseCase, "DataSize_TiB"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            this.textBox_BlockTurnOverPerDay.DataBindings.Add("Text", this.UseCase, "BlockTurnOverPerActiveDay_Percent"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            this.textBox_DataGrowthPerYear.DataBindings.Add("Text", this.UseCase, "DataGrowthPerYear_Percent"
                                                        , false, DataSourceUpdateMode.OnPropertyChanged);

        }

        #endregion

        protected override String GetToolTipText()
        {
            return Resources.GenericUseCase_ToolTip;
        }

        private void Panel_Resize(Object sender, EventArgs e)
        {
            this.useCaseProperties.Width = this.useCaseProperties.Parent.Width - this.useCaseProperties.Parent.Padding.Horizontal;
        }

        private void TextBox_UseCaseName_Validating(Object sender, CancelEventArgs e)
        {
            // This is the same shared uniqueness check as on the mail page. It reads
            // EfficiencyEngine.UseCases, so the engine must be assigned before the name box loses
            // focus.
            e.Cancel = !this.ValidateUniqueUseCaseName(sender as Control, this.EfficiencyEngine.UseCases);
        }

        private void TextBox_dataSize_Validating(Object sender, CancelEventArgs e)
        {
            // The data size is checked against the range 1 to 1024, so a size such as 2048 is
            // refused and focus stays in the box.
            e.Cancel = !this.ValidateDecimal(sender as Control, 1, 1024);
        }

        private void TextBox_BlockTurnOverPerDay_Validating(Object sender, CancelEventArgs e)
        {
            // Turnover is a percentage held to 0 through 100, so an entry of 150 is refused.
            e.Cancel = !this.ValidateDecimal(sender as Control, 0, 100);
        }

        private void TextBox_DataGrowthPerYear_Validating(Object sender, CancelEventArgs e)
        {
            // Growth per year uses the same 0 to 100 percentage range as turnover.
            e.Cancel = !this.ValidateDecimal(sender as Control, 0, 100);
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
            this.SuspendLayout();
            // 
            // FileSharingUseCasePropertyPage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "FileSharingUseCasePropertyPage";
            this.Size = new System.Drawing.Size(360, 282);
            this.ResumeLayout(false);

        }
        #endregion

    }
}
