/*
 * The wizard page, shown before the first use case, that edits the solution's options.
 */
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class SolutionOptionsPage : UseCaseWizardPage
    {
        public SolutionOptionsPage(EfficiencyEngine engine)
        {
            Controls.Add(new SolutionOptionsEditPanel { Dock = DockStyle.Fill, Options = engine.Options, Padding = new Padding(15) });
        }
    }
}
