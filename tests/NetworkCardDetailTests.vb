Imports System.Net.Sockets

''' <summary>The jobs of the main window, each driven through its controls.</summary>
Public Class NetworkCardDetailTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets a new window and an empty
    ''' Messages list.
    ''' </summary>
    Private ReadOnly program As New ProgramWindow()
    ''' <summary>
    ''' Open builds the main form through the application's own OnCreateMainForm, shows it, and
    ''' returns the one network_card_detail placed on it.
    ''' </summary>
    Private ReadOnly detail As network_card_detail = program.Open()

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Dispose()
    End Sub

    Private Function ResultRows() As String()
        ' Turns each result row into "text=first subitem" so that the whole of ListView2 can be
        ' compared in one assert.
        Return detail.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
    End Function

    Private Function AddressFields() As String
        ' The four interface-ID groups and the prefix field, for example "021A 2BFF FE3C 4D5E
        ' /64".
        Return String.Join(" ", detail.ipv6_set05.Text, detail.ipv6_set06.Text, detail.ipv6_set07.Text, detail.ipv6_set08.Text, detail.ipv6_set09.Text)
    End Function

    Private Sub ComputeNow(ByVal mac As String)
        detail.TextBox_domain_mac.Text = mac
        ' Raises LinkClicked directly, as a click does, so no mouse or focus is needed.
        ProgramWindow.ClickLink(detail.LinkLabel_compute_mac)
    End Sub

    <Fact>
    Public Sub TheStartShowsNetworkCardDetailInTheMainWindow()
        ' Run takes the application's own startup path instead of Open. 300 ms after Startup, a
        ' timer records the adapter count, checks that the control fills the form's client area,
        ' and closes the last open form so that Run returns.
        Using start As New ProgramWindow()
            Dim listed As Integer = -1
            AddHandler start.Startup, Sub()
                                          Dim closer As New Timer With {.Interval = 300, .Enabled = True}
                                          AddHandler closer.Tick, Sub()
                                                                      closer.Stop()
                                                                      listed = start.Window().ListView1.Items.Count
                                                                      Assert.Equal(DockStyle.Fill, start.Window().Dock)
                                                                      Assert.Equal(start.Window().Size, Application.OpenForms.Cast(Of Form)().Last().ClientSize)
                                                                      Application.OpenForms.Cast(Of Form)().Last().Close()
                                                                  End Sub
                                      End Sub
            start.Run(New String() {})
            ' listed starts at -1, so this fails if the timer never got to the count.
            Assert.Equal(NetworkInterface.GetAllNetworkInterfaces().Length, listed)
        End Using
    End Sub

    <Fact>
    Public Sub TheLocalTabListsEachAdapterWithItsColonMac()
        Dim nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        ' Each row of ListView1 joined with "|" over all its subitems: name, colon MAC, IPv4 and
        ' IPv6 support as True or False, and description, in the order GetAllNetworkInterfaces
        ' returns them.
        Dim rows = detail.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
        Dim expected = nics.Select(Function(n) String.Join("|", n.Name, ProgramWindow.ColonMac(n), n.Supports(NetworkInterfaceComponent.IPv4).ToString(), n.Supports(NetworkInterfaceComponent.IPv6).ToString(), n.Description))
        Assert.Equal(expected, rows)
    End Sub

    <Fact>
    Public Sub ClickingAnAdapterComputesItsLinkLocalAddress()
        ' Picks the first adapter with a six-byte address.
        Dim nic As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().First(Function(n) n.GetPhysicalAddress().GetAddressBytes().Length = 6)
        Dim b As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
        Dim row As ListViewItem = detail.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = nic.Name)
        row.Selected = True
        ' Setting Selected raises no Click, so OnClick is invoked directly.
        ProgramWindow.Raise(detail.ListView1, "OnClick", EventArgs.Empty)

        Assert.Equal({"Specification", "Converted to 64 Bits", "Binary", "EUI-64 Binary ", "EUI-64 MAC"}, detail.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        ' The first byte has its 2 bit set, and FF FE sit between bytes 2 and 3. For example,
        ' 00:1A:2B:3C:4D:5E gives "021A 2BFF FE3C 4D5E".
        Dim id As String = (b(0) Or 2).ToString("X2") & b(1).ToString("X2") & " " & b(2).ToString("X2") & "FF FE" & b(3).ToString("X2") & " " & b(4).ToString("X2") & b(5).ToString("X2")
        Assert.Equal(id & " /64", AddressFields())
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub ClickingAnAdapterWithoutMacSaysNothingTodo()
        Dim row As ListViewItem = detail.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "")
        row.Selected = True
        ProgramWindow.Raise(detail.ListView1, "OnClick", EventArgs.Empty)
        Assert.Equal({"nothing todo"}, program.Messages)
        Assert.Empty(detail.ListView2.Items)
    End Sub

    <Fact>
    Public Sub TheOptionsSetThe7thBitAndTheSubnetPrefix()
        ' Lower-case input is accepted and shown upper-cased. By default the 7th bit is set, so 00
        ' becomes 02.
        ComputeNow("00:1a:2b:3c:4d:5e")
        Assert.Equal({"Specification=48 Bits", "Converted to 64 Bits=00:1A:2B:FF:FE:3C:4D:5E",
                      "Binary=0000:0000:0001:1010:0010:1011:1111:1111:1111:1110:0011:1100:0100:1101:0101:1110",
                      "EUI-64 Binary =0000:0010:0001:1010:0010:1011:1111:1111:1111:1110:0011:1100:0100:1101:0101:1110",
                      "EUI-64 MAC=02:1A:2B:FF:FE:3C:4D:5E"}, ResultRows())
        Assert.Equal("021A 2BFF FE3C 4D5E /64", AddressFields())

        ' With RadioButton_0 checked the bit is cleared, so 02 becomes 00, and the prefix box
        ' value shows as /48.
        detail.RadioButton_0.Checked = True
        detail.TextBox_subnet_prefix.Text = "48"
        ComputeNow("02:1A:2B:3C:4D:5E")
        Assert.Equal("001A 2BFF FE3C 4D5E /48", AddressFields())
    End Sub

    <Fact>
    Public Sub TheClipboardButtonCopiesTheWholeAddress()
        ComputeNow("00:1A:2B:3C:4D:5E")
        detail.Button_copy.PerformClick()
        ' The copied address puts FE80 and three 0000 groups before the four ID groups, joins them
        ' with colons and adds the prefix after a slash.
        Assert.Equal("FE80:0000:0000:0000:021A:2BFF:FE3C:4D5E/64", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub TheResultMenuCopiesTheSelectedRowsDetail()
        ComputeNow("00:1A:2B:3C:4D:5E")
        ' With no result row selected the menu item copies nothing, so "before" stays on the
        ' clipboard.
        Clipboard.SetText("before")
        detail.CopyToClipboardToolStripMenuItem.PerformClick()
        Assert.Equal("before", Clipboard.GetText())

        ' Row 4 is the "EUI-64 MAC" row.
        detail.ListView2.Items(4).Selected = True
        detail.CopyToClipboardToolStripMenuItem.PerformClick()
        Assert.Equal("02:1A:2B:FF:FE:3C:4D:5E", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub TheReferenceTabShowsTheChosenAddressesDescription()
        ' Nothing is chosen at first, so the description is empty. The combo items are DataRowView
        ' rows whose "ipadd" column holds the address range.
        Assert.Equal("", detail.TextBox_reference.Text)
        Dim choices As String() = detail.ComboBox_reference.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("ipadd"))).ToArray()
        Assert.Contains("::1/128", choices)
        ' Changing SelectedIndex alone fills TextBox_reference with that range's description.
        detail.ComboBox_reference.SelectedIndex = Array.IndexOf(choices, "fe80::/10")
        Assert.StartsWith("Link-local", detail.TextBox_reference.Text)
    End Sub

    <Fact>
    Public Sub TheLearnMoreLinkGoesOnWithoutABrowser()
        ' No message box may appear when the learn-more link is clicked.
        ProgramWindow.ClickLink(detail.LinkLabel1)
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub GetThisComputerNamePutsItInTheTarget()
        ProgramWindow.ClickLink(detail.LinkLabel2)
        Assert.Equal(Environment.MachineName, detail.TextBox_target.Text)
    End Sub

    <Fact>
    Public Sub ComputeNowTakesA64BitMac()
        ' Eight pairs count as 64 bits. The results show no FFFE inserted, no "Converted to 64
        ' Bits" row, a "MAC Specification" row, and a change to the 7th bit only.
        ComputeNow("00:1A:2B:3C:4D:5E:6F:70")
        Assert.Equal({"MAC Specification=64 Bits",
                      "Binary=0000:0000:0001:1010:0010:1011:0011:1100:0100:1101:0101:1110:0110:1111:0111:0000",
                      "EUI-64 Binary =0000:0010:0001:1010:0010:1011:0011:1100:0100:1101:0101:1110:0110:1111:0111:0000",
                      "EUI-64 MAC=02:1A:2B:3C:4D:5E:6F:70"}, ResultRows())
        Assert.Equal("021A 2B3C 4D5E 6F70 /64", AddressFields())
    End Sub

    <Fact>
    Public Sub ComputeNowRefusesAMacItCannotRead()
        ' Dashes, a one-digit pair and a non-hex digit are each refused with "Invalid Input : "
        ' plus the text, one message apiece. After these refusals the ID fields read FFFF.
        For Each mac As String In {"02-FC-00-00-00-01", "2:FC:00:00:00:01", "02:FC:00:00:00:0G"}
            ComputeNow(mac)
            Assert.Equal("Invalid Input : " & mac, program.Messages.Last())
        Next
        Assert.Equal(3, program.Messages.Count)
        Assert.Equal("FFFF FFFF FFFF FFFF /64", AddressFields())
    End Sub

    Private Function Retrieve(ByVal target As String) As String
        ' Puts the target in place, clicks the get-MAC link and returns whatever landed in the MAC
        ' box.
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
    Public Sub AnIPv4AddressThatDoesNotAnswerSaysInvalidInput()
        Assert.Equal("", Retrieve("127.0.0.2"))
        Assert.StartsWith("Invalid Input : 127.0.0.2", Assert.Single(program.Messages))
    End Sub

    <Fact>
    Public Sub ABadIPv4AddressSaysInvalidInput()
        ' 999 lies outside an octet's 0 to 255, so the text is not a valid IPv4 address.
        Assert.Equal("", Retrieve("999.1.1.1"))
        Assert.StartsWith("Invalid Input : 999.1.1.1", Assert.Single(program.Messages))
    End Sub

    <Fact>
    Public Sub ThisComputersNameGivesTheMacOfItsLastIPEnabledAdapter()
        ' This computer's name goes through the WMI adapter query, which lists adapters that are
        ' up, have an address and have a MAC, in interface order. The expected MAC is therefore
        ' the last adapter matching that same filter.
        Dim last As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().Last(Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso n.GetIPProperties().UnicastAddresses.Count > 0 AndAlso n.GetPhysicalAddress().GetAddressBytes().Length > 0)
        Dim b As Byte() = last.GetPhysicalAddress().GetAddressBytes()
        ProgramWindow.ClickLink(detail.LinkLabel2)
        ProgramWindow.ClickLink(detail.LinkLabel_get_mac_domain)
        Assert.Equal(ProgramWindow.ColonMac(last), detail.TextBox_domain_mac.Text)

        ' Computing from the retrieved MAC: set06 holds byte 2 then FF, and set08 holds bytes 4
        ' and 5, neither of which the 7th bit touches.
        ProgramWindow.ClickLink(detail.LinkLabel_compute_mac)
        Assert.Equal(b(2).ToString("X2") & "FF", detail.ipv6_set06.Text)
        Assert.Equal(b(4).ToString("X2") & b(5).ToString("X2"), detail.ipv6_set08.Text)
        Assert.Empty(program.Messages)
    End Sub

    <Fact>
    Public Sub AnotherComputersNameSaysInvalidInput()
        ' Any name other than this machine, "localhost" or "." makes the searcher throw, which the
        ' window reports as Invalid Input.
        Assert.Equal("", Retrieve("otherhost"))
        Assert.StartsWith("Invalid Input : otherhost", Assert.Single(program.Messages))
    End Sub
End Class
