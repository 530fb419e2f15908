/*
 * Lists the keys under which view models register handlers with the Mediator and send messages
 * through it. WelcomeViewModel, for example, registers a handler for ShowProjectDetail.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public enum ViewModelMessages
    {
        OpenAddProjectDialogBox,
        OpenAddScenarioDialogBox,
        OpenAddAttachmentDialogBox,
        NewAttachmentAdded,
        ProjectSelected,
        ProjectDeleted,
        ScenarioSelected,
        LoadScenario,
        ScenarioDeleted,
        AttachmentSelected,
        AttachmentOpened,
        AttachmentDeleted,
        AttachmentChecked,
        NotificationMessage,
        /// <summary>
        /// The payload sets welcome visibility: a null payload shows the welcome screen, and any
        /// other value hides it.
        /// </summary>
        ShowProjectDetail,
        OpenEditScenarioDialogBox,
        DuplicateScenario,
        ExportProject,
        ImportProject,
        OpenScenarioWindowWithPluginView,
        ExpandAllProjects,
        ProjectSizeUpdated,
        ProjectSaved,
        ProjectCountChanged
    }
}
