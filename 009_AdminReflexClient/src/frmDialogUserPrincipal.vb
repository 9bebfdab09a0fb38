Option Strict Off
Option Explicit On

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Controls.VSDictionary

''' <summary>
''' Dialog that creates the principal user. It validates the entry, grants every administrative, web
''' application and cube right, and saves through claAppUser.
''' </summary>
Public Class frmDialogUserPrincipal
    Inherits System.Windows.Forms.Form


    ' Interface avec la couche WebService (AppLayer).
    '  --------------------------------------------------
    Private _oBag As claBag

    ' Zone associée à la couche des données
    '  --------------------------------------------------
    Private ds_DetailUser As dsUser0
    Private row_DetailUser As dsUser0.crmp_userRow

    ' Couche métier de l'application
    '  ------------------------------
    Private _App_User As claAppUser

    Private _FormulaireCharge As Boolean = False      ' La fiche est chargee ou en cours de chargement.
    Private _ModeSaisie As eModeSaisie                   ' Enum eModeSaisie correspondant à l'opération en cours.
    Private _SaisieEnregistree As Boolean = False     ' L'utilisateur a enregistre sa saisie.
    Private _Btn_OK_clic As Boolean = False           ' L'utilisateur a clique sur OK pour valider un saisie.
    Private _Btn_Escape_clic As Boolean = False       ' L'utilisateur s'est servi de la touche ESCAPE.
    Private _ToolTip As New System.Windows.Forms.ToolTip
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    ' ----------------------------------------------------------------------------
    ' ********************* OVERRIDES METHODS OF FORM ************************* 
    ' ----------------------------------------------------------------------------

    ' Quand l'utilisateur se sert du clavier pour fermer la fiche (ESCAPE).
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' KeyPreview is set on the form, so Escape reaches this handler even while a text box has
        ' focus.
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ' Quand l'utilisateur ferme la fiche, soit par FERMER_FENETRE, soit par ESCAPE.
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Escape, Annuler and the window close button all arrive here without the OK flag.
        ' Answering No to the abandon prompt cancels the close and keeps the entry.
        If Not Me._Btn_OK_clic Then

            If User_Saisie_Abandonner() Then
                Me.DialogResult = DialogResult.Abort
            Else
                Me._Btn_OK_clic = False
                e.Cancel = True
            End If

            ' Return so that an abandoned or refused close never reaches the save step below.
            Return
        End If

        ' L'utilisateur a clique sur OK. On tente d'enregistrer la saisie.
        '  ----------------------------------------------------------------
        If User_Saisie_Enregistrer() Then
            ' User_Saisie_Enregistrer returns True only after User_Data_Creer has set
            ' _SaisieEnregistree, so on this path the result is OK.
            Me.DialogResult = CType(IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Abort), System.Windows.Forms.DialogResult)
        Else
            ' Clear the flag so that a later close by Escape or the title bar goes through the
            ' abandon prompt instead of another save attempt.
            Me._Btn_OK_clic = False
            e.Cancel = True
            Return
        End If

    End Sub

    ' -------------------------------------------------------------------------------
    '   Initialisation generale de la fiche.
    ' -------------------------------------------------------------------------------
    Private Sub Formulaire_Initialiser()

        ' Instancier la couche metier
        '  =======================================================================
        Me._App_User = New claAppUser(_oBag)

        ' Instanciation du DataSet
        ' =======================================================================
        ' Détail d'un utilisateur.

        ds_DetailUser = New dsUser0


        ' propriétés du tooltip
        '  -----------------------------------------------------------------------
        Me._ToolTip.AutomaticDelay = 300
        Me._ToolTip.ShowAlways = True

        Call Formulaire_Localiser()
        Call Formulaire_Plug_Champs()

    End Sub

    ' -------------------------------------------------------------------------------
    '   Chargement des captions depuis le dictionnaire de données.
    ' -------------------------------------------------------------------------------
    Private Sub Formulaire_Localiser()


        Me.Text = g_Local.GetText("_#0217", "Création de l'utilisateur principal")
        txt_Login.LabelText = g_Local.GetText("_#0218", "Login")
        txt_Nom.LabelText = g_Local.GetText("_#0219", "Nom")
        txt_Prenom.LabelText = g_Local.GetText("_#0220", "Prénom")
        txt_email.LabelText = g_Local.GetText("_#0233", "e-mail")
        txt_Nouveau_Mot_de_Passe.LabelText = g_Local.GetText("_#0143", "Mot de passe")
        txt_Confirmation_Mot_de_Passe.LabelText = g_Local.GetText("_#0221", "Confirmation mot de passe")


        ' Libelles des boutons de la toolbar

        btn_OK.Text = g_Local.GetText("_#0123", "Valider")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")

    End Sub

    ''' <summary>
    ''' Call this before showing the dialog. It stores the bag and prepares the new user row, and
    ''' its result comes from User_Saisie_Initialiser.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag) As Boolean


        _oBag = p_Bag

        Me._App_User = New claAppUser(_oBag)

        _SaisieEnregistree = False        ' Tant que la saisie n'est pas enregistree.

        Formulaire_Configurer = User_Saisie_Initialiser()

    End Function

    ' -------------------------------------------------------------------------------
    '   Liaison des composants de saisie avec les champs rattachés dans le dataSet.
    ' -------------------------------------------------------------------------------
    Private Sub Formulaire_Plug_Champs()

        '  Données : composants de saisie.
        '  =======================================================================

        txt_Login.BindData(ds_DetailUser, "crmp_user.login")
        txt_Nom.BindData(ds_DetailUser, "crmp_user.nom")
        txt_Prenom.BindData(ds_DetailUser, "crmp_user.prenom")
        txt_email.BindData(ds_DetailUser, "crmp_user.email")

    End Sub

    ' -------------------------------------------------------------------------------
    ' Preparation pour creer un nouvel utilisateur principal
    ' -------------------------------------------------------------------------------
    Private Function User_Saisie_Initialiser() As Boolean

        Me._FormulaireCharge = False

        _App_User.New_Detail_User(ds_DetailUser)

        ' New_Detail_User must leave at least one row in crmp_user. If the table is empty, Rows(0)
        ' throws.
        row_DetailUser = DirectCast(ds_DetailUser.crmp_user.Rows(0), dsUser0.crmp_userRow)

        _ModeSaisie = eModeSaisie.Creation

        ' The login is prefilled with the Windows user name. That name may carry a domain prefix,
        ' and the prefix counts toward the 15-character limit.
        txt_Login.BoxText = My.User.Name

        User_Saisie_Initialiser = True

        Me._FormulaireCharge = True

        ' Position on the single row so that the bound text boxes show it.
        Me.BindingContext(Me.ds_DetailUser.crmp_user).Position = 0

        Me.ActiveControl = txt_Login

    End Function

    ' -------------------------------------------------------------------------------
    ' Controles avant enregistrement des donnees.
    ' -------------------------------------------------------------------------------
    Private Function User_Saisie_Valider() As Boolean

        ' The generic control checks run first. The checks below follow field order, stop at the
        ' first failure and put the focus on the faulty field.
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        End If

        ' Controle de la longueur minimale du Login.
        '  ------------------------------------------
        If txt_Login.Text.Length < 3 OrElse txt_Login.Text.Length > 15 Then

            ' The limit is 3 to 15 characters inclusive, so an empty login fails too. For example,
            ' "ab" is refused and a 15-character login is accepted.
            Dim sMessage As String = g_Local.GetText("_#0225", "Le login doit être renseigné et comporter de 3 à 15 caractères.")

            ' Controle refusé.
            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            ' Repositionner l'utilisateur sur le champ concerné.
            Me.ActiveControl = txt_Login

            Return False
        End If

        ' On ne peut pas saisir "admin" dans le champ Login.
        '  --------------------------------------------------
        If txt_Login.Text.ToLower = "admin" Then

            ' The comparison is made in lower case, so "Admin" and "ADMIN" are refused as well.
            Dim sMessage As String = g_Local.GetText("_#0222", "Le login ne peut pas être '%1'.", txt_Login.Text)

            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            Me.ActiveControl = txt_Login

            Return False
        End If


        ' Controle du Nom.
        '  ----------------
        If txt_Nom.Text.Length = 0 Then

            Dim sMessage As String = g_Local.GetText("_#0226", "Le nom doit être renseigné.")
            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            ' Repositionner l'utilisateur sur le champ concerné.
            Me.ActiveControl = txt_Nom

            Return False
        End If

        ' Controle de la longueur minimale du nouveau Mot de passe.
        '  ----------------------------------------------------------
        If txt_Nouveau_Mot_de_Passe.Text.Length < 3 OrElse txt_Nouveau_Mot_de_Passe.Text.Length > 10 Then

            ' The limit is 3 to 10 characters inclusive. For example, an 11-character password is
            ' refused.
            Dim sMessage As String = g_Local.GetText("_#0227", "Le mot de passe doit être renseigné et comporter de 3 à 10 caractères.")

            ' Controle refusé.
            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            ' Repositionner l'utilisateur sur le champ concerné.
            Me.ActiveControl = txt_Nouveau_Mot_de_Passe

            Return False
        End If

        ' Controle de la longueur de la confirmation du Mot de passe.
        '  ----------------------------------------------------------
        If txt_Confirmation_Mot_de_Passe.Text.Length = 0 Then

            ' An empty confirmation gets its own message before the mismatch test below.
            Dim sMessage As String = g_Local.GetText("_#0228", "Vous devez confirmer le mot de passe saisi.")

            ' Controle refusé.
            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            ' Repositionner l'utilisateur sur le champ concerné.
            Me.ActiveControl = txt_Confirmation_Mot_de_Passe

            Return False
        End If

        ' Controle de la confirmation du Mot de passe.
        ' --------------------------------------------------
        If Me.txt_Nouveau_Mot_de_Passe.Text <> Me.txt_Confirmation_Mot_de_Passe.Text Then

            Dim sMessage As String = g_Local.GetText("_#0229", "Erreur dans la confirmation du mot de passe.")

            ' Controle refusé.
            MsgBox(sMessage, 48 + 0, g_Local.GetText("_#0232", "Erreur de saisie"))

            ' Repositionner l'utilisateur sur le champ concerné.
            Me.ActiveControl = txt_Confirmation_Mot_de_Passe

            Return False
        End If

        ' The password is not bound to the DataSet, so it is copied into the row by hand, and only
        ' after every check has passed.
        row_DetailUser.password = Me.txt_Nouveau_Mot_de_Passe.Text

        Return True

    End Function      ' fin de fonction User_Saisie_Valider


    ' -------------------------------------------------------------------------------
    Private Function User_Saisie_Enregistrer() As Boolean

        If Not User_Saisie_Valider() Then Return False

        ' Validation runs first. Ending the edit then commits the bound fields into row_DetailUser
        ' before User_Data_Creer reads and saves it.
        Me.BindingContext(Me.ds_DetailUser.crmp_user).EndCurrentEdit()


        ' Creer un nouvel Utilisateur.
        ' -------------------------------
        User_Saisie_Enregistrer = User_Data_Creer()


    End Function

    ' -------------------------------------------------------------------------------
    Private Function User_Saisie_Abandonner() As Boolean

        Dim sTitre As String = g_Local.GetText("_#0231", "Création d'un utilisateur")
        Dim sMessage As String = g_Local.GetText("_#0230", "L'utilisateur principal ne sera pas créé.%/Confirmez-vous ?")

        If MsgBox(sMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then
            Return False
        End If

        ' Cancel the pending edit first, then reject all changes, so the new row prepared by
        ' User_Saisie_Initialiser is discarded.
        Me.BindingContext(Me.ds_DetailUser.crmp_user).CancelCurrentEdit()

        User_Data_Annuler()

        Return True

    End Function


    ' ---------------------------------------------------------------------------------------

    ' Création de l'utilisateur principal dans la table CRMP_USER.
    ' ------------------------------------------------------------
    Private Function User_Data_Creer() As Boolean

        Dim Message As String

        ' The principal user is tied to the Etude environment and to no sales representative, deal
        ' follow-up or sales team (all ids 0).
        row_DetailUser.id_env = eTypeEnvironnement.Etude
        row_DetailUser.id_commercial = 0
        row_DetailUser.id_suivi_affaire = 0
        Me.row_DetailUser.id_equipecom_encad = 0

        Dim lval As Long = 0
        Dim lCubeVal As Long = 0

        ' Each call returns the updated mask, so the result must be reassigned or the role is
        ' lost.
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.Admin, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.CreationObjet, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.EditionSynthese, True)

        ' Cube creation is granted only when the server lists at least one cube. Otherwise the
        ' flag is explicitly set to False.
        If g_AppLayer.Liste_Cube_Serveur.Count > 0 Then
            lval = claUserPrivilege.SetToRole(lval, eTypeRole.CreationCube, True)
        Else
            lval = claUserPrivilege.SetToRole(lval, eTypeRole.CreationCube, False)
        End If

        lval = claUserPrivilege.SetToRole(lval, eTypeRole.AffichageCube, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.ControleIntegrite, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.GestionUtilisateurs, True)

        ' Cube data update is granted only when the GRC server option is off.
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.MajDataCube, Not g_AppLayer.Registry_Srv_Option_GRC) ' REFLEX 2153

        ' Création des privileges sur les cubes

        For Each eCube As eTypeCube In g_AppLayer.Liste_Cube_Serveur
            ' Cube rights are kept in their own mask, separate from lval. With an empty server
            ' list, roles_cube stays 0.
            lCubeVal = claUserPrivilege.SetToRole(lCubeVal, eCube, True)
        Next

        ' Privileges Appli web
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.Facturation, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.Commercial, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.SuiviAffaire, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.AdminCommerciale, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.DroitCalculFichePaie, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.Encadrement, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.DevisWorkflowCreation, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.DevisWorkflowSaisieCommande, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.DevisWorkflowValidEtude, True)
        lval = claUserPrivilege.SetToRole(lval, eTypeRole.FactureWorkflow, True)

        row_DetailUser.roles = lval
        row_DetailUser.roles_cube = lCubeVal

        ' AcceptChanges runs only after a successful add. On failure the row keeps its pending
        ' state, so the user can correct the entry and press OK again.
        If _App_User.Add_Detail_User(ds_DetailUser) Then

            ds_DetailUser.AcceptChanges()

            Me._SaisieEnregistree = True

            Return True

        End If

        ' Erreur durant la création de l'utilisateur.
        ' -------------------------------------------
        Message = g_Local.GetText("_#0231", "Création d'un utilisateur")

        MsgBox(g_Local.GetText("_#0058", "Création impossible") & " : " & _App_User.ErrorMsg, MsgBoxStyle.Critical, _
                Message)

        ' Returning False makes OnClosing cancel the close, so the dialog stays open after the
        ' error message.
        Return False

    End Function

    Private Sub User_Data_Annuler()

        ds_DetailUser.RejectChanges()

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Me._Btn_OK_clic = True
        Me.Close()

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        ' Annuler takes the same path as Escape: closing triggers the abandon prompt in OnClosing.
        Me._Btn_Escape_clic = True
        Me.Close()

    End Sub

End Class
