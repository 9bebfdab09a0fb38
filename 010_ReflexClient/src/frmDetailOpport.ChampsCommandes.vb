' Wires the opportunity detail form's controls to its behaviour, working on the current record
' row_DetailOpport. Picker buttons on the company, establishment, contact and project fields edit
' that record, and left buttons open the linked detail forms. Dialogs edit the current stage and
' the closure state. Menu and toolbar items route to shared save, navigation, clipboard and action
' routines. A screen-switching group rebuilds the tab control for one view at a time and records
' it in _EcranCourant, which the print handlers read to decide what each page contains. Most
' handlers return at once until _FormulaireCharge is set, so events raised while the form is being
' filled change nothing.
Imports ReflexClient.ChoixModule
Imports ReflexClient.ConstantesModule
Imports ReflexClient.StorageArea

Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

#Region "Saisie"


    ''' <summary>
    ''' Company picker: shows frmPickerSociete modally over the shared company list. On OK, a change
    ''' of company resets the establishment and contact ids to 0 and refreshes their labels, because
    ''' those belonged to the previous company. It then stores the new company, looks up its group
    ''' into _Groupe and shows the group label. Choosing the same company again keeps the
    ''' establishment and contact. Cancel leaves the record untouched.
    ''' </summary>
    Private Sub txt_Lib_Societe_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.RightButtonClick

        ' Events raised while the form is still being filled must not open a picker or change the
        ' record.
        If Not _FormulaireCharge Then Exit Sub

        Dim _Win As frmPickerSociete = New frmPickerSociete
        With _Win
            .ds_ListeSociete = ds_ListeSociete
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            .Formulaire_Configurer()
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The comparison must run before id_societe is overwritten below; if the order
                ' were swapped the ids would always be equal and the dependent fields would never
                ' be cleared.
                If row_DetailOpport.id_societe <> ._Id_Choisi Then
                    row_DetailOpport.id_etablissement = 0
                    ' The label comes from the lookup for id 0 rather than being blanked, so
                    ' whatever text Get_Lib_Etablis gives for an empty establishment is shown.
                    txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(row_DetailOpport.id_etablissement)
                    row_DetailOpport.id_contact = 0
                    txt_Lib_Contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailOpport.id_contact)
                End If
                row_DetailOpport.id_societe = ._Id_Choisi
                txt_Lib_Societe.BoxText = ._Lib_Choisi
                ' _Groupe is a form-level field kept in step with the company;
                ' txt_Lib_Groupe_LeftButtonClick later opens the group detail from its Id.
                _Groupe = _App_Societe.Get_Groupe(ds_ListeSociete, row_DetailOpport.id_societe)    'Recherche du groupe de la société
                txt_Lib_Groupe.BoxText = _Groupe.Libelle
                Formulaire_Verrouiller_Picker()
                ' Brings focus back to the form once the modal picker has closed.
                Me.Select(True, True)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' on both the OK and the cancel path.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Opens the establishment detail form in modification mode for the record's establishment.
    ''' Nothing happens when no establishment is set (id 0 or below). The form is only shown when
    ''' its Formulaire_Configurer returns True.
    ''' </summary>
    Private Sub txt_lib_Etablis_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Etablis.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub
        If row_DetailOpport.id_etablissement <= 0 Then Exit Sub
        ' En cas de modification, mise à jour de la liste
        Etablis_plug_formulaire_detail()
        With frmDetailEtablis.DefInstance
            ' The navigation list is reset and then given only this id, so the detail form is
            ' configured for this single establishment.
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailOpport.id_etablissement)
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With
        Etablis_show_formulaire_detail()
    End Sub
    ''' <summary>
    ''' Establishment picker over the crmd_etablissement table. It receives the record's company id;
    ''' unlike the company picker, a new choice clears no other field.
    ''' </summary>
    Private Sub txt_Lib_Etablis_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Etablis.RightButtonClick
        If Not _FormulaireCharge Then Exit Sub
        Dim _Win As frmPickerStandard = New frmPickerStandard
        With _Win
            ._Id_Societe = row_DetailOpport.id_societe
            .Formulaire_Configurer(_oBag, eSchemaTable.crmd_etablissement)
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                row_DetailOpport.id_etablissement = ._Id_Choisi
                txt_Lib_Etablis.BoxText = ._Lib_Choisi
                Formulaire_Verrouiller_Picker()
                Me.Select(True, True)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Opens the contact detail form in modification mode for the record's contact, and does
    ''' nothing when no contact is set. Here the plug and show steps go through frmMain, whereas the
    ''' establishment path uses this form's own routines. The extra False argument is passed to
    ''' Formulaire_Configurer.
    ''' </summary>
    Private Sub txt_Lib_Contact_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub
        If row_DetailOpport.id_contact <= 0 Then Exit Sub
        ' The plug step runs before the detail form's navigation is filled and configured; the
        ' show step runs only once configuration succeeds.
        frmMain.DefInstance.Contact_plug_formulaire_detail()
        With frmDetailContact.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailOpport.id_contact)
            If Not .Formulaire_Configurer(eModeSaisie.Modification, False) Then Exit Sub
        End With
        frmMain.DefInstance.Contact_show_formulaire_detail()
    End Sub
    ''' <summary>
    ''' Contact picker over the shared contact list, given the record's company id. On OK only
    ''' id_contact and its label change; company and establishment stay as they are.
    ''' </summary>
    Private Sub txt_Lib_Contact_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.RightButtonClick
        If Not _FormulaireCharge Then Exit Sub

        Dim _Win As frmPickerContact = New frmPickerContact
        With _Win
            .ds_ListeContact = ds_ListeContact
            ._Id_Societe = row_DetailOpport.id_societe
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            .Formulaire_Configurer()
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                row_DetailOpport.id_contact = ._Id_Choisi
                txt_Lib_Contact.BoxText = ._Lib_Choisi
                Formulaire_Verrouiller_Picker()
                Me.Select(True, True)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Project picker over crmd_projet, opened with the current project preselected and its toolbar
    ''' visible. On OK the chosen project replaces the current one. Unlike the other pickers, this
    ''' path does not call Formulaire_Verrouiller_Picker.
    ''' </summary>
    Private Sub txt_Lib_Projet_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Projet.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim _Win As frmPickerStandard = New frmPickerStandard
        With _Win
            ._Id_Choisi = row_DetailOpport.id_projet
            ._BarreOutilsVisible = True
            .Formulaire_Configurer(_oBag, eSchemaTable.crmd_projet)
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                row_DetailOpport.id_projet = ._Id_Choisi
                txt_Lib_Projet.BoxText = ._Lib_Choisi
                Me.Select(True, True)
            Else
                ' On cancel the label is re-read from the lookup rather than kept. An empty result
                ' drops the project. Example: id_projet is 12, the user cancels, and
                ' Get_Lib_Projet(12, True) returns an empty string; id_projet becomes 0 and the
                ' label becomes Get_Lib_Projet(0, False).
                txt_Lib_Projet.BoxText = _App_Projet.Get_Lib_Projet(row_DetailOpport.id_projet, True)
                If txt_Lib_Projet.BoxText.Length = 0 Then
                    row_DetailOpport.id_projet = 0
                    ' The second lookup passes False where the first passed True, so the text
                    ' shown for "no project" is whatever that call returns.
                    txt_Lib_Projet.BoxText = _App_Projet.Get_Lib_Projet(0, False)
                End If
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Opens the group detail form for the group found by the last company lookup. It does nothing
    ''' when _Groupe.Id is 0 or below, which includes a group never set by the company picker.
    ''' </summary>
    Private Sub txt_Lib_Groupe_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Groupe.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub
        If _Groupe.Id <= 0 Then Exit Sub
        frmMain.DefInstance.Groupe_plug_formulaire_detail()
        With frmDetailGroupe.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(_Groupe.Id)
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With
        frmMain.DefInstance.Groupe_show_formulaire_detail()
    End Sub
#End Region

#Region "Etape courante"
    'Configuration de la consultation d'étape
    Private Sub txt_etape_courante_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Etape_courante.LeftButtonClick

        ' Stage dialog: receives the opportunity id, the current stage row and the displayed
        ' scenario label, and is configured in modification mode. If configuration fails the
        ' dialog is not shown. After OK the current stage is re-read, then the stage field and
        ' stage list are reloaded, and finally the opportunity list is refreshed.
        Dim _Win As frmDialogOpportEtape = New frmDialogOpportEtape
        If Not _FormulaireCharge Then Exit Sub

        With _Win
            ._Id_Opport = row_DetailOpport.id_opport
            ._Row_ListeOpportEtape = row_EtapeCourante
            ._Lib_Scenario_vente = cbo_scenario_vente.SelectedDisplayMember
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) Then
                If .ShowDialog = Windows.Forms.DialogResult.OK Then ' Suite au clic sur le bouton
                    ' This single-line If runs both Dispose and Exit Sub only when the re-read
                    ' fails; Dispose is needed here because Exit Sub skips the Dispose at the end.
                    ' In that case no field or list is reloaded.
                    If Not Opport_Data_Lire_Etape_courante() Then .Dispose() : Exit Sub
                    ' The stage field is loaded only after Opport_Data_Lire_Etape_courante has
                    ' succeeded, so it shows the freshly read stage.
                    Opport_Saisie_Charger_Etape_courante()
                    Opport_Etape_Charger_Liste()
                    ' Mise à jour de la liste
                    Opport_Rafraichir_Liste_Update()
                End If
            End If
            .Dispose()
        End With

    End Sub
#End Region

#Region "Etat opport"
    ''' <summary>
    ''' Closure dialog: works on ds_Cloture in the form's current input mode. After OK it reloads
    ''' the closure fields on the form.
    ''' </summary>
    Private Sub txt_etat_opport_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Etat_Opport.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim _Win As frmDialogOpportCloture = New frmDialogOpportCloture
        With _Win
            .ds_cloture = ds_Cloture
            .Formulaire_Configurer(_oBag, _ModeSaisie)
            .StartPosition = FormStartPosition.CenterParent   'Place au centre de la fiche
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Opport_Saisie_Charger_Cloture()
                If _ModeSaisie = eModeSaisie.Modification Then 'Pour éviter d'afficher une ligne dans la liste
                    Opport_Rafraichir_Liste_Update()
                End If
            End If
            .Dispose()
        End With

    End Sub
#End Region

#Region "Scénarios"
    ''' <summary>
    ''' When the sale scenario combo is validated, the stage list is reloaded, but only for an
    ''' existing opportunity (Modification mode) and only once the form is loaded.
    ''' </summary>
    Private Sub cbo_scenario_vente_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_scenario_vente.Validated
        If Not _FormulaireCharge Then Exit Sub
        If _ModeSaisie <> eModeSaisie.Modification Then Exit Sub
        Opport_Etape_Charger_Liste()
    End Sub
#End Region

#Region "Edition"
    '*************************************
    '* Groupe d'édition dans les menus
    '* Couper / Copier / Coller
    '*************************************
    Private Sub Edition_Couper()
        ' Acts on whichever control has focus. The custom VSTextBox is tested before the standard
        ' TextBox, and any other control type is ignored; the same dispatch is repeated for copy,
        ' paste and select-all below.
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()
        End If
    End Sub
    ''' <summary>
    ''' Copy follows the same dispatch as cut: VSTextBox first, then TextBox, otherwise nothing.
    ''' </summary>
    Private Sub Edition_Copier()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()
        End If
    End Sub
    ''' <summary>
    ''' Paste follows the same dispatch; a focused control of any other type gets nothing.
    ''' </summary>
    Private Sub Edition_Coller()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Paste()
        End If
    End Sub
    ''' <summary>
    ''' Select-all follows the same dispatch on the focused control.
    ''' </summary>
    Private Sub Edition_SelectionnerTout()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).SelectAll()
        End If
    End Sub
#End Region

#Region "Changements d'affichages "
    '*************************************
    '* Changement d'affichage 
    '*************************************

    Private Sub ChangementAffichage_Init()
        ' Unchecks every view menu item and toolbar button and hides every view-specific menu.
        ' Each ChangementAffichage_ routine calls this first, then turns on only its own items, so
        ' exactly one view ends up checked.
        mnu_AllerGeneral.Checked = False
        mnu_AllerContacts.Checked = False
        mnu_AllerActions.Checked = False
        mnu_AllerPartenaires.Checked = False
        mnu_AllerConcurrents.Checked = False
        ts_btn_General.Checked = False
        ts_btn_ListeContact.Checked = False
        ts_btn_ListeActions.Checked = False
        ts_btn_ListePartenaires.Checked = False
        ts_btn_ListeConcurrents.Checked = False
        mnut_ProduitService.Visible = False
        mnut_Etape.Visible = False
        mnut_Contacts.Visible = False
        mnut_Actions.Visible = False
        mnut_Partenaires.Visible = False
        mnut_Concurrents.Visible = False
        mnut_Memo.Visible = False
    End Sub
    '****************************************************************
    '* Affichage de l'onglet principal (avec les détails opportunité)
    '****************************************************************
    Private Sub ChangementAffichage_general()
        ' ECRAN_CHANGEMENT marks a tab rebuild in progress; any call arriving during a switch
        ' returns at once instead of starting a second rebuild.
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        ' The general view has three tabs. When it is already displayed, only the General tab is
        ' reselected, without a rebuild; this returns the user to it from Detail or Notes.
        If _EcranCourant = ECRAN_GENERAL Then
            ongr_Opport.SelectedTab = ong_General
            Exit Sub
        End If

        ' The marker is set before the tabs are touched and is replaced by ECRAN_GENERAL only
        ' after the menus are set.
        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' Clear then Add fixes both which tabs exist and their order: General, Detail, Notes.
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            .TabPages.Add(ong_Notes)
            ' Initialisation
            .SelectedTab = ong_General
            ' Layout was suspended for the whole Clear/Add sequence and resumes once the final tab
            ' set is in place.
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        ' The general view also shows the product/service, stage and memo menus; the creation view
        ' shows none of them.
        mnu_AllerGeneral.Checked = True
        mnut_ProduitService.Visible = True
        mnut_Etape.Visible = True
        mnut_Memo.Visible = True
        ts_btn_General.Checked = True

        _EcranCourant = ECRAN_GENERAL

        ' The status bar is refreshed last, after _EcranCourant names the new view.
        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    '****************************************************************
    '* Affichage de l'onglet principal pour la création (sans étape)
    '****************************************************************
    Private Sub ChangementAffichage_Creation()
        ' Creation view: the General and Detail tabs only, without Notes. It has no reselect
        ' shortcut, so calling it again while in creation view simply returns.
        If _EcranCourant = ECRAN_CHANGEMENT Or _EcranCourant = ECRAN_CREATION Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' The tabs are rebuilt in the same way as the general view, minus the Notes tab.
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            ' Initialisation
            .SelectedTab = ong_General
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        ' Only the General menu item and toolbar button are checked here; no view-specific menu is
        ' made visible.
        mnu_AllerGeneral.Checked = True
        ts_btn_General.Checked = True

        _EcranCourant = ECRAN_CREATION

        ' The refresh runs after _EcranCourant holds ECRAN_CREATION, which the print handlers also
        ' treat as a detail view.
        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    '****************************************************************
    '* Affichage de la liste des contacts de l'opportunité
    '****************************************************************
    Private Sub ChangementAffichage_Contacts()
        ' Contacts view: the tab control holds only the contact list tab. The contacts menu is
        ' shown and Select(0) is called on the contact grid.
        If _EcranCourant = ECRAN_CONTACTS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' Clearing removes the General and Detail pages as well, so only one page exists while
            ' this view is active.
            .TabPages.Clear()
            .TabPages.Add(ong_ListeContacts)
            ' Initialisation
            .SelectedTab = ong_ListeContacts
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        mnu_AllerContacts.Checked = True
        mnut_Contacts.Visible = True
        ts_btn_ListeContact.Checked = True
        ' Select(0) is called after the menus are set and before _EcranCourant changes, so the
        ' guard is still on ECRAN_CHANGEMENT while it runs.
        gri_ListeContact.Select(0)

        _EcranCourant = ECRAN_CONTACTS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    '****************************************************************
    '* Affichage de la liste des actions liées à l'opport
    '****************************************************************
    Private Sub ChangementAffichage_Actions()
        ' Actions view: the tab control holds only the action list tab, with its own menu shown
        ' and Select(0) called on the action grid.
        If _EcranCourant = ECRAN_ACTIONS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeActions)
            ' Initialisation
            .SelectedTab = ong_ListeActions
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        mnu_AllerActions.Checked = True
        mnut_Actions.Visible = True
        ts_btn_ListeActions.Checked = True
        ' The call on the action grid happens while the guard is still active.
        gri_ListeAction.Select(0)

        _EcranCourant = ECRAN_ACTIONS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    '****************************************************************
    '* Affichage de la liste des Partenaires de l'opportunité
    '****************************************************************
    Private Sub ChangementAffichage_Partenaires()
        ' Partners view: the tab control holds only the partner list tab, with the partners menu
        ' shown and Select(0) called on the partner grid.
        If _EcranCourant = ECRAN_PARTENAIRES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListePartenaires)
            ' Initialisation
            .SelectedTab = ong_ListePartenaires
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        mnu_AllerPartenaires.Checked = True
        mnut_Partenaires.Visible = True

        ts_btn_ListePartenaires.Checked = True
        ' The grid call runs before _EcranCourant leaves ECRAN_CHANGEMENT.
        gri_ListeOpportPart.Select(0)

        _EcranCourant = ECRAN_PARTENAIRES

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    '****************************************************************
    '* Affichage de la liste des Concurrents de l'opportunité
    '****************************************************************
    Private Sub ChangementAffichage_Concurrents()

        ' Competitors view: the tab control holds only the competitor list tab, with its menu
        ' shown and Select(0) called on the competitor grid.
        If _EcranCourant = ECRAN_CONCURRENTS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Opport
            .SuspendLayout()
            ' Mise à zéro des onglets affichés
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeConcurrents)
            ' Initialisation
            .SelectedTab = ong_ListeConcurrents
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        mnu_AllerConcurrents.Checked = True
        mnut_Concurrents.Visible = True

        ts_btn_ListeConcurrents.Checked = True
        ' As in the other list views, the grid call runs while the switch guard is still set.
        gri_ListeOpportConc.Select(0)

        _EcranCourant = ECRAN_CONCURRENTS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    '*************************************
    '* Option d'affichage 
    '*************************************
    Private Sub Option_Basculer_BarreOutlook()
        ' Flips the stored flag and then applies it, so the menu check mark and the bar's
        ' visibility always match the flag.
        _AfficherBarreOutlook = Not _AfficherBarreOutlook
        Option_Afficher_BarreOutlook()
    End Sub
    Private Sub Option_Basculer_BarreOutils()
        ' The toolbar toggle works the same way: the flag changes first, then the check mark and
        ' visibility are applied from it.
        _AfficherBarreOutils = Not _AfficherBarreOutils
        Option_Afficher_BarreOutils()
    End Sub
    Private Sub Option_Basculer_BarreStatut()
        ' The status bar toggle follows the same order: flag first, then display.
        _AfficherBarreStatut = Not _AfficherBarreStatut
        Option_Afficher_BarreStatut()
    End Sub

    Private Sub Option_Afficher_BarreOutlook()
        ' The check mark and visibility are both read from the flag, never from each other.
        mnu_BarreOutlook.Checked = _AfficherBarreOutlook
        ts_bar_Outlook.Visible = _AfficherBarreOutlook
    End Sub
    Private Sub Option_Afficher_BarreOutils()
        mnu_BarreOutils.Checked = _AfficherBarreOutils
        ts_Outils.Visible = _AfficherBarreOutils
    End Sub
    Private Sub Option_Afficher_BarreStatut()
        mnu_BarreStatut.Checked = _AfficherBarreStatut
        bar_Statut.Visible = _AfficherBarreStatut
    End Sub
    ''' <summary>
    ''' Applies all three stored display flags without changing them, bringing the menus and bars in
    ''' line with the current settings.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()
    End Sub
#End Region

#Region "Evénements du menu"
    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click
        ' Opens the print configuration through the shared print helper; it needs no preparation
        ' for the current view.
        _Win_Print.Configurer_Impression()
    End Sub
    Private Sub mnu_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        ' Impression_Init must run before the preview so that the grid of the current list view is
        ' prepared for printing; the general and creation views need no preparation.
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub mnu_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        ' Direct printing goes through the same preparation as the preview.
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub mnu_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click
        ' Quit passes True to Opport_Saisie_Enregistrer, whereas the other save commands pass
        ' False. The form is hidden rather than closed, and only when the call returns True.
        If Opport_Saisie_Enregistrer(True) Then Me.Hide()
    End Sub

    Private Sub mnu_BarreMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub
    Private Sub mnu_BarreOutils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub
    Private Sub mnu_BarreEtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub

    Private Sub mnu_AllerGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click
        ChangementAffichage_general()
    End Sub
    Private Sub mnu_AllerContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerContacts.Click
        ChangementAffichage_Contacts()
    End Sub
    Private Sub mnu_AllerActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerActions.Click
        ChangementAffichage_Actions()
    End Sub
    Private Sub mnu_AllerPartenaires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerPartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub
    Private Sub mnu_AllerConcurrents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub

    Private Sub mnu_ElementPremier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Premier.Click
        Navigation_First()
    End Sub
    Private Sub mnu_ElementPrecedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Precedent.Click
        Navigation_Previous()
    End Sub
    Private Sub mnu_ElementSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Suivant.Click
        Navigation_Next()
    End Sub
    Private Sub mnu_ElementDernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Dernier.Click
        Navigation_Last()
    End Sub

    Private Sub mnu_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click
        ' Saves without closing; the result is ignored.
        Opport_Saisie_Enregistrer(False)
    End Sub
    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click
        ' Hides the form only when the save returns True, so a failed save keeps the form open.
        If Opport_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub
    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click
        ' Starts a fresh entry only after a successful save.
        If Opport_Saisie_Enregistrer(False) Then Opport_Saisie_Initialiser()
    End Sub
    Private Sub mnu_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click
        Opport_Saisie_Supprimer()
    End Sub

    Private Sub mnu_Reactiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click
        Opport_Saisie_Reactiver()
    End Sub

    Private Sub mnu_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Copier.Click
        Edition_Copier()
    End Sub
    Private Sub mnu_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Couper.Click
        Edition_Couper()
    End Sub
    Private Sub mnu_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Coller.Click
        Edition_Coller()
    End Sub
    Private Sub mnu_SelectionnerTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SelectionnerTout.Click
        Edition_SelectionnerTout()
    End Sub

    Private Sub mnu_NouveauConcurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_NouveauConcurrent.Click, mnu_NouveauConcurrent.Click
        Opport_conc_Nouveau()
    End Sub
    Private Sub mnu_Nouveaupartenaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauPartenaire.Click, pop_ts_NouveauPartenaire.Click
        Opport_part_Nouveau()
    End Sub
    Private Sub mnu_NouveauContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauContact.Click, pop_ts_NouveauContact.Click
        ' A new contact is opened through frmMain with zero ids and an empty string; the
        ' opportunity's company and establishment are not passed.
        frmMain.DefInstance.Contact_Nouveau(0, 0, "")
    End Sub
    Private Sub mnu_NouveauProduitService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_NouveauProduitService.Click, mnu_NouveauProduitService.Click
        Opport_Prod_Nouveau()
    End Sub
    Private Sub mnu_ModifierConcurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierConcurrent.Click, pop_ts_ModifierConcurrent.Click
        Opport_conc_Modifier()
    End Sub
    Private Sub mnu_ModifierPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierPartenaire.Click, pop_ts_ModifierPartenaire.Click
        Opport_part_Modifier()
    End Sub
    Private Sub mnu_ModifierContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierContact.Click, mnu_ModifierContact.Click
        ' Contact edit and delete go through frmMain, acting on the selection in this form's
        ' contact grid.
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub
    Private Sub mnu_ModifierProduitService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierProduitService.Click, pop_ts_ModifierProduitService.Click
        Opport_Prod_Modifier()
    End Sub
    Private Sub mnu_ModifierEtape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierEtape.Click, pop_ts_ModifierEtape.Click
        Opport_Etape_Modifier()
    End Sub
    Private Sub mnu_SupprimerConcurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerConcurrent.Click, pop_ts_SupprimerConcurrent.Click
        Opport_conc_Supprimer()
    End Sub
    Private Sub mnu_Supprimerpartenaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerPartenaire.Click, pop_ts_SupprimerPartenaire.Click
        Opport_part_Supprimer()
    End Sub
    Private Sub mnu_SupprimerContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerContact.Click, mnu_SupprimerContact.Click
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
    End Sub
    Private Sub mnu_SupprimerProduitService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerProduitService.Click, pop_ts_SupprimerProduitService.Click
        Opport_Prod_Supprimer()
    End Sub
    Private Sub mnu_SupprimerEtape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerEtape.Click, pop_ts_SupprimerEtape.Click
        Opport_Etape_Supprimer()
    End Sub
    Private Sub mnu_EtapeCourante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_EtapeCourante.Click, pop_ts_EtapeCourante.Click
        Opport_Etape_Designer_Courante()
    End Sub
    Private Sub mnu_Nouveauaction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauAction.Click, pop_ts_NouveauAction.Click
        ' A new action is opened prefilled with the record's company, establishment, contact and
        ' opportunity ids.
        frmMain.DefInstance.Action_Nouveau(row_DetailOpport.id_societe, row_DetailOpport.id_etablissement, row_DetailOpport.id_contact, row_DetailOpport.id_opport)
    End Sub
    Private Sub mnu_Modifieraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click, pop_ts_ModifierAction.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub
    Private Sub mnu_Supprimeraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click, pop_ts_SupprimerAction.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub
    Private Sub mnu_Action_Priorite0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        ' Quick edits set one column on the selected actions of the action grid: id_priorite takes
        ' 0, 1 or 2 from the three priority items.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 0)
    End Sub
    Private Sub mnu_Action_Priorite1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 1)
    End Sub
    Private Sub mnu_Action_Priorite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 2)
    End Sub
    Private Sub mnu_Action_Etat0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
        ' The four state items set id_etat_action to 0, 1, 2 or 3 in the same way.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 0)
    End Sub
    Private Sub mnu_Action_Etat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 1)
    End Sub
    Private Sub mnu_Action_Etat2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 2)
    End Sub
    Private Sub mnu_Action_Etat3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_3.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 3)
    End Sub
    Private Sub mnu_Action_Afaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ActionAfaire.Click
        ' The "to do" item passes Nothing for date_action through the same quick-edit routine.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "date_action", Nothing)
    End Sub


#End Region

#Region "Evénements de la toolbar navigation"
    Private Sub ts_btn_General_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_General.Click
        ' The navigation toolbar buttons call the same view switches as the "go to" menu items.
        ChangementAffichage_general()
    End Sub
    Private Sub ts_btn_ListeContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        ChangementAffichage_Contacts()
    End Sub
    Private Sub ts_btn_ListeActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeActions.Click
        ChangementAffichage_Actions()
    End Sub
    Private Sub ts_btn_ListePartenaires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListePartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub
    Private Sub ts_btn_ListeConcurrents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub
#End Region

#Region "Evénements de la toolbar Outils"
    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        ' Toolbar clicks can leave focus in the field being edited, so focus is moved through the
        ' form first; the edited field's validation then runs before the record is saved.
        Me.Select(True, True)
        If Opport_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        Me.Select(True, True)
        ' Save without closing, after the same focus move.
        Opport_Saisie_Enregistrer(False)
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        Me.Select(True, True)
        ' Save then start a new entry, only when the save succeeds.
        If Opport_Saisie_Enregistrer(False) Then Opport_Saisie_Initialiser()
    End Sub
    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Me.Select(True, True)
        ' Delete also moves focus first.
        Opport_Saisie_Supprimer()
    End Sub
    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        ' The toolbar preview and print buttons follow the same sequence as their menu items.
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        Edition_Couper()
    End Sub
    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Edition_Copier()
    End Sub
    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Edition_Coller()
    End Sub
    Private Sub btn_ts_Outils_LivreBord_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Precedent.Click
        ' Logbook navigation moves focus first, like record navigation, before changing record.
        Me.Select(True, True)
        Navigation_LivreBord_Previous()
    End Sub
    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        Me.Select(True, True)
        Navigation_LivreBord_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        ' Record navigation from the toolbar moves focus first; the menu navigation items do not.
        Me.Select(True, True)
        Navigation_First()
    End Sub
    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        Me.Select(True, True)
        Navigation_Previous()
    End Sub
    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click
        Me.Select(True, True)
        Navigation_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click
        Me.Select(True, True)
        Navigation_Last()
    End Sub
    Private Sub btn_ts_Outils_Nouvelle_Action_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Action_Nouveau_Rapide.Click
        ' Quick new action from the tools toolbar, prefilled from the current record like the menu
        ' item.
        frmMain.DefInstance.Action_Nouveau(row_DetailOpport.id_societe, row_DetailOpport.id_etablissement, row_DetailOpport.id_contact, row_DetailOpport.id_opport)
    End Sub

#End Region

    Private Sub btn_ts_Action_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Nouveau.Click
        ' Action toolbar buttons: new, edit and delete go through frmMain with the record ids or
        ' the action grid selection.
        frmMain.DefInstance.Action_Nouveau(row_DetailOpport.id_societe, row_DetailOpport.id_etablissement, row_DetailOpport.id_contact, row_DetailOpport.id_opport)
    End Sub

    Private Sub btn_ts_Action_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Modifier.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub btn_ts_Action_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Supprimer.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub

    Private Sub Split_Memo_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) _
            Handles Split_Memo.SplitterMoved
        ' Moves of the splitter during loading are ignored so that positioning the splitter while
        ' the form fills does not overwrite the user's setting. After that, every move is saved in
        ' the user settings.
        If Not _FormulaireCharge Then Exit Sub
        g_WinUser.App_Notes_SplitPosition = Split_Memo.SplitPosition
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles PrintDocument1.PrintPage
        ' Each page begins with NewPage and ends with the footer. The body is chosen from the
        ' current view, and the general and creation views share the detail layout. The actions
        ' view prints through Impression_ListeAction rather than the grid's PrintPage. Any other
        ' value of _EcranCourant prints only the footer.
        _Win_Print.NewPage()
        Select Case _EcranCourant
            Case ECRAN_GENERAL, ECRAN_CREATION
                Impression_Detail(e)
            Case ECRAN_CONTACTS
                gri_ListeContact.PrintPage(e)
            Case ECRAN_CONCURRENTS
                gri_ListeOpportConc.PrintPage(e)
            Case ECRAN_PARTENAIRES
                gri_ListeOpportPart.PrintPage(e)
            Case ECRAN_ACTIONS
                Impression_ListeAction(e)
        End Select
        ' The footer is printed after the body on every page, whichever view was printed.
        _Win_Print.Imprimer_bas_page(e, False)
    End Sub

    Private Sub Impression_Init()
        ' Prepares printing for the list views only; for the general and creation views nothing is
        ' prepared here, and Impression_Detail works from the print helper's paragraph counter
        ' instead.
        Select Case _EcranCourant
            Case ECRAN_CONTACTS
                gri_ListeContact.InitPrint()
            Case ECRAN_CONCURRENTS
                gri_ListeOpportConc.InitPrint()
            Case ECRAN_PARTENAIRES
                gri_ListeOpportPart.InitPrint()
            Case ECRAN_ACTIONS
                gri_ListeAction.InitPrint()
        End Select
    End Sub
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Prints the detail views. Nothing is printed for a record still in creation mode. When
        ' _Win_Print.Paragraph is 0, the first page is laid out from the form's own controls. When
        ' notes printing is enabled and memos exist, the memo list is queued and another page is
        ' requested; later pages take the Else branch and print that text. The tab selected before
        ' printing is restored at the end.
        Dim P As Point = New Point(0S, 0S)
        Dim S As String
        Dim TabPage As TabPage
        TabPage = ongr_Opport.SelectedTab

        ' Exits before the layout calls at the end, so nothing about the tab control is touched
        ' for a new record.
        If _ModeSaisie = eModeSaisie.Creation Then Exit Sub

        If _Win_Print.Paragraph = 0 Then
            _Win_Print.Imprimer_Titre(e, Me.Text)
            ' The cancelled mark is printed under the title only for a record flagged annule.
            If row_DetailOpport.annule Then _Win_Print.Imprimer_Annule(e)
            ongr_Opport.SuspendLayout()

            ' Each tab is selected before its controls are printed.
            ongr_Opport.SelectedTab = ong_General
            ' The offset maps form coordinates to page coordinates so that txt_Objet lands at the
            ' left margin and 50 units below the top margin. Example: MarginBounds at (100, 100)
            ' and txt_Objet at (20, 30) give P = (80, 120), so txt_Objet prints at (100, 150).
            P.X = e.MarginBounds.X - txt_Objet.Left
            P.Y = e.MarginBounds.Y - txt_Objet.Top + 50

            ' The current stage box is hidden while the General tab's boxes are printed and is
            ' shown again right after; its label and text are printed separately as a line at Y
            ' 430, just above the stage grid.
            txt_Etape_courante.Visible = False
            _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_General.Controls, P)
            txt_Etape_courante.Visible = True
            ' The product grid is printed at the same X offset but at a fixed Y of 300, so its
            ' position does not depend on where the grid sits on the form.
            gri_ListeOpportProd.PrintFrame(e, New Point(P.X, 300S), 5)

            S = txt_Etape_courante.LabelText & " " & txt_Etape_courante.Text & ControlChars.CrLf
            _Win_Print.Y = 430S
            _Win_Print.Imprimer_Ligne(e, S, 11.0!)
            ' The stage grid is printed at a fixed Y of 460, below the current stage line.
            gri_ListeOpportEtape.PrintFrame(e, New Point(P.X, 460S), 15)

            ongr_Opport.SelectedTab = ong_Detail
            ' The Detail tab keeps the General tab's X offset but starts at a fixed Y of 740,
            ' lower on the same page.
            P.Y = 740S

            _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_Detail.Controls, P)
            ' Notes are added only when the user preference asks for them and at least one memo
            ' exists; otherwise the detail fits on one page.
            If g_WinUser.Pref_Detail_ImpNotes Then
                If _Win_Memo.Count > 0 Then
                    _Win_Memo.Preparer_impression_Liste(_Win_Print)
                    _Win_Print.NextParagraph()
                    ' Setting HasMorePages makes the print system call PrintPage again. Because
                    ' NextParagraph has moved the counter past 0, that next page prints the queued
                    ' memo text instead of repeating the form.
                    e.HasMorePages = True
                End If
            End If
        Else
            ' Continuation pages print the queued text through the print helper.
            _Win_Print.Imprimer_Texte(e)
        End If
        ongr_Opport.ResumeLayout()
        ' The previously selected tab is restored, so printing leaves the user on the tab they
        ' were viewing.
        ongr_Opport.SelectedTab = TabPage
    End Sub
End Class
'=========================================================================
