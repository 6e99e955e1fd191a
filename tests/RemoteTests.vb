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

    <Fact>
    Public Sub AnIPv4AddressGivesItsAdaptersMac()
        Dim nic As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().First(Function(n) n.GetPhysicalAddress().GetAddressBytes().Any(Function(b) b <> 0) AndAlso n.GetIPProperties().UnicastAddresses.Any(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork))
        Dim address As String = nic.GetIPProperties().UnicastAddresses.First(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork).Address.ToString()
        Assert.Equal(ProgramWindow.ColonMac(nic), Retrieve(address))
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

    <Fact>
    Public Sub ThisComputersNameGivesTheMacOfItsLastIPEnabledAdapter()
        Dim last As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().Last(Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso n.GetIPProperties().UnicastAddresses.Count > 0 AndAlso n.GetPhysicalAddress().GetAddressBytes().Length > 0)
        Dim b As Byte() = last.GetPhysicalAddress().GetAddressBytes()
        ProgramWindow.ClickLink(detail.LinkLabel2)
        ProgramWindow.ClickLink(detail.LinkLabel_get_mac_domain)
        Assert.Equal(ProgramWindow.ColonMac(last), detail.TextBox_domain_mac.Text)

        ProgramWindow.ClickLink(detail.LinkLabel_compute_mac)
        Assert.Equal(b(2).ToString("X2") & "FF", detail.ipv6_set06.Text)
        Assert.Equal(b(4).ToString("X2") & b(5).ToString("X2"), detail.ipv6_set08.Text)
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub AnotherComputersNameSaysInvalidInput()
        Assert.Equal("", Retrieve("otherhost"))
        Assert.StartsWith("Invalid Input : otherhost", Assert.Single(program.Messages))
    End Sub
End Class
