/*
 * The Add Storage Systems dialog: hosts the ASUP wizard (a Windows Forms control); the wizard's
 * Cancel runs CloseDialogBox.
 */
using System.Windows.Controls;
using GaldaLor.Synergy.Asup.Wrangler;
using GaldaLor.Synergy.Core.ViewModelSupport;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class AddStorageSystems : UserControl
    {
        public AddStorageSystems(AsupSearchAndParseControl asupSearchAndParseControl)
        {
            InitializeComponent();
            WizardHost.Child = asupSearchAndParseControl;
            asupSearchAndParseControl.CancelRequested += (sender, e) =>
            {
                if (CloseDialogBox != null) CloseDialogBox.Execute(null);
            };
        }

        public ComposableCommand CloseDialogBox { get; set; }
    }
}
