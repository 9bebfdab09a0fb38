' Runs a modal password-change dialog for the current Windows user. Configuring it loads the
' user's current password and opens a synchronisation session with a progress window before any
' input is accepted. Closing the form is the single exit point. An OK click or Enter marks the
' intent to save, and OnClosing then validates, saves and ends the synchronisation, or cancels the
' close so the input can be corrected. Escape, Annuler or any other close ends the session if it
' was started and reports Cancel.
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmDialogPassword
    Inherits System.Windows.Forms.Form

#Region "Attributes"
    Private _oBag As claBag
    Private _App_User As claAppUser
    Private _Ancien_Password As String = ""
    ''' <summary>
    ''' Set to True up front in Formulaire_Configurer and cleared when the session fails to open; it
    ''' guards both calls to Termine_Synchro_Password so a session that never opened is not ended.
    ''' </summary>
    Private _Debute_Synchro_OK As Boolean
    Private WithEvents _AppSynchro As claAppSynchro
    Private _frmSynchro As frmSynchro
    Private _FormulaireCharge As Boolean = False
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Set only through btn_OK_Click (Enter included); OnClosing reads it to choose between saving
    ''' and cancelling.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
#End Region

#Region "Constructeur, destructeur"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub
#End Region

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter takes the same path as the OK button, so validation happens in OnClosing, not
            ' here.
            btn_OK_Click(Me, New EventArgs)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Any close not started by OK counts as a cancel and ends the open synchronisation session
        ' first.
        If _Btn_OK_clic = False Then
            If _Debute_Synchro_OK = True Then Termine_Synchro_Password()
            Me.DialogResult = DialogResult.Cancel
        Else
            If Formulaire_Saisie_Enregistrer() = True Then
                Me.DialogResult = IIf(_SaisieEnregistree = True, DialogResult.OK, DialogResult.Abort)
            Else
                ' Validation or save failed: the close is cancelled, and the flag is cleared so a
                ' later Escape or Annuler is treated as a cancel rather than another save attempt.
                _Btn_OK_clic = False
                e.Cancel = True

            End If
        End If
    End Sub

#Region "Méthodes privées"
    Private Sub Formulaire_Initialiser()
    End Sub
    Private Sub Formulaire_Localiser()
        Text = g_Local.GetText("_#1362", "Changement du mot de passe")
        txt_Nouveau_Mot_de_Passe.LabelText = g_Local.GetText("_#1363", "Nouveau mot de passe")
        txt_Confirmation_Mot_de_Passe.LabelText = g_Local.GetText("_#1364", "Confirmation du nouveau mot de passe")
        btn_OK.Text = "OK"
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub
#End Region

#Region "Méthodes friend"
    ''' <summary>
    ''' Called before the dialog is shown; returns False when the synchronisation session cannot be
    ''' opened, hiding the form and leaving the text boxes untouched.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag) As Boolean
        _oBag = p_Bag
        _SaisieEnregistree = False
        _Debute_Synchro_OK = True

        Formulaire_Localiser()

        'Charger l'utilisateur et son mot de passe actuel
        _App_User = New claAppUser(_oBag)
        ' Kept so validation can reject a new password identical to the current one.
        _Ancien_Password = _App_User.Get_Password_User(g_WinUser.ID_User)

        'appel methode de synchro avant modif
        If Debute_Synchro_Password() = False Then
            _Debute_Synchro_OK = False
            If Me.Visible Then Me.Hide()
            Return False
        End If

        txt_Nouveau_Mot_de_Passe.BoxText = ""
        txt_Confirmation_Mot_de_Passe.BoxText = ""

        ' Retourner vrai si tout s'est bien passé
        Return True
    End Function
#End Region

#Region "Méthodes privées"
    ''' <summary>
    ''' The checks run in order; the first failure shows its message, puts focus on the new-password
    ''' box and returns False. For example "ab" (2 characters) and "abcdefghijk" (11) both fail the
    ''' length check, while "abc" passes it.
    ''' </summary>
    Private Function Formulaire_Saisie_Valider() As Boolean
        ' Valider que le mot de passe a été saisi
        If txt_Nouveau_Mot_de_Passe.Text.Length < 3 OrElse txt_Nouveau_Mot_de_Passe.Text.Length > 10 Then
            MsgBox(g_Local.GetText("_#0320", _
                              "Le mot de passe doit être renseigné et comporter de 3 à 10 caractères."), _
                              48, g_Local.GetText("_#0321", "Erreur de saisie"))
            txt_Nouveau_Mot_de_Passe.Select()
            txt_Nouveau_Mot_de_Passe.Focus()
            Return False
        End If

        ' Valider que le mot de passe a été confirmé
        If txt_Confirmation_Mot_de_Passe.Text.Length = 0 Then
            MsgBox(g_Local.GetText("_#0322", _
                              "Vous devez confirmer le mot de passe saisi."), _
                              48, g_Local.GetText("_#0321", "Erreur de saisie"))
            txt_Nouveau_Mot_de_Passe.Select()
            txt_Nouveau_Mot_de_Passe.Focus()
            Return False
        End If

        ' Valider que le mot de passe a été correctement recopié
        If txt_Nouveau_Mot_de_Passe.Text <> txt_Confirmation_Mot_de_Passe.Text Then
            MsgBox(g_Local.GetText("_#0323", _
                              "Erreur dans la confirmation du mot de passe."), _
                              48, g_Local.GetText("_#0321", "Erreur de saisie"))
            txt_Nouveau_Mot_de_Passe.Select()
            txt_Nouveau_Mot_de_Passe.Focus()
            Return False
        End If

        ' Valider que l'on chnge bien le password
        If txt_Nouveau_Mot_de_Passe.BoxText = _Ancien_Password Then
            MsgBox(g_Local.GetText("_#1383", "Le nouveau mot de passe doit être différent de l'ancien."), _
                   MsgBoxStyle.Exclamation, Me.Text)

            txt_Nouveau_Mot_de_Passe.Select()
            txt_Nouveau_Mot_de_Passe.Focus()
            Return False
        End If


        ' Retourner vrai si tout s'est bien passé
        Return True
    End Function

    Private Function Formulaire_Saisie_Enregistrer() As Boolean
        Dim l_Erreur_Sauvegarde As String                       ' Texte contenant la liste des erreurs de sauvegarde

        ' Valider la saisie sans enregistrer les modifications
        If Not Formulaire_Saisie_Valider() Then Return False

        ' Enregistrer les modifications du mot de passe
        If _App_User.Update_Password(g_WinUser.ID_User, txt_Nouveau_Mot_de_Passe.BoxText) Then
            User_Raffraichir_Password()

            If _Debute_Synchro_OK = True Then Termine_Synchro_Password()


            l_Erreur_Sauvegarde = g_Local.GetText("_#1365", _
                          "Votre mot de passe a été changé.")

            MsgBox(l_Erreur_Sauvegarde, MsgBoxStyle.Information, Me.Text)
            Me._SaisieEnregistree = True
            Return True
        Else
            l_Erreur_Sauvegarde = g_Local.GetText("_#0059", _
                                          "Modification impossible") _
                                 & " : " & _App_User.ErrorMsg

            MsgBox(l_Erreur_Sauvegarde, MsgBoxStyle.Critical, Me.Text)
            Return False
        End If

    End Function

    Private Sub User_Raffraichir_Password()
        ' S'assurer que les informations pour le logging automatique soient à jour
        Dim l_UserBaseSettings As claUserBaseSettings

        l_UserBaseSettings = g_AppLayer.UserBaseSettings

        ' Modifier les infos de l'utilisateur seulement si nécessaire
        If l_UserBaseSettings.RememberLogin Then
            ' The saved login is rewritten with the new password only when RememberLogin is set,
            ' keeping the login name and the RememberPassword choice unchanged.
            l_UserBaseSettings.Save_Login(l_UserBaseSettings.Login, txt_Nouveau_Mot_de_Passe.BoxText, l_UserBaseSettings.RememberPassword)
        End If
    End Sub

    Private Function Debute_Synchro_Password() As Boolean
        ' Held in a field so Termine_Synchro_Password and the progress handler can reach the same
        ' session.
        Me._AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        AddHandler Me._AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        Me._frmSynchro = New frmSynchro
        With Me._frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
        ' Lets the progress window paint before the start call runs.
        Application.DoEvents()

        ' On failure the handler is detached and the progress window disposed, but _AppSynchro
        ' stays assigned; the caller clears _Debute_Synchro_OK so Termine_Synchro_Password is not
        ' reached.
        If Me._AppSynchro.Debute_Changement_Password() = False Then
            RemoveHandler Me._AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression
            With Me._frmSynchro
                .Close()
                .Dispose()
            End With
            Me.Refresh()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Reshows the progress window created in Debute_Synchro_Password while the session ends, then
    ''' disposes it and clears _AppSynchro; a second call therefore stops at the internal-error
    ''' message.
    ''' </summary>
    Private Sub Termine_Synchro_Password()
        If Me._AppSynchro Is Nothing Then
            MsgBox("Internal error : _AppSynchro n'est pas initialisé.")
            Exit Sub
        End If

        Me._frmSynchro.Show()
        Application.DoEvents()

        ' Fermer la connexion sur la bdd
        Call Me._AppSynchro.Termine_Changement_Password()
        Me.Refresh()

        With Me._frmSynchro
            .Close()
            .Dispose()
        End With

        Me._AppSynchro = Nothing
    End Sub

    Private Sub f_Rafraichir_Fenetre_Progression()
        ' Progress events arriving after the session has ended are ignored, because _AppSynchro is
        ' cleared at that point.
        If Me._AppSynchro Is Nothing Then Exit Sub

        With Me._frmSynchro
            .TitreProgression = Me._AppSynchro.BasesProgression
            .PourcentageProgression = Me._AppSynchro.PourcentageProgression
            .EtatProgression = Me._AppSynchro.EtatProgression
            .ModifieEtatProgression()
        End With
    End Sub

#End Region

#Region "Evènements"
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Set before Close so OnClosing takes the save path.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.Close()
    End Sub
#End Region


End Class
