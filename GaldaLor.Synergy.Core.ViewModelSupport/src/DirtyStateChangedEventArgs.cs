/*
 * Carries the dirty flag as it stood when the change was raised, fixed at construction and
 * read-only afterwards.
 */
using System;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    public class DirtyStateChangedEventArgs : EventArgs
    {
        private readonly bool isDirty;

        public DirtyStateChangedEventArgs(bool isDirty)
        {
            this.isDirty = isDirty;
        }

        public bool IsDirty
        {
            get { return isDirty; }
        }
    }
}
