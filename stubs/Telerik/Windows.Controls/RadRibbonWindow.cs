// Stand-in for Telerik's RadRibbonWindow (Telerik.Windows.Controls): a plain WPF window.
using System.Windows;
using System.Windows.Markup;

// The Telerik XAML namespace, which the parts' XAML and the ribbon tab template use.
[assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls")]

namespace Telerik.Windows.Controls
{
    public class RadRibbonWindow : Window
    {
        /// <summary>Whether the window shows its icon; kept only, a plain window always shows it.</summary>
        public Visibility IconVisibility { get; set; }
    }
}
