/*
 * A tool reports whether its results are ready to go into the scenario model.
 */
using System;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public class PluginSavingStateEventArgs : EventArgs
    {
        public PluginSavingStateEventArgs(bool isReadyToUpdateModel)
        {
            IsReadyToUpdateModel = isReadyToUpdateModel;
        }

        public bool IsReadyToUpdateModel { get; private set; }
    }
}
