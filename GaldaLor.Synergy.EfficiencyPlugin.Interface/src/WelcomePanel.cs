/*
 * The first panel of a new efficiency study: start the use-case wizard, or go to the workbench.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    /// Builds a top-down column with a title, a resource text and two buttons, and does no work of
    /// its own: each button only raises an event, StartWizard or StartWorkbench, for the hosting
    /// code to act on.
    /// </summary>
    public class WelcomePanel : UserControl
    {
        public WelcomePanel()
        {
            var layout = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, Padding = new Padding(30) };
            layout.Controls.Add(new Label { Text = "Storage Efficiency Proposer", AutoSize = true, ForeColor = Color.White, Font = new Font("Arial", 18F, FontStyle.Bold) });
            layout.Controls.Add(new Label { Text = Properties.Resources.StartPage_Tooltip, AutoSize = true, ForeColor = Color.White, Margin = new Padding(0, 10, 0, 20) });
            var wizard = new Button { Text = "Add a use case...", Image = Properties.Resources.wizard_24, TextImageRelation = TextImageRelation.ImageBeforeText, Width = 260, Height = 40, BackColor = SystemColors.Control, ForeColor = SystemColors.ControlText };
            // StartWizardEventArgs is built with no arguments here, as for Add in the workbench,
            // unlike Edit, which passes a use case.
            wizard.Click += (s, e) => StartWizard?.Invoke(this, new StartWizardEventArgs());
            var workbench = new Button { Text = "Go to the workbench", Width = 260, Height = 40, BackColor = SystemColors.Control, ForeColor = SystemColors.ControlText };
            workbench.Click += (s, e) => StartWorkbench?.Invoke(this, EventArgs.Empty);
            // The buttons are added after the labels so the top-down flow puts them below the
            // text, with the wizard button first.
            layout.Controls.Add(wizard);
            layout.Controls.Add(workbench);
            Controls.Add(layout);
        }

        public event StartWizardEventHandler StartWizard;

        public event StartWorkbenchEventHandler StartWorkbench;
    }
}
