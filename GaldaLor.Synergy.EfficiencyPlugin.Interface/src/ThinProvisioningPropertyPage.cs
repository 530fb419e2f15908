/*
 * Builds a property page of one checkbox and two text boxes, binds them to the thin provisioning
 * settings held in Options, and refuses text box entries that fail validation. The constructor
 * runs InitializeComponent, PopulateControls and CreateDataBindings in that order inside one
 * layout suspension. That order matters because the controls must exist and be registered with
 * editStorageTechProperties before bindings attach to them. Each binding writes straight back to
 * Options.ThinProvisioning as the control changes, and the Validating handlers keep focus on a
 * text box whose value ValidateDecimal rejects.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Interface;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public partial class ThinProvisioningPropertyPage : StorageTechPropertyPage
    {
        private CheckBox checkBox_ThinProvisioningEnabled;
        private TextBox textBox_ExpectedFreeSpace;
        private TextBox textBox_FreeSpaceProportionToThinProvision;

        /// <summary>
        /// Chains with a null use case; CreateDataBindings skips binding whenever Options is null.
        /// </summary>
        public ThinProvisioningPropertyPage()
            : this(null)
        { }

        public ThinProvisioningPropertyPage(IUseCase useCase) : base(useCase)
        {
            SuspendLayout();

            InitializeComponent();
            PopulateControls();
            CreateDataBindings();

            ResumeLayout();
        }

        #region StorageTechPropertyPage

        /// <summary>
        /// Maps the page's enabled state onto the same GaldaLor_UseThinProvisioning flag the
        /// checkbox is bound to, so both read and write one value.
        /// </summary>
        public override bool OptionsEnabled
        {
            get
            { return Options.ThinProvisioning.GaldaLor_UseThinProvisioning; }
            set
            { Options.ThinProvisioning.GaldaLor_UseThinProvisioning = value; }
        }

        /// <summary>
        /// The base page handles its own edit first, then the editor hosting this page's controls
        /// drops its pending edits.
        /// </summary>
        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();
            editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// Commits in the same order as CancelCurrentEdit: base page first, then the hosting
        /// editor.
        /// </summary>
        public override void EndCurrentEdit()
        {
            base.EndCurrentEdit();
            editStorageTechProperties.EndCurrentEdit();
        }

        /// <summary>
        /// Each control is created, added to editStorageTechProperties under its resource label and
        /// given a Validating handler; the fields must be assigned here because CreateDataBindings
        /// binds to them next.
        /// </summary>
        protected override void PopulateControls()
        {
            checkBox_ThinProvisioningEnabled = new CheckBox();
            String resourceString = Properties.Resources.ThinProv_Label_ThinProvisioningEnabled;
            editStorageTechProperties.AddItem(resourceString, checkBox_ThinProvisioningEnabled);
            checkBox_ThinProvisioningEnabled.Validating += new CancelEventHandler(CheckBox_ThinProvisioningEnabled_Validating);

            textBox_ExpectedFreeSpace = new TextBox();
            resourceString = Properties.Resources.ThinProv_Label_ExpectedFreeSpace;
            editStorageTechProperties.AddItem(resourceString, textBox_ExpectedFreeSpace);
            textBox_ExpectedFreeSpace.Validating += new CancelEventHandler(TextBox_ExpectedFreeSpace_Validating);

            textBox_FreeSpaceProportionToThinProvision = new TextBox();
            resourceString = Properties.Resources.ThinProv_Label_FreeSpaceProportionToThinProvision;
            editStorageTechProperties.AddItem(resourceString, textBox_FreeSpaceProportionToThinProvision);
            textBox_FreeSpaceProportionToThinProvision.Validating += new CancelEventHandler(TextBox_FreeSpaceProportionToThinProvision_Validating);

            toolTip1.SetToolTip(pictureBox1, SplitToolTipText(GetToolTipText()));
            pictureBox1.Visible = false;
        }

        protected override void CreateDataBindings()
        {
            if (Options != null)
            {
                // OnPropertyChanged pushes each change to the source at once, so a Text binding
                // writes on every keystroke rather than when focus leaves; formatting is turned
                // off for all three bindings.
                checkBox_ThinProvisioningEnabled.DataBindings.Add("Checked", Options.ThinProvisioning, "GaldaLor_UseThinProvisioning", false, DataSourceUpdateMode.OnPropertyChanged);
                textBox_ExpectedFreeSpace.DataBindings.Add("Text", Options.ThinProvisioning, "ExpectedFreeSpace_Pct", false, DataSourceUpdateMode.OnPropertyChanged);
                textBox_FreeSpaceProportionToThinProvision.DataBindings.Add("Text", Options.ThinProvisioning, "GaldaLor_FreeSpaceProportionToThinProvision", false, DataSourceUpdateMode.OnPropertyChanged);
            }
        }
        
        protected override String GetToolTipText()
        {
            return Properties.Resources.ThinProv_Tooltip;
        }

        protected override String GetDescriptionText()
        {
            return Properties.Resources.ThinProv_Description;
        }

        #endregion

        #region Control validation

        /// <summary>
        /// A checkbox state has no range to check, so validation always passes.
        /// </summary>
        private void CheckBox_ThinProvisioningEnabled_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = false;
        }

        /// <summary>
        /// Cancelling Validating keeps focus in the text box, so an entry that ValidateDecimal
        /// rejects against bounds 0 and 90 blocks leaving the field until corrected.
        /// </summary>
        private void TextBox_ExpectedFreeSpace_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = !ValidateDecimal(sender as Control, 0, 90);
        }

        /// <summary>
        /// Same check with an upper bound of 100, higher than the limit of 90 used for expected
        /// free space.
        /// </summary>
        private void TextBox_FreeSpaceProportionToThinProvision_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = !ValidateDecimal(sender as Control, 0, 100);
        }

        #endregion
    }
}
