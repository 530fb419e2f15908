/*
 * Code-behind for the attachment view, which only loads its XAML layout and holds no logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for AttachmentView.xaml
    /// </summary>
    public partial class AttachmentView : UserControl
    {
        public AttachmentView()
        {
            InitializeComponent();
        }
    }
}
