Imports System.IO
Imports gwxl2007
Imports Xunit

Public Class LoadingTests

    <Fact>
    Public Sub OnConnectionReadsTheIntegrationStateAndInstallsTheXlamOnce()
        ' The first Load installs the missing xlam and shows one prompt, answered OK. The second
        ' Load shows no further prompt.
        Dim host As New AddInHost(installed:=False)
        host.Answer("OK")
        host.Load()
        Assert.Equal("ON", IntState)
        Assert.True(File.Exists(Path.Combine(host.XlStart, "gwxl2007.xlam")))
        Assert.Single(host.Prompts)
        host.Load()
        Assert.Single(host.Prompts)

        ' Three ways lead to OFF: the ini value, the GW_INTEGRATION variable, and an Excel version
        ' of 11.0 instead of the stub's 12.0.
        host = New AddInHost(iniState:="OFF")
        host.Load()
        Assert.Equal("OFF", IntState)
        host = New AddInHost()
        Environment.SetEnvironmentVariable("GW_INTEGRATION", "OFF")
        host.Load()
        Assert.Equal("OFF", IntState)
        host = New AddInHost()
        host.App.Version = "11.0"
        host.Load()
        Assert.Equal("OFF", IntState)
    End Sub

End Class
