/*
 * WPF code-behind; everything this screen shows is declared in its paired XAML markup.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.View
{
	/// <summary>Interaction logic for CustomApplicationInfoView.xaml</summary>
	public partial class CustomApplicationInfoView
	{
		public CustomApplicationInfoView()
		{
			this.InitializeComponent();
		}
	}
}
