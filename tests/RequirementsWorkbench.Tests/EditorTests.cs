/*
 * Opens the CIFS, custom application and virtual desktop editors on requirements built by Saved.
 * Each editor makes one numbered panel per profile or workload count, keeps the values saved under
 * a panel's index and fills the other panels with defaults. Saved is also the requirement builder
 * that ExportTests uses.
 */
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel;
using Xunit;

namespace RequirementsWorkbench.Tests
{
    /// <summary>
    /// The editors that load under Mono, opened on a saved requirement. Their edits go to the list row
    /// (RequirementViewModel, the name check and AskforSave), which is WPF-typed and does not load here, so
    /// the editors are opened without one and only read.
    /// </summary>
    public class EditorTests
    {
        /// <summary>
        /// Builds a requirement of the given type whose option dictionary holds the options, read
        /// as name, value pairs: Saved("CIFS", "A", "1") sets A to "1". The pair count must be
        /// even, or the last name reads past the array.
        /// </summary>
        internal static Requirement Saved(string type, params string[] options)
        {
            var requirement = new Requirement { RequirementTypeIdentifier = type, ApplicationSpecificRequirements = new OptionDictionary() };
            for (int i = 0; i < options.Length; i += 2)
                requirement.ApplicationSpecificRequirements[options[i]] = options[i + 1];
            return requirement;
        }

        [Fact]
        public void A_saved_requirement_opens_with_a_numbered_panel_per_profile_keeping_its_values_and_filling_the_rest()
        {
            // The count is 3 and values are saved only under index 2. Panels 1 and 3 take the
            // defaults Light and 1 user, panel 2 keeps Heavy and 50, and the null second argument
            // leaves the editor without a list row.
            var cifs = new CIFSViewModel(Saved("CIFS", "NumberofUserProfiles", "3", "UserType2", "Heavy", "NumberOfUsers2", "50", "SMBSigning", "True"), null);
            Assert.Equal(new[] { 1, 2, 3 }.Select(n => "Application Parameters (CIFS File Services - Profile " + n + ")"),
                         cifs.CIFSApplicationParametersViewModels.Select(p => p.ApplicationParameterHeading));
            Assert.Equal(new[] { "Light", "Heavy", "Light" }, cifs.CIFSApplicationParametersViewModels.Select(p => p.UserType));
            Assert.Equal(new[] { 1, 50, 1 }, cifs.CIFSApplicationParametersViewModels.Select(p => p.NumberOfUsers));
            Assert.True(cifs.CIFSApplicationInfoViewModel.SMBSigning);
            Assert.False(cifs.CIFSApplicationInfoViewModel.VirusScanning);

            // Workload 2 keeps NFS and 400, and workload 1 gets the defaults FCP and 0. The custom
            // headings say workload in lower case where the other editors say Profile.
            var custom = new CustomApplicationViewModel(Saved("Custom Application", "NumberofWorkloads", "2", "Protocol2", "NFS", "ThroughputValue2", "400"), null);
            Assert.Equal(new[] { "FCP", "NFS" }, custom.CustomApplicationParametersViewModels.Select(p => p.Protocol));
            Assert.Equal(new[] { 0, 400 }, custom.CustomApplicationParametersViewModels.Select(p => p.ThroughputValue));
            Assert.Equal("Application Parameters (Custom Application - workload 2)", custom.CustomApplicationParametersViewModels[1].ApplicationParameterHeading);

            // The virtual desktop defaults are Light Task Worker with 2 IOPS, and the info panel
            // defaults its protocol to FCP.
            var desktops = new VirtualDesktopViewModel(Saved("Virtual Desktop", "NumberofUserProfiles", "2", "UserType2", "Power User", "NumberofIOPS2", "12"), null);
            Assert.Equal(new[] { "Light Task Worker", "Power User" }, desktops.VirtualDesktopApplicationParametersViewModels.Select(p => p.UserType));
            Assert.Equal(new[] { 2, 12 }, desktops.VirtualDesktopApplicationParametersViewModels.Select(p => p.NumberofIOPS));
            Assert.Equal("Application Parameters (Virtual Desktop - Profile 2)", desktops.VirtualDesktopApplicationParametersViewModels[1].ApplicationParameterHeading);
            Assert.Equal("FCP", desktops.VirtualDesktopApplicationInfoViewModel.Protocol);
        }

        [Fact]
        public void A_saved_requirement_with_no_profiles_opens_with_no_panels()
        {
            // A count of 0 yields an empty panel list, not a single default panel.
            Assert.Empty(new CIFSViewModel(Saved("CIFS", "NumberofUserProfiles", "0"), null).CIFSApplicationParametersViewModels);
            Assert.Empty(new CustomApplicationViewModel(Saved("Custom Application", "NumberofWorkloads", "0"), null).CustomApplicationParametersViewModels);
            Assert.Empty(new VirtualDesktopViewModel(Saved("Virtual Desktop", "NumberofUserProfiles", "0"), null).VirtualDesktopApplicationParametersViewModels);
        }
    }
}
