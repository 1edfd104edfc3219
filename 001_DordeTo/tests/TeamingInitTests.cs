/*
 * Checks how Init rewrites the service URL even when connecting fails and no service is made.
 */
using System.Net;
using System.Net.Sockets;
using DordeTo;
using Xunit;

public class TeamingInitTests
{
    /// <summary>
    /// Port 0 lets the system pick a free port, and stopping the listener leaves nothing listening
    /// on it.
    /// </summary>
    static int ClosedPort()
    {
        TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        listener.Start();
        int port = ((IPEndPoint)listener.LocalEndpoint).Port;
        listener.Stop();
        return port;
    }

    [Fact]
    public void InitWithNothingListeningGivesConnectErrorAndTheServicePath()
    {
        int port = ClosedPort();

        Teaming bare = new Teaming();
        Assert.Equal(Teaming.ERROR_WEB_CONNECT, bare.Init("http://127.0.0.1:" + port, "u", "p"));
        // A bare host gets "/ssf/ws/TeamingServiceV1" appended and the Facade?wsdl path is
        // replaced by it, while any other path stays as given.
        Assert.Equal("http://127.0.0.1:" + port + "/ssf/ws/TeamingServiceV1", bare.URL);
        Assert.Null(bare.Service);

        Teaming facade = new Teaming();
        Assert.Equal(Teaming.ERROR_WEB_CONNECT, facade.Init("http://127.0.0.1:" + port + "/ssf/ws/Facade?wsdl", "u", "p"));
        Assert.Equal("http://127.0.0.1:" + port + "/ssf/ws/TeamingServiceV1", facade.URL);

        Teaming other = new Teaming();
        other.Init("http://127.0.0.1:" + port + "/teaming/ws", "u", "p");
        Assert.Equal("http://127.0.0.1:" + port + "/teaming/ws", other.URL);
    }
}
