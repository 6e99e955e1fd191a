' Lists the machine's network adapters and turns a MAC address into an EUI-64 interface identifier
' for an IPv6 address. Adapter rows in ListView1 carry colon-separated MACs. Clicking a row, or
' computing from a MAC looked up by host name or IPv4 address, feeds mac_toipv6_compute. That
' method writes each conversion step into ListView2 and fills the last four IPv6 group boxes plus
' the prefix box, which the copy button later joins into one address. Reference rows from
' special_addresses.xml, if the file exists, are bound to a combo box on load.
Imports System.Net.NetworkInformation
Public Class network_card_detail
    ''' <summary>
    ''' Holds the table read from special_addresses.xml; it stays the combo box's data source after
    ''' loading.
    ''' </summary>
    Dim ds As New DataSet
    Private Sub network_card_detail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        display_detail_listview()
        Dim load_path As String = Application.StartupPath & "\special_addresses.xml"

        If IO.File.Exists(load_path) Then
            ds.ReadXml(load_path)
            ' Only the file's first table is used; each entry shows its ipadd column, and
            ' selecting it exposes its description column as SelectedValue.
            Me.ComboBox_reference.DataSource = ds.Tables(0).DefaultView
            Me.ComboBox_reference.DisplayMember = "ipadd"
            Me.ComboBox_reference.ValueMember = "description"
            Me.TextBox_reference.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Inserts a colon after every second character of the filtered input but never after the last,
    ''' so "001A2B3C4D5E" becomes "00:1A:2B:3C:4D:5E" and "ABC" becomes "AB:C"; empty input gives an
    ''' empty string.
    ''' </summary>
    Function convert_to_real_mac(ByVal input As String) As String
        convert_to_real_mac = ""
        input = GetMacAddressClass.string_filter(input)
        If input.Length > 0 Then
            If input.Contains(":") Then
            Else
                Dim last_index As Integer = input.Length - 1
                Dim inc_result As Integer = 0
                For index = 0 To last_index
                    convert_to_real_mac += input(index)
                    ' inc_result is 1 exactly when the current character is the second of its
                    ' pair, which triggers the colon and restarts the count.
                    If (inc_result = 1) And Not (index = last_index) Then
                        convert_to_real_mac += ":"
                        inc_result = 0
                    Else
                        inc_result += 1
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Same grouping as convert_to_real_mac but in blocks of four, so "00000010" reads "0000:0010";
    ''' the hex step later splits on these colons, so each block must stay four bits long.
    ''' </summary>
    Function convert_to_readable_bin_mac(ByVal input As String) As String
        convert_to_readable_bin_mac = ""
        If input.Length > 0 Then
            Dim last_index As Integer = input.Length - 1
            Dim inc_result As Integer = 0
            For index = 0 To last_index
                convert_to_readable_bin_mac += input(index)
                If (inc_result = 3) And Not (index = last_index) Then
                    convert_to_readable_bin_mac += ":"
                    inc_result = 0
                Else
                    inc_result += 1
                End If
            Next
        End If
    End Function
    Sub display_detail_listview()


        Dim netCards() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()

        With Me.ListView1
            ' Clear removes the columns as well as the items, so re-adding them on every call does
            ' not duplicate them.
            .Clear()
            .Columns.Add("Name", 150)
            .Columns.Add("Mac Address", 150)
            .Columns.Add("ipv4", 50)
            .Columns.Add("ipv6", 50)
            .Columns.Add("Description", 250)

        End With

        For Each adapter As NetworkInterface In netCards
            With Me.ListView1
                .BeginUpdate()
                Dim lvi As New ListViewItem(adapter.Name)
                ' PhysicalAddress.ToString gives bare hex digits, so colons are added here,
                ' producing the form that mac_toipv6_compute splits on.
                lvi.SubItems.Add(convert_to_real_mac(adapter.GetPhysicalAddress().ToString))
                ' The IPv4 and IPv6 columns show the Boolean text True or False returned by
                ' Supports.
                lvi.SubItems.Add(adapter.Supports(NetworkInterfaceComponent.IPv4).ToString())
                lvi.SubItems.Add(adapter.Supports(NetworkInterfaceComponent.IPv6).ToString())
                lvi.SubItems.Add(adapter.Description)
                .Items.Add(lvi)
                .EndUpdate()

            End With

        Next

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

        Dim input_mac As String = Me.ListView1.SelectedItems(0).SubItems(1).Text.Trim

        mac_toipv6_compute(input_mac)
    End Sub

    Private Sub mac_toipv6_compute(ByVal mac As String)
        With Me.ListView2
            ' The result list is rebuilt on each run so rows from an earlier MAC do not remain.
            .Clear()
            .Columns.Add("Name", 150)
            .Columns.Add("Detail", 500)
        End With

        If mac.Length > 0 Then


            Dim mac_arry As String() = mac.Split(":")
            ' Six or eight groups, each starting with two hex digits, are needed; other input is refused.
            If Not (mac_arry.Count = 6 OrElse mac_arry.Count = 8) OrElse mac_arry.Any(Function(g) g.Length < 2 OrElse Not (Uri.IsHexDigit(g(0)) AndAlso Uri.IsHexDigit(g(1)))) Then
                MsgBox("Invalid Input : " & mac, MsgBoxStyle.Information)
                Return
            End If
            ' A 48-bit MAC is widened by inserting FF FE in the middle, so 00:1A:2B:3C:4D:5E
            ' becomes 00 1A 2B FF FE 3C 4D 5E; eight groups are taken as already 64 bits.
            If mac_arry.Count = 6 Then
                Call Add_items("Specification", "48 Bits")
                mac_arry = convert48bitsto64bitsmac(mac_arry)
                Dim mac_str As String = ""
                For Each item In mac_arry
                    mac_str += item

                Next
                Call Add_items("Converted to 64 Bits", convert_to_real_mac(mac_str))
            ElseIf mac_arry.Count = 8 Then
                Call Add_items("MAC Specification", "64 Bits")

            End If

            Dim text As String = ""
            For Each item In mac_arry
                ' Only the first two characters of each group are converted; the later four-bit
                ' regrouping expects each hex digit to yield four bits, giving 64 bits for eight
                ' groups.
                text += IntHexBin_converter.HexToBin(item(0).ToString)
                text += IntHexBin_converter.HexToBin(item(1).ToString)
            Next
            Call Add_items("Binary", convert_to_readable_bin_mac(text))

            Dim sb As Array = text.ToCharArray()
            If Me.RadioButton_0.Checked Then
                ' Index 6 is the seventh bit of the first byte, the EUI-64 universal/local bit;
                ' the radio buttons set it to a fixed value rather than inverting it, so a first
                ' byte of 00 becomes 02 when 1 is chosen.
                sb(6) = "0"
            Else
                sb(6) = "1"
            End If
            Dim eui64_bin_change As String = ""
            For Index = 0 To sb.Length - 1
                eui64_bin_change += (sb(Index))
            Next
            Call Add_items("EUI-64 Binary ", convert_to_readable_bin_mac(eui64_bin_change))

            'CODE TO CONVERT EUI64 BIN MAC TO HEX BYTES ARRAY
            Dim eui64_bin_mac As String() = convert_to_readable_bin_mac(eui64_bin_change).Split(":")

            ' Each four-bit block becomes one hex digit, giving sixteen digits without separators,
            ' such as 021A2BFFFE3C4D5E.
            Dim eui64_hex_mac As String = ""
            For Index = 0 To eui64_bin_mac.Length - 1
                eui64_hex_mac += IntHexBin_converter.BinToHex(eui64_bin_mac(Index))
            Next

            Dim eui64_real_mac As String = convert_to_real_mac(eui64_hex_mac)

            Call Add_items("EUI-64 MAC", eui64_real_mac)


            ' The sixteen digits are cut into four groups of four for the address's last 64 bits,
            ' and the prefix length is shown with a leading slash.
            Me.ipv6_set05.Text = String.Format("{0}{1}{2}{3}", eui64_hex_mac(0), eui64_hex_mac(1), eui64_hex_mac(2), eui64_hex_mac(3))
            Me.ipv6_set06.Text = String.Format("{0}{1}{2}{3}", eui64_hex_mac(4), eui64_hex_mac(5), eui64_hex_mac(6), eui64_hex_mac(7))
            Me.ipv6_set07.Text = String.Format("{0}{1}{2}{3}", eui64_hex_mac(8), eui64_hex_mac(9), eui64_hex_mac(10), eui64_hex_mac(11))
            Me.ipv6_set08.Text = String.Format("{0}{1}{2}{3}", eui64_hex_mac(12), eui64_hex_mac(13), eui64_hex_mac(14), eui64_hex_mac(15))
            Me.ipv6_set09.Text = "/" & Me.TextBox_subnet_prefix.Text


        Else
            MsgBox("nothing todo", MsgBoxStyle.Information)
        End If
    End Sub


    Function convert48bitsto64bitsmac(ByVal mac_array As String()) As String()

        ' Expects exactly six groups and returns eight, with FF and FE placed between the third
        ' and fourth input groups.
        Dim rep(7) As String
        rep(0) = mac_array(0)
        rep(1) = mac_array(1)
        rep(2) = mac_array(2)
        rep(3) = "FF"
        rep(4) = "FE"
        rep(5) = mac_array(3)
        rep(6) = mac_array(4)
        rep(7) = mac_array(5)
        Return rep


    End Function

    ''' <summary>
    ''' Appends one name/detail row to ListView2, which mac_toipv6_compute has already cleared and
    ''' given its two columns.
    ''' </summary>
    Sub Add_items(ByVal name As String, ByVal desc As String)
        With Me.ListView2
            .BeginUpdate()
            Dim lvi As New ListViewItem(name)
            lvi.SubItems.Add(desc)
            .Items.Add(lvi)
            .EndUpdate()

        End With
    End Sub


    Private Sub Button_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_copy.Click

        ' The ninth box already begins with "/", so it follows the eighth group without a colon,
        ' as in ...:FE3C:4D5E/64; the text is uppercased before copying.
        Dim ipv6_address As String = String.Format("{0}:{1}:{2}:{3}:{4}:{5}:{6}:{7}{8}", ipv6_set01.Text, ipv6_set02.Text, ipv6_set03.Text, ipv6_set04.Text, ipv6_set05.Text, ipv6_set06.Text, ipv6_set07.Text, ipv6_set08.Text, ipv6_set09.Text)
        My.Computer.Clipboard.SetText(ipv6_address.ToUpper)

    End Sub

    Private Sub ComboBox_reference_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_reference.SelectedIndexChanged
        Try
            ' If SelectedValue is Nothing, ToString throws and the empty Catch leaves the text box
            ' unchanged.
            Dim selected As String = ComboBox_reference.SelectedValue.ToString
            TextBox_reference.Text = selected

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Const url As String = "http://en.wikipedia.org/wiki/IPv6_address"
        Try
            ' Any exception from Process.Start is discarded, so a failed launch shows no message.
            Process.Start(url)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim computer_name As String = My.Computer.Name
        Me.TextBox_target.Text = computer_name
    End Sub

    Private Sub LinkLabel_get_mac_domain_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_get_mac_domain.LinkClicked
        Dim input_target As String = TextBox_target.Text

        Dim target_array() As String = input_target.Split(".")
        ' Exactly four dot-separated parts are treated as an IPv4 address; anything else goes to
        ' the computer-name lookup.
        If target_array.Count = 4 Then
            TextBox_domain_mac.Text = GetMacAddressClass.GetMacAddress(TextBox_target.Text.Trim)

        Else
            TextBox_domain_mac.Text = GetMacAddressClass.GetMacAddress_ByComputer_name(TextBox_target.Text.Trim)

        End If

    End Sub

    Private Sub LinkLabel_compute_mac_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_compute_mac.LinkClicked
        ' The looked-up MAC goes through the same validation and conversion as a clicked adapter
        ' row.
        mac_toipv6_compute(TextBox_domain_mac.Text)
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click

        If ListView2.SelectedItems.Count = 0 Then
            Return
        End If
        ' Copies the Detail column of the first selected row in uppercase.
        Dim clip As String = ListView2.SelectedItems.Item(0).SubItems(1).Text.Trim
        My.Computer.Clipboard.SetText(clip.ToUpper)
    End Sub
End Class
