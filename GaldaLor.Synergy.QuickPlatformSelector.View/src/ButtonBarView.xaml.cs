/*
 * Loads the layout of the button bar: Save to Scenario, Export to Word and Export to PDF, bound to
 * its window's commands. QPSView places it in its bottom row, spanning both columns; it has no code
 * of its own.
 */
using System.Diagnostics.CodeAnalysis;
using System.Windows;
using System.Windows.Controls;
using com.galdalor.pelnevan.synergy.pluginAPI;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
    /// <summary>
    /// Interaction logic for ButtonBarView.xaml
    /// </summary>
    public partial class ButtonBarView : UserControl
    {
        public ButtonBarView()
        {
            InitializeComponent();
        }
    }
}
