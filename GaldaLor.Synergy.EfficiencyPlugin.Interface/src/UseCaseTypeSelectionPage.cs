/*
 * The wizard page that offers the engine's use-case presets, a button each. Pressing one selects a
 * use case of that preset (the same one each time the preset is pressed again) and raises
 * UseCaseTypeSelected, on which the wizard moves on.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class UseCaseTypeSelectionPage : UseCaseWizardPage
    {
        private readonly Dictionary<IUseCaseFactory, IUseCase> made = new Dictionary<IUseCaseFactory, IUseCase>();

        public UseCaseTypeSelectionPage(IEnumerable<IUseCaseFactory> factories)
        {
            var list = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, Padding = new Padding(15) };
            foreach (var factory in factories)
            {
                var button = new Button { Text = factory.Name, Tag = factory, Width = 220, Height = 30, BackColor = SystemColors.Control, ForeColor = SystemColors.ControlText };
                button.Click += (s, e) => Select((IUseCaseFactory)((Button)s).Tag);
                list.Controls.Add(button);
            }
            Controls.Add(list);
        }

        public event UseCaseTypeSelectionEventHandler UseCaseTypeSelected;

        public IUseCase SelectedUseCase { get; private set; }

        public void Select(IUseCaseFactory factory)
        {
            if (!made.ContainsKey(factory))
                made[factory] = factory.MakeUseCase();
            SelectedUseCase = made[factory];
            UseCaseTypeSelected?.Invoke(this, new UseCaseTypeSelectionEventArgs(SelectedUseCase));
        }
    }
}
