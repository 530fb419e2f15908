using System.Linq;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Xunit;

namespace Efficiency.Tests
{
    public class WindowTests
    {
        static T Find<T>(Control root, string name = null) where T : Control =>
            root.Controls.Cast<Control>().SelectMany(c => new[] { c as T }.Concat(new[] { Find<T>(c, name) })).FirstOrDefault(c => c != null && (name == null || c.Name == name));

        [Fact]
        public void Workbench_smoke()
        {
            var engine = EngineTests.EngineWith("Database");
            var form = new Form { Width = 1000, Height = 700 };
            var workbench = new WorkbenchControl { Dock = DockStyle.Fill };
            form.Controls.Add(workbench);
            workbench.EfficiencyEngine = engine;
            form.Show();
            Application.DoEvents();
            var tabs = Find<TabControl>(workbench);
            Assert.Equal(4, tabs.TabPages.Count);
            form.Close();
        }

        [Fact]
        public void Wizard_smoke()
        {
            var engine = EfficiencyEngineFactory.BuildEngine();
            var form = new Form { Width = 1000, Height = 700 };
            var wizard = new UseCaseWizard(engine) { Dock = DockStyle.Fill };
            form.Controls.Add(wizard);
            form.Show();
            Application.DoEvents();
            Assert.Equal(3, wizard.Pages.Count);
            form.Close();
        }
    }
}
