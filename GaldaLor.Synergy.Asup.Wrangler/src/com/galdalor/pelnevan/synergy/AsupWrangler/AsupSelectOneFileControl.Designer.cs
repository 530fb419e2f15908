using System.Windows.Forms;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    partial class AsupSelectOneFileControl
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
            this.components = new System.ComponentModel.Container();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.AsupFileSelectionGroup = new System.Windows.Forms.GroupBox();
            this.lytSelectFirstAsupFolder = new System.Windows.Forms.TableLayoutPanel();
            this.PathBox = new System.Windows.Forms.TextBox();
            this.BrowseButton = new System.Windows.Forms.Button();
            this.MessageLabel = new System.Windows.Forms.Label();
            this.ClearButton = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            this.AsupFileSelectionGroup.SuspendLayout();
            this.lytSelectFirstAsupFolder.SuspendLayout();
            this.SuspendLayout();
            // 
            // errorProvider
            // 
            this.errorProvider.ContainerControl = this;
            // 
            // AsupFileSelectionGroup
            // 
            this.AsupFileSelectionGroup.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.AsupFileSelectionGroup.AutoSize = true;
            this.AsupFileSelectionGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.AsupFileSelectionGroup.Controls.Add(this.lytSelectFirstAsupFolder);
            this.AsupFileSelectionGroup.Location = new System.Drawing.Point(2, 2);
            this.AsupFileSelectionGroup.Name = "AsupFileSelectionGroup";
            this.AsupFileSelectionGroup.Size = new System.Drawing.Size(541, 79);
            this.AsupFileSelectionGroup.TabIndex = 1;
            this.AsupFileSelectionGroup.TabStop = false;
            this.AsupFileSelectionGroup.Text = "Select your ASUP files";
            // 
            // lytSelectFirstAsupFolder
            // 
            this.lytSelectFirstAsupFolder.AutoSize = true;
            this.lytSelectFirstAsupFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.lytSelectFirstAsupFolder.ColumnCount = 3;
            this.lytSelectFirstAsupFolder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.lytSelectFirstAsupFolder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.lytSelectFirstAsupFolder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.lytSelectFirstAsupFolder.Controls.Add(this.PathBox, 0, 0);
            this.lytSelectFirstAsupFolder.Controls.Add(this.BrowseButton, 1, 0);
            this.lytSelectFirstAsupFolder.Controls.Add(this.MessageLabel, 0, 2);
            this.lytSelectFirstAsupFolder.Controls.Add(this.ClearButton, 2, 0);
            this.lytSelectFirstAsupFolder.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lytSelectFirstAsupFolder.Location = new System.Drawing.Point(3, 18);
            this.lytSelectFirstAsupFolder.Name = "lytSelectFirstAsupFolder";
            this.lytSelectFirstAsupFolder.RowCount = 3;
            this.lytSelectFirstAsupFolder.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.lytSelectFirstAsupFolder.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10F));
            this.lytSelectFirstAsupFolder.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.lytSelectFirstAsupFolder.Size = new System.Drawing.Size(535, 58);
            this.lytSelectFirstAsupFolder.TabIndex = 0;
            // 
            // PathBox
            // 
            this.PathBox.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.PathBox.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.PathBox.CausesValidation = false;
            this.PathBox.Location = new System.Drawing.Point(3, 5);
            this.PathBox.Name = "PathBox";
            this.PathBox.ReadOnly = true;
            this.PathBox.Size = new System.Drawing.Size(396, 22);
            this.PathBox.TabIndex = 0;
            this.PathBox.TextChanged += new System.EventHandler(this.PathBox_TextChanged);
            // 
            // BrowseButton
            // 
            this.BrowseButton.AutoSize = true;
            this.BrowseButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.BrowseButton.Location = new System.Drawing.Point(405, 3);
            this.BrowseButton.Name = "BrowseButton";
            this.BrowseButton.Size = new System.Drawing.Size(73, 26);
            this.BrowseButton.TabIndex = 1;
            this.BrowseButton.Text = "Browse...";
            this.BrowseButton.UseVisualStyleBackColor = true;
            this.BrowseButton.Click += new System.EventHandler(this.BrowseButton_Click);
            // 
            // MessageLabel
            // 
            this.MessageLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.MessageLabel.AutoSize = true;
            this.lytSelectFirstAsupFolder.SetColumnSpan(this.MessageLabel, 3);
            this.MessageLabel.Location = new System.Drawing.Point(3, 42);
            this.MessageLabel.Name = "MessageLabel";
            this.MessageLabel.Size = new System.Drawing.Size(529, 16);
            this.MessageLabel.TabIndex = 3;
            this.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ClearButton
            // 
            this.ClearButton.AutoSize = true;
            this.ClearButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.ClearButton.Location = new System.Drawing.Point(484, 3);
            this.ClearButton.Name = "ClearButton";
            this.ClearButton.Size = new System.Drawing.Size(48, 26);
            this.ClearButton.TabIndex = 2;
            this.ClearButton.Text = "Clear";
            this.ClearButton.UseVisualStyleBackColor = true;
            this.ClearButton.Click += new System.EventHandler(this.ClearButton_Click);
            // 
            // AsupSelectOneFileControl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.AutoSize = true;
            this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.Controls.Add(this.AsupFileSelectionGroup);
            this.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "AsupSelectOneFileControl";
            this.Size = new System.Drawing.Size(544, 82);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            this.AsupFileSelectionGroup.ResumeLayout(false);
            this.AsupFileSelectionGroup.PerformLayout();
            this.lytSelectFirstAsupFolder.ResumeLayout(false);
            this.lytSelectFirstAsupFolder.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.ErrorProvider errorProvider;
        private System.Windows.Forms.GroupBox AsupFileSelectionGroup;
        private System.Windows.Forms.TableLayoutPanel lytSelectFirstAsupFolder;
        private System.Windows.Forms.TextBox PathBox;
        private System.Windows.Forms.Button BrowseButton;
        private System.Windows.Forms.Label MessageLabel;
        private System.Windows.Forms.Button ClearButton;
    }
}
