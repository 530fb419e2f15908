/*
 * The wizard page that lists the storage technologies of the use case, one check box a technology
 * page. A box shows whether the technology is used (the page's OptionsEnabled); checking or clearing
 * it turns the technology on or off and shows or hides its page in the wizard.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class StorageTechSelectionPage : UseCaseWizardPage
    {
        public StorageTechSelectionPage(IEnumerable<StorageTechPropertyPage> pages)
        {
            var list = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, Padding = new Padding(15) };
            list.Controls.Add(new Label { Text = Properties.Resources.TechSelectionPage_StatusText, AutoSize = true, ForeColor = Color.White, Margin = new Padding(0, 0, 0, 10) });
            foreach (var page in pages)
            {
                var box = new CheckBox { Text = page.Title, Tag = page, Checked = page.OptionsEnabled, AutoSize = true, ForeColor = Color.White };
                box.CheckedChanged += (s, e) =>
                {
                    var techPage = (StorageTechPropertyPage)((CheckBox)s).Tag;
                    techPage.OptionsEnabled = ((CheckBox)s).Checked;
                    techPage.VisibleInWizard = techPage.OptionsEnabled;
                };
                list.Controls.Add(box);
            }
            Controls.Add(list);
        }
    }
}
