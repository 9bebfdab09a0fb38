' Edits a single user record in a dialog, either creating a new user or changing one loaded by
' login. After construction, Formulaire_Configurer must be called. It fills the environment and
' profile lists, binds the fields to the single crmp_user row, then creates or loads that row. It
' also sets every checkbox, radio button and cube grid cell from the roles bit fields. While the
' user edits, handlers guarded by _FormulaireCharge re-apply the visibility and enablement rules.
' On closing, OnClosing validates, folds the controls back into roles, roles_cube and
' roles_confidentiel, saves through claAppUser and sets DialogResult; if validation or saving
' fails, it cancels the close.
Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmAdminUserSaisie

    ''' <summary>
    ''' Context given to Formulaire_Configurer. It is passed to claAppUser and read to learn whether
    ''' the operator running the dialog is a super user.
    ''' </summary>
    Private _oBag As claBag

    ''' <summary>
    ''' Holds the one crmp_user row being edited. Every bound control, validation write and save
    ''' goes through this dataset.
    ''' </summary>
    Private ds_DetailUser As dsUser0
    ''' <summary>
    ''' Set to Rows(0) by User_Saisie_Initialiser or User_Saisie_Charger. Each later method assumes
    ''' it is already set.
    ''' </summary>
    Private row_DetailUser As dsUser0.crmp_userRow
    ''' <summary>
    ''' Data access for the user, plus the environment-dependent lists it exposes as dsCommercial,
    ''' dsSuiviAffaire and dsEquipeCom after each Charge_Liste_ call.
    ''' </summary>
    Private _App_User As claAppUser

    Private ds_ListeEnv As dsEnv0
    Private _App_Env As claAppEnv

    ''' <summary>
    ''' One row per cube type in Liste_Cube_Serveur, keyed by id so Rows.Find can locate a cube when
    ''' loading or computing roles. It is rebuilt on each load.
    ''' </summary>
    Private _dt_Cubes As DataTable

    Private _dsProfil As dsProfil1
    Private _appProfil As claAppProfil

    ''' <summary>
    ''' Checks the VSTextBox controls of ong_User before the form's own rules run.
    ''' </summary>
    Private _oVSCtlManager As New VSCtlManager

    ''' <summary>
    ''' Set only when the row is created or loaded. It decides whether the login is editable,
    ''' whether a password is required, and whether saving adds or updates.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Stays False while controls are filled in code, so the guarded event handlers do nothing. It
    ''' becomes True only after loading and defaults are complete.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' True only after a successful add or update. OnClosing maps it to OK, otherwise to Abort.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Set by the buttons just before Close. OnClosing uses it to tell OK, Annuler or Escape apart
    ''' from a close by any other means.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False


    ''' <summary>
    ''' Creates empty datasets and the grid columns once. Formulaire_Configurer is still needed
    ''' before the form can be shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#Region " Evènements "

    ''' <summary>
    ''' Decision on close: Escape or Annuler discards changes and returns Abort. Closing a new user
    ''' without OK returns Cancel without saving. Every other case tries to save.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_Escape_clic Then
            User_Saisie_Abandonner()
            Me.DialogResult = DialogResult.Abort
            Exit Sub
        End If

        ' In modification mode, a close without OK still reaches the save path, but with
        ' p_Confirmer True, so the user is asked Yes/No first.
        If Not _Btn_OK_clic AndAlso _ModeSaisie = eModeSaisie.Creation Then
            Me.DialogResult = DialogResult.Cancel
        Else
            ' Example: OK pressed in modification with nothing changed; Enregistrer returns True,
            ' _SaisieEnregistree stays False, and the result is Abort.
            If User_Saisie_Enregistrer(Not _Btn_OK_clic) Then
                Me.DialogResult = _
                    IIf(_SaisieEnregistree, _
                        DialogResult.OK, DialogResult.Abort)
            Else
                ' Reset so that a later close without the button goes through the confirmation
                ' path again. Cancelling keeps the form open for correction.
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region " Formulaire "

    ''' <summary>
    ''' The datasets must exist before Formulaire_Plug_Champs binds to them. The grid columns are
    ''' added only here, so configuring the form again does not duplicate them.
    ''' </summary>
    Public Sub Formulaire_Initialiser()
        ds_DetailUser = New dsUser0
        ds_ListeEnv = New dsEnv0
        _dsProfil = New dsProfil1
        Cubes_Init_Grille()
    End Sub

    ''' <summary>
    ''' Returns False only when loading an existing user fails; creation returns True. The lists are
    ''' filled and bound before the row exists, because loading sets SelectedValue on these combos.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag, ByVal p_Mode As eModeSaisie, ByVal p_login As String) As Boolean

        _oBag = p_Bag
        _SaisieEnregistree = False

        _App_User = New claAppUser(_oBag)
        _App_Env = New claAppEnv
        _appProfil = New claAppProfil

        ' Fills the lists behind cbo_Environnement and cbo_Profil_Modif before
        ' Formulaire_Charger_ComboBox assigns them as data sources.
        _App_Env.Fill_Liste_Env(ds_ListeEnv)
        _appProfil.Fill_Liste_Profil(_dsProfil, True)

        Formulaire_Charger_ComboBox()
        Formulaire_Plug_Champs()

        If p_Mode = eModeSaisie.Creation Then
            Return User_Saisie_Initialiser()
        Else
            Return User_Saisie_Charger(p_login)
        End If
    End Function

    ''' <summary>
    ''' Binds each control to a crmp_user column. Edits reach row_DetailUser through the form's
    ''' BindingContext and are committed by EndCurrentEdit in User_Saisie_Enregistrer.
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()
        txt_id_user.BindData(ds_DetailUser, "crmp_user.id_user")
        txt_Login.BindData(ds_DetailUser, "crmp_user.login")
        txt_Nom.BindData(ds_DetailUser, "crmp_user.nom")
        txt_Prenom.BindData(ds_DetailUser, "crmp_user.prenom")
        txt_email.BindData(ds_DetailUser, "crmp_user.email")
        chk_actif.BindData(ds_DetailUser, "crmp_user.actif")
        cbo_Profil_Modif.BindData(ds_DetailUser, "crmp_user.id_profil")
        dat_Date_Maj_Password.BindData(ds_DetailUser, "crmp_user.date_maj_password")
    End Sub

    ''' <summary>
    ''' The commercial, suivi affaire and equipecom combos start with no source because their lists
    ''' depend on the environment. DisplayMember and ValueMember are set now so they apply when a
    ''' source is assigned later.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()

        With cbo_Environnement
            .DataSource = ds_ListeEnv.crmp_env
            .DisplayMember = "lib_env"
            .ValueMember = "id_env"
        End With

        With cbo_Profil_Modif
            .DataSource = _dsProfil.crmp_profil
            .DisplayMember = "lib_profil"
            .ValueMember = "id_profil"
        End With

        With cbo_commercial
            .DataSource = Nothing
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
        End With

        With cbo_suivi_affaire
            .DataSource = Nothing
            .DisplayMember = "lib_suivi_affaire"
            .ValueMember = "id_suivi_affaire"
        End With

        With cbo_equipecom
            .DataSource = Nothing
            .DisplayMember = "lib_equipecom"
            .ValueMember = "id_equipecom"
        End With

    End Sub

    ''' <summary>
    ''' Copies row_DetailUser into the unbound controls. Environment and dependent combos come
    ''' first, then role checkboxes, then visibility radios. Formulaire_Agencer_Onglet_Privileges
    ''' runs last because it reads cbo_equipecom and the role radio already set. It runs while
    ''' _FormulaireCharge is False.
    ''' </summary>
    Private Sub Formulaire_Initialiser_Apres_Chargement()

        Dim bConnecte As Boolean = False
        ' The login can be typed only when creating; in modification it is the key that was
        ' loaded.
        txt_Login.ReadOnly = Not _ModeSaisie = eModeSaisie.Creation

        ' These groups exist only when the server option is on. Formulaire_Positionne_Acces_GRC
        ' later narrows their visibility from the checkbox states.
        chk_AccederRelationClient.Enabled = g_AppLayer.Registry_Srv_Option_GRC
        grp_profil.Visible = g_AppLayer.Registry_Srv_Option_GRC
        grp_droits_utilisation.Visible = g_AppLayer.Registry_Srv_Option_GRC
        grp_options_utilisation.Visible = g_AppLayer.Registry_Srv_Option_GRC

        grp_visibilite_societe.Visible = g_AppLayer.Registry_Srv_Option_GRC
        grp_visibilite_opportunite.Visible = g_AppLayer.Registry_Srv_Option_GRC
        grp_visibilite_action.Visible = g_AppLayer.Registry_Srv_Option_GRC

        Cubes_Initialiser_CheckList()

        ' Cube administration is offered only when the server reports at least one cube.
        If (g_AppLayer.Liste_Cube_Serveur.Count > 0) Then
            chk_AdministrerCubes.Visible = True
        Else
            chk_AdministrerCubes.Visible = False
        End If

        ' An id_env of 0 means the user has no environment. chk_Env is then unchecked and the
        ' environment combo is disabled.
        chk_Env.Checked = Not row_DetailUser.id_env = 0
        cbo_Environnement.Enabled = chk_Env.Checked
        If row_DetailUser.id_env = 0 Then

            ' With no environment, the combos are still filled from the first environment in the
            ' list and preset to their first entries. This keeps them valid if chk_Env is checked
            ' later.
            cbo_Environnement.SelectedIndex = 0
            _App_User.Charge_Liste_Commercial(cbo_Environnement.SelectedValue)
            cbo_commercial.DataSource = _App_User.dsCommercial.crmp_commercial
            cbo_commercial.SelectedIndex = 0

            _App_User.Charge_Liste_Suivi_Affaire(cbo_Environnement.SelectedValue)
            cbo_suivi_affaire.DataSource = _App_User.dsSuiviAffaire.crmp_suivi_affaire
            cbo_suivi_affaire.SelectedIndex = 0

            rad_autre.Checked = True

            _App_User.Charge_Liste_EquipeCom(cbo_Environnement.SelectedValue)
            cbo_equipecom.DataSource = _App_User.dsEquipeCom.crmp_equipecom
            cbo_equipecom.SelectedIndex = 0

        Else
            cbo_Environnement.SelectedValue = row_DetailUser.id_env

            ' A stored commercial wins over a stored suivi affaire, and the other id is zeroed.
            ' Example: id_commercial 5 and id_suivi_affaire 7 load as commercial 5 with suivi 0.
            ' In modification, AcceptChanges afterwards hides this from the change check.
            If Not row_DetailUser.id_commercial = 0 Then
                rad_commercial.Checked = True
                row_DetailUser.id_suivi_affaire = 0
            ElseIf Not row_DetailUser.id_suivi_affaire = 0 Then
                rad_suivi_affaire.Checked = True
                row_DetailUser.id_commercial = 0
            Else
                ' With neither id set, the user counts as "autre", and the "mes" visibility
                ' choices for sociétés and opportunités are not offered.
                rad_autre.Checked = True
                rad_vis_societe_mes.Enabled = False
                rad_vis_opportunite_mes.Enabled = False
            End If

            cbo_commercial.Enabled = rad_commercial.Checked
            cbo_suivi_affaire.Enabled = rad_suivi_affaire.Checked

            ' Each list is reloaded for the stored environment before the stored id is selected,
            ' so the id is looked up in the matching list.
            _App_User.Charge_Liste_Commercial(row_DetailUser.id_env)
            cbo_commercial.DataSource = _App_User.dsCommercial.crmp_commercial
            cbo_commercial.SelectedValue = row_DetailUser.id_commercial

            _App_User.Charge_Liste_Suivi_Affaire(row_DetailUser.id_env)
            cbo_suivi_affaire.DataSource = _App_User.dsSuiviAffaire.crmp_suivi_affaire
            cbo_suivi_affaire.SelectedValue = row_DetailUser.id_suivi_affaire

            _App_User.Charge_Liste_EquipeCom(row_DetailUser.id_env)
            cbo_equipecom.DataSource = _App_User.dsEquipeCom.crmp_equipecom
            cbo_equipecom.SelectedValue = row_DetailUser.id_equipecom_encad
        End If

        ' Applies chk_Env consequences. When it is unchecked, the combos are reset, the modules
        ' and cube groups are hidden, access is unchecked and all cube boxes are cleared.
        Formulaire_Changer_Chk_env()

        ' The mail button is enabled only when the row has a non-empty email.
        txt_email.LbtnEnabled = Not (row_DetailUser.IsemailNull OrElse row_DetailUser.email.Length <= 0)

        ' roles is a bit field read one privilege at a time with claUserPrivilege.GetFromRole.
        ' roles_cube and roles_confidentiel use the cube type as the bit index.
        Dim Roles As Int64 = row_DetailUser.roles
        Dim bSuperUser As Boolean
        Dim Roles_Cube As Int64 = row_DetailUser.roles_cube
        Dim Roles_Confidentiels As Int64 = row_DetailUser.roles_confidentiel

        ' A row with id_user 0 gets all four administration boxes checked regardless of its roles.
        ' The block further down also locks these boxes and chk_actif for that row.
        If row_DetailUser.id_user = 0 Then
            chk_SuperUser.Checked = True
            chk_ServeurUsersAdministrer.Checked = True
            chk_ServeurParametresAdministrer.Checked = True
            chk_AdministrerCubes.Checked = True
        Else
            chk_SuperUser.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.SuperUser)
            chk_ServeurUsersAdministrer.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Server_Des_Users_Admin)
            chk_ServeurParametresAdministrer.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Server_Paramètres_Admin)
            ' When the server has no cubes, the box is forced unchecked, so the next save clears
            ' Cubes_Admin.
            If (g_AppLayer.Liste_Cube_Serveur.Count > 0) Then
                chk_AdministrerCubes.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Cubes_Admin)
            Else
                chk_AdministrerCubes.Checked = False
            End If
        End If

        cbo_Profil_Modif.SelectedValue = row_DetailUser.id_profil
        If g_AppLayer.Registry_Srv_Option_GRC Then
            ' The box is the inverse of the Accès_Désactivé bit: bit set means unchecked. When the
            ' option is off, the box is forced unchecked, so saving sets that bit.
            chk_AccederRelationClient.Checked = Not claUserPrivilege.GetFromRole(Roles, ePrivilege.Accès_Désactivé)
        Else
            chk_AccederRelationClient.Checked = False
        End If
        ' Relies on _dt_Cubes built by Cubes_Initialiser_CheckList above; rows are matched by cube
        ' type.
        Cubes_Charger_Checklist(Roles_Cube, Roles_Confidentiels)

        chk_OptionModifierEnr.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_modifier_un_element)
        Chk_OptionVoirEnrAnnules.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_voir_client_annulé)
        Chk_OptionReactiverEnrAnnules.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_réactiver_client_annulé)
        Chk_OptionVoirLienViaMichelinCom.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_Afficher_les_liens_vers_internet_explorer)
        Chk_OptionVoirLienMappyCom.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_Afficher_les_liens_vers_cartes_Mappy)
        Chk_OptionVoirLienSocieteCom.Checked = claUserPrivilege.GetFromRole(Roles, ePrivilege.Option_Afficher_les_liens_vers_sites_société)

        ' Three levels are stored in two bits, and "toutes" is tested first. Example: toutes 0 and
        ' équipe 1 selects équipe; both 0 selects mes. This matches how User_Saisie_Valider writes
        ' them.
        If claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_sociétés_toutes) Then
            rad_vis_societe_toutes.Checked = True
        ElseIf claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe) Then
            rad_vis_societe_equipe.Checked = True
        Else
            rad_vis_societe_mes.Checked = True
        End If

        If claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_opportunités_toutes) Then
            rad_vis_opportunite_toutes.Checked = True
        ElseIf claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_opportunités_de_mon_équipe) Then
            rad_vis_opportunite_equipe.Checked = True
        Else
            rad_vis_opportunite_mes.Checked = True
        End If

        If claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_actions_toutes) Then
            rad_vis_action_toutes.Checked = True
        ElseIf claUserPrivilege.GetFromRole(Roles, ePrivilege.Visibilité_des_actions_de_mon_équipe) Then
            rad_vis_action_equipe.Checked = True
        Else
            rad_vis_action_mes.Checked = True
        End If

        ' The administration boxes are editable only when the operator in _oBag is a super user
        ' and the edited row's id_user is not 0.
        chk_actif.Enabled = True
        If (row_DetailUser.id_user = 0) Then
            bSuperUser = False
            chk_actif.Enabled = False
        Else
            bSuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        End If

        chk_SuperUser.Enabled = bSuperUser
        chk_ServeurUsersAdministrer.Enabled = bSuperUser
        chk_ServeurParametresAdministrer.Enabled = bSuperUser
        chk_AdministrerCubes.Enabled = bSuperUser

        ' Final pass: applies the visibility constraints to the radios just set from the stored
        ' bits.
        Formulaire_Agencer_Onglet_Privileges()

    End Sub

    ''' <summary>
    ''' Called on load and on each chk_Env click. When checked, it shows the modules and cube groups
    ''' and re-applies the role radio rules. It always ends by recomputing the access-dependent
    ''' groups.
    ''' </summary>
    Private Sub Formulaire_Changer_Chk_env()

        If chk_Env.Checked Then
            cbo_Environnement.Enabled = True
            grp_ModulesAutorises.Visible = True
            grp_Cubes.Visible = True
            Formulaire_Changer_Radio_Commercial_Suivi_Affaire()
        Else
            ' Once _FormulaireCharge is True, changing the index here can fire
            ' cbo_Environnement_SelectedIndexChanged, which reloads the three dependent lists.
            cbo_Environnement.SelectedIndex = 0
            cbo_Environnement.Enabled = False
            cbo_commercial.SelectedIndex = 0
            cbo_suivi_affaire.SelectedIndex = 0
            cbo_equipecom.SelectedIndex = 0
            grp_ModulesAutorises.Visible = False
            ' Unchecking also fires the access CheckedChanged handler. The explicit call at the
            ' end covers the case where the box was already unchecked.
            chk_AccederRelationClient.Checked = False
            grp_Cubes.Visible = False
            Cubes_Cocher_Checklist(False)

        End If
        Formulaire_Positionne_Acces_GRC()

    End Sub

    ''' <summary>
    ''' The access-dependent groups show only when both the access box and chk_Env are checked.
    ''' Example: access checked but no environment hides all six groups.
    ''' </summary>
    Private Sub Formulaire_Positionne_Acces_GRC()

        Dim sGRC As Boolean

        sGRC = (chk_AccederRelationClient.Checked AndAlso chk_Env.Checked)

        grp_profil.Visible = sGRC
        grp_droits_utilisation.Visible = sGRC
        grp_options_utilisation.Visible = sGRC

        grp_visibilite_societe.Visible = sGRC
        grp_visibilite_opportunite.Visible = sGRC
        grp_visibilite_action.Visible = sGRC

    End Sub

    ''' <summary>
    ''' Reloads the three lists for the newly chosen environment. Commercial is reset to its first
    ''' entry; suivi affaire and equipecom are selected by value 0.
    ''' </summary>
    Private Sub Formulaire_Changer_Environnement()

        _App_User.Charge_Liste_Commercial(cbo_Environnement.SelectedValueMember)
        cbo_commercial.DataSource = _App_User.dsCommercial.crmp_commercial
        cbo_commercial.SelectedIndex = 0

        _App_User.Charge_Liste_Suivi_Affaire(cbo_Environnement.SelectedValueMember)
        cbo_suivi_affaire.DataSource = _App_User.dsSuiviAffaire.crmp_suivi_affaire
        cbo_suivi_affaire.SelectedValue = 0

        _App_User.Charge_Liste_EquipeCom(cbo_Environnement.SelectedValueMember)
        cbo_equipecom.DataSource = _App_User.dsEquipeCom.crmp_equipecom
        cbo_equipecom.SelectedValue = 0


    End Sub

    ''' <summary>
    ''' Enables only the combo that matches the chosen radio and zeroes the selection of the other
    ''' one; "autre" zeroes both. The visibility layout is then re-applied.
    ''' </summary>
    Private Sub Formulaire_Changer_Radio_Commercial_Suivi_Affaire()
        cbo_commercial.Enabled = rad_commercial.Checked
        cbo_suivi_affaire.Enabled = rad_suivi_affaire.Checked

        If rad_commercial.Checked Then
            cbo_suivi_affaire.SelectedValue = 0
        End If
        If rad_suivi_affaire.Checked Then
            cbo_commercial.SelectedValue = 0
        End If

        If rad_autre.Checked Then
            cbo_suivi_affaire.SelectedValue = 0
            cbo_commercial.SelectedValue = 0

        End If


        Formulaire_Agencer_Onglet_Privileges()

    End Sub

    ''' <summary>
    ''' All nine visibility radios are re-enabled first, then the restrictions are applied in a
    ''' fixed order. Each rule may move a checked choice to an allowed one before disabling it.
    ''' Setting Checked can fire the société radio handlers, which call this method again once
    ''' loading is done.
    ''' </summary>
    Private Sub Formulaire_Agencer_Onglet_Privileges()

        rad_vis_societe_toutes.Enabled = True
        rad_vis_societe_equipe.Enabled = True
        rad_vis_societe_mes.Enabled = True
        rad_vis_opportunite_toutes.Enabled = True
        rad_vis_opportunite_equipe.Enabled = True
        rad_vis_opportunite_mes.Enabled = True
        rad_vis_action_toutes.Enabled = True
        rad_vis_action_equipe.Enabled = True
        rad_vis_action_mes.Enabled = True

        ' No team selected, so "équipe" is impossible for all three subjects. A checked équipe
        ' becomes toutes.
        If cbo_equipecom.SelectedValue = 0 Then

            If rad_vis_societe_equipe.Checked Then
                rad_vis_societe_toutes.Checked = True
            End If
            rad_vis_societe_equipe.Enabled = False

            If rad_vis_opportunite_equipe.Checked Then
                rad_vis_opportunite_toutes.Checked = True
            End If
            rad_vis_opportunite_equipe.Enabled = False

            If rad_vis_action_equipe.Checked Then
                rad_vis_action_toutes.Checked = True
            End If
            rad_vis_action_equipe.Enabled = False

        End If

        ' For "autre", "mes" is removed for sociétés and opportunités. Example: team 3 selected
        ' and sociétés on mes moves to équipe; with no team it moves to toutes.
        If rad_autre.Checked Then

            If rad_vis_societe_mes.Checked Then
                If rad_vis_societe_equipe.Enabled Then
                    rad_vis_societe_equipe.Checked = True
                Else
                    rad_vis_societe_toutes.Checked = True
                End If
            End If
            rad_vis_societe_mes.Enabled = False

            If rad_vis_opportunite_mes.Checked Then
                If rad_vis_opportunite_equipe.Enabled Then
                    rad_vis_opportunite_equipe.Checked = True
                Else
                    rad_vis_opportunite_toutes.Checked = True
                End If

            End If
            rad_vis_opportunite_mes.Enabled = False

        End If

        ' For a commercial with a team, sociétés cannot be "mes". Without a team, sociétés on
        ' "mes" forces opportunités and actions to "mes" and disables their wider choices.
        If rad_commercial.Checked Then
            If cbo_equipecom.SelectedValue > 0 Then
                If rad_vis_societe_mes.Checked Then
                    rad_vis_societe_equipe.Checked = True
                End If
                rad_vis_societe_mes.Enabled = False
            Else
                If rad_vis_societe_mes.Checked Then

                    rad_vis_opportunite_toutes.Enabled = False
                    rad_vis_opportunite_equipe.Enabled = False
                    rad_vis_opportunite_mes.Checked = True

                    rad_vis_action_toutes.Enabled = False
                    rad_vis_action_equipe.Enabled = False
                    rad_vis_action_mes.Checked = True

                End If
            End If
        End If

        ' For suivi affaire without a team, sociétés on "mes" forces opportunités to toutes and
        ' actions to mes, leaving no other choice enabled.
        If rad_suivi_affaire.Checked Then
            If cbo_equipecom.SelectedValue > 0 Then
                If rad_vis_societe_mes.Checked Then
                    rad_vis_societe_equipe.Checked = True
                End If
                rad_vis_societe_mes.Enabled = False
            Else
                If rad_vis_societe_mes.Checked Then
                    rad_vis_opportunite_toutes.Checked = True
                    rad_vis_opportunite_equipe.Enabled = False
                    rad_vis_opportunite_mes.Enabled = False

                    rad_vis_action_toutes.Enabled = False
                    rad_vis_action_equipe.Enabled = False
                    rad_vis_action_mes.Checked = True
                End If
            End If
        End If

        ' Runs after the earlier rules, so a promotion to équipe above is also constrained here.
        ' Example: team 3, sociétés équipe and opportunités toutes moves opportunités to équipe
        ' and disables toutes.
        If cbo_equipecom.SelectedValue > 0 _
            AndAlso rad_vis_societe_equipe.Checked Then

            If rad_vis_opportunite_toutes.Checked Then
                rad_vis_opportunite_equipe.Checked = True
            End If
            rad_vis_opportunite_toutes.Enabled = False

            If rad_vis_action_toutes.Checked Then
                rad_vis_action_equipe.Checked = True
            End If
            rad_vis_action_toutes.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Re-evaluates the mail button from the bound row after the field is left. It is ignored until
    ''' loading is complete.
    ''' </summary>
    Private Sub txt_email_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.Validated
        If Not _FormulaireCharge Then Exit Sub
        txt_email.LbtnEnabled = Not (row_DetailUser.IsemailNull OrElse row_DetailUser.email.Length <= 0)

    End Sub

    ''' <summary>
    ''' Opens a new message to the typed address through claMailService. Nothing happens when the
    ''' box is empty or during loading.
    ''' </summary>
    Private Sub txt_email_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        If txt_email.BoxText.Length > 0 Then
            claMailService.Nouveau_Message(txt_email.BoxText)
        End If
    End Sub

#End Region

#Region " Cubes "

    ''' <summary>
    ''' The array of size 3 holds indexes 0 to 3: name, hidden id, and two checkbox columns.
    ''' gri_Cubes_CellValueChanged relies on indexes 2 and 3. DataPropertyName ties each column to a
    ''' _dt_Cubes column.
    ''' </summary>
    Private Sub Cubes_Init_Grille()
        Dim l_Columns(3) As DataGridViewColumn
        l_Columns(0) = New DataGridViewTextBoxColumn
        l_Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        l_Columns(1) = New DataGridViewTextBoxColumn
        l_Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        For i As Integer = 2 To l_Columns.GetUpperBound(0)
            l_Columns(i) = New DataGridViewCheckBoxColumn
            l_Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With gri_Cubes
            .Columns.AddRange(l_Columns)
            .GridColor = Drawing.Color.Green
            .ReadOnly = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .RowHeadersVisible = False
            .AllowUserToOrderColumns = False
            .CellBorderStyle = DataGridViewCellBorderStyle.None
        End With

        With l_Columns(0)
            ' Headers come from g_Local.GetText, using the second argument as the default text.
            .HeaderText = g_Local.GetText("_#0739", "Cube")
            .DataPropertyName = "nom"
            .ReadOnly = True
            .Width = 150
        End With

        With l_Columns(1)
            .DataPropertyName = "id"
            .Visible = False
        End With

        With l_Columns(2)
            .HeaderText = g_Local.GetText("_#1337", "Autorisé")
            .DataPropertyName = "autorise"
            .ReadOnly = False
            .Width = 50
        End With

        With l_Columns(3)
            .HeaderText = g_Local.GetText("_#1338", "Confidentiel autorisé")
            .DataPropertyName = "confidentiel"
            .ReadOnly = False
            .Width = 120
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the cube table with every box unchecked. The primary key on id is what makes
    ''' Rows.Find by cube type work later.
    ''' </summary>
    Private Sub Cubes_Initialiser_CheckList()
        Dim l_datarow As DataRow
        Dim l_InfoCube As dsCubeSchema.dtCubeInfoRow
        Dim l_TypeCube As eTypeCube

        _dt_Cubes = New DataTable
        With _dt_Cubes
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("nom", Type.GetType("System.String"))
            .Columns.Add("autorise", Type.GetType("System.Boolean"))
            .Columns.Add("confidentiel", Type.GetType("System.Boolean"))
            .PrimaryKey = New DataColumn() {_dt_Cubes.Columns("id")}
        End With

        For Each l_TypeCube In g_AppLayer.Liste_Cube_Serveur

            ' When the licence info has no entry for the cube type, the name stays empty but the
            ' row is still added.
            l_InfoCube = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(l_TypeCube)
            l_datarow = _dt_Cubes.NewRow

            l_datarow("id") = l_TypeCube
            If l_InfoCube IsNot Nothing Then
                l_datarow("nom") = "cube " & l_InfoCube.NomCube
            End If
            l_datarow("autorise") = False
            l_datarow("confidentiel") = False
            _dt_Cubes.Rows.Add(l_datarow)

        Next

        gri_Cubes.DataSource = _dt_Cubes

    End Sub

    ''' <summary>
    ''' Sets both flags on every row. It is used with False when the environment is removed and with
    ''' True for a new user.
    ''' </summary>
    Private Sub Cubes_Cocher_Checklist(ByVal p_Valeur As Boolean)
        Dim l_datarow As DataRow

        For Each l_datarow In _dt_Cubes.Rows
            l_datarow("autorise") = p_Valeur
            l_datarow("confidentiel") = p_Valeur
        Next
    End Sub

    ''' <summary>
    ''' Sets autorise from the cube bit. confidentiel is kept only for authorized cubes. Example:
    ''' cube bit clear but confidential bit set shows both boxes unchecked.
    ''' </summary>
    Private Sub Cubes_Charger_Checklist(ByVal p_roles_cube As Int64, ByVal p_roles_confidentiel As Int64)
        Dim l_datarow As DataRow
        Dim l_TypeCube As eTypeCube

        For Each l_TypeCube In g_AppLayer.Liste_Cube_Serveur
            l_datarow = _dt_Cubes.Rows.Find(l_TypeCube)
            If l_datarow IsNot Nothing Then
                l_datarow("autorise") = claUserPrivilege.GetFromRole(p_roles_cube, l_TypeCube)
                If l_datarow("autorise") = True Then
                    l_datarow("confidentiel") = claUserPrivilege.GetFromRole(p_roles_confidentiel, l_TypeCube)
                Else
                    l_datarow("confidentiel") = False
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Inverse of Cubes_Charger_Checklist. Both masks start at 0, so bits for cubes not on the
    ''' server are cleared. A confidential bit is set only for an authorized cube.
    ''' </summary>
    Private Sub Cubes_Calculer_Roles_Checklist(ByRef p_roles_cube As Int64, ByRef p_roles_confidentiel As Int64)
        Dim l_datarow As DataRow
        Dim l_TypeCube As eTypeCube

        p_roles_cube = 0
        p_roles_confidentiel = 0

        For Each l_TypeCube In g_AppLayer.Liste_Cube_Serveur
            l_datarow = _dt_Cubes.Rows.Find(l_TypeCube)
            If l_datarow IsNot Nothing AndAlso l_datarow("autorise") = True Then
                p_roles_cube = claUserPrivilege.SetToRole(p_roles_cube, l_TypeCube, True)
                If l_datarow("confidentiel") = True Then
                    p_roles_confidentiel = claUserPrivilege.SetToRole(p_roles_confidentiel, l_TypeCube, True)
                End If
            End If
        Next

    End Sub

#End Region

#Region " Méthodes de gestion des actions sur les données "

    ''' <summary>
    ''' Has claAppUser put a fresh row in the dataset and runs the common load. It then overrides
    ''' defaults: access follows the server option, all cubes are authorized and confidential, and
    ''' the option boxes except réactiver are checked. _FormulaireCharge turns True only after these
    ''' defaults.
    ''' </summary>
    Private Function User_Saisie_Initialiser() As Boolean
        _FormulaireCharge = False

        _App_User.New_Detail_User(ds_DetailUser)

        row_DetailUser = ds_DetailUser.crmp_user.Rows(0)

        _ModeSaisie = eModeSaisie.Creation

        Formulaire_Initialiser_Apres_Chargement()

        chk_AccederRelationClient.Checked = g_AppLayer.Registry_Srv_Option_GRC
        Formulaire_Positionne_Acces_GRC()

        Cubes_Cocher_Checklist(True)
        chk_OptionModifierEnr.Checked = True
        Chk_OptionVoirEnrAnnules.Checked = True
        Chk_OptionVoirLienMappyCom.Checked = True
        Chk_OptionVoirLienSocieteCom.Checked = True
        Chk_OptionVoirLienViaMichelinCom.Checked = True

        _FormulaireCharge = True

        ' Keeps the bound controls on the dataset's single row.
        Me.BindingContext(ds_DetailUser.crmp_user).Position = 0
        Me.Text = g_Local.GetText("_#0318", "Nouvel utilisateur ")

        Me.ActiveControl = txt_Login

        Return True
    End Function

    ''' <summary>
    ''' Returns False after showing a message and hiding the form when the load call fails or
    ''' returns no row. Formulaire_Configurer passes that result to its caller.
    ''' </summary>
    Private Function User_Saisie_Charger(ByVal p_login As String) As Boolean
        If Not _App_User.Fill_Detail_User(ds_DetailUser, p_login) Then
            MsgBox(_App_User.ErrorMsg, MsgBoxStyle.Critical, "")
            If Me.Visible Then Me.Hide()
            Return False
        End If

        If ds_DetailUser.crmp_user.Rows.Count = 0 Then
            MsgBox("Internal Error : 'User' not found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Return False
        End If

        row_DetailUser = ds_DetailUser.crmp_user.Rows(0)
        _ModeSaisie = eModeSaisie.Modification

        Formulaire_Initialiser_Apres_Chargement()
        Formulaire_Positionne_Acces_GRC()

        _FormulaireCharge = True
        ' Makes the loaded state, including adjustments made while filling the controls, the
        ' baseline that DatasetTools.HasChanges compares against.
        ds_DetailUser.AcceptChanges()

        Me.BindingContext(ds_DetailUser.crmp_user).Position = 0
        Me.Text = _
                g_Local.GetText("_#0319", "Modification de l'utilisateur : ") _
                & row_DetailUser.nom & " " & row_DetailUser.prenom

        Return True
    End Function

    ''' <summary>
    ''' Stops at the first failed check, focuses the offending control and returns False. On success
    ''' it writes the password, environment ids, profile and the three role fields into
    ''' row_DetailUser.
    ''' </summary>
    Private Function User_Saisie_Valider() As Boolean
        Dim l_roles As Int64
        Dim l_roles_cube As Int64
        Dim l_roles_confidentiel As Int64

        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_User.Controls) Then Return False

        ' The login must be 3 to 15 characters. Example: "ab" is rejected and focus returns to
        ' txt_Login.
        If txt_Login.Text.Length < 3 OrElse txt_Login.Text.Length > 15 Then
            MsgBox(g_Local.GetText("_#0513", "Le login doit être renseigné et comporter de 3 à 15 caractères."),
                   48,
                   g_Local.GetText("_#0321", "Erreur de saisie"))
            Me.ActiveControl = txt_Login
            Return False
        End If

        If txt_Nom.Text.Length = 0 Then
            MsgBox(g_Local.GetText("_#0514", "Le nom doit être renseigné."),
                    48,
                    g_Local.GetText("_#0321", "Erreur de saisie"))
            Me.ActiveControl = txt_Nom
            Return False
        End If

        ' A password is required when creating. In modification it is checked only when either
        ' password box has text, so leaving both empty keeps the stored one.
        If _ModeSaisie = eModeSaisie.Creation Or
            (_ModeSaisie = eModeSaisie.Modification And
             (txt_Nouveau_Mot_de_Passe.Text.Length <> 0 Or txt_Confirmation_Mot_de_Passe.Text.Length <> 0)) Then

            ' The new password must be 3 to 10 characters, then confirmed with the same text.
            If txt_Nouveau_Mot_de_Passe.Text.Length < 3 OrElse txt_Nouveau_Mot_de_Passe.Text.Length > 10 Then
                MsgBox(g_Local.GetText("_#0320", "Le mot de passe doit être renseigné et comporter de 3 à 10 caractères."),
                48,
                g_Local.GetText("_#0321", "Erreur de saisie"))
                Me.ActiveControl = txt_Nouveau_Mot_de_Passe
                Return False
            End If

            If txt_Confirmation_Mot_de_Passe.Text.Length = 0 Then
                MsgBox(g_Local.GetText("_#0322", "Vous devez confirmer le mot de passe saisi."),
48, g_Local.GetText("_#0321", "Erreur de saisie"))
                Me.ActiveControl = txt_Confirmation_Mot_de_Passe
                Return False
            End If

            If txt_Nouveau_Mot_de_Passe.Text <> txt_Confirmation_Mot_de_Passe.Text Then
                MsgBox(g_Local.GetText("_#0323", "Erreur dans la confirmation du mot de passe."),
48, g_Local.GetText("_#0321", "Erreur de saisie"))
                Me.ActiveControl = txt_Confirmation_Mot_de_Passe
                Return False
            End If

            row_DetailUser.password = txt_Nouveau_Mot_de_Passe.Text

        End If

        ' These assignments happen before the commercial and suivi checks below, so a later
        ' failure leaves them in the row until the next attempt overwrites them. With no
        ' environment, all four ids become 0.
        If chk_Env.Checked Then
            row_DetailUser.id_env = cbo_Environnement.SelectedValueMember
            row_DetailUser.id_commercial = cbo_commercial.SelectedValueMember
            row_DetailUser.id_suivi_affaire = cbo_suivi_affaire.SelectedValueMember
            row_DetailUser.id_equipecom_encad = cbo_equipecom.SelectedValueMember
        Else
            row_DetailUser.id_env = 0
            row_DetailUser.id_commercial = 0
            row_DetailUser.id_suivi_affaire = 0
            row_DetailUser.id_equipecom_encad = 0

        End If
        ' SelectedIndex -1 means no profile chosen, which is stored as 0.
        If cbo_Profil_Modif.SelectedIndex <> -1 Then
            row_DetailUser.id_profil = cbo_Profil_Modif.SelectedValueMember
        Else
            row_DetailUser.id_profil = 0
        End If

        ' A commercial or suivi affaire role requires a non-zero selection in its combo.
        If rad_commercial.Checked AndAlso cbo_commercial.SelectedValue = 0 Then
            MsgBox(g_Local.GetText("_#1124", "Veuillez choisir un commercial."), 48, g_Local.GetText("_#0321", "Erreur de saisie"))
            Me.ActiveControl = cbo_commercial
            Return False
        End If


        If rad_suivi_affaire.Checked AndAlso cbo_suivi_affaire.SelectedValue = 0 Then
            MsgBox(g_Local.GetText("_#1125", "Veuillez choisir un suivi d'affaire."), 48, g_Local.GetText("_#0321", "Erreur de saisie"))
            Me.ActiveControl = cbo_suivi_affaire
            Return False
        End If

        ' Starts from the stored roles so that bits not handled here survive. Each SetToRole sets
        ' or clears one privilege bit.
        l_roles = row_DetailUser.roles
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.SuperUser, chk_SuperUser.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Server_Des_Users_Admin, chk_ServeurUsersAdministrer.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Server_Paramètres_Admin, chk_ServeurParametresAdministrer.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Cubes_Admin, chk_AdministrerCubes.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_modifier_un_element, chk_OptionModifierEnr.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_voir_client_annulé, Chk_OptionVoirEnrAnnules.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_réactiver_client_annulé, Chk_OptionReactiverEnrAnnules.Checked)
        ' Inverted: an unchecked access box sets Accès_Désactivé.
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Accès_Désactivé, Not chk_AccederRelationClient.Checked)

        Cubes_Calculer_Roles_Checklist(l_roles_cube, l_roles_confidentiel)

        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_Afficher_les_liens_vers_internet_explorer, Chk_OptionVoirLienViaMichelinCom.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_Afficher_les_liens_vers_cartes_Mappy, Chk_OptionVoirLienMappyCom.Checked)
        l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Option_Afficher_les_liens_vers_sites_société, Chk_OptionVoirLienSocieteCom.Checked)

        ' "toutes" sets both bits, "équipe" sets only the team bit, and "mes" clears both. This is
        ' the encoding read back during load.
        If rad_vis_societe_toutes.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_toutes, True)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True)
        ElseIf rad_vis_societe_equipe.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True)
        Else
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, False)
        End If

        If rad_vis_opportunite_toutes.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_toutes, True)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_de_mon_équipe, True)
        ElseIf rad_vis_opportunite_equipe.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_de_mon_équipe, True)
        Else
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_opportunités_de_mon_équipe, False)
        End If

        If rad_vis_action_toutes.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_toutes, True)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_de_mon_équipe, True)
        ElseIf rad_vis_action_equipe.Checked Then
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_de_mon_équipe, True)
        Else
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_toutes, False)
            l_roles = claUserPrivilege.SetToRole(l_roles, ePrivilege.Visibilité_des_actions_de_mon_équipe, False)
        End If

        ' The row's role fields change only here, after every check has passed.
        row_DetailUser.roles = l_roles
        row_DetailUser.roles_cube = l_roles_cube
        row_DetailUser.roles_confidentiel = l_roles_confidentiel

        Return True
    End Function

    ''' <summary>
    ''' Returns True when the form may close: the record was saved, there was nothing to save, or
    ''' the user answered No and the changes were rejected. Returns False on a validation or save
    ''' failure. EndCurrentEdit commits pending bound edits before the change check and save.
    ''' </summary>
    Private Function User_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim l_Confirmation As String
        Dim l_Titre As String

        If Not User_Saisie_Valider() Then Return False

        Me.BindingContext(ds_DetailUser.crmp_user).EndCurrentEdit()

        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                l_Titre = g_Local.GetText("_#0324", "Création d'un utilisateur")
                l_Confirmation = g_Local.GetText("_#0325", "Voulez-vous enregistrer le nouvel utilisateur %1 ?", row_DetailUser.login)
                If MsgBox(l_Confirmation, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Titre) = MsgBoxResult.No Then
                    ' Declining discards all changes and still lets the form close;
                    ' _SaisieEnregistree stays False, so the result is Abort.
                    User_Data_Annuler()
                    Return True
                End If
            End If
            Return User_Data_Creer()
        Else ' modification
            ' An unchanged record closes without a save call or a prompt.
            If Not DatasetTools.HasChanges(ds_DetailUser) Then Return True
            If p_Confirmer Then
                l_Titre = g_Local.GetText("_#0326", "Modification d'un utilisateur")
                l_Confirmation = g_Local.GetText("_#0327", "Voulez-vous enregistrer les modifications apportées à l'utilisateur %1 ?", row_DetailUser.login)
                If MsgBox(l_Confirmation, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Titre) = MsgBoxResult.No Then
                    User_Data_Annuler()
                    Return True
                End If
            End If
            Return User_Data_Modifier()
        End If

    End Function

    ''' <summary>
    ''' Drops the pending bound edit first, then rejects every change in the dataset, including role
    ''' fields written by an earlier failed attempt.
    ''' </summary>
    Private Sub User_Saisie_Abandonner()
        Me.BindingContext(ds_DetailUser.crmp_user).CancelCurrentEdit()
        User_Data_Annuler()
    End Sub

    ''' <summary>
    ''' On success it accepts the changes and marks the entry saved. On failure it shows the
    ''' claAppUser error and returns False, which keeps the form open.
    ''' </summary>
    Private Function User_Data_Creer() As Boolean
        Dim l_Titre As String
        Dim l_ErreurMsg As String

        If _App_User.Add_Detail_User(ds_DetailUser) Then
            ds_DetailUser.AcceptChanges()
            _SaisieEnregistree = True
            Return True
        End If

        l_Titre = g_Local.GetText("_#0324", "Création d'un utilisateur")
        l_ErreurMsg = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_User.ErrorMsg
        MsgBox(l_ErreurMsg, 16, l_Titre)

        Return False
    End Function

    ''' <summary>
    ''' Same pattern as creation, but it also refreshes the stored password when the edited user is
    ''' the one logged in.
    ''' </summary>
    Private Function User_Data_Modifier() As Boolean
        Dim l_Titre As String
        Dim l_ErreurMsg As String

        If _App_User.Update_Detail_user(ds_DetailUser) Then

            ' enleve l'état 'changed'
            ds_DetailUser.AcceptChanges()

            ' modifie le mot de passe en cours (si c'est celui de l'utilisateur du poste courant)
            User_Raffraichir_Password()

            ' note qu'on a bel et bien fait une modif
            _SaisieEnregistree = True

            Return True
        End If

        l_Titre = g_Local.GetText("_#0326", "Modification d'un utilisateur")
        l_ErreurMsg = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_User.ErrorMsg
        MsgBox(l_ErreurMsg, 16, l_Titre)

        Return False

    End Function

    ''' <summary>
    ''' Acts only when the edited user is g_WinUser.ID_User and a new password was typed. When the
    ''' login is remembered, it re-saves the credentials with the new password and keeps the
    ''' remember-password flag.
    ''' </summary>
    Private Sub User_Raffraichir_Password()
        If row_DetailUser.id_user <> g_WinUser.ID_User OrElse txt_Nouveau_Mot_de_Passe.Text.Length = 0 Then
            Return
        End If

        With g_AppLayer.UserBaseSettings
            If .RememberLogin Then
                .Save_Login(.Login, txt_Nouveau_Mot_de_Passe.Text, .RememberPassword)
            End If
        End With


    End Sub

    ''' <summary>
    ''' Reverts every row in the dataset to its last accepted state.
    ''' </summary>
    Private Sub User_Data_Annuler()
        ds_DetailUser.RejectChanges()
    End Sub

#End Region

#Region " Méthodes de gestion des actions utilisateur "

    ''' <summary>
    ''' Only sets the flag. The validation and saving happen in OnClosing.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Annuler and Escape share the same flag, so OnClosing discards the changes for both.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles Escape when the form receives the key. Other keys get no handling here.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so only user clicks trigger it; loading calls
    ''' Formulaire_Changer_Chk_env directly.
    ''' </summary>
    Private Sub chk_Env_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Env.Click
        Formulaire_Changer_Chk_env()
    End Sub

    ''' <summary>
    ''' Not guarded by _FormulaireCharge, so setting the box in code also recomputes group
    ''' visibility.
    ''' </summary>
    Private Sub chk_AccederRelationClient_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_AccederRelationClient.CheckedChanged
        Formulaire_Positionne_Acces_GRC()
    End Sub

    ''' <summary>
    ''' Guarded so that selecting the stored environment during loading does not reload and reset
    ''' the dependent lists.
    ''' </summary>
    Private Sub cbo_Environnement_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Environnement.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Changer_Environnement()
        End If
    End Sub


    ''' <summary>
    ''' One change of a radio group raises this for both the radio that was unchecked and the one
    ''' that was checked, so the layout is applied more than once.
    ''' </summary>
    Private Sub rad_commercial_Suivi_Affaire_Autre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_commercial.CheckedChanged, rad_suivi_affaire.CheckedChanged, rad_autre.CheckedChanged
        If _FormulaireCharge Then
            Formulaire_Changer_Radio_Commercial_Suivi_Affaire()
            Formulaire_Agencer_Onglet_Privileges()
        End If

    End Sub

    Private Sub cbo_Commercial_Suivi_affaire_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_commercial.SelectedIndexChanged, cbo_suivi_affaire.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Agencer_Onglet_Privileges()
        End If
    End Sub

    Private Sub cbo_equipecom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_equipecom.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Agencer_Onglet_Privileges()
        End If
    End Sub
    Private Sub rad_vis_societe_equipe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_vis_societe_equipe.CheckedChanged
        If _FormulaireCharge Then
            Formulaire_Agencer_Onglet_Privileges()
        End If
    End Sub

    Private Sub rad_vis_societe_toutes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_vis_societe_toutes.CheckedChanged
        If _FormulaireCharge Then
            Formulaire_Agencer_Onglet_Privileges()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Commits a checkbox edit at once, so CellValueChanged fires on the click rather than when the
    ''' cell is left.
    ''' </summary>
    Private Sub gri_Cubes_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gri_Cubes.CurrentCellDirtyStateChanged
        If gri_Cubes.IsCurrentCellDirty Then
            gri_Cubes.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub


    ''' <summary>
    ''' When the autorise column (index 2) changes, confidentiel (index 3) takes the same value.
    ''' Example: checking autorise checks both, and unchecking clears both.
    ''' </summary>
    Private Sub gri_Cubes_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gri_Cubes.CellValueChanged
        Dim objCell As DataGridViewCheckBoxCell

        If Not _FormulaireCharge Then Exit Sub

        If e.ColumnIndex = 2 Then
            objCell = gri_Cubes.Rows(e.RowIndex).Cells(2)
            Dim l_Valeur As Boolean = CBool(objCell.Value)
            objCell = gri_Cubes.Rows(e.RowIndex).Cells(3)
            objCell.Value = l_Valeur
        End If
    End Sub
End Class
