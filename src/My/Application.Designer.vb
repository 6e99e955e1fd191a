Namespace My

    'The application-framework part of My.MyApplication: the compiler's Sub Main runs it.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        'The main window holds the network_card_detail control, docked to fill and sized to it.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Dim detail As New Global.compute_ipv6.network_card_detail With {.Dock = DockStyle.Fill}
            Me.MainForm = New Form With {.Text = "compute ipv6", .ClientSize = detail.Size}
            Me.MainForm.Controls.Add(detail)
        End Sub
    End Class
End Namespace
