/*
 * Signs in to Teaming through the iChain and NAM fronts, through the portal, and over https with a
 * self-signed certificate, using server addresses taken from environment variables. Each case
 * signs in with a fresh Teaming, so nothing carries over from one Init to the next. A session
 * counts as made only when its cookie shows both in GetCookies and in the cookie file.
 */
using System;
using System.IO;
using System.Security.Cryptography.X509Certificates;
using System.Text.RegularExpressions;
using DordeTo;
using Xunit;

// Teaming's other ways in, against the stand-in servers that test.sh starts: behind the iChain and
// NAM fronts (TEAMING_ICHAIN_URL, TEAMING_NAM_URL), the portal of the plain one (TEAMING_URL) and one
// served over https with a self-signed certificate (TEAMING_HTTPS_URL, its PEM in TEAMING_HTTPS_CERT).
// Cookies go to the file WININET_COOKIES, accepted certificates to the folder GW_ACCEPTED_CERTS.
public class SignInTests
{
    static string Setting(string name)
    {
        return Environment.GetEnvironmentVariable(name);
    }

    static string Cookie(Teaming teaming, string name)
    {
        // GetCookies text holds pairs like "(Name=JSESSIONID,Value=abc123,", and group 1 gives
        // "abc123"; with no match the group value is empty, so a cleared cookie reads as "".
        return Regex.Match(teaming.GetCookies(), @"\(Name=" + name + @",Value=(\w+),").Groups[1].Value;
    }

    static void AssertCookieFileHas(string name, string value)
    {
        // The space before the name keeps a longer cookie name that ends in the same letters from
        // matching.
        Assert.Contains(File.ReadAllLines(Setting("WININET_COOKIES")), line => line.Contains(" " + name + "=" + value));
    }

    [Theory]
    [InlineData("TEAMING_ICHAIN_URL")]
    [InlineData("TEAMING_NAM_URL")]
    public void InitThroughSignInFrontHoldsItsSessionCookie(string front)
    {
        Teaming teaming = new Teaming();
        Assert.Equal(Teaming.SUCCESS, teaming.Init(Setting(front), "ann", "secret"));
        Assert.False(teaming.IsDirectAuth);
        string session = Cookie(teaming, "FrontSession");
        Assert.NotEmpty(session);
        AssertCookieFileHas("FrontSession", session);
        Assert.Equal(1, teaming.RootEntry.Id);

        Assert.Equal(Teaming.ERROR_CREDENTIALS, new Teaming().Init(Setting(front), "ann", "wrong"));
        // Form-special characters reach the front as they were typed.
        Assert.Equal(Teaming.SUCCESS, new Teaming().Init(Setting(front), "bob", "hunter2&more+1%"));
    }

    [Fact]
    public void DoWebsiteAuthSignsInToThePortal()
    {
        Teaming teaming = new Teaming();
        Assert.Equal(Teaming.SUCCESS, teaming.Init(Setting("TEAMING_URL"), "ann", "secret"));
        // Init on the plain server is direct, and DoWebsiteAuth is the separate step that gets the
        // portal's JSESSIONID.
        Assert.True(teaming.IsDirectAuth);
        Assert.Equal(Teaming.SUCCESS, teaming.DoWebsiteAuth());
        string session = Cookie(teaming, "JSESSIONID");
        Assert.NotEmpty(session);
        AssertCookieFileHas("JSESSIONID", session);

        Teaming wrong = new Teaming();
        Assert.Equal(Teaming.ERROR_CREDENTIALS, wrong.Init(Setting("TEAMING_URL"), "ann", "wrong"));
        Assert.Equal(Teaming.ERROR_CREDENTIALS, wrong.DoWebsiteAuth());

        Teaming bob = new Teaming();
        Assert.Equal(Teaming.SUCCESS, bob.Init(Setting("TEAMING_URL"), "bob", "hunter2&more+1%"));
        Assert.Equal(Teaming.SUCCESS, bob.DoWebsiteAuth());
    }

    [Fact]
    public void PortalRedirectOnTheSameHostExpiresTheSession()
    {
        Teaming teaming = new Teaming();
        Assert.Equal(Teaming.SUCCESS, teaming.Init(Setting("TEAMING_URL"), "ann", "secret"));
        Assert.Equal(Teaming.SUCCESS, teaming.DoWebsiteAuth());
        Uri site = new Uri(teaming.URL);

        Assert.Equal(Teaming.ERROR_HTTP_REDIRECT, teaming.HandleAuthRedirect("http://elsewhere.invalid/ssf/s/portalLogin"));
        Assert.NotEmpty(Cookie(teaming, "JSESSIONID"));
        // Only a redirect back to the same host clears JSESSIONID; the redirect to another host
        // above left it in place.
        Assert.Equal(Teaming.ERROR_HTTP_REDIRECT, teaming.HandleAuthRedirect(site.GetLeftPart(UriPartial.Authority) + "/ssf/s/portalLogin?refer=1"));
        Assert.Empty(Cookie(teaming, "JSESSIONID"));
    }

    [Fact]
    public void SelfSignedCertificateIsTakenOnceTheUserAcceptedIt()
    {
        string accepted = Path.Combine(Setting("GW_ACCEPTED_CERTS"), "teaming.cer");
        // Removing the accepted copy first means the first Init meets a certificate the user has
        // not accepted, and that fails as ERROR_WEB.
        File.Delete(accepted);
        Assert.Equal(Teaming.ERROR_WEB, new Teaming().Init(Setting("TEAMING_HTTPS_URL"), "ann", "secret"));

        // The PEM is written back as raw DER bytes into the accepted-certificates folder, and
        // after that a fresh Teaming signs in.
        File.WriteAllBytes(accepted, new X509Certificate(Setting("TEAMING_HTTPS_CERT")).GetRawCertData());
        Assert.Equal(Teaming.SUCCESS, new Teaming().Init(Setting("TEAMING_HTTPS_URL"), "ann", "secret"));
    }
}
