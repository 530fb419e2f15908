/*
 * Code-behind that only loads the markup of a requirement's row: its name, the notes mark and the
 * Duplicate and Delete menu; it adds no behaviour of its own.
 */
using System.Windows;
using System.Windows.Controls;
using Resources = GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
	/// <summary>
	/// Interaction logic for RequirementView.xaml
	/// </summary>
	public partial class RequirementView : UserControl
	{
		public RequirementView()
		{
			InitializeComponent();
		}
	}
}
