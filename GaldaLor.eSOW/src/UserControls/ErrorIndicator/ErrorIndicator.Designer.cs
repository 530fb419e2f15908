namespace GaldaLor.eSOW.UserControls.ErrorIndicator
{
    partial class ErrorIndicator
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

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ErrorIndicator));
            this.dgErrorList = new System.Windows.Forms.DataGridView();
            this.lblTitleBar = new System.Windows.Forms.Label();
            this.pnlErrorListLabel = new System.Windows.Forms.Panel();
            this.toolStripErrorList = new System.Windows.Forms.ToolStrip();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.tblPanelErrorIndicator = new System.Windows.Forms.TableLayoutPanel();
            this.tmErrorIndicator = new System.Windows.Forms.Timer(this.components);
            this.pnlTopLabel = new System.Windows.Forms.Panel();
            this.pnlTop = new System.Windows.Forms.Panel();
            this.pnlNavButton = new System.Windows.Forms.Panel();
            this.toolStripBtnException = new System.Windows.Forms.ToolStripButton();
            this.toolStripBtnWarning = new System.Windows.Forms.ToolStripButton();
            this.btnCollapse = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dgErrorList)).BeginInit();
            this.pnlErrorListLabel.SuspendLayout();
            this.toolStripErrorList.SuspendLayout();
            this.tblPanelErrorIndicator.SuspendLayout();
            this.pnlTopLabel.SuspendLayout();
            this.pnlTop.SuspendLayout();
            this.pnlNavButton.SuspendLayout();
            this.SuspendLayout();
            // 
            // dgErrorList
            // 
            this.dgErrorList.AllowUserToAddRows = false;
            this.dgErrorList.AllowUserToDeleteRows = false;
            this.dgErrorList.AllowUserToOrderColumns = true;
            this.dgErrorList.BackgroundColor = System.Drawing.SystemColors.Window;
            this.dgErrorList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
            this.dgErrorList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgErrorList.Cursor = System.Windows.Forms.Cursors.Hand;
            this.dgErrorList.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgErrorList.Location = new System.Drawing.Point(1, 1);
            this.dgErrorList.Margin = new System.Windows.Forms.Padding(1);
            this.dgErrorList.MultiSelect = false;
            this.dgErrorList.Name = "dgErrorList";
            this.dgErrorList.ReadOnly = true;
            this.dgErrorList.RowHeadersVisible = false;
            this.dgErrorList.RowHeadersWidth = 35;
            this.dgErrorList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver;
            this.dgErrorList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.dgErrorList.RowTemplate.Height = 18;
            this.dgErrorList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.dgErrorList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgErrorList.Size = new System.Drawing.Size(794, 148);
            this.dgErrorList.TabIndex = 1;
            this.dgErrorList.DoubleClick += new System.EventHandler(this.dgErrorList_DoubleClick);
            this.dgErrorList.CellFormatting += new System.Windows.Forms.DataGridViewCellFormattingEventHandler(this.dgErrorList_CellFormatting);
            // 
            // lblTitleBar
            // 
            this.lblTitleBar.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblTitleBar.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblTitleBar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitleBar.ForeColor = System.Drawing.SystemColors.Window;
            this.lblTitleBar.Location = new System.Drawing.Point(0, 0);
            this.lblTitleBar.Margin = new System.Windows.Forms.Padding(3);
            this.lblTitleBar.Name = "lblTitleBar";
            this.lblTitleBar.Size = new System.Drawing.Size(796, 16);
            this.lblTitleBar.TabIndex = 0;
            this.lblTitleBar.Text = "Error List";
            // 
            // pnlErrorListLabel
            // 
            this.pnlErrorListLabel.BackColor = System.Drawing.SystemColors.Control;
            this.pnlErrorListLabel.Controls.Add(this.toolStripErrorList);
            this.pnlErrorListLabel.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlErrorListLabel.Location = new System.Drawing.Point(0, 16);
            this.pnlErrorListLabel.Name = "pnlErrorListLabel";
            this.pnlErrorListLabel.Size = new System.Drawing.Size(796, 23);
            this.pnlErrorListLabel.TabIndex = 3;
            // 
            // toolStripErrorList
            // 
            this.toolStripErrorList.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripBtnException,
            this.toolStripSeparator1,
            this.toolStripBtnWarning});
            this.toolStripErrorList.Location = new System.Drawing.Point(0, 0);
            this.toolStripErrorList.Name = "toolStripErrorList";
            this.toolStripErrorList.Size = new System.Drawing.Size(796, 25);
            this.toolStripErrorList.TabIndex = 3;
            this.toolStripErrorList.Text = "toolStrip1";
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // tblPanelErrorIndicator
            // 
            this.tblPanelErrorIndicator.BackColor = System.Drawing.SystemColors.Control;
            this.tblPanelErrorIndicator.ColumnCount = 1;
            this.tblPanelErrorIndicator.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblPanelErrorIndicator.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblPanelErrorIndicator.Controls.Add(this.dgErrorList, 0, 0);
            this.tblPanelErrorIndicator.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblPanelErrorIndicator.Location = new System.Drawing.Point(0, 40);
            this.tblPanelErrorIndicator.Name = "tblPanelErrorIndicator";
            this.tblPanelErrorIndicator.RowCount = 1;
            this.tblPanelErrorIndicator.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblPanelErrorIndicator.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblPanelErrorIndicator.Size = new System.Drawing.Size(796, 150);
            this.tblPanelErrorIndicator.TabIndex = 4;
            // 
            // tmErrorIndicator
            // 
            this.tmErrorIndicator.Enabled = true;
            this.tmErrorIndicator.Tick += new System.EventHandler(this.tmErrorIndicator_Tick);
            // 
            // pnlTopLabel
            // 
            this.pnlTopLabel.Controls.Add(this.pnlNavButton);
            this.pnlTopLabel.Controls.Add(this.lblTitleBar);
            this.pnlTopLabel.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTopLabel.Location = new System.Drawing.Point(0, 0);
            this.pnlTopLabel.Name = "pnlTopLabel";
            this.pnlTopLabel.Size = new System.Drawing.Size(796, 16);
            this.pnlTopLabel.TabIndex = 4;
            // 
            // pnlTop
            // 
            this.pnlTop.Controls.Add(this.pnlErrorListLabel);
            this.pnlTop.Controls.Add(this.pnlTopLabel);
            this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop.Location = new System.Drawing.Point(0, 0);
            this.pnlTop.Name = "pnlTop";
            this.pnlTop.Size = new System.Drawing.Size(796, 40);
            this.pnlTop.TabIndex = 5;
            // 
            // pnlNavButton
            // 
            this.pnlNavButton.Controls.Add(this.btnCollapse);
            this.pnlNavButton.Dock = System.Windows.Forms.DockStyle.Right;
            this.pnlNavButton.Location = new System.Drawing.Point(774, 0);
            this.pnlNavButton.Name = "pnlNavButton";
            this.pnlNavButton.Size = new System.Drawing.Size(22, 16);
            this.pnlNavButton.TabIndex = 3;
            // 
            // toolStripBtnException
            // 
            this.toolStripBtnException.Checked = true;
            this.toolStripBtnException.CheckOnClick = true;
            this.toolStripBtnException.CheckState = System.Windows.Forms.CheckState.Checked;
            this.toolStripBtnException.Image = ((System.Drawing.Image)(resources.GetObject("toolStripBtnException.Image")));
            this.toolStripBtnException.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnException.Name = "toolStripBtnException";
            this.toolStripBtnException.Size = new System.Drawing.Size(51, 22);
            this.toolStripBtnException.Text = "Error";
            this.toolStripBtnException.Click += new System.EventHandler(this.toolStripBtnException_Click);
            // 
            // toolStripBtnWarning
            // 
            this.toolStripBtnWarning.Checked = true;
            this.toolStripBtnWarning.CheckOnClick = true;
            this.toolStripBtnWarning.CheckState = System.Windows.Forms.CheckState.Checked;
            this.toolStripBtnWarning.Image = ((System.Drawing.Image)(resources.GetObject("toolStripBtnWarning.Image")));
            this.toolStripBtnWarning.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnWarning.Name = "toolStripBtnWarning";
            this.toolStripBtnWarning.Size = new System.Drawing.Size(67, 22);
            this.toolStripBtnWarning.Text = "Warning";
            this.toolStripBtnWarning.Click += new System.EventHandler(this.toolStripBtnWarning_Click);
            // 
            // btnCollapse
            // 
            this.btnCollapse.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.btnCollapse.CausesValidation = false;
            this.btnCollapse.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnCollapse.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnCollapse.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.btnCollapse.Font = new System.Drawing.Font("Microsoft Sans Serif", 6F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCollapse.ForeColor = System.Drawing.SystemColors.Window;
            this.btnCollapse.Location = new System.Drawing.Point(0, 0);
            this.btnCollapse.Margin = new System.Windows.Forms.Padding(0);
            this.btnCollapse.Name = "btnCollapse";
            this.btnCollapse.Size = new System.Drawing.Size(22, 16);
            this.btnCollapse.TabIndex = 2;
            this.btnCollapse.Text = "X";
            this.btnCollapse.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnCollapse.UseVisualStyleBackColor = false;
            this.btnCollapse.Click += new System.EventHandler(this.btnCollapse_Click);
            // 
            // ErrorIndicator
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tblPanelErrorIndicator);
            this.Controls.Add(this.pnlTop);
            this.Name = "ErrorIndicator";
            this.Size = new System.Drawing.Size(796, 190);
            this.Load += new System.EventHandler(this.ErrorIndicator_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgErrorList)).EndInit();
            this.pnlErrorListLabel.ResumeLayout(false);
            this.pnlErrorListLabel.PerformLayout();
            this.toolStripErrorList.ResumeLayout(false);
            this.toolStripErrorList.PerformLayout();
            this.tblPanelErrorIndicator.ResumeLayout(false);
            this.pnlTopLabel.ResumeLayout(false);
            this.pnlTop.ResumeLayout(false);
            this.pnlNavButton.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Label lblTitleBar;
        private System.Windows.Forms.DataGridView dgErrorList;
        private System.Windows.Forms.Button btnCollapse;
        private System.Windows.Forms.Panel pnlErrorListLabel;
        private System.Windows.Forms.TableLayoutPanel tblPanelErrorIndicator;
        private System.Windows.Forms.Timer tmErrorIndicator;
        private System.Windows.Forms.ToolStrip toolStripErrorList;
        private System.Windows.Forms.ToolStripButton toolStripBtnException;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton toolStripBtnWarning;
        private System.Windows.Forms.Panel pnlTopLabel;
        private System.Windows.Forms.Panel pnlTop;
        private System.Windows.Forms.Panel pnlNavButton;
    }
}
