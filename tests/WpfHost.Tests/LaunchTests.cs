using System.Reflection;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Program;
using Microsoft.Win32;
using Xunit;

public class LaunchTests
{
    /// <summary>
    /// The steps behind the licence gate that load under Mono: the splash loads the product
    /// catalogue, and once My Portfolio is open the program makes exported projects (.spz) open in
    /// itself, so that such a file given at launch is imported.
    /// </summary>
    [Fact]
    public void CatalogueLoadsAndExportedProjectsOpenInTheProgram()
    {
        Host.Init();
        IDatabaseManager manager = LazyDataManagerLoader.DataManager;
        Assert.NotEqual(0, ((System.Data.DataSet)manager).Tables["PlatformModel"].Rows.Count);

        RegistryUtil.CheckAndSetFileAssociations();
        using (RegistryKey classes = Registry.CurrentUser.OpenSubKey(@"Software\Classes"))
        {
            Assert.Equal("GaldaLor.Synergy.Project", classes.OpenSubKey(".spz").GetValue(""));
            Assert.Equal(string.Format("\"{0}\" \"%1\"", Assembly.GetEntryAssembly().Location),
                classes.OpenSubKey(@"GaldaLor.Synergy.Project\shell\open\command").GetValue(""));
        }
    }
}
