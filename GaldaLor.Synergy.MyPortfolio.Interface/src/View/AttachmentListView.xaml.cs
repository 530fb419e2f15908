/*
 * Code-behind for a user control whose markup holds only an empty Grid; the constructor just loads
 * that markup.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    using System.Windows.Controls;

    /// <summary>
    /// View some list of the attachments for the Documents category
    /// </summary>
    public partial class AttachmentListView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the AttachmentListView class.
        /// </summary>
        public AttachmentListView()
        {
            this.InitializeComponent();
        }
    }
}
