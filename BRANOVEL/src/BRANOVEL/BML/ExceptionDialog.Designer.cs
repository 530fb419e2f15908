namespace BRANOVEL.BML
{
    partial class ExceptionDialog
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

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ExceptionDialog));
            this.btnSendRepot = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.txtException = new System.Windows.Forms.TextBox();
            this.lblExceptionMsg = new System.Windows.Forms.Label();
            this.lblUserException = new System.Windows.Forms.Label();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnSendRepot
            // 
            this.btnSendRepot.Location = new System.Drawing.Point(333, 215);
            this.btnSendRepot.Name = "btnSendRepot";
            this.btnSendRepot.Size = new System.Drawing.Size(86, 20);
            this.btnSendRepot.TabIndex = 0;
            this.btnSendRepot.Text = "Send Report";
            this.btnSendRepot.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btnSendRepot.UseVisualStyleBackColor = true;
            this.btnSendRepot.Click += new System.EventHandler(this.btnSendRepot_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(443, 215);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(62, 20);
            this.btnCancel.TabIndex = 1;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // txtException
            // 
            this.txtException.BackColor = System.Drawing.SystemColors.Control;
            this.txtException.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanel1.SetColumnSpan(this.txtException, 5);
            this.txtException.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtException.Location = new System.Drawing.Point(3, 85);
            this.txtException.Multiline = true;
            this.txtException.Name = "txtException";
            this.txtException.ReadOnly = true;
            this.txtException.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.txtException.Size = new System.Drawing.Size(547, 124);
            this.txtException.TabIndex = 2;
            // 
            // lblExceptionMsg
            // 
            this.lblExceptionMsg.AutoSize = true;
            this.tableLayoutPanel1.SetColumnSpan(this.lblExceptionMsg, 3);
            this.lblExceptionMsg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblExceptionMsg.Location = new System.Drawing.Point(3, 0);
            this.lblExceptionMsg.Name = "lblExceptionMsg";
            this.lblExceptionMsg.Size = new System.Drawing.Size(324, 23);
            this.lblExceptionMsg.TabIndex = 3;
            this.lblExceptionMsg.Text = "System generated following exception:";
            // 
            // lblUserException
            // 
            this.lblUserException.AutoSize = true;
            this.tableLayoutPanel1.SetColumnSpan(this.lblUserException, 5);
            this.lblUserException.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblUserException.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblUserException.Location = new System.Drawing.Point(3, 23);
            this.lblUserException.Name = "lblUserException";
            this.lblUserException.Size = new System.Drawing.Size(547, 59);
            this.lblUserException.TabIndex = 4;
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 5;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.Controls.Add(this.lblExceptionMsg, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.btnCancel, 4, 3);
            this.tableLayoutPanel1.Controls.Add(this.txtException, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.btnSendRepot, 3, 3);
            this.tableLayoutPanel1.Controls.Add(this.lblUserException, 0, 1);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 4;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(553, 238);
            this.tableLayoutPanel1.TabIndex = 5;
            // 
            // ExceptionDialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(553, 238);
            this.Controls.Add(this.tableLayoutPanel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ExceptionDialog";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = " Exception";
            this.Load += new System.EventHandler(this.ExceptionDialog_Load);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Button btnSendRepot;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.TextBox txtException;
        private System.Windows.Forms.Label lblExceptionMsg;
        private System.Windows.Forms.Label lblUserException;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
    }
}
