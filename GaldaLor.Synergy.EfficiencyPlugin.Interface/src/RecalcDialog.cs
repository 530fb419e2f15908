/*
 * Shows a fixed dialog holding one label, with text and layout taken from the form's resources. It
 * has no control box and no taskbar entry, so the user is given no close button.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
	public class RecalcDialog : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;

        System.Windows.Forms.Label label1;

        public RecalcDialog()
        {
            InitializeComponent();
        }
	    
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
                // InitializeComponent never assigns components, so it stays null and this check
                // keeps Dispose from failing.
                if ( null != components )
                {
                    components.Dispose();
                }
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// This method is required for Windows Form Designer support. Do not change the 
		/// contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RecalcDialog));
			this.label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// label1
			// 
			resources.ApplyResources(this.label1, "label1");
			this.label1.Name = "label1";
			// 
			// RecalcDialog
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ControlBox = false;
			this.Controls.Add(this.label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Name = "RecalcDialog";
			this.ShowInTaskbar = false;
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
	}
}
