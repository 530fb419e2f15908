/*
 * Raised by the search screen when the user chooses an ASUP outright (a double click).
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class AsupChosenEventArgs : EventArgs
    {
        public AsupChosenEventArgs(AsupSearchResults.FoundAsupRow chosenAsup)
        {
            ChosenAsup = chosenAsup;
        }

        public AsupSearchResults.FoundAsupRow ChosenAsup { get; private set; }
    }
}
