/*
 * Defines the page type a Wizard hosts, plus its design-time support. When a Wizard calls a
 * WizardPage's On methods, the page raises ClosingFromBack/Next or ShowFromBack/Next, with the
 * wizard as sender and the wizard's active page in the event args. ValidationStatusChanged and
 * VisibilityInWizardChanged fire only when the matching property really changes. A page can also
 * focus its lowest-tab-index focusable child and wrap tooltip text into rows of about seventy
 * characters. WizardPageDesigner adds a designer verb that removes the page inside one designer
 * transaction, first detaching it from a parent Wizard when there is one.
 */
using System;
using System.ComponentModel;
using System.Text;
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;

namespace GaldaLor.Synergy.Wizard
{
	/// <summary>
	/// Holds the page being activated and the page being deactivated. Both are plain settable
	/// properties with no checks.
	/// </summary>
	public class WizardEventArgs
	{
        public IWizardPage ActivatedPage { get; set; }
        public IWizardPage InactivatedPage { get; set; }
	}

	/// <summary>
	/// The designer attribute attaches WizardPageDesigner, so at design time the page acts as a
	/// container that accepts dropped controls and offers the remove-page verb.
	/// </summary>
	[Designer(typeof(WizardPageDesigner))]
	// Do not show our wizard pages on the standard ToolBox.
	[ToolboxItem(false)]
	public class WizardPage : UserControl, IWizardPage
    {
        public WizardPage()
        {
            this.IsFinishPage = false;
        }

		//=========================================
		// IWizardPane Members

        public event PageEventHandler ClosingFromBack;

        public event PageEventHandler ClosingFromNext;

        public event PageEventHandler ShowFromBack;

        public event PageEventHandler ShowFromNext;

        public event PageValidationStatusChangedEventHandler ValidationStatusChanged;

        public event PageVisiblityInWizardChangedEventHandler VisibilityInWizardChanged;

        public string StatusText { get; set; }

        [Category("Wizard")]
        public bool IsFinishPage { get; set; }

		/// <summary>
		/// Starts at the enum's default value and changes only through the setter below, which
		/// raises the event.
		/// </summary>
		WizardStatusPanel.PageValidationStatus status;
		public WizardStatusPanel.PageValidationStatus ValidationStatus
		{
			get { return status; }
            set
            {
                // Assigning the current value again raises nothing, so listeners see only real
                // changes.
                if (status != value)
                {
                    status = value;
                    OnValidationStatusChange();
                }
            }
		}
        
        /// <summary>
        /// Starts true, so a new page counts as shown in the wizard until something sets it false.
        /// </summary>
        bool visibleInWizard = true;
        public bool VisibleInWizard
        {
            get
            {
                return visibleInWizard;
            }
            set
            {
                if (visibleInWizard != value)
                {
                    visibleInWizard = value;
                    OnVisibleInWizardChanged();
                }
            }
        }

        /// <summary>
        /// The args carry wizard.ActivePage as it stands at call time, so which page that is
        /// depends on when the Wizard makes this call.
        /// </summary>
        public void OnCloseFromBack(Wizard wizard)
        {
            PageEventArgs e = new PageEventArgs(wizard.ActivePage);

            if (ClosingFromBack != null)
                ClosingFromBack(wizard, e);
        }

        //in IWizardPane
        public void OnCloseFromNext(Wizard wizard)
        {
            PageEventArgs e = new PageEventArgs(wizard.ActivePage);

            if (ClosingFromNext != null)
                ClosingFromNext(wizard, e);
        }

        //in IWizardPane
        public bool OnShowFromBack(Wizard wizard)
        {
            PageEventArgs e = new PageEventArgs(wizard.ActivePage);

            if (ShowFromBack != null)
                ShowFromBack(wizard, e);

            // Default to allowing the user to back.
            return true;
        }

        //in IWizardPane
        public bool OnShowFromNext(Wizard wizard)
        {
            PageEventArgs e = new PageEventArgs(wizard.ActivePage);

            if (ShowFromNext != null)
                ShowFromNext(wizard, e);

            // The return value never depends on the handlers, because both Show methods always
            // return true.
            return true;
        }

        /// <summary>
        /// Searches through this page to find the control with the context current tab index.
        /// If found a focus() is called for that control.
        /// </summary>
        public void FocusFirstTabIndex()
        {
            // Only direct children are scanned, not controls nested inside panels. Among children
            // that CanFocus, the lowest TabIndex wins, and on a tie the earlier one in Controls
            // stays. For example, focusable children with tab indexes 3, 1, 1 pick the first of
            // the two 1s. If none can focus, the page itself takes focus.
            Control firstFocusableControl = null;

            foreach (Control ctrl in this.Controls)
            {
                if (ctrl.CanFocus)
                {
                    if (firstFocusableControl == null || ctrl.TabIndex < firstFocusableControl.TabIndex)
                    {
                        firstFocusableControl = ctrl;
                    }
                }
            }

            if (firstFocusableControl != null)
            {
                firstFocusableControl.Focus();
            }
            else
            {
                this.Focus();
            }
        }

        /// <summary>
        /// Lets the page's Text stand for the page wherever it is converted to a string.
        /// </summary>
        public override string ToString()
        {
            return this.Text;
        }

        protected void OnValidationStatusChange()
        {
            if (ValidationStatusChanged != null)
                ValidationStatusChanged(this, EventArgs.Empty);
        }

        protected void OnVisibleInWizardChanged()
        {
            if (VisibilityInWizardChanged != null)
                VisibilityInWizardChanged(this, EventArgs.Empty);
        }

        /// <summary>
        /// Helper function created for *nix where newlines are not handled right just by setting the
        /// TooltipToolkit.FormatAsParagraph = true.
        /// </summary>
        protected string SplitToolTipText(string message)
        {
            // Splits the message on line breaks, dropping empty lines because of
            // RemoveEmptyEntries. It then wraps each line word by word: every word is appended
            // with a trailing space, and the row is flushed, trimmed, onto its own line once it
            // passes 70 characters.
            char[] elementDelimiters = new char[] { ' ' };
            char[] lineDelimiters = new char[] { '\r', '\n' };

            StringBuilder line = new StringBuilder();
            StringBuilder paragraph = new StringBuilder();
            StringBuilder text = new StringBuilder();

            // Check for any new lines
            string[] lines = message.Split(lineDelimiters, StringSplitOptions.RemoveEmptyEntries);
            int curLine = 0;
            // Counts the newlines written before the next input line. A trimmed leftover row sets
            // it to 2, so "a\nb" becomes "a", two newlines, then "b", leaving a blank line between
            // input lines. When the last row was flushed with AppendLine, its own newline plus one
            // more gives the same blank line.
            int newLineCount = 1;

            foreach (string s in lines)
            {
                // Output new lines if not on the first line
                if (curLine > 0)
                {
                    for (int i = 0; i < newLineCount; i++)
                    {
                        text.AppendLine();
                    }

                    newLineCount = 1;
                }

                // This array will have all the elements in this line
                string[] elements = s.Split(elementDelimiters);

                foreach (string e in elements)
                {
                    line.Append(String.Format("{0} ", e));

                    // The check runs after appending, so a row can exceed 70 characters. A word
                    // that takes the length from 65 to 80 stays on that row, and a single word
                    // longer than 70 becomes a row of its own.
                    if (line.Length > 70)
                    {
                        paragraph.AppendLine(line.ToString().Trim());
                        line = new StringBuilder();
                    }
                }

                // Record any leftover partial lines
                if (line.Length > 0)
                {
                    paragraph.Append(line.ToString().Trim());
                    newLineCount = 2;
                }

                // We need to append this single new line to the full text
                text.Append(paragraph.ToString());

                // Reset for processing the next full line
                paragraph = new StringBuilder();
                line = new StringBuilder();

                curLine++;
            }

            return text.ToString();
        }

        #region Contained Controls

        private System.ComponentModel.IContainer components;

        private void InitializeComponent()
        {
            this.SuspendLayout();
            //
            //WizardPage
            //
            this.Name = "WizardPage";
            this.ResumeLayout(false);
        }
        #endregion

        #region IDisposable Members

        protected override void Dispose(bool disposing)
        {
            base.Dispose(disposing);
        }

        #endregion
    }

    public class WizardPageDesigner : ParentControlDesigner
    {
        private System.ComponentModel.ComponentResourceManager resources =
            new System.ComponentModel.ComponentResourceManager(typeof(WizardPage));

        public WizardPageDesigner()
        {
        }

        public override DesignerVerbCollection Verbs
        {
            get
            {
                // The verb caption is read from WizardPage's resources under Designer.RemovePage.
                // GetString returns null if that entry is missing.
                string removePage = resources.GetString("Designer.RemovePage");

                return new DesignerVerbCollection(
                    new DesignerVerb[] {
                    new DesignerVerb(removePage, new EventHandler(HandleRemovePage)) });
            }
        }

        /// <summary>
        /// Control is the page this designer is attached to. The services are fetched from the
        /// design host, and every step below runs inside one transaction.
        /// </summary>
        private void HandleRemovePage(object sender, EventArgs e)
        {
            //get the cntl of the WizardPage were in...
            WizardPage pageCntl = Control as WizardPage;
            //get some services we need
            IDesignerHost iDH = (IDesignerHost)GetService(typeof(IDesignerHost));
            IComponentChangeService iComponentChangeService =
                (IComponentChangeService)GetService(typeof(IComponentChangeService));

            string removePage = resources.GetString("Designer.RemovePage");
            DesignerTransaction trans = iDH.CreateTransaction(removePage);

            //if we're in a supported wizard...
            if (pageCntl.Parent is Wizard)
            {
                Wizard wiz = (pageCntl.Parent as Wizard);

                // Change notifications bracket the edits to the Wizard's Pages and Controls so the
                // design surface learns the Wizard was modified. The page is destroyed through the
                // host only after it has been detached from both.
                iComponentChangeService.OnComponentChanging(wiz, null);

                wiz.Pages.Remove(pageCntl);
                wiz.Controls.Remove(pageCntl);
                iComponentChangeService.OnComponentChanged(wiz, null, null, null);

                iDH.DestroyComponent(pageCntl);
            }
            else
            {
                iComponentChangeService.OnComponentChanging(pageCntl, null);

                // Outside a Wizard, the page is disposed directly instead of being destroyed
                // through the designer host, with the notifications raised on the page itself.
                pageCntl.Dispose();

                iComponentChangeService.OnComponentChanged(pageCntl, null, null, null);
            }

            // Committing closes the transaction opened above, so the whole removal is recorded as
            // one designer change.
            trans.Commit();
        }
    }
}
