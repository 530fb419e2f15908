/*
 * WPF code-behind whose layout lives entirely in the paired XAML markup.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.View
{
	/// <summary>Interaction logic for CustomApplicationParametersView.xaml</summary>
	public partial class CustomApplicationParametersView
	{
		public CustomApplicationParametersView()
		{
			// Builds the elements declared in XAML, so it must run before anything uses them.
			this.InitializeComponent();
		}
	}
}
