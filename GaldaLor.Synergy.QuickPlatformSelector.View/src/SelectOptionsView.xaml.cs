/*
 * Keeps the three option boxes to whole percentages. Preview input blocks any character that is
 * not numeric. On key release, the snapshot box is clamped to 0 to 90 and the fractional box to 0
 * to 100, while the deduplication box gets no range check.
 */
using System;
using System.Windows.Controls;
using System.Windows.Input;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
	public partial class SelectOptionsView : System.Windows.Controls.UserControl
    {
        public SelectOptionsView()
        {
            InitializeComponent();
        }

		/// <summary>
		/// Prevents the entry of non-whole numbers in the supplied textbox.
		/// </summary>
		private void TextBox_PreviewTextInput(object sender, TextCompositionEventArgs e)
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

		private void SnapshotReservePercent_KeyUp(object sender, KeyEventArgs e)
		{
			this.ValidatePercentageTextBox(sender, 90);
		}

		private void FractionalReservePercent_KeyUp(object sender, KeyEventArgs e)
		{
			this.ValidatePercentageTextBox(sender, 100);
		}

		private void DeduplicationSavingsPercent_KeyUp(object sender, KeyEventArgs e)
		{
		}

		private void ValidatePercentageTextBox(object sender, int maxSupportedValue)
		{
			TextBox textBox = (TextBox)sender;
			int iValue = 0;
			try
			{
				iValue = Convert.ToInt32(textBox.Text);
				if (iValue < 0)
				{
					textBox.Text = "0";
				}
				else if (iValue > maxSupportedValue)
				{
					textBox.Text = Convert.ToString(maxSupportedValue);
				}
			}
			catch (FormatException)
			{
				// An empty box fails to parse and is reset to 0, for example after every digit is
				// deleted.
				textBox.Text = "0";
			}
			catch (OverflowException)
			{
				// Digits beyond int range, for example 99999999999, are treated as too large and
				// set to the maximum.
				textBox.Text = Convert.ToString(maxSupportedValue);
			}
		}
	}
}
