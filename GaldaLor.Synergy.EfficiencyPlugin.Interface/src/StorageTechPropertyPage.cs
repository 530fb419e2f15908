/*
 * Base of the seven storage technology pages of the use-case wizard (snapshots, SnapMirror,
 * SnapVault, clones, disk choice, deduplication, thin provisioning). It lays out the page title,
 * the technology's description, the help icon beside the editor rows the page adds to
 * editStorageTechProperties, and a footer. The description and footer come from the page's
 * GetDescriptionText and GetFooterText when the page is built; each page builds its own controls and
 * bindings after this constructor, and binds them to Options, the use case's provisioning options.
 * OptionsEnabled is whether the page's technology is used; a page whose technology is off is not
 * shown in the wizard.
 */
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.Wizard;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class StorageTechPropertyPage : UseCaseWizardPage
    {
        protected WizardEditControl editStorageTechProperties;
        protected PictureBox pictureBox1;
        private readonly Label labelTitle = new Label { AutoSize = true, ForeColor = Color.White, Font = new Font("Arial", 12F, FontStyle.Bold) };
        private readonly Label labelDescription = new Label { AutoSize = true, ForeColor = Color.White, Dock = DockStyle.Fill };
        private readonly Label labelFooter = new Label { AutoSize = true, ForeColor = Color.White, Dock = DockStyle.Fill };

        public StorageTechPropertyPage()
            : this(null)
        {
        }

        public StorageTechPropertyPage(IUseCase useCase)
        {
            UseCase = useCase;
            editStorageTechProperties = new WizardEditControl { Dock = DockStyle.Fill, ForeColor = Color.White };
            pictureBox1 = new PictureBox { Image = Properties.Resources.help_24, SizeMode = PictureBoxSizeMode.AutoSize };
            var layout = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, RowCount = 4 };
            layout.ColumnStyles.Add(new ColumnStyle(SizeType.AutoSize));
            layout.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            layout.RowStyles.Add(new RowStyle(SizeType.AutoSize));
            layout.RowStyles.Add(new RowStyle(SizeType.AutoSize));
            layout.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
            layout.RowStyles.Add(new RowStyle(SizeType.AutoSize));
            layout.Controls.Add(labelTitle, 0, 0);
            layout.SetColumnSpan(labelTitle, 2);
            layout.Controls.Add(labelDescription, 0, 1);
            layout.SetColumnSpan(labelDescription, 2);
            layout.Controls.Add(pictureBox1, 0, 2);
            layout.Controls.Add(editStorageTechProperties, 1, 2);
            layout.Controls.Add(labelFooter, 0, 3);
            layout.SetColumnSpan(labelFooter, 2);
            Controls.Add(layout);
            layout.SizeChanged += (s, e) => labelDescription.MaximumSize = labelFooter.MaximumSize = new Size(layout.Width - 10, 0);
            labelDescription.Text = GetDescriptionText();
            labelFooter.Text = GetFooterText();
        }

        public IUseCase UseCase { get; protected set; }

        /// <summary>The use case's provisioning options the page's rows are bound to; null without a use case.</summary>
        public UseCaseProvisioningOptions Options => UseCase?.WorkloadProvisioningOptions;

        /// <summary>Whether the page's technology is used for the use case.</summary>
        public virtual bool OptionsEnabled { get; set; }

        public string Title
        {
            get { return labelTitle.Text; }
            set { labelTitle.Text = value; }
        }

        protected virtual string GetToolTipText() => string.Empty;

        protected virtual string GetDescriptionText() => string.Empty;

        protected virtual string GetFooterText() => string.Empty;
    }
}
