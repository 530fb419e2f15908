/*
 * The wizard's first page for a new use case: what the wizard does and how to go on.
 */
using System.Drawing;
using System.Windows.Forms;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class StartPage : UseCaseWizardPage
    {
        public StartPage()
        {
            Controls.Add(new Label
            {
                Text = Properties.Resources.StartPage_StatusText,
                Dock = DockStyle.Fill,
                Padding = new Padding(15),
                ForeColor = Color.White,
                Font = new Font("Arial", 11F),
            });
        }
    }
}
