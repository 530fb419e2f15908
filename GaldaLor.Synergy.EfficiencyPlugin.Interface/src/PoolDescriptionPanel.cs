/*
 * Shown beside the pools and sites trees when nothing is selected: what the trees show.
 */
using System.Windows.Forms;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class PoolDescriptionPanel : UserControl
    {
        public PoolDescriptionPanel()
        {
            Controls.Add(new Label
            {
                Dock = DockStyle.Fill,
                Padding = new Padding(10),
                Text = "Each site holds storage pools, and each pool the media requirements of the use cases placed in it.\n\n"
                     + "Select the root to see the whole solution, or a media requirement to see its growth over four years.",
            });
        }
    }
}
