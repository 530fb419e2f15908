namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// Interface used for closing plugin
    /// </summary>
    public interface IClosePlugins
    {
        /// <summary>
        /// Regular close
        /// </summary>
        void RequestClose();

        /// <summary>
        /// Will close the plugin, but add systems
        /// </summary>
        void RequestCloseAndAddSystems();

        /// <summary>
        /// Will close the plugin, and will replace whatever systems that are added to the scenario
        /// </summary>
        void RequestCloseAndReplaceSystems();
    }
}
