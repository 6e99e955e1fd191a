''' <summary>
''' Converts among integers, binary digit strings and uppercase hexadecimal strings. The
''' hex-to-binary and binary-to-hex conversions go through an Integer, so their output follows the
''' padding in IntToBin and the casing in IntToHex.
''' </summary>
Public Class IntHexBin_converter

    Shared Function IntToBin(ByVal i As Integer) As String
        ' The binary digits are padded to at least four digits.
        ' For example, 5 gives "101", then "0101".
        Return Convert.ToString(i, 2).PadLeft(4, "0"c)
    End Function

    Shared Function IntToHex(ByVal i As Integer) As String
        Return Convert.ToString(i, 16).ToUpper()
    End Function

    Shared Function BinToInt(ByVal bin As String) As Integer
        Return Convert.ToInt32(bin, 2)
    End Function

    Shared Function HexToInt(ByVal hex As String) As Integer
        ' A full eight-digit value with the top bit set comes back negative, so "FFFFFFFF" gives
        ' -1.
        Return Convert.ToInt32(hex, 16)
    End Function

    ''' <summary>
    ''' For example, "A" gives 10, then "1010".
    ''' </summary>
    Shared Function HexToBin(ByVal hex As String) As String
        Dim i As Integer = IntHexBin_converter.HexToInt(hex)
        Return IntHexBin_converter.IntToBin(i)
    End Function


    Shared Function BinToHex(ByVal bin As String) As String
        Dim i As Integer = IntHexBin_converter.BinToInt(bin)
        Return IntHexBin_converter.IntToHex(i)
    End Function

End Class
