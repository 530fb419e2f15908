/*
 * What a Wizard needs of a page: its status text and validation status for the status panel,
 * whether it shows and whether it is the finish page, and the calls that raise its closing and
 * showing events.
 */
namespace GaldaLor.Synergy.Wizard
{
    public interface IWizardPage
    {
        event PageEventHandler ClosingFromBack;
        event PageEventHandler ClosingFromNext;
        event PageEventHandler ShowFromBack;
        event PageEventHandler ShowFromNext;
        event PageValidationStatusChangedEventHandler ValidationStatusChanged;
        event PageVisiblityInWizardChangedEventHandler VisibilityInWizardChanged;

        string StatusText { get; set; }
        bool IsFinishPage { get; set; }
        WizardStatusPanel.PageValidationStatus ValidationStatus { get; set; }
        bool VisibleInWizard { get; set; }

        void OnCloseFromBack(Wizard wizard);
        void OnCloseFromNext(Wizard wizard);
        bool OnShowFromBack(Wizard wizard);
        bool OnShowFromNext(Wizard wizard);
    }
}
