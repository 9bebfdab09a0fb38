' Error dialog that shows an exception's message and lets the user quit, view details or email an
' error report. The caller sets the string properties, then calls Formulaire_Configurer with the
' exception, then shows the form. The constructor loads localized texts first, and the buttons
' later reuse the stored exception. The details view and the email body are both built by frmInfos
' from the application name and the exception.
Imports Microsoft.VisualBasic.DateAndTime

Public Class frmErreur
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These properties start as empty strings, so the Length checks below work unless a caller
    ''' assigns Nothing.
    ''' </summary>
    Public Property AppName() As String = ""
    Public Property SmtpServer() As String = ""
    Public Property AdminName() As String = ""
    Public Property AdminEmail() As String = ""
    Public Property UserName() As String = ""
    Public Property UserEmail() As String = ""
    Public Property Organisation() As String = ""

    Private _Local As ClaLocalisation
    ''' <summary>
    ''' Stored by Formulaire_Configurer for the Details and Send buttons, and stays Nothing until
    ''' then.
    ''' </summary>
    Private _Exception As Exception

#Region " Code généré par le Concepteur Windows Form "

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()

    End Sub


#End Region

    Private Sub Formulaire_Initialiser()
        ' Must come first because Formulaire_Localiser and Formulaire_Configurer both read _Local.
        _Local = New ClaLocalisation("calrevo.kernel")
        Formulaire_Localiser()
        ' With Continue hidden, the buttons on this form can only close it with
        ' DialogResult.Abort.
        btn_OK.Visible = False
        btn_Abort.Focus()

    End Sub

    Private Sub Formulaire_Localiser()
        box_Message.Text = _Local.GetText("_#0165", "Message")
        box_Declaration.Text = _Local.GetText("_#0166", "Rapport d'erreur")
        btn_OK.Text = _Local.GetText("_#0004", "Continuer")
        btn_Abort.Text = _Local.GetText("_#0167", "Quitter")

    End Sub

    Public Sub Formulaire_Configurer(ByVal p_Exception As Exception)
        _Exception = p_Exception

        ' AppName is read here, so it must be set before this call; changing it later does not
        ' update the title.
        Me.Text = _Local.GetText("_#0168", "Erreur logicielle %1", _AppName)
        lbl_Message.Text = _Exception.Message
        lbl_Declaration.Text = _Local.GetText("_#0170", _
                                                        "Vous pouvez nous envoyer un rapport d'erreur par email " & _
                                                        "afin de nous permettre d'améliorer la qualité du produit.", _
                                                        _AppName) & vbCrLf & vbCrLf
        lbl_Declaration.Text &= _Local.GetText("_#0035", _
                                                        "Vous devez disposer d'une connexion Internet active et votre " & _
                                                        "administrateur doit avoir au préalable configuré un serveur smtp valide.")

        ' Dir returns an empty string when nothing matches, so the flag is True only when this
        ' file sits in the startup folder.
        Dim Flag_file As Boolean = Dir(Application.StartupPath & "\SelbeNix.dat") <> ""
        ' A server name of four characters or fewer keeps sending disabled: "smtp" gives False,
        ' "smtp1" gives True if the file exists.
        btn_Envoyer.Enabled = SmtpServer.Length > 4 And Flag_file

    End Sub


    Private Sub btn_Abort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Abort.Click
        Me.DialogResult = DialogResult.Abort

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ' Escape gives the same result as the Quit button.
            Me.DialogResult = DialogResult.Abort
        End If

    End Sub

    Private Sub btn_Details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Details.Click
        Dim _Form As New frmInfos
        _Form.Formulaire_Configurer(_AppName, _Exception)
        _Form.ShowDialog()
        ' ShowDialog does not dispose the form, so it is released here.
        _Form.Dispose()

    End Sub

    Private Sub btn_Envoyer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Envoyer.Click
        Dim _MailService As New claMailService
        ' Used only to produce the report text and never shown.
        Dim _Form As New frmInfos
        _Form.Formulaire_Configurer(_AppName, _Exception)
        Dim _InfosText As String = _Form.InfosText
        _Form.Dispose()

        With _MailService
            .SmtpServer = _SmtpServer

            ' Sender and main recipient are both the service's maintenance address, and contacts
            ' only get copies.
            .From = .Maint_Adress
            .To = .Maint_Adress
            .Cc = _AdminEmail
            ' Joins with a semicolon only when Cc already has an address, so a user address alone
            ' gets no leading separator.
            If _UserEmail.Length > 0 Then
                If .Cc.Length > 0 Then .Cc &= ";"
                .Cc &= _UserEmail
            End If

            .Bcc = ""
            ' The subject holds the name and version, the organisation in brackets if set, the
            ' user, the machine and the local time.
            .Subject = "Anomalie " & _AppName & " " & .Version
            If _Organisation.Length > 0 Then
                .Subject &= " [" & _Organisation & "]"
            End If
            .Subject &= " " & _UserName
            .Subject &= " sur [" & System.Environment.MachineName & "] le " & Now.ToString("dd/MM/yyy à HH:mm")
            .Body = _InfosText
            ' Nothing is sent unless the preview returns True.
            If .ShowMailPreview_Error() Then
                Cursor.Current = Cursors.WaitCursor

                If .Send() = True Then
                    Dim l_Msg As String = _Local.GetText("_#0171", "Un email a été envoyé avec succès.")
                    Dim l_Title As String = _Local.GetText("_#0172", "Envoi du rapport d'erreur")
                    Cursor.Current = Cursors.Default
                    MsgBox(l_Msg, MsgBoxStyle.Information, l_Title)

                ElseIf .Flag_erreur_transport Then
                    Dim l_Msg As String = _Local.GetText("_#0173", "La connexion avec le serveur de messagerie a échoué.") & vbCrLf _
                                        & _Local.GetText("_#0174", "L'email n'a pas pu être envoyé.")
                    Dim l_Title As String = _Local.GetText("_#0172", "Envoi du rapport d'erreur")
                    Cursor.Current = Cursors.Default
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Title)
                Else
                    Cursor.Current = Cursors.Default
                End If
            End If

        End With

    End Sub

End Class
