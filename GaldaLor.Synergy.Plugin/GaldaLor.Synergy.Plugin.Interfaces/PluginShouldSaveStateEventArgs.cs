/*
 * The program asks a tool to write its state into the scenario; the tool sets Cancelled to stop
 * the save.
 */
using System;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public class PluginShouldSaveStateEventArgs : EventArgs
    {
        public bool Cancelled { get; set; }
    }
}
