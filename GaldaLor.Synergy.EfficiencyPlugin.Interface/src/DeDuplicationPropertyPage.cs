/*
 * Builds a property page for deduplication and compression: two checkboxes bound to flags on
 * Options and three percentage text boxes bound to the use case. As on the other storage pages,
 * the constructor runs InitializeComponent, then PopulateControls to create the controls and
 * register them with editStorageTechProperties, and then CreateDataBindings. The compression
 * checkbox and both compression percentage boxes follow Options.CompressionOptionAvailable. The
 * page's enabled state is derived from the two flags rather than stored. Text boxes cancel
 * Validating when ValidateDecimal rejects them against bounds 0 and 100.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public partial class DeDuplicationPropertyPage : StorageTechPropertyPage
    {
        private CheckBox checkBox_DeDupEnabled;
        private CheckBox checkBox_CompressionEnabled;
        private TextBox textBox_Compression;
        private TextBox textBox_CompressionAndDeduplication;
        private TextBox textBox_InternalDuplication;

        /// <summary>
        /// Chains with a null use case.
        /// </summary>
        public DeDuplicationPropertyPage()
            : this(null)
        { }

        public DeDuplicationPropertyPage(IUseCase useCase) : base(useCase)
        {
            SuspendLayout();

            InitializeComponent();
            PopulateControls();
            CreateDataBindings();

            ResumeLayout();
        }

        #region StorageTechPropertyPage

        /// <summary>
        /// The setter ignores writes, so the state changes only through the two bound checkboxes;
        /// with deduplication off and compression on, for example, the getter still returns true.
        /// </summary>
        public override bool OptionsEnabled
        {
            get
            {// enabled if either checked
                return (Options.GaldaLor_UseDeDuplication || Options.GaldaLor_UseCompression);
            }
            set
            {   /* intentionally do nothing */                 }
        }

        /// <summary>
        /// The base page is cancelled first, then the editor hosting this page's controls drops its
        /// pending edits.
        /// </summary>
        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();
            editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// Commits in the same order as CancelCurrentEdit.
        /// </summary>
        public override void EndCurrentEdit()
        {
            base.EndCurrentEdit();
            editStorageTechProperties.EndCurrentEdit();
        }

        /// <summary>
        /// All five controls are created before any is registered; labelled entries are then added
        /// in display order and handlers attached, and the three compression controls are disabled
        /// when Options.CompressionOptionAvailable is false.
        /// </summary>
        protected override void PopulateControls()
        {
            checkBox_DeDupEnabled = new CheckBox();
            checkBox_CompressionEnabled = new CheckBox();
            textBox_InternalDuplication = new TextBox();
            textBox_Compression = new TextBox();
            textBox_CompressionAndDeduplication = new TextBox();

            String resourceString = Properties.Resources.DeDup_Label_DeDupEnabled;
            editStorageTechProperties.AddItem(resourceString, checkBox_DeDupEnabled);

            resourceString = Properties.Resources.DeDup_Label_CompressionEnabled;
            editStorageTechProperties.AddItem(resourceString, checkBox_CompressionEnabled, Options.CompressionOptionAvailable);

            resourceString = Properties.Resources.GenericUseCase_Label_InternalDuplication;
            editStorageTechProperties.AddItem(resourceString, textBox_InternalDuplication);

            resourceString = Properties.Resources.GenericUseCase_Label_Compression;
            editStorageTechProperties.AddItem(resourceString, textBox_Compression, Options.CompressionOptionAvailable);

            resourceString = Properties.Resources.GenericUseCase_Label_CompressionAndDeduplication;
            editStorageTechProperties.AddItem(resourceString, textBox_CompressionAndDeduplication, Options.CompressionOptionAvailable);

            checkBox_DeDupEnabled.Validating += new CancelEventHandler(CheckBox_DeDupEnabled_Validating);
            checkBox_CompressionEnabled.Validating += new CancelEventHandler(CheckBox_CompressionEnabled_Validating);
            textBox_InternalDuplication.Validating += new CancelEventHandler(TextBox_InternalDuplication_Validating);
            textBox_Compression.Validating += new CancelEventHandler(TextBox_Compression_Validating);
            textBox_CompressionAndDeduplication.Validating += new CancelEventHandler(TextBox_CompressionAndDeduplication_Validating);

            // Only the compression-related controls depend on this flag; the deduplication
            // checkbox and internal duplication box stay editable.
            checkBox_CompressionEnabled.Enabled = Options.CompressionOptionAvailable;
            textBox_Compression.Enabled = Options.CompressionOptionAvailable;
            textBox_CompressionAndDeduplication.Enabled = Options.CompressionOptionAvailable;

            toolTip1.SetToolTip(pictureBox1, SplitToolTipText(GetToolTipText()));
            pictureBox1.Visible = false;
        }

        /// <summary>
        /// The two flags bind to Options only when Options exists, while the three percentages bind
        /// to properties of UseCase; OnPropertyChanged writes each change back immediately, e.g. on
        /// every keystroke in a text box.
        /// </summary>
        protected override void CreateDataBindings()
        {
            if (Options != null)
            {
                checkBox_DeDupEnabled.DataBindings.Add("Checked", Options, "GaldaLor_UseDeDuplication", false, DataSourceUpdateMode.OnPropertyChanged);
                checkBox_CompressionEnabled.DataBindings.Add("Checked", Options, "GaldaLor_UseCompression", false, DataSourceUpdateMode.OnPropertyChanged);
            }
            textBox_InternalDuplication.DataBindings.Add("Text", UseCase, "InternalDuplication_Percent", false, DataSourceUpdateMode.OnPropertyChanged);
            textBox_Compression.DataBindings.Add("Text", UseCase, "Compression_Percent", false, DataSourceUpdateMode.OnPropertyChanged);
            textBox_CompressionAndDeduplication.DataBindings.Add("Text", UseCase, "DeduplicationPlusCompression_Percent", false, DataSourceUpdateMode.OnPropertyChanged);
        }

        protected override String GetToolTipText()
        {
            return Properties.Resources.DeDup_Tooltip;
        }

        /// <summary>
        /// Two NewLines leave one blank line between the deduplication and compression
        /// descriptions.
        /// </summary>
        protected override String GetDescriptionText()
        {
            return Properties.Resources.DeDup_Description + Environment.NewLine +
                   Environment.NewLine + Properties.Resources.Compression_Description;
        }

        /// <summary>
        /// Supplies the compression information resource as this page's footer.
        /// </summary>
        protected override String GetFooterText()
        {
            return Properties.Resources.Compression_SSET_Information;
        }

        #endregion

        #region Control validation

        /// <summary>
        /// Checkbox states need no range check, so validation always passes.
        /// </summary>
        private void CheckBox_DeDupEnabled_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = false;
        }

        private void CheckBox_CompressionEnabled_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = false;
        }

        /// <summary>
        /// A value ValidateDecimal rejects against 0 to 100 cancels Validating and keeps focus in
        /// the box; the two compression boxes below use the same bounds.
        /// </summary>
        private void TextBox_InternalDuplication_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = !ValidateDecimal(sender as Control, 0, 100);
        }

        private void TextBox_Compression_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = !ValidateDecimal(sender as Control, 0, 100);
        }

        private void TextBox_CompressionAndDeduplication_Validating(object sender, CancelEventArgs e)
        {
            e.Cancel = !ValidateDecimal(sender as Control, 0, 100);
        }

        #endregion
    }
}
