/*
 * Chooses the platform the solution is sized on: a Data ONTAP release, a platform model and a shelf
 * class, each list offering what the other two choices allow (PlatformModelChooser), and whether to
 * use SATA drives only. Apply raises PlatformModelRequested; MakePlatformModelRequest gives the
 * request for every site.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    /// Keeps three drop-down lists and a check box in step with a PlatformChooser, which holds the
    /// real selections and works out what each list may offer. A pick in a list is written into the
    /// chooser. Each PropertyChanged from the chooser refills all three lists from its available
    /// and selected values. The showing flag marks that refill, so the list changes it causes are
    /// not copied back into the chooser. Apply only raises the event, and listeners then read
    /// MakePlatformModelRequest.
    /// </summary>
    public class PlatformSelectionControl : UserControl
    {
        private readonly ComboBox releases = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 80, DisplayMember = "Version" };
        private readonly ComboBox models = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 110, DisplayMember = "Name" };
        private readonly ComboBox shelves = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 90 };
        private readonly CheckBox sataOnly = new CheckBox { Text = "SATA only", AutoSize = true };
        /// <summary>
        /// True only while ShowChoices refills the lists, so that Items.Clear and the selection set
        /// in code are not written back into the chooser as user picks.
        /// </summary>
        private bool showing;

        public PlatformSelectionControl()
        {
            var layout = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = true };
            layout.Controls.Add(new Label { Text = "Release", AutoSize = true });
            layout.Controls.Add(releases);
            layout.Controls.Add(new Label { Text = "Platform", AutoSize = true });
            layout.Controls.Add(models);
            layout.Controls.Add(new Label { Text = "Shelves", AutoSize = true });
            layout.Controls.Add(shelves);
            layout.Controls.Add(sataOnly);
            var apply = new Button { Text = "Apply", AutoSize = true };
            apply.Click += (s, e) => OnPlatformModelRequested();
            layout.Controls.Add(apply);
            Controls.Add(layout);

            releases.SelectedIndexChanged += (s, e) => { if (!showing) PlatformModelChooser.SelectedOperatingSystemRelease = releases.SelectedItem as DM.OperatingSystemReleaseRow; };
            models.SelectedIndexChanged += (s, e) => { if (!showing) PlatformModelChooser.SelectedPlatformModel = models.SelectedItem as DM.PlatformModelRow; };
            // The null check keeps an emptied shelf list from being cast into a shelf class.
            shelves.SelectedIndexChanged += (s, e) => { if (!showing && shelves.SelectedItem != null) PlatformModelChooser.SelectedShelfClass = (ShelfClass)shelves.SelectedItem; };
            // The check box has no showing guard and is never refilled by ShowChoices, so its
            // value only flows from the control into the chooser.
            sataOnly.CheckedChanged += (s, e) => PlatformModelChooser.UseSATADrivesOnly = sataOnly.Checked;
            PlatformModelChooser.PropertyChanged += (s, e) => ShowChoices();
            // Fills the lists once at construction, before the chooser has raised any
            // PropertyChanged.
            ShowChoices();
        }

        public event EventHandler<EventArgs> PlatformModelRequested;

        public PlatformChooser PlatformModelChooser { get; } = new PlatformChooser();

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public EfficiencyEngine EfficiencyEngine { get; set; }

        /// <summary>Shows the engine's request for every site, when it has one.</summary>
        public void PopulatePlatformRequest()
        {
            // A request whose SiteBasis has no value is the one for every site. With no engine or
            // no such request, the current selections stay as they are.
            var request = EfficiencyEngine?.PlatformModelRequests.FirstOrDefault(r => !r.SiteBasis.HasValue);
            if (request == null) return;
            PlatformModelChooser.SelectedOperatingSystemRelease = request.RequestedRelease;
            PlatformModelChooser.SelectedPlatformModel = request.RequestedModel;
            PlatformModelChooser.SelectedShelfClass = request.ShelfClass;
        }

        public void ClearSelections()
        {
            PlatformModelChooser.SelectedPlatformModel = null;
            // The release is kept. Only the model and shelf class are reset, the shelf class to
            // None rather than null.
            PlatformModelChooser.SelectedShelfClass = ShelfClass.None;
        }

        public PlatformModelRequest MakePlatformModelRequest()
        {
            // Null goes where a site would go, which gives the request for every site that
            // PopulatePlatformRequest reads back.
            return PlatformModelChooser.MakePlatformModelRequest(null);
        }

        public void OnPlatformModelRequested()
        {
            PlatformModelRequested?.Invoke(this, EventArgs.Empty);
        }

        private void ShowChoices()
        {
            showing = true;
            // An available list may be null, and Fill then leaves that box empty.
            Fill(releases, PlatformModelChooser.AvailableOperatingSystemReleases?.Cast<object>(), PlatformModelChooser.SelectedOperatingSystemRelease);
            Fill(models, PlatformModelChooser.AvailablePlatformModels?.Cast<object>(), PlatformModelChooser.SelectedPlatformModel);
            Fill(shelves, PlatformModelChooser.AvailableShelfClasses?.Cast<object>(), PlatformModelChooser.SelectedShelfClass);
            showing = false;
        }

        private static void Fill(ComboBox box, System.Collections.Generic.IEnumerable<object> items, object selected)
        {
            box.Items.Clear();
            if (items != null) box.Items.AddRange(items.Where(i => i != null).ToArray());
            // When the selected value is not among the items, for example a null model after
            // ClearSelections, the box shows no selection.
            box.SelectedItem = selected;
        }
    }
}
