using System.Collections.Generic;
using System.Linq;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Metrics;
using Xunit;

/// <summary>
/// The splash worker's licence steps (LicensingHandler.Login, then PostMetricsAndGetEntitlements),
/// through the classes they run on; LicensingHandler and the metrics validator hold a WPF window
/// and do not load under Mono.
/// </summary>
public class StartTests
{
    [Fact]
    public void SavedCredentialsSignInThenTheLicenceServerRefusesAndNoEntitlementPasses()
    {
        Host.Init();
        SynergySettings settings = SynergySettings.Instance;
        settings.SetValue("Authentication", "bSaveCredentials", "true");
        settings.SetValue("Authentication", "strUsername", Crypto.Instance.EncryptIniValue("alice"));
        settings.SetValue("Authentication", "strPassword", Crypto.Instance.EncryptIniValue("synergy"));

        // Login: the internal context answers, and the saved credentials sign in without a dialog.
        LoginUtil.Instance.GetContextAndLogin(false);
        Assert.Equal(LoginUtil.LoginContext.Internal, LoginUtil.Instance.Context);
        Assert.True(LoginUtil.Instance.User.Authenticated);
        Assert.Contains(Host.MetricRecords(), r => r[2] == "120" && r[4].StartsWith("alice,"));

        // PostMetricsAndGetEntitlements: the post is refused, no signed answer is kept, no entitlement.
        Assert.False(new SynergyMetricsPost().PostData(SynergyMetricsLog.Instance));
        Assert.Equal("6", Host.MetricRecords().Last()[2]);
        Assert.Null(SynergyMetricsResponse.CreateFromDefaultFile());
        Assert.False(LoginUtil.Instance.IsEntitlemntValid("synergy_base"));

        // A wrong password is refused by the sign-in server and logged.
        Assert.Equal(LoginUtil.LoginResult.InvalidPassword, LoginUtil.Instance.Login("alice", "wrong"));
        Assert.True(LoginUtil.Instance.User.InvalidPassword);
        Assert.Equal("121", Host.MetricRecords().Last()[2]);
    }

    /// <summary>
    /// The entitlement rules that a licence server's answer goes through: the base entitlement
    /// comes with the user type, a dated one expires, the others need the base, and the poison pill
    /// voids them all.
    /// </summary>
    [Fact]
    public void EntitlementsFollowUserTypeDatesBaseAndPoison()
    {
        Host.Init();
        LoginUtil login = LoginUtil.Instance;
        login.SetUserTypeAndEntitlements("Customer", new List<string> { "synergy_sdsadv" });
        Assert.Equal(LoginUtil.EntitlementState.NoBase, login.GetEntitlementState("synergy_sdsadv"));
        Assert.Equal(LoginUtil.EntitlementState.Missing, login.GetEntitlementState("synergy_base"));

        login.SetUserTypeAndEntitlements("Partner", new List<string> { "Synergy_SDSAdv:20000101", "synergy_qps:29991231" });
        Assert.Equal(LoginUtil.EntitlementState.Valid, login.GetEntitlementState("synergy_base"));
        Assert.Equal(LoginUtil.EntitlementState.Expired, login.GetEntitlementState("synergy_sdsadv"));
        Assert.Equal(LoginUtil.EntitlementState.Valid, login.GetEntitlementState("synergy_qps"));

        login.SetUserTypeAndEntitlements("Employee", new List<string> { "synergy_none" });
        Assert.Equal(LoginUtil.EntitlementState.Poison, login.GetEntitlementState("synergy_base"));
        Assert.False(login.IsEntitlemntValid("synergy_sdsadv"));
    }
}
