/*
 * The wizard's last page: the use case is complete and Finish adds it to the workbench.
 */
using System.Drawing;
using System.Windows.Forms;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class FinishPage : UseCaseWizardPage
    {
        public FinishPage()
        {
            Controls.Add(new Label
            {
                Text = Properties.Resources.FinishPage_StatusText,
                Dock = DockStyle.Fill,
                Padding = new Padding(15),
                ForeColor = Color.White,
                Font = new Font("Arial", 11F),
            });
        }
    }
}
