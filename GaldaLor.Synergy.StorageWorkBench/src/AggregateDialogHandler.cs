/*
 * Turns mediator messages from view models into dialog windows. The private constructor registers
 * four handlers: three wrap a new view around the view model they are sent and show it in a
 * DialogBox, and one closes a dialog. Each open dialog is kept in a static dictionary keyed by its
 * view model, so the close message must carry that same view model to find the window. The
 * handlers exist only after Instance is first read, because reading it creates the single
 * instance.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.StorageWorkBench.Util;
using GaldaLor.Synergy.StorageWorkBench.View;
using GaldaLor.Synergy.StorageWorkBench.ViewModel;


namespace GaldaLor.Synergy.StorageWorkBench
{
    public class AggregateDialogHandler
    {
        /// <summary>
        /// Registration happens only here, and this constructor runs only through Instance under
        /// its lock, so each handler is added once per process.
        /// </summary>
        private AggregateDialogHandler()
        {
            dialogDict = new Dictionary<object, DialogBox>();
            Mediator.Instance.Register(x =>
            {
                // The payload is cast directly, so a message of this kind that carries anything
                // other than an AddAggregateViewModel throws InvalidCastException inside the
                // callback.
                ShowAggregateDialog((AddAggregateViewModel)x);
            }, ViewModelMessages.CreateAggregateDialog);

            Mediator.Instance.Register(x =>
            {
                // Here the payload itself is the lookup key: the view model that was passed when
                // the dialog was shown.
                CloseDialog(x);
            }, ViewModelMessages.CloseAggregateDialog);

            Mediator.Instance.Register(x =>
            {
                ShowStorageNameEditDialog((EditStorageSystemNameViewModel)x);
            }, ViewModelMessages.EditStorageSystemNameDialog);

            Mediator.Instance.Register(x =>
            {
                ShowAddDriveConfirmDialog((AddDriveConfirmDialogViewModel)x);
            }, ViewModelMessages.AddDriveConfirmDialog);
        }

        #region Properties

        public static AggregateDialogHandler Instance
        {
            get
            {
                // The lock makes the null check and the creation one step, so two threads reading
                // Instance for the first time cannot build two instances and register every
                // handler twice.
                lock (lockInstance)
                {
                    if (singleton == null)
                    {
                        singleton = new AggregateDialogHandler();
                    }
                }

                return singleton;
            }
        }

        #endregion Properties

        #region Methods

        /// <summary>
        /// A key that is not in the dictionary is ignored. A known key has its window closed and
        /// its entry removed, so the same view model can be shown again later.
        /// </summary>
        private static void CloseDialog(object key)
        {
            if (dialogDict.Keys.Contains(key))
            {
                DialogBox d = dialogDict[key];
                d.Close();
                dialogDict.Remove(key);
            }

            return;
        }

        private static void ShowAggregateDialog(AddAggregateViewModel addAggrViewModel)
        {
            DialogBox containerWindow = new DialogBox();

            if (addAggrViewModel != null)
            {
                var addAggregateView = new AddAggregateView();
                addAggregateView.DataContext = addAggrViewModel;
                // The dialog is recorded before it is shown. Sending a view model that is still
                // open throws ArgumentException, because dictionary keys must be unique.
                dialogDict.Add(addAggrViewModel, containerWindow);

                containerWindow.Show(
                    addAggregateView,
                    "Add/Edit Aggregate",
                    GaldaLor.Synergy.Resources.Icons.GaldaLorIcon as ImageSource,
                    (addAggregateView.Parent as Window),
                    false);
            }
        }

        private static void ShowStorageNameEditDialog(EditStorageSystemNameViewModel editStorageSystemNameViewModel)
        {
            DialogBox containerWindow = new DialogBox();

            if (editStorageSystemNameViewModel != null)
            {
                var editStorageSystemView = new EditStorageSystemNameView();
                editStorageSystemView.DataContext = editStorageSystemNameViewModel;
                dialogDict.Add(editStorageSystemNameViewModel, containerWindow);

                containerWindow.Show(editStorageSystemView,
                    "Edit Storage System Name",
                    GaldaLor.Synergy.Resources.Icons.GaldaLorIcon as ImageSource,
                    (editStorageSystemView.Parent as Window),
                    false);
            }
        }

        private static void ShowAddDriveConfirmDialog(AddDriveConfirmDialogViewModel addDriveViewModel)
        {
            DialogBox containerWindow = new DialogBox();

            if (addDriveViewModel != null)
            {
                var addDriveConfirmDialogView = new ConfirmAddDriveDialog();
                addDriveConfirmDialogView.DataContext = addDriveViewModel;

                dialogDict.Add(addDriveViewModel, containerWindow);

                containerWindow.Show(addDriveConfirmDialogView,
                    "Add Required Drives",
                    GaldaLor.Synergy.Resources.Icons.GaldaLorIcon as ImageSource,
                    (addDriveConfirmDialogView.Parent as Window),
                    false);
            }
        }

        #endregion Methods

        #region Fields

        private static object lockInstance = new object();
        /// <summary>
        /// Shared by all the handlers. The Show methods fill it and CloseDialog empties it.
        /// </summary>
        private static Dictionary<object, DialogBox> dialogDict;
        private static AggregateDialogHandler singleton;

        #endregion Fields
    }
}
