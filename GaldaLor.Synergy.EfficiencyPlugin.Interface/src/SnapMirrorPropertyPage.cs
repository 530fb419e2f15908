/*
 * Provides the storage option page for off-site mirroring. Its two check boxes record whether a
 * mirror is kept and whether it matches the primary's performance, and both are bound to the
 * shared Options object. The constructor adds the boxes, binds them, then resumes layout.
 * OptionsEnabled reads and writes the same flag the first box is bound to.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class SnapMirrorPropertyPage : StorageTechPropertyPage
    {
        private CheckBox checkBox_OffsiteMirrorKept;
        private CheckBox checkBox_MirrorHasMatchingPerformance;
        private IContainer components;
        public SnapMirrorPropertyPage()
            : this(null)
        {
        }

        public SnapMirrorPropertyPage(GaldaLor.Synergy.EfficiencyPlugin.Logic.IUseCase useCase)
            : base(useCase)
        {
            this.SuspendLayout();

            this.InitializeComponent();
            this.PopulateControls();
            this.CreateDataBindings();

            this.ResumeLayout();
        }


        #region - Overrides
        #region - Browsable Properties

        public override bool OptionsEnabled
        {
            // Unlike the disk-choice page, switching this off leaves the matching-performance flag
            // untouched.
            get { return this.Options.OffsiteMirrorKept; }
            set { this.Options.OffsiteMirrorKept = value; }
        }

        #endregion


        #region - Edit Wizard

        /// <summary>
        /// Base edit cancellation runs first, then the storage option editor discards its pending
        /// edit.
        /// </summary>
        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();

            this.editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// Commits base edits first, then the editor's own pending edit.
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
            // This override does not call base.PopulateControls. It creates the two boxes, adds
            // them to the editor and sets the help tooltip. Unlike the disk-choice page, it does
            // not hide the help icon.
            checkBox_OffsiteMirrorKept = new CheckBox();
            checkBox_MirrorHasMatchingPerformance = new CheckBox();

            this.editStorageTechProperties.AddItem(Resources.SnapMirror_Label_OffsiteMirrorKept, checkBox_OffsiteMirrorKept);
            this.editStorageTechProperties.AddItem(Resources.SnapMirror_Label_MirrorHasMatchingPerformance, checkBox_MirrorHasMatchingPerformance);

            this.checkBox_OffsiteMirrorKept.Validating += new CancelEventHandler(CheckBox_OffsiteMirrorKept_Validating);
            this.checkBox_MirrorHasMatchingPerformance.Validating += new CancelEventHandler(CheckBox_MirrorHasMatchingPerformance_Validating);

            this.toolTip1.SetToolTip(this.pictureBox1, SplitToolTipText(GetToolTipText()));
        }

        protected override void CreateDataBindings()
        {
            // Both boxes bind Checked directly to Options with OnPropertyChanged, so each click
            // updates the option at once. The second box binds to
            // OffsiteMirrorHasMatchingPerformance rather than to a property of its own name.
            this.checkBox_OffsiteMirrorKept.DataBindings.Add("Checked", this.Options, "OffsiteMirrorKept"
                                                        , false, DataSourceUpdateMode.OnPropertyChanged);

            this.checkBox_MirrorHasMatchingPerformance.DataBindings.Add("Checked", this.Options, "OffsiteMirrorHasMatchingPerformance"
                                                        , false, DataSourceUpdateMode.OnPropertyChanged);
        }

        #endregion

        protected override String GetToolTipText()
        {
            return Resources.SnapMirror_Tooltip;
        }

        protected override string GetDescriptionText()
        {
            return Resources.SnapMirror_Description;
        }

        private void CheckBox_OffsiteMirrorKept_Validating(Object sender, CancelEventArgs e)
        {

        }

        private void CheckBox_MirrorHasMatchingPerformance_Validating(Object sender, CancelEventArgs e)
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
