/*
 * Code-behind that only loads a view showing a list box bound to DefaultApplicationParameters of
 * its data context.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
	/// <summary>
	/// Interaction logic for DefaultApplicationView.xaml
	/// </summary>
	public partial class DefaultApplicationView : UserControl
	{
		public DefaultApplicationView()
		{
			this.InitializeComponent();
		}
	}
}
