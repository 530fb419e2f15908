/*
 * A table layout panel that paints double-buffered, so edit pages with many rows do not flicker;
 * made with a container, it is disposed with it.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace GaldaLor.Synergy.Wizard
{
    public class DoubleBufferedTableLayoutPanel : TableLayoutPanel
    {
        public DoubleBufferedTableLayoutPanel()
        {
            DoubleBuffered = true;
        }

        public DoubleBufferedTableLayoutPanel(IContainer container) : this()
        {
            container.Add(this);
        }
    }
}
