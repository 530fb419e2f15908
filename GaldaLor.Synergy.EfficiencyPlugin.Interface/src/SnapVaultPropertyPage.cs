/*
 * Shows the backup vault settings as four editor rows: an enable box, weekly and monthly retention
 * counts, and a mirroring box. All four are bound to the shared Options object. The constructor
 * creates the controls before binding them, and every binding pushes changes into Options as they
 * happen. The two count boxes accept at most three typed characters and are checked against a
 * range of 0 to 999 when focus leaves them, while the check boxes never block focus. Cancel and
 * end-edit requests go to the base page first and then to the row editor.
 */
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{    
    public class SnapVaultPropertyPage : StorageTechPropertyPage
    {
        #region Private Variables
        /// <summary>
        /// Upper bound passed to ValidateDecimal for weekly counts; it matches the field length
        /// below, because 999 is the largest three-digit entry.
        /// </summary>
        private const int MaxWeeklySnapshotRetentionCount = 999;
        /// <summary>
        /// Used as the TextBox MaxLength, so typing stops after three characters: entering 1000
        /// stops at 100. MaxLength limits typed input only, not text set by code or by binding.
        /// </summary>
        private const int MaxWeeklySnapshotRetentionInputFieldLength = 3;

        /// <summary>
        /// The monthly pair repeats the weekly limits, so both counts share the same range of 0 to
        /// 999.
        /// </summary>
        private const int MaxMonthlySnapshotRetentionCount = 999;
        private const int MaxMonthlySnapshotRetentionInputFieldLength = 3;

        private CheckBox checkBox_SnapVaultEnabled;        
        private TextBox textBox_RetentionCountForWeeklySnapshots;
        private TextBox textBox_RetentionCountForMonthlySnapshots;        
        private CheckBox checkBox_Mirrored;
       
        /// <summary>
        /// Created in InitializeComponent and released in Dispose; it is null before
        /// InitializeComponent runs.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion

        #region Public Methods        
        /// <summary>
        /// Default constructor
        /// </summary>
        public SnapVaultPropertyPage() : this(null)
        {
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="useCase">Use Case</param>
        public SnapVaultPropertyPage(IUseCase useCase) : base(useCase)
        {
            // Layout is suspended, the controls are created and then bound, so no binding is ever
            // added to a null control field.
            SuspendLayout();
            InitializeComponent();
            PopulateControls();
            CreateDataBindings();            
            ResumeLayout();
        }             
        
        /// <summary>
        /// This option setting determines whether the options are enabled or not.
        /// </summary>
        public override bool OptionsEnabled
        {
            get
            {
                return Options.GaldaLor_SnapVaultEnabled;
            }

            set
            {                
                Options.GaldaLor_SnapVaultEnabled = value;
            }
        }

        /// <summary>
        /// Cancel current edit
        /// </summary>
        public override void CancelCurrentEdit()
        {
            // The row editor follows the base page, so a cancel also reaches the rows' pending
            // edits.
            base.CancelCurrentEdit();
            editStorageTechProperties.CancelCurrentEdit();
        }

        /// <summary>
        /// End current edit
        /// </summary>
        public override void EndCurrentEdit()
        {
            base.EndCurrentEdit();
            editStorageTechProperties.EndCurrentEdit();
        }
        #endregion

        #region Protected Methods
        /// <summary>
        /// Populate controls
        /// </summary>
        protected override void PopulateControls()
        {
            checkBox_SnapVaultEnabled = new CheckBox();
            // Object initializers set MaxLength before the box is added as a row.
            textBox_RetentionCountForWeeklySnapshots = new TextBox {MaxLength = MaxWeeklySnapshotRetentionInputFieldLength};
            textBox_RetentionCountForMonthlySnapshots = new TextBox {MaxLength = MaxMonthlySnapshotRetentionInputFieldLength};
            checkBox_Mirrored = new CheckBox();

            // Row labels are fixed strings here, and rows appear in the order they are added.
            editStorageTechProperties.AddItem("Should SnapVault be enabled?", checkBox_SnapVaultEnabled);
            editStorageTechProperties.AddItem("What is the retention count for weekly snapshots?", textBox_RetentionCountForWeeklySnapshots);
            editStorageTechProperties.AddItem("What is the retention count for monthly snapshots?", textBox_RetentionCountForMonthlySnapshots);
            editStorageTechProperties.AddItem("Should snapshots be mirrored?", checkBox_Mirrored);
            
            checkBox_SnapVaultEnabled.Validating += CheckBox_SnapVaultEnabled_Validating;

            textBox_RetentionCountForWeeklySnapshots.Validating += TextBox_RetentionCountForWeeklySnapshots_Validating;
            textBox_RetentionCountForMonthlySnapshots.Validating += TextBox_RetentionCountForMonthlySnapshots_Validating;

            checkBox_Mirrored.Validating += CheckBox_Mirrored_Validating;
            
            toolTip1.SetToolTip(pictureBox1, SplitToolTipText(GetToolTipText()));            
        }

        /// <summary>
        /// Create option data bindings
        /// </summary>
        protected override void CreateDataBindings()
        {
            // Each binding uses OnPropertyChanged, so a toggled box or a typed digit is written to
            // Options immediately, before the Validating check runs on leaving the field.
            checkBox_SnapVaultEnabled.DataBindings.Add("Checked", Options, "GaldaLor_SnapVaultEnabled", false, DataSourceUpdateMode.OnPropertyChanged);            
            textBox_RetentionCountForWeeklySnapshots.DataBindings.Add("Text", Options, "GaldaLor_SnapVaultRetentionCountForWeeklySnapshots", false,DataSourceUpdateMode.OnPropertyChanged);
            textBox_RetentionCountForMonthlySnapshots.DataBindings.Add("Text", Options, "GaldaLor_SnapVaultRetentionCountForMonthlySnapshots", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBox_Mirrored.DataBindings.Add("Checked", Options, "GaldaLor_SnapVaultMirrored", false, DataSourceUpdateMode.OnPropertyChanged);
        }        

        /// <summary>
        /// Returns the tooltip text for the StorageTech workload
        /// </summary>
        /// <returns></returns>
        protected override string GetToolTipText()
        {
            return Properties.Resources.SnapMirror_Tooltip;
        }

        /// <summary>
        /// Get the description text for the StorageTech workload
        /// </summary>
        /// <returns></returns>
        protected override string GetDescriptionText()
        {
            return Resources.SnapShot_Description;
        }
        #endregion

        #region Event Handlers

        /// <summary>
        /// An empty handler leaves Cancel false, so focus always leaves the box.
        /// </summary>
        private void CheckBox_SnapVaultEnabled_Validating(object sender, CancelEventArgs e)
        {
        }

        private void TextBox_RetentionCountForWeeklySnapshots_Validating(object sender, CancelEventArgs e)
        {
            // Cancel keeps focus in the weekly box while ValidateDecimal rejects the text for the
            // range 0 to MaxWeeklySnapshotRetentionCount.
            e.Cancel = !ValidateDecimal(sender as Control, 0, MaxWeeklySnapshotRetentionCount);
        }

        private void TextBox_RetentionCountForMonthlySnapshots_Validating(object sender, CancelEventArgs e)
        {
            // Same check for the monthly box, against its own upper bound.
            e.Cancel = !ValidateDecimal(sender as Control, 0, MaxMonthlySnapshotRetentionCount);
        }

        private void CheckBox_Mirrored_Validating(object sender, CancelEventArgs e)
        {
        }

        #endregion

        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">Whether or not the system is disposing</param>
        protected override void Dispose(bool disposing)
        {
            // Components are released only on an explicit Dispose; the base call runs in both
            // cases.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();            
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }
        #endregion

    }
}
