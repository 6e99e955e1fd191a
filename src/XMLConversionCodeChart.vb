''' <summary>
''' Builds a DataSet named "ipv6" with one table, "coverter", of three string columns, and adds
''' sixteen rows for the values 0 through 15. Each row holds the value itself and the results of
''' IntHexBin_converter.IntToHex and IntToBin for it. The set is then written as XML to ipv6.xml in
''' the application's startup folder.
''' </summary>
Public Class XMLConversionCodeChart

    Public Shared Sub write_converter_chart()

        Dim filename As String = Application.StartupPath() + "\" + "ipv6.xml"

        Dim dataset As DataSet
        dataset = New DataSet("ipv6")

        Dim ip_table As DataTable
        ip_table = dataset.Tables.Add("coverter")

        ip_table.Columns.Add("decimal", System.Type.GetType("System.String"))
        ip_table.Columns.Add("hex", System.Type.GetType("System.String"))
        ip_table.Columns.Add("binary", System.Type.GetType("System.String"))


        Dim i As Integer

        For i = 0 To 16 - 1
            Dim drow As DataRow
            drow = ip_table.NewRow()

            'Add 0-15 to the rows first column (decimal)
            drow.Item("decimal") = i

            drow.Item("hex") = IntHexBin_converter.IntToHex(i)

            drow.Item("binary") = IntHexBin_converter.IntToBin(i)

            ip_table.Rows.Add(drow)

        Next



        dataset.WriteXml(filename)


    End Sub

End Class
