/*
 * Splits dirty-state handling into two sides. IShareDirtyState is the read side, for observers
 * watching the flag and its change event. IManageDirtyState is the write side, adding Set and
 * Clear for the owner that records changes.
 */
using System;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    /// <summary>
    /// Provides a contract for managing the dirty state. An object "in a dirty state" has unsaved changes.
    /// Dirty state management is typically provided by a model- or view model-level item.
    /// </summary>
    public interface IManageDirtyState : IShareDirtyState
    {
        /// <summary>
        /// In ManagesDirtyState, Set marks the state dirty and raises the event only on a
        /// clean-to-dirty change.
        /// </summary>
        void Set();
        /// <summary>
        /// In ManagesDirtyState, Clear marks the state clean and raises the event only on a
        /// dirty-to-clean change.
        /// </summary>
        void Clear();
    }

    /// <summary>
    /// Provides a contract for observers of dirty state.
    /// </summary>
    public interface IShareDirtyState
    {
        /// <summary>
        /// When the state of being dirty changes, a subscribed-to event is raised.
        /// </summary>
        event EventHandler<DirtyStateChangedEventArgs> DirtyStateChanged;

        /// <summary>
        /// The current is-dirty state of the dirty state management.
        /// </summary>
        bool IsDirty { get; }
    }
}
