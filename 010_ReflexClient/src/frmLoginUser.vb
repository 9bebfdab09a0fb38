' Shows a login dialog for ReflexClient and hands the entered values back to the caller through
' properties. Before showing the form, the caller sets Login, Password, RememberPassword and the
' checkbox visibility. Load copies these into the controls. Closing copies the controls back into
' the fields, so the caller reads the properties once the dialog has closed.
Imports CalreVo.Kernel

Public Class frmLoginUser

    Private _Login As String
    Private _Password As String
    Private _RememberPassword As Boolean
    Private _Checkbox_RememberPassword_Visible As Boolean = True
    Private _Synchronisation_Auto_Start_Disabled As Boolean

    Public Property Login() As String
        Get
            Return _Login
        End Get
        Set(ByVal Value As String)
            _Login = Value
        End Set
    End Property
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property
    ''' <summary>
    ''' The property is typed String but stored as Boolean, so values convert implicitly in both
    ''' directions; the setter expects text such as "True" or "False".
    ''' </summary>
    Public Property RememberPassword() As String
        Get
            Return _RememberPassword
        End Get
        Set(ByVal Value As String)
            _RememberPassword = Value
        End Set
    End Property
    Public Property Checkbox_RememberPassword_Visible() As Boolean
        Get
            Return _Checkbox_RememberPassword_Visible
        End Get
        Set(ByVal Value As Boolean)
            _Checkbox_RememberPassword_Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only because it is only filled from chk_SansSynchro in the Closing handler.
    ''' </summary>
    Public ReadOnly Property Synchronisation_Auto_Start_Disabled() As Boolean
        Get
            Return _Synchronisation_Auto_Start_Disabled
        End Get
    End Property

    Private Sub frmLoginUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Formulaire_Localiser()
        txt_Login.BoxText = _Login
        txt_Password.BoxText = _Password
        chk_MemoriserPassword.Checked = _RememberPassword
        ' Reset on every load, so each showing starts with synchronisation enabled whatever was
        ' chosen last time.
        chk_SansSynchro.Checked = False

        chk_MemoriserPassword.Visible = _Checkbox_RememberPassword_Visible
    End Sub

    Private Sub frmLoginUser_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' With a prefilled login and no password, for example Login "abc" and Password "", focus
        ' goes to the password box; every other combination focuses the login box.
        If (_Login.Length > 0) AndAlso (_Password.Length = 0) Then
            txt_Password.Select()
            txt_Password.Focus()
        Else
            txt_Login.Select()
            txt_Login.Focus()
        End If


    End Sub

    Private Sub Formulaire_Localiser()
        ' Each caption is requested from g_Local by key with a default text, and lbl_Acces also
        ' passes "ReflexClient" for the %1 placeholder.
        Me.Text = g_Local.GetText("_#0453", "Identification")
        lbl_Acces.Text = g_Local.GetText("_#0454", "Accès à %1", New String() {"ReflexClient"})
        txt_Login.LabelText = g_Local.GetText("_#0455", "Nom d'utilisateur")
        txt_Password.LabelText = g_Local.GetText("_#0456", "Mot de passe")
        chk_MemoriserPassword.Text = g_Local.GetText("_#0457", "Mémoriser mon mot de passe")
        chk_SansSynchro.Text = g_Local.GetText("_#1316", "Démarrer sans synchroniser")
        btn_Ok.Text = "OK"
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    Private Sub frmLoginUser_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing runs on Cancel as well as OK, so the caller must check DialogResult before using
        ' these values.
        _Login = txt_Login.BoxText
        _Password = txt_Password.BoxText
        _RememberPassword = chk_MemoriserPassword.Checked
        _Synchronisation_Auto_Start_Disabled = chk_SansSynchro.Checked
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        ' Trim rejects logins made only of spaces; leaving DialogResult unset keeps the modal
        ' dialog open.
        If txt_Login.BoxText.Trim.Length = 0 Then
            MsgBox(g_Local.GetText("_#0366", "Veuillez saisir un nom d'utilisateur"), MsgBoxStyle.Exclamation, "")
            txt_Login.Focus()
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter goes through the same empty-login check as clicking OK.
        If e.KeyCode = Keys.Enter Then
            btn_Ok_Click(Me, New EventArgs)
        ElseIf e.KeyCode = Keys.Escape Then
            btn_Annuler_Click(Me, New EventArgs)
        End If
    End Sub

End Class
