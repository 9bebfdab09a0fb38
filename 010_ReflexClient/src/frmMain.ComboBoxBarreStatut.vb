' Fills the main form's filter combo boxes and keeps its status bar in step with the current
' screen. Formulaire_Charger_ComboBox builds a small id/label DataTable for each scope combo
' (contacts, companies, CFP companies, groups, opportunities, actions). Each row is added only
' when the user profile privilege allows it, and the table is then bound to its combo. Other
' combos are bound straight to cached lookup tables, and the notes combos are filled last.
' Formulaire_Rafraichir_Bar_Statut uses _EcranCourant to choose which list view to count and which
' message to show, then writes the count, the message and the trace flag to three status panels.
Imports System.Data.SqlClient

Imports RentaRelCommLayer
Imports CalreVo.CommLayer
Imports CalreVo.DBComponent

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Déclaration worker combobox"

    '	----------------------------------------------------------------------------------------------------------------
    Private Sub Formulaire_Charger_ComboBox()
        '- Remplissage de la ComboBox des contacts

        Dim i As Int16
        ' Reused for every row of every scope table; each Select branch, Case Else included,
        ' assigns it, so no value carries over from the previous index.
        Dim b_Afficher_Item As Boolean
        ' Holds the row being built before it is appended to the table currently in the With
        ' block.
        Dim dt_Item_Combo As Data.DataRow

        '- Combo des contacts
        _LibelleVoirContact(0) = g_Local.GetText("_#0001", "Tous les contacts")
        ' Each label comes from g_Local.GetText with a text key and a default French text; the
        ' array index written here is the same index later stored as the row id.
        _LibelleVoirContact(1) = g_Local.GetText("_#0461", "Les contacts de l'équipe commerciale")
        _LibelleVoirContact(2) = g_Local.GetText("_#0002", "Mes contacts")
        _LibelleVoirContact(3) = g_Local.GetText("_#0003", "Mes Favoris 'contacts'")
        _LibelleVoirContact(4) = g_Local.GetText("_#0004", "Les contacts récemment consultés")
        _LibelleVoirContact(5) = g_Local.GetText("_#0391", "Les contacts annulés")

        '---- Initialiser la table des items de la combo.
        _dt_VoirContact = New System.Data.DataTable
        With _dt_VoirContact
            ' The id column is Byte, so the Int16 loop index is converted on assignment; the
            ' indices used stay in the 0 to 6 range.
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirContact.GetUpperBound(0)
                ' The contact combo is gated by the company privileges (VoirComboSocietes...) plus
                ' VoirComboEnrAnnules. Only four indices can match a Case, so at least two of the
                ' six labels fall to Case Else and are always shown, and the table is never empty.
                Select Case i
                    Case _iVoirContact_Tous
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesToutes
                    Case _iVoirContact_Equipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesEquipeCom
                    Case _iVoirContact_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesMes
                    Case _iVoirContact_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    ' The row id is the label's array index, not the row's position. If the first
                    ' label is hidden, the first row holds id 1 at position 0, so a selection must
                    ' be mapped back through the value, not through SelectedIndex.
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirContact(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------

        ' Binding happens after the table is complete. SelectedIndex = 0 selects the first visible
        ' row, which always exists because of the ungated Case Else rows.
        With cbo_VoirContact
            ' Specifier la source de data 
            .DataSource = _dt_VoirContact
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        '- Combo des sociétés
        _LibelleVoirSociete(0) = g_Local.GetText("_#0005", "Toutes les societés")
        _LibelleVoirSociete(1) = g_Local.GetText("_#0462", "Les societés de l'équipe commerciale")
        _LibelleVoirSociete(2) = g_Local.GetText("_#0006", "Mes societés")
        _LibelleVoirSociete(3) = g_Local.GetText("_#0007", "Mes favoris 'societés'")
        _LibelleVoirSociete(4) = g_Local.GetText("_#0008", "Les societés récemment consultées")
        ' The same company labels feed both the company combo and the CFP combo below.
        _LibelleVoirSociete(5) = g_Local.GetText("_#0392", "Les societés annulées")

        '---- Initialiser la table des items de la combo.
        _dt_VoirSociete = New System.Data.DataTable
        With _dt_VoirSociete
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirSociete.GetUpperBound(0)
                ' Same rule as the contact combo: four gated indices, the rest always shown.
                Select Case i
                    Case _iVoirSociete_Tous
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesToutes
                    Case _iVoirSociete_Equipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesEquipeCom
                    Case _iVoirSociete_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesMes
                    Case _iVoirSociete_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirSociete(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------

        With cbo_VoirSociete
            ' Specifier la source de data 
            .DataSource = _dt_VoirSociete
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        '------------- Table des supports  cfp -----------------'
        _dt_VoirSociete_CFP = New System.Data.DataTable
        ' Built from the company labels with the same rules, except that the "all companies" item
        ' is always shown here, whatever VoirComboSocietesToutes says.
        With _dt_VoirSociete_CFP
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirSociete.GetUpperBound(0)
                Select Case i
                    Case _iVoirSociete_Tous
                        ' Shown without any privilege check, unlike the same index in the plain
                        ' company table.
                        b_Afficher_Item = True
                    Case _iVoirSociete_Equipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesEquipeCom
                    Case _iVoirSociete_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesMes
                    Case _iVoirSociete_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirSociete(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------

        With cbo_VoirSociete_CFP
            ' Specifier la source de data 
            .DataSource = _dt_VoirSociete_CFP
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        '- Combo des commerciaux de la liste de recherche
        With cbo_Societe_Commercial
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_Commercial.crmp_commercial
            ' Lookup combos below are bound directly to tables in g_AppCache; display and value
            ' columns come from each table's own lib_/id_ fields, and no SelectedIndex is set for
            ' them.
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
            ' The first entry's text is the localized "Tous" wrapped in angle brackets, e.g.
            ' "<Tous>"; the category and family combos use the feminine key _#0516, giving
            ' "<Toutes>".
            .Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
        End With

        '- Combo des suivi d'affaires de la liste de recherche
        With cbo_Societe_Suivi_affaire
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_SuiviAffaire.crmp_suivi_affaire
            .DisplayMember = "lib_suivi_affaire"
            .ValueMember = "id_suivi_affaire"
            .Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
        End With

        '- Combo Des dernier etats de la liste de recherche
        With cbo_Societe_Dernier_Etat
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_DernEtat.crmp_dern_etat
            .DisplayMember = "lib_dern_etat"
            .ValueMember = "id_dern_etat"
            .Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
        End With

        '- Combo des categories de la liste de recherche
        With cbo_Societe_Categorie
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_Categorie.crmp_categorie
            .DisplayMember = "lib_categorie"
            .ValueMember = "id_categorie"
            .Item0Text = "<" & g_Local.GetText("_#0516", "Toutes") & ">"
        End With

        ' Combo des groupes
        _LibelleVoirGroupe(0) = g_Local.GetText("_#0009", "Tous les groupes")
        _LibelleVoirGroupe(1) = g_Local.GetText("_#1148", "Les groupes de l'équipe commerciale")
        _LibelleVoirGroupe(2) = g_Local.GetText("_#1149", "Mes groupes")
        _LibelleVoirGroupe(3) = g_Local.GetText("_#0010", "Mes Favoris 'groupes'")
        _LibelleVoirGroupe(4) = g_Local.GetText("_#0011", "Les groupes récemment consultés")
        _LibelleVoirGroupe(5) = g_Local.GetText("_#0393", "Les groupes annulés")

        '---- Initialiser la table des items de la combo.
        _dt_VoirGroupe = New System.Data.DataTable
        ' Group scope items reuse the company privileges: the "all", team and "mine" items follow
        ' VoirComboSocietes..., and cancelled items follow VoirComboEnrAnnules.
        With _dt_VoirGroupe
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirGroupe.GetUpperBound(0)
                Select Case i
                    Case _iVoirGroupe_Tous
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesToutes
                    Case _iVoirGroupe_Equipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesEquipeCom
                    Case _iVoirGroupe_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboSocietesMes
                    Case _iVoirGroupe_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirGroupe(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------

        With cbo_VoirGroupe
            ' Specifier la source de data 
            .DataSource = _dt_VoirGroupe
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        '- Combo des opportunites
        _LibelleVoirOpport(0) = g_Local.GetText("_#0139", "Toutes les opportunités")
        _LibelleVoirOpport(1) = g_Local.GetText("_#1150", "Les opportunités sur les sociétés de l'équipe")
        _LibelleVoirOpport(2) = g_Local.GetText("_#0463", "Les opportunités de l'équipe")
        _LibelleVoirOpport(3) = g_Local.GetText("_#1151", "Les opportunités sur mes sociétés")
        _LibelleVoirOpport(4) = g_Local.GetText("_#0140", "Mes opportunités")
        _LibelleVoirOpport(5) = g_Local.GetText("_#0141", "Les opportunités récemment consultées")
        ' The cancelled-opportunities wording depends on scope: users who may see all or team
        ' opportunities get the general label, everyone else gets "Mes opportunités annulées".
        If _oBag.UserProfile.Privilege.VoirComboOpportunitesToutes _
         OrElse _oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom Then
            _LibelleVoirOpport(6) = g_Local.GetText("_#0394", "Les opportunités annulées")
        Else
            _LibelleVoirOpport(6) = g_Local.GetText("_#0395", "Mes opportunités annulées")
        End If

        '---- Initialiser la table des items de la combo.
        _dt_VoirOpport = New System.Data.DataTable
        ' Starts at -1 and is raised once per visible scope item (the five privilege-gated ones,
        ' not cancelled or recent), so it ends as that count minus one. With only the "mine" and
        ' "my companies" privileges it ends at 1, and with none it stays -1.
        _IndexDepart_VoirOpport = -1
        With _dt_VoirOpport
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirOpport.GetUpperBound(0)
                Select Case i
                    Case _iVoirOpport_Tous
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboOpportunitesToutes
                        If b_Afficher_Item Then _IndexDepart_VoirOpport += 1
                    Case _iVoirOpport_SocieteEquipe
                        ' The company-team and team items both depend on
                        ' VoirComboOpportunitesEquipeCom, so that single privilege adds two rows
                        ' and raises the start index by two.
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom
                        If b_Afficher_Item Then _IndexDepart_VoirOpport += 1
                    Case _iVoirOpport_Equipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom
                        If b_Afficher_Item Then _IndexDepart_VoirOpport += 1
                    Case _iVoirOpport_MesSocietes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboOpportunitesMesSocietes
                        If b_Afficher_Item Then _IndexDepart_VoirOpport += 1
                    Case _iVoirOpport_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboOpportunitesMes
                        If b_Afficher_Item Then _IndexDepart_VoirOpport += 1
                    Case _iVoirOpport_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirOpport(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------
        With cbo_VoirOpport
            ' Specifier la source de data 
            .DataSource = _dt_VoirOpport
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        ' Combo des familles de produit des opportunites
        With cbo_Opport_Famille
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_FamOpport.crmp_fam_opport
            .DisplayMember = "lib_fam_opport"
            ' Families and sales stages use num_ordre as their value rather than an id column, so
            ' a selection yields the ordering number.
            .ValueMember = "num_ordre"
            .Item0Text = "<" & g_Local.GetText("_#0516", "Toutes") & ">"
        End With

        ' Combo des etapes de vente des opportunites
        With cbo_Opport_Etape
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_EtapeVente.crmp_etape_vente
            ' The stage combo sets no Item0Text, so its first entry is not replaced by an "all"
            ' text.
            .DisplayMember = "lib_etape_vente"
            .ValueMember = "num_ordre"
            .Item0ForeColor = Color.Black
        End With

        '- Remplissage de la combo des pourcentages ------
        With cbo_Opport_Pourcent
            .Items.Clear()
            ' Eleven fixed items from "   0 %" to "   100 %" in steps of 10. Position equals
            ' percent divided by 10, e.g. position 7 is "   70 %".
            For i = 0 To 10
                .Items.Add("   " & CType(i * 10, String) & " %")
            Next i
            .SelectedIndex = 0
            'Image comboBox
            .ImageList = Me.ima_Led
            .ImageItemVisible = True
            .Item0ForeColor = Color.Black
        End With

        ' Combo Des commerciaux pr la periode d'echeance des opportunites
        With cbo_Opport_Commercial
            ' Specifier la source de data 
            .DataSource = g_AppCache.ds_Commercial.crmp_commercial
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
            .Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
        End With

        '- Combo des actions
        _LibelleVoirAction(0) = g_Local.GetText("_#0329", "Toutes les actions")
        _LibelleVoirAction(1) = g_Local.GetText("_#1152", "Les actions sur les sociétés de l'équipe")
        _LibelleVoirAction(2) = g_Local.GetText("_#0464", "Les actions de l'équipe")
        _LibelleVoirAction(3) = g_Local.GetText("_#0465", "Les actions sur mes sociétés")
        _LibelleVoirAction(4) = g_Local.GetText("_#0330", "Mes actions")

        ' The cancelled-actions label is the general one when any of the all, team or my-companies
        ' privileges is held, and "Mes actions annulées" otherwise.
        If _oBag.UserProfile.Privilege.VoirComboActionsToutes _
             OrElse _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom _
               OrElse _oBag.UserProfile.Privilege.VoirComboActionsMesSocietes Then
            _LibelleVoirAction(5) = g_Local.GetText("_#0396", "Les actions annulées")
        Else
            _LibelleVoirAction(5) = g_Local.GetText("_#0397", "Mes actions annulées")
        End If

        '---- Initialiser la table des items de la combo.
        _dt_VoirAction = New System.Data.DataTable
        ' Works like _IndexDepart_VoirOpport: it ends as the number of visible privilege-gated
        ' scope items minus one, with cancelled items not counted.
        _IndexDepart_VoirAction = -1
        With _dt_VoirAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Ajouter les items
            For i = 0 To _LibelleVoirAction.GetUpperBound(0)
                Select Case i
                    Case _iVoirAction_Toutes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboActionsToutes
                        If b_Afficher_Item Then _IndexDepart_VoirAction += 1
                    Case _iVoirAction_SocieteEquipe
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom
                        If b_Afficher_Item Then _IndexDepart_VoirAction += 1
                    Case _iVoirAction_Equipe
                        ' As for opportunities, VoirComboActionsEquipeCom controls both the
                        ' company-team and the team items.
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom
                        If b_Afficher_Item Then _IndexDepart_VoirAction += 1
                    Case _iVoirAction_MesSocietes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboActionsMesSocietes
                        If b_Afficher_Item Then _IndexDepart_VoirAction += 1
                    Case _iVoirAction_Mes
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboActionsMes
                        If b_Afficher_Item Then _IndexDepart_VoirAction += 1
                    Case _iVoirAction_Annules
                        b_Afficher_Item = _oBag.UserProfile.Privilege.VoirComboEnrAnnules
                    Case Else
                        b_Afficher_Item = True
                End Select
                If b_Afficher_Item Then
                    dt_Item_Combo = .NewRow
                    dt_Item_Combo.Item("id") = i
                    dt_Item_Combo.Item("libelle") = _LibelleVoirAction(i)
                    .Rows.Add(dt_Item_Combo)
                End If
            Next i
        End With    '---------------------------------------

        With cbo_VoirAction
            ' Specifier la source de data 
            .DataSource = _dt_VoirAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
            ' The guard skips selection on an empty table; setting index 0 on an empty bound list
            ' would fail.
            If _dt_VoirAction.Rows.Count > 0 Then .SelectedIndex = 0
            .Item0ForeColor = Color.Black
        End With

        ' Combo des users actions 
        With cbo_Action_User
            ' Specifier la source de data 
            .DataSource = ds_ListeUser.crmp_user
            .DisplayMember = "nom_prenom_user"
            .ValueMember = "id_user"
            .Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
        End With

        '- Les autres combo
        ListeNotes_Charger_ComboBox()

    End Sub

    '	----------------------------------------------------------------------------------------------------------------
    Public Sub Formulaire_Rafraichir_Bar_Statut()

        ' -1 means the current screen has no list to count (the home screen or any screen not
        ' listed); it clears the count panel below. msg_Fichier defaults to empty, so each call
        ' clears the previous screen's message.
        Dim nb_Items As Integer = -1
        Dim msg_Fichier As String = ""

        Select Case _EcranCourant
            Case ECRAN_ACCUEIL
                ' IIf evaluates both texts before choosing, so the date is always formatted. The
                ' second text replaces %1 with the last sync date in the culture's short date/time
                ' "g" pattern.
                msg_Fichier = CStr(IIf(g_WinUser.Date_derniere_synchro = Nothing, _
                                       g_Local.GetText("_#0398", "Ce poste n'a pas encore été synchronisé."), _
                                       g_Local.GetText("_#0399", "Date de la dernière synchronisation : %1", g_WinUser.Date_derniere_synchro.ToString("g"))))

            ' The four company-like screens share the dv_ListeSociete view, so they report the
            ' same count.
            Case ECRAN_SOCIETES _
               , ECRAN_PARTENAIRES _
               , ECRAN_CONCURRENTS _
               , ECRAN_FOURNISSEURS
                ' le datagrid de la fiche société existe ?
                nb_Items = dv_ListeSociete.Count()

            Case ECRAN_CONTACTS
                nb_Items = dv_ListeContact.Count()

            Case ECRAN_GROUPES
                nb_Items = dv_ListeGroupe.Count()

            Case ECRAN_OPPORTUNITES
                nb_Items = dv_ListeOpport.Count()
                ' Amounts are formatted "#,0": grouped with no decimals, e.g. 1234567.8 shows as
                ' "1,234,568" with the culture's group separator. %3 is the currency symbol from
                ' g_AppLayer, used in both the total and the selection parts.
                msg_Fichier = g_Local.GetText("_#0331", "Total montants: %1 %3 (pondéré: %2 %3)", _
                                              Format(_MtOpport_Total, "#,0"), Format(_MtOpport_Pondere_Total, "#,0"), g_AppLayer.Symb_Devise) & _
                              " - " & _
                              g_Local.GetText("_#0332", "Sélection: %1 %3 (pondéré: %2 %3)", _
                                              Format(_MtOpport_Selection, "#,0"), Format(_MtOpport_Pondere_Selection, "#,0"), g_AppLayer.Symb_Devise)

            Case ECRAN_ACTIONS
                nb_Items = dv_ListeAction_General.Count()
                ' No late actions leaves the message empty; one uses the singular text, and more
                ' insert the count, e.g. 3 gives "3 actions en retard".
                If _Nb_Actions_Retard = 1 Then
                    msg_Fichier = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf _Nb_Actions_Retard > 1 Then
                    msg_Fichier = g_Local.GetText("_#0334", "%1 actions en retard", CType(_Nb_Actions_Retard, String))
                End If

            Case ECRAN_NOTES
                nb_Items = dv_ListeNotes.Count()

        End Select

        ' g_Texte_Statut holds three texts indexed 0 (none), 1 (singular) and 2 (plural), e.g. 5
        ' rows gives "5 " followed by g_Texte_Statut(2); -1 empties the panel.
        Select Case nb_Items
            Case -1
                bar_Statut_PanelListe.Text = ""

            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                bar_Statut_PanelListe.Text = nb_Items.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_Statut_PanelListe.Text = nb_Items.ToString & " " & g_Texte_Statut(2)
        End Select

        bar_Statut_PanelMsg.Text = msg_Fichier

        ' The trace panel is rewritten on every refresh, so turning ModeTrace off clears the
        ' marker at the next call.
        If _oBag.GlobalInfo.ModeTrace Then
            Me.bar_Statut_PanelTrace.Text = "[ TRACE ]"
        Else
            Me.bar_Statut_PanelTrace.Text = ""
        End If


    End Sub

#End Region



End Class
