using System;
using System.Net;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.PerfTools;
using Xunit;

/// <summary>
/// The sizer page the three sizing plug-ins open, as SizingUrlPair chooses it from the signed-in
/// context. The plug-ins and their forms do not load under Mono (IPlugin's bitmaps are WPF types,
/// and Mono's WebBrowser has no document), so the page itself is not opened here.
/// </summary>
public class SizerAddressTests
{
    [Fact]
    public void TheSizerPageFollowsTheContextAndThereIsNoneWithoutOne()
    {
        SizingUrlPair custom = new SizingUrlPair("CustomSizer/CustomSizer.jsp?responseType=htxml", "customSizer/CustomSizer.jsp");

        // The internal context probe answers: the internal sizer host.
        Assert.True(SizingUrlPair.IsContextInternal());
        Assert.Equal("http://perf-build.internal.example/CustomSizer/CustomSizer.jsp?responseType=htxml",
            custom.GetEffectiveUrlGivenFrameworkContext());

        // Outside (LoginContext.Partner, the same as External): the partner host.
        ModCommon.ForceExternalContext = true;
        try
        {
            Assert.False(SizingUrlPair.IsContextInternal());
            Assert.Equal("https://partner-apps.example/sizingTools/customSizer/CustomSizer.jsp",
                custom.GetEffectiveUrlGivenFrameworkContext());

            // Offline (every request goes to a proxy that does not exist), neither probe answers:
            // no context, no page (the form then says that one must be logged in).
            IWebProxy proxy = WebRequest.DefaultWebProxy;
            WebRequest.DefaultWebProxy = new WebProxy("http://offline.invalid");
            try
            {
                Assert.Null(custom.GetEffectiveUrlGivenFrameworkContext());
                Assert.Throws<NotImplementedException>(() => SizingUrlPair.IsContextInternal());
            }
            finally
            {
                WebRequest.DefaultWebProxy = proxy;
            }
        }
        finally
        {
            ModCommon.ForceExternalContext = false;
        }
    }
}
