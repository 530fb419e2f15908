namespace com.galdalor.pelnevan.synergy.bootstrap
{
    partial class frmCheckForUpdates
    {
        private System.ComponentModel.IContainer components = null;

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
            this.pbaProgress = new Syncfusion.Windows.Forms.Tools.ProgressBarAdv();
            this.lblTitle = new System.Windows.Forms.Label();
            this.lblChecking = new System.Windows.Forms.Label();
            this.lblUpdatesFound = new System.Windows.Forms.Label();
            this.bgwWorker = new System.ComponentModel.BackgroundWorker();
            ((System.ComponentModel.ISupportInitialize)(this.pbaProgress)).BeginInit();
            this.SuspendLayout();
            // 
            // pbaProgress
            // 
            this.pbaProgress.BackGradientEndColor = System.Drawing.Color.White;
            this.pbaProgress.BackGradientStartColor = System.Drawing.Color.LightGray;
            this.pbaProgress.BackMultipleColors = new System.Drawing.Color[0];
            this.pbaProgress.BackSegments = false;
            this.pbaProgress.BackTubeEndColor = System.Drawing.Color.White;
            this.pbaProgress.BackTubeStartColor = System.Drawing.Color.LightGray;
            this.pbaProgress.BorderColor = System.Drawing.Color.Black;
            this.pbaProgress.CustomWaitingRender = false;
            this.pbaProgress.FontColor = System.Drawing.Color.White;
            this.pbaProgress.ForegroundImage = null;
            this.pbaProgress.GradientEndColor = System.Drawing.Color.DarkBlue;
            this.pbaProgress.GradientStartColor = System.Drawing.Color.Transparent;
            this.pbaProgress.Location = new System.Drawing.Point(12, 172);
            this.pbaProgress.MultipleColors = new System.Drawing.Color[0];
            this.pbaProgress.Name = "pbaProgress";
            this.pbaProgress.ProgressStyle = Syncfusion.Windows.Forms.Tools.ProgressBarStyles.WaitingGradient;
            this.pbaProgress.SegmentWidth = 12;
            this.pbaProgress.Size = new System.Drawing.Size(518, 23);
            this.pbaProgress.TabIndex = 0;
            this.pbaProgress.TextVisible = false;
            this.pbaProgress.ThemesEnabled = false;
            this.pbaProgress.TubeEndColor = System.Drawing.Color.Black;
            this.pbaProgress.TubeStartColor = System.Drawing.Color.Red;
            this.pbaProgress.WaitingGradientEnabled = true;
            this.pbaProgress.WaitingGradientInterval = 30;
            this.pbaProgress.WaitingGradientWidth = 700;
            // 
            // lblTitle
            // 
            this.lblTitle.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitle.Location = new System.Drawing.Point(13, 13);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(517, 27);
            this.lblTitle.TabIndex = 1;
            this.lblTitle.Text = "GaldaLor Synergy is checking for online updates...";
            this.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblChecking
            // 
            this.lblChecking.Location = new System.Drawing.Point(13, 66);
            this.lblChecking.Name = "lblChecking";
            this.lblChecking.Size = new System.Drawing.Size(517, 27);
            this.lblChecking.TabIndex = 2;
            this.lblChecking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblUpdatesFound
            // 
            this.lblUpdatesFound.Location = new System.Drawing.Point(13, 119);
            this.lblUpdatesFound.Name = "lblUpdatesFound";
            this.lblUpdatesFound.Size = new System.Drawing.Size(517, 27);
            this.lblUpdatesFound.TabIndex = 3;
            this.lblUpdatesFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // bgwWorker
            // 
            this.bgwWorker.WorkerReportsProgress = true;
            this.bgwWorker.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bgwWorker_DoWork);
            this.bgwWorker.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bgwWorker_RunWorkerCompleted);
            this.bgwWorker.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.bgwWorker_ProgressChanged);
            // 
            // frmCheckForUpdates
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(542, 207);
            this.ControlBox = false;
            this.Controls.Add(this.lblUpdatesFound);
            this.Controls.Add(this.lblChecking);
            this.Controls.Add(this.lblTitle);
            this.Controls.Add(this.pbaProgress);
            this.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmCheckForUpdates";
            this.Text = "Checking for Updates";
            this.Load += new System.EventHandler(this.frmCheckForUpdates_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pbaProgress)).EndInit();
            this.ResumeLayout(false);
        }

        private Syncfusion.Windows.Forms.Tools.ProgressBarAdv pbaProgress;
        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.Label lblChecking;
        private System.Windows.Forms.Label lblUpdatesFound;
        private System.ComponentModel.BackgroundWorker bgwWorker;
    }
}
