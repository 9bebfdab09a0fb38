Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.Drawing.Printing
Imports CalreVo.VSCtl7.claVSCtlManager
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

#Region " Chargement du formulaire "

    ''' <summary>
    ''' Chargement des Combo-box
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()
        Dim l_LigneCombo As DataRow

        Dim bln_VoirItem As Boolean
        Dim iVoirAction As Int32

        With cbo_Type_Etablis
            .DataSource = g_AppCache.ds_TypeEtablis.crmp_type_etablis
            .DisplayMember = "lib_type_etablis"
            .ValueMember = "id_type_etablis"
        End With

        With cbo_Ambiance
            .DataSource = g_AppCache.ds_Ambiance.crmp_ambiance
            .DisplayMember = "lib_ambiance"
            .ValueMember = "id_ambiance"
        End With

        With cbo_Sect_geo
            .DataSource = _App_Geo.ds_SectGeo.crmp_sect_geo
            .DisplayMember = "lib_sect_geo"
            .ValueMember = "id_sect_geo"
        End With

        With cbo_Pays
            .DataSource = _App_Geo.ds_Pays.crmp_pays
            .DisplayMember = "lib_pays"
            .ValueMember = "cod_pays"
        End With

        With cbo_Mode_Reglement
            .DataSource = g_AppCache.ds_Mode_Reglement.crmp_mode_reglem
            .DisplayMember = "lib_mode_reglem"
            .ValueMember = "id_mode_reglem"
        End With

        With cbo_Echeance
            .DataSource = g_AppCache.ds_Echeance.crmp_echeance
            .DisplayMember = "lib_echeance"
            .ValueMember = "id_echeance"
        End With

        ' =====> Combo de recherche de commune
        dv_ListeCommune = New DataView
        dv_ListeCommune.Table = ds_ListeCommune.crmp_commune_fr

        With lis_Commune
            .DataSource = dv_ListeCommune
            .DisplayMember = "ligne"
            .ValueMember = "ligne"
            .IntegralHeight = True
            ' Shows nine whole rows plus 2 pixels for the border. With ItemHeight 13, the height
            ' is 13 * 9 + 2 = 119.
            .Height = (.ItemHeight * 9) + 2
        End With

        If _oBag.UserProfile.Privilege.VoirComboActionsToutes Then
            _LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#0329", "Toutes les actions")
        Else
            _LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#1132", "Les actions accessibles")
        End If
        _LibelleVoirAction(_iVoirAction_Equipe) = g_Local.GetText("_#0464", "Les actions de l'équipe")
        _LibelleVoirAction(_iVoirAction_Mes) = g_Local.GetText("_#0330", "Mes actions")

        _dt_VoirAction = New DataTable
        With _dt_VoirAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))

            ' Row ids stay equal to the array index even when a row is skipped. Without the team
            ' privilege, the rows are ids 0 and 2, so the combo value still identifies the filter.
            For iVoirAction = 0 To _LibelleVoirAction.GetUpperBound(0)
                Select Case iVoirAction
                    Case _iVoirAction_Equipe : bln_VoirItem = _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom
                    Case Else : bln_VoirItem = True
                End Select
                If bln_VoirItem Then
                    l_LigneCombo = .NewRow
                    l_LigneCombo.Item("id") = iVoirAction
                    l_LigneCombo.Item("libelle") = _LibelleVoirAction(iVoirAction)
                    .Rows.Add(l_LigneCombo)
                End If
            Next
        End With

        With cbo_VoirAction
            .Items.Clear()
            .DataSource = _dt_VoirAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
            ' The combo is enabled only when there is more than one choice.
            .Enabled = (_dt_VoirAction.Rows.Count > 1)
            .SelectedIndex = 0
        End With

        If _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            If _oBag.UserProfile.Privilege.VoirComboOpportunitesToutes Then
                _LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#0139", "Toutes les opportunités")
            Else
                _LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#1131", "Les opportunités accessibles")
            End If
            _LibelleVoirOpport(_iVoirOpport_Equipe) = g_Local.GetText("_#0463", "Les opportunités de l'équipe")
            _LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités")
            _dt_VoirOpport = New DataTable
            With _dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))

                For iVoirAction = 0 To _LibelleVoirOpport.GetUpperBound(0)
                    Select Case iVoirAction
                        Case _iVoirOpport_Equipe : bln_VoirItem = _oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom
                        ' Mes opportunités is offered only when a sales rep or a business
                        ' follow-up is defined for the user.
                        Case _iVoirOpport_Mes : bln_VoirItem = _oBag.UserProfile.CommercialDefini Or g_WinUser.SuiviAffaireDefini
                        Case Else : bln_VoirItem = True
                    End Select
                    If bln_VoirItem Then
                        l_LigneCombo = .NewRow
                        l_LigneCombo.Item("id") = iVoirAction
                        l_LigneCombo.Item("libelle") = _LibelleVoirOpport(iVoirAction)
                        .Rows.Add(l_LigneCombo)
                    End If
                Next
            End With

        Else
            ' Without the opportunity-list privilege, the only row is id 2, Mes opportunités, so
            ' the combo below ends up disabled.
            _LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités")
            _dt_VoirOpport = New DataTable
            With _dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                l_LigneCombo = .NewRow
                l_LigneCombo.Item("id") = _iVoirOpport_Mes
                l_LigneCombo.Item("libelle") = _LibelleVoirOpport(_iVoirOpport_Mes)
                .Rows.Add(l_LigneCombo)
            End With
        End If

        With cbo_VoirOpport
            .Items.Clear()
            .DataSource = _dt_VoirOpport
            .DisplayMember = "libelle"
            .ValueMember = "id"
            ' Row 0 is id 0 when it exists, and id 2 when the list privilege is missing.
            .SelectedIndex = 0
            .Enabled = (_dt_VoirOpport.Rows.Count > 1)
        End With

    End Sub

    ''' <summary>
    ''' Titrage du formulaire
    ''' </summary>
    Private Sub Formulaire_Titrer()
        Me.Text = row_DetailEtablis.lib_etablis
        ' With the default text, id 42 and the label ABC give "ABC  [Etablissement #42]".
        Me.Text &= "  [" & g_Local.GetText("_#0047", "Etablissement") & " #" & CStr(row_DetailEtablis.id_etablissement) & "]"
    End Sub

    ''' <summary>
    ''' Rafraichit les items de la barre de status
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Bar_Statut()
        ' -1 means the current screen has no counted list, and the list panel is blanked.
        Dim _NombreElements As Integer = -1
        Dim _Message As String = ""

        Select Case _EcranCourant

            Case ECRAN_CONTACTS
                _NombreElements = Me.dv_ListeContact.Count

            Case ECRAN_OPPORTUNITES
                _NombreElements = Me.dv_ListeOpport.Count
                ' "#,0" rounds to whole units and groups thousands per the current culture. In
                ' English, 1234567.8 shows as 1,234,568. %3 is the currency symbol.
                _Message = g_Local.GetText("_#0331", "Total montants: %1 %3 (pondéré: %2 %3)", _
                                            New String() {Format(_MtOpport_Total, "#,0"), _
                                                          Format(_MtOpport_Pondere_Total, "#,0"), _
                                                          g_AppLayer.Symb_Devise})
                _Message += " - " & g_Local.GetText("_#0332", "Sélection: %1 %3 (pondéré: %2 %3)", _
                                            New String() {Format(_MtOpport_Selection, "#,0"), _
                                                           Format(_MtOpport_Pondere_Selection, "#,0"), _
                                                           g_AppLayer.Symb_Devise})

            Case ECRAN_ACTIONS
                _NombreElements = Me.dv_ListeAction.Count
                ' With no late actions, the message panel stays empty.
                If _Nb_Actions_Retard = 1 Then
                    _Message = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf _Nb_Actions_Retard > 1 Then
                    _Message = g_Local.GetText("_#0334", "%1 actions en retard", _
                                                New String() {CStr(_Nb_Actions_Retard)})
                End If

        End Select

        ' Index 0, 1 or 2 of g_Texte_Statut is used for none, one or several items. For example, 3
        ' contacts give "3 " followed by g_Texte_Statut(2).
        Select Case _NombreElements
            Case -1
                bar_Statut_PanelListe.Text = ""
            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                bar_Statut_PanelListe.Text = _NombreElements.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_Statut_PanelListe.Text = _NombreElements.ToString & " " & g_Texte_Statut(2)
        End Select

        bar_Statut_PanelMsg.Text = _Message
    End Sub

#End Region

#Region " Navigation entre Etablissements "

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné au premier objet de la liste
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Premier élément] de la barre d'outils</remarks>
    Private Sub Navigation_First()
        ' Every navigation method follows the same order: save the current site, with
        ' confirmation, then move the key, then reload. A failed validation or save leaves the
        ' form on the current site. TopMost is restored at the end of each path.
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.First()
                Etablis_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné à l'objet précédent dans la liste
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Etablis. précédent] de la barre d'outils</remarks>
    Private Sub Navigation_Previous()
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.Previous()
                Etablis_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné à l'objet suivant dans la liste
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Etablis. suivant] de la barre d'outils</remarks>
    Private Sub Navigation_Next()
        Me.TopMost = True
        If _oNavigation.CanGoForward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.Next()
                Etablis_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné au dernier objet de la liste
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Dernier élément] de la barre d'outils</remarks>
    Private Sub Navigation_Last()
        Me.TopMost = True
        If _oNavigation.CanGoForward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.Last()
                Etablis_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné à l'objet précédent dans le Livre de bord
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Etablis. récent] de la barre d'outils</remarks>
    Private Sub Navigation_LivreBord_Previous()
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoBackward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Previous()
                ' True makes the load read the key from the Livre de bord and skip writing it
                ' back.
                Etablis_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Navigation de l'objet couramment sélectionné à l'objet suivant dans le Livre de bord
    ''' </summary>
    ''' <remarks>Revient à effectuer un clic sur le bouton [Etablis. suivant] de la barre d'outils</remarks>
    Private Sub Navigation_LivreBord_Next()
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoForward() Then
            If Etablis_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Next()
                Etablis_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Détermine les Items de navigation activés
    ''' </summary>
    Private Sub Navigation_Agencer()
        ' A site being created has no key yet, so every navigation button is disabled.
        If _ModeSaisie = eModeSaisie.Creation Then
            btn_ts_Outils_Element_Premier.Enabled = False
            btn_ts_Outils_Element_Precedent.Enabled = False
            btn_ts_Outils_Element_Suivant.Enabled = False
            btn_ts_Outils_Element_Dernier.Enabled = False
            btn_ts_Outils_LivreBord_Precedent.Enabled = False
            btn_ts_Outils_LivreBord_Suivant.Enabled = False
        Else
            ' First, Previous, Next and Last need a navigation key. The Livre de bord buttons
            ' depend only on the log.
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

        ' The menu items copy the buttons, so they must be set after the buttons. The Livre de
        ' bord buttons have no menu item here.
        mnu_Element_Premier.Enabled = btn_ts_Outils_Element_Premier.Enabled
        mnu_Element_Precedent.Enabled = btn_ts_Outils_Element_Precedent.Enabled
        mnu_Element_Suivant.Enabled = btn_ts_Outils_Element_Suivant.Enabled
        mnu_Element_Dernier.Enabled = btn_ts_Outils_Element_Dernier.Enabled
    End Sub

#End Region

#Region " Gestion des filtres d'Actions "

    ''' <summary>
    ''' Sauvegarde les paramètres de filtres des Actions
    ''' </summary>
    ''' <param name="_iVoirAction">Filtre des Actions</param>
    Private Sub EtatCheckBoxesAction_Memoriser(ByVal [_iVoirAction] As Int16)
        ' Each index keeps its own snapshot of the state, family and late checkboxes. The index
        ' must be within the bounds of _EtatCheckBoxesAction.
        _EtatCheckBoxesAction([_iVoirAction]).Etat0_Checked = chk_FiltreAction_Etat0.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Etat1_Checked = chk_FiltreAction_Etat1.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Etat2_Checked = chk_FiltreAction_Etat2.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Etat3_Checked = chk_FiltreAction_Etat3.Checked

        _EtatCheckBoxesAction([_iVoirAction]).Famille1_Checked = chk_FiltreAction_Famille1.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Famille2_Checked = chk_FiltreAction_Famille2.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Famille3_Checked = chk_FiltreAction_Famille3.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Famille4_Checked = chk_FiltreAction_Famille4.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Famille5_Checked = chk_FiltreAction_Famille5.Checked
        _EtatCheckBoxesAction([_iVoirAction]).Famille6_Checked = chk_FiltreAction_Famille6.Checked

        _EtatCheckBoxesAction([_iVoirAction]).Retard_Checked = chk_FiltreAction_Retard.Checked
    End Sub

    ''' <summary>
    ''' Restaure les paramètres de filtres des Actions
    ''' </summary>
    ''' <param name="_iVoirAction">Filtre des Actions</param>
    Private Sub EtatCheckBoxesAction_Restaurer(ByVal [_iVoirAction] As Int16)
        chk_FiltreAction_Etat0.Checked = _EtatCheckBoxesAction([_iVoirAction]).Etat0_Checked
        chk_FiltreAction_Etat1.Checked = _EtatCheckBoxesAction([_iVoirAction]).Etat1_Checked
        chk_FiltreAction_Etat2.Checked = _EtatCheckBoxesAction([_iVoirAction]).Etat2_Checked
        chk_FiltreAction_Etat3.Checked = _EtatCheckBoxesAction([_iVoirAction]).Etat3_Checked

        chk_FiltreAction_Famille1.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille1_Checked
        chk_FiltreAction_Famille2.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille2_Checked
        chk_FiltreAction_Famille3.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille3_Checked
        chk_FiltreAction_Famille4.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille4_Checked
        chk_FiltreAction_Famille5.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille5_Checked
        chk_FiltreAction_Famille6.Checked = _EtatCheckBoxesAction([_iVoirAction]).Famille6_Checked

        chk_FiltreAction_Retard.Checked = _EtatCheckBoxesAction([_iVoirAction]).Retard_Checked
    End Sub

#End Region

#Region " Ecran de saisie : Initialisation "

    ''' <summary>
    ''' Initialisation de l'écran de saisie d'Etablissement Vierge
    ''' </summary>
    ''' <returns>True si l'initialisation s'est bien passée ; False si échec</returns>
    ''' <remarks>Sollicite la couche métier et la couche de données</remarks>
    Private Function Etablis_Saisie_Initialiser() As Boolean
        ' =========> Elargissement du Curseur Hourglass
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.SuspendLayout()
        Me._FormulaireCharge = False

        ' =========> Initialise un nouvel écran de saisie vierge
        _App_Etablis.New_Detail_Etablis(ds_DetailEtablis, _Id_Societe_Parente)

        ' =========> Charge les informations de l'Etablissement
        row_DetailEtablis = ds_DetailEtablis.crmd_etablissement.Rows(0)
        row_ComplementEtablis = ds_DetailEtablis.complement.Rows(0)

        ' =========> Charge les Listes (Acts, Oppors, Contacts) Principales et Secondaires
        Formulaire_Agencer_Pays()
        Champs_Charger_DepartementRegion(False)

        Opport_Init_Liste()
        Action_Init_Liste()
        _Win_Memo.Init_Liste()
        Contact_Filtrer_Liste()

        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        ' Creation mode disables all navigation in Navigation_Agencer and makes the next save an
        ' insert.
        _ModeSaisie = eModeSaisie.Creation

        _FormulaireCharge = True

        Me.BindingContext(ds_DetailEtablis.crmd_etablissement).Position = 0
        Me.BindingContext(ds_DetailEtablis.complement).Position = 0

        Champs_Verrouiller_Picker()
        ChangementAffichage_Creation()
        Formulaire_Agencer()

        ' =========> Navigation entre les Etablissements
        Navigation_Agencer()

        ' A new site has no id yet, so the fixed title is used instead of Formulaire_Titrer.
        Me.Text = g_Local.GetText("_#0046", "Nouvel Etablissement")

        Me.ActiveControl = Me.txt_Lib_Etablis
        Me.txt_Lib_Etablis.Focus()

        Formulaire_Positionne_Habilitation(False)

        Me.ResumeLayout()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return True
    End Function

#End Region

#Region " Ecran de saisie : chargement sur une clé donnée "

    ''' <summary>
    ''' Charge l'Etablissement identifié par sa clé dans l'écran de saisie 
    ''' </summary>
    ''' <param name="p_Depuis_LivreBord">True si la clé est lue dans le Livre de bord</param>
    ''' <returns>True si la saisie s'est bien initialisée ou False si échec de l'initialisation</returns>
    ''' <remarks>Charge argument ; sollicite la couche métier et la couche de données</remarks>
    Private Function Etablis_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean
        '=====> Bascule à False la propriété indiquant que les Champs sont renseignés
        _FormulaireCharge = False
        ' =========> Elargissement du Curseur Hourglass
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.SuspendLayout()

        ' =========> Charge les informations de l'Etablissement
        _App_Etablis.Fill_Detail_Etablis(ds_DetailEtablis, _oNavigation.GetCurrentKey(p_Depuis_LivreBord))

        ' An unknown key hides the form and returns False. Layout and cursor are restored here
        ' because the normal ending is skipped.
        If ds_DetailEtablis.crmd_etablissement.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Etablissement' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Me.ResumeLayout()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End If

        row_DetailEtablis = ds_DetailEtablis.crmd_etablissement.Rows(0)
        ' An etablissement row is expected to come with a complement row. Rows(0) throws if the
        ' complement table is empty.
        row_ComplementEtablis = ds_DetailEtablis.complement.Rows(0)
        _Id_Societe_Parente = row_DetailEtablis.id_societe

        ' =========> Charge les Listes (Acts, Oppors, Contacts) Principales et Secondaires
        Formulaire_Agencer_Pays()
        Champs_Charger_DepartementRegion(True)

        ' =========> Initialisations des Listes
        If ds_ListeOpport_Soc Is Nothing Then
            Opport_Charger_Liste()
        Else
            Opport_Plug_Liste()
        End If

        Action_Charger_Liste()
        _Win_Memo.Charger_Liste(row_DetailEtablis.id_etablissement)

        Contact_Filtrer_Liste()

        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        ' Modification requires the ModificationAutorisee privilege, otherwise the screen is
        ' read-only Consultation.
        _ModeSaisie = CType(IIf(_oBag.UserProfile.Privilege.ModificationAutorisee, eModeSaisie.Modification, eModeSaisie.Consultation), eModeSaisie)

        _FormulaireCharge = True

        ' AcceptChanges marks the freshly loaded rows as unchanged. The change check in
        ' Etablis_Saisie_Enregistrer then sees only what the user edits afterwards.
        ds_DetailEtablis.AcceptChanges()

        Me.BindingContext(ds_DetailEtablis.crmd_etablissement).Position = 0
        Me.BindingContext(ds_DetailEtablis.complement).Position = 0

        ' A site reached through the Livre de bord is not written to it again. Walking back and
        ' forth through the log leaves its contents unchanged.
        If Not p_Depuis_LivreBord Then
            _oNavigation.LivreBord_Write()
        End If

        ' =========> Marque l'Etablissement courant comme récemment utilisé
        Recents_New()

        Champs_Verrouiller_Picker()

        ' =========> Navigation entre les Etablissements
        Navigation_Agencer()

        Formulaire_Agencer()
        Formulaire_Agencer_Siret()
        Formulaire_Titrer()

        txt_Teleph_princip.Format()
        txt_Teleph_second.Format()

        txt_FAx.Format()

        ' Focus moves to the label only when the identity screen is showing, so the user stays on
        ' the list tab they were on.
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ActiveControl = Me.txt_Lib_Etablis
            Me.txt_Lib_Etablis.Focus()
        End If

        ' _Formulaire_Type_Relation keeps its previous value when the parent company is not found.
        If _blnChercheTypeRelation = True Then
            Dim S_App As New AppLayer.claAppSociete(_oBag)
            Dim S_ds As New StorageArea.dsSociete0
            Dim S_meta As New StorageArea.dsMetaData0

            S_App.Fill_Detail_Societe(S_ds, S_meta, row_DetailEtablis.id_societe)
            If S_ds.crmd_societe.Rows.Count > 0 Then
                _Formulaire_Type_Relation = CType(S_ds.crmd_societe.Rows(0).Item("id_type_relation"), Integer)
            End If
        End If

        Formulaire_Positionne_Habilitation(False)

        Me.ResumeLayout()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return True
    End Function

#End Region

#Region " Ecran de saisie : bascule Création / Modification "

    Private Sub Etablis_Saisie_Basculer_Creation_Modif()

        _ModeSaisie = eModeSaisie.Modification

        ' =========> Marque l'Etablissement courant comme récemment utilisé
        Recents_New()
        ' =========> Met à jour les liens de l'Etablissement avec les notes
        _Win_Memo.Id_Cle = row_DetailEtablis.id_etablissement

        Contact_Filtrer_Liste()

        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        ' =========> Indexe l'Etablissement nouvellement créé
        _oNavigation.Index = _oNavigation.Add(row_DetailEtablis.id_etablissement)
        _oNavigation.LivreBord_Write()

        Navigation_Agencer()

        ChangementAffichage_general()
        Formulaire_Agencer()
    End Sub

#End Region

#Region " Ecran de saisie : Validation des informations saisies "

    ''' <summary>
    ''' Valide les informations de l'Etablissement saisies dans l'écran
    ''' </summary>
    ''' <returns>True si les informations sont valides, False dans le cas contraire</returns>
    ''' <remarks>Valide les informations - ne charge rien d'autre</remarks>
    Private Function Etablis_Saisie_Valider() As Boolean
        ' Only the VS text boxes directly inside Ong_General are checked.
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Ong_General.Controls) Then Return False
        Return True
    End Function

#End Region

#Region " Ecran de saisie : Enregistrement de l'Etablissement "

    ''' <summary>
    ''' Enregistre l'Etablissement saisi dans l'écran
    ''' </summary>
    ''' <param name="p_Confirmer">True pour demander confirmation à l'utilisateur</param>
    ''' <returns>True si l'enregistrement s'est bien passé ; False sinon</returns>
    ''' <remarks>Valide les informations saisies au préalable ; sollicite la couche métier pour l'enregistrement - ne renvoie RIEN vers l'écran</remarks>
    Private Function Etablis_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        ' Abandon and Inactive return True without saving, and Consultation drops pending edits
        ' and returns True. The navigation methods treat True as leave to move on, so these modes
        ' never block moving to another site.
        If _ModeSaisie = eModeSaisie.Abandon Or _ModeSaisie = eModeSaisie.Inactive Then Return True
        If _ModeSaisie = eModeSaisie.Consultation Then Etablis_Saisie_Abandonner() : Return True
        ' =========> Vérifie que l'Etablissement soit valide pour l'enregistrement
        If Not Etablis_Saisie_Valider() Then Return False

        ' Pushes pending edits from the bound controls into the two tables. Without this,
        ' HasChanges below and the create or modify call would miss the value still being typed.
        Me.BindingContext(ds_DetailEtablis.crmd_etablissement).EndCurrentEdit()
        Me.BindingContext(ds_DetailEtablis.complement).EndCurrentEdit()

        ' =========> Confirme l'enregistrement de l'Etablissement
        Dim l_Rep As MsgBoxResult, Msg As String, blnDataOK As Boolean, titre As String

        If _ModeSaisie = eModeSaisie.Creation Then
            ' =====> Confirmation de création

            If p_Confirmer Then
                titre = g_Local.GetText("_#0063", "Création d'un établissement")

                Msg = g_Local.GetText("_#0068", "Voulez-vous enregistrer le nouvel établissement %1 ?", _
                                       New String() {row_DetailEtablis.lib_etablis})

                l_Rep = MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, titre)

                ' Answering No discards the edits and still returns True. No means do not save,
                ' not stay here, so navigation goes ahead.
                If l_Rep = MsgBoxResult.No Then
                    Etablis_Saisie_Abandonner()
                    Return True
                End If
            End If

            blnDataOK = Etablis_Data_Creer()

            ' After a successful insert, the screen switches to Modification, so the next save
            ' updates the site instead of creating it a second time.
            If blnDataOK Then
                Etablis_Saisie_Basculer_Creation_Modif()
            End If

        Else
            ' An unchanged site returns True without a prompt or a save.
            If Not DatasetTools.HasChanges(ds_DetailEtablis) Then Return True

            ' =====> Confirmation de Modification
            If p_Confirmer Then
                titre = g_Local.GetText("_#0064", "Modification d'un établissement")

                Msg = g_Local.GetText("_#0048", "Voulez-vous enregistrer les modifications apportées à l'établissement %1 ?", _
                                         New String() {row_DetailEtablis.lib_etablis})

                l_Rep = MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, titre)

                ' Same rule as for creation: No discards the edits and returns True, so the caller
                ' carries on.
                If l_Rep = MsgBoxResult.No Then
                    Etablis_Saisie_Abandonner()
                    Return True
                End If
            End If

            blnDataOK = Etablis_Data_Modifier()
        End If

        ' The title needs the stored id and label, so it is rebuilt only after a successful save.
        If blnDataOK Then Formulaire_Titrer()

        Return blnDataOK
    End Function

#End Region

#Region " Ecran de saisie : Suppression de l'Etablissement "

    ''' <summary>
    ''' Supprime l'Etablissement par le biais de l'écran
    ''' </summary>
    ''' <param name="Id_Etablissement">Identifiant de l'Etablissement à supprimer</param>
    ''' <param name="Lib_Etablis">Libellé de l'Etablissement à supprimer</param>
    ''' <returns>True si la suppression s'est bien passée ; false sinon</returns>
    ''' <remarks>:Sollicite couche métier pour la suppression - ne renvoie rien vers l'écran</remarks>
    Public Function Etablis_Externe_Supprimer(ByVal Id_Etablissement As Int32, ByVal Lib_Etablis As String) As Boolean
        Dim bln_SuppressionSaisie As Boolean = False
        Dim Msg As String, titre As String

        If Not row_DetailEtablis Is Nothing Then
            ' row_DetailEtablis is Nothing until a site has been created or loaded, so the
            ' comparison is guarded.
            bln_SuppressionSaisie = (Id_Etablissement = row_DetailEtablis.id_etablissement)
        End If

        If bln_SuppressionSaisie Then
            ' =====> Suppression d'un Etablissement dans la saisie (identique à "_#0050")
            Return Etablis_Saisie_Supprimer()
        Else
            ' =====> Suppression d'un Etablissement depuis la Liste
            titre = g_Local.GetText("_#0050", "Suppression d'un établissement")

            Msg = g_Local.GetText("_#0049", "%1 va être supprimé de la liste des Etablissements.", _
                                        New String() {Lib_Etablis}) & vbCrLf & _
                    g_Local.GetText("_#0044", "Confirmez-vous ?")

            If MsgBox(Msg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, titre) = MsgBoxResult.No Then Return False
            ' When Etablis_Data_Supprimer fails, the function reaches End Function and returns
            ' False, the Boolean default.
            If Etablis_Data_Supprimer(Id_Etablissement) Then
                _oNavigation.RemoveKey(Id_Etablissement)
                Navigation_Agencer()
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Supprime l'Etablissement affiché dans l'écran de saisie
    ''' </summary>
    ''' <returns>True si la suppression s'est bien passée ; False sinon</returns>
    ''' <remarks>Sollicite la couche métier pour la suppression ; renvoi l'identifiant de la donnée suivante ou précédente vers l'écran de saisie</remarks>
    Private Function Etablis_Saisie_Supprimer() As Boolean
        Dim Msg As String, titre As String

        titre = g_Local.GetText("_#0050", "Suppression d'un établissement")

        Msg = g_Local.GetText("_#0049", "%1 va être supprimé de la liste des Etablissements.", _
                                   New String() {row_DetailEtablis.lib_etablis}) & vbCrLf & _
              g_Local.GetText("_#0044", "Confirmez-vous ?")

        ' =========> Fenêtre de confirmation de la suppression
        If MsgBox(Msg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, titre) = MsgBoxResult.No Then Return False

        ' =========> Suprimme l'Etablissement
        If Not Etablis_Data_Supprimer(row_DetailEtablis.id_etablissement) Then Return False

        ' =========> Abandonne la saisie en cours
        Etablis_Saisie_Abandonner()

        ' =========> Supprime de la liste de navigation
        If _oNavigation.RemoveCurrentKey() Then
            ' =====> Charge l'élément suivant ou précèdent
            Etablis_Saisie_Charger(False)
        Else
            Me.Hide()
        End If

        Return True
    End Function

#End Region

#Region " Ecran de saisie : Réactivation de l'Etablissement "

    ''' <summary>
    ''' Réactive l'Etablissement affiché dans l'écran (marqué inactif auparavant)
    ''' </summary>
    ''' <returns>True si la réactivation s'est bien passée ; False sinon</returns>
    ''' <remarks>Sollicite la couche métier pour la réactivation ; recharge l'Etablissement dans l'écran de saisie</remarks>
    Private Function Etablis_Saisie_Reactiver() As Boolean
        If Not Etablis_Data_Reactiver(row_DetailEtablis.id_etablissement) Then Return False
        ' =========> Recharger l'Etablissement
        Etablis_Saisie_Abandonner()
        Etablis_Saisie_Charger(False)
        Return True
    End Function

#End Region

#Region " Ecran de saisie : Abandon des modifications "

    ''' <summary>
    ''' Abandonne les modifications apportées à l'Etablissement affiché dans l'écran
    ''' </summary>
    Private Sub Etablis_Saisie_Abandonner()
        Me.BindingContext(ds_DetailEtablis.crmd_etablissement).CancelCurrentEdit()
        Me.BindingContext(ds_DetailEtablis.complement).CancelCurrentEdit()
        ' Abandon makes the next Etablis_Saisie_Enregistrer return True without saving.
        _ModeSaisie = eModeSaisie.Abandon
    End Sub

#End Region

End Class
