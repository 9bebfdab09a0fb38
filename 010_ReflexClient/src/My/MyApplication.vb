Option Strict Off
Option Explicit On
Namespace My
    
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = false
            Me.SaveMySettingsOnExit = false
            ' The process ends when frmMain closes, even if other forms are still open.
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            ' The windows layer runs the trace, licence, base and login steps from frmMain's Load,
            ' and shows the errors nothing else catches.
            g_WinLayer = New Global.ReflexClient.ClaWin1Layer
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf g_WinLayer.OnApplicationError
            ' My.Forms creates the default frmMain instance on first access.
            Me.MainForm = My.Forms.frmMain
        End Sub
    End Class
End Namespace
