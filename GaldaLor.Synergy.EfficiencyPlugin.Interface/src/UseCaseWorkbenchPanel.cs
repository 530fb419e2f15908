/*
 * The workbench's use cases: the engine's use cases in a list, the selected one's properties in
 * UserCaseEditPanel, and buttons to add one (the wizard), edit the selected one in the wizard, or
 * remove it from the engine.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    /// Keeps a list of the engine's use cases in step with the engine and edits the selected one in
    /// UserCaseEditPanel. Setting EfficiencyEngine subscribes to the engine's PropertyChanged and
    /// fills the list, and each later "UseCases" change refills it and selects the first entry. Add
    /// and Edit only raise StartWizard for the host to handle, while Remove acts on the engine
    /// directly.
    /// </summary>
    public class UseCaseWorkbenchPanel : UserControl
    {
        private readonly ListBox list = new ListBox { Dock = DockStyle.Fill, DisplayMember = "Name" };
        private EfficiencyEngine engine;

        public UseCaseWorkbenchPanel()
        {
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, AutoSize = true };
            AddButton(buttons, "Add...", (s, e) => StartWizard?.Invoke(this, new StartWizardEventArgs()));
            // Edit passes the selected use case along with true, and both Edit and Remove do
            // nothing when no item is selected.
            AddButton(buttons, "Edit...", (s, e) => { if (SelectedUseCase != null) StartWizard?.Invoke(this, new StartWizardEventArgs(SelectedUseCase, true)); });
            AddButton(buttons, "Remove", (s, e) => { if (SelectedUseCase != null) engine.RemoveUseCase(SelectedUseCase, true); });
            var left = new Panel { Dock = DockStyle.Left, Width = 240 };
            left.Controls.Add(list);
            left.Controls.Add(buttons);
            UserCaseEditPanel.Dock = DockStyle.Fill;
            // The Fill panel is added before the left panel so the left panel docks first and the
            // grid takes the remaining space; the list and buttons follow the same order.
            Controls.Add(UserCaseEditPanel);
            Controls.Add(left);
            list.SelectedIndexChanged += (s, e) => UserCaseEditPanel.UseCase = SelectedUseCase;
        }

        public event StartWizardEventHandler StartWizard;

        public UseCaseEditPanel UserCaseEditPanel { get; } = new UseCaseEditPanel();

        public IUseCase SelectedUseCase => list.SelectedItem as IUseCase;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public EfficiencyEngine EfficiencyEngine
        {
            get { return engine; }
            set
            {
                // Unhooking the old engine first stops a replaced engine from still refilling this
                // list.
                if (engine != null) engine.PropertyChanged -= Engine_PropertyChanged;
                engine = value;
                engine.PropertyChanged += Engine_PropertyChanged;
                ShowUseCases();
            }
        }

        private void Engine_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            if (e.PropertyName == "UseCases") ShowUseCases();
        }

        private void ShowUseCases()
        {
            list.Items.Clear();
            list.Items.AddRange(engine.UseCases.Cast<object>().ToArray());
            // Selecting index 0 raises SelectedIndexChanged, which shows that use case in the edit
            // panel; an empty list clears the panel instead.
            if (list.Items.Count > 0) list.SelectedIndex = 0;
            else UserCaseEditPanel.UseCase = null;
        }

        private static void AddButton(Control into, string text, EventHandler click)
        {
            var button = new Button { Text = text, AutoSize = true };
            button.Click += click;
            into.Controls.Add(button);
        }
    }
}
