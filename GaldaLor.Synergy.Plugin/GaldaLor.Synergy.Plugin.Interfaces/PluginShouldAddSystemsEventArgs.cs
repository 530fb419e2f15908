/*
 * The program asks a tool to add its systems to the scenario, or to replace the scenario's
 * systems with them; the tool sets Failed when it could not.
 */
using System;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public class PluginShouldAddSystemsEventArgs : EventArgs
    {
        public PluginShouldAddSystemsEventArgs(bool replacing)
        {
            Replacing = replacing;
        }

        public bool Replacing { get; private set; }

        public bool Failed { get; set; }
    }
}
