Imports System.Threading
Imports System.Web.Services.Protocols

''' <summary>The echo service stand-in (stubs/echoservice), started on a free loopback port in a folder of its own.</summary>
Public Class EchoServer
    Implements IDisposable

    ''' <summary>
    ''' A new random folder under the temp path becomes the service's working folder, so the
    ''' uses.xml that echo_uses writes lands where the tests can read and later delete it.
    ''' </summary>
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly port As Integer
    Private ReadOnly server As Process

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' Binding to port 0 lets the system pick a free loopback port, and the probe is stopped at
        ' once so that the service can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' Runs echoservice.exe from the test output folder under mono, with the port and the pass
        ' "secret" that the tests send. The path is quoted so that spaces in it survive.
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(Application.StartupPath, "echoservice.exe") & """ " & port & " secret") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Folder}
        server = Process.Start(start)
        ' The service prints its address only after listener.Start, so this read blocks until it
        ' listens and no request can arrive earlier.
        server.StandardOutput.ReadLine() ' it says where it listens once it does
    End Sub

    Public Function Url(ByVal path As String) As String
        ' The service answers on every path, so the path only has to be the one each client would
        ' use.
        Return "http://localhost:" & port & "/" & path
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is needed because the service loops on GetContext without end. The folder, with
        ' uses.xml in it, is deleted afterwards.
        server.Kill()
        server.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>Both SOAP clients, pointed at the stand-in.</summary>
Public Class EchoServiceTests
    Implements IClassFixture(Of EchoServer)

    ''' <summary>
    ''' One EchoServer serves every test here through IClassFixture, so downloads counted under an
    ''' app name last across tests. The wrong-pass test fails before any list is touched, so the
    ''' count of 2 holds in any test order.
    ''' </summary>
    Private ReadOnly server As EchoServer

    Public Sub New(ByVal server As EchoServer)
        Me.server = server
    End Sub

    <Fact>
    Public Sub TheLocalClientGreetsAndHandsOnTheUses()
        ' HelloWorld is answered before the pass is checked, so it needs none.
        Dim client As New local_echo_uses.echoservice With {.Url = server.Url("briroza/echoservice.asmx")}
        Assert.Equal("Hello World", client.HelloWorld())

        Dim uses As New DataSet("uses")
        uses.Tables.Add("use").Columns.Add("app")
        uses.Tables("use").Rows.Add("compute_ipv6")
        ' echo_uses merges this DataSet into the one the service holds and rewrites uses.xml in
        ' its working folder, which is server.Folder.
        client.echo_uses(uses, "secret")
        Dim kept As New DataSet()
        kept.ReadXml(IO.Path.Combine(server.Folder, "uses.xml"))
        Assert.Equal("compute_ipv6", kept.Tables("use").Rows(0)("app"))
    End Sub

    <Fact>
    Public Sub TheBrirozaClientCountsDownloadsAndWhereFrom()
        Dim client As New briroza_echoservice.echoservice With {.Url = server.Url("echoservice.asmx")}
        Assert.Equal("Hello World", client.HelloWorld())
        client.donationware_download("counted", "secret")
        client.donationware_download("counted", "secret")
        Assert.Equal(2, client.donationware_download_total("counted", "secret"))
        Assert.Matches("^(127\.0\.0\.1|::1): 2$", client.donationware_download_countries("counted", "secret"))

        Dim completed As briroza_echoservice.donationware_download_totalCompletedEventArgs = Nothing
        Dim done As New ManualResetEvent(False)
        ' The Completed event of the async call sets a ManualResetEvent that is awaited for up to
        ' 10 seconds. No download is added in between, so the total is still 2.
        AddHandler client.donationware_download_totalCompleted, Sub(sender, e)
                                                                     completed = e
                                                                     done.Set()
                                                                 End Sub
        client.donationware_download_totalAsync("counted", "secret")
        Assert.True(done.WaitOne(10000))
        Assert.Equal(2, completed.Result)
    End Sub

    <Fact>
    Public Sub AWrongPassIsASoapFault()
        Dim client As New briroza_echoservice.echoservice With {.Url = server.Url("echoservice.asmx")}
        ' A wrong pass makes the service throw, and it answers with status 500 and a soap:Client
        ' Fault, which the client raises as SoapException.
        Assert.Throws(Of SoapException)(Sub() client.donationware_download_total("counted", "wrong"))
    End Sub
End Class
