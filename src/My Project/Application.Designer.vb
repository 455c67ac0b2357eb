Namespace My
    ' The program starts through My.Application, with MDIParent1 as its main form.
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThrough()> Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThrough()> Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ReadIR3Mod2014.MDIParent1
        End Sub
    End Class
End Namespace
