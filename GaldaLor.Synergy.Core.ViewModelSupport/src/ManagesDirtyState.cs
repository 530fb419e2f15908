/*
 * Keeps a single dirty flag and notifies subscribers only when it changes. Set, Clear and IsDirty
 * are implemented explicitly, so callers reach them through IManageDirtyState or IShareDirtyState
 * references. The public event and the interface event share one handler list.
 */
using System;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    /// <summary>
    /// A default implementation of dirty state management.
    /// </summary>
    public class ManagesDirtyState : IManageDirtyState
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ManagesDirtyState()
        {
            isDirty = false;
        }

        #region IShareDirtyState members

        /// <summary>
        /// When the state of being dirty changes, a subscribed-to event is raised.
        /// </summary>
        public event EventHandler<DirtyStateChangedEventArgs> DirtyStateChanged;

        #endregion

        #region IManageDirtyState members

        /// <summary>
        /// Mark the state as dirty.
        /// </summary>
        void IManageDirtyState.Set()
        {
            // Setting an already dirty state does nothing, so repeated edits raise the event only
            // once.
            if (!isDirty)
            {
                isDirty = true;

                // The flag is updated before firing, so handlers see the new value in the
                // arguments and in IsDirty.
                FireDirtyStateChangedEvent();
            }
        }

        /// <summary>
        /// Mark the state as clean
        /// </summary>
        void IManageDirtyState.Clear()
        {
            // Clearing an already clean state does nothing and raises no event.
            if (isDirty)
            {
                isDirty = false;

                FireDirtyStateChangedEvent();
            }
        }

        #endregion

        #region IShareDirtyState members

        event EventHandler<DirtyStateChangedEventArgs> IShareDirtyState.DirtyStateChanged
        {
            // Forwards to the public event, so a handler added through either path is raised by
            // FireDirtyStateChangedEvent.
            add { DirtyStateChanged += value; }
            remove { DirtyStateChanged -= value; }
        }

        /// <summary>
        /// The current is-dirty state of the dirty state management.
        /// </summary>
        bool IShareDirtyState.IsDirty
        {
            get { return isDirty; }
        }

        #endregion

        private bool isDirty;

        /// <summary>
        /// Send a notification to registered handlers indicating that the state has changed.
        /// </summary>
        private void FireDirtyStateChangedEvent()
        {
            // With no subscribers, no argument object is created.
            if (DirtyStateChanged != null)
            {
                DirtyStateChanged(this, new DirtyStateChangedEventArgs(isDirty));
            }
        }
    }
}
