/*
 * Holds three settable values for the guided select-and-parse flow: embedding, repository
 * availability and the import-method view model.
 */
namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class SupervisingControllerGuidesUserThroughSelectAndParseProcess
    {
        public bool ControlIsEmbedded { get; set; }
        public bool RepositoryIsAvailable { get; set; }
        public IAskUsersWhichImportMethodToUse ImportMethodViewModel { get; set; }
    }
}
