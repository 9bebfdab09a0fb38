' Manages the data-entry lifecycle of the company detail form. It prepares a blank company for
' creation, loads an existing one from the current navigation key, validates and saves, deletes
' and reactivates, and changes the relation type, while keeping the navigation buttons, title and
' status bar in step. Every path works on the single row 0 of crmd_societe and complement, held in
' Row_DetailSociete and Row_ComplementSociete. _FormulaireCharge is False while the dataset is
' rebuilt or written and set back to True afterwards, and _ModeSaisie records whether the form is
' creating, modifying, consulting or abandoned. A new company is saved through
' Societe_Saisie_Enregistrer and then switched to modification mode by
' Societe_Saisie_Basculer_Creation_Modif.
Imports CalreVo.Kernel
Imports CalreVo.CtlVSDoc
Imports CalreVo.CtlVS7
Imports CalreVo.SystemTools.VisualBehavior
Imports CalreVo.SystemTools.Navigation
Imports CalreVo.SystemTools
Imports ReflexClient.StorageArea

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

#Region "NAVIGATION"

    ''' <summary>
    ''' Recomputes which navigation commands are enabled from _ModeSaisie and _oNavigation. It runs
    ''' after a load, a creation, a switch to modification and a deletion, so it must be called once
    ''' the mode has been set.
    ''' </summary>
    Private Sub Navigation_Agencer()

        If _ModeSaisie = eModeSaisie.Creation Then

            ' Pas de Navigation possible en mode création
            btn_ts_Outils_Element_Premier.Enabled = False
            btn_ts_Outils_Element_Precedent.Enabled = False
            btn_ts_Outils_Element_Suivant.Enabled = False
            btn_ts_Outils_Element_Dernier.Enabled = False

            btn_ts_Outils_LivreBord_Precedent.Enabled = False
            btn_ts_Outils_LivreBord_Suivant.Enabled = False

        Else

            ' First/last and previous/next apply only when the navigation holds a list of keys.
            ' First and previous share CanGoBackward, and next and last share CanGoForward.
            If _oNavigation.IsNavigationKey() = True Then

                btn_ts_Outils_Element_Premier.Enabled = _oNavigation.CanGoBackward()
                btn_ts_Outils_Element_Precedent.Enabled = _oNavigation.CanGoBackward()

                btn_ts_Outils_Element_Suivant.Enabled = _oNavigation.CanGoForward()
                btn_ts_Outils_Element_Dernier.Enabled = _oNavigation.CanGoForward()

            Else

                btn_ts_Outils_Element_Premier.Enabled = False
                btn_ts_Outils_Element_Precedent.Enabled = False
                btn_ts_Outils_Element_Suivant.Enabled = False
                btn_ts_Outils_Element_Dernier.Enabled = False

            End If

            ' The logbook history buttons do not depend on IsNavigationKey and are set in every
            ' non-creation mode.
            btn_ts_Outils_LivreBord_Precedent.Enabled = _oNavigation.LivreBord_CanGoBackward()
            btn_ts_Outils_LivreBord_Suivant.Enabled = _oNavigation.LivreBord_CanGoForward()

        End If

        ' The menu items copy the toolbar buttons just computed above, so the buttons must be set
        ' first or the menus would show the previous state.
        mnu_Element_Premier.Enabled = btn_ts_Outils_Element_Premier.Enabled
        mnu_Element_Precedent.Enabled = btn_ts_Outils_Element_Precedent.Enabled
        mnu_Element_Suivant.Enabled = btn_ts_Outils_Element_Suivant.Enabled
        mnu_Element_Dernier.Enabled = btn_ts_Outils_Element_Dernier.Enabled

    End Sub

#End Region

#Region "ACTIONS\ETAT DES ACTIONS"

    ''' <summary>
    ''' Saves the eleven action filter checkboxes (four states, six families and the late flag) into
    ''' the _EtatCheckBoxesAction slot selected by _iVoirAction. The index must be valid for that
    ''' collection.
    ''' </summary>
    Private Sub EtatCheckBoxesAction_Memoriser(ByVal _iVoirAction As Short)

        _EtatCheckBoxesAction(_iVoirAction).Etat0_Checked = chk_FiltreAction_Etat0.Checked
        _EtatCheckBoxesAction(_iVoirAction).Etat1_Checked = chk_FiltreAction_Etat1.Checked
        _EtatCheckBoxesAction(_iVoirAction).Etat2_Checked = chk_FiltreAction_Etat2.Checked
        _EtatCheckBoxesAction(_iVoirAction).Etat3_Checked = chk_FiltreAction_Etat3.Checked

        _EtatCheckBoxesAction(_iVoirAction).Famille1_Checked = chk_FiltreAction_Famille1.Checked
        _EtatCheckBoxesAction(_iVoirAction).Famille2_Checked = chk_FiltreAction_Famille2.Checked
        _EtatCheckBoxesAction(_iVoirAction).Famille3_Checked = chk_FiltreAction_Famille3.Checked
        _EtatCheckBoxesAction(_iVoirAction).Famille4_Checked = chk_FiltreAction_Famille4.Checked
        _EtatCheckBoxesAction(_iVoirAction).Famille5_Checked = chk_FiltreAction_Famille5.Checked
        _EtatCheckBoxesAction(_iVoirAction).Famille6_Checked = chk_FiltreAction_Famille6.Checked

        _EtatCheckBoxesAction(_iVoirAction).Retard_Checked = chk_FiltreAction_Retard.Checked

    End Sub

    ''' <summary>
    ''' Inverse of EtatCheckBoxesAction_Memoriser: writes the eleven values stored for _iVoirAction
    ''' back into the same checkboxes. A slot that was never memorised gives back whatever it was
    ''' initialised with.
    ''' </summary>
    Private Sub EtatCheckBoxesAction_Restaurer(ByVal _iVoirAction As Short)

        chk_FiltreAction_Etat0.Checked = _EtatCheckBoxesAction(_iVoirAction).Etat0_Checked
        chk_FiltreAction_Etat1.Checked = _EtatCheckBoxesAction(_iVoirAction).Etat1_Checked
        chk_FiltreAction_Etat2.Checked = _EtatCheckBoxesAction(_iVoirAction).Etat2_Checked
        chk_FiltreAction_Etat3.Checked = _EtatCheckBoxesAction(_iVoirAction).Etat3_Checked

        chk_FiltreAction_Famille1.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille1_Checked
        chk_FiltreAction_Famille2.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille2_Checked
        chk_FiltreAction_Famille3.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille3_Checked
        chk_FiltreAction_Famille4.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille4_Checked
        chk_FiltreAction_Famille5.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille5_Checked
        chk_FiltreAction_Famille6.Checked = _EtatCheckBoxesAction(_iVoirAction).Famille6_Checked

        chk_FiltreAction_Retard.Checked = _EtatCheckBoxesAction(_iVoirAction).Retard_Checked

    End Sub

#End Region

    ''' <summary>
    ''' Prepares an empty company for creation. It builds the default rows, applies the relation
    ''' type, the forced group and the default salesperson, empties every related list, then sets
    ''' mode Creation and lays out the form. There is no failure path, so it always returns True.
    ''' </summary>
    Private Function Societe_Saisie_Initialiser() As Boolean

        Cursor.Current = Cursors.WaitCursor

        ' Eviter les annuls et refresh multiples de la grille de données
        ' du a chaque valeur posée par defaut dans ds_DetailSociete
        ' qui déclenche DataColumn .ValueChanged
        Me.SuspendLayout()

        ' Kept False until every default value is in place, and set back to True only after the
        ' mode becomes Creation.
        _FormulaireCharge = False

        ' The code below assumes New_Detail_Societe leaves exactly one usable row 0 in both
        ' crmd_societe and complement.
        _App_Societe.New_Detail_Societe(ds_DetailSociete, _Win_Meta.ds_DetailData)

        ' 1 seule ligne
        Row_DetailSociete = CType(ds_DetailSociete.crmd_societe.Rows(0), dsSociete0.crmd_societeRow)
        Row_ComplementSociete = CType(ds_DetailSociete.complement.Rows(0), dsSociete0.complementRow)

        ' Type de relation
        Select Case _Formulaire_Type_Relation
            Case eSchemaTypeRelation.Client
                ' Each named type is copied as is. For example Concurrent stays Concurrent, while
                ' Aucun falls to the Case Else below.
                Row_DetailSociete.id_type_relation = eSchemaTypeRelation.Client
            Case eSchemaTypeRelation.Concurrent
                Row_DetailSociete.id_type_relation = eSchemaTypeRelation.Concurrent
            Case eSchemaTypeRelation.Partenaire
                Row_DetailSociete.id_type_relation = eSchemaTypeRelation.Partenaire
            Case eSchemaTypeRelation.Fournisseur
                Row_DetailSociete.id_type_relation = eSchemaTypeRelation.Fournisseur
            ' Any type other than Client, Concurrent, Partenaire or Fournisseur, including Aucun, starts the
            ' new company as Suspect.
            Case Else
                Row_DetailSociete.id_type_relation = eSchemaTypeRelation.Suspect
        End Select

        ' Groupe
        If _Formulaire_Groupe_Force Then
            ' groupe déjà défini - on force le groupe
            Row_DetailSociete.id_groupe = _Id_Groupe_Force
            ' The label of the forced group is looked up in ds_ListeGroupe. Without a forced group
            ' the group field starts blank.
            txt_Groupe.BoxText = _App_Groupe.Get_Lib_Groupe(ds_ListeGroupe, Row_DetailSociete.id_groupe)
        Else
            txt_Groupe.BoxText = ""
        End If

        ' Commercial
        If g_WinUser.CommercialDefini Then
            ' When the user is registered as a salesperson, the new company defaults to them.
            Row_DetailSociete.id_commercial = g_WinUser.ID_Commercial
        End If

        Champs_Charger_Naf()
        Champs_Charger_Type_Relation()
        ' The department/region loader gets False here, while the load path passes True after
        ' positioning the binding managers.
        Champs_Charger_DepartementRegion(False)
        Formulaire_Agencer_Pays()
        Formulaire_Agencer_Type_Relation()

        ' These Init calls give empty lists and diagrams, because a company being created has no
        ' id that related rows could reference.
        Etablis_Init_Liste()
        Action_Init_Liste()
        _Win_Memo.Init_Liste()
        Relation_Init_Diagramme()
        Formulaire_Positionne_Habilitation(False)

        ' Relations
        Opport_Init_Liste()
        Opport_conc_Init_Liste()
        Opport_part_Init_Liste()

        Formulaire_Filtrer_Listes()

        ' The mode is set only after every list has been initialised. Navigation_Agencer, called
        ' below, reads it and disables all record navigation.
        _ModeSaisie = eModeSaisie.Creation

        _FormulaireCharge = True

        _Flag_groupe_modifie = False
        ' Each binding manager is reset to position 0 so the bound controls show the single row of
        ' each table.
        Me.BindingContext.Item(ds_DetailSociete.crmd_societe).Position = 0
        Me.BindingContext.Item(ds_DetailSociete.complement).Position = 0
        Me.BindingContext.Item(_Win_Meta.ds_DetailData.crmd_meta_data).Position = 0

        ' Pour eviter que le premier champ soit vide
        ' et affiche "Ne pas changer le contenu du champ existant"
        ' (ne devrait pas arrivé, mais cela arrive quand on atterit
        '  directement en mode ajout depuis la barre d'outil)
        Champs_Verrouiller_Picker()

        ' Couleurs posées sur le firstname
        txt_Societe.BoxForeColor = SystemColors.WindowText

        ' The display switch and layout come before Navigation_Agencer, and all three run after
        ' the mode is Creation.
        ChangementAffichage_Creation()
        Formulaire_Agencer()
        Navigation_Agencer()

        dia_Filiale.ClickInDiagram()

        ' In creation mode the window title is the generic new-company text. Formulaire_Titrer
        ' only runs once a save succeeds.
        Text = g_Local.GetText("_#0076", "Nouvelle Societé")

        Me.ActiveControl = txt_Societe
        txt_Societe.Focus()
        ' Pas de save

        Me.ResumeLayout()

        Cursor.Current = Cursors.Default

        ' Always succeeds. The return value exists only for symmetry with Societe_Saisie_Charger.
        Return True

    End Function

    ' Retour : Faux si erreur
    Private Function Societe_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean

        ' Loads the company whose key _oNavigation.GetCurrentKey returns for the list or logbook
        ' source. It returns False only when no company row comes back.
        _FormulaireCharge = False

        Cursor.Current = Cursors.WaitCursor

        Me.SuspendLayout()

        _App_Societe.Fill_Detail_Societe(ds_DetailSociete, _Win_Meta.ds_DetailData, _oNavigation.GetCurrentKey(p_Depuis_LivreBord))

        ' On a missing company the form is hidden and the layout and cursor are restored before
        ' leaving. _FormulaireCharge stays False in that case.
        If ds_DetailSociete.crmd_societe.Rows.Count = 0 Then

            MsgBox("Société non trouvée", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            Return False

        End If

        ' 1 seul enreg
        Row_DetailSociete = CType(ds_DetailSociete.crmd_societe.Rows(0), dsSociete0.crmd_societeRow)
        Row_ComplementSociete = CType(ds_DetailSociete.complement.Rows(0), dsSociete0.complementRow)

        Champs_Charger_Naf()
        Champs_Charger_Type_Relation()

        Formulaire_Agencer_Pays()
        Formulaire_Agencer_Type_Relation()

        ' Taken from the loaded row so that the rights and ERP checks below use the stored
        ' relation type, not the one the form was opened with.
        _Formulaire_Type_Relation = Row_DetailSociete.id_type_relation

        ' Droits en fonction de la nature de la relation 
        Formulaire_Positionne_Habilitation(False)

        ' -----------------------------
        ' Chargement des listes

        If g_WinUser.Id_Profil <> 0 Then
            ' Only for a non-zero profile: the current type is remembered as the previous one and
            ' the type table is reloaded with Aucun.
            _Formulaire_Type_Relation_Precedent = Row_DetailSociete.id_type_relation
            Formulaire_Charger_Table_Type_Relation(eSchemaTypeRelation.Aucun)
        End If

        '  Attirer l'attention sur l'absence de Code_ERP
        Dim bOKforTest As Boolean

        ' The ERP code check applies only to positive profile ids. With profile 0 bOKforTest is
        ' False, so the field stays LemonChiffon even when the code is empty.
        If g_WinUser.Id_Profil > 0 Then
            bOKforTest = g_AppProfil.TestRegistreCode_Erp(_Formulaire_Type_Relation)
        Else
            bOKforTest = False
        End If

        ' Salmon is used when the profile requires an ERP code and the trimmed code is empty. For
        ' example "   " trims to length 0 and is highlighted.
        If bOKforTest And Row_DetailSociete.cod_societe_erp.Trim.Length = 0 Then
            txt_Cod_societe_erp.BoxRoBackColor = Color.LightSalmon
        Else
            txt_Cod_societe_erp.BoxRoBackColor = Color.LemonChiffon
        End If

        ' The group label comes from the id_groupe actually stored, rather than from a forced
        ' group as in creation.
        txt_Groupe.BoxText = _App_Groupe.Get_Lib_Groupe(ds_ListeGroupe, Row_DetailSociete.id_groupe)

        Etablis_Charger_Liste()

        ' Actions/Appels
        Action_Charger_Liste()

        _Win_Memo.Charger_Liste(Row_DetailSociete.id_societe)
        Relation_Charger_Dataset()
        Relation_Charger_Diagramme()

        ' Opportunités
        Opport_Charger_Liste()
        ' Relations
        Opport_conc_Charger_Liste()
        Opport_part_Charger_Liste()

        Formulaire_Filtrer_Listes()

        ' An existing company opens in Modification mode only if the user's privilege allows
        ' changes, otherwise in Consultation.
        _ModeSaisie = IIf(_oBag.UserProfile.Privilege.ModificationAutorisee(), eModeSaisie.Modification, eModeSaisie.Consultation)

        _FormulaireCharge = True

        _Flag_groupe_modifie = False

        ' Marks the freshly loaded rows as unchanged, so the change test in
        ' Societe_Saisie_Enregistrer only sees edits the user makes after this point.
        ds_DetailSociete.AcceptChanges()

        BindingContext.Item(ds_DetailSociete.crmd_societe).Position = 0
        BindingContext.Item(ds_DetailSociete.complement).Position = 0
        BindingContext.Item(_Win_Meta.ds_DetailData.crmd_meta_data).Position = 0
        ' Called with True only after the three binding managers are positioned on row 0.
        Champs_Charger_DepartementRegion(True)

        ' A ne pas faire si depuis le memento
        If Not p_Depuis_LivreBord Then _oNavigation.LivreBord_Write()

        ' Recorded in the recent list on every load, including loads coming from the logbook.
        Recents_New()

        ' Faire avant Ajustercomposant car Init du picker
        Champs_Verrouiller_Picker()

        ' Couleurs posées sur le firstname
        txt_Societe.BoxForeColor = SystemColors.WindowText

        ' Navigation, layout, SIRET layout and title are refreshed only after the mode and binding
        ' positions are final.
        Navigation_Agencer()
        Formulaire_Agencer()
        Formulaire_Agencer_Siret()
        Formulaire_Titrer()

        dia_Filiale.ClickInDiagram()

        ' The phone fields are reformatted after binding so stored values display in their
        ' formatted form.
        txt_Teleph_princip.Format()
        txt_Teleph_second.Format()
        txt_FAx.Format()

        ' Focus moves to the company name only on the general screen, so reloading while another
        ' tab is shown keeps the user there.
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ActiveControl = txt_Societe
            txt_Societe.Focus()
        End If

        Me.ResumeLayout()

        Cursor.Current = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Builds the title from the company name and id. For example "Dupont SA" with id 42 gives
    ''' "Dupont SA  [Société #42]", using the localized word for Société.
    ''' </summary>
    Private Sub Formulaire_Titrer()
        Me.Text = Row_DetailSociete.lib_societe
        Me.Text = Text & "  [" & g_Local.GetText("_#0026", "Société") & " #" & Row_DetailSociete.id_societe & "]"
    End Sub

    ''' <summary>
    ''' Shows the row count of the list on the current screen, plus an extra message for
    ''' opportunities and late actions. The value -1 marks a screen without a list and blanks the
    ''' count panel.
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Bar_Statut()

        Dim sMessage As String = ""
        Dim iNbLignes As Integer = -1
        Select Case _EcranCourant
            Case ECRAN_OPPORTUNITES
                iNbLignes = dv_ListeOpport.Count
                ' Amounts use the "#,0" format, which means group separators and no decimals. For
                ' example 1234567.6 shows as 1,234,568 under a culture that uses commas.
                sMessage = g_Local.GetText("_#0331", "Total montants: %1 %3 (pondéré: %2 %3)", Format(_MtOpport_Total, "#,0"), Format(_MtOpport_Pondere_Total, "#,0"), g_AppLayer.Symb_Devise)
                sMessage = sMessage & " - " & g_Local.GetText("_#0332", "Sélection: %1 %3 (pondéré: %2 %3)", Format(_MtOpport_Selection, "#,0"), Format(_MtOpport_Pondere_Selection, "#,0"), g_AppLayer.Symb_Devise)
            Case ECRAN_CONTACTS
                iNbLignes = dv_ListeContact.Count
            Case ECRAN_ACTIONS
                iNbLignes = dv_ListeAction.Count
                ' Singular text for one late action, a count for more than one, and no message
                ' when there are none.
                If _Nb_Actions_Retard = 1 Then
                    sMessage = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf _Nb_Actions_Retard > 1 Then
                    sMessage = g_Local.GetText("_#0334", "%1 actions en retard", CStr(_Nb_Actions_Retard))
                End If
            Case ECRAN_PARTENAIRES
                iNbLignes = dv_ListePart.Count
            Case ECRAN_CONCURRENTS
                iNbLignes = dv_ListeConc.Count
            Case ECRAN_ETABLISSEMENTS
                iNbLignes = dv_ListeEtablis.Count
        End Select

        Select Case iNbLignes
            Case -1
                bar_Statut_PanelListe.Text = ""
            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                ' The count is followed by the singular or plural status text. For example 5
                ' contacts give "5 " followed by g_Texte_Statut(2).
                bar_Statut_PanelListe.Text = iNbLignes.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_Statut_PanelListe.Text = iNbLignes.ToString & " " & g_Texte_Statut(2)
        End Select

        bar_Statut_PanelMsg.Text = sMessage

    End Sub

    ''' <summary>
    ''' Runs only after a creation has been saved. The new id becomes the memo key and a navigation
    ''' entry, so the form behaves as if the company had been loaded for modification.
    ''' </summary>
    Private Sub Societe_Saisie_Basculer_Creation_Modif()

        _ModeSaisie = eModeSaisie.Modification

        _Win_Memo.Id_Cle = Row_DetailSociete.id_societe
        Relation_Charger_Dataset()
        Relation_Charger_Diagramme()

        Formulaire_Filtrer_Listes()

        Recents_New()

        ' Navigation
        _oNavigation.Index = _oNavigation.Add(Row_DetailSociete.id_societe)
        _oNavigation.LivreBord_Write()
        Navigation_Agencer()

        txt_Societe.BoxForeColor = SystemColors.WindowText

        ChangementAffichage_general()
        Formulaire_Agencer()
        Champs_Verrouiller_Picker()
        ' Pas de save

    End Sub

    ''' <summary>
    ''' Checks the required text boxes on the general tab first, then the detail tab. It stops at
    ''' the first tab that fails.
    ''' </summary>
    Private Function Societe_Saisie_Valider() As Boolean

        ' Contrôler le remplissage des champs obligatoires
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_General.Controls) Then
            Return False
        End If

        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_Detail.Controls) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True whenever there is nothing to save or the user declines, and False only when
    ''' validation or the data call fails.
    ''' </summary>
    Private Function Societe_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        ' An abandoned or inactive form counts as saved. Abandon is the state left by
        ' Societe_Saisie_Abandonner, so a declined or cancelled entry is not saved twice.
        If _ModeSaisie = eModeSaisie.Abandon Or _ModeSaisie = eModeSaisie.Inactive Then Return True

        ' Si consultation cf Event Validating : il s'agit des données incorrectes cd gen non cliqué
        If _ModeSaisie = eModeSaisie.Consultation Then
            ' Remettre les vales précédentes
            ' Cela n'arrive pas
            Societe_Saisie_Abandonner()
            Return True
        End If

        ' Validation runs before EndCurrentEdit, so an invalid entry leaves the pending control
        ' edits uncommitted.
        If Not Societe_Saisie_Valider() Then Return False

        ' Pushes edits still pending in the bound controls into the rows. Without this the last
        ' field edited could be missing from the save.
        BindingContext.Item(ds_DetailSociete.crmd_societe).EndCurrentEdit()
        BindingContext.Item(ds_DetailSociete.complement).EndCurrentEdit()
        BindingContext.Item(_Win_Meta.ds_DetailData.crmd_meta_data).EndCurrentEdit()

        Dim sQuestion As String
        Dim bRetour As Boolean
        Dim sTitre As String

        ' Update database
        If _ModeSaisie = eModeSaisie.Creation Then

            ' Declining cancels the pending edits and still returns True, so the caller carries on
            ' as after a normal close.
            If p_Confirmer Then
                sTitre = g_Local.GetText("_#0061", "Création d'une société")
                sQuestion = g_Local.GetText("_#0070", "Voulez-vous enregistrer la nouvelle société %1 ?", Row_DetailSociete.lib_societe)
                If MsgBox(sQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then
                    Societe_Saisie_Abandonner()
                    Return True
                End If
            End If

            ' Only a successful creation switches the form to modification mode. A failure keeps
            ' mode Creation so the user can correct and retry.
            bRetour = Societe_Data_Creer()
            If bRetour Then
                Societe_Saisie_Basculer_Creation_Modif()
            End If

        Else

            ' With no change in either the company dataset or the meta data, nothing is written
            ' and no question is asked.
            If Not DatasetTools.HasChanges(ds_DetailSociete) And Not _Win_Meta.HasChanges Then Return True

            If p_Confirmer Then
                sTitre = g_Local.GetText("_#0062", "Modification d'une société")
                sQuestion = g_Local.GetText("_#0072", "Voulez-vous enregistrer les modifications apportées à la société %1 ?", Row_DetailSociete.lib_societe)
                If MsgBox(sQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then
                    Societe_Saisie_Abandonner()
                    Return True
                End If
            End If

            bRetour = Societe_Data_Modifier()

        End If

        ' The title is refreshed because the company name may have changed.
        If bRetour Then
            Formulaire_Titrer()
        End If

        Return bRetour

    End Function

    ' Retour : Faux si erreur
    Public Function Societe_Externe_Supprimer(ByVal Id_Societe As Integer, ByVal Lib_societe As String) As Boolean

        ' Detail affiché
        Dim bDetail As Boolean = False
        ' If the company to delete is the one displayed, the deletion goes through
        ' Societe_Saisie_Supprimer, which also reloads or hides the form. Otherwise only the list
        ' and navigation are updated here.
        If Not Row_DetailSociete Is Nothing Then bDetail = (Id_Societe = Row_DetailSociete.id_societe)

        If bDetail Then
            Return Societe_Saisie_Supprimer()
        End If

        Dim sQuestion As String
        sQuestion = g_Local.GetText("_#0077", "%1 va être supprimé de la liste des Sociétés.", Lib_societe) & ControlChars.NewLine & g_Local.GetText("_#0044", "Confirmez-vous ?")

        ' Declining returns False, the same result as a failed deletion.
        If MsgBox(sQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, g_Local.GetText("_#0078", "Suppression d'une societé")) = MsgBoxResult.No Then
            Return False
        End If

        If Not Societe_Data_Supprimer(Id_Societe) Then Return False

        ' The deleted id is dropped from the navigation keys before the buttons are recomputed, so
        ' no button can lead to it.
        _oNavigation.RemoveKey(Id_Societe)

        Navigation_Agencer()

        Return True

    End Function

    ' Retour : Faux si erreur
    Private Function Societe_Saisie_Supprimer() As Boolean

        ' Deletes the displayed company after confirmation. It then either loads the next
        ' navigation key or hides the form.
        Dim sQuestion As String
        sQuestion = g_Local.GetText("_#0077", "%1 va être supprimé de la liste des Sociétés.", Row_DetailSociete.lib_societe) & ControlChars.NewLine & g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(sQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, g_Local.GetText("_#0078", "Suppression d'une societé")) = MsgBoxResult.No Then
            Return False
        End If

        If Not Societe_Data_Supprimer(Row_DetailSociete.id_societe) Then Return False

        ' Sets mode Abandon so that a later save request does nothing for the deleted company.
        Societe_Saisie_Abandonner()

        ' RemoveCurrentKey's result decides between loading the company now current in navigation
        ' and hiding the form.
        If _oNavigation.RemoveCurrentKey Then
            Societe_Saisie_Charger(False)
        Else
            ' Cacher la fiche
            Me.Hide()
        End If

        Return True

    End Function

    Private Function Societe_Saisie_Reactiver() As Boolean

        ' Reactivates the displayed company, cancels pending edits and reloads it from its current
        ' navigation key.
        If Not Societe_Data_Reactiver(Row_DetailSociete.id_societe) Then Return False

        Societe_Saisie_Abandonner()

        Societe_Saisie_Charger(False)

        Return True

    End Function

    Private Sub Societe_Saisie_Abandonner()

        ' Cancels only the edits still pending in the binding managers. Changes already committed
        ' into the rows remain until the next load.
        BindingContext.Item(ds_DetailSociete.crmd_societe).CancelCurrentEdit()
        BindingContext.Item(ds_DetailSociete.complement).CancelCurrentEdit()
        BindingContext.Item(_Win_Meta.ds_DetailData.crmd_meta_data).CancelCurrentEdit()

        _ModeSaisie = eModeSaisie.Abandon

    End Sub

    Private Sub Societe_Changement_Type_Relation()

        ' Opens the relation type dialog with the type table and the current row. A changed type
        ' is written through _App_Societe, and the ERP code only when the dialog asks for it and
        ' the value differs.
        If _ModeSaisie = eModeSaisie.Abandon Then Exit Sub

        Dim obj As New frmDialogTypeRelation

        ' Lier la table des types de relation à la dialog
        obj.TableTypeRelation = dt_TypeRelation

        ' Indiquer le type de relation origine via la fiche
        obj.Formulaire_Configure(Row_DetailSociete)
        ' Passer par reference au Bus, les valeurs serviront aux lignes de log
        obj.App_Societe = _App_Societe
        If obj.ShowDialog = Windows.Forms.DialogResult.OK Then
            If obj.Type_Relation_Final <> obj.Type_Relation_Origine Then
                ' Cela à été exécuté par l'app.
                If _App_Societe.Update_Type_Relation(Row_DetailSociete.id_societe(), obj.Type_Relation_Final(), obj.Type_Relation_Origine()) Then
                    ' The form and row take the new type only after Update_Type_Relation succeeds.
                    _Formulaire_Type_Relation = obj.Type_Relation_Final
                    ' The list row is merged from this row just below, before the reload.
                    Row_DetailSociete.id_type_relation = obj.Type_Relation_Final

                    If obj.Mise_A_Jour_Code_ERP AndAlso obj.Code_ERP <> Row_DetailSociete.cod_societe_erp Then
                        _App_Societe.Update_Code_ERP(Row_DetailSociete.id_societe(), obj.Code_ERP)
                    End If
                End If
            Else
                If obj.Mise_A_Jour_Code_ERP AndAlso obj.Code_ERP <> Row_DetailSociete.cod_societe_erp Then
                    _App_Societe.Update_Code_ERP(Row_DetailSociete.id_societe(), obj.Code_ERP)
                End If
            End If
            ' The list is refreshed only when the dialog closes with OK.
            Societe_Rafraichir_Liste_Update()
        End If
        ' The company is reloaded whatever the dialog returned, then the dialog is disposed.
        Societe_Saisie_Charger(False)
        obj.Dispose()
        obj = Nothing

    End Sub

    ''' <summary>
    ''' Inserts the new company. On success the rows are marked unchanged and the list and relation
    ''' diagram refreshed. On failure the error text from _App_Societe is shown. _FormulaireCharge
    ''' is restored to True on both paths.
    ''' </summary>
    Private Function Societe_Data_Creer() As Boolean

        _FormulaireCharge = False

        If _App_Societe.Add_Detail_Societe(ds_DetailSociete, _Win_Meta.ds_DetailData) Then
            ds_DetailSociete.AcceptChanges()
            Societe_Rafraichir_Liste_Update()
            Relation_Charger_Dataset()
            Relation_Charger_Diagramme()
            _FormulaireCharge = True
            Return True
        End If

        Dim sMessage As String
        sMessage = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_Societe.ErrorMsg
        MsgBox(sMessage, MsgBoxStyle.Critical, g_Local.GetText("_#0061", "Création d'une société"))
        _FormulaireCharge = True
        Return False

    End Function

    ''' <summary>
    ''' Same pattern as Societe_Data_Creer, but a successful update also refreshes the contact,
    ''' action and opportunity lists.
    ''' </summary>
    Private Function Societe_Data_Modifier() As Boolean

        _FormulaireCharge = False

        If _App_Societe.Update_Detail_Societe(ds_DetailSociete, _Win_Meta.ds_DetailData) Then
            ds_DetailSociete.AcceptChanges()
            Societe_Rafraichir_Liste_Update()
            Contact_Rafraichir_Liste_Update()
            Action_Rafraichir_Liste_Update()
            Opport_Rafraichir_Liste_Update()
            Relation_Charger_Dataset()
            Relation_Charger_Diagramme()
            _FormulaireCharge = True
            Return True
        End If

        Dim sMessage As String
        sMessage = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Societe.ErrorMsg
        MsgBox(sMessage, MsgBoxStyle.Critical, g_Local.GetText("_#0062", "Modification d'une société"))
        _FormulaireCharge = True
        Return False

    End Function

    ''' <summary>
    ''' The company row is removed from the list only after Remove_Societe succeeds. A failure shows
    ''' _App_Societe.ErrorMsg and returns False.
    ''' </summary>
    Private Function Societe_Data_Supprimer(ByVal p_Id_Societe As Integer) As Boolean

        _FormulaireCharge = False

        If Not _App_Societe.Remove_Societe(p_Id_Societe) Then
            Dim sMessage As String
            sMessage = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Societe.ErrorMsg
            MsgBox(sMessage, MsgBoxStyle.Critical, g_Local.GetText("_#0078", "Suppression d'une societé"))
            _FormulaireCharge = True
            Return False
        End If

        Societe_Rafraichir_Liste_Delete(p_Id_Societe)

        _FormulaireCharge = True
        Return True

    End Function

    ''' <summary>
    ''' Mirror of Societe_Data_Supprimer: the list row is restored only after UnRemove_Societe
    ''' succeeds.
    ''' </summary>
    Private Function Societe_Data_Reactiver(ByVal p_Id_Societe As Integer) As Boolean

        _FormulaireCharge = False

        If Not _App_Societe.UnRemove_Societe(p_Id_Societe) Then
            Dim sMessage As String
            sMessage = g_Local.GetText("_#0264", "Réactivation impossible") & " : " & _App_Societe.ErrorMsg
            MsgBox(sMessage, MsgBoxStyle.Critical, g_Local.GetText("_#0363", "Réactivation d'une societé"))
            _FormulaireCharge = True
            Return False
        End If

        Societe_Rafraichir_Liste_UnDelete(p_Id_Societe)

        _FormulaireCharge = True
        Return True

    End Function

End Class
