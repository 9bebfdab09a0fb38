''' <summary>
''' Modal dialog that asks for a user name and password for administrator access to MSSQLServer. The
''' caller sets Login and Password before showing the form, and the Load handler localizes the
''' captions and pre-fills the boxes from those values. OK and Cancel only set DialogResult, which
''' closes the modal form. Closing then copies the box text back into the fields, so the caller
''' reads the properties after the dialog returns and checks DialogResult to tell OK from Cancel.
''' Enter and Escape are routed to the same two button handlers.
''' </summary>
Public Class frmLoginSA
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' These stay Nothing until the caller assigns them. Load copies them into the boxes and
    ''' Closing overwrites them with what was typed.
    ''' </summary>
    Private _Login As String
    Private _Password As String
    Public Property Login() As String
        Get
            Return _Login
        End Get
        Set(value As String)
            _Login = value
        End Set
    End Property
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(value As String)
            _Password = value
        End Set
    End Property


    ''' <summary>
    ''' Each GetText call passes a text key and the French wording for that caption.
    ''' </summary>
    Private Sub frmLoginUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = g_Local.GetText("_#0140", "Identification")
        Me.lbl_Acces.Text = g_Local.GetText("_#0141", "Accès administrateur à MSSQLServer")
        Me.txt_Login.LabelText = g_Local.GetText("_#0142", "Nom d'utilisateur")
        Me.txt_Password.LabelText = g_Local.GetText("_#0143", "Mot de passe")
        Me.btn_Ok.Text = g_Local.GetText("_#0123", "Valider")
        Me.btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")

        ' The properties must be set before the form loads, because they are read only here.
        Me.txt_Login.BoxText = _Login
        Me.txt_Password.BoxText = _Password
    End Sub


    ''' <summary>
    ''' Closing runs on every way out, so after Cancel the properties still hold the edited text.
    ''' </summary>
    Private Sub frmLoginUser_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        _Login = Me.txt_Login.BoxText
        _Password = Me.txt_Password.BoxText
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        ' A name of only spaces, such as "  ", trims to length 0 and keeps the dialog open. An
        ' empty password is accepted.
        If Me.txt_Login.BoxText.Trim.Length = 0 Then
            MsgBox(g_Local.GetText("_#0090", "Veuillez saisir un nom d'utilisateur"), MsgBoxStyle.Exclamation, "")
            Me.txt_Login.Focus()
        Else
            ' Setting DialogResult on a modal form closes it, which raises Closing and saves the
            ' box contents.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Enter behaves like the OK button, including its empty-name check. Escape behaves like
    ''' Cancel, and all other keys are ignored.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btn_Ok_Click(Me, New EventArgs())

        ElseIf e.KeyCode = Keys.Escape Then
            btn_Annuler_Click(Me, New EventArgs())

        End If
    End Sub

End Class
