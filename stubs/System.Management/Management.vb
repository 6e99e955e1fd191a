' Stand-in for WMI (System.Management), a Windows service that can't be had here; Mono's own
' System.Management is not implemented. It holds only what GetMacAddressClass calls, and answers
' for real the one query it sends, for this computer only, from this machine's network interfaces.
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices

Public Class ManagementScope
    Friend ReadOnly Computer As String

    ''' <summary>path is \\COMPUTER\namespace, as in \\NAME\root\cimv2.</summary>
    Public Sub New(ByVal path As String)
        Computer = path.TrimStart("\"c).Split("\"c)(0)
    End Sub
End Class

Public Class ObjectQuery
    Friend ReadOnly Text As String

    Public Sub New(ByVal query As String)
        Text = query
    End Sub
End Class

Public Class ManagementObjectSearcher
    Inherits System.ComponentModel.Component
    Private Const AdapterQuery As String = "SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 1"
    Private ReadOnly scope As ManagementScope
    Private ReadOnly query As ObjectQuery

    Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
        Me.scope = scope
        Me.query = query
    End Sub

    ''' <summary>
    ''' The IP-enabled adapters of this computer: each one that is up, has an IP address and has a
    ''' physical address, with MacAddress as WMI writes it (02:FC:00:00:00:01). Another computer
    ''' can't be reached, and another query is invalid, as WMI reports them.
    ''' </summary>
    Public Function [Get]() As ManagementObjectCollection
        If Not {Environment.MachineName, "localhost", "."}.Contains(scope.Computer, StringComparer.OrdinalIgnoreCase) Then
            Throw New COMException("The RPC server is unavailable. (Exception from HRESULT: 0x800706BA)", &H800706BA)
        End If
        If Not String.Equals(query.Text, AdapterQuery, StringComparison.OrdinalIgnoreCase) Then
            Throw New COMException("Invalid query", &H80041017)
        End If
        Dim adapters As New List(Of ManagementObject)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            Dim mac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
            If nic.OperationalStatus = OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0 AndAlso mac.Length > 0 Then
                adapters.Add(New ManagementObject("MacAddress", String.Join(":", mac.Select(Function(b) b.ToString("X2")))))
            End If
        Next
        Return New ManagementObjectCollection(adapters)
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable, IDisposable

    Private ReadOnly results As List(Of ManagementObject)

    Friend Sub New(ByVal results As List(Of ManagementObject))
        Me.results = results
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return results.GetEnumerator()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        results.Clear()
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal name As String, ByVal value As Object)
        properties.Add(name, value)
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return properties(propertyName)
        End Get
    End Property
End Class
