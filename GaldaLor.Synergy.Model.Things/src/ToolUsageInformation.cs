/*
 * Keeps an ordered log of tools being opened and closed, each entry stamped with the UTC time and
 * the scenario model's change count at that moment. Comparing the count stored at a tool's latest
 * close with the model's current count tells whether the scenario was edited since that tool was
 * closed. The model reference is not serialized, so it must be assigned through Model after
 * deserialization before any marking or checking.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class ToolUsageInformation : IEnumerable<ToolUsageInformation.Entry>
    {
        readonly List<Entry> entries;

        [NonSerialized]
        private ScenarioModel model;

        public ToolUsageInformation(ScenarioModel model)
        {
            this.model = model;
            this.entries = new List<Entry>();
        }

        // not get-only on purpose - our model exchange pattern requires
        // the ability to promote change the model at any time.
        public ScenarioModel Model 
        {
            get { return model; }
            set { model = value; }
        }

        public void MarkOpen(string toolIdentifier)
        {
            entries.Add(new Entry(toolIdentifier, "open", model.ChangeCount));
        }

        public void MarkClosed(string toolIdentifier)
        {
            entries.Add(new Entry(toolIdentifier, "close", model.ChangeCount));
        }

        public bool ModelHasChangedSinceLastCloseOf(string toolIdentifier)
        {            
            // Nothing has changed in the model at all, so there is nothing to report for any tool.
            if (model.ChangeCount == 0) 
            {
                return false;
            }
            
            // Entries are kept in insertion order, so the last match is the most recent close;
            // open entries are ignored.
            Entry last = entries.LastOrDefault(e => e.ToolIdentifier.Equals(toolIdentifier) && e.EntryType.Equals("close"));

            if (last == null)
            {
                // A tool that was never closed reports no change.
                return false;
            } 
            
            // For example, closed at count 3 with the model now at 5 gives true; with the model
            // still at 3 it gives false.
            return last.ModelChangeCount < model.ChangeCount;
        }

        #region IEnumerable<Entry> Members

        public IEnumerator<Entry> GetEnumerator()
        {
            return entries.GetEnumerator();
        }

        #endregion

        #region IEnumerable Members

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return ((System.Collections.IEnumerable)entries).GetEnumerator();
        }

        #endregion

        [Serializable]
        public class Entry
        {
            readonly DateTime timestamp;
            readonly string toolIdentifier;
            readonly string entryType;
            readonly long modelChangeCount;

            public string ToolIdentifier { get { return toolIdentifier; } }
            public string EntryType { get { return entryType; } }
            public long ModelChangeCount { get { return modelChangeCount; } }

			public DateTime TimeStampUTC { get { return timestamp; } }
			
			public Entry(string toolIdentifier, string entryType, long modelChangeCount)
            {
                this.timestamp = DateTime.UtcNow;
                this.toolIdentifier = toolIdentifier;
                this.entryType = entryType;
                this.modelChangeCount = modelChangeCount;
            }
        }
    }
}
