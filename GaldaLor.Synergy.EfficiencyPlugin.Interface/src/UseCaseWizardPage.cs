/*
 * Base wizard page that creates an error provider and tooltip, checks text entries as decimals
 * within bounds, and commits or discards pending data-binding edits across every binding manager
 * on the page. Derived pages override PopulateControls and CreateDataBindings and can call
 * ValidateDecimal. The Validated handler marks the page valid whenever its validation completes.
 */
using System.ComponentModel;
using System.Windows.Forms;

using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    /// Base class for wizard pages that can capture use cases
    /// </summary>
    public class UseCaseWizardPage : Synergy.Wizard.WizardPage
    {
        private IContainer components;
        /// <summary>
        /// Shared with derived pages. InitializeComponent sets it never to blink and ties it to
        /// this page, and it shows or clears the error icon beside each checked control.
        /// </summary>
        protected ErrorProvider errorProvider1;
        protected ToolTip toolTip1;

        /// <summary>
        /// Constructor - all derived classes MUST call
        /// InitializeComponent
        /// </summary>
        public UseCaseWizardPage()
        {
            InitializeComponent();

            // Hooked after InitializeComponent, so the page's Validated event, raised once its
            // validation is not cancelled, always sets the status to Valid.
            this.Validated += new System.EventHandler(this.UseCaseWizardPage_Validated);
        }

        /// <summary>
        /// Cancels current edits for all binding sources bound to this page.
        /// </summary>
        public virtual void CancelCurrentEdit()
        {
            // Each BindingContext entry holds a weak reference to a binding manager, and only
            // managers still alive have their pending edit discarded.
            foreach ( System.Collections.DictionaryEntry binding in this.BindingContext )
            {
                var weakref = binding.Value as System.WeakReference;
                if ( weakref.IsAlive )
                {
                    var bm = weakref.Target as BindingManagerBase;
                    bm.CancelCurrentEdit();
                }
            }
        }

        /// <summary>
        /// Ends current edits for all binding sources bound to this page.
        /// </summary>
        public virtual void EndCurrentEdit()
        {
            // Same walk as CancelCurrentEdit, but it pushes pending control values into the bound
            // data.
            foreach ( System.Collections.DictionaryEntry binding in this.BindingContext )
            {
                var weakref = binding.Value as System.WeakReference;
                if ( weakref.IsAlive )
                {
                    var bm = weakref.Target as BindingManagerBase;
                    bm.EndCurrentEdit();
                }
            }
        }

        /// <summary>
        /// Data-bind controls
        /// </summary>
        protected virtual void PopulateControls()
        {
        }

        /// <summary>
        /// Create data bindings
        /// </summary>
        protected virtual void CreateDataBindings()
        {
        }

        /// <summary>
        /// Validate decimal value
        /// </summary>
        protected bool ValidateDecimal( Control control, decimal minValue, decimal maxValue )
        {
            string errorMessage = null;
            
            decimal decimalValue;
            // Parsing uses the current culture, and text that does not parse skips the bounds
            // checks entirely.
            if ( decimal.TryParse(control.Text, out decimalValue) )
            {
                // An upper bound of decimal.MaxValue means only the lower bound applies, giving a
                // one-sided message, while other upper bounds are checked together with the lower
                // one. Example: with min 0, max 100 and text 150, the range branch runs and the
                // method returns false.
                if (maxValue == decimal.MaxValue)
                {
                    if (decimalValue < minValue)
                    {
                        errorMessage = GetErrorMessageForInvalidDecimalValue(minValue, Resources.Wizard_Validate_GreaterThan);
                    }
                    else if (decimalValue > maxValue)
                    {
                        errorMessage = GetErrorMessageForInvalidDecimalValue(maxValue, Resources.Wizard_Validate_LessThan);
                    }
                }
                else if (decimalValue < minValue || decimalValue > maxValue)
                {
                    errorMessage = string.Format(Resources.Wizard_Validate_InRange, /* {0} */ minValue, /* {1} */ maxValue);
                }
            }
            else
            {
                errorMessage = Resources.Wizard_Validate_Numeric;
            }

            // A null message clears any earlier error icon on the control, so a value that becomes
            // valid drops its warning.
            this.errorProvider1.SetError(control, errorMessage);
            return (errorMessage == null);
        }

        // Common error string for when the value does not pass validation
        private static string GetErrorMessageForInvalidDecimalValue(decimal value, string format)
        {
            // Example: a bound of 1 prints the localized text for one, while 2.5 prints through
            // ToString in the current culture.
            string limit = value.ToString();
            if ( value == 0 )
            {
                limit = Resources.Wizard_Validate_Zero;
            }
            else if ( value == 1 )
            {
                limit = Resources.Wizard_Validate_One;
            }
            return string.Format(format, /* {0} */  limit );
        }

        private void UseCaseWizardPage_Validated(object sender, System.EventArgs e)
        {
            this.ValidationStatus = GaldaLor.Synergy.Wizard.WizardStatusPanel.PageValidationStatus.Valid;
        }

        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if ( disposing )
            {
                // Disposing the container also disposes the error provider and tooltip created in
                // InitializeComponent.
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

		/// <summary>
		/// BeginInit and EndInit bracket the error provider setup so its properties are applied
		/// together.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider( this.components );
            this.toolTip1 = new System.Windows.Forms.ToolTip( this.components );
            ( (System.ComponentModel.ISupportInitialize)( this.errorProvider1 ) ).BeginInit();
            this.SuspendLayout();
            this.errorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProvider1.ContainerControl = this;
            this.AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.DoubleBuffered = true;
            this.Name = "UseCaseWizardPage";
            this.Size = new System.Drawing.Size( 359, 356 );
            ( (System.ComponentModel.ISupportInitialize)( this.errorProvider1 ) ).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
    }
}
