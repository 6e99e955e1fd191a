Imports System.Net.Sockets

''' <summary>The Remote tab: fetching a MAC address by IPv4 address or by computer name.</summary>
Public Class RemoteTests
    Implements IDisposable

    Private ReadOnly program As New ProgramWindow()
    Private ReadOnly detail As network_card_detail = program.Open()

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Dispose()
    End Sub

    Private Function Retrieve(ByVal target As String) As String
        detail.TextBox_target.Text = target
        ProgramWindow.ClickLink(detail.LinkLabel_get_mac_domain)
        Return detail.TextBox_domain_mac.Text
    End Function

    Private Shared Function ColonMac(ByVal nic As NetworkInterface) As String
        Return String.Join(":", nic.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
    End Function

    <Fact>
    Public Sub AnIPv4AddressGivesItsAdaptersMac()
        Dim nic As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().First(Function(n) n.GetPhysicalAddress().GetAddressBytes().Any(Function(b) b <> 0) AndAlso n.GetIPProperties().UnicastAddresses.Any(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork))
        Dim address As String = nic.GetIPProperties().UnicastAddresses.First(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork).Address.ToString()
        Assert.Equal(ColonMac(nic), Retrieve(address))
        Assert.Equal("00:00:00:00:00:00", Retrieve("127.0.0.1"))
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub AnIPv4AddressInNoTableGivesNothing()
        Assert.Equal("", Retrieve("127.0.0.2"))
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub ABadIPv4AddressSaysInvalidInput()
        Assert.Equal("", Retrieve("999.1.1.1"))
        Assert.StartsWith("Invalid Input : 999.1.1.1", Assert.Single(program.Messages))
    End Sub
End Class
