/*
 * A message box whose message is HTML (plain text shows as it is), with an OK button.
 */
using System.Windows;

namespace GaldaLor.Synergy.Common.View
{
    public partial class HtmlMessageBoxView : Window
    {
        public HtmlMessageBoxView(string message, string title)
        {
            InitializeComponent();
            Title = title;
            Browser.NavigateToString(message);
        }

        private void OkButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
