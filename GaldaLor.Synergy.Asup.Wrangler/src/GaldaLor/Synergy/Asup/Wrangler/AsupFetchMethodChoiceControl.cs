/*
 * The wizard's first screen: one radio button per fetch method. The repository search is offered
 * only while SearchEnabled is set; ChosenFetchMethod is read when the user presses Next.
 */
using System.Windows.Forms;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public class AsupFetchMethodChoiceControl : UserControl
    {
        private readonly RadioButton systemButton = new RadioButton { Text = "Generate the ASUP from a storage system", AutoSize = true };
        /// <summary>
        /// The file option starts checked, so Next has a valid choice before the user clicks
        /// anything.
        /// </summary>
        private readonly RadioButton fileButton = new RadioButton { Text = "Load ASUP files", AutoSize = true, Checked = true };
        /// <summary>
        /// Hidden until SearchEnabled is set to true.
        /// </summary>
        private readonly RadioButton searchButton = new RadioButton { Text = "Search the ASUP repository", AutoSize = true, Visible = false };

        public AsupFetchMethodChoiceControl()
        {
            var layout = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, Padding = new Padding(10) };
            layout.Controls.Add(new Label { Text = "How would you like to get the ASUP?", AutoSize = true });
            // All three buttons share one parent panel, so checking any one of them unchecks the
            // others.
            layout.Controls.AddRange(new Control[] { systemButton, fileButton, searchButton });
            Controls.Add(layout);
        }

        public bool SearchEnabled
        {
            get { return searchButton.Visible; }
            set
            {
                searchButton.Visible = value;
                // A hidden search button could otherwise stay checked and keep choosing the
                // repository search. Checking the file button moves the selection back to the
                // default.
                if (!value && searchButton.Checked)
                {
                    fileButton.Checked = true;
                }
            }
        }

        /// <summary>
        /// Each button is tested in display order. Only one can be checked at a time, so the order
        /// does not change the result.
        /// </summary>
        public FetchMethod ChosenFetchMethod
        {
            get
            {
                if (systemButton.Checked) return FetchMethod.GenerateFromSystem;
                if (fileButton.Checked) return FetchMethod.LoadFromFile;
                if (searchButton.Checked) return FetchMethod.SearchRepository;
                // Reached only when no button is checked.
                return FetchMethod.NothingChosen;
            }
        }
    }
}
