Namespace My

    ' The compiler's My template (MyType WindowsForms) declares MyApplication as a
    ' WindowsFormsApplicationBase and gives Sub Main; this part sets it up and names the main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Virtual_Filing_Cabinet.FilingCabinet
            ' Under Mono, a form that hides and shows itself in its Load (as the main form does) never
            ' leaves Load when the framework shows it before its handle exists: the handle is made first.
            Dim handle = Me.MainForm.Handle
        End Sub
    End Class
End Namespace
