// Plain stand-in for a sign-in front before the Teaming server (sign-in services are not rebuilt):
// "ichain", whose login form takes a POST to /ICSLogin/auth-up, or "nam", which signs in a Basic
// authorization of the service's wsdl. A request without the front's session cookie is sent to its
// login; one with it passes on to the server.
using System.Text;

class SignInFront
{
    const string SessionCookie = "FrontSession";

    readonly string m_Kind;
    readonly Func<string, string, bool> m_KnownUser;
    readonly HashSet<string> m_Sessions = new();

    public SignInFront(string kind, Func<string, string, bool> knownUser)
    {
        m_Kind = kind;
        m_KnownUser = knownUser;
    }

    public async Task Handle(HttpContext context, RequestDelegate next)
    {
        HttpRequest request = context.Request;
        string site = request.Scheme + "://" + request.Host;
        bool signedIn;
        lock (m_Sessions)
        {
            signedIn = m_Sessions.Contains(request.Cookies[SessionCookie] ?? "");
        }
        if (signedIn)
        {
            await next(context);
        }
        else if (m_Kind == "ichain" && request.Method == "POST" && request.Path == "/ICSLogin/auth-up")
        {
            IFormCollection form = await request.ReadFormAsync();
            bool known = m_KnownUser(form["username"], form["password"]);
            if (known)
            {
                SignIn(context);
            }
            context.Response.Redirect(site + (known ? "/ICSIBroker?url=" : "/ICSLogin/?error=credentials&url=") + Uri.EscapeDataString(form["url"]));
        }
        else if (m_Kind == "nam" && request.Method == "GET" && request.Query.ContainsKey("wsdl"))
        {
            string[] basic = Encoding.ASCII.GetString(Convert.FromBase64String(request.Headers.Authorization.ToString().Replace("Basic ", ""))).Split(':', 2);
            if (basic.Length == 2 && m_KnownUser(basic[0], basic[1]))
            {
                SignIn(context);
            }
            else
            {
                context.Response.StatusCode = 401;
            }
        }
        else
        {
            context.Response.Redirect(site + (m_Kind == "ichain" ? "/ICSLogin/?url=" : "/nesp/app/plogin?target=") + Uri.EscapeDataString(site + request.Path));
        }
    }

    void SignIn(HttpContext context)
    {
        string session = Guid.NewGuid().ToString("N");
        lock (m_Sessions)
        {
            m_Sessions.Add(session);
        }
        context.Response.Cookies.Append(SessionCookie, session, new CookieOptions { Path = "/" });
    }
}
