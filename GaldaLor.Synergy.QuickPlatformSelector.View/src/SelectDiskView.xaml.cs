/*
 * Loads the disk section layout: a heading, drive and shelf combo boxes, and a label.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
	public partial class SelectDiskView : System.Windows.Controls.UserControl
	{
		#region Constructor
		public SelectDiskView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion
	}
}
