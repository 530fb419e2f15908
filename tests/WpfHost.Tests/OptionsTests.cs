using System.IO;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using Xunit;

public class OptionsTests
{
    /// <summary>
    /// The Options dialog keeps the sign-in name and password encrypted in the settings file, shows
    /// them again when it opens, and forgets them when saving is turned off.
    /// </summary>
    [Fact]
    public void OptionsKeepTheSignInEncryptedAndForgetItWhenAsked()
    {
        Host.Init();
        SynergySettings settings = SynergySettings.Instance;
        string file = Path.Combine(settings.DataDirectory, "SynergySettings.xml");

        OptionsViewModel options = new OptionsViewModel { SaveCredentials = true, UserName = "bob", Password = "s3cret!" };
        options.OKButtonCommand.Execute(null);
        Assert.DoesNotContain("s3cret!", File.ReadAllText(file));
        Assert.Equal("s3cret!", Crypto.Instance.DecryptIniValue(settings.GetValue("Authentication", "strPassword", null)));

        OptionsViewModel reopened = new OptionsViewModel();
        reopened.AssignDefaultValues();
        Assert.True(reopened.SaveCredentials);
        Assert.Equal("bob", reopened.UserName);
        Assert.Equal("s3cret!", reopened.Password);

        reopened.SaveCredentials = false;
        reopened.OKButtonCommand.Execute(null);
        Assert.Null(settings.GetValue("Authentication", "strUsername", null));
        Assert.DoesNotContain("strPassword", File.ReadAllText(file));
    }
}
