// Stand-in servers for the services DordeTo talks to, which can't be had here: a Teaming SOAP web
// service (TeamingServer.cs) and a DimDim conferencing server (DimDimServer.cs). Each keeps real
// state, seeded from the data files beside this one.
// A sign-in front (SignInFront.cs) may stand before the Teaming server, and it may be served over https.
//   dotnet Servers.dll --teaming-port 8080 [--page-size 50] [--teaming-data file.json] [--front ichain|nam] [--teaming-cert cert.pem]
//                      [--dimdim-port 8443 --dimdim-cert cert.pem]
using System.Security.Cryptography.X509Certificates;
using System.Text.Json;

Dictionary<string, string> options = new();
for (int i = 0; i + 1 < args.Length; i += 2)
{
    options[args[i].TrimStart('-')] = args[i + 1];
}
string dataDir = AppContext.BaseDirectory;

WebApplicationBuilder builder = WebApplication.CreateBuilder();
builder.Logging.ClearProviders();
X509Certificate2 certificate = options.TryGetValue("dimdim-port", out string dimdimPort)
    ? DimDimServer.MakeCertificate(options.GetValueOrDefault("dimdim-cert", Path.Combine(dataDir, "dimdim-cert.pem")), "DimDim stand-in") : null;
X509Certificate2 teamingCertificate = options.TryGetValue("teaming-cert", out string teamingCert)
    ? DimDimServer.MakeCertificate(teamingCert, "Teaming stand-in") : null;
builder.WebHost.ConfigureKestrel(kestrel =>
{
    if (certificate != null)
    {
        kestrel.ListenLocalhost(int.Parse(dimdimPort), listen => listen.UseHttps(certificate));
    }
    if (options.TryGetValue("teaming-port", out string teamingPort))
    {
        kestrel.Listen(System.Net.IPAddress.Loopback, int.Parse(teamingPort), listen =>
        {
            if (teamingCertificate != null)
            {
                listen.UseHttps(teamingCertificate);
            }
        });
    }
});
WebApplication app = builder.Build();

if (options.ContainsKey("teaming-port"))
{
    TeamingServer teaming = new(JsonDocument.Parse(File.ReadAllText(options.GetValueOrDefault("teaming-data", Path.Combine(dataDir, "teaming-data.json")))).RootElement,
        int.Parse(options.GetValueOrDefault("page-size", "50")));
    if (options.TryGetValue("front", out string front))
    {
        app.Use(new SignInFront(front, teaming.KnownUser).Handle);
    }
    app.MapPost("/ssf/ws/TeamingServiceV1", teaming.Handle);
    app.MapPost("/ssf/s/portalLogin", teaming.PortalLogin);
}

if (certificate != null)
{
    new DimDimServer(JsonDocument.Parse(File.ReadAllText(Path.Combine(dataDir, "dimdim-data.json"))).RootElement, "https://localhost:" + dimdimPort).Map(app);
}

app.Run();
