/*
 * Code-behind for the news and help view, which only loads its XAML layout and adds no logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for NewsAndHelpView.xaml
    /// </summary>
    public partial class NewsAndHelpView : UserControl
    {
        public NewsAndHelpView()
        {
            InitializeComponent();
        }
    }
}
