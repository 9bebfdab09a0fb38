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
            ' The process ends when frmMainAdmin closes, even if other forms are still open.
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            ' The windows layer runs the access and licence checks from frmMainAdmin's Load.
            g_WinLayer = New Global.AdminReflexClient.claWin2Layer
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf g_WinLayer.OnApplicationError
            Me.MainForm = My.Forms.frmMainAdmin
            My.Forms.frmMainAdmin.Formulaire_Initialiser()
        End Sub
    End Class
End Namespace
