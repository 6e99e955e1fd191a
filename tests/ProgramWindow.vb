Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's main window through its own start, drives its controls as a click does,
''' and answers every message box it shows, keeping their texts in Messages.
''' </summary>
Friend Class ProgramWindow
    Inherits Global.compute_ipv6.My.MyApplication
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private WithEvents MessageCloser As New Timer With {.Interval = 100, .Enabled = True}

    Public Function Open() As network_card_detail
        OnCreateMainForm()
        MainForm.Show()
        Return Window()
    End Function

    Public Function Window() As network_card_detail
        Return MainForm.Controls.OfType(Of network_card_detail)().Single()
    End Function

    Private Sub MessageCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MessageCloser.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
            box.Close()
        Next
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as a click does.</summary>
    Public Shared Sub Raise(ByVal control As Object, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    Public Shared Sub ClickLink(ByVal link As LinkLabel)
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    Public Shared Function ColonMac(ByVal nic As NetworkInterface) As String
        Return String.Join(":", nic.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        MessageCloser.Dispose()
        If MainForm IsNot Nothing Then MainForm.Dispose()
    End Sub
End Class
