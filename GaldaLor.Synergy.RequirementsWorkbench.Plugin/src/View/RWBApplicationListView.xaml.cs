/*
 * Opens the button's context menu on a left click, which WPF otherwise shows only on a right
 * click.
 */
using System.Windows;
using System.Windows.Controls;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
	/// <summary>
	/// Interaction logic for RWBApplicationListView.xaml
	/// </summary>
	public partial class RWBApplicationListView : UserControl
	{
		public RWBApplicationListView()
		{
			this.InitializeComponent();
		}

		void Button_Click(object sender, RoutedEventArgs e)
		{
			// Anchors the menu to the whole view rather than the button, so it pops up positioned
			// against this control.
			this.ctxAddApplication.PlacementTarget = this;
			this.ctxAddApplication.IsOpen = true;
		}

		
	}
}
