/*
 * Shows a waiting window while the update check runs on a background worker, then closes with Yes
 * if the check reports success and No otherwise. The worker reports progress with either a status
 * string for the label or a dlgUpdateFound to show. Both kinds of report are handled on the UI
 * thread.
 */
using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public partial class frmCheckForUpdates : Form
    {
        private bool bCheckInstallPrograms;
        private bool bDeveloperMode;
        private DialogResult drResult = DialogResult.No;

        public frmCheckForUpdates(bool bCheckInstallers, bool bDevMode)
        {
            InitializeComponent();
            bCheckInstallPrograms = bCheckInstallers;
            bDeveloperMode = bDevMode;
        }

        private void frmCheckForUpdates_Load(object sender, EventArgs e)
        {
            // Started from Load so the window is visible before the check begins.
            bgwWorker.RunWorkerAsync();
        }

        private void bgwWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            // The worker itself is passed in so the check can send status strings and dialogs back
            // through ReportProgress.
            if (UpdateUtil.Instance.checkForSoftwareUpdates(bgwWorker,
                bCheckInstallPrograms, bDeveloperMode, false))
            {
                drResult = DialogResult.Yes;
            }
        }

        private void bgwWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            if (e.UserState is dlgUpdateFound)
            {
                dlgUpdateFound dlgSynUpdate = (dlgUpdateFound)e.UserState;
                // The dialog is built here on the UI thread, because the worker only constructed
                // it.
                dlgSynUpdate.initComponent();
                dlgSynUpdate.ShowDialog(this);

                // If a Thread was stored in the dialog's Tag, it is resumed after the user closes
                // the dialog.
                if (dlgSynUpdate.Tag is Thread)
                {
                    Thread thChecking = (Thread)dlgSynUpdate.Tag;
                    thChecking.Resume();
                }
                
            }
            else if (e.UserState is string)
            {
                lblChecking.Text = (string)e.UserState;
            }
        }

        private void bgwWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // drResult stays No unless DoWork set it to Yes.
            this.DialogResult = drResult;
            this.Close();
        }
    }
}
