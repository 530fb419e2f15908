namespace GaldaLor.eSOW
{
    partial class DeleteAdHoc
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DeleteAdHoc));
            this.pnlMainPanel = new System.Windows.Forms.Panel();
            this.tblMainTable = new System.Windows.Forms.TableLayoutPanel();
            this.dgAdHocGrid = new System.Windows.Forms.DataGridView();
            this.lblMessage = new System.Windows.Forms.Label();
            this.btnDelete = new System.Windows.Forms.Button();
            this.btnClose = new System.Windows.Forms.Button();
            this.grpMain = new System.Windows.Forms.GroupBox();
            this.grpMiddle = new System.Windows.Forms.GroupBox();
            this.grpBottom = new System.Windows.Forms.GroupBox();
            this.tblBottom = new System.Windows.Forms.TableLayoutPanel();
            this.pnlMainPanel.SuspendLayout();
            this.tblMainTable.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgAdHocGrid)).BeginInit();
            this.grpMain.SuspendLayout();
            this.grpMiddle.SuspendLayout();
            this.grpBottom.SuspendLayout();
            this.tblBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlMainPanel
            // 
            this.pnlMainPanel.Controls.Add(this.grpMain);
            this.pnlMainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainPanel.Location = new System.Drawing.Point(0, 0);
            this.pnlMainPanel.Name = "pnlMainPanel";
            this.pnlMainPanel.Size = new System.Drawing.Size(780, 385);
            this.pnlMainPanel.TabIndex = 0;
            // 
            // tblMainTable
            // 
            this.tblMainTable.ColumnCount = 5;
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.Controls.Add(this.lblMessage, 0, 0);
            this.tblMainTable.Controls.Add(this.grpMiddle, 0, 1);
            this.tblMainTable.Controls.Add(this.grpBottom, 0, 4);
            this.tblMainTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblMainTable.Location = new System.Drawing.Point(3, 16);
            this.tblMainTable.Name = "tblMainTable";
            this.tblMainTable.RowCount = 5;
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15F));
            this.tblMainTable.Size = new System.Drawing.Size(774, 366);
            this.tblMainTable.TabIndex = 0;
            // 
            // dgAdHocGrid
            // 
            this.dgAdHocGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgAdHocGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgAdHocGrid.Location = new System.Drawing.Point(3, 16);
            this.dgAdHocGrid.Name = "dgAdHocGrid";
            this.dgAdHocGrid.Size = new System.Drawing.Size(762, 249);
            this.dgAdHocGrid.TabIndex = 0;
            this.dgAdHocGrid.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgAdHocGrid_CellClick);
            // 
            // lblMessage
            // 
            this.lblMessage.AutoSize = true;
            this.tblMainTable.SetColumnSpan(this.lblMessage, 5);
            this.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblMessage.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMessage.Location = new System.Drawing.Point(3, 0);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(768, 36);
            this.lblMessage.TabIndex = 1;
            this.lblMessage.Text = "Delete records from adhoc exclusions";
            this.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // btnDelete
            // 
            this.btnDelete.Location = new System.Drawing.Point(3, 3);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(156, 23);
            this.btnDelete.TabIndex = 2;
            this.btnDelete.Text = "Delete from Library";
            this.btnDelete.UseVisualStyleBackColor = true;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // btnClose
            // 
            this.btnClose.Location = new System.Drawing.Point(172, 3);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(100, 23);
            this.btnClose.TabIndex = 3;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // grpMain
            // 
            this.grpMain.Controls.Add(this.tblMainTable);
            this.grpMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpMain.Location = new System.Drawing.Point(0, 0);
            this.grpMain.Name = "grpMain";
            this.grpMain.Size = new System.Drawing.Size(780, 385);
            this.grpMain.TabIndex = 1;
            this.grpMain.TabStop = false;
            // 
            // grpMiddle
            // 
            this.tblMainTable.SetColumnSpan(this.grpMiddle, 5);
            this.grpMiddle.Controls.Add(this.dgAdHocGrid);
            this.grpMiddle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpMiddle.Location = new System.Drawing.Point(3, 39);
            this.grpMiddle.Name = "grpMiddle";
            this.tblMainTable.SetRowSpan(this.grpMiddle, 3);
            this.grpMiddle.Size = new System.Drawing.Size(768, 268);
            this.grpMiddle.TabIndex = 4;
            this.grpMiddle.TabStop = false;
            // 
            // grpBottom
            // 
            this.tblMainTable.SetColumnSpan(this.grpBottom, 5);
            this.grpBottom.Controls.Add(this.tblBottom);
            this.grpBottom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpBottom.Location = new System.Drawing.Point(3, 313);
            this.grpBottom.Name = "grpBottom";
            this.grpBottom.Size = new System.Drawing.Size(768, 50);
            this.grpBottom.TabIndex = 5;
            this.grpBottom.TabStop = false;
            // 
            // tblBottom
            // 
            this.tblBottom.ColumnCount = 2;
            this.tblBottom.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.23618F));
            this.tblBottom.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.76382F));
            this.tblBottom.Controls.Add(this.btnDelete, 0, 0);
            this.tblBottom.Controls.Add(this.btnClose, 1, 0);
            this.tblBottom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblBottom.Location = new System.Drawing.Point(3, 16);
            this.tblBottom.Name = "tblBottom";
            this.tblBottom.RowCount = 1;
            this.tblBottom.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tblBottom.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tblBottom.Size = new System.Drawing.Size(762, 31);
            this.tblBottom.TabIndex = 0;
            // 
            // DeleteAdHoc
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(780, 385);
            this.Controls.Add(this.pnlMainPanel);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "DeleteAdHoc";
            this.Text = "Service Engagement Studio: Delete Adhoc Exclusion";
            this.Load += new System.EventHandler(this.DeleteAdHoc_Load);
            this.pnlMainPanel.ResumeLayout(false);
            this.tblMainTable.ResumeLayout(false);
            this.tblMainTable.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgAdHocGrid)).EndInit();
            this.grpMain.ResumeLayout(false);
            this.grpMiddle.ResumeLayout(false);
            this.grpBottom.ResumeLayout(false);
            this.tblBottom.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel pnlMainPanel;
        private System.Windows.Forms.TableLayoutPanel tblMainTable;
        private System.Windows.Forms.DataGridView dgAdHocGrid;
        private System.Windows.Forms.Label lblMessage;
        private System.Windows.Forms.Button btnDelete;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.GroupBox grpMain;
        private System.Windows.Forms.GroupBox grpMiddle;
        private System.Windows.Forms.GroupBox grpBottom;
        private System.Windows.Forms.TableLayoutPanel tblBottom;
    }
}
