/*
 * The list down the side of a wizard: the status text of each page shown in the wizard, in order,
 * the active page's in bold, each marked by its validation status.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace GaldaLor.Synergy.Wizard
{
    public class WizardStatusPanel : FlowLayoutPanel
    {
        public enum PageValidationStatus
        {
            NotValidated,
            Valid,
            Invalid,
        }

        public WizardStatusPanel()
        {
            FlowDirection = FlowDirection.TopDown;
            WrapContents = false;
            AutoScroll = true;
            Padding = new Padding(8);
        }

        internal void ShowPages(IEnumerable<WizardPage> pages, WizardPage active)
        {
            SuspendLayout();
            foreach (var label in Controls.Cast<Control>().ToList())
                label.Dispose();
            foreach (var page in pages.Where(p => p.VisibleInWizard))
            {
                var mark = page.ValidationStatus == PageValidationStatus.Valid ? "\u2713 " : page.ValidationStatus == PageValidationStatus.Invalid ? "! " : "  ";
                Controls.Add(new Label
                {
                    Text = mark + page.StatusText,
                    Tag = page,
                    AutoSize = true,
                    MaximumSize = new Size(Width - Padding.Horizontal, 0),
                    Font = new Font(Font, page == active ? FontStyle.Bold : FontStyle.Regular),
                });
            }
            ResumeLayout();
        }
    }
}
