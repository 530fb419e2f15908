/*
 * Code-behind for the welcome view, which only loads its XAML layout and holds no logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for WelcomevView.xaml
    /// </summary>
    public partial class WelcomevView : UserControl
    {
        public WelcomevView()
        {
            InitializeComponent();
        }
    }
}
