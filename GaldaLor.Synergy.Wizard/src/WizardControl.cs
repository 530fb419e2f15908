/*
 * The Wizard: a control that shows one page at a time, with the status panel (wizardStatus) listing
 * the pages down its left side and Back, Next, Finish and Cancel buttons below. Next validates the
 * active page's controls first and stays when one refuses; then the page is told it closes (its
 * handlers may change the pages that follow) and the next page shown in the wizard becomes active.
 * Back does the same towards the first page without validating. Finish, offered on the finish page,
 * validates and raises Finished; Cancel raises Cancelled.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace GaldaLor.Synergy.Wizard
{
    public class Wizard : UserControl
    {
        protected WizardStatusPanel wizardStatus;
        private readonly Panel pageHost = new Panel { Dock = DockStyle.Fill };
        private readonly Button back = new Button { Text = "< &Back", AutoSize = true };
        private readonly Button next = new Button { Text = "&Next >", AutoSize = true };
        private readonly Button finish = new Button { Text = "&Finish", AutoSize = true };
        private readonly Button cancel = new Button { Text = "Cancel", AutoSize = true };

        public Wizard()
        {
            wizardStatus = new WizardStatusPanel { Dock = DockStyle.Left, Width = 190 };
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, AutoSize = true, Padding = new Padding(6) };
            foreach (var button in new[] { cancel, finish, next, back })
            {
                button.ForeColor = System.Drawing.SystemColors.ControlText;
                button.BackColor = System.Drawing.SystemColors.Control;
                buttons.Controls.Add(button);
            }
            back.Click += (s, e) => Back();
            next.Click += (s, e) => Next();
            finish.Click += (s, e) => Finish();
            cancel.Click += (s, e) => Cancelled?.Invoke(this, EventArgs.Empty);
            Controls.Add(pageHost);
            Controls.Add(wizardStatus);
            Controls.Add(buttons);
        }

        public event WizardFinishedEventHandler Finished;

        public event WizardCancelledEventHandler Cancelled;

        public List<WizardPage> Pages { get; } = new List<WizardPage>();

        public WizardPage ActivePage { get; private set; }

        public void AddPage(WizardPage page)
        {
            page.Dock = DockStyle.Fill;
            page.Visible = false;
            page.ValidationStatusChanged += Page_Changed;
            page.VisibilityInWizardChanged += Page_Changed;
            Pages.Add(page);
            pageHost.Controls.Add(page);
            UpdateState();
        }

        public void RemovePage(WizardPage page)
        {
            page.ValidationStatusChanged -= Page_Changed;
            page.VisibilityInWizardChanged -= Page_Changed;
            Pages.Remove(page);
            pageHost.Controls.Remove(page);
            if (ActivePage == page)
                ActivePage = null;
            UpdateState();
        }

        /// <summary>Shows the page; null shows the first page shown in the wizard.</summary>
        public void ActivatePage(WizardPage page)
        {
            page = page ?? Pages.FirstOrDefault(p => p.VisibleInWizard);
            if (ActivePage != null && ActivePage != page)
                ActivePage.Visible = false;
            ActivePage = page;
            if (page != null)
            {
                page.Visible = true;
                page.BringToFront();
                page.FocusFirstTabIndex();
            }
            UpdateState();
        }

        public void Next()
        {
            var page = ActivePage;
            if (page == null || !Validated(page))
                return;
            page.OnCloseFromNext(this);
            var following = Pages.Skip(Pages.IndexOf(page) + 1).FirstOrDefault(p => p.VisibleInWizard);
            if (following != null)
            {
                ActivatePage(following);
                following.OnShowFromNext(this);
            }
        }

        public void Back()
        {
            var page = ActivePage;
            if (page == null)
                return;
            page.OnCloseFromBack(this);
            var previous = Pages.Take(Pages.IndexOf(page)).LastOrDefault(p => p.VisibleInWizard);
            if (previous != null)
            {
                ActivatePage(previous);
                previous.OnShowFromBack(this);
            }
        }

        public void Finish()
        {
            var page = ActivePage;
            if (page != null && !Validated(page))
                return;
            page?.OnCloseFromNext(this);
            Finished?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Runs the page's controls' validation; a refusal marks the page invalid.</summary>
        private static bool Validated(WizardPage page)
        {
            if (page.ValidateChildren())
                return true;
            page.ValidationStatus = WizardStatusPanel.PageValidationStatus.Invalid;
            return false;
        }

        private void Page_Changed(object sender, EventArgs e)
        {
            UpdateState();
        }

        private void UpdateState()
        {
            var shown = Pages.Where(p => p.VisibleInWizard).ToList();
            int index = shown.IndexOf(ActivePage);
            back.Enabled = index > 0;
            next.Enabled = index >= 0 && index < shown.Count - 1;
            finish.Enabled = ActivePage != null && ActivePage.IsFinishPage;
            wizardStatus.ShowPages(Pages, ActivePage);
        }
    }
}
