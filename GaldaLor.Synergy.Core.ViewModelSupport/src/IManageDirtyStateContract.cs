/*
 * Abstract IManageDirtyState implementation holding no state: IsDirty always returns false, Clear
 * does nothing, and Set raises DirtyStateChanged.
 */
using System;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    public abstract class IManageDirtyStateContract : IManageDirtyState
    {
        public void Set()
        {
            // Handlers receive null arguments here, so they cannot read a flag from them.
            DirtyStateChanged(this, null);
        }

        public void Clear()
        {
        }

        /// <summary>
        /// When the state of being dirty changes, a subscribed-to event is raised.
        /// </summary>
        public event EventHandler<DirtyStateChangedEventArgs> DirtyStateChanged;

        /// <summary>
        /// The current is-dirty state of the dirty state management.
        /// </summary>
        public bool IsDirty
        {
            get { return false; }
        }
    }
}
