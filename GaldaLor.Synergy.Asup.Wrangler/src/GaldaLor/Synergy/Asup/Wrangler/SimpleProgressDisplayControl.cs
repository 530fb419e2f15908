/*
 * The download screen: one line per step (each section as it arrives, or the error that ended the
 * download), the newest kept in view.
 */
using System.Windows.Forms;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public class SimpleProgressDisplayControl : UserControl
    {
        private readonly ListBox lines = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };

        public SimpleProgressDisplayControl()
        {
            Controls.Add(lines);
        }

        public void ClearDisplay()
        {
            lines.Items.Clear();
        }

        public void AddLine(string line)
        {
            lines.TopIndex = lines.Items.Add(line);
        }
    }
}
