/*
 * Keeps the typed capacity in step with the slider, which runs from 1 to 2000. Typing accepts only
 * numeric characters. On key release the text is parsed, clamped into range and pushed to the
 * slider's value.
 */
using System;
using System.Windows.Controls;
using System.Windows.Input;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
	public partial class StorageRequirementView : System.Windows.Controls.UserControl
	{
		#region Constructor
		public StorageRequirementView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion

		private void TxtCapacity_KeyUp(object sender, KeyEventArgs e)
		{
			var tb = (System.Windows.Controls.TextBox)sender;
			var enteredCapacity = 0.0;
			try
			{
				enteredCapacity = Convert.ToDouble(tb.Text);
				if (enteredCapacity < 1)
				{
					tb.Text = "1";
				}
                else if (enteredCapacity > 2000)
                {
                    tb.Text = "2000";
                }
			}
			catch (FormatException)
			{
				tb.Text = "1";
			}
			// Re-reads the text, which may have been rewritten, so the slider gets the clamped
			// value; for example, typing 2500 sets both to 2000.
			enteredCapacity = Convert.ToDouble(tb.Text);
			this.sldRequestedCapacity.Value = enteredCapacity;			
		}

		/// <summary>
		/// Prevents the entry of non-whole numbers in the supplied textbox.
		/// </summary>
		private void TxtCapacity_PreviewTextInput(object sender, TextCompositionEventArgs e)
		{
			e.Handled = false;
			foreach (char c in e.Text.ToCharArray())
			{
				if (!Char.IsNumber(c))
				{
					e.Handled = true;
					return;
				}
			}
		}
	}
}
