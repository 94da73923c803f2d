using System.Net;
using Xunit;

// Needs the vendor stand-in (stubs/vendor/server.py) running, with http_proxy pointing at it.
public class MidaVikTests
{
    readonly MidaVik.MidaVik bliss = new MidaVik.MidaVik();

    [Fact]
    public void LicenceServerRefusalLeavesProductUnregistered()
    {
        Assert.False(bliss.checkRegistration("SMS Messenger", "SMSBV", "/tmp", ""));
        Assert.Equal("", bliss.getID());
        Assert.Equal(" | ", bliss.getDetails());
        Assert.Equal(" | ", bliss.refreshDetails());
    }

    [Fact]
    public void AuthRequestAnswersOnlyItsExactPass()
    {
        Assert.Equal("AUTH_RESPONSE_PLACEHOLDER", bliss.authRequest("AUTH_PASS_PLACEHOLDER"));
        Assert.Equal("", bliss.authRequest("auth_pass_placeholder"));
        Assert.Equal("", bliss.authRequest("YOUR_AUTH_KEY"));
        Assert.Equal("", bliss.authRequest(null));
    }

    [Theory]
    [InlineData("13.04.26", "A newer version 13.5.1 of SMS Messenger is available.")]
    [InlineData("13.5.1", "SMS Messenger 13.5.1 is the latest version.")]
    public void CheckUpdateComparesWithUpdateServer(string mine, string said)
    {
        new WebClient().DownloadString("http://stub.example/seed?product=SMS%20Messenger&version=13.5.1");
        bliss.checkUpdate(mine, "SMS Messenger", false);
        Assert.Equal(said, MidaVik.corelogic.lastMessage);
    }

    [Fact]
    public void CheckUpdateReportsUnreachableServer()
    {
        var proxy = WebRequest.DefaultWebProxy;
        WebRequest.DefaultWebProxy = new WebProxy("http://127.0.0.1:1");
        try { bliss.checkUpdate("13.04.26", "SMS Messenger", false); }
        finally { WebRequest.DefaultWebProxy = proxy; }
        Assert.StartsWith("Could not check for updates: ", MidaVik.corelogic.lastMessage);
    }
}
