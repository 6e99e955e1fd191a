' Stand-in for the echo service that the program's SOAP clients call (local_echo_uses.echoservice
' and briroza_echoservice.echoservice), which can't be had here. Start it as
'     mono echoservice.exe PORT PASSWORD
' It answers SOAP 1.1 document/literal, wrapped, in namespace http://tempuri.org/, on every path of
' http://localhost:PORT/ (the settings' /briroza/echoservice.asmx and /echoservice.asmx among them).
' echo_uses writes the usage it holds to uses.xml in its working folder; downloads are kept while
' it runs. It has no address-to-country table, so donationware_download_countries names each
' place by the caller's address. A pass other than PASSWORD gets a SOAP Fault.
Imports System.Net
Imports System.Xml.Serialization

Module EchoService
    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    ReadOnly Uses As New DataSet("uses")
    ReadOnly Downloads As New Dictionary(Of String, List(Of String))
    Dim Password As String

    Sub Main(ByVal args As String())
        Password = args(1)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("echo service on http://localhost:" & args(0) & "/")
        Do
            Answer(listener.GetContext())
        Loop
    End Sub

    Sub Answer(ByVal context As HttpListenerContext)
        Dim reply As XElement
        Try
            Dim request As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
            reply = New XElement(Tempuri + (request.Name.LocalName & "Response"), Operate(request, context.Request.RemoteEndPoint.Address.ToString()))
        Catch ex As Exception
            context.Response.StatusCode = 500
            reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message), New XElement("detail"))
        End Try
        Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", reply))
        Dim body As Byte() = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    ''' <summary>Carries out one operation; returns the content of its ...Response element.</summary>
    Function Operate(ByVal request As XElement, ByVal caller As String) As XElement
        Dim operation As String = request.Name.LocalName
        Dim result As XName = Tempuri + (operation & "Result")
        If operation = "HelloWorld" Then Return New XElement(result, "Hello World")
        If CStr(request.Element(Tempuri + "pass")) <> Password Then Throw New UnauthorizedAccessException("Wrong pass.")

        Dim app As String = If(CStr(request.Element(Tempuri + "_apps")), "")
        If Not Downloads.ContainsKey(app) Then Downloads(app) = New List(Of String)
        Select Case operation
            Case "echo_uses"
                Dim serializer As New XmlSerializer(GetType(DataSet), New XmlRootAttribute("ds") With {.Namespace = Tempuri.NamespaceName})
                Uses.Merge(CType(serializer.Deserialize(request.Element(Tempuri + "ds").CreateReader()), DataSet))
                Uses.WriteXml("uses.xml")
                Return Nothing
            Case "donationware_download"
                Downloads(app).Add(caller)
                Return Nothing
            Case "donationware_download_total"
                Return New XElement(result, Downloads(app).Count)
            Case "donationware_download_countries"
                Return New XElement(result, String.Join(", ", Downloads(app).GroupBy(Function(place) place).Select(Function(g) g.Key & ": " & g.Count())))
        End Select
        Throw New InvalidOperationException("Unknown operation " & operation & ".")
    End Function
End Module
