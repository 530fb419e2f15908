/*
 * The page a wizard event is about, and the handlers of the wizard's and its pages' events.
 */
using System;

namespace GaldaLor.Synergy.Wizard
{
    public class PageEventArgs : EventArgs
    {
        public PageEventArgs(IWizardPage page)
        {
            Page = page;
        }

        public IWizardPage Page { get; }
    }

    public delegate void PageEventHandler(object sender, PageEventArgs e);

    public delegate void PageValidationStatusChangedEventHandler(object sender, EventArgs e);

    public delegate void PageVisiblityInWizardChangedEventHandler(object sender, EventArgs e);

    public delegate void WizardFinishedEventHandler(object sender, EventArgs e);

    public delegate void WizardCancelledEventHandler(object sender, EventArgs e);
}
