/*
 * Provides the storage option page for snapshots: an enable box plus retention counts for daily
 * and weekly snapshots, bound to the shared Options object. The constructor creates the controls
 * and then binds them. Binding is skipped entirely when Options is null, which leaves the controls
 * unbound. OptionsEnabled maps to the same snapshots-enabled flag the check box uses. The two
 * count boxes are range-checked on Validating, and a failure sets Cancel so focus stays in that
 * box.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class SnapShotPropertyPage : StorageTechPropertyPage
    {
        private CheckBox checkBox_SnapShotEnabled;
        private TextBox  textBox_SnapshotRetentionCountForDailySnapshots;
        private TextBox  textBox_SnapshotRetentionCountForWeeklySnapshots;
        private IContainer components;
        public SnapShotPropertyPage()
            : this(null)
        {
        }

        public SnapShotPropertyPage(GaldaLor.Synergy.EfficiencyPlugin.Logic.IUseCase useCase)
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
            // Shares one value with the enable box: turning the page on or off writes the flag
            // that box is bound to.
            get { return Options.GaldaLor_SnapshotsEnabled; }
            set { Options.GaldaLor_SnapshotsEnabled = value; }
        }

        #endregion



        #region - Edit Control

        /// <summary>
        /// Cancels base edits first, then the storage option editor's pending edit.
        /// </summary>
        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();

            this.editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// Commits base edits first, then the storage option editor's pending edit.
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
            // This override does not call base.PopulateControls. It builds all three controls
            // itself and sets the help tooltip.
            checkBox_SnapShotEnabled = new CheckBox();
            textBox_SnapshotRetentionCountForDailySnapshots = new TextBox();
            textBox_SnapshotRetentionCountForWeeklySnapshots = new TextBox();

            // Rows appear as the enable box, then the daily count, then the weekly count.
            String labelText = Resources.SnapShot_SnapShotEnabled;
            this.editStorageTechProperties.AddItem(labelText, this.checkBox_SnapShotEnabled);

            labelText = Resources.Snapshot_RetentionCountForDailySnapshots;
            this.editStorageTechProperties.AddItem(labelText, this.textBox_SnapshotRetentionCountForDailySnapshots);

            labelText = Resources.Snapshot_RetentionCountForWeeklySnapshots;
            this.editStorageTechProperties.AddItem(labelText, this.textBox_SnapshotRetentionCountForWeeklySnapshots);

            this.checkBox_SnapShotEnabled.Validating += new CancelEventHandler(this.CheckBox_SnapShotEnabled_Validating);
            this.textBox_SnapshotRetentionCountForDailySnapshots.Validating += new CancelEventHandler(this.TextBox_SnapshotRetentionCountForDailySnapshots_Validating);
            this.textBox_SnapshotRetentionCountForWeeklySnapshots.Validating += new CancelEventHandler(this.TextBox_SnapshotRetentionCountForWeeklySnapshots_Validating);

            this.toolTip1.SetToolTip(this.pictureBox1, SplitToolTipText(GetToolTipText()));
        }

        protected override void CreateDataBindings()
        {
            // Without an Options object nothing is bound, so clicks and typed counts stay only in
            // the controls.
            if (this.Options != null)
            {
                this.checkBox_SnapShotEnabled.DataBindings.Add("Checked", this.Options, "GaldaLor_SnapshotsEnabled"
                                                         , false, DataSourceUpdateMode.OnPropertyChanged);

                // With OnPropertyChanged, every change to the text is converted into the count
                // property right away. Formatting is turned off for these bindings.
                this.textBox_SnapshotRetentionCountForDailySnapshots.DataBindings.Add("Text", this.Options,
                                                        "GaldaLor_SnapshotRetentionCountForDailySnapshots",
                                                        false, DataSourceUpdateMode.OnPropertyChanged);

                this.textBox_SnapshotRetentionCountForWeeklySnapshots.DataBindings.Add("Text", this.Options,
                                                        "GaldaLor_SnapshotRetentionCountForWeeklySnapshots",
                                                        false, DataSourceUpdateMode.OnPropertyChanged);
            }
        }
        #endregion

        protected override String GetToolTipText()
        {
            return Resources.SnapShot_Tooltip;
        }

        protected override string GetDescriptionText()
        {
            return Resources.SnapShot_Description;
        }

        private void CheckBox_SnapShotEnabled_Validating(Object sender, CancelEventArgs e)
        {
            
        }

        private void TextBox_SnapshotRetentionCountForDailySnapshots_Validating(Object sender, CancelEventArgs e)
        {
            // Passes the daily count box directly instead of sender; both refer to the same
            // control. The bounds are 0 and the largest decimal, so in practice only negative
            // counts fail.
            e.Cancel = !ValidateDecimal(textBox_SnapshotRetentionCountForDailySnapshots, 0, Decimal.MaxValue);
        }

        private void TextBox_SnapshotRetentionCountForWeeklySnapshots_Validating(Object sender, CancelEventArgs e)
        {
            // The weekly count uses the same bounds as the daily count.
            e.Cancel = !ValidateDecimal(textBox_SnapshotRetentionCountForWeeklySnapshots, 0, Decimal.MaxValue);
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
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = AutoScaleMode.Font;
        }
        #endregion

    }
}
