/*
 * Code-behind for the main portfolio screen, whose grid puts a ribbon bar above the project list
 * and, beside it, the project details or the welcome view.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    public partial class MyPortfolioView : UserControl
    {
        public MyPortfolioView()
        {
            this.InitializeComponent();         
        }                       
    }
}
