/*
 * The program is about to close a tool's view; a handler may cancel unless the close is forced.
 */
using System.ComponentModel;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public class PluginClosingEventArgs : CancelEventArgs
    {
        public PluginClosingEventArgs(bool forced)
        {
            Forced = forced;
        }

        public bool Forced { get; private set; }
    }
}
