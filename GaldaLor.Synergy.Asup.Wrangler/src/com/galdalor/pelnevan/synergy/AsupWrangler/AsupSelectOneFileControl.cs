/*
 * Lets the user pick one asup or SYSCONFIG file and turns the path into a section provider. The
 * path box is read-only, so its text changes only through Browse or Clear. Each change asks
 * ChoosesFileBasedAsupSectionProvider for a provider, records OK and an error Message, and raises
 * ProviderChanged so the owner can read Provider.
 */
using System;
using System.Windows.Forms;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public partial class AsupSelectOneFileControl : UserControl
    {
       
        private string errorMessage = string.Empty;

        public AsupSelectOneFileControl()
        {
            InitializeComponent();
            // An untouched control reports OK while Provider is still null.
            OK = true;
            ClearButton.Enabled = !string.IsNullOrEmpty(PathBox.Text.Trim());
        }

        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
        public event EventHandler<EventArgs> ProviderChanged;

        public ProvidesAsupSectionContent Provider { get; private set; }
        public bool OK { get; private set; }
        public Control TextBoxControl { get { return PathBox; } }

        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
        public string Title
        {
            get
            {
                return AsupFileSelectionGroup.Text;
            }
            set
            {
                AsupFileSelectionGroup.Text = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
        public string Message { get { return errorMessage; } set { errorMessage = value; MessageLabel.Text = value; } }

        private void PathBox_TextChanged(object sender, EventArgs e)
        {
            ClearButton.Enabled = !string.IsNullOrEmpty(PathBox.Text.Trim());

            // The chooser decides validity: a non-null ChosenProvider means the path was usable,
            // and otherwise its ErrorMessage explains why.
            ChoosesFileBasedAsupSectionProvider chooser = new ChoosesFileBasedAsupSectionProvider(PathBox.Text);
            if (chooser.ChosenProvider != null)
            {
                Provider = chooser.ChosenProvider;
                Message = string.Empty;
                OK = true;
            }
            else
            {
                Provider = null;
                Message = chooser.ErrorMessage;
                OK = false;
            }
            OnProviderChanged();
        }

        protected void OnProviderChanged()
        {
            if (ProviderChanged != null) { ProviderChanged(this, new EventArgs()); }
        }

        private void BrowseButton_Click(object sender, EventArgs e)
        {
            // The dialog starts at the current path and accepts only existing files. Choosing the
            // same path again changes no text, so no event is raised.
            OpenFileDialog ofd = new OpenFileDialog()
            {
            	FileName = PathBox.Text,
                CheckFileExists = true,
                Filter = ChoosesFileBasedAsupSectionProvider.OpenFileDialogFilter,
                Title = "Select asup file or SYSCONFIG file in asup directory"
            };

            // Show the Dialog.
            // If the user clicked OK in the dialog, take the selected file.
            if (ofd.ShowDialog() == DialogResult.OK)
            {
                PathBox.Text = ofd.FileName;
            }
        }

        private void ClearButton_Click(object sender, EventArgs e)
        {
            // This assignment already runs PathBox_TextChanged with an empty path when the box
            // held text. The lines after it override that result, so clearing ends with no
            // provider and OK false, and ProviderChanged is raised twice in that case.
            PathBox.Text = string.Empty;
            Provider = null;
            Message = string.Empty;
            OK = false;
            OnProviderChanged();
        }
    }
}
