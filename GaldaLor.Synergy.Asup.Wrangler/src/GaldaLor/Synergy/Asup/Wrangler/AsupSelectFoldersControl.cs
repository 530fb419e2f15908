/*
 * The file screen: one AsupSelectOneFileControl for the ASUP and one for its partner's (for a
 * two-controller system). Providers holds the source of each box whose path was accepted; OK says
 * that there is at least one and that no box holds a path that was refused. ProvidersChanged is
 * raised whenever a box changes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using Synergy.AsupFetch;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public class AsupSelectFoldersControl : UserControl
    {
        private readonly AsupSelectOneFileControl[] files =
        {
            new AsupSelectOneFileControl { Title = "ASUP of the system (or of controller 1)", Dock = DockStyle.Top },
            new AsupSelectOneFileControl { Title = "ASUP of the partner controller (optional)", Dock = DockStyle.Top }
        };

        public AsupSelectFoldersControl()
        {
            // Docked to the top, the control added last shows first.
            foreach (var file in Enumerable.Reverse(files))
            {
                file.ProviderChanged += (sender, e) => OnProvidersChanged();
                Controls.Add(file);
            }
        }

        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
        public event EventHandler<EventArgs> ProvidersChanged;

        public IEnumerable<ProvidesAsupSectionContent> Providers
        {
            get { return files.Where(f => f.OK && f.Provider != null).Select(f => f.Provider).ToList(); }
        }

        public bool OK
        {
            get { return Providers.Any() && files.All(f => f.OK || string.IsNullOrEmpty(f.TextBoxControl.Text)); }
        }

        protected void OnProvidersChanged()
        {
            if (ProvidersChanged != null) { ProvidersChanged(this, new EventArgs()); }
        }
    }
}
