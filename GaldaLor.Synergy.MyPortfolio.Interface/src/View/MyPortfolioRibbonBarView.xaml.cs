/*
 * Code-behind for the ribbon bar view, which only loads its XAML layout and adds no behaviour of
 * its own.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for MyPortfolioRibbonBarView.xaml
    /// </summary>
    public partial class MyPortfolioRibbonBarView : UserControl
    {
        public MyPortfolioRibbonBarView()
        {
            InitializeComponent();
        }
    }
}
