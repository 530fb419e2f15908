/*
 * Event data that wraps another event's sender and arguments so a handler can see where a change
 * came from.
 */
using System;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    public class IndexedCollectionChangedEventArgs : EventArgs
    {
        public IndexedCollectionChangedEventArgs(object sender, EventArgs eventArgs)
        {
            this.sender = sender;
            // Both values are stored exactly as given; null is accepted for either.
            this.eventArgs = eventArgs;
        }

        private readonly object sender;
        private readonly EventArgs eventArgs;

        public object OriginalSender
        {
            get { return sender; }
        }
        
        public EventArgs OriginalEventArgs
        {
            get { return eventArgs; }
        }
    }
}
