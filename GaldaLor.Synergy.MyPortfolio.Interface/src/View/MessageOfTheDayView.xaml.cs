/*
 * Code-behind for the message-of-the-day control; the constructor only loads the XAML holding its
 * TextBlock and Label.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for MessageOfTheDayView.xaml
    /// </summary>
    public partial class MessageOfTheDayView : UserControl
    {
        public MessageOfTheDayView()
        {
            this.InitializeComponent();
        }
    }
}
