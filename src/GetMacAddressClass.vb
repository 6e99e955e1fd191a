Imports System
Imports System.Net
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Management
''' <summary>
''' Looks up MAC addresses in three ways: an ARP request to an IPv4 address through the Windows
''' SendARP call, a WMI query of a named computer's IP-enabled adapters, and a walk over this
''' machine's network interfaces. Each lookup passes its text through string_filter, so results come
''' back upper-case with colons. Errors are caught and shown in a message box rather than thrown,
''' which leaves an empty or partial result. The private constructor limits use to the shared
''' functions.
''' </summary>
Public Class GetMacAddressClass

    ''' <summary>
    ''' SendARP returns 0 on success and an error code otherwise. It takes the target address as the
    ''' integer built by IPv4AddressBytesToInteger.
    ''' </summary>
    Declare Function SendARP Lib "iphlpapi.dll" (ByVal DestIP As Integer, _
        ByVal SrcIP As Integer, _
        ByVal pMacAddr() As Byte, _
        ByRef PhyAddrLen As Integer) As Integer

    Private Sub New()

    End Sub

    Shared Function string_filter(ByVal mac As String) As String
        ' For example, "00-1a-2b 3c" becomes "00:1A:2B3C".
        Return mac.Replace("-", ":").Replace(" ", "").Trim().ToUpper()
    End Function


    Shared Function GetMacAddress(ByVal IPv4address As String) As String
        GetMacAddress = ""

        Try
            Dim ipaddress As IPAddress = IPAddress.Parse(IPv4address)
            ' The upper bound of 5 gives six bytes, the length of an Ethernet address.
            Dim mac_address(5) As Byte
            Dim mac_address_len As Integer = mac_address.Length
            ' SendARP overwrites mac_address_len with the number of bytes it filled, so the next
            ' line formats only those bytes. A failure code is raised as the error it names.
            Dim result As Integer = SendARP(IPv4AddressBytesToInteger(ipaddress), 0, mac_address, mac_address_len)
            If result <> 0 Then Throw New System.ComponentModel.Win32Exception(result)
            ' Six filled bytes format as "00-1A-2B-3C-4D-5E", which string_filter turns into
            ' "00:1A:2B:3C:4D:5E".
            GetMacAddress = BitConverter.ToString(mac_address, 0, mac_address_len)

        Catch ex As Exception
            MsgBox("Invalid Input : " & IPv4address & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try

        ' After a failure this returns an empty string.
        Return string_filter(GetMacAddress)
    End Function

    Shared Function IPv4AddressBytesToInteger(ByVal ipaAddress As IPAddress) As Integer
        Dim Bytes() As Byte = Nothing
        If (Not ipaAddress Is Nothing AndAlso ipaAddress.AddressFamily = AddressFamily.InterNetwork) Then
            Bytes = ipaAddress.GetAddressBytes()
            Return CInt(Bytes(0)) + (CInt(Bytes(1)) << 8) + (CInt(Bytes(2)) << 16) + (CInt(Bytes(3)) << 24)
        End If
        ' Null and non-IPv4 addresses map to 0.
        Return 0
    End Function

    Shared Function GetMacAddress_ByComputer_name(ByVal ComputerName As String) As String
        Dim strmac As String = String.Empty
        Try

            ' The scope path targets the cimv2 WMI namespace on the named machine.
            Dim theScope As New ManagementScope("\\" + ComputerName + "\root\cimv2")
            Dim theQuery As String = "SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 1"
            Dim theObjQuery As New ObjectQuery(theQuery)
            Dim theSearcher As New ManagementObjectSearcher(theScope, theObjQuery)
            Dim theCollectionOfResults As ManagementObjectCollection = theSearcher.Get()

            ' Each row overwrites strmac, so only the last IP-enabled adapter's address is
            ' returned. The result is an empty string when no adapter matches.
            For Each theResult As ManagementObject In theCollectionOfResults
                strmac = theResult("MacAddress").ToString
            Next
            theCollectionOfResults.Dispose()
            theSearcher.Dispose()

        Catch ex As Exception
            MsgBox("Invalid Input : " & ComputerName & vbCrLf & ex.Message, MsgBoxStyle.Information)

        End Try

        Return string_filter(strmac)

    End Function

    Shared Function GetThisComputerMACAddress() As String

        Dim nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim builder As New StringBuilder()
        Try
            For Each net As NetworkInterface In nics
                Dim properties As IPInterfaceProperties = net.GetIPProperties()
                With builder
                    ' Each interface adds two lines: its physical address as bare hex digits, then
                    ' its description.
                    .AppendLine(net.GetPhysicalAddress().ToString())
                    .AppendLine(net.Description)
                End With
            Next

        Catch ex As Exception
            MsgBox("Invalid Input : " & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try

        ' string_filter also changes the description lines, removing their spaces and turning
        ' hyphens into colons.
        Return string_filter(builder.ToString())
    End Function

End Class
