using RichTextBox = GaldaLor.eSOW.ControlLibrary.RichTextBox;
using FontSize = GaldaLor.eSOW.ControlLibrary.FontSize;

namespace GaldaLor.eSOW.UserControls
{
    partial class EditorWindow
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EditorWindow));
            this.btnDone = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.richTextBox1 = new RichTextBox();
            this.SuspendLayout();
            // 
            // btnDone
            // 
            this.btnDone.Location = new System.Drawing.Point(229, 311);
            this.btnDone.Name = "btnDone";
            this.btnDone.Size = new System.Drawing.Size(75, 23);
            this.btnDone.TabIndex = 1;
            this.btnDone.Text = "Save";
            this.btnDone.UseVisualStyleBackColor = true;
            this.btnDone.Click += new System.EventHandler(this.btnDone_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(310, 311);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 2;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // timer1
            // 
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // richTextBox1
            // 
            this.richTextBox1.BodyHtml = null;
            this.richTextBox1.BodyText = null;
            this.richTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.richTextBox1.DocumentText = resources.GetString("richTextBox1.DocumentText");
            this.richTextBox1.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.richTextBox1.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.richTextBox1.FontSize = FontSize.Three;
            this.richTextBox1.Location = new System.Drawing.Point(12, 12);
            this.richTextBox1.Name = "richTextBox1";
            this.richTextBox1.ShowToolStrip = true;
            this.richTextBox1.Size = new System.Drawing.Size(383, 289);
            this.richTextBox1.TabIndex = 0;
            // 
            // EditorWindow
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(406, 340);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnDone);
            this.Controls.Add(this.richTextBox1);
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(414, 374);
            this.MinimizeBox = false;
            this.Name = "EditorWindow";
            this.Text = "Editor";
            this.Load += new System.EventHandler(this.EditorWindow_Load);
            this.ResumeLayout(false);
        }

        public RichTextBox richTextBox1;
        private System.Windows.Forms.Button btnDone;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Timer timer1;
    }
}
