namespace GaldaLor.eSOW
{
    partial class ChooseCategoryForm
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
            this.ddCategories = new System.Windows.Forms.ComboBox();
            this.grdRecords = new System.Windows.Forms.DataGridView();
            this.btnAdd = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.lblCategory = new System.Windows.Forms.Label();
            this.pnlMainPanel = new System.Windows.Forms.Panel();
            this.grpMain = new System.Windows.Forms.GroupBox();
            this.tblMainTable = new System.Windows.Forms.TableLayoutPanel();
            this.grpBottom = new System.Windows.Forms.GroupBox();
            this.grpAvailable = new System.Windows.Forms.GroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.grdRecords)).BeginInit();
            this.pnlMainPanel.SuspendLayout();
            this.grpMain.SuspendLayout();
            this.tblMainTable.SuspendLayout();
            this.grpBottom.SuspendLayout();
            this.grpAvailable.SuspendLayout();
            this.SuspendLayout();
            // 
            // ddCategories
            // 
            this.ddCategories.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ddCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ddCategories.FormattingEnabled = true;
            this.ddCategories.Items.AddRange(new object[] {
            "Category-1",
            "Category-2",
            "Category-3",
            "Category-4",
            "Category-5",
            "Ad-Hoc Category"});
            this.ddCategories.Location = new System.Drawing.Point(61, 21);
            this.ddCategories.Name = "ddCategories";
            this.ddCategories.Size = new System.Drawing.Size(244, 21);
            this.ddCategories.TabIndex = 0;
            this.ddCategories.SelectedIndexChanged += new System.EventHandler(this.ddCategories_SelectedIndexChanged);
            // 
            // grdRecords
            // 
            this.grdRecords.AllowUserToAddRows = false;
            this.grdRecords.AllowUserToDeleteRows = false;
            this.grdRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdRecords.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdRecords.Location = new System.Drawing.Point(3, 16);
            this.grdRecords.Name = "grdRecords";
            this.grdRecords.Size = new System.Drawing.Size(762, 230);
            this.grdRecords.TabIndex = 1;
            this.grdRecords.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grdRecords_CellDoubleClick);
            this.grdRecords.DoubleClick += new System.EventHandler(this.grdRecords_DoubleClick);
            this.grdRecords.CellContentDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grdRecords_CellContentDoubleClick);
            // 
            // btnAdd
            // 
            this.btnAdd.Location = new System.Drawing.Point(6, 11);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Size = new System.Drawing.Size(77, 20);
            this.btnAdd.TabIndex = 2;
            this.btnAdd.Text = "Add";
            this.btnAdd.UseVisualStyleBackColor = true;
            this.btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(89, 11);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(77, 20);
            this.btnCancel.TabIndex = 3;
            this.btnCancel.Text = "Close";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // lblCategory
            // 
            this.lblCategory.AutoSize = true;
            this.lblCategory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblCategory.Location = new System.Drawing.Point(3, 18);
            this.lblCategory.Name = "lblCategory";
            this.lblCategory.Size = new System.Drawing.Size(52, 36);
            this.lblCategory.TabIndex = 4;
            this.lblCategory.Text = "Category";
            // 
            // pnlMainPanel
            // 
            this.pnlMainPanel.Controls.Add(this.grpMain);
            this.pnlMainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainPanel.Location = new System.Drawing.Point(0, 0);
            this.pnlMainPanel.Name = "pnlMainPanel";
            this.pnlMainPanel.Size = new System.Drawing.Size(780, 385);
            this.pnlMainPanel.TabIndex = 6;
            // 
            // grpMain
            // 
            this.grpMain.Controls.Add(this.tblMainTable);
            this.grpMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpMain.Location = new System.Drawing.Point(0, 0);
            this.grpMain.Name = "grpMain";
            this.grpMain.Size = new System.Drawing.Size(780, 385);
            this.grpMain.TabIndex = 7;
            this.grpMain.TabStop = false;
            // 
            // tblMainTable
            // 
            this.tblMainTable.ColumnCount = 5;
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.549505F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.30198F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tblMainTable.Controls.Add(this.lblCategory, 0, 1);
            this.tblMainTable.Controls.Add(this.ddCategories, 1, 1);
            this.tblMainTable.Controls.Add(this.grpBottom, 0, 4);
            this.tblMainTable.Controls.Add(this.grpAvailable, 0, 2);
            this.tblMainTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblMainTable.Location = new System.Drawing.Point(3, 16);
            this.tblMainTable.Name = "tblMainTable";
            this.tblMainTable.RowCount = 6;
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tblMainTable.Size = new System.Drawing.Size(774, 366);
            this.tblMainTable.TabIndex = 6;
            // 
            // grpBottom
            // 
            this.tblMainTable.SetColumnSpan(this.grpBottom, 5);
            this.grpBottom.Controls.Add(this.btnCancel);
            this.grpBottom.Controls.Add(this.btnAdd);
            this.grpBottom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpBottom.Location = new System.Drawing.Point(3, 312);
            this.grpBottom.Name = "grpBottom";
            this.tblMainTable.SetRowSpan(this.grpBottom, 2);
            this.grpBottom.Size = new System.Drawing.Size(768, 51);
            this.grpBottom.TabIndex = 9;
            this.grpBottom.TabStop = false;
            // 
            // grpAvailable
            // 
            this.tblMainTable.SetColumnSpan(this.grpAvailable, 5);
            this.grpAvailable.Controls.Add(this.grdRecords);
            this.grpAvailable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpAvailable.Location = new System.Drawing.Point(3, 57);
            this.grpAvailable.Name = "grpAvailable";
            this.tblMainTable.SetRowSpan(this.grpAvailable, 2);
            this.grpAvailable.Size = new System.Drawing.Size(768, 249);
            this.grpAvailable.TabIndex = 8;
            this.grpAvailable.TabStop = false;
            this.grpAvailable.Text = "Available Records";
            // 
            // ChooseCategoryForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(780, 385);
            this.Controls.Add(this.pnlMainPanel);
            this.MaximizeBox = false;
            this.Name = "ChooseCategoryForm";
            this.Text = "Service Engagement Studio: Select Category";
            this.Load += new System.EventHandler(this.ChooseCategoryForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.grdRecords)).EndInit();
            this.pnlMainPanel.ResumeLayout(false);
            this.grpMain.ResumeLayout(false);
            this.tblMainTable.ResumeLayout(false);
            this.tblMainTable.PerformLayout();
            this.grpBottom.ResumeLayout(false);
            this.grpAvailable.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.ComboBox ddCategories;
        private System.Windows.Forms.DataGridView grdRecords;
        private System.Windows.Forms.Button btnAdd;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Label lblCategory;
        private System.Windows.Forms.Panel pnlMainPanel;
        private System.Windows.Forms.TableLayoutPanel tblMainTable;
        private System.Windows.Forms.GroupBox grpMain;
        private System.Windows.Forms.GroupBox grpAvailable;
        private System.Windows.Forms.GroupBox grpBottom;
    }
}
