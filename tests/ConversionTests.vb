''' <summary>The calls that convert and list, and the rules the window's jobs rest on.</summary>
Public Class ConversionTests

    ''' <summary>
    ''' Shared by the conversion tests, whose convert_ methods are called straight on this
    ''' network_card_detail without any form being opened or shown.
    ''' </summary>
    Private ReadOnly detail As New network_card_detail()

    <Fact>
    Public Sub ThisComputersMacsAndDescriptionsAsText()
        ' The expected text lists every interface, not only the IP-enabled ones. Each gives its
        ' PhysicalAddress.ToString form (hex digits with no separators), a newline, its
        ' description and another newline, and the whole list then goes through string_filter, so
        ' GetThisComputerMACAddress must return exactly that filtered listing.
        Dim text As String = GetMacAddressClass.GetThisComputerMACAddress()
        Dim listed As String = String.Concat(NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) n.GetPhysicalAddress().ToString() & Environment.NewLine & n.Description & Environment.NewLine))
        Assert.Equal(GetMacAddressClass.string_filter(listed), text)
    End Sub

    <Fact>
    Public Sub IntHexAndBinaryConvertBothWays()
        ' Round trips over 0 to 15, the one-hex-digit range. IntToBin pads to four digits, so 5
        ' gives "0101". HexToBin takes lower case ("a" gives "1010") and does not cut longer
        ' values: "400", which is 1024, gives eleven digits.
        For i As Integer = 0 To 15
            Assert.Equal(i, IntHexBin_converter.BinToInt(IntHexBin_converter.IntToBin(i)))
            Assert.Equal(i, IntHexBin_converter.HexToInt(IntHexBin_converter.IntToHex(i)))
        Next
        Assert.Equal("0101", IntHexBin_converter.IntToBin(5))
        Assert.Equal("FF", IntHexBin_converter.IntToHex(255))
        Assert.Equal("1010", IntHexBin_converter.HexToBin("a"))
        Assert.Equal("10000000000", IntHexBin_converter.HexToBin("400"))
        Assert.Equal("E", IntHexBin_converter.BinToHex("1110"))
    End Sub

    <Fact>
    Public Sub TheChartIsWrittenBesideTheProgram()
        ' Deleting ipv6.xml first means the read below can only see what write_converter_chart has
        ' just written beside the program.
        Dim chart As String = IO.Path.Combine(Application.StartupPath, "ipv6.xml")
        IO.File.Delete(chart)
        XMLConversionCodeChart.write_converter_chart()
        Dim written As New DataSet()
        written.ReadXml(chart)
        ' Each row of the "coverter" table is joined with spaces as decimal, hex and four-digit
        ' binary, so row 10 reads "10 A 1010".
        Dim rows = written.Tables("coverter").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
        Assert.Equal(16, rows.Length)
        Assert.Equal("0 0 0000", rows(0))
        Assert.Equal("10 A 1010", rows(10))
        Assert.Equal("15 F 1111", rows(15))
    End Sub

    <Fact>
    Public Sub StringFilterUsesColonsAndUpperCase()
        ' The expected result shows string_filter trimming the ends, turning dashes into colons,
        ' upper-casing and dropping the inner space, so " 00-1a-2b 3c " gives "00:1A:2B3C".
        Assert.Equal("00:1A:2B3C", GetMacAddressClass.string_filter(" 00-1a-2b 3c "))
    End Sub

    <Fact>
    Public Sub RealMacPutsAColonAfterEveryPair()
        ' A colon goes after every two characters but not at the end, and an odd tail stays alone
        ' ("01A" gives "01:A"). Input that already has a separator, or is empty, gives "".
        Assert.Equal("00:1A:2B:3C:4D:5E", detail.convert_to_real_mac("001a2b3c4d5e"))
        Assert.Equal("01:A", detail.convert_to_real_mac("01A"))
        Assert.Equal("", detail.convert_to_real_mac("00-1A"))
        Assert.Equal("", detail.convert_to_real_mac(""))
    End Sub

    <Fact>
    Public Sub ReadableBinaryGroupsByFour()
        ' Groups of four binary digits, with a short last group kept as it is: "101011" gives
        ' "1010:11".
        Assert.Equal("0000:0010", detail.convert_to_readable_bin_mac("00000010"))
        Assert.Equal("1010:11", detail.convert_to_readable_bin_mac("101011"))
        Assert.Equal("", detail.convert_to_readable_bin_mac(""))
    End Sub

    <Fact>
    Public Sub FortyEightBitsGetFFFEInTheMiddle()
        ' FF and FE are inserted after the third of the six pairs. The 7th bit is not changed by
        ' this step.
        Assert.Equal({"00", "1A", "2B", "FF", "FE", "3C", "4D", "5E"}, detail.convert48bitsto64bitsmac({"00", "1A", "2B", "3C", "4D", "5E"}))
    End Sub
End Class
