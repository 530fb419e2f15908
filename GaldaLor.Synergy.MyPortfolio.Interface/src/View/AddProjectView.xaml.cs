/*
 * Code-behind for the project entry form. It stops Copy, Cut and Paste in one text box, and it
 * swallows double clicks that land on a list column header.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
	public partial class AddProjectView : UserControl
    {
		public AddProjectView()
		{
			this.InitializeComponent();
		}

		/// <summary>
		/// Marking the command handled in the preview stage stops the text box from running it.
		/// Commands are matched against the standard application commands.
		/// </summary>
		private void TextBox_PreviewExecuted(object sender, ExecutedRoutedEventArgs e)
		{
			string command = ((RoutedUICommand)e.Command).Text;
			if (e.Command == ApplicationCommands.Copy || e.Command == ApplicationCommands.Cut || e.Command == ApplicationCommands.Paste)
			{
				e.Handled = true;
			}
		}

        /// <summary>
        /// Double clicks on list rows stay unhandled, so other handlers still receive them.
        /// </summary>
        private void ListView_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            if (Util.TryFindParent<GridViewColumnHeader>(e.OriginalSource as DependencyObject) != null)
            {
                // Double clicks on a column header are not handled further
                e.Handled = true;
            }
        }
    }
}
