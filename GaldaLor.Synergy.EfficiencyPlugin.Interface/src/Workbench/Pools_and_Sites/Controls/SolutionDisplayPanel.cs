/*
 * The whole solution beside the pools and sites trees: for each vendor, the hardware of each site
 * at the end of year three (systems, shelves and drives), refreshed when the engine's results change.
 */
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Pools_and_Sites.Controls
{
    public class SolutionDisplayPanel : UserControlConsumingEfficiencyEngine
    {
        private readonly TreeView tree = new TreeView { Dock = DockStyle.Fill };

        public SolutionDisplayPanel()
        {
            var box = new GroupBox { Text = Properties.Resources.SolutionVendorHardware_GroupBoxText, Dock = DockStyle.Fill };
            box.Controls.Add(tree);
            Controls.Add(box);
        }

        public override void ConsumeNewSiteHardware()
        {
            tree.BeginUpdate();
            tree.Nodes.Clear();
            if (EfficiencyEngine != null)
            {
                foreach (var vendor in EfficiencyEngine.Vendors)
                {
                    var results = EfficiencyEngine.GetResultsForVendorForYear(vendor, YearType.End);
                    var vendorNode = tree.Nodes.Add(vendor.Name);
                    if (results != null)
                        foreach (var bullet in new SiteHardwareDescriber(results.SiteHardwareForAllSites).Bullets)
                            vendorNode.Nodes.Add(bullet.MakeConcrete(text => new TreeNode(text), (parent, child) => parent.Nodes.Add(child)));
                }
                tree.ExpandAll();
            }
            tree.EndUpdate();
        }
    }
}
