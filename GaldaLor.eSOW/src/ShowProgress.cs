/*
 * Shows a small wait dialog only for operations that run longer than half a second, and lets the
 * long-running code check it for cancellation. The caller calls SetupAndShow once, then
 * ShowInProgress repeatedly from its own loop on the UI thread, then Finish. While the form is
 * registered as an application message filter, the DoEvents pumping dispatches only paint messages
 * and messages sent to this form or its Cancel button. Cancellation reaches the caller as an
 * exception thrown from ShowInProgress.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Security.Permissions;
using System.Security;
using Syncfusion.Windows.Forms.Tools;

namespace GaldaLor.eSOW
{
    public class ShowProgress : Form, IMessageFilter
    {
        const int WM_PAINT = 0xf;
        const int WM_NCACTIVATE = 0x86;

        private string _ProgressTask;
        private Form caller;
        private DateTime showTime;
        private Boolean allowCancel;
        private bool pleaseAbort;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Timer tmrProgress;
        private ProgressBarAdv pbProgress;
        private System.Windows.Forms.Button eCancel;

        public ShowProgress()
        {
            InitializeComponent();
        }

        private void ShowProgress_Load(object sender, EventArgs e)
        {

        }

        private void ShowProgress_FormClosing(object sender, FormClosingEventArgs e)
        {

        }
		
		/*
		Do not use any of the SetupAndShow methods for something that will complete
		in under a second.	The code will exit before the form has been drawn.
		*/
        public string ProgressTask
        {

            get
            {
                return _ProgressTask;
            }

            set
            {
                _ProgressTask = value;
            }
        }

        public void SetupAndShow(Form caller, string msg1)
        {
            if (caller == null)
            {
                // With no caller and no open forms, the method returns before it sets the label or
                // registers the filter; showTime keeps its default, so the first ShowInProgress
                // shows the form at once.
                if (Application.OpenForms.Count == 0) return ;
                caller = Application.OpenForms[0];
            }
            label1.Text = msg1;
            this.caller = caller;
            // Sets the delay before showing: after setup at t=0, a poll at t=0.3 s leaves the form
            // hidden and a poll at t=0.6 s shows it.
            showTime = DateTime.UtcNow.AddSeconds(.5);
            Application.AddMessageFilter(this);
        }

        public void ShowInProgress(double percent)
        {
            if (!this.Visible && showTime < DateTime.UtcNow) Show();
            // Pumping messages here is what lets the form paint and lets a cancel click set
            // pleaseAbort.
            Application.DoEvents();
            if (pleaseAbort)
            {
                Application.RemoveMessageFilter(this);
                Hide();
                // The filter is removed before throwing so the application's messages flow
                // normally again; callers must catch this exception to stop their work.
                throw new Exception("Operation canceled");
            }
        }

        public bool PreFilterMessage(ref Message m)
        {
            bool mypaint = m.Msg == WM_PAINT;
            bool showpaint = Visible && (m.HWnd == Handle || m.HWnd == eCancel.Handle);
            bool paint = mypaint || showpaint;
            // Returning true discards the message, so every non-paint message aimed at another
            // window than this form and its Cancel button is dropped while the filter is registered.
            return !paint;
        }

        private void eCancel_Click(object sender, EventArgs e)
        {
            pleaseAbort = true;
        }

        public void Finish()
        {
            Application.DoEvents();
            Hide();
            Application.RemoveMessageFilter(this);
            // Disposes the form, so Finish must be the last call on this instance.
            Dispose();
        }

        private void tmrProgress_Tick(object sender, EventArgs e)
        {

        }
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ShowProgress));
            this.label1 = new System.Windows.Forms.Label();
            this.tmrProgress = new System.Windows.Forms.Timer(this.components);
            this.pbProgress = new Syncfusion.Windows.Forms.Tools.ProgressBarAdv();
            this.eCancel = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.pbProgress)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(12, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(303, 64);
            this.label1.TabIndex = 0;
            this.label1.Text = "label";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tmrProgress
            // 
            this.tmrProgress.Enabled = true;
            this.tmrProgress.Interval = 200;
            this.tmrProgress.Tick += new System.EventHandler(this.tmrProgress_Tick);
            // 
            // pbProgress
            // 
            this.pbProgress.BackGradientEndColor = System.Drawing.Color.White;
            this.pbProgress.BackGradientStartColor = System.Drawing.Color.LightGray;
            this.pbProgress.BackMultipleColors = new System.Drawing.Color[0];
            this.pbProgress.BackSegments = false;
            this.pbProgress.BackTubeEndColor = System.Drawing.Color.White;
            this.pbProgress.BackTubeStartColor = System.Drawing.Color.LightGray;
            this.pbProgress.BorderColor = System.Drawing.Color.Black;
            this.pbProgress.CustomWaitingRender = false;
            this.pbProgress.FontColor = System.Drawing.Color.White;
            this.pbProgress.ForeColor = System.Drawing.SystemColors.ActiveCaption;
            this.pbProgress.ForegroundImage = null;
            this.pbProgress.GradientEndColor = System.Drawing.Color.RoyalBlue;
            this.pbProgress.GradientStartColor = System.Drawing.Color.Transparent;
            this.pbProgress.Location = new System.Drawing.Point(8, 85);
            this.pbProgress.MultipleColors = new System.Drawing.Color[0];
            this.pbProgress.Name = "pbProgress";
            this.pbProgress.ProgressStyle = Syncfusion.Windows.Forms.Tools.ProgressBarStyles.WaitingGradient;
            this.pbProgress.SegmentWidth = 12;
            this.pbProgress.Size = new System.Drawing.Size(307, 23);
            this.pbProgress.TabIndex = 5;
            this.pbProgress.TextStyle = Syncfusion.Windows.Forms.Tools.ProgressBarTextStyles.None;
            this.pbProgress.ThemesEnabled = false;
            this.pbProgress.TubeEndColor = System.Drawing.Color.Black;
            this.pbProgress.TubeStartColor = System.Drawing.Color.Red;
            this.pbProgress.WaitingGradientEnabled = true;
            this.pbProgress.WaitingGradientInterval = 70;
            this.pbProgress.WaitingGradientWidth = 100;
            // 
            // eCancel
            // 
            this.eCancel.Location = new System.Drawing.Point(240, 114);
            this.eCancel.Name = "eCancel";
            this.eCancel.Size = new System.Drawing.Size(75, 23);
            this.eCancel.TabIndex = 6;
            this.eCancel.Text = "Cancel";
            this.eCancel.Click += new System.EventHandler(this.eCancel_Click);
            // 
            // ShowProgress
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(327, 146);
            this.ControlBox = false;
            this.Controls.Add(this.eCancel);
            this.Controls.Add(this.pbProgress);
            this.Controls.Add(this.label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ShowProgress";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Services Engagement Studio Beta";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ShowProgress_FormClosing);
            this.Load += new System.EventHandler(this.ShowProgress_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pbProgress)).EndInit();
            this.ResumeLayout(false);

        }

    }
}
