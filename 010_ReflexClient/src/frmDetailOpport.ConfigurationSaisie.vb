' Configures the opportunity detail form for creating or editing an opportunity, fills its lookup
' combo boxes and moves between opportunities held by _oNavigation. Formulaire_Configurer first
' saves any pending input, then either builds a fresh row with Opport_Saisie_Initialiser or fills
' one from the current navigation key with Opport_Saisie_Charger. Both paths set row_DetailOpport
' to the first row of ds_DetailOpport.crmd_opport_info, fill the linked lists, set _ModeSaisie,
' and then lay out the navigation buttons and pickers from that mode. Each record move calls
' Opport_Saisie_Enregistrer first and goes ahead only when it returns True. _FormulaireCharge is
' held False while the data is being replaced.
#Region " Imports "

Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea

#End Region

Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

#Region "Contexte du formulaire"

    ''' <summary>
    ''' Returns False and changes nothing when pending input cannot be saved, that is when
    ''' validation or the database write fails; if the user declines the save prompt, the input is
    ''' dropped and configuration goes on. Otherwise it returns the result of the initializer or the
    ''' loader.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        'Enregistrer tout ce qui n'a pas été sauvegardé
        '----------------------------------------------
        If Not Opport_Saisie_Enregistrer(True) Then
            Return False
        End If

        '
        _FormulaireSocieteForcee = False
        _FormulaireContactForce = False

        '
        If p_Mode = eModeSaisie.Creation Then
            '
            ' Compléter la saisie d'une opportunité
            ' -------------------------------------
            ' Soit pour une société précise
            ' Soit pour un contact précis 
            '
            If _Id_Societe_Forcee > 0 Then _FormulaireSocieteForcee = True
            ' The flags are raised only in creation mode and only for positive ids; for example,
            ' _Id_Societe_Forcee = 0 with _Id_Contact_Force = 12 raises only the contact flag,
            ' which Opport_Saisie_Initialiser then reads.
            If _Id_Contact_Force > 0 Then _FormulaireContactForce = True
            '
        End If

        ' Charger ou initialiser la liste des contacts
        ' --------------------------------------------
        Contact_Plug_Liste()

        ' Charger ou Initialiser les données de l'opportunité
        ' ---------------------------------------------------

        Dim _Retour As Boolean

        ' Creation builds a new row, while every other mode loads the record at the standard
        ' navigation key (False means not from the logbook); only the load path calls
        ' ChangementAffichage_general.
        If p_Mode = eModeSaisie.Creation Then
            _Retour = Opport_Saisie_Initialiser()
        Else
            _Retour = Opport_Saisie_Charger(False)
            '
            ChangementAffichage_general()
        End If

        '
        If Not Me.WindowState = FormWindowState.Minimized Then
            ' The user's stored splitter position is applied only when the window is not
            ' minimized.
            Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition
        End If

        '
        _Win_Memo.ds_ListeContact = ds_ListeContact

        ' The memo window receives the contact list above whether or not initialization or loading
        ' succeeded.
        Return _Retour

    End Function

    ''' <summary>
    ''' Binds each edit control to a column of crmd_opport_info through a "table.column" path.
    ''' Because the loaders set the BindingContext position to 0, the controls show
    ''' row_DetailOpport, which is Rows(0).
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()

        ' Each combo's bound column holds an id, which matches the ValueMember set for that combo
        ' in Formulaire_Charger_ComboBox.
        cbo_Fam_Opport.BindData(ds_DetailOpport, "crmd_opport_info.id_fam_opport")
        txt_Objet.BindData(ds_DetailOpport, "crmd_opport_info.objet")
        cbo_Priorite.BindData(ds_DetailOpport, "crmd_opport_info.id_priorite")
        cbo_scenario_vente.BindData(ds_DetailOpport, "crmd_opport_info.id_scenario_vente")
        cbo_Commercial.BindData(ds_DetailOpport, "crmd_opport_info.id_commercial")
        dat_date_creation.BindData(ds_DetailOpport, "crmd_opport_info.date_creation")
        cbo_origine.BindData(ds_DetailOpport, "crmd_opport_info.id_origine")
        txt_Memo_origine.BindData(ds_DetailOpport, "crmd_opport_info.memo_origine")

        ' Bornage des champ Texte
        txt_Objet.MaxLength = ds_DetailOpport.crmd_opport_info.objetColumn.MaxLength

        ' Tooltips des pickers
        txt_Lib_Groupe.ToolTip = _ToolTip
        ' All four pickers share the single _ToolTip instance of the form.
        txt_Lib_Societe.ToolTip = _ToolTip
        txt_Lib_Etablis.ToolTip = _ToolTip
        txt_Lib_Contact.ToolTip = _ToolTip

    End Sub

    ''' <summary>
    ''' Points each lookup combo at a cached table in g_AppCache, showing the label column and
    ''' storing the id column. It then builds _dt_VoirAction, the in-memory list for the "see
    ''' actions" combo, keeping only the entries the user's privileges allow.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()

        Dim bVoirAction As Boolean
        Dim nrowVoirAction As DataRow
        Dim iVoirAction As Integer

        '
        ' Priorite
        ' --------
        With cbo_Priorite
            ' g_AppCache tables are shared and are not copied here, so each of these combos reads
            ' the cached table directly.
            .DataSource = g_AppCache.dt_Priorite
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With

        ' Scénarii de vente 
        ' -----------------
        With cbo_scenario_vente
            .DataSource = g_AppCache.ds_ScenarioVent.crmp_scenario_vent
            .DisplayMember = "lib_scenario_vente"
            .ValueMember = "id_scenario_vente"
        End With

        ' Commercial 
        ' ----------
        With cbo_Commercial
            .DataSource = g_AppCache.ds_Commercial.crmp_commercial
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
        End With

        ' Origine 
        ' -------
        With cbo_origine
            .DataSource = g_AppCache.ds_Origine.crmp_origine
            .DisplayMember = "lib_origine"
            .ValueMember = "id_origine"
        End With

        ' Familles d'opportunité
        ' ----------------------
        With cbo_Fam_Opport
            .DataSource = g_AppCache.ds_FamOpport.crmp_fam_opport
            .DisplayMember = "lib_fam_opport"
            .ValueMember = "id_fam_opport"
        End With

        '
        ' Combo des actions (voir , Période)
        '===================================
        If _oBag.UserProfile.Privilege.VoirComboActionsToutes Then
            ' The privilege changes only the label of the Toutes entry; the entry itself is always
            ' added by the loop below.
            _LibelleVoirAction(eAction.Toutes) = g_Local.GetText("_#0329", "Toutes les actions")
        Else
            _LibelleVoirAction(eAction.Toutes) = g_Local.GetText("_#1132", "Les actions accessibles")
        End If
        ' The labels are stored by eAction value, so the loop index below is both the label slot
        ' and the value written to the id column.
        _LibelleVoirAction(eAction.Equipe) = g_Local.GetText("_#0464", "Les actions de l'équipe")
        _LibelleVoirAction(eAction.Siennes) = g_Local.GetText("_#0330", "Mes actions")

        '
        _dt_VoirAction = New DataTable
        With _dt_VoirAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))

            '
            ' Ajouter une ligne par élément de la liste
            '==========================================

            For iVoirAction = 0 To _LibelleVoirAction.GetUpperBound(0)
                '
                ' Evaluer si on peut visualiser cette action
                '-------------------------------------------
                Select Case iVoirAction

                    ' Only the Equipe entry depends on a privilege (VoirComboActionsEquipeCom);
                    ' every other index always produces a row.
                    Case eAction.Equipe
                        bVoirAction = _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom

                    ' When the Equipe row is left out, the id column still holds the eAction
                    ' values, so a row's position in the combo need not equal its id.
                    Case Else
                        bVoirAction = True

                End Select

                '
                ' Si on peut voir cette action, créer la ligne
                '============================================
                If bVoirAction Then
                    nrowVoirAction = .NewRow
                    ' The id is stored as a Byte (see the column type above), which holds the
                    ' small index values of this loop.
                    nrowVoirAction("id") = iVoirAction
                    nrowVoirAction("libelle") = _LibelleVoirAction(iVoirAction)
                    .Rows.Add(nrowVoirAction)
                End If

            Next iVoirAction

        End With

        '
        With cbo_VoirAction
            ' Items are cleared before binding, and SelectedIndex 0 selects the first row the loop
            ' added, which is always present because only the Equipe entry can be skipped.
            .Items.Clear()
            .DataSource = _dt_VoirAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Re-applies the filters of the product, competitor, partner, contact and action lists and of
    ''' the memo window. The initializer, the loader and the creation-to-edit switch each call it
    ''' only after row_DetailOpport has been filled.
    ''' </summary>
    Private Sub Formulaire_Filtrer_Listes()

        '
        Opport_Prod_Filtrer_Liste()
        Opport_conc_Filtrer_Liste()
        Opport_part_Filtrer_Liste()

        '
        Contact_Filtrer_Liste()

        '
        Action_Filtrer_Liste()

        '
        _Win_Memo.Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Left buttons are enabled only when the linked id is present. Right buttons for establishment
    ''' and contact need a society, and the society right button works only in creation mode. For
    ''' example, a new opportunity with no society has its society right button on and its
    ''' establishment and contact right buttons off. The current-step button is on only in
    ''' Modification, so it is off in both Consultation and Creation.
    ''' </summary>
    Private Sub Formulaire_Verrouiller_Picker()

        ' Le groupe est accessible si on est rattaché à une société
        txt_Lib_Groupe.LbtnEnabled = (_Groupe.Id > 0)

        ' Société
        txt_Lib_Societe.LbtnEnabled = (row_DetailOpport.id_societe > 0)
        ' Once the opportunity exists, its society can no longer be changed from this picker.
        txt_Lib_Societe.RbtnEnabled = _ModeSaisie = eModeSaisie.Creation

        ' Etablissement
        txt_Lib_Etablis.LbtnEnabled = (row_DetailOpport.id_etablissement > 0)
        txt_Lib_Etablis.RbtnEnabled = (row_DetailOpport.id_societe > 0)

        ' Contact
        txt_Lib_Contact.LbtnEnabled = (row_DetailOpport.id_contact > 0)
        txt_Lib_Contact.RbtnEnabled = (row_DetailOpport.id_societe > 0)

        ' Etape en cours
        txt_Etape_courante.LbtnEnabled = _ModeSaisie = eModeSaisie.Modification

    End Sub

    ''' <summary>
    ''' Builds the title from objet plus the localized label and id; for example, objet
    ''' "Renouvellement" with id 42 gives "Renouvellement  [Opportunité #42]" when the default text
    ''' is used.
    ''' </summary>
    Private Sub Formulaire_Titrer()

        Me.Text = row_DetailOpport.objet
        Me.Text &= "  [" & g_Local.GetText("_#0125", "Opportunité") & " #" & _
            CStr(row_DetailOpport.id_opport) & "]"

    End Sub

    ''' <summary>
    ''' Shows the item count of the list on the current screen and, on the actions screen only, the
    ''' number of late actions. Screens not listed leave the count at -1, which blanks the count
    ''' panel. Any screen other than actions leaves _ListeRetard empty, which clears the message
    ''' panel.
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Bar_Statut()

        Dim _Nb_Elements As Integer = -1
        Dim _ListeRetard As String = ""

        '
        Select Case _EcranCourant
            Case ECRAN_CONTACTS
                _Nb_Elements = dv_ListeContact.Count
            Case ECRAN_ACTIONS
                _Nb_Elements = dv_ListeAction.Count
                '
                If _Nb_Actions_Retard = 1 Then
                    _ListeRetard = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf _Nb_Actions_Retard > 1 Then
                    _ListeRetard = g_Local.GetText("_#0334", "%1 actions en retard", _Nb_Actions_Retard)
                End If
            Case ECRAN_PARTENAIRES
                _Nb_Elements = dv_ListeOpportPart.Count
            Case ECRAN_CONCURRENTS
                _Nb_Elements = dv_ListeOpportConc.Count
        End Select

        ' g_Texte_Statut holds three texts: index 0 for an empty list, 1 for a single item and 2
        ' for several. For example, 5 contacts give "5 " followed by text 2.
        Select Case _Nb_Elements
            Case -1
                bar_Statut_PanelListe.Text = ""
            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                bar_Statut_PanelListe.Text = _Nb_Elements.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_Statut_PanelListe.Text = _Nb_Elements.ToString & " " & g_Texte_Statut(2)
        End Select

        '
        bar_Statut_PanelMsg.Text = _ListeRetard

    End Sub

#End Region

#Region "Navigation"

    ''' <summary>
    ''' Each move follows the same order: check that the move is possible, save with a confirmation
    ''' prompt, move the navigation index, then reload. If the save returns False (validation or
    ''' write failure), the index is not moved and the current record stays shown. TopMost is raised
    ''' for the duration and lowered at the end.
    ''' </summary>
    Private Sub Navigation_First()

        Me.TopMost = True

        ' Going to the first record is gated on CanGoBackward, so the first record itself cannot
        ' trigger a reload of itself.
        If _oNavigation.CanGoBackward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.First()
                Opport_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False

    End Sub

    Private Sub Navigation_Previous()

        Me.TopMost = True

        If _oNavigation.CanGoBackward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.Previous()
                Opport_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False

    End Sub

    Private Sub Navigation_Next()

        Me.TopMost = True

        If _oNavigation.CanGoForward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.Next()
                Opport_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False

    End Sub

    Private Sub Navigation_Last()

        Me.TopMost = True

        ' Going to the last record is likewise gated on CanGoForward.
        If _oNavigation.CanGoForward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.Last()
                Opport_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' The logbook moves pass True to Opport_Saisie_Charger, so the record key comes from the
    ''' logbook side of _oNavigation and LivreBord_Write is skipped, which stops logbook moves from
    ''' recording themselves again.
    ''' </summary>
    Private Sub Navigation_LivreBord_Previous()

        Me.TopMost = True

        If _oNavigation.LivreBord_CanGoBackward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Previous()
                Opport_Saisie_Charger(True)
            End If
        End If

        Me.TopMost = False

    End Sub

    Private Sub Navigation_LivreBord_Next()

        Me.TopMost = True

        If _oNavigation.LivreBord_CanGoForward Then
            If Opport_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Next()
                Opport_Saisie_Charger(True)
            End If
        End If

        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' In creation mode every record and logbook button is disabled. Otherwise the record buttons
    ''' follow CanGoBackward/CanGoForward only when IsNavigationKey is set, and the logbook buttons
    ''' follow their own flags in both cases.
    ''' </summary>
    Private Sub Navigation_Agencer()

        If _ModeSaisie = eModeSaisie.Creation Then

            btn_ts_Outils_Element_Premier.Enabled = False
            btn_ts_Outils_Element_Precedent.Enabled = False
            btn_ts_Outils_Element_Suivant.Enabled = False
            btn_ts_Outils_Element_Dernier.Enabled = False
            btn_ts_Outils_LivreBord_Precedent.Enabled = False
            btn_ts_Outils_LivreBord_Suivant.Enabled = False

        Else

            If _oNavigation.IsNavigationKey Then
                btn_ts_Outils_Element_Premier.Enabled = _oNavigation.CanGoBackward
                btn_ts_Outils_Element_Precedent.Enabled = _oNavigation.CanGoBackward
                btn_ts_Outils_Element_Suivant.Enabled = _oNavigation.CanGoForward
                btn_ts_Outils_Element_Dernier.Enabled = _oNavigation.CanGoForward
            Else
                btn_ts_Outils_Element_Premier.Enabled = False
                btn_ts_Outils_Element_Precedent.Enabled = False
                btn_ts_Outils_Element_Suivant.Enabled = False
                btn_ts_Outils_Element_Dernier.Enabled = False
            End If
            btn_ts_Outils_LivreBord_Precedent.Enabled = _oNavigation.LivreBord_CanGoBackward
            btn_ts_Outils_LivreBord_Suivant.Enabled = _oNavigation.LivreBord_CanGoForward

        End If

        '
        mnu_Element_Premier.Enabled = btn_ts_Outils_Element_Premier.Enabled
        mnu_Element_Precedent.Enabled = btn_ts_Outils_Element_Precedent.Enabled
        mnu_Element_Suivant.Enabled = btn_ts_Outils_Element_Suivant.Enabled
        mnu_Element_Dernier.Enabled = btn_ts_Outils_Element_Dernier.Enabled

    End Sub

#End Region

#Region " Gestion des filtres "

    ''' <summary>
    ''' Copies the eleven action filter checkboxes (four states, six families, late) into the
    ''' _EtatCheckBoxesAction slot for _iVoirAction. This lets each "see actions" choice keep its
    ''' own filter set, and Restaurer reads back exactly these fields.
    ''' </summary>
    Private Sub EtatCheckBoxesAction_Memoriser(ByVal _iVoirAction As Short)

        With _EtatCheckBoxesAction(_iVoirAction)
            .Etat0_Checked = chk_FiltreAction_Etat0.Checked
            .Etat1_Checked = chk_FiltreAction_Etat1.Checked
            .Etat2_Checked = chk_FiltreAction_Etat2.Checked
            .Etat3_Checked = chk_FiltreAction_Etat3.Checked
            '
            .Famille1_Checked = chk_FiltreAction_Famille1.Checked
            .Famille2_Checked = chk_FiltreAction_Famille2.Checked
            .Famille3_Checked = chk_FiltreAction_Famille3.Checked
            .Famille4_Checked = chk_FiltreAction_Famille4.Checked
            .Famille5_Checked = chk_FiltreAction_Famille5.Checked
            .Famille6_Checked = chk_FiltreAction_Famille6.Checked
            '
            .Retard_Checked = chk_FiltreAction_Retard.Checked
        End With

    End Sub

    ''' <summary>
    ''' Writes the saved checkbox states of the given slot back to the controls; the fields match
    ''' those written by Memoriser one to one.
    ''' </summary>
    Private Sub EtatCheckBoxesAction_Restaurer(ByVal _iVoirAction As Short)

        With _EtatCheckBoxesAction(_iVoirAction)
            chk_FiltreAction_Etat0.Checked = .Etat0_Checked
            chk_FiltreAction_Etat1.Checked = .Etat1_Checked
            chk_FiltreAction_Etat2.Checked = .Etat2_Checked
            chk_FiltreAction_Etat3.Checked = .Etat3_Checked
            '
            chk_FiltreAction_Famille1.Checked = .Famille1_Checked
            chk_FiltreAction_Famille2.Checked = .Famille2_Checked
            chk_FiltreAction_Famille3.Checked = .Famille3_Checked
            chk_FiltreAction_Famille4.Checked = .Famille4_Checked
            chk_FiltreAction_Famille5.Checked = .Famille5_Checked
            chk_FiltreAction_Famille6.Checked = .Famille6_Checked
            '
            chk_FiltreAction_Retard.Checked = .Retard_Checked
        End With

    End Sub

#End Region

#Region " Navigation > Saisie+Data "

    ''' <summary>
    ''' Refuses to create (returns False after a critical message) when the cached sales scenario or
    ''' closing reason table is empty. It then builds a new detail row, applies any forced society,
    ''' establishment or contact, fills the defaults and initializes every linked list. It ends in
    ''' Creation mode with focus on the subject field and returns True.
    ''' </summary>
    Private Function Opport_Saisie_Initialiser() As Boolean

        '
        Dim _Id_Type_Relation As Integer = 99

        '
        ' Tester si la table des scénarios existe
        ' ---------------------------------------
        If g_AppCache.ds_ScenarioVent.crmp_scenario_vent.Rows.Count = 0 Then
            ' These early returns happen before SuspendLayout and before the wait cursor, so they
            ' have nothing to undo.
            Dim _Msg As String = g_Local.GetText("_#0147", "Création d'une opportunité")
            Dim _Sujet As String = g_Local.GetText("_#0058", "Création impossible")
            Dim _Raison As String = g_Local.GetText("_#0148", "La table des scénarios de vente est vide")
            MsgBox(_Sujet & " : " & _Raison, MsgBoxStyle.Critical, _Msg)
            Return False
        End If

        '
        ' Tester si la table des motifs existe
        ' ------------------------------------
        If g_AppCache.ds_MotifCloture.crmp_motif_cloture.Rows.Count = 0 Then
            Dim _Msg As String = g_Local.GetText("_#0147", "Création d'une opportunité")
            Dim _Sujet As String = g_Local.GetText("_#0058", "Création impossible")
            Dim _Raison As String = g_Local.GetText("_#0149", "La table des motifs de cloture est vide")
            MsgBox(_Sujet & " : " & _Raison, MsgBoxStyle.Critical, _Msg)
            Return False
        End If
        '
        Cursor.Current = Cursors.WaitCursor

        ' Every exit after this point calls ResumeLayout and resets the cursor, including the
        ' early return when the closing data cannot be read.
        Me.SuspendLayout()

        '
        ' Charger la fiche détail de la nouvelle opportunité
        ' --------------------------------------------------
        _FormulaireCharge = False

        '
        ' Création de la row de Saisie de DetailOpport
        ' --------------------------------------------
        _App_Opport.New_Detail_Opport(ds_DetailOpport)
        ' The bindings and the BindingContext position 0 set below both assume the detail row is
        ' the first row of the table.
        row_DetailOpport = CType(ds_DetailOpport.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)

        ' Données de Cloture
        ' ------------------
        If Not Opport_Data_Lire_Cloture() Then
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            Return False
        End If

        ' Complémenter la création d'une opportunité
        ' ------------------------------------------
        '  . pour une société précise
        '  . pour un contact précis
        If _FormulaireSocieteForcee Or _FormulaireContactForce Then
            ' _Id_Type_Relation starts at 99, so if no society row matches _Id_Societe_Forcee it
            ' stays 99 and neither the society nor the forced contact is applied.
            Dim _rowSociete_Fil_Ariane As dsSociete1.crmd_societeRow

            '
            _rowSociete_Fil_Ariane = ds_ListeSociete.crmd_societe.FindByid_societe(_Id_Societe_Forcee)

            If Not _rowSociete_Fil_Ariane Is Nothing Then
                _Id_Type_Relation = _rowSociete_Fil_Ariane.id_type_relation
                ' Only relation types below 5 attach the society; for example, type 3 sets
                ' id_societe, while type 7 leaves it empty and also blocks the contact below.
                If _Id_Type_Relation < 5 Then
                    row_DetailOpport.id_societe = _Id_Societe_Forcee
                End If
                ' The forced establishment is applied once the society row is found, whatever its
                ' relation type.
                If _Id_Etablis_Force > 0 Then row_DetailOpport.id_etablissement = _Id_Etablis_Force
            End If

        End If
        '
        If _FormulaireContactForce And _Id_Type_Relation < 5 Then
            ' A forced contact is applied only under the same relation type rule; its
            ' establishment assignment repeats the one above for the case where only the contact
            ' flag is raised.
            row_DetailOpport.id_contact = _Id_Contact_Force
            If _Id_Etablis_Force > 0 Then row_DetailOpport.id_etablissement = _Id_Etablis_Force
        End If

        ' Complémenter l'instance DataRowView courant
        ' -------------------------------------------
        cbo_scenario_vente.SelectedIndex = 0
        ' Index 0 exists because the scenario table was checked for rows above; the chosen
        ' scenario id is written into the row, and the commercial defaults to the current user's.
        row_DetailOpport.id_scenario_vente = cbo_scenario_vente.SelectedValueMember
        row_DetailOpport.id_commercial = g_WinUser.ID_Commercial


        ' Etat de l'Etape Courante
        ' ------------------------
        txt_Etape_courante.BoxText = ""
        ' A new opportunity has no current step yet, so the step label, dataset and row are all
        ' cleared.
        ds_EtapeCourante.Clear()
        row_EtapeCourante = Nothing


        ' Données de Cloture
        ' ------------------
        Opport_Saisie_Charger_Cloture()


        ' Charger et initialiser l'état des "composants complexes"
        ' --------------------------------------------------------
        Opport_Saisie_Charger_Complements()

        '
        Opport_Prod_Init_Liste()
        Opport_Etape_Init_Liste()
        Opport_conc_Init_Liste()
        Opport_part_Init_Liste()
        '
        _Win_Memo.Init_Liste()
        '
        Action_Init_Liste()

        '
        ' Dés que les données de DetailOpport sont remplies , 
        ' mettre les éléments liés à synchroniser , puis réinitialiser la navigation
        ' --------------------------------------------------------------------------
        Formulaire_Filtrer_Listes()

        ' Indiquer que le formulaire est en mode création
        ' -----------------------------------------------
        _ModeSaisie = eModeSaisie.Creation

        '
        _FormulaireCharge = True

        ' Agencement du formulaire
        ' ------------------------
        Me.BindingContext(ds_DetailOpport.crmd_opport_info).Position = 0
        '
        Navigation_Agencer()
        ' These run after _ModeSaisie is set to Creation, so Navigation_Agencer disables every
        ' move and Formulaire_Verrouiller_Picker enables the society picker.
        Formulaire_Agencer()
        Formulaire_Verrouiller_Picker()

        '
        ChangementAffichage_Creation()

        '
        Me.Text = g_Local.GetText("_#0150", "Nouvelle Opportunité")

        '
        ' Placer le focus sur le premier champ de saisie
        ' ----------------------------------------------
        Me.ActiveControl = txt_Objet
        ' Focus goes to the subject field, which is also the first field the save prompt quotes.
        txt_Objet.Focus()

        '
        Me.ResumeLayout()
        Cursor.Current = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Fills ds_DetailOpport for the key given by _oNavigation.GetCurrentKey(p_Depuis_LivreBord),
    ''' then reads the current step and closing data and reloads every linked list. It sets the mode
    ''' to Modification or Consultation according to the ModificationAutorisee privilege. Any
    ''' failure returns False with layout resumed and the cursor reset; a fill error also hides the
    ''' form.
    ''' </summary>
    Private Function Opport_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean

        '
        Dim _retour As eAppRetour

        '
        Cursor.Current = Cursors.WaitCursor

        '
        Me.SuspendLayout()

        '
        ' Remplir les données de DetailOpport
        ' -----------------------------------
        _FormulaireCharge = False

        ' p_Depuis_LivreBord picks between the logbook key and the standard navigation key.
        _retour = _App_Opport.Fill_Detail_Opport(ds_DetailOpport, _
                                                     _oNavigation.GetCurrentKey(p_Depuis_LivreBord))

        If _retour <> eAppRetour.AppOK Then

            ' The message shows the numeric eAppRetour code obtained by CByte.
            MsgBox("'Fill_Detail_Opport' : Internal Error " & CByte(_retour), MsgBoxStyle.Critical)

            ' The form is hidden on a fill error, so a caller that gets False is not left with a
            ' form showing stale data.
            If Me.Visible Then Me.Hide()
            '
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            '
            Return False

        End If

        ' Création de la row de Saisie de DetailOpport
        ' --------------------------------------------
        row_DetailOpport = CType(ds_DetailOpport.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)

        ' Données de l'Etape Courante
        ' ---------------------------
        If Not Opport_Data_Lire_Etape_courante() Then
            ' The step and closing reads run in this order, and either one failing stops the load
            ' before any list is filled.
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            Return False
        End If

        ' Données de Cloture
        ' ------------------
        If Not Opport_Data_Lire_Cloture() Then
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            Return False
        End If

        ' Charger et initialiser l'état des "composants complexes"
        ' --------------------------------------------------------
        Opport_Saisie_Charger_Complements()
        ' Closing and step labels are shown only after both reads above have succeeded.
        Opport_Saisie_Charger_Cloture()
        Opport_Saisie_Charger_Etape_courante()

        '
        Opport_Prod_Charger_Liste()
        Opport_Etape_Charger_Liste()
        Opport_conc_Charger_Liste()
        Opport_part_Charger_Liste()

        '
        Action_Charger_Liste()

        '
        _Win_Memo.Charger_Liste(row_DetailOpport.id_opport)

        ' Dés que les données de DetailOpport sont remplies ,
        ' mettre les éléments liés à synchroniser
        ' -------------------------------------------------
        Formulaire_Filtrer_Listes()

        ' Indiquer que le formulaire n'est pas en mode création
        ' -----------------------------------------------------
        _ModeSaisie = IIf(_oBag.UserProfile.Privilege.ModificationAutorisee, _
                          eModeSaisie.Modification, eModeSaisie.Consultation)
        '
        _FormulaireCharge = True

        '
        Me.BindingContext(ds_DetailOpport.crmd_opport_info).Position = 0

        '
        ' Si navigation standard (pas LivreBord)
        ' Enregistrer la clé sélectionnée dans _oNavigation
        ' -------------------------------------------------
        If Not p_Depuis_LivreBord Then _oNavigation.LivreBord_Write()
        '
        Recents_New()

        '
        Navigation_Agencer()
        '
        Formulaire_Agencer()
        ' Button and picker states are computed after _ModeSaisie is set, so a read-only user gets
        ' Consultation-based states.
        Formulaire_Verrouiller_Picker()

        '
        Formulaire_Titrer()

        ' 
        ' DéFocuser le Split Control si le focus est sur un onglet
        ' -------------------------------------------------
        '
        If _EcranCourant = ECRAN_GENERAL Then
            ' Focus moves to the subject field only on the general screen, so a user on another
            ' tab keeps the focus they had.
            Me.ActiveControl = txt_Objet
            txt_Objet.Focus()
        End If

        ' Fin des traitements
        ' -------------------
        Me.ResumeLayout()
        Cursor.Current = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Fills the read-only picker labels from the ids of row_DetailOpport, each through the
    ''' matching _App_* helper. It must run after row_DetailOpport is assigned. _Groupe is kept in a
    ''' field because Formulaire_Verrouiller_Picker reads _Groupe.Id.
    ''' </summary>
    Private Sub Opport_Saisie_Charger_Complements()

        ' Libellé du groupe
        _Groupe = _App_Societe.Get_Groupe(ds_ListeSociete, row_DetailOpport.id_societe)
        txt_Lib_Groupe.BoxText = _Groupe.Libelle

        ' Société
        txt_Lib_Societe.BoxText = _
          _App_Societe.Get_Lib_Societe(ds_ListeSociete, row_DetailOpport.id_societe)

        ' établissement
        txt_Lib_Etablis.BoxText = _
          _App_Etablis.Get_Lib_Etablis(row_DetailOpport.id_etablissement)

        ' Contact
        txt_Lib_Contact.BoxText = _
          _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailOpport.id_contact)

        ' Projet
        txt_Lib_Projet.BoxText = _
          _App_Projet.Get_Lib_Projet(row_DetailOpport.id_projet, False)

    End Sub

    ''' <summary>
    ''' Runs after a successful creation. It switches to Modification, then copies the new id_opport
    ''' into the closing row and the memo key, because these could only be set once the database id
    ''' was known. It then appends the id to _oNavigation, makes it the current index and writes the
    ''' logbook. The layout is redone last, so the buttons reflect the new mode.
    ''' </summary>
    Private Sub Opport_Saisie_Basculer_Creation_Modif()

        ' Modifier le status du formulaire 
        ' --------------------------------
        _ModeSaisie = eModeSaisie.Modification

        '
        Recents_New()

        '
        ' Renseigner le No. de l'opportunité créée dans la row de clôture
        ' ---------------------------------------------------------------
        row_Cloture.id_opport = row_DetailOpport.id_opport

        ' Cle du memo
        ' -----------
        _Win_Memo.Id_Cle = row_DetailOpport.id_opport

        '
        ' Dès que les données de DetailOpport sont remplies ,
        ' mettre les éléments liés à synchroniser
        ' ----------------------------------------------------------------------
        Formulaire_Filtrer_Listes()

        ' Indexer en dernier dans _oNavigation
        ' ------------------------------------
        _oNavigation.Index = _oNavigation.Add(row_DetailOpport.id_opport)
        ' _oNavigation.Index is set to the position returned by Add, so the new record becomes
        ' current before the logbook records it.
        _oNavigation.LivreBord_Write()

        '
        Navigation_Agencer()

        '
        ChangementAffichage_general()

        '
        Formulaire_Agencer()
        Formulaire_Verrouiller_Picker()

    End Sub

    ''' <summary>
    ''' Validates the text boxes of the General tab, then those of the Detail tab, and stops at the
    ''' first tab that fails.
    ''' </summary>
    Private Function Opport_Saisie_Valider() As Boolean

        Dim _vSaisieOk As Boolean

        _vSaisieOk = _oVSCtlManager.Valider_Saisie_VSTextBox(ong_General.Controls)
        If Not _vSaisieOk Then Return False

        _vSaisieOk = _oVSCtlManager.Valider_Saisie_VSTextBox(ong_Detail.Controls)
        If Not _vSaisieOk Then Return False

        '
        Return True

    End Function

    ''' <summary>
    ''' Returns True when there is nothing to write (Abandon, Inactive, Consultation, no changes) or
    ''' when the user declines, in which case the input is dropped. It returns False when validation
    ''' or the database write fails, and callers use that to stay on the current record. When
    ''' p_Confirmer is False, no question is asked.
    ''' </summary>
    Private Function Opport_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        Dim _bLigneCreee As Boolean
        Dim _Sujet As String
        Dim _Question As String

        '
        ' Ni création , ni Modification
        ' Donc quitter en retournant vrai
        ' -------------------------------
        If _ModeSaisie = eModeSaisie.Abandon Or _
           _ModeSaisie = eModeSaisie.Inactive Then Return True

        '
        ' On peut sortir de la navigation si un formulaire 
        ' est affiché désactivé 
        ' --------------------------------------------------
        If _ModeSaisie = eModeSaisie.Consultation Then
            ' Consultation mode never blocks navigation, because the form is abandoned and True is
            ' returned without validating.
            Opport_Saisie_Abandonner()
            Return True
        End If

        '
        ' Validation des données à créer 
        ' ------------------------------
        If Not Opport_Saisie_Valider() Then Return False

        '
        ' Flusher la saisie en cours avec la DataRowView courante
        ' -------------------------------------------------------
        Me.BindingContext(ds_DetailOpport.crmd_opport_info).EndCurrentEdit()

        '
        If _ModeSaisie = eModeSaisie.Creation Then

            '
            ' Confirmer la création d'une nouvelle ligne
            ' ------------------------------------------
            If p_Confirmer Then

                _Sujet = g_Local.GetText("_#0147", "Création d'une opportunité")
                _Question = g_Local.GetText("_#0151", "Voulez-vous enregistrer la nouvelle opportunité %1 ?", row_DetailOpport.objet)

                If MsgBox(_Question, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _Sujet) = MsgBoxResult.No Then
                    ' Declining the creation discards the new row and returns True, so the
                    ' caller's move or reconfiguration goes ahead.
                    Opport_Saisie_Abandonner()
                    Return True
                End If

            End If

            ' Créer une nouvelle opportunité en base
            ' --------------------------------------
            _bLigneCreee = Opport_Data_Creer()

            ' Only a successful insert switches the form to Modification; on failure it stays in
            ' Creation and returns False.
            If _bLigneCreee Then

                ' Basculer le status du formulaire 
                ' --------------------------------
                Opport_Saisie_Basculer_Creation_Modif()

                '
                ' Listes liées à activer
                ' ----------------------
                Opport_Saisie_Charger_Etape_courante()
                ' The step label and step list are loaded only now, because the new opportunity
                ' has no step data until it exists in the database.
                Opport_Etape_Charger_Liste()

            End If

        Else

            ' On est en mode Modification
            ' ---------------------------

            ' Y-a-t-il des changements à enregistrer ?
            If Not DatasetTools.HasChanges(ds_DetailOpport) Then Return True

            ' Confirmer la mise à jour d'une opportunité
            ' ----------------------------------------
            If p_Confirmer Then

                _Sujet = g_Local.GetText("_#0112", "Modification d'une opportunité")
                _Question = g_Local.GetText("_#0153", "Voulez-vous enregistrer les modifications apportées à l'opportunité %1 ?", row_DetailOpport.objet)

                If MsgBox(_Question, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _Sujet) = MsgBoxResult.No Then
                    ' Declining the update abandons the edits and returns True, just as in
                    ' creation.
                    Opport_Saisie_Abandonner()
                    Return True
                End If

            End If

            ' Enregistrer les modifications en cours
            ' -------------------------------------
            _bLigneCreee = Opport_Data_Modifier()

        End If

        '
        If _bLigneCreee Then Formulaire_Titrer()

        ' The title is refreshed only after a write that succeeded, since a failed write keeps the
        ' old title.
        Return _bLigneCreee

    End Function

#End Region

#Region " Gestion des données de l'étape courante "

    ''' <summary>
    ''' Formats the step as "order - label (probability %)"; for example, num_ordre 2,
    ''' lib_etape_vente "Proposition" and probabilite 40 give "2 - Proposition (40 %)". It needs
    ''' row_EtapeCourante to be set.
    ''' </summary>
    Public Sub Opport_Saisie_Charger_Etape_courante()

        txt_Etape_courante.BoxText = _
          CStr(row_EtapeCourante.num_ordre) & " - " & row_EtapeCourante.lib_etape_vente & _
          " (" & CStr(row_EtapeCourante.probabilite) & " %)"

    End Sub

#End Region

#Region " Gestion du Javascript "

    ''' <summary>
    ''' Deletes an opportunity requested from outside the form. If it is the one currently loaded,
    ''' the work is handed to Opport_Saisie_Supprimer. Otherwise it asks for confirmation, deletes
    ''' it in the database and, on success, removes its key from _oNavigation and refreshes the
    ''' buttons. It returns False when the user answers No or the deletion fails.
    ''' </summary>
    Public Function Opport_Externe_Supprimer(ByVal p_Id_Opport As Integer, _
                                                ByVal p_Objet As String) As Boolean

        '
        Dim _EstCharge As Boolean = False

        '
        If Not row_DetailOpport Is Nothing Then
            ' Before any record is loaded, row_DetailOpport is Nothing, and the request is treated
            ' as targeting a record that is not shown.
            _EstCharge = (p_Id_Opport = row_DetailOpport.id_opport)
        End If

        '
        If _EstCharge Then
            Return Opport_Saisie_Supprimer()
        End If


        '
        Dim _Sujet As String
        Dim _Question As String

        ' The two localized sentences are joined by a carriage return and line feed, so the
        ' question appears on two lines.
        _Question = g_Local.GetText("_#0154", "%1 va être supprimé de la liste des opportunités.", p_Objet) & _
                    Chr(13) & Chr(10) & _
                    g_Local.GetText("_#0044", "Confirmez-vous ?")

        _Sujet = g_Local.GetText("_#0155", "Suppression d'une opportunité")

        If MsgBox(_Question, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _Sujet) = MsgBoxResult.No Then
            Return False
        End If

        ' Tenter la suppression en base ...
        ' -------------------------
        If Opport_Data_Supprimer(p_Id_Opport) Then

            ' Recalculer la navigation 
            ' ------------------------
            _oNavigation.RemoveKey(p_Id_Opport)
            ' Navigation buttons are recomputed because removing a key can change CanGoBackward or
            ' CanGoForward.
            Navigation_Agencer()

            '
            Return True

        Else
            Return False
        End If


    End Function

#End Region

End Class
