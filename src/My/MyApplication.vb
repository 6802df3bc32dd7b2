Namespace My
    Partial Friend Class MyApplication
        Inherits Global.Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            ' Each of these settings is a four-byte integer read from the embedded payload, so the
            ' offsets stay 4 apart and must match its layout.
            MyBase.New(CType(EmbeddedPayload.ReadInt32(14124), Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode))
            Me.IsSingleInstance = EmbeddedPayload.ReadInt32(14128) <> 0
            Me.EnableVisualStyles = EmbeddedPayload.ReadInt32(14132) <> 0
            Me.SaveMySettingsOnExit = EmbeddedPayload.ReadInt32(14136) <> 0
            Me.ShutdownStyle = CType(EmbeddedPayload.ReadInt32(14140), Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode)
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            ' My.Forms creates the form on first access.
            Me.MainForm = My.Forms.MainForm
        End Sub
    End Class
End Namespace
