/*
 * Provides the base wizard page for editing one workload. It lays out a title, a description and a
 * help icon beside a WizardEditControl, and gives subclasses hooks to fill that control and bind
 * it. The constructor stores the use case first, then builds the layout, then calls the virtual
 * PopulateControls and CreateDataBindings. Because those calls are virtual, subclass overrides run
 * inside this constructor, before the subclass constructor bodies. Name boxes in subclasses call
 * ValidateUniqueUseCaseName, which reports problems through the inherited error provider.
 */
using System;
using System.ComponentModel;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using System.Collections.Generic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class UseCasePropertyPage : UseCaseWizardPage
    {
        private IContainer components;
        private TableLayoutPanel tableLayoutPanel1;
        private Label labelTitle;
        protected GaldaLor.Synergy.Wizard.WizardEditControl useCaseProperties;
        private TableLayoutPanel tableLayoutPanel2;
        private Panel panel1;
        private Label labelDescription;
        protected PictureBox pictureBox1;

        public UseCasePropertyPage()
            : this(null)
        {
        }

        public UseCasePropertyPage(IUseCase useCase)
        {
            // This is assigned before the virtual calls below because subclass CreateDataBindings
            // overrides bind to this object while this constructor is still running.
            this.UseCase = useCase;
            this.SuspendLayout();
            this.InitializeComponent();
            this.PopulateControls();
            this.CreateDataBindings();
            this.ResumeLayout();
        }

        #region - Browsable Properties

        public string Title
        {
            get { return labelTitle.Text; }
            set { labelTitle.Text = value; }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public IUseCase UseCase { get; protected set; }

        /// <summary>
        /// This must be assigned before any subclass name box validates, since those handlers read
        /// its UseCases list.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public EfficiencyEngine EfficiencyEngine { get; set; }
        #endregion

        public override void CancelCurrentEdit()
        {
            base.CancelCurrentEdit();

            this.useCaseProperties.CancelCurrentEdit();
        }

        public override void EndCurrentEdit()
        {
            base.EndCurrentEdit();

            this.useCaseProperties.EndCurrentEdit();
        }

        protected override void PopulateControls()
        {
            base.PopulateControls();

            this.toolTip1.SetToolTip(this.pictureBox1, SplitToolTipText(GetToolTipText()));
        }

        protected virtual String GetToolTipText()
        {
            return String.Empty;
        }

        /// <summary>
        /// Returns false for a blank name or one already in the list. A blank name fails first with
        /// its own message, and the list is not searched. Otherwise the bound UseCase.Name, not the
        /// control's text, is compared with case-sensitive == against each entry, so "Mail" and
        /// "mail" do not conflict. A null list means no conflict. Passing a null error string to
        /// SetError clears an earlier message, so a corrected name removes the warning.
        /// </summary>
        protected Boolean ValidateUniqueUseCaseName(Control control, IEnumerable<IUseCase> useCases)
        {
            String errorString = null;

            if (CheckIfUseCaseNameIsEmpty(control)) return false;

            Boolean noConflictFound = true;
            if (useCases != null)
            {
                foreach (var testUseCase in useCases)
                {
                    if (testUseCase.Name == UseCase.Name)
                    {
                        noConflictFound = false;
                        break;
                    }
                }
            }

            if (!noConflictFound) errorString = Resources.UseCase_NameAlreadyExists;

            this.errorProvider1.SetError(control, errorString);

            return noConflictFound;
        }

        private Boolean CheckIfUseCaseNameIsEmpty(Control control)
        {
            // A whitespace-only name counts as empty, since "  " trims to "".
            if (String.IsNullOrEmpty(UseCase.Name.Trim()))
            {
                this.errorProvider1.SetError(control, Resources.UseCase_NameIsEmpty);
                return true;
            }
            return false;
        }

        private void Panel_Resize(Object sender, EventArgs e)
        {
            // Keeps the edit control as wide as its panel minus the panel's horizontal padding.
            // For example, a 300-pixel panel with 5 pixels of padding on each side gives a width
            // of 290.
            this.useCaseProperties.Width = this.useCaseProperties.Parent.Width - this.useCaseProperties.Parent.Padding.Horizontal;
        }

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
            this.components = new Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UseCasePropertyPage));
            this.tableLayoutPanel1 = new TableLayoutPanel();
            this.labelTitle = new Label();
            this.tableLayoutPanel2 = new TableLayoutPanel();
            this.panel1 = new Panel();
            this.useCaseProperties = new GaldaLor.Synergy.Wizard.WizardEditControl();
            this.pictureBox1 = new PictureBox();
            this.labelDescription = new Label();
            ((ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.panel1.SuspendLayout();
            ((ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.labelTitle, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.labelDescription, 0, 1);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // labelTitle
            // 
            resources.ApplyResources(this.labelTitle, "labelTitle");
            this.labelTitle.ForeColor = Color.White;
            this.labelTitle.Name = "labelTitle";
            // 
            // tableLayoutPanel2
            // 
            resources.ApplyResources(this.tableLayoutPanel2, "tableLayoutPanel2");
            this.tableLayoutPanel2.Controls.Add(this.panel1, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.pictureBox1, 0, 0);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            // 
            // panel1
            // 
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.Controls.Add(this.useCaseProperties);
            this.panel1.Name = "panel1";
            this.panel1.Resize += new EventHandler(this.Panel_Resize);
            // 
            // useCaseProperties
            // 
            this.useCaseProperties.BackColor = SystemColors.Control;
            this.useCaseProperties.ControlMargin = new Padding(5);
            resources.ApplyResources(this.useCaseProperties, "useCaseProperties");
            this.useCaseProperties.ForeColor = Color.White;
            this.useCaseProperties.Name = "useCaseProperties";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties.Resources.help_24;
            resources.ApplyResources(this.pictureBox1, "pictureBox1");
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.TabStop = false;
            // 
            // labelDescription
            // 
            resources.ApplyResources(this.labelDescription, "labelDescription");
            this.labelDescription.ForeColor = Color.White;
            this.labelDescription.Name = "labelDescription";
            // 
            // UseCasePropertyPage
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.tableLayoutPanel1);
            this.Name = "UseCasePropertyPage";
            ((ISupportInitialize)(this.errorProvider1)).EndInit();
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
