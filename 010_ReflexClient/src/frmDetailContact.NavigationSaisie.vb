' Runs the contact detail window's editing lifecycle. It enables or disables menus, toolbar
' buttons and tabs from _ModeSaisie and the contact's cancelled flag, and it moves between
' contacts through _oNavigation. It also creates, loads, saves, deletes and reactivates the
' contact through _App_Contact. Initialise and load refill ds_DetailContact and the meta dataset,
' refresh the lists, set _ModeSaisie and only then run the layout methods, which read that mode.
' _FormulaireCharge is cleared while a load or data call runs and set again afterwards. Every
' navigation move first saves with confirmation and moves only when that save returns True.
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Controls.Tools.Containers
Imports ReflexClient.StorageArea


Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

#Region "Formulaire - Etat et affichage"

    ''' <summary>
    ''' Derives every editing control's state from _ModeSaisie and row_DetailContact.annule.
    ''' Creation allows only saving. Modification allows save and delete unless the contact is
    ''' cancelled. The Else branch handles every other mode, not only Consultation, as read-only.
    ''' </summary>
    Private Sub Formulaire_Agencer()

        ' Mode 'creation'
        '   Save : oui
        '   Delete : non
        '   UnDelete : non
        ' Mode 'modif'
        '   Si annule
        '       Save : non
        '       Delete : non
        '   Si Non annule
        '       Save : oui
        '       Delete : oui
        '   UnDelete : annule

        Dim bActif As Boolean
        Dim bAnnule As Boolean
        Dim bModification As Boolean

        ' Reads the current row, so row_DetailContact must already be set; both
        ' Contact_Saisie_Initialiser and Contact_Saisie_Charger assign it before calling here.
        bAnnule = row_DetailContact.annule
        bModification = (_ModeSaisie = eModeSaisie.Modification)

        If _ModeSaisie = eModeSaisie.Creation Then
            ' The action and opportunity list buttons stay disabled until the contact has been
            ' saved and the mode has switched to Modification in
            ' Contact_Saisie_Basculer_Creation_Modif.
            bActif = False

            mnu_Enregistrer.Enabled = True
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False

            lbl_ts_Annule.Visible = False

            ong_General.Enabled = True
            ong_Notes.Enabled = False
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False
        ElseIf _ModeSaisie = eModeSaisie.Modification Then
            bActif = True

            mnu_Enregistrer.Enabled = Not bAnnule
            mnu_Supprimer.Enabled = Not bAnnule
            ' Reactivation needs both the cancelled flag and the user privilege. For example, with
            ' annule True and no privilege, Save, Delete and Reactivate are all off, so a
            ' cancelled contact becomes fully read-only.
            mnu_Reactiver.Enabled = bAnnule And _oBag.UserProfile.Privilege.Get(ePrivilege.Option_réactiver_client_annulé)

            lbl_ts_Annule.Visible = bAnnule

            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = Not bAnnule
        Else
            ' (_ModeSaisie = eModeSaisie.Consultation)
            bActif = True

            mnu_Enregistrer.Enabled = False
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False

            lbl_ts_Annule.Visible = bAnnule

            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            ' In consultation the quick new-action button stays off even for a contact that is not
            ' cancelled, unlike in Modification.
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False
        End If

        ' *1* -----------------------------------------------------------------------------------------
        ts_btn_ListeActions.Enabled = bActif
        ts_btn_ListeOpportunites.Enabled = bActif

        ' These copies read the menu items set in the If block above, so they must stay after it.
        ' The toolbar save-new and save-close buttons copy menu items that were assigned just
        ' before them.
        mnu_Enregistrer_Nouveau.Enabled = mnu_Enregistrer.Enabled
        mnu_Enregistrer_Fermer.Enabled = mnu_Enregistrer.Enabled
        btn_ts_Outils_Enregistrer.Enabled = mnu_Enregistrer.Enabled
        btn_ts_Outils_Enregistrer_Nouveau.Enabled = mnu_Enregistrer_Nouveau.Enabled
        btn_ts_Outils_Enregistrer_Fermer.Enabled = mnu_Enregistrer_Fermer.Enabled
        btn_ts_Outils_Supprimer.Enabled = mnu_Supprimer.Enabled

        mnut_Memo.Enabled = ong_Notes.Enabled
        ' The meta-data controls follow the General tab, so they lock together with it when the
        ' contact is cancelled.
        _Win_Meta.Enable_Controls(ong_General.Enabled)
        ' --------------------------------------------------------------------- *1*

        ' Listes    ------------------------------------------------------------------------- *2*

        ' ONGLET Opportunité
        ong_ListeOpportunites.Enabled = Not bAnnule
        ' ONGLET Action
        ong_ListeActions.Enabled = Not bAnnule
        ' The list tabs and their menus depend only on the cancelled flag, not on the mode.
        ' Whether items can be added or removed is decided separately below by bModification.
        mnut_Opportunites.Enabled = Not bAnnule
        mnut_Actions.Enabled = Not bAnnule

        ' Actions 
        '   * : Menu Nouveau 
        '   * : Contextuel Liste : Menu nouveau
        '   * : Contextuel Liste : Menu modifier,Consulter
        '   * : Menu Modifier/Consulter 
        '   * : Menu supprimer
        '   * : Contextuel Liste : Menu supprimer

        mnu_NouveauAction.Enabled = bModification
        ' Creating or deleting actions is allowed only in Modification. Both Creation and
        ' Consultation disable these entries.
        pop_ts_NouveauAction.Enabled = bModification
        btn_ts_Action_Nouveau.Enabled = bModification

        ' IIf evaluates both GetText calls and picks one. In Creation or Consultation the item
        ' reads as view rather than modify, and the popup and tooltip below copy this text.
        mnu_ModifierAction.Text = IIf(bModification, g_Local.GetText("_#0346", "Modifier une action"), g_Local.GetText("_#0347", "Consulter une action"))
        pop_ts_ModifierAction.Text = mnu_ModifierAction.Text
        btn_ts_Action_Modifier.ToolTipText = mnu_ModifierAction.Text

        mnu_SupprimerAction.Enabled = bModification
        pop_ts_SupprimerAction.Enabled = bModification
        btn_ts_Action_Supprimer.Enabled = bModification

        ' Actions 
        '   * : Popup Toolbar :  Etats
        '   * : Popup Toolbar :  Priorités
        '   * : Popup Toolbar :  A faire
        pop_ts_EtatAction.Enabled = bModification
        pop_ts_PrioriteAction.Enabled = bModification
        pop_ts_ActionAfaire.Enabled = bModification

        ' Opport
        mnu_NouveauOpport.Enabled = bModification
        ' Same rule as for actions: opportunities can be added or removed only in Modification.
        pop_ts_NouveauOpport.Enabled = bModification
        btn_ts_Opport_Nouveau.Enabled = bModification

        mnu_ModifierOpportunite.Text = IIf(bModification, g_Local.GetText("_#0348", "Modifier une opportunité"), g_Local.GetText("_#0349", "Consulter une opportunité"))
        pop_ts_ModifierOpport.Text = mnu_ModifierOpportunite.Text
        btn_ts_Opport_Modifier.ToolTipText = mnu_ModifierOpportunite.Text

        mnu_SupprimerOpportunite.Enabled = bModification
        pop_ts_SupprimerOpport.Enabled = bModification
        btn_ts_Opport_Supprimer.Enabled = bModification

        ' Memo
        mnu_NouveauMemo.Enabled = bModification
        ' Same rule for notes: new and delete follow bModification, and the modify label switches
        ' to view otherwise.
        pop_ts_nouveauMemo.Enabled = bModification
        btn_ts_Memo_Nouveau.Enabled = bModification

        mnu_ModifierMemo.Text = IIf(bModification, g_Local.GetText("_#0267", "Modifier une note"), g_Local.GetText("_#0268", "Consulter une note"))
        pop_ts_ModifierMemo.Text = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.ToolTipText = mnu_ModifierMemo.Text

        mnu_SupprimerMemo.Enabled = bModification
        pop_ts_SupprimerMemo.Enabled = bModification
        btn_ts_Memo_Supprimer.Enabled = bModification

        ' --------------------------------------------------------------------- *2* 
    End Sub

#End Region

#Region "Formulaire - Navigation"

    ''' <summary>
    ''' All four element moves follow one pattern. Each checks the capability, saves with
    ''' confirmation, then moves and reloads with p_Depuis_LivreBord False. If the save returns
    ''' False because of validation or a data error, the position is unchanged. A declined
    ''' confirmation returns True, so the move happens and the edits are discarded. TopMost is
    ''' raised for the duration and cleared at the end.
    ''' </summary>
    Private Sub Navigation_First()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        ' First shares the backward check with Previous, since being on the first element leaves
        ' nothing before it.
        If _oNavigation.CanGoBackward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.First()
                ' False makes the load take its key from the element list and append the contact
                ' to the logbook via LivreBord_Write.
                Contact_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False
    End Sub

    Private Sub Navigation_Previous()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        If _oNavigation.CanGoBackward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.Previous()
                Contact_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False
    End Sub

    Private Sub Navigation_Next()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        If _oNavigation.CanGoForward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.Next()
                Contact_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False
    End Sub

    Private Sub Navigation_Last()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        If _oNavigation.CanGoForward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.Last()
                Contact_Saisie_Charger(False)
            End If
        End If

        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Logbook moves reload with True, so the key comes from the logbook position.
    ''' Contact_Saisie_Charger then skips LivreBord_Write; otherwise walking the logbook would keep
    ''' appending to it.
    ''' </summary>
    Private Sub Navigation_LivreBord_Previous()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        If _oNavigation.LivreBord_CanGoBackward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.LivreBord_Previous()
                Contact_Saisie_Charger(True)
            End If
        End If

        Me.TopMost = False
    End Sub

    Private Sub Navigation_LivreBord_Next()
        ' Permet de fermer une open dialog box
        Me.TopMost = True

        If _oNavigation.LivreBord_CanGoForward() Then
            If Contact_Saisie_Enregistrer(True) = True Then
                _oNavigation.LivreBord_Next()
                Contact_Saisie_Charger(True)
            End If
        End If

        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Creation disables every navigation button, because the unsaved contact has no place in the
    ''' list yet. Otherwise the element buttons depend on IsNavigationKey and the logbook buttons on
    ''' their own checks. The element menu items are copied from the buttons at the end, so both
    ''' branches must set the buttons first.
    ''' </summary>
    Private Sub Navigation_Agencer()

        If _ModeSaisie = eModeSaisie.Creation Then

            btn_ts_Outils_Element_Premier.Enabled = False       ' Toolbar.Navigation
            btn_ts_Outils_Element_Precedent.Enabled = False    ' Toolbar.Navigation
            btn_ts_Outils_Element_Suivant.Enabled = False     ' Toolbar.Navigation
            btn_ts_Outils_Element_Dernier.Enabled = False       ' Toolbar.Navigation

            btn_ts_Outils_LivreBord_Precedent.Enabled = False      ' Toolbar.Navigation
            btn_ts_Outils_LivreBord_Suivant.Enabled = False    ' Toolbar.Navigation

        Else

            ' First and Previous both use CanGoBackward, and Next and Last both use CanGoForward,
            ' so they always enable in pairs.
            If _oNavigation.IsNavigationKey() Then

                btn_ts_Outils_Element_Premier.Enabled = _oNavigation.CanGoBackward() 'First
                btn_ts_Outils_Element_Precedent.Enabled = _oNavigation.CanGoBackward()   'Previous
                btn_ts_Outils_Element_Suivant.Enabled = _oNavigation.CanGoForward()      'Next
                btn_ts_Outils_Element_Dernier.Enabled = _oNavigation.CanGoForward() 'last

            Else

                btn_ts_Outils_Element_Premier.Enabled = False       ' Toolbar.Navigation
                btn_ts_Outils_Element_Precedent.Enabled = False    ' Toolbar.Navigation
                btn_ts_Outils_Element_Suivant.Enabled = False     ' Toolbar.Navigation
                btn_ts_Outils_Element_Dernier.Enabled = False       ' Toolbar.Navigation

            End If

            btn_ts_Outils_LivreBord_Precedent.Enabled = _oNavigation.LivreBord_CanGoBackward()
            btn_ts_Outils_LivreBord_Suivant.Enabled = _oNavigation.LivreBord_CanGoForward()

        End If
        mnu_Element_Premier.Enabled = btn_ts_Outils_Element_Premier.Enabled    ' Menu.Naviagtion
        mnu_Element_Precedent.Enabled = btn_ts_Outils_Element_Precedent.Enabled ' Menu.Naviagtion
        mnu_Element_Suivant.Enabled = btn_ts_Outils_Element_Suivant.Enabled  ' Menu.Naviagtion
        mnu_Element_Dernier.Enabled = btn_ts_Outils_Element_Dernier.Enabled    ' Menu.Naviagtion

    End Sub

#End Region

#Region "Formulaire - Filtres action"

    ''' <summary>
    ''' Stores the eleven action filter checkboxes (four states, six families, late) into slot
    ''' _iVoirAction of _EtatCheckBoxesAction, so each index keeps its own set. The index must lie
    ''' within the array bounds.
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
    ''' Exact inverse of EtatCheckBoxesAction_Memoriser: it writes the saved slot back onto the same
    ''' eleven checkboxes.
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

#Region "Formulaire - EditMenu"

    ''' <summary>
    ''' The edit commands act only on the focused control. VSTextBox is tested before the standard
    ''' TextBox, and any other focused control is ignored without error.
    ''' </summary>
    Private Sub Edition_Couper()
        If TypeOf Me.ActiveControl Is VSTextBox Then
            DirectCast(Me.ActiveControl, VSTextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()
        End If
    End Sub

    Private Sub Edition_Copier()
        If TypeOf Me.ActiveControl Is VSTextBox Then
            DirectCast(Me.ActiveControl, VSTextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()
        End If
    End Sub

    Private Sub Edition_Coller()
        If TypeOf Me.ActiveControl Is VSTextBox Then
            DirectCast(Me.ActiveControl, VSTextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Paste()
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as cut, copy and paste, applied to select-all.
    ''' </summary>
    Private Sub Edition_SelectionnerTout()
        If TypeOf Me.ActiveControl Is VSTextBox Then
            DirectCast(Me.ActiveControl, VSTextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).SelectAll()
        End If
    End Sub

#End Region

#Region "Saisie - Contact"

    ''' <summary>
    ''' Prepares a blank contact. New_Detail_Contact fills both datasets and the first row becomes
    ''' row_DetailContact. Lists are initialised and filtered, the mode becomes Creation, and the
    ''' layout is applied. It always returns True.
    ''' </summary>
    Private Function Contact_Saisie_Initialiser() As Boolean
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()

        _FormulaireCharge = False

        _App_Contact.New_Detail_Contact(ds_DetailContact, _Win_Meta.ds_DetailData)
        row_DetailContact = ds_DetailContact.crmd_contact.Rows(0)

        ' When the form was opened for a given company, the new row is pre-filled with that
        ' company and establishment and their labels are looked up. Otherwise both labels are
        ' blanked.
        If _FormulaireSocieteForcee Then
            row_DetailContact.id_societe = _Id_Societe_Forcee
            row_DetailContact.id_etablissement = _Id_Etablis_Force

            txt_Lib_Societe.BoxText = _App_Societe.Get_Lib_Societe(ds_ListeSociete, row_DetailContact.id_societe)
            txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(row_DetailContact.id_etablissement)
        Else
            txt_Lib_Societe.BoxText = ""
            txt_Lib_Etablis.BoxText = ""
        End If

        Champs_Parametrer_Telephone()

        Opport_Init_Liste()
        Action_Init_Liste()
        _Win_Memo.Init_Liste()

        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        ' The mode is set only after the lists are filtered and before the layout methods, which
        ' read it.
        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True

        ' Both binding managers are pointed at row 0, the single row each dataset holds for the
        ' contact.
        Me.BindingContext(ds_DetailContact.crmd_contact).Position = 0
        Me.BindingContext(_Win_Meta.ds_DetailData.crmd_meta_data).Position = 0

        Champs_Verrouiller_Picker()

        ChangementAffichage_Creation()

        Formulaire_Agencer()
        Navigation_Agencer()

        Me.Text = g_Local.GetText("_#0040", "Nouveau Contact")

        Me.ActiveControl = txt_Nom
        txt_Nom.Focus()

        Me.ResumeLayout()
        Windows.Forms.Cursor.Current = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Loads the contact whose key _oNavigation gives, taken from the logbook when
    ''' p_Depuis_LivreBord is True. It refills related lists, picks Modification or Consultation
    ''' from the user privilege, and reapplies layout, title and focus. It returns False only when
    ''' the contact is not found.
    ''' </summary>
    Private Function Contact_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()

        _FormulaireCharge = False

        _App_Contact.Fill_Detail_Contact(ds_DetailContact, _Win_Meta.ds_DetailData, _oNavigation.GetCurrentKey(p_Depuis_LivreBord))
        ' An empty result shows an error, hides the form and returns False. On this path
        ' _FormulaireCharge stays False and _ModeSaisie keeps its previous value.
        If ds_DetailContact.crmd_contact.Rows.Count = 0 Then
            ' Mise à jour non prise en compte 
            '' en doublon
            '' suppression en cours
            MsgBox("Internal Error : 'Contact' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()

            Me.ResumeLayout()
            Windows.Forms.Cursor.Current = Cursors.Default

            Return False
        End If

        row_DetailContact = ds_DetailContact.crmd_contact.Rows(0)

        txt_Lib_Societe.BoxText = _App_Societe.Get_Lib_Societe(ds_ListeSociete, row_DetailContact.id_societe)
        txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(row_DetailContact.id_etablissement)

        Champs_Parametrer_Telephone()

        Opport_Charger_Liste()
        Action_Charger_Liste()
        _Win_Memo.Charger_Liste(row_DetailContact.id_contact)

        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        ' Users with the modification privilege get Modification and all others get Consultation.
        ' Formulaire_Agencer then enables or disables the controls from this value.
        _ModeSaisie = IIf(_oBag.UserProfile.Privilege.ModificationAutorisee, eModeSaisie.Modification, eModeSaisie.Consultation)

        _FormulaireCharge = True

        ' Marks the freshly loaded rows as unchanged, so the HasChanges test in
        ' Contact_Saisie_Enregistrer sees only user edits made after this point.
        ds_DetailContact.AcceptChanges()

        Me.BindingContext(ds_DetailContact.crmd_contact).Position = 0
        Me.BindingContext(_Win_Meta.ds_DetailData.crmd_meta_data).Position = 0
        ' Only loads reached outside the logbook are recorded in it, which keeps logbook
        ' navigation from duplicating entries.
        If Not p_Depuis_LivreBord Then _oNavigation.LivreBord_Write()

        Recents_New()

        Champs_Verrouiller_Picker()

        Navigation_Agencer()
        Formulaire_Agencer()
        Formulaire_Titrer()

        Champs_Formater_Telephone()

        ' Focus moves to the name field only when the general screen is showing, so another screen
        ' keeps its own focus.
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ActiveControl = txt_Nom
            txt_Nom.Focus()
        End If

        Me.ResumeLayout()
        Windows.Forms.Cursor.Current = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Runs after a successful creation. It switches to Modification and gives the memo list the
    ''' new id. It adds the id to the navigation list and makes it current, writes it to the
    ''' logbook, then reapplies the navigation layout, general display and form layout for an
    ''' existing contact.
    ''' </summary>
    Private Sub Contact_Saisie_Basculer_Creation_Modif()
        _ModeSaisie = eModeSaisie.Modification

        Recents_New()

        _Win_Memo.Id_Cle = row_DetailContact.id_contact
        Opport_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()

        _oNavigation.Index = _oNavigation.Add(row_DetailContact.id_contact)
        _oNavigation.LivreBord_Write()

        Navigation_Agencer()
        ChangementAffichage_general()
        Formulaire_Agencer()
    End Sub

    ''' <summary>
    ''' Validation is delegated entirely to the VSTextBox rules of the controls on the General tab.
    ''' </summary>
    Private Function Contact_Saisie_Valider() As Boolean
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_General.Controls) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns True when there is nothing to save, when the user declines (edits are then
    ''' cancelled), or when the save succeeds. It returns False on a validation failure or a data
    ''' error. Navigation relies on this to decide whether to move.
    ''' </summary>
    Private Function Contact_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim sMsg As String
        Dim bSuccess As Boolean
        Dim sTitre As String
        Dim aReplacements() As String

        ' .1. Verifier l'existence de modif

        If _ModeSaisie = eModeSaisie.Abandon Or _ModeSaisie = eModeSaisie.Inactive Then Return True

        ' Consultation never saves. Pending bound edits are cancelled and the mode becomes
        ' Abandon.
        If _ModeSaisie = eModeSaisie.Consultation Then
            Contact_Saisie_Abandonner()
            Return True
        End If

        ' .2. Valider la saisie

        If Not Contact_Saisie_Valider() Then Return False

        ' .3. Confirmer l'enregistrement 

        Me.BindingContext(ds_DetailContact.crmd_contact).EndCurrentEdit()
        ' Committing the pending control values into the rows must come before reading nom and
        ' prenom and before HasChanges; otherwise the field still being edited would be missed.
        Me.BindingContext(_Win_Meta.ds_DetailData.crmd_meta_data).EndCurrentEdit()

        If _ModeSaisie = eModeSaisie.Creation Then

            If p_Confirmer Then

                sTitre = g_Local.GetText("_#0057", "Création d'un contact")
                ReDim aReplacements(1)
                aReplacements(0) = row_DetailContact.nom
                aReplacements(1) = row_DetailContact.prenom
                sMsg = g_Local.GetText("_#0067", "Voulez-vous enregistrer le nouveau contact %1 %2 ?", aReplacements)

                ' Answering No cancels the edits, sets Abandon and returns True, so a calling
                ' navigation still moves on and the new contact is dropped.
                If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
                    Contact_Saisie_Abandonner()
                    Return True
                End If
            End If

            ' .3. Lancer l'enregistrement 
            bSuccess = Contact_Data_Creer()

            ' Only a successful creation switches the form to Modification and registers the
            ' contact for navigation.
            If bSuccess Then Contact_Saisie_Basculer_Creation_Modif()

        Else

            ' When neither dataset has changes, this returns True without asking or saving. The
            ' non-short-circuit And evaluates both HasChanges calls.
            If Not DatasetTools.HasChanges(ds_DetailContact) And Not _Win_Meta.HasChanges() Then
                Return True
            End If

            If p_Confirmer Then

                sMsg = g_Local.GetText("_#0042", "Voulez-vous enregistrer les modifications apportées au contact %1 %2 ?", row_DetailContact.nom, row_DetailContact.prenom)
                sTitre = ""

                If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
                    Contact_Saisie_Abandonner()
                    Return True
                End If
            End If

            ' .3. Lancer l'enregistrement 
            bSuccess = Contact_Data_Modifier()

        End If

        ' The title is refreshed only after a successful save, so it reflects the stored name.
        If bSuccess Then
            Formulaire_Titrer()
        End If

        Return bSuccess

    End Function

    ''' <summary>
    ''' Deletes a contact on behalf of another caller. If that contact is the one loaded here, the
    ''' form's own delete flow runs. Otherwise it confirms with the supplied name, deletes, drops
    ''' the key from navigation and refreshes the navigation buttons. It returns False on refusal or
    ''' failure.
    ''' </summary>
    Public Function Contact_Externe_Supprimer(ByVal Id_Contact As Integer, ByVal Nom_prenom_Contact As String) As Boolean
        Dim bEstChargee As Boolean
        bEstChargee = False
        ' A form with no loaded row treats every id as not loaded.
        If row_DetailContact IsNot Nothing Then
            bEstChargee = (Id_Contact = row_DetailContact.id_contact)
        End If

        If bEstChargee Then
            Return Contact_Saisie_Supprimer()
        Else

            Dim sTitre As String
            sTitre = g_Local.GetText("_#0045", "Suppression d'un contact")
            Dim sMsg As String
            sMsg = g_Local.GetText("_#0043", "%1 va être supprimé de la liste des contacts.", Nom_prenom_Contact) + Chr(13) + Chr(10) + g_Local.GetText("_#0044", "Confirmez-vous ?")

            If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, sTitre) = MsgBoxResult.No Then
                Return False
            End If

            If Contact_Data_Supprimer(Id_Contact) Then
                _oNavigation.RemoveKey(Id_Contact)
                Navigation_Agencer()
                Return True
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Confirms with "nom, prenom", deletes, and cancels pending edits. RemoveCurrentKey then
    ''' decides the result: True loads the contact that is now current, and False hides the form
    ''' because nothing is left to show.
    ''' </summary>
    Private Function Contact_Saisie_Supprimer() As Boolean
        Dim sMsg As String
        Dim sTitre As String
        Dim sNom As String

        sNom = row_DetailContact.nom + ", " + row_DetailContact.prenom

        sTitre = g_Local.GetText("_#0045", "Suppression d'un contact")
        sMsg = g_Local.GetText("_#0043", "%1 va être supprimé de la liste des contacts.", sNom) + Chr(13) + Chr(10) + g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, sTitre) = MsgBoxResult.No Then
            Return False
        End If

        If Not Contact_Data_Supprimer(row_DetailContact.id_contact) Then
            Return False
        End If

        ' Cancelling first sets Abandon and discards bound edits, so the deleted contact's changes
        ' are not carried into the next load.
        Contact_Saisie_Abandonner()

        If _oNavigation.RemoveCurrentKey() Then
            Contact_Saisie_Charger(False)
        Else
            Me.Hide()
        End If

        Return True
    End Function

    ''' <summary>
    ''' After the store reactivates the contact, pending edits are cancelled and the contact is
    ''' reloaded. The reload resets the mode and reruns Formulaire_Agencer, so the controls reflect
    ''' the cleared cancelled flag. It returns True once the reactivation succeeds.
    ''' </summary>
    Private Function Contact_Saisie_Reactiver() As Boolean

        If Not Contact_Data_Reactiver(row_DetailContact.id_contact) Then
            Return False
        Else
            Contact_Saisie_Abandonner()

            Contact_Saisie_Charger(False)
            Return True
        End If

    End Function

    ''' <summary>
    ''' Rolls back the current edit on both binding managers and sets Abandon. Any later
    ''' Contact_Saisie_Enregistrer then returns True without saving.
    ''' </summary>
    Private Sub Contact_Saisie_Abandonner()
        ' Restaurer les valeurs d'origine
        Me.BindingContext(ds_DetailContact.crmd_contact).CancelCurrentEdit()
        Me.BindingContext(_Win_Meta.ds_DetailData.crmd_meta_data).CancelCurrentEdit()

        _ModeSaisie = eModeSaisie.Abandon

    End Sub

    ''' <summary>
    ''' Inserts the new contact from both datasets. On success it accepts the changes and refreshes
    ''' the contact list. On failure it shows _App_Contact.ErrorMsg. _FormulaireCharge is cleared
    ''' during the call and set back on both paths.
    ''' </summary>
    Private Function Contact_Data_Creer() As Boolean
        Dim sMsg As String
        Dim sTitre As String

        _FormulaireCharge = False

        If _App_Contact.Add_Detail_Contact(ds_DetailContact, _Win_Meta.ds_DetailData) Then
            ' Only ds_DetailContact is marked unchanged here; the meta dataset is left as it is.
            ds_DetailContact.AcceptChanges()
            Contact_Rafraichir_Liste_Update()
            _FormulaireCharge = True

            Return True

        Else
            sTitre = g_Local.GetText("_#0057", "Création d'un contact")
            sMsg = g_Local.GetText("_#0058", "Création impossible") + " : " + _App_Contact.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same flow as creation, using Update_Detail_Contact: accept and refresh on success, or show
    ''' the store's error message on failure.
    ''' </summary>
    Private Function Contact_Data_Modifier() As Boolean

        _FormulaireCharge = False
        If _App_Contact.Update_Detail_Contact(ds_DetailContact, _Win_Meta.ds_DetailData) Then
            ds_DetailContact.AcceptChanges()

            Contact_Rafraichir_Liste_Update()
            _FormulaireCharge = True

            Return True

        Else
            Dim sMsg As String
            Dim sTitre As String

            sTitre = g_Local.GetText("_#0060", "Modification d'un contact")
            sMsg = g_Local.GetText("_#0059", "Modification impossible") + " : " + _App_Contact.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes the contact by id, so it also works for a contact that is not loaded. On success the
    ''' contact list gets a delete refresh; on failure the store's error message is shown.
    ''' </summary>
    Private Function Contact_Data_Supprimer(ByVal Id_Contact As Integer) As Boolean

        _FormulaireCharge = False

        If Not _App_Contact.Remove_Contact(Id_Contact) Then

            Dim sMsg As String
            Dim sTitre As String

            sTitre = g_Local.GetText("_#0045", "Suppression d'un contact")
            sMsg = g_Local.GetText("_#0051", "Suppression impossible") + " : " + _App_Contact.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False

        Else
            Contact_Rafraichir_Liste_Delete(Id_Contact)
            _FormulaireCharge = True
        End If

        Return True

    End Function

    ''' <summary>
    ''' Reactivates by id through the store. On success it clears annule on whatever row is loaded
    ''' and refreshes the list for the restored contact. On failure it shows the store's error and
    ''' returns False.
    ''' </summary>
    Private Function Contact_Data_Reactiver(ByVal Id_Contact As Integer) As Boolean

        _FormulaireCharge = False
        If Not _App_Contact.UnRemove_Contact(Id_Contact) Then
            Dim sMsg As String
            Dim sTitre As String

            sTitre = g_Local.GetText("_#0335", "Réactivation d'un contact")
            sMsg = g_Local.GetText("_#0264", "Réactivation impossible") + " : " + _App_Contact.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If

        If row_DetailContact IsNot Nothing Then
            row_DetailContact.annule = False
        End If
        Contact_Rafraichir_Liste_UnDelete(Id_Contact)
        _FormulaireCharge = True

        Return True

    End Function

#End Region

End Class
