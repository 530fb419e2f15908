/*
 * The messages the Storage Workbench view models send through the Mediator, and that the plug-in's
 * AggregateDialogHandler listens for. The view models and the handler name the same message in two
 * ways (the view model asks to show a dialog, the handler registers to create it), so each handler
 * name is the same value as the name its sender uses. Every close message carries the view model
 * whose dialog is to close: saving or cancelling a new system name, and confirming the shelf for
 * added drives, end their dialogs.
 */
namespace GaldaLor.Synergy.StorageWorkBench.Util
{
    public enum ViewModelMessages
    {
        ShowAddAggregate,
        CreateAggregateDialog = ShowAddAggregate,
        ShowEditStorageSystemName,
        EditStorageSystemNameDialog = ShowEditStorageSystemName,
        ShowAddDriveConfirmDialog,
        AddDriveConfirmDialog = ShowAddDriveConfirmDialog,
        CloseActiveModalDialog,
        CloseAggregateDialog = CloseActiveModalDialog,
        ChangeStorageSystemName = CloseActiveModalDialog,
        RefreshViewModel = CloseActiveModalDialog
    }
}
