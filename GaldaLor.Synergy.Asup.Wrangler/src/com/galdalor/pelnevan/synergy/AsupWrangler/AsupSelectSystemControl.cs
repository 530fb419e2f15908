/*
 * Combines two controller panels under one transport choice. Picking HTTP or HTTPS in the combo
 * pushes the transport into both panels. Each panel's SystemsConfigured event makes this control
 * recompute whether at least one controller has passed its test, and then raise
 * StorageSystemConfigured. StorageSystems returns access details only for the panels that passed.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public partial class AsupSelectSystemControl : UserControl
    {
        public AsupSelectSystemControl()
        {
            InitializeComponent();

            // These handlers are subscribed after InitializeComponent, so the default credentials
            // written while the designer sets Transport raise no event here.
            asupSystemControl1.SystemsConfigured += CheckStorageSystemsConfiguration;
            asupSystemControl2.SystemsConfigured += CheckStorageSystemsConfiguration;
        }

        public event EventHandler<EventArgs> StorageSystemConfigured;

        /// <summary>
        /// Raised with false when either controller's Test starts and with true when it has ended.
        /// </summary>
        public event Action<bool> IsBusyInSystemTesting
        {
            add { asupSystemControl1.IsBusyInSystemTesting += value; asupSystemControl2.IsBusyInSystemTesting += value; }
            remove { asupSystemControl1.IsBusyInSystemTesting -= value; asupSystemControl2.IsBusyInSystemTesting -= value; }
        }
        public bool ConfiguredSuccessfully { get; private set; }

        public List<StorageSystemAccessDetails> StorageSystems
        {
            get
            {
                // Holds zero, one or two entries, with controller 1 before controller 2. An
                // untested panel is skipped, so if only panel 2 passed, the list holds one item
                // built from panel 2.
                List<StorageSystemAccessDetails> storageSystems = new List<StorageSystemAccessDetails>(2);
                if (asupSystemControl1.StorageSystemConfiguredSuccessfully)
                {
                    storageSystems.Add(asupSystemControl1.StorageSystems);
                }
                if (asupSystemControl2.StorageSystemConfiguredSuccessfully)
                {
                    storageSystems.Add(asupSystemControl2.StorageSystems);
                }
                return storageSystems;
            }
        }

        private void CheckStorageSystemsConfiguration(object sender, EventArgs e)
        {
            ConfiguredSuccessfully = (asupSystemControl1.StorageSystemConfiguredSuccessfully || asupSystemControl2.StorageSystemConfiguredSuccessfully);
            OnStorageSystemConfigured();
        }

        public void OnStorageSystemConfigured()
        {
            if (StorageSystemConfigured != null) { StorageSystemConfigured(this, new EventArgs()); }
        }

        private void TransportComboBox_TextChanged(object sender, EventArgs e)
        {
            ErrorProvider.Clear();
            string transport = TransportComboBox.Text;
            // An empty transport flags the combo and reports failure at once. The assignments
            // below still run, and they disable both panels.
            if (string.IsNullOrEmpty(transport))
            {
                ErrorProvider.SetError(TransportComboBox, "Transport selection is required.");
                ConfiguredSuccessfully = false;
                OnStorageSystemConfigured();
            }
            asupSystemControl1.Transport = transport;
            asupSystemControl2.Transport = transport;

        }
    }
}
