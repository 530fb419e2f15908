/*
 * Shows the clone settings as two editor rows, an enable check box and a count text box, and binds
 * both to the shared Options object. The constructor creates the controls before binding them.
 * Every binding writes changes into Options as they happen. The count box keeps focus until
 * ValidateDecimal accepts its text. Cancel and end-edit requests go to the base page first and
 * then to the row editor.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    /// Clone options editor/property page
    /// </summary>   
    public class ClonesPropertyPage : StorageTechPropertyPage
    {        
        private CheckBox checkBox_ClonesEnabled;
		private TextBox textBox_CloneCountForFullWorkoad;

		/// <summary>
		/// Container created in InitializeComponent; it is null until then, which is why Dispose
		/// checks it before disposing.
		/// </summary>
		private System.ComponentModel.IContainer components;

        /// <summary>
        /// Default constructor
        /// </summary>
        public ClonesPropertyPage() : this(null)
        {
        }
        
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="useCase">Use Case</param>
        public ClonesPropertyPage(IUseCase useCase) : base(useCase)
        {					
			// Layout is suspended while rows are added so the page lays out once, at ResumeLayout,
			// rather than after each control.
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
				return Options.GaldaLor_ClonesEnabled;
            }

			set
            {				
				Options.GaldaLor_ClonesEnabled = value;
            }
        }

        /// <summary>
        /// Cancel current edit
        /// </summary>
		public override void CancelCurrentEdit()
		{
			// The row editor is told after the base page, so a cancel reaches the rows' pending
			// edits as well as the base page's.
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

        /// <summary>
        /// Populate controls
        /// </summary>
        protected override void PopulateControls()
        {                               
            checkBox_ClonesEnabled = new CheckBox();
			textBox_CloneCountForFullWorkoad = new TextBox();
			
			// Labels come from the resources, and each AddItem call pairs a label with its control
			// as one row, shown in the order added.
			string description = GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties.Resources.Clone_Label_ClonesEnabled;
			editStorageTechProperties.AddItem(description, checkBox_ClonesEnabled);
			description = GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties.Resources.Clone_Label_CloneCountForFullWorkoad;
			editStorageTechProperties.AddItem(description, textBox_CloneCountForFullWorkoad);

			checkBox_ClonesEnabled.Validating += CheckBox_ClonesEnabled_Validating;
			textBox_CloneCountForFullWorkoad.Validating += TextBox_CloneCountForFullWorkoad_Validating;

			// The tooltip text is wrapped by SplitToolTipText and attached to the info icon, but
			// the icon is then hidden, so the tooltip is not shown on this page.
			toolTip1.SetToolTip(pictureBox1, SplitToolTipText(GetToolTipText()));
			pictureBox1.Visible = false;
		}       

        /// <summary>
        /// Create option data bindings
        /// </summary>
        protected override void CreateDataBindings()
        {
			// With no Options object the controls stay unbound and keep their default values.
			if (Options != null)
			{
				// OnPropertyChanged writes each toggle or typed character to Options immediately,
				// before the Validating check runs; formattingEnabled is false, so no format
				// settings apply.
				checkBox_ClonesEnabled.DataBindings.Add("Checked", Options, "GaldaLor_ClonesEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
				textBox_CloneCountForFullWorkoad.DataBindings.Add("Text", Options, "GaldaLor_CloneCountForFullWorkoad", false, DataSourceUpdateMode.OnPropertyChanged);				
			}            
		}

		/// <summary>
		/// Get the tooltip text for the StorageTech workload
		/// </summary>
		/// <returns></returns>
		protected override string GetToolTipText()
		{
			return Properties.Resources.Clone_Tooltip;
		}

		/// <summary>
		/// Get the description text for the StorageTech workload
		/// </summary>
		/// <returns></returns>
		protected override string GetDescriptionText()
		{
			return Properties.Resources.Clone_Description;
		}

		#region Event Handlers

		private void CheckBox_ClonesEnabled_Validating(object sender, CancelEventArgs e)
		{           
			// A check box can only hold true or false, so validation never keeps focus in it.
			e.Cancel = false;
		}

		private void TextBox_CloneCountForFullWorkoad_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
            // Setting Cancel keeps focus in the count box while ValidateDecimal returns false; the
            // range passed runs from 0 up to decimal.MaxValue, so no practical upper limit is
            // imposed here.
            e.Cancel = !this.ValidateDecimal(sender as System.Windows.Forms.Control, 0, decimal.MaxValue);
        }        
		#endregion

        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">Whether or not the system is disposing</param>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit Dispose, not during finalization;
            // the base call runs in both cases.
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
