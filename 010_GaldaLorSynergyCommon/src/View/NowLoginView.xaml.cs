/*
 * Code-behind for a login control that holds a user-name text box and a password box; all it does
 * is load its XAML.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;

namespace GaldaLor.Synergy.Common.View
{
    /// <summary>
    /// Interaction logic for NowLoginView.xaml
    /// </summary>
    public partial class NowLoginView : UserControl
    {
        public NowLoginView()
        {
            InitializeComponent();
        }
    }
}
