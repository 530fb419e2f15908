using System.Reflection;
using GaldaLor.Synergy.Program;
using Microsoft.Win32;
using Xunit;

public class LaunchTests
{
    /// <summary>
    /// Once My Portfolio is open the program makes exported projects (.spz) open in itself, so that
    /// such a file given at launch is imported. (The splash's catalogue load is Catalogue.Tests'.)
    /// </summary>
    [Fact]
    public void ExportedProjectsOpenInTheProgram()
    {
        Host.Init();
        RegistryUtil.CheckAndSetFileAssociations();
        using (RegistryKey classes = Registry.CurrentUser.OpenSubKey(@"Software\Classes"))
        {
            Assert.Equal("GaldaLor.Synergy.Project", classes.OpenSubKey(".spz").GetValue(""));
            Assert.Equal(string.Format("\"{0}\" \"%1\"", Assembly.GetEntryAssembly().Location),
                classes.OpenSubKey(@"GaldaLor.Synergy.Project\shell\open\command").GetValue(""));
        }
    }
}
