namespace GaldaLor.Synergy.Asup.Wrangler
{
    partial class AsupParsingResultReviewControl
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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            this.dataGridView1 = new System.Windows.Forms.DataGridView();
            this.simpleAsupMessageBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.layoutForm = new System.Windows.Forms.TableLayoutPanel();
            this.groupAsupMetadata = new System.Windows.Forms.GroupBox();
            this.layoutAsupMetadata = new System.Windows.Forms.TableLayoutPanel();
            this.textDate = new System.Windows.Forms.TextBox();
            this.textAsupID2 = new System.Windows.Forms.TextBox();
            this.labelAsupID2 = new System.Windows.Forms.Label();
            this.textAsupID1 = new System.Windows.Forms.TextBox();
            this.labelHost1 = new System.Windows.Forms.Label();
            this.labelDate = new System.Windows.Forms.Label();
            this.labelHost2 = new System.Windows.Forms.Label();
            this.textHost1 = new System.Windows.Forms.TextBox();
            this.labelAsupID1 = new System.Windows.Forms.Label();
            this.textHost2 = new System.Windows.Forms.TextBox();
            this.textSubject = new System.Windows.Forms.TextBox();
            this.labelSubject = new System.Windows.Forms.Label();
            this.asupIDDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.messageDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.levelDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.simpleAsupMessageBindingSource)).BeginInit();
            this.layoutForm.SuspendLayout();
            this.groupAsupMetadata.SuspendLayout();
            this.layoutAsupMetadata.SuspendLayout();
            this.SuspendLayout();
            // 
            // dataGridView1
            // 
            this.dataGridView1.AllowUserToAddRows = false;
            this.dataGridView1.AllowUserToDeleteRows = false;
            this.dataGridView1.AllowUserToOrderColumns = true;
            this.dataGridView1.AutoGenerateColumns = false;
            this.dataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders;
            this.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.asupIDDataGridViewTextBoxColumn,
            this.messageDataGridViewTextBoxColumn,
            this.levelDataGridViewTextBoxColumn});
            this.dataGridView1.DataSource = this.simpleAsupMessageBindingSource;
            this.dataGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dataGridView1.Location = new System.Drawing.Point(3, 114);
            this.dataGridView1.Name = "dataGridView1";
            this.dataGridView1.ReadOnly = true;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft;
            this.dataGridView1.RowsDefaultCellStyle = dataGridViewCellStyle3;
            this.dataGridView1.Size = new System.Drawing.Size(548, 305);
            this.dataGridView1.TabIndex = 0;
            // 
            // simpleAsupMessageBindingSource
            // 
            this.simpleAsupMessageBindingSource.DataSource = typeof(GaldaLor.Synergy.Asup.Parsing.AsupParsingMessage);
            // 
            // layoutForm
            // 
            this.layoutForm.ColumnCount = 1;
            this.layoutForm.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.layoutForm.Controls.Add(this.dataGridView1, 0, 1);
            this.layoutForm.Controls.Add(this.groupAsupMetadata, 0, 0);
            this.layoutForm.Dock = System.Windows.Forms.DockStyle.Fill;
            this.layoutForm.Location = new System.Drawing.Point(0, 0);
            this.layoutForm.Name = "layoutForm";
            this.layoutForm.RowCount = 2;
            this.layoutForm.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.layoutForm.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.layoutForm.Size = new System.Drawing.Size(554, 422);
            this.layoutForm.TabIndex = 1;
            // 
            // groupAsupMetadata
            // 
            this.groupAsupMetadata.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupAsupMetadata.AutoSize = true;
            this.groupAsupMetadata.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.groupAsupMetadata.Controls.Add(this.layoutAsupMetadata);
            this.groupAsupMetadata.Location = new System.Drawing.Point(3, 3);
            this.groupAsupMetadata.Name = "groupAsupMetadata";
            this.groupAsupMetadata.Size = new System.Drawing.Size(548, 105);
            this.groupAsupMetadata.TabIndex = 1;
            this.groupAsupMetadata.TabStop = false;
            this.groupAsupMetadata.Text = "Asup Metadata";
            // 
            // layoutAsupMetadata
            // 
            this.layoutAsupMetadata.AutoSize = true;
            this.layoutAsupMetadata.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.layoutAsupMetadata.ColumnCount = 5;
            this.layoutAsupMetadata.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.layoutAsupMetadata.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.layoutAsupMetadata.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.layoutAsupMetadata.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.layoutAsupMetadata.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.layoutAsupMetadata.Controls.Add(this.textDate, 4, 2);
            this.layoutAsupMetadata.Controls.Add(this.textAsupID2, 4, 1);
            this.layoutAsupMetadata.Controls.Add(this.labelAsupID2, 3, 1);
            this.layoutAsupMetadata.Controls.Add(this.textAsupID1, 4, 0);
            this.layoutAsupMetadata.Controls.Add(this.labelHost1, 0, 0);
            this.layoutAsupMetadata.Controls.Add(this.labelDate, 3, 2);
            this.layoutAsupMetadata.Controls.Add(this.labelHost2, 0, 1);
            this.layoutAsupMetadata.Controls.Add(this.textHost1, 1, 0);
            this.layoutAsupMetadata.Controls.Add(this.labelAsupID1, 3, 0);
            this.layoutAsupMetadata.Controls.Add(this.textHost2, 1, 1);
            this.layoutAsupMetadata.Controls.Add(this.textSubject, 1, 2);
            this.layoutAsupMetadata.Controls.Add(this.labelSubject, 0, 2);
            this.layoutAsupMetadata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.layoutAsupMetadata.Location = new System.Drawing.Point(3, 18);
            this.layoutAsupMetadata.Name = "layoutAsupMetadata";
            this.layoutAsupMetadata.RowCount = 3;
            this.layoutAsupMetadata.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.layoutAsupMetadata.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.layoutAsupMetadata.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.layoutAsupMetadata.Size = new System.Drawing.Size(542, 84);
            this.layoutAsupMetadata.TabIndex = 0;
            // 
            // textDate
            // 
            this.textDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textDate.Location = new System.Drawing.Point(343, 59);
            this.textDate.Name = "textDate";
            this.textDate.ReadOnly = true;
            this.textDate.Size = new System.Drawing.Size(196, 22);
            this.textDate.TabIndex = 7;
            // 
            // textAsupID2
            // 
            this.textAsupID2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textAsupID2.Location = new System.Drawing.Point(343, 31);
            this.textAsupID2.Name = "textAsupID2";
            this.textAsupID2.ReadOnly = true;
            this.textAsupID2.Size = new System.Drawing.Size(196, 22);
            this.textAsupID2.TabIndex = 11;
            this.textAsupID2.Text = "AE200901011234567";
            // 
            // labelAsupID2
            // 
            this.labelAsupID2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelAsupID2.AutoSize = true;
            this.labelAsupID2.Location = new System.Drawing.Point(283, 34);
            this.labelAsupID2.Name = "labelAsupID2";
            this.labelAsupID2.Size = new System.Drawing.Size(54, 16);
            this.labelAsupID2.TabIndex = 12;
            this.labelAsupID2.Text = "Asup ID";
            // 
            // textAsupID1
            // 
            this.textAsupID1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textAsupID1.Location = new System.Drawing.Point(343, 3);
            this.textAsupID1.Name = "textAsupID1";
            this.textAsupID1.ReadOnly = true;
            this.textAsupID1.Size = new System.Drawing.Size(196, 22);
            this.textAsupID1.TabIndex = 3;
            this.textAsupID1.Text = "AE200901011234567";
            // 
            // labelHost1
            // 
            this.labelHost1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelHost1.AutoSize = true;
            this.labelHost1.Location = new System.Drawing.Point(3, 6);
            this.labelHost1.Name = "labelHost1";
            this.labelHost1.Size = new System.Drawing.Size(53, 16);
            this.labelHost1.TabIndex = 1;
            this.labelHost1.Text = "Host #1";
            // 
            // labelDate
            // 
            this.labelDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelDate.AutoSize = true;
            this.labelDate.Location = new System.Drawing.Point(283, 62);
            this.labelDate.Name = "labelDate";
            this.labelDate.Size = new System.Drawing.Size(54, 16);
            this.labelDate.TabIndex = 8;
            this.labelDate.Text = "Date";
            // 
            // labelHost2
            // 
            this.labelHost2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelHost2.AutoSize = true;
            this.labelHost2.Location = new System.Drawing.Point(3, 34);
            this.labelHost2.Name = "labelHost2";
            this.labelHost2.Size = new System.Drawing.Size(53, 16);
            this.labelHost2.TabIndex = 9;
            this.labelHost2.Text = "Host #2";
            // 
            // textHost1
            // 
            this.textHost1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textHost1.Location = new System.Drawing.Point(62, 3);
            this.textHost1.Name = "textHost1";
            this.textHost1.ReadOnly = true;
            this.textHost1.Size = new System.Drawing.Size(195, 22);
            this.textHost1.TabIndex = 2;
            // 
            // labelAsupID1
            // 
            this.labelAsupID1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelAsupID1.AutoSize = true;
            this.labelAsupID1.Location = new System.Drawing.Point(283, 6);
            this.labelAsupID1.Name = "labelAsupID1";
            this.labelAsupID1.Size = new System.Drawing.Size(54, 16);
            this.labelAsupID1.TabIndex = 4;
            this.labelAsupID1.Text = "Asup ID";
            // 
            // textHost2
            // 
            this.textHost2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textHost2.Location = new System.Drawing.Point(62, 31);
            this.textHost2.Name = "textHost2";
            this.textHost2.ReadOnly = true;
            this.textHost2.Size = new System.Drawing.Size(195, 22);
            this.textHost2.TabIndex = 10;
            // 
            // textSubject
            // 
            this.textSubject.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.textSubject.Location = new System.Drawing.Point(62, 59);
            this.textSubject.Name = "textSubject";
            this.textSubject.ReadOnly = true;
            this.textSubject.Size = new System.Drawing.Size(195, 22);
            this.textSubject.TabIndex = 6;
            // 
            // labelSubject
            // 
            this.labelSubject.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.labelSubject.AutoSize = true;
            this.labelSubject.Location = new System.Drawing.Point(3, 62);
            this.labelSubject.Name = "labelSubject";
            this.labelSubject.Size = new System.Drawing.Size(53, 16);
            this.labelSubject.TabIndex = 5;
            this.labelSubject.Text = "Subject";
            // 
            // asupIDDataGridViewTextBoxColumn
            // 
            this.asupIDDataGridViewTextBoxColumn.DataPropertyName = "AsupID";
            this.asupIDDataGridViewTextBoxColumn.HeaderText = "AsupID";
            this.asupIDDataGridViewTextBoxColumn.Name = "asupIDDataGridViewTextBoxColumn";
            this.asupIDDataGridViewTextBoxColumn.ReadOnly = true;
            this.asupIDDataGridViewTextBoxColumn.Width = 150;
            // 
            // messageDataGridViewTextBoxColumn
            // 
            this.messageDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.messageDataGridViewTextBoxColumn.DataPropertyName = "Message";
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.messageDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle4;
            this.messageDataGridViewTextBoxColumn.HeaderText = "Message";
            this.messageDataGridViewTextBoxColumn.Name = "messageDataGridViewTextBoxColumn";
            this.messageDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // levelDataGridViewTextBoxColumn
            // 
            this.levelDataGridViewTextBoxColumn.DataPropertyName = "Level";
            this.levelDataGridViewTextBoxColumn.HeaderText = "Level";
            this.levelDataGridViewTextBoxColumn.Name = "levelDataGridViewTextBoxColumn";
            this.levelDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // AsupParsingResultReviewControl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.layoutForm);
            this.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "AsupParsingResultReviewControl";
            this.Size = new System.Drawing.Size(554, 422);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.simpleAsupMessageBindingSource)).EndInit();
            this.layoutForm.ResumeLayout(false);
            this.layoutForm.PerformLayout();
            this.groupAsupMetadata.ResumeLayout(false);
            this.groupAsupMetadata.PerformLayout();
            this.layoutAsupMetadata.ResumeLayout(false);
            this.layoutAsupMetadata.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.DataGridView dataGridView1;
        private System.Windows.Forms.TableLayoutPanel layoutForm;
        private System.Windows.Forms.BindingSource simpleAsupMessageBindingSource;
        private System.Windows.Forms.GroupBox groupAsupMetadata;
        private System.Windows.Forms.TableLayoutPanel layoutAsupMetadata;
        private System.Windows.Forms.TextBox textDate;
        private System.Windows.Forms.TextBox textAsupID2;
        private System.Windows.Forms.Label labelAsupID2;
        private System.Windows.Forms.TextBox textAsupID1;
        private System.Windows.Forms.Label labelHost1;
        private System.Windows.Forms.Label labelDate;
        private System.Windows.Forms.Label labelHost2;
        private System.Windows.Forms.TextBox textHost1;
        private System.Windows.Forms.Label labelAsupID1;
        private System.Windows.Forms.TextBox textHost2;
        private System.Windows.Forms.TextBox textSubject;
        private System.Windows.Forms.Label labelSubject;
        private System.Windows.Forms.DataGridViewTextBoxColumn asupIDDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn messageDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn levelDataGridViewTextBoxColumn;
    }
}
