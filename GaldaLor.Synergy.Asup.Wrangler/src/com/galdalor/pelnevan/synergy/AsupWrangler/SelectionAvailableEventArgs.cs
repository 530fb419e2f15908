/*
 * Raised by the search screen when its selection changes: whether an ASUP is selected, and which.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class SelectionAvailableEventArgs : EventArgs
    {
        public SelectionAvailableEventArgs(bool available, AsupSearchResults.FoundAsupRow selectedAsup)
        {
            Available = available;
            SelectedAsup = selectedAsup;
        }

        public bool Available { get; private set; }

        public AsupSearchResults.FoundAsupRow SelectedAsup { get; private set; }
    }
}
