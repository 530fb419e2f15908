/*
 * Records onboard port types on a controller row as a comma-delimited map from channel to type,
 * creating the column on first use.
 */
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public static class ControllerRowExtentionMethods
    {
        private static void InitializeOnboardPortConfigurationIfNecessary(this PortableModel.ControllerRow controllerRow)
        {
            if (controllerRow.IsCommaDelimitedOnboardPortConfigurationNull())
            {
                controllerRow.CommaDelimitedOnboardPortConfiguration = string.Empty;
            }
        }

        public static void AddOnBoardPortsInformation(this PortableModel.ControllerRow controllerRow, string channel, string type)
        {
            // The null column is set to empty first so it can be parsed. The first type recorded
            // for a channel wins; a later call for the same channel leaves the stored text
            // unchanged.
            controllerRow.InitializeOnboardPortConfigurationIfNecessary();

            var onBoardPortsInfo = new CommaDelimitedDictionary(controllerRow.CommaDelimitedOnboardPortConfiguration);
            if (!onBoardPortsInfo.ContainsKey(channel))
            {
                onBoardPortsInfo[channel] = type;
                controllerRow.CommaDelimitedOnboardPortConfiguration = onBoardPortsInfo.ToString();
            }
        }
    }
}
