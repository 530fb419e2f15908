/*
 * Code-behind that only loads the welcome view's markup, a grid holding a canvas with its text.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
	/// <summary>
	/// Interaction logic for WelcomeView.xaml
	/// </summary>
	public partial class WelcomeView : UserControl
	{
		public WelcomeView()
		{
			InitializeComponent();
		}
        
	}
}
