/*
 * Loads the platform selection layout from its XAML; the code-behind adds no behaviour of its own.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
	public partial class SelectPlatformView : System.Windows.Controls.UserControl
	{
		#region Constructor
		/// <summary>
		/// Named elements from the layout are null until InitializeComponent has run.
		/// </summary>
		public SelectPlatformView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion
    }
}
