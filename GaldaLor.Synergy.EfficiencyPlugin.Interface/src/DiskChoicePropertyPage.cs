/*
 * Provides the storage option page for SATA disks, with one check box for the proposed system and
 * one for the status-quo system. Both boxes are bound to the DiskChoice options. The constructor
 * builds its components, adds and binds the boxes, then resumes layout. OptionsEnabled ties the
 * page's on/off state to the proposed-system SATA flag.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class DiskChoicePropertyPage : StorageTechPropertyPage
    {
        private CheckBox checkBox_SataForGaldaLor;
        private CheckBox checkBox_SataForStatusQuo;
        private IContainer components;
        public DiskChoicePropertyPage()
            : this(null)
        {
        }

        public DiskChoicePropertyPage(IUseCase useCase)
            : base(useCase)
        {
            this.SuspendLayout();

            this.InitializeComponent();
            this.PopulateControls();
            this.CreateDataBindings();

            this.ResumeLayout();
        }

        #region Overrides
        #region Browsable Propeties

        /// <summary>
        /// Reading this returns the proposed-system SATA flag. Setting it to false also clears the
        /// status-quo flag, so switching the option off turns both flags off. Setting it to true
        /// leaves the status-quo flag as it was.
        /// </summary>
        public override bool OptionsEnabled
        {
            get { return Options.DiskChoice.GaldaLor_UseSata; }
            set
            {
                Options.DiskChoice.GaldaLor_UseSata = value;
                if (value == false)
                {
                    this.Options.DiskChoice.StatusQuo_UseSata = value;
                }
            }
        }
        #endregion


        #region - Edit Control

        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();

            this.editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// Commits pending edits in the base first, then in the storage option editor.
        /// </summary>
        public override void EndCurrentEdit()
        {
            base.EndCurrentEdit();

            this.editStorageTechProperties.EndCurrentEdit();
        }

        #endregion

        #region - Internal

        protected override void PopulateControls()
        {
            base.PopulateControls();

            this.checkBox_SataForGaldaLor = new CheckBox();
            this.checkBox_SataForStatusQuo = new CheckBox();

            var labelText = Resources.SATA_Label_SataForGaldaLor;
            // Rows appear in this order: proposed-system SATA, then status-quo SATA.
            this.editStorageTechProperties.AddItem(labelText, this.checkBox_SataForGaldaLor);

            labelText = Resources.SATA_Label_SataForStatusQuo;
            this.editStorageTechProperties.AddItem(labelText, this.checkBox_SataForStatusQuo);

            this.checkBox_SataForGaldaLor.Validating += new CancelEventHandler(this.Validate_SataForGaldaLor);
            this.checkBox_SataForStatusQuo.Validating += new CancelEventHandler(this.Validate_SataForStatusQuo);

            // The tooltip text is assigned, but the help icon is hidden on the next line, so the
            // tooltip is not shown on this page.
            this.toolTip1.SetToolTip(this.pictureBox1, SplitToolTipText(GetToolTipText()));
            this.pictureBox1.Visible = false;
        }

        protected override void CreateDataBindings()
        {
            // Both boxes bind Checked to Options.DiskChoice with OnPropertyChanged, so a click
            // updates the flag at once. The OptionsEnabled setter writes these same two flags.
            this.checkBox_SataForGaldaLor.DataBindings.Add("Checked", this.Options.DiskChoice, "GaldaLor_UseSata"
														, false, DataSourceUpdateMode.OnPropertyChanged);

            this.checkBox_SataForStatusQuo.DataBindings.Add("Checked", this.Options.DiskChoice, "StatusQuo_UseSata"
														, false, DataSourceUpdateMode.OnPropertyChanged);
        }
        #endregion

        protected override String GetToolTipText()
        {
            return Resources.SATA_Tooltip;
        }

        protected override string GetDescriptionText()
        {
            return Resources.SATA_Description;
        }

        private void Validate_SataForGaldaLor(Object sender, CancelEventArgs e)
        {
        }

        private void Validate_SataForStatusQuo(Object sender, CancelEventArgs e)
        {
        }

        #endregion

        #region Dispose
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
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = AutoScaleMode.Font;
        }
        #endregion

    }
}
