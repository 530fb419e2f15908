using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    ///   Interaction logic for CopyrightView.xaml
    /// </summary>
    public partial class CopyrightView : UserControl
    {
        public CopyrightView()
        {
            InitializeComponent();
        }
    }
}
