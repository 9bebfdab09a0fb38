' Builds the company detail form's supporting data and layout: the list of controls under the
' permission scheme, the relation types the user may switch to, the lookup combo bindings, and the
' visibility and colour rules driven by relation type, country and SIREN/SIRET. Most methods read
' the current record through Row_DetailSociete and take labels and lookup tables from g_AppCache,
' so that row must be set before the layout methods run. Formulaire_Init_DataTables must run
' before Formulaire_Charger_Table_Type_Relation, which clears and refills the dt_TypeRelation
' table it creates. The navigation methods all save the current record first and load the next one
' only if that save succeeds.
#Region "Imports"
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
#End Region

Partial Public Class frmDetailSociete
    Inherits Form

#Region "Formulaire_Declarations"

#Region "Enumerations"

#End Region

#Region "Classes privées"

#End Region

#Region "Variables génériques"

#End Region

#Region "Variables du formulaire"

#End Region

#Region "Bases Accès & WinUser"

#End Region

#Region "Modification à distance"

#End Region

#End Region

#Region "Constructeur"

#End Region

#Region "Récupération de fusion"

#End Region

#Region "Formulaire_Plug"

#Region "Reflex Form"

    ''' <summary>
    ''' Retourne la liste des éléments maîtrisés par la gestion d'habilitation 4
    '''   Le type numérique représente l'onglet sur lequel se trouve le contrôle
    '''   à l'exeption des deux premiers éléments:
    '''     - zone libre.
    '''     - date de création.
    ''' </summary>
    ''' <returns>La liste des contrôles implémentés avec le champ.</returns>
    ''' <remarks></remarks>
    Private Function Formulaire_Plug_Habilitation() As List(Of claStoElement)
        ' Each entry pairs a number with a control name; a control may appear under several
        ' numbers (cbo_Sect_geo under 4 and 5, cbo_Ambiance under 7 and 11, cbo_Potentiel under 7
        ' and 12, txt_Etat_Province under 3 and -1), so it yields one element per entry. The
        ' entries numbered -1 are the last three in the list.
        Return New List(Of claStoElement) From {
            New claStoElement(0, "txt_Societe"),
            New claStoElement(0, "btn_Doublons"),
            New claStoElement(1, "txt_Groupe"),
            New claStoElement(2, "txt_Memo_Groupe"),
            New claStoElement(3, "cbo_Pays"),
            New claStoElement(3, "txt_Adresse_1"),
            New claStoElement(3, "txt_Adresse_2"),
            New claStoElement(3, "txt_Adresse_3"),
            New claStoElement(3, "txt_Code_postal"),
            New claStoElement(3, "txt_Ville"),
            New claStoElement(3, "txt_Departement"),
            New claStoElement(3, "txt_Region"),
            New claStoElement(3, "txt_Etat_Province"),
            New claStoElement(4, "cbo_Sect_geo"),
            New claStoElement(4, "txt_Teleph_princip"),
            New claStoElement(4, "txt_Teleph_second"),
            New claStoElement(4, "txt_site_web"),
            New claStoElement(4, "txt_FAx"),
            New claStoElement(4, "txt_email"),
            New claStoElement(5, "cbo_Sect_geo"),
            New claStoElement(6, "cbo_Validite"),
            New claStoElement(7, "cbo_Dern_Etat"),
            New claStoElement(7, "cbo_Potentiel"),
            New claStoElement(7, "cbo_Ambiance"),
            New claStoElement(8, "cbo_Categorie"),
            New claStoElement(9, "cbo_Sect_activite"),
            New claStoElement(9, "cbo_Sect_activite_2"),
            New claStoElement(9, "cbo_Sect_activite_3"),
            New claStoElement(10, "txt_Memo_Sect_activite"),
            New claStoElement(11, "cbo_Ambiance"),
            New claStoElement(12, "cbo_Potentiel"),
            New claStoElement(13, "cbo_Commercial"),
            New claStoElement(13, "cbo_Commercial_2"),
            New claStoElement(13, "cbo_Commercial_3"),
            New claStoElement(14, "cbo_Suivi_affaire"),
            New claStoElement(15, "cbo_Mode_Reglement"),
            New claStoElement(15, "cbo_Echeance"),
            New claStoElement(16, "cbo_Forme_juridique"),
            New claStoElement(17, "cbo_origine"),
            New claStoElement(18, "txt_Memo_Origine"),
            New claStoElement(19, "txt_Cod_siren"),
            New claStoElement(19, "txt_Cod_fin_siret"),
            New claStoElement(20, "txt_Lib_Naf"),
            New claStoElement(21, "txt_Effectif"),
            New claStoElement(22, "txt_Annee_dern_CA"),
            New claStoElement(22, "txt_Dern_CA_connu"),
            New claStoElement(22, "txt_Annee_dern_res"),
            New claStoElement(22, "txt_dern_res"),
            New claStoElement(22, "cbo_Score"),
            New claStoElement(22, "txt_Annee_score"),
            New claStoElement(22, "txt_Financier"),
            New claStoElement(22, "txt_Plafond_Autorise"),
            New claStoElement(22, "txt_Montant_Encours"),
            New claStoElement(-1, "txt_Etat_Province"),
            New claStoElement(-1, "dat_date_creation"),
            New claStoElement(-1, "txt_Cod_societe_erp")
        }
    End Function

#End Region

#End Region

#Region "Formulaire_Proc_App"

#Region "Reflex Form"

    ''' <summary>
    ''' Does nothing unless forced or the record's relation type differs from the one last applied;
    ''' the stored type is the key that stops the same restriction pass from being repeated on every
    ''' call.
    ''' </summary>
    Private Sub Formulaire_Positionne_Habilitation(Optional ByVal p_Force As Boolean = False)
        If p_Force OrElse _Formulaire_Type_Relation_Precedent <> Row_DetailSociete.id_type_relation Then
            ' The previous type is passed with True before the current type is passed with False,
            ' so the current type's settings are applied last. For example, previous Prospect and
            ' row now Client gives these two calls, then stores Client, and a second unforced call
            ' with Client does nothing.
            _claHab.AppliqueRestrictionFormulaire(Me, _Formulaire_Type_Relation_Precedent, True)
            _claHab.AppliqueRestrictionFormulaire(Me, Row_DetailSociete.id_type_relation, False)
            ' Kept after both calls so the next change knows which type's settings to pass with
            ' True.
            _Formulaire_Type_Relation_Precedent = Row_DetailSociete.id_type_relation
        End If
    End Sub
#End Region

#Region "Composants DataTable"

    ''' <summary>
    ''' Initialise l'ensemble des DataTable pour ce formulaire.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Init_DataTables()

        ' The id column is typed Byte, so every relation id written into it must fit in 0 to 255.
        dt_TypeRelation = New DataTable
        dt_TypeRelation.Columns.Add("id", Type.GetType("System.Byte"))
        dt_TypeRelation.Columns.Add("libelle", Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Fills dt_TypeRelation with the relation types the record may take, along one of three paths:
    ''' profile 0 gets fixed ranges per current type, creation mode gets the checked entries of the
    ''' profile's transformation registry, and editing gets a possible Prospect entry plus the
    ''' registry entries for the row's current type. Labels always come from
    ''' g_AppCache.LibFix_TypeRelation indexed by id.
    ''' </summary>
    Private Sub Formulaire_Charger_Table_Type_Relation(ByVal p_Type_Relation As StorageArea.eSchemaTypeRelation)

        Dim oRow As DataRow
        Dim I As Integer
        With dt_TypeRelation
            Dim oHab As New AppLayer.claAppModif
            Dim Ajout_Prospect As Boolean
            Dim oStoElement As StorageArea.claStoElement
            ' Emptied first so repeated calls rebuild the list instead of appending to it.
            .Clear()
            If g_WinUser.Id_Profil = 0 Then '' champ habillitation
                ' Both bounds start at 0, so a relation type not listed in the Select adds a
                ' single row with id 0 and the label at index 0.
                Dim mLowerBound, mUpperBound As Integer
                Select Case p_Type_Relation
                    Case StorageArea.eSchemaTypeRelation.Client
                        ' A client may be offered ids 1 through 3, giving three rows.
                        mLowerBound = 1
                        mUpperBound = 3
                    Case StorageArea.eSchemaTypeRelation.Partenaire
                        mLowerBound = StorageArea.eSchemaTypeRelation.Partenaire
                        ' Partner, supplier and competitor each offer only their own id, so the
                        ' loop runs once.
                        mUpperBound = mLowerBound
                    Case StorageArea.eSchemaTypeRelation.Fournisseur
                        mLowerBound = StorageArea.eSchemaTypeRelation.Fournisseur
                        mUpperBound = mLowerBound
                    Case StorageArea.eSchemaTypeRelation.Concurrent
                        mLowerBound = StorageArea.eSchemaTypeRelation.Concurrent
                        mUpperBound = mLowerBound
                    Case StorageArea.eSchemaTypeRelation.Suspect,
                         StorageArea.eSchemaTypeRelation.Prospect
                        mLowerBound = 1
                        ' Suspects and prospects see every label from index 1 up to the last index
                        ' of the label array.
                        mUpperBound = g_AppCache.LibFix_TypeRelation.GetUpperBound(0)
                End Select
                ' Row ids are the loop counter itself, so the labels array index and the stored id
                ' always match.
                For I = mLowerBound To mUpperBound
                    oRow = .NewRow
                    oRow("id") = I
                    oRow("libelle") = g_AppCache.LibFix_TypeRelation(I)
                    .Rows.Add(oRow)
                Next
            ElseIf _ModeSaisie = eModeSaisie.Creation Then
                'si le seul registre est la création, on bloque toute transformation
                'sinon on ajoute ceux définit par le paramétrage du profil
                '' le prospect de creation ne peut etre créer que si le parametre est coché
                For Each oStoElement In g_AppProfil.GetRegistreTransformation(_Formulaire_Type_Relation)
                    If oStoElement.Checked Then
                        oRow = .NewRow
                        oRow("id") = oStoElement.Id
                        oRow("libelle") = g_AppCache.LibFix_TypeRelation(oStoElement.Id)
                        .Rows.Add(oRow)
                    End If
                Next
            Else
                ' Le prospect est synchronisé par défaut : pas de possibilité de modifier la relation !
                ' La relation prospect sert souvent lors de la création d'un client pour un commercial
                ' Les données et les contacts  sont synchronisés
                Ajout_Prospect = False
                ' Because And does not short-circuit, the synchronisation check on the physical
                ' crmd_societe record runs even when the row is already a prospect; Prospect is
                ' offered only if the record is not synchronised and is not already a prospect.
                If oHab.Enregistrement_Est_Synchroniser(StorageArea.eSchemaTable.crmd_societe, StorageArea.eModeEnregistrement.Physique, Row_DetailSociete.id_societe) = False And
                Row_DetailSociete.id_type_relation <> eSchemaTypeRelation.Prospect Then
                    oRow = .NewRow
                    oRow("id") = eSchemaTypeRelation.Prospect
                    oRow("libelle") = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Prospect)
                    .Rows.Add(oRow)
                    Ajout_Prospect = True
                End If
                ' The registry is read for the row's current relation type, so the offered targets
                ' depend on what the company is now.
                For Each oStoElement In g_AppProfil.GetRegistreTransformation(Row_DetailSociete.id_type_relation)
                    'le prospect est traité juste au dessus
                    If oStoElement.Checked AndAlso Not (Ajout_Prospect And oStoElement.Id = eSchemaTypeRelation.Prospect) Then
                        oRow = .NewRow
                        oRow("id") = oStoElement.Id
                        oRow("libelle") = g_AppCache.LibFix_TypeRelation(oStoElement.Id)
                        .Rows.Add(oRow)
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Initialisation des combobox (contenant des valeurs issues de tables
    ''' paramétrables) du formulaire.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Charger_ComboBox()
        Dim bAjoute As Boolean
        Dim oRow As DataRow
        Dim I As Integer, J As Integer

#Region "Charger les combos avec la liste"

        With cbo_Validite
            .DataSource = g_AppCache.ds_Validite.crmp_validite
            .DisplayMember = "lib_validite"
            .ValueMember = "id_validite"
        End With
        With cbo_Echeance
            .DataSource = g_AppCache.ds_Echeance.crmp_echeance
            .DisplayMember = "lib_echeance"
            .ValueMember = "id_echeance"
        End With
        With cbo_Mode_Reglement
            .DataSource = g_AppCache.ds_Mode_Reglement.crmp_mode_reglem
            .DisplayMember = "lib_mode_reglem"
            .ValueMember = "id_mode_reglem"
        End With
        With cbo_Potentiel
            .DataSource = g_AppCache.dt_Potentiel
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
        With cbo_Sect_activite
            .DataSource = g_AppCache.ds_SectActivite.crmp_sect_activite
            .DisplayMember = "lib_sect_activite"
            .ValueMember = "id_sect_activite"
        End With
        ' The second and third activity combos get their own copies of the cached data set; combos
        ' bound to one table in the same binding context would share a position, so picking in one
        ' would move the others.
        ds_SectActivite_2 = CType(g_AppCache.ds_SectActivite.Copy, dsSectActivite0)
        With cbo_Sect_activite_2
            .DataSource = ds_SectActivite_2.crmp_sect_activite
            .DisplayMember = "lib_sect_activite"
            .ValueMember = "id_sect_activite"
        End With
        ds_SectActivite_3 = CType(g_AppCache.ds_SectActivite.Copy, dsSectActivite0)
        With cbo_Sect_activite_3
            .DataSource = ds_SectActivite_3.crmp_sect_activite
            .DisplayMember = "lib_sect_activite"
            .ValueMember = "id_sect_activite"
        End With
        With cbo_Categorie
            .DataSource = g_AppCache.ds_Categorie.crmp_categorie
            .DisplayMember = "lib_categorie"
            .ValueMember = "id_categorie"
        End With
        With cbo_Ambiance
            .DataSource = g_AppCache.ds_Ambiance.crmp_ambiance
            .DisplayMember = "lib_ambiance"
            .ValueMember = "id_ambiance"
        End With
        With cbo_Dern_Etat
            .DataSource = g_AppCache.ds_DernEtat.crmp_dern_etat
            .DisplayMember = "lib_dern_etat"
            .ValueMember = "id_dern_etat"
        End With
        ' Geographic sector and country come from _App_Geo rather than g_AppCache.
        With cbo_Sect_geo
            .DataSource = _App_Geo.ds_SectGeo.crmp_sect_geo
            .DisplayMember = "lib_sect_geo"
            .ValueMember = "id_sect_geo"
        End With
        With cbo_Pays
            .DataSource = _App_Geo.ds_Pays.crmp_pays
            .DisplayMember = "lib_pays"
            ' The country combo's value is the country code, the same cod_pays that
            ' Formulaire_Agencer_Pays reads from the row.
            .ValueMember = "cod_pays"
        End With
        With cbo_Forme_juridique
            .DataSource = g_AppCache.ds_FormeJuridique.crmp_forme_juridi
            .DisplayMember = "lib_forme_juridi"
            .ValueMember = "id_forme_juridique"
        End With
        With cbo_Score
            .DataSource = g_AppCache.ds_Score.crmp_score
            .DisplayMember = "lib_score"
            .ValueMember = "id_score"
        End With
        With cbo_origine
            .DataSource = g_AppCache.ds_Origine.crmp_origine
            .DisplayMember = "lib_origine"
            .ValueMember = "id_origine"
        End With
        With cbo_Suivi_affaire
            .DataSource = g_AppCache.ds_SuiviAffaire.crmp_suivi_affaire
            .DisplayMember = "lib_suivi_affaire"
            .ValueMember = "id_suivi_affaire"
        End With
        With cbo_Commercial
            .DataSource = g_AppCache.ds_Commercial.crmp_commercial
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
        End With
        ' Same separate-copy reasoning as for the activity combos, so the three salesperson
        ' choices move independently.
        ds_Commercial_2 = CType(g_AppCache.ds_Commercial.Copy, dsCommercial0)
        With cbo_Commercial_2
            .DataSource = ds_Commercial_2.crmp_commercial
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
        End With
        ds_Commercial_3 = CType(g_AppCache.ds_Commercial.Copy, dsCommercial0)
        With cbo_Commercial_3
            .DataSource = ds_Commercial_3.crmp_commercial
            .DisplayMember = "lib_commercial"
            .ValueMember = "id_commercial"
        End With
        ' The commune list is bound through a new DataView over crmp_commune_fr rather than the
        ' table directly.
        dv_ListeCommune = New DataView
        dv_ListeCommune.Table = ds_ListeCommune.crmp_commune_fr
        With lis_Commune
            .DataSource = dv_ListeCommune
            .DisplayMember = "ligne"
            .ValueMember = "ligne"
            .IntegralHeight = True
            ' Height shows _cListeCommune_NbLignes whole rows plus 2 pixels; with an item height
            ' of 13 and 8 lines this gives 106. IntegralHeight keeps the box from showing a
            ' partial row.
            .Height = (.ItemHeight * _cListeCommune_NbLignes) + 2
        End With

#End Region

#Region "Formulaire_Societe_Charger_ComboBox"

        ' Only the label of the "all" entry depends on this privilege; the entry itself is always
        ' added by the loop below.
        If _oBag.UserProfile.Privilege.VoirComboActionsToutes Then
            _LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#0329", "Toutes les actions") ''Toutes les actions
        Else
            _LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#1132", "Les actions accessibles") ''Les actions accessibles
        End If
        _LibelleVoirAction(_iVoirAction_Equipe) = g_Local.GetText("_#0464", "Les actions de l'équipe") ''Les actions de <Nom de l'équipe>
        _LibelleVoirAction(_iVoirAction_Mes) = g_Local.GetText("_#0330", "Mes actions") ''Mes action(s)
        _dt_VoirAction = New DataTable
        With _dt_VoirAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Each row's id is the label array index, so the selected value maps back to the
            ' _iVoirAction_ constants even when the team entry is left out.
            For I = 0 To _LibelleVoirAction.GetUpperBound(0)
                Select Case I
                    Case _iVoirAction_Equipe 'action d'equipe
                        ' The team entry is added only when the profile may see team actions;
                        ' every other index is always added.
                        bAjoute = _oBag.UserProfile.Privilege.VoirComboActionsEquipeCom
                    Case Else
                        bAjoute = True
                End Select
                If bAjoute Then
                    oRow = .NewRow
                    oRow("id") = I
                    oRow("libelle") = _LibelleVoirAction(I)
                    .Rows.Add(oRow)
                End If
            Next
        End With
        With cbo_VoirAction
            ' Clears directly added items before binding, since the list is then driven by the
            ' data source.
            .Items.Clear()
            .DataSource = _dt_VoirAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
            ' With only one row there is nothing to choose, so the combo is disabled; index 0 then
            ' selects the first row that was added.
            .Enabled = _dt_VoirAction.Rows.Count > 1
            .SelectedIndex = 0
        End With

        ' Users allowed to see the opportunity list get the full selector; others get a table
        ' holding only the "mine" entry.
        If _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            If _oBag.UserProfile.Privilege.VoirComboOpportunitesToutes Then
                _LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#0139", "Toutes les opportunités") ''Toutes les opportunités
            Else
                _LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#1131", "Les opportunités accessibles") ''Les opportunités Accessibles
            End If
            _LibelleVoirOpport(_iVoirOpport_Equipe) = g_Local.GetText("_#0463", "Les opportunités de l'équipe") ''Les opportunités de <Nom de l'équipe>
            _LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités") ''Mes Opportunités
            _dt_VoirOpport = New DataTable
            With _dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                For J = 0 To _LibelleVoirOpport.GetUpperBound(0)
                    Select Case J
                        Case _iVoirOpport_Equipe 'opport d'equipe
                            bAjoute = _oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom
                        Case _iVoirOpport_Mes 'opport du commercial
                            ' The "mine" entry needs either a defined salesperson or a defined
                            ' deal follower on the user profile.
                            bAjoute = _oBag.UserProfile.CommercialDefini Or _oBag.UserProfile.SuiviAffaireDefini
                        Case Else
                            bAjoute = True
                    End Select
                    If bAjoute Then
                        oRow = .NewRow
                        oRow("id") = J
                        oRow("libelle") = _LibelleVoirOpport(J)
                        .Rows.Add(oRow)
                    End If
                Next
            End With
        Else
            ' In this path the "mine" row is added without the salesperson check applied above,
            ' and the single row leaves the combo disabled.
            _LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités")
            _dt_VoirOpport = New DataTable
            With _dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                oRow = .NewRow
                oRow("id") = _iVoirOpport_Mes
                oRow("libelle") = _LibelleVoirOpport(_iVoirOpport_Mes)
                .Rows.Add(oRow)
            End With
        End If
        With cbo_VoirOpport
            .Items.Clear()
            .DataSource = _dt_VoirOpport
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
            ' Enabled is set after SelectedIndex here, while the action combo sets it before;
            ' either way it is true only with two or more rows.
            .Enabled = _dt_VoirOpport.Rows.Count > 1
        End With
#End Region

    End Sub

#End Region 'Composants DataTable

#Region "Commandes associées au binding Grid et aux composants d'affichage"

    ''' <summary>
    ''' Reapplies the filter of every sub-list, from contacts to the memo window, typically after a
    ''' filter setting or the loaded record changes.
    ''' </summary>
    Private Sub Formulaire_Filtrer_Listes()
        Contact_Filtrer_Liste()
        Etablis_Filtrer_Liste()
        Opport_Filtrer_Liste()
        Opport_conc_Filtrer_Liste()
        Opport_part_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()
    End Sub
    ''' <summary>
    ''' Sets the three opportunity filter boxes and the competitor and partner toolbar buttons from
    ''' the row's relation type. A type not listed, such as suspect, leaves all of them as they
    ''' were.
    ''' </summary>
    Private Sub Formulaire_Agencer_Type_Relation()
        Select Case Row_DetailSociete.id_type_relation
            ' Partner is matched here; Select Case runs only the first matching branch, so
            ' partners get the same settings as prospects and clients.
            Case StorageArea.eSchemaTypeRelation.Prospect,
                 StorageArea.eSchemaTypeRelation.Partenaire,
                 StorageArea.eSchemaTypeRelation.Client
                chk_FiltreOpport_Societe.Checked = True '' le premier, coche le cbo opport
                chk_FiltreOpport_Part.Checked = False
                chk_FiltreOpport_Conc.Checked = False '' coche tous mais sans CA
                ts_btn_ListeConcurrents.Visible = True
                ts_btn_ListePartenaires.Visible = True
            Case eSchemaTypeRelation.Concurrent
                chk_FiltreOpport_Societe.Checked = False
                chk_FiltreOpport_Part.Checked = True
                chk_FiltreOpport_Conc.Checked = False
                ts_btn_ListeConcurrents.Visible = False
                ts_btn_ListePartenaires.Visible = False
            Case eSchemaTypeRelation.Partenaire 'ce cas n'est plus possible
                chk_FiltreOpport_Societe.Checked = False
                chk_FiltreOpport_Part.Checked = False
                chk_FiltreOpport_Conc.Checked = True '' coche tous mais sans CA
                ts_btn_ListeConcurrents.Visible = False
                ts_btn_ListePartenaires.Visible = False
            Case eSchemaTypeRelation.Fournisseur
                chk_FiltreOpport_Societe.Checked = True
                chk_FiltreOpport_Part.Checked = False
                chk_FiltreOpport_Conc.Checked = False
                ts_btn_ListeConcurrents.Visible = False
                ts_btn_ListePartenaires.Visible = False
        End Select

        ' The menu entries copy the toolbar buttons after the Select, so they follow the buttons
        ' in every case, including an unchanged state.
        mnu_AllerConcurrents.Visible = ts_btn_ListeConcurrents.Visible
        mnu_AllerPartenaires.Visible = ts_btn_ListePartenaires.Visible

    End Sub

    ''' <summary>
    ''' Calcul de la visibilité du Departement ou Etat_Province selon le Pays sélectionné
    ''' Calcul du cod_pays par défaut du téléphone, fax
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Agencer_Pays()

        ' Guards against being called before a record is loaded.
        If Row_DetailSociete Is Nothing Then
            Exit Sub
        End If

        ' A French country shows department and region, hides state or province and enables the
        ' societe.com link; any other or missing country does the reverse.
        If IsDBNull(Row_DetailSociete.cod_pays) = False AndAlso AppLayer.claAppGeo.EstUnPaysFrancais(Row_DetailSociete.cod_pays) Then
            ' Visibility is switched only when it does not already match, or while the form is
            ' still loading (_FormulaireCharge False), which forces the first layout even when the
            ' controls already look right.
            If txt_Departement.Visible = False Or _FormulaireCharge = False Then
                txt_Departement.Visible = True
                txt_Region.Visible = True
                txt_Etat_Province.Visible = False
                lnk_societe_com.Enabled = True
            End If
        Else
            If txt_Departement.Visible Or _FormulaireCharge = False Then
                txt_Departement.Visible = False
                txt_Region.Visible = False
                txt_Etat_Province.Visible = True
                lnk_societe_com.Enabled = False
            End If
        End If

        ' Phone and fax fields take the company's country as their default; with no country they
        ' keep whatever default they had.
        If IsDBNull(Row_DetailSociete.cod_pays) = False Then
            txt_Teleph_princip.DefaultCountryCode = Row_DetailSociete.cod_pays
            txt_Teleph_second.DefaultCountryCode = Row_DetailSociete.cod_pays
            txt_FAx.DefaultCountryCode = Row_DetailSociete.cod_pays
        End If

    End Sub

#Region "Siren/Siret"

    ''' <summary>
    ''' contrôle de la validité du Siren et colorisation du champs siren
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Agencer_Siret()

        ' Colours the SIREN and SIRET-suffix boxes red when the stored values fail validation and
        ' black otherwise; nothing is changed when no record is loaded.
        If Row_DetailSociete Is Nothing Then
            Exit Sub
        End If

        ' Trim is used only to test for emptiness; the validators receive the values untrimmed.
        If Row_DetailSociete.Iscod_sirenNull = False AndAlso Row_DetailSociete.cod_siren.Trim.Length > 0 Then
            If NormTools.Validate_Siren(Row_DetailSociete.cod_siren) = False Then
                txt_Cod_siren.BoxForeColor = System.Drawing.Color.Red
            Else
                txt_Cod_siren.BoxForeColor = System.Drawing.Color.Black
            End If

            ' contrôle du siret
            If Row_DetailSociete.Iscod_fin_siretNull = False AndAlso Row_DetailSociete.cod_fin_siret.Trim.Length > 0 Then
                ' The SIRET is checked as SIREN followed by the suffix, so "123456789" and "00012"
                ' are validated as "12345678900012".
                If NormTools.Validate_Siret(Row_DetailSociete.cod_siren &
                                            Row_DetailSociete.cod_fin_siret) = False Then
                    txt_Cod_fin_siret.BoxForeColor = System.Drawing.Color.Red
                Else
                    txt_Cod_fin_siret.BoxForeColor = System.Drawing.Color.Black
                End If
            Else
                txt_Cod_fin_siret.BoxForeColor = System.Drawing.Color.Black
            End If
        Else
            ' With no SIREN only its own box is reset; the suffix box keeps its previous colour
            ' because the SIRET is not checked.
            txt_Cod_siren.BoxForeColor = System.Drawing.Color.Black
        End If

    End Sub
#End Region

#End Region

#End Region 'Formulaire_Proc_App

#Region "Formulaire_Procedures_UI"

#Region "Navigation"

#Region "Navigation dans les socièté résultat de la recherche"

    ''' <summary>
    ''' Every navigation method keeps the form on top while it saves and reloads, saves the current
    ''' record first and moves only if the save returns True, so a failed save leaves the user on
    ''' the same record. First is guarded by CanGoBackward because there is nothing earlier when
    ''' already at the start.
    ''' </summary>
    Private Sub Navigation_First()
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.First()
                ' The search-result moves load with False, whereas the logbook moves load with
                ' True.
                Societe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Previous()
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.Previous()
                Societe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Next()
        Me.TopMost = True
        If _oNavigation.CanGoForward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.Next()
                Societe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Last()
        Me.TopMost = True
        ' Last is guarded by CanGoForward, the mirror of First.
        If _oNavigation.CanGoForward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.Last()
                Societe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

#End Region

#Region "Navigation dans les pistes du livre de bord"

    ''' <summary>
    ''' Afficher les informations de la société précédente.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Navigation_LivreBord_Previous()
        Me.TopMost = True
        ' Logbook navigation has its own position and guards, separate from the search-result
        ' position used above.
        If _oNavigation.LivreBord_CanGoBackward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Previous()
                ' Loads with True, unlike the search-result moves.
                Societe_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Afficher les informations de la société suivante.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Navigation_LivreBord_Next()
        Me.TopMost = True
        ' Same save-then-move sequence as the previous logbook step, guarded by
        ' LivreBord_CanGoForward.
        If _oNavigation.LivreBord_CanGoForward() Then
            If Societe_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Next()
                Societe_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

#End Region

#End Region

#End Region 'Formulaire_Procedures_UI

End Class 'frmDetailSociete
