' Sets up the group detail form: it fills image lists from embedded resources, loads the
' nationality and visibility-scope combo boxes, binds the edit fields to the group dataset,
' switches commands on or off by entry mode and by the record's cancelled flag, and titles the
' window. Formulaire_Configurer runs in a fixed order: it first asks for pending changes to be
' saved and stops if that fails, then preloads the contact, society and opportunity lists, then
' either initializes a new record or loads the existing one. The methods share the form's fields
' row_DetailGroupe, _ModeSaisie, ds_DetailGroupe and the user profile in _oBag. Formulaire_Agencer
' reads row_DetailGroupe in every mode, so that row must already exist whenever it runs.
Imports CalreVo.Controls
Imports CalreVo.Kernel

Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

#Region "Formulaire Agencer"

    ''' <summary>
    ''' Computes the enabled, visible and text state of every command from two inputs: the entry
    ''' mode and the record's annule flag. The level-2 commands and toolbar buttons copy their state
    ''' from the menus set in the mode branch, so that branch must run first.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        Dim flag_encours As Boolean
        Dim flag_annule As Boolean
        Dim flag_modification As Boolean

        ' Read in creation mode too, so row_DetailGroupe must not be Nothing even for a new
        ' record.
        flag_annule = Me.row_DetailGroupe.annule
        ' True only in Modification mode. It picks the "Modifier" or "Consulter" wording and gates
        ' the add, delete, include and exclude commands of every sub-list and of the notes.
        flag_modification = (Me._ModeSaisie = eModeSaisie.Modification)

        '----- traitement des entrées/sorties en fonction du mode ---------------
        If Me._ModeSaisie = eModeSaisie.Creation Then    ' ##### création #####
            ' flag_encours is False only in Creation mode. It disables the list buttons below,
            ' which leaves only the general tab usable for a new group.
            flag_encours = False

            Me.mnu_Enregistrer.Enabled = True
            Me.mnu_Supprimer.Enabled = False
            Me.mnu_Reactiver.Enabled = False
            Me.lbl_ts_Annule.Visible = False
            Me.ong_General.Enabled = True

            Me.ong_Notes.Enabled = False

        ElseIf (Me._ModeSaisie = eModeSaisie.Modification) Then    ' ##### modification #####
            flag_encours = True

            '----- commandes de niveau 1 ----------------------------------------
            Me.mnu_Enregistrer.Enabled = Not (flag_annule)
            Me.mnu_Supprimer.Enabled = Not (flag_annule)
            ' Reactivation needs both a cancelled record and the privilege. For example, a
            ' cancelled record opened by a user without the privilege has Save, Delete and
            ' Reactivate all disabled, so the form offers no write command at all.
            Me.mnu_Reactiver.Enabled = flag_annule And Me._oBag.UserProfile.Privilege.Get(StorageArea.ePrivilege.Option_réactiver_client_annulé)
            Me.lbl_ts_Annule.Visible = flag_annule

            '----- blocs d'infos -----------------------------------------------
            Me.ong_General.Enabled = Not (flag_annule)

            Me.ong_Notes.Enabled = Not (flag_annule)

        Else                            ' ##### consultation #####
            ' Consultation keeps the list buttons enabled but turns off Save, Delete and
            ' Reactivate whatever the cancelled flag is. The tabs still follow the cancelled flag,
            ' as in Modification mode.
            flag_encours = True

            '----- commandes de niveau 1 ----------------------------------------
            Me.mnu_Enregistrer.Enabled = False
            Me.mnu_Supprimer.Enabled = False
            Me.mnu_Reactiver.Enabled = False
            Me.lbl_ts_Annule.Visible = flag_annule

            '----- blocs d'infos -----------------------------------------------
            Me.ong_General.Enabled = Not (flag_annule)
            Me.ong_Notes.Enabled = Not (flag_annule)

        End If

        '----- listes ---------------------------------------------------------
        Me.ts_btn_ListeActions.Enabled = flag_encours
        ' These list buttons follow the mode only (flag_encours), not the cancelled flag.
        Me.ts_btn_ListeSocietes.Enabled = flag_encours
        Me.ts_btn_ListeContact.Enabled = flag_encours
        Me.ts_btn_ListeOpportunites.Enabled = flag_encours
        Me.ts_btn_ListePartenaires.Enabled = flag_encours
        Me.ts_btn_ListeConcurrents.Enabled = flag_encours

        '----- commandes de niveau 2 ------------------------------------------
        Me.mnu_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer.Enabled
        ' The save variants mirror mnu_Enregistrer, so a change to the Save rule in the branch
        ' above carries through to them and to the toolbar buttons.
        Me.mnu_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer.Enabled

        '----- boutons de barre d'outils --------------------------------------------------------------
        Me.btn_ts_Outils_Enregistrer.Enabled = Me.mnu_Enregistrer.Enabled
        ' Each toolbar button copies a menu item set just above. Moving these lines before the
        ' menu assignments would copy stale states.
        Me.btn_ts_Outils_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer_Nouveau.Enabled
        Me.btn_ts_Outils_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer_Fermer.Enabled
        Me.btn_ts_Outils_Supprimer.Enabled = Me.mnu_Supprimer.Enabled

        '----- menus de traitement --------------------------------------------
        Me.mnut_Memo.Enabled = Me.ong_Notes.Enabled

        ' These tabs and menus depend on the cancelled flag only. In Creation mode, for example,
        ' they stay enabled while the list buttons at the top remain disabled.
        Me.ong_ListeContacts.Enabled = Not (flag_annule)
        Me.ong_ListeSocietes.Enabled = Not (flag_annule)
        Me.ong_ListeActions.Enabled = Not (flag_annule)
        Me.ong_ListeOpportunites.Enabled = Not (flag_annule)
        Me.ong_ListeConcurrents.Enabled = Not (flag_annule)
        Me.ong_ListePartenaires.Enabled = Not (flag_annule)
        Me.mnut_Contacts.Enabled = Not (flag_annule)
        Me.mnut_Societes.Enabled = Not (flag_annule)
        Me.mnut_Actions.Enabled = Not (flag_annule)
        Me.mnut_Opportunites.Enabled = Not (flag_annule)
        Me.mnut_Concurrents.Enabled = Not (flag_annule)
        Me.mnut_Partenaires.Enabled = Not (flag_annule)

        '----- boutons des listes -------------------------------------
        Me.btn_ts_Contact_Nouveau.Visible = False
        ' menus
        Me.mnu_ModifierContact.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0265", "Modifier un contact"), _
                            g_Local.GetText("_#0266", "Consulter un contact"))
        ' IIf evaluates both GetText calls and returns an Object, which is then assigned to Text.
        ' In Consultation mode the menu reads "Consulter un contact" and delete is disabled.
        Me.mnu_SupprimerContact.Enabled = flag_modification
        Me.mnu_NouveauSociete.Enabled = flag_modification
        Me.pop_ts_NouveauSociete.Enabled = flag_modification
        ' The popup copies the menu text, so the menu text must be assigned first. The toolbar
        ' tooltip below relies on the same ordering.
        Me.pop_ts_ModifierContact.Text = Me.mnu_ModifierContact.Text
        Me.pop_ts_SupprimerContact.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Contact_Modifier.ToolTipText = Me.mnu_ModifierContact.Text
        Me.btn_ts_Contact_Supprimer.Enabled = flag_modification

        ' For societies the Nouveau button stays visible and follows flag_modification. For
        ' contacts, actions and opportunities the Nouveau button is hidden outright.
        Me.btn_ts_Societe_Nouveau.Enabled = flag_modification
        ' menus
        Me.mnu_ModifierSociete.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0351", "Modifier une societé"), _
                            g_Local.GetText("_#0352", "Consulter une societé"))
        Me.mnu_SupprimerSociete.Enabled = flag_modification
        Me.mnu_InclureSociete.Enabled = flag_modification
        Me.mnu_ExclureSociete.Enabled = flag_modification
        Me.pop_ts_ModifierSociete.Text = Me.mnu_ModifierSociete.Text
        Me.pop_ts_SupprimerSociete.Enabled = flag_modification
        Me.pop_ts_InclureSociete.Enabled = flag_modification
        Me.pop_ts_ExclureSociete.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Societe_Modifier.ToolTipText = Me.mnu_ModifierSociete.Text
        Me.btn_ts_Societe_Supprimer.Enabled = flag_modification
        Me.btn_ts_Societe_Inclure.Enabled = flag_modification
        Me.btn_ts_Societe_Exclure.Enabled = flag_modification

        ' The action popup's state, priority and to-do entries follow the same Modification-only
        ' rule as delete.
        Me.btn_ts_Action_Nouveau.Visible = False
        ' menus
        Me.mnu_ModifierAction.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0346", "Modifier une action"), _
                            g_Local.GetText("_#0347", "Consulter une action"))
        Me.mnu_SupprimerAction.Enabled = flag_modification
        Me.pop_ts_ModifierAction.Text = Me.mnu_ModifierAction.Text
        Me.pop_ts_SupprimerAction.Enabled = flag_modification
        Me.pop_ts_EtatAction.Enabled = flag_modification
        Me.pop_ts_PrioriteAction.Enabled = flag_modification
        Me.pop_ts_ActionAfaire.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Action_Modifier.ToolTipText = Me.mnu_ModifierAction.Text
        Me.btn_ts_Action_Supprimer.Enabled = flag_modification

        Me.btn_ts_Opport_Nouveau.Visible = False
        ' menus
        Me.mnu_ModifierOpportunite.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0348", "Modifier une opportunité"), _
                            g_Local.GetText("_#0349", "Consulter une opportunité"))
        Me.mnu_SupprimerOpportunite.Enabled = flag_modification
        Me.pop_ts_ModifierOpport.Text = Me.mnu_ModifierOpportunite.Text
        Me.pop_ts_SupprimerOpport.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Opport_Modifier.ToolTipText = Me.mnu_ModifierOpportunite.Text
        Me.btn_ts_Opport_Supprimer.Enabled = flag_modification

        ' menus
        Me.mnu_ModifierConcurrent.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0356", "Modifier un concurrent"), _
                            g_Local.GetText("_#0357", "Consulter un concurrent"))
        ' Competitors and partners only get their Modifier/Consulter wording here; no enable state
        ' is set for them.
        Me.pop_ts_ModifierConcurrent.Text = Me.mnu_ModifierConcurrent.Text
        ' boutons de la barre d'outils
        Me.btn_ts_Concurrent_Modifier.ToolTipText = Me.mnu_ModifierConcurrent.Text

        ' menus
        Me.mnu_ModifierPartenaire.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0358", "Modifier un partenaire"), _
                            g_Local.GetText("_#0359", "Consulter un partenaire"))
        Me.pop_ts_ModifierPartenaire.Text = Me.mnu_ModifierPartenaire.Text
        ' boutons de la barre d'outils
        Me.btn_ts_Partenaire_Modifier.ToolTipText = Me.mnu_ModifierPartenaire.Text

        '----- boutons bulle ----------------------------------------------------------------
        Me.mnu_NouveauMemo.Enabled = flag_modification
        ' New-note commands follow flag_modification, independently of the cancelled flag, which
        ' already disables ong_Notes and mnut_Memo above.
        Me.pop_ts_nouveauMemo.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Memo_Nouveau.Enabled = flag_modification

        '----- menus de traitement --------------------------------------------
        Me.mnu_ModifierMemo.Text = IIf(flag_modification, _
                            g_Local.GetText("_#0267", "Modifier une note"), _
                            g_Local.GetText("_#0268", "Consulter une note"))
        Me.pop_ts_ModifierMemo.Text = Me.mnu_ModifierMemo.Text
        ' The popup and tooltip reuse the menu text assigned just above, so all three always show
        ' the same wording.
        Me.btn_ts_Memo_Modifier.ToolTipText = Me.mnu_ModifierMemo.Text
        Me.mnu_SupprimerMemo.Enabled = flag_modification
        Me.pop_ts_SupprimerMemo.Enabled = flag_modification
        ' boutons de la barre d'outils
        Me.btn_ts_Memo_Supprimer.Enabled = flag_modification

    End Sub

#End Region
#Region "Formulaire Charger Images"

    ''' <summary>
    ''' Rebuilds each image list from the resource set. The order of the Add calls fixes the index
    ''' of every image, so inserting or reordering an entry shifts the index of each image after it.
    ''' </summary>
    Private Sub Formulaire_Charger_Images()
        ' Looks up resources by base name in the form's own assembly. A missing resource name
        ' makes GetObject return Nothing rather than raise an error.
        Dim resManager As New Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        Dim ind_etat As Integer

        With Me.ima_Potentiel
            .ImageSize = New Size(44, 16)
            With .Images
                ' Clearing first keeps repeated calls from appending duplicate images.
                .Clear()
                .Add(resManager.GetObject("inconnu"))
                .Add(resManager.GetObject("etoiles0"))
                .Add(resManager.GetObject("etoiles1"))
                .Add(resManager.GetObject("etoiles2"))
                .Add(resManager.GetObject("etoiles3"))
                .Add(resManager.GetObject("etoiles4"))
            End With
        End With

        '----- niveaux de relation -----------------------------------------------------------------
        With Me.ima_Led
            .ImageSize = New Size(52, 16)
            With .Images
                .Clear()
                ' The loop builds the names "led00sur10" through "led09sur10". For ind_etat = 3
                ' the name is "led0" & "3" & "sur10" = "led03sur10".
                For ind_etat = 0 To 9
                    .Add(resManager.GetObject("led0" & ind_etat.ToString & "sur10"))
                Next
                ' The tenth level is added separately because the loop pattern would give
                ' "led010sur10". The list ends with 11 images, at indices 0 to 10.
                .Add(resManager.GetObject("led10sur10"))
            End With
        End With

        '----- priorités d'action --------------------------------------------------------------------
        With Me.ima_priorite
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resManager.GetObject("priBasse"))
                .Add(resManager.GetObject("priNormale"))
                .Add(resManager.GetObject("priHaute"))
            End With
        End With

        '----- type/catégorie d'action ------------------------------------------------------
        With Me.ima_FamilleAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resManager.GetObject("action1"))
                .Add(resManager.GetObject("action2"))
                .Add(resManager.GetObject("action3"))
                .Add(resManager.GetObject("action4"))
                .Add(resManager.GetObject("action5"))
                .Add(resManager.GetObject("action6"))
            End With
        End With

        '----- sens d'action ------------------------------------------------------------------
        With Me.ima_SensAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resManager.GetObject("actionEntrant"))
                .Add(resManager.GetObject("actionSortant"))
            End With
        End With

        '----- état d'action ------------------------------------------------------
        With Me.ima_EtatAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resManager.GetObject("etat_a_faire"))
                .Add(resManager.GetObject("etat_en_cours"))
                .Add(resManager.GetObject("etat_abandonne"))
                .Add(resManager.GetObject("etat_termine"))
            End With
        End With

    End Sub

#End Region
#Region "Formulaire Configurer"

    ''' <summary>
    ''' Returns False immediately when the pending-changes save check fails, leaving the form
    ''' unchanged. Otherwise it returns the result of initializing a new group (Creation) or loading
    ''' the existing one (any other mode).
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        '----- vérification si modifications sauvegardées -----------------------
        If Not (Me.Groupe_Saisie_Enregistrer(True)) Then Return (False)

        '----- pré chargement de tables relationnelles ------------------
        Me.Contact_Plug_Liste()
        ' These lists are loaded before the record itself, in every mode.
        Me.Societe_Plug_Liste()
        Me.Opport_Charger_Liste()

        '----- initialisation du formulaire -------------------------------------
        If p_Mode = eModeSaisie.Creation Then
            Formulaire_Configurer = Me.Groupe_Saisie_Initialiser()
        Else
            ' ChangementAffichage_general runs only after loading, so that it works on an already
            ' filled and adjusted form.
            Formulaire_Configurer = Me.Groupe_Saisie_Charger(False)

            ' note : lancer cets opérations après le chargement de la fiche
            ' afin que le formulaire soit déjà ajusté
            Me.ChangementAffichage_general()
        End If

        ' The stored split position is applied only when the form is not minimized.
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition
        End If
        ' Hands the form's contact dataset to the memo window, so both work on the same object.
        Me._Win_Memo.ds_ListeContact = ds_ListeContact

        ' Selects the first scope in each combo. Formulaire_Charger_ComboBox always gives each
        ' combo at least one row.
        Me.cbo_VoirOpport.SelectedIndex = 0
        Me.cbo_VoirAction.SelectedIndex = 0

    End Function

#End Region
#Region "Plug-in Donnees"
    ' ce module ce charge du couplage avec la datasource et
    ' les champs de saisie
    ' l'interrogration de la base vers le dataset dédié, ainsi
    ' que l'enregistrement du dataset vers la base, sont de la
    ' responsabilité du module de sauvegarde
    ' l'utilisation du dataset est de la responsabilité du
    ' module de contrôle de saisie

    Private Sub Formulaire_Plug_Champs()
        '----- définition des colonnes liées --------------------------------
        Me.txt_Lib_Groupe.BindData(Me.ds_DetailGroupe, "crmd_groupe.lib_groupe")
        Me.cbo_Nationalite.BindData(Me.ds_DetailGroupe, "crmd_groupe.id_nationalite")
        Me.txt_site_web.BindData(Me.ds_DetailGroupe, "crmd_groupe.site_web")
        Me.txt_nb_Sites.BindData(Me.ds_DetailGroupe, "crmd_groupe.nb_sites")
        Me.txt_nb_Salaries.BindData(Me.ds_DetailGroupe, "crmd_groupe.nb_salaries")

        '----- récupération des propriétés des champs -----------------------
        Me.txt_Lib_Groupe.MaxLength = Me.ds_DetailGroupe.crmd_groupe.lib_groupeColumn.MaxLength
        ' Text limits come from the typed dataset's column schema, so a length change in the
        ' dataset carries through without touching this code.
        Me.txt_site_web.MaxLength = Me.ds_DetailGroupe.crmd_groupe.site_webColumn.MaxLength

    End Sub
#End Region
#Region "Combobox"

    ''' <summary>
    ''' Fills the nationality combo from the shared cache and builds small id/label tables for the
    ''' action and opportunity visibility-scope combos. Scopes the user is not entitled to are left
    ''' out.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()
        Dim ind_Java As Integer
        Dim dr As DataRow

        Dim accorde As Boolean

        '----- nationalites ----------------------------------------------------------
        With Me.cbo_Nationalite
            .DataSource = g_AppCache.ds_Nationalite.crmp_nationalite
            .DisplayMember = "lib_nationalite"
            .ValueMember = "id_nationalite"
        End With

        '----- actions -----------------------------------------
        If (Me._oBag.UserProfile.Privilege.VoirComboActionsToutes) Then
            ' Label 0 is either "all" or "accessible", depending on the privilege. Scope 0 is
            ' always kept in the table.
            Me._LibelleVoirAction(0) = _
                        g_Local.GetText("_#0329", "Toutes les actions")
        Else
            Me._LibelleVoirAction(0) = _
                        g_Local.GetText("_#1132", "Les actions accessibles")
        End If
        Me._LibelleVoirAction(1) = _
                        g_Local.GetText("_#0464", "Les actions de l'équipe")
        Me._LibelleVoirAction(2) = _
                        g_Local.GetText("_#0330", "Mes actions")

        '----- chargement des libellés des portées de visibilités des actions -------------------------------------------
        Me._dt_VoirAction = New DataTable
        With Me._dt_VoirAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Each row keeps the array index as its id, so a skipped scope does not renumber the
            ' others. For example, without the team privilege the table holds ids 0 and 2, and
            ' combo index 1 maps to id 2.
            For ind_Java = 0 To Me._LibelleVoirAction.GetUpperBound(0)

                Select Case ind_Java
                    Case 1 : accorde = Me._oBag.UserProfile.Privilege.VoirComboActionsEquipeCom

                    Case Else : accorde = True

                End Select

                If accorde Then
                    dr = .NewRow : dr.Item("id") = ind_Java
                    dr.Item("libelle") = Me._LibelleVoirAction(ind_Java)
                    .Rows.Add(dr)
                End If
            Next
        End With

        With Me.cbo_VoirAction
            .Items.Clear() : .DataSource = Me._dt_VoirAction
            .DisplayMember = "libelle" : .ValueMember = "id"
            .Item0ForeColor = Color.Black
            ' The combo is enabled only when there is more than one scope to choose from.
            .Enabled = (Me._dt_VoirAction.Rows.Count > 1)
            .SelectedIndex = 0
        End With

        '----- chargements des opports ---------------------------------------------------------------------------

        '----- définition des libellés des portées de visibilités des opport ------------------------------------------------
        If (Me._oBag.UserProfile.Privilege.VoirListeOpportunites) Then
            ' Users who may see the opportunity list get up to three scopes. Otherwise only "Mes
            ' opportunités" is offered.
            If (Me._oBag.UserProfile.Privilege.VoirComboOpportunitesToutes) Then
                Me._LibelleVoirOpport(0) = _
                            g_Local.GetText("_#0139", "Toutes les opportunités")
            Else
                Me._LibelleVoirOpport(0) = _
                            g_Local.GetText("_#1131", "Les opportunités accessibles")
            End If
            Me._LibelleVoirOpport(1) = _
                            g_Local.GetText("_#0463", "Les opportunités de l'équipe")
            Me._LibelleVoirOpport(2) = _
                            g_Local.GetText("_#0140", "Mes opportunités")

            '----- chargement des libellés des portées de visibilités des opport ------------------------------------------------
            Me._dt_VoirOpport = New DataTable
            With Me._dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                For ind_Java = 0 To Me._LibelleVoirOpport.GetUpperBound(0)

                    Select Case ind_Java
                        Case 1 : accorde = Me._oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom
                        ' The personal scope is offered only when the profile has a commercial or
                        ' a deal follow-up defined. Without the team privilege either, the table
                        ' holds id 0 alone and the combo is disabled.
                        Case 2 : accorde = (Me._oBag.UserProfile.CommercialDefini Or Me._oBag.UserProfile.SuiviAffaireDefini)
                        Case Else : accorde = True
                    End Select

                    If accorde Then
                        dr = .NewRow : dr.Item("id") = ind_Java
                        dr.Item("libelle") = Me._LibelleVoirOpport(ind_Java)
                        .Rows.Add(dr)
                    End If
                Next
            End With

        Else
            '----- l'utilisateur n'a accès qu'à ses opports -------------------------------------------------
            Me._LibelleVoirOpport(2) = _
                            g_Local.GetText("_#0140", "Mes opportunités")
            '----- chargement des libellés des portées de visibilités des opport ------------------------------------------------
            Me._dt_VoirOpport = New DataTable
            With Me._dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                ' The restricted case builds a single row with id 2, so SelectedIndex 0 still maps
                ' to the personal scope and the combo below ends up disabled.
                dr = .NewRow : dr.Item("id") = CShort(2)
                dr.Item("libelle") = Me._LibelleVoirOpport(2)
                .Rows.Add(dr)
            End With
        End If

        With Me.cbo_VoirOpport
            .Items.Clear() : .DataSource = Me._dt_VoirOpport
            .DisplayMember = "libelle" : .ValueMember = "id"
            .Item0ForeColor = Color.Black
            ' Unlike the action combo, the selection is set before Enabled. Both end with index 0
            ' selected.
            .SelectedIndex = 0
            .Enabled = (Me._dt_VoirOpport.Rows.Count > 1)
        End With

    End Sub

#End Region
#Region "Formulaire: Titrer"
    ''' <summary>
    ''' Builds the window title from the group label and id. For a group labelled "Alpha" with id
    ''' 12, the title becomes "Alpha  [Groupe #12]", with "Groupe" taken from the localized text.
    ''' </summary>
    Private Sub Formulaire_Titrer()

        Me.Text = Me.row_DetailGroupe.lib_groupe
        Me.Text = String.Concat(Me.Text, "  [", _
                                    g_Local.GetText("_#0016", "Groupe"), _
                                    " #", Me.row_DetailGroupe.id_groupe.ToString, "]")

    End Sub
#End Region

End Class
