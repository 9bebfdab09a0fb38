' Builds the action list's filter and wires the menus, toolbars, context menus, memo controls and
' tab switching of the group detail window. Each menu or button either calls a local helper or
' forwards the grid it targets to the shared frmMain.DefInstance. Action_Filtrer_Liste builds one
' RowFilter expression from the checkboxes, the search text, the date boxes and the view combo,
' applies it to dv_ListeAction, then recounts late actions and refreshes the status bar. The
' ChangementAffichage_* methods rebuild the tab set, using _EcranCourant = ECRAN_CHANGEMENT as a
' lock while they run. Handlers that can fire while the form is loading check _FormulaireCharge
' first.
Imports CalreVo.Kernel

Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the filter by ANDing the search clause, the state group, the family group, the two
    ''' date limits, the late flag, the view clause and the id clause. It then applies the result to
    ''' dv_ListeAction and recounts late rows over the filtered view. For each date box, adding one
    ''' day and using a strict '&lt;' keeps the chosen day itself when the box holds a date at
    ''' midnight. A row stamped at any time on day D is still below midnight of D+1, so it passes.
    ''' </summary>
    Private Sub Action_Filtrer_Liste()
        Dim bFiltrer_Action As Boolean
        Dim sFiltre As String = ""
        ' Three slots are combined by the loop further down. Slot 1 collects the state checkboxes
        ' and slot 2 the family checkboxes. Slot 0 is not filled in this method.
        Dim sFiltre_ActionGlob() As String = {"", "", ""}
        Dim sFiltre_Action() As String = {"", "", ""}
        Dim sFiltre_dateactionEcheance As String = ""
        Dim i As Integer

        ' The wait cursor stays up while the filter is built and applied. It is reset to Default
        ' as the last step of the method.
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Clears the old selection before the row set changes. The first remaining row is selected
        ' again at the end if the view is not empty.
        gri_ListeAction.UnSelectAllRows()

        ' Loads the search box text into _oSoundex. Its Ref_Exactly value is the prefix that the
        ' four column filters below match against.
        bFiltrer_Action = _oSoundex.InitSearchRank(txt_RechercherAction.BoxText)

        ' Analyse des etats des actions
        SqlTools.addCheckedFilter(sFiltre_Action(1), sFiltre_ActionGlob(1), chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
        ' Each checked state box adds its own value to the state group: Etat0 gives 0 through
        ' Etat3 gives 3. An unchecked box adds nothing.
        SqlTools.addCheckedFilter(sFiltre_Action(1), sFiltre_ActionGlob(1), chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
        SqlTools.addCheckedFilter(sFiltre_Action(1), sFiltre_ActionGlob(1), chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
        SqlTools.addCheckedFilter(sFiltre_Action(1), sFiltre_ActionGlob(1), chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)

        ' Si l'utilisateur a selectionné certaines familles
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
        ' The six family boxes map to id_famille_action values 1 to 6 in the same way as the state
        ' boxes.
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
        SqlTools.addCheckedFilter(sFiltre_Action(2), sFiltre_ActionGlob(2), chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)


        ' Analyse de la chaine de caractere à rechercher
        SqlTools.addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "objet")
        ' The same four columns, objet, lib_societe, categorie and sous_categorie, are named in
        ' the search button's tooltip. Keep the two lists in step when a column is added.
        SqlTools.addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "lib_societe")
        SqlTools.addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "categorie")
        SqlTools.addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "sous_categorie")

        ' Folds slots 0 to 2 of both arrays into the expression, after the text search clauses.
        For i = 0 To 2
            ' Associe les Filtres
            SqlTools.addAnd(sFiltre, sFiltre_Action(i))
            SqlTools.addAnd(sFiltre, sFiltre_ActionGlob(i))
        Next i

        ' Si l'utilisateur a Saisie une Date De Action dans la Zone Action
        If Not dat_DateAction.IsNullDate Then _
                SqlTools.addAnd(sFiltre, " date_action < " & DateTimeTools.DateTimeToLitteral(dat_DateAction.BoxDate.AddDays(1)))

        ' Si l'utilisateur a Saisie une Date De Echeance dans la Zone Action
        If Not dat_DateEcheanceAction.IsNullDate Then _
                SqlTools.addAnd(sFiltre, " date_echeance < " & DateTimeTools.DateTimeToLitteral(dat_DateEcheanceAction.BoxDate.AddDays(1)))

        ' retard > 0 is the same test Action_Comptage uses to count late actions. With this box
        ' checked, the count therefore equals the number of visible rows.
        If chk_FiltreAction_Retard.Checked Then _
           SqlTools.addAnd(sFiltre, " retard > 0")

        ' Analyse particulariteés propres à chaque vue 
        Select Case CShort(cbo_VoirAction.SelectedValueMember)
            ' The view combo's value decides which precomputed flag column must be true. A value
            ' that matches none of the three constants adds no view clause.
            Case _iVoirAction_Tous      'Voir: toutes les actions
                SqlTools.addAnd(sFiltre, " filtre_visible = true")

            Case _iVoirAction_Equipe      'Voir: Groupe  
                SqlTools.addAnd(sFiltre, " filtre_equipe = true")

            Case _iVoirAction_Mes      'Voir: mes actions delegués
                SqlTools.addAnd(sFiltre, " filtre_mes = true")
        End Select

        SqlTools.addAnd(sFiltre, sFiltre_dateactionEcheance)
        ' This clause is appended on every path, so the expression handed to RowFilter always
        ' contains at least one condition. It leaves out rows whose id_Action is zero or negative.
        SqlTools.addAnd(sFiltre, " id_Action > 0")

        ' Filtrer la liste
        Try
            ' DataTable.CaseSensitive = False makes the string comparisons done by RowFilter, LIKE
            ' included, ignore case. For example, "dupont" then matches "Dupont".
            dv_ListeAction.Table.CaseSensitive = False
            ' Setting RowFilter parses the expression at once. A malformed expression throws here,
            ' not later when rows are read.
            dv_ListeAction.RowFilter = sFiltre
        Catch
            ' On a parse failure the filter is dropped entirely, so the grid shows every loaded
            ' row. Then a message is shown.
            dv_ListeAction.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        ' Counts late actions among the rows that passed the filter just applied.
        Action_Comptage()

        Formulaire_Rafraichir_Bar_Statut()

        ' Select(0) is only called when at least one row survived the filter.
        If dv_ListeAction.Count > 0 Then
            gri_ListeAction.Select(0)
        End If
        ' Restores the cursor set at the start of the method.
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    '''   Comptage des actions en retard;
    ''' </summary>
    Private Sub Action_Comptage()
        ' Walks dv_ListeAction, the filtered view, not the whole table. For example, if 5 rows are
        ' visible and their retard values are 0, 3, 0, 1, 0, the result is 2.
        Dim drvAction As DataRowView
        Dim drAction As StorageArea.dsAction1.crmd_actionRow

        ' Reset first, so repeated calls do not add to the previous total.
        _Nb_Actions_Retard = 0
        For Each drvAction In dv_ListeAction
            ' Converts the view's DataRow to the typed crmd_actionRow so the retard column can be
            ' read as a property.
            drAction = drvAction.Row
            If drAction.retard > 0 Then _Nb_Actions_Retard += 1
        Next
    End Sub
    ''' <summary>
    ''' Refresh entry point callable from outside the form. It does nothing when no group is loaded
    ''' or the form is hidden; both tests are evaluated because Or does not short-circuit. Loading
    ''' must come before filtering, since the filter applies to the rows the load puts in the table.
    ''' </summary>
    Public Sub Action_Externe_Rafraichir_Liste()
        If row_DetailGroupe Is Nothing Or Not Me.Visible Then Exit Sub

        Action_Charger_Liste()
        Action_Filtrer_Liste()
        Action_Comptage()

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    ''' <summary>
    ''' Applies the filter with the current search text and checkbox states.
    ''' </summary>
    Private Sub btn_Rechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.Click
        Action_Filtrer_Liste()
    End Sub
    ''' <summary>
    ''' Empties the search text, then filters again with every other criterion left as it is.
    ''' </summary>
    Private Sub btn_InitRechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click
        txt_RechercherAction.BoxText = ""

        Action_Filtrer_Liste()
    End Sub
    Private Sub btn_Rechercheraction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
        ' Localized by key, with the French text as the fallback passed to g_Local.GetText.
        _ToolTip.SetToolTip(sender, g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))
    End Sub
    Private Sub txt_Rechercheraction_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
        ' ChrW(Keys.Enter) is the carriage-return character (13). Pressing Enter in the search box
        ' therefore runs the same filter as the search button.
        If e.KeyChar.Equals(ChrW(Keys.Enter)) Then
            Action_Filtrer_Liste()
        End If
    End Sub
    ''' <summary>
    ''' One handler for every filter checkbox. The states are saved under the current view index
    ''' before filtering. cbo_VoirAction_SelectedIndexChanged restores them, so each view keeps its
    ''' own checkbox set.
    ''' </summary>
    Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles chk_FiltreAction_Etat3.Click, chk_FiltreAction_Etat2.Click, _
                chk_FiltreAction_Etat1.Click, chk_FiltreAction_Etat0.Click, _
                chk_FiltreAction_Retard.Click, _
                chk_FiltreAction_Famille6.Click, chk_FiltreAction_Famille5.Click, chk_FiltreAction_Famille4.Click, _
                chk_FiltreAction_Famille3.Click, chk_FiltreAction_Famille2.Click, chk_FiltreAction_Famille1.Click

        EtatCheckBoxesAction_Memoriser(cbo_VoirAction.SelectedIndex)

        Action_Filtrer_Liste()
    End Sub
    Private Sub cbo_VoirOpport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirOpport.SelectedIndexChanged
        ' Skipped until _FormulaireCharge is set, so selection changes raised during loading do
        ' not filter the opportunity list.
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub
    Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged
        If _FormulaireCharge Then
            ' The saved checkboxes for the newly chosen view are restored before filtering, so the
            ' filter reads them and not the previous view's states. Setting Checked in code does
            ' not raise Click, so the save handler above does not run during the restore.
            EtatCheckBoxesAction_Restaurer(cbo_VoirAction.SelectedIndex)
            Action_Filtrer_Liste()
        End If
    End Sub
    ''' <summary>
    ''' Both date boxes refilter once their value has passed validation, and only after the form has
    ''' finished loading.
    ''' </summary>
    Private Sub dat_DateAction_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated
        If _FormulaireCharge Then
            Action_Filtrer_Liste()
        End If
    End Sub
    Private Sub gri_ListeMemo_DoubleClick(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
        ' Memo editing, creation and deletion are all delegated to _Win_Memo.
        _Win_Memo.Memo_Modifier()
    End Sub
    Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
        ' Double-clicking an empty area of the grid creates a memo only when the New menu item is
        ' enabled. The menu's state serves as the permission.
        If mnu_NouveauMemo.Enabled Then _Win_Memo.Memo_Nouveau()
    End Sub
    Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
        ' The Delete key is gated by the enabled state of the delete menu item, the same way as
        ' the background double-click.
        If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerMemo.Enabled Then
            _Win_Memo.Memo_Supprimer()
        End If
    End Sub
    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged
        ' Both memo combos refilter the memo list through _Win_Memo, but not while the form is
        ' loading.
        If _FormulaireCharge Then
            _Win_Memo.Filtrer_Liste()
        End If
    End Sub

    Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
        ' détection du double click
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 2 Then
            ' e.Clicks = 2 on a left-button MouseDown detects a double-click on the memo text
            ' view. It opens the selected memo for editing.
            _Win_Memo.Memo_Modifier()
        End If
    End Sub


#Region " Novelle celle-ci pour diminuer la taille du code une seule fonction modif "

    Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Nouveau.Click
        ' Toolbar buttons and menu items for memos call the same three _Win_Memo methods, so their
        ' behavior cannot diverge.
        _Win_Memo.Memo_Nouveau()
    End Sub
    Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Modifier.Click
        _Win_Memo.Memo_Modifier()
    End Sub
    Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Supprimer.Click
        _Win_Memo.Memo_Supprimer()
    End Sub
    ''' <summary>
    ''' Each handler also handles the matching context-menu item, so the main menu and the popup act
    ''' identically.
    ''' </summary>
    Private Sub mnu_NouveauMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauMemo.Click, pop_ts_nouveauMemo.Click
        _Win_Memo.Memo_Nouveau()
    End Sub

    Private Sub mnu_ModifierMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierMemo.Click, pop_ts_ModifierMemo.Click
        _Win_Memo.Memo_Modifier()
    End Sub
    Private Sub mnu_SupprimerMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerMemo.Click, pop_ts_SupprimerMemo.Click
        _Win_Memo.Memo_Supprimer()
    End Sub

#End Region

    ''' <summary>
    ''' Records that this group was consulted. One timestamp is taken so the recents entry and the
    ''' group row carry the same consultation time. If the group's id is not found in
    ''' ds_ListeGroupe, nothing is recorded and the form is not brought forward.
    ''' </summary>
    Private Sub Recents_New()
        Dim dtConsultation As Date
        Dim drGroupe As StorageArea.dsGroupe1.crmd_groupeRow

        dtConsultation = Now
        drGroupe = ds_ListeGroupe.crmd_groupe.FindByid_groupe(row_DetailGroupe.id_groupe)
        If Not drGroupe Is Nothing Then
            With drGroupe
                ' Adds the entry to ds_ListeRecents under the crmd_groupe table kind, keyed by the
                ' group id.
                _App_Recents.Add_Recent(ds_ListeRecents, eSchemaTable.crmd_groupe, row_DetailGroupe.id_groupe, dtConsultation)

                .recent = True
                .date_consultation = dtConsultation
                ' AcceptChanges marks the edited row as unchanged, so setting recent and
                ' date_consultation does not leave pending edits in the list dataset.
                .AcceptChanges()
                ' Repaints the main window's group grid so it shows the new recent flag and date,
                ' then puts this form back on top.
                frmMain.DefInstance.gri_ListeGroupe.Refresh()
                Me.BringToFront()
            End With
        End If
    End Sub
    Private Sub txt_site_web_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_site_web.LeftButtonClick
        ' Ignored during loading. An empty field opens nothing; any other text is passed to
        ' claWebClient.Atteindre_URL as is.
        If Not _FormulaireCharge Then Exit Sub

        If txt_site_web.BoxText.Length > 0 Then
            claWebClient.Atteindre_URL(txt_site_web.BoxText)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the focused control. A VSTextBox is tested first, then a plain TextBox; any
    ''' other active control makes the call a no-op. The copy, paste and select-all helpers follow
    ''' the same pattern.
    ''' </summary>
    Private Sub Edition_Couper()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()
        End If
    End Sub
    Private Sub Edition_Copier()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()
        End If
    End Sub
    Private Sub Edition_Coller()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Paste()
        End If
    End Sub
    Private Sub Edition_SelectionnerTout()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears every view check mark on the menu and toolbar and hides every contextual menu. Each
    ''' ChangementAffichage_* method calls this after rebuilding its tabs and then turns on only its
    ''' own items.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        'the menu chk
        mnu_AllerGeneral.Checked = False
        mnu_AllerContacts.Checked = False
        mnu_AllerSocietes.Checked = False
        mnu_AllerActions.Checked = False
        mnu_AllerOpportunites.Checked = False
        mnu_AllerPartenaires.Checked = False
        mnu_AllerConcurrents.Checked = False


        ' the button chk
        ts_btn_General.Checked = False
        ts_btn_ListeContact.Checked = False
        ts_btn_ListeSocietes.Checked = False
        ts_btn_ListeOpportunites.Checked = False
        ts_btn_ListeActions.Checked = False
        ts_btn_ListePartenaires.Checked = False
        ts_btn_ListeConcurrents.Checked = False


        ' the contextual menu visible
        mnut_Contacts.Visible = False
        mnut_Societes.Visible = False
        mnut_Actions.Visible = False
        mnut_Opportunites.Visible = False
        mnut_Partenaires.Visible = False
        mnut_Concurrents.Visible = False
        mnut_Memo.Visible = False
    End Sub
    Private Sub ChangementAffichage_general()
        ' While _EcranCourant is ECRAN_CHANGEMENT (tabs being rebuilt) this method does nothing.
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        'je suis deajà la
        If _EcranCourant = ECRAN_GENERAL Then
            ' Already on the general view: the tabs stay, but the General page is reselected in
            ' case the user had moved to the Notes page.
            ongr_Groupe.SelectedTab = ong_General
            Exit Sub
        End If
        ' Takes the lock before the tab set changes. Any view switch triggered meanwhile, for
        ' example by tab events, sees ECRAN_CHANGEMENT and returns at once.
        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Groupe
            ' Layout is suspended while every page is removed and the new set is added, then
            ' resumed once.
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' The general view is the only one with two pages, General and Notes. It is also the
            ' only one that shows the memo contextual menu.
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Notes)
            .SelectedTab = ong_General
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        'make bold
        mnu_AllerGeneral.Checked = True
        mnut_Memo.Visible = True
        ts_btn_General.Checked = True


        ' validate
        _EcranCourant = ECRAN_GENERAL

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
  ''' <summary>
  ''' Creation layout: only the General page, with no Notes page and no memo menu. Because
  ''' _EcranCourant ends as ECRAN_CREATION and not ECRAN_GENERAL, a later switch to the general view
  ''' rebuilds the tabs and adds Notes. Unlike the general view, repeating this call while already
  ''' in creation does nothing, not even reselect the page.
  ''' </summary>
  Private Sub ChangementAffichage_Creation()
    'je suis deajà la
    If _EcranCourant = ECRAN_CHANGEMENT Or _EcranCourant = ECRAN_CREATION Then Exit Sub

    _EcranCourant = ECRAN_CHANGEMENT

    With ongr_Groupe
      .SuspendLayout()
      ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
      .Select()
      .TabPages.Clear()
      .TabPages.Add(ong_General)
      .SelectedTab = ong_General
      .ResumeLayout()
    End With

    ChangementAffichage_Init()

    'make bold
    mnu_AllerGeneral.Checked = True
    ts_btn_General.Checked = True


    ' validate
    _EcranCourant = ECRAN_CREATION

    Formulaire_Rafraichir_Bar_Statut()
  End Sub
  ''' <summary>
  ''' Single-page list views follow one pattern. Each exits if already shown or a switch is under
  ''' way, takes the lock and rebuilds the tabs with one page. It then resets and sets its check
  ''' marks and context menu, selects the grid's first row, stores its own screen constant and
  ''' refreshes the status bar.
  ''' </summary>
  Private Sub ChangementAffichage_Contacts()
        'je suis deajà la
        If _EcranCourant = ECRAN_CONTACTS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub


        ' Lock taken before the tabs change, as in the general view.
        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeContacts)
            .SelectedTab = ong_ListeContacts
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerContacts.Checked = True
        mnut_Contacts.Visible = True

        ts_btn_ListeContact.Checked = True

        'select the elmt if exist
        gri_ListeContact.Select(0)

        ' validate
        _EcranCourant = ECRAN_CONTACTS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    ''' <summary>
    ''' Same pattern as the contacts view, applied to the companies page and grid.
    ''' </summary>
    Private Sub ChangementAffichage_Societes()
        'je suis deajà la
        If _EcranCourant = ECRAN_SOCIETES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub


        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeSocietes)
            .SelectedTab = ong_ListeSocietes
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerSocietes.Checked = True
        mnut_Societes.Visible = True

        ts_btn_ListeSocietes.Checked = True

        'select the elmt if exist
        gri_ListeSociete.Select(0)

        ' validate
        _EcranCourant = ECRAN_SOCIETES

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Same pattern, for the actions page. The row selected here is the one the action context menu
    ''' edits through frmMain.
    ''' </summary>
    Private Sub ChangementAffichage_Actions()
        'je suis deajà la
        If _EcranCourant = ECRAN_ACTIONS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeActions)
            .SelectedTab = ong_ListeActions
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerActions.Checked = True
        mnut_Actions.Visible = True

        ts_btn_ListeActions.Checked = True

        'select the elmt if exist
        gri_ListeAction.Select(0)

        ' validate
        _EcranCourant = ECRAN_ACTIONS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Same pattern, for the opportunities page and gri_ListeOpport.
    ''' </summary>
    Private Sub ChangementAffichage_Opportunités()
        'je suis deajà la
        If _EcranCourant = ECRAN_OPPORTUNITES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeOpportunites)
            .SelectedTab = ong_ListeOpportunites
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerOpportunites.Checked = True
        mnut_Opportunites.Visible = True

        ts_btn_ListeOpportunites.Checked = True

        'select the elmt if exist
        gri_ListeOpport.Select(0)

        ' validate
        _EcranCourant = ECRAN_OPPORTUNITES

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Same pattern, for the partners page and gri_ListePart.
    ''' </summary>
    Private Sub ChangementAffichage_Partenaires()
        'je suis deajà la
        If _EcranCourant = ECRAN_PARTENAIRES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListePartenaires)
            .SelectedTab = ong_ListePartenaires
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerPartenaires.Checked = True
        mnut_Partenaires.Visible = True

        ts_btn_ListePartenaires.Checked = True

        'select the elmt if exist
        gri_ListePart.Select(0)

        ' validate
        _EcranCourant = ECRAN_PARTENAIRES

        Formulaire_Rafraichir_Bar_Statut()
    End Sub
    ''' <summary>
    ''' Same pattern, for the competitors page and gri_ListeConc.
    ''' </summary>
    Private Sub ChangementAffichage_Concurrents()
        'je suis deajà la
        If _EcranCourant = ECRAN_CONCURRENTS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        'set the tabs
        With ongr_Groupe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeConcurrents)
            .SelectedTab = ong_ListeConcurrents
            .ResumeLayout()
        End With

        'init the display
        ChangementAffichage_Init()

        'make bold
        mnu_AllerConcurrents.Checked = True
        mnut_Concurrents.Visible = True

        ts_btn_ListeConcurrents.Checked = True

        'select the elmt if exist
        gri_ListeConc.Select(0)

        'validate
        _EcranCourant = ECRAN_CONCURRENTS

        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Each toggle flips its stored flag first and then applies it, so the flag stays the single
    ''' source for the menu check and the bar's visibility.
    ''' </summary>
    Private Sub Option_Basculer_BarreOutlook()
        _AfficherBarreOutlook = Not _AfficherBarreOutlook
        Option_Afficher_BarreOutlook()
    End Sub
    Private Sub Option_Basculer_BarreOutils()
        _AfficherBarreOutils = Not _AfficherBarreOutils
        Option_Afficher_BarreOutils()
    End Sub
    Private Sub Option_Basculer_BarreStatut()
        _AfficherBarreStatut = Not _AfficherBarreStatut
        Option_Afficher_BarreStatut()
    End Sub

    Private Sub Option_Afficher_BarreOutlook()
        ' The menu check mark and the bar's visibility are set from the same flag, so they cannot
        ' disagree.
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
    ''' Applies all three stored flags at once, without changing them.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()
    End Sub

    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click
        ' Print setup does not call Impression_Init, unlike preview and direct printing.
        _Win_Print.Configurer_Impression()
    End Sub

    Private Sub mnu_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        ' Impression_Init runs before every preview and every direct print, so each one is
        ' prepared from the form's current state.
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub mnu_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    Private Sub mnu_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click
        ' Passes True where the other save commands pass False. The form is hidden, not closed,
        ' and only when the save reports success. A hidden form is skipped by
        ' Action_Externe_Rafraichir_Liste.
        If Groupe_Saisie_Enregistrer(True) Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler toggles the Outlook bar through mnu_BarreOutlook.
    ''' </summary>
    Private Sub mnu_BarreMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub

    Private Sub mnu_BarreOutils_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub

    Private Sub mnu_BarreEtat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub

#Region "navigation"

    Private Sub mnu_AllerGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click
        ' Menu navigation calls the same ChangementAffichage_* methods as the upper toolbar
        ' buttons. Both paths share the same guards and leave the same check marks.
        ChangementAffichage_general()
    End Sub
    Private Sub mnu_AllerContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerContacts.Click
        ChangementAffichage_Contacts()
    End Sub

    Private Sub mnu_AllerSocietes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerSocietes.Click
        ChangementAffichage_Societes()
    End Sub

    Private Sub mnu_AllerActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerActions.Click
        ChangementAffichage_Actions()
    End Sub

    Private Sub mnu_AllerOpportunites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerOpportunites.Click
        ChangementAffichage_Opportunités()
    End Sub
    Private Sub mnu_AllerPartenaires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerPartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub
    Private Sub mnu_AllerConcurrents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub

    Private Sub mnu_ElementPremier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Premier.Click
        ' Record navigation: first, previous, next and last are delegated to the Navigation_*
        ' helpers.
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

#End Region


#Region "Saisie"
    Private Sub mnu_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click
        ' Saves and keeps the form open, whatever the result.
        Groupe_Saisie_Enregistrer(False)
    End Sub

    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click
        ' Hides the form only if the save succeeded, so a failed save leaves the input on screen.
        If Groupe_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub

    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click
        ' Clears the input for a new group only after a successful save.
        If Groupe_Saisie_Enregistrer(False) Then Groupe_Saisie_Initialiser()
    End Sub

    Private Sub mnu_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click
        Groupe_Saisie_Supprimer()
    End Sub

    Private Sub mnu_Reactiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click
        Groupe_Saisie_Reactiver()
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
#End Region


#Region "Menu contextuel"
    Private Sub mnu_ModifierSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierSociete.Click, pop_ts_ModifierSociete.Click
        ' Company, contact and action commands are run by frmMain.DefInstance on this form's
        ' grids, so the main form's code acts on the rows selected here. Opportunities, partners
        ' and competitors are handled by this form's own methods.
        frmMain.DefInstance.Societe_Modifier(Me.gri_ListeSociete)
    End Sub

    Private Sub mnu_ModifierContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierContact.Click, pop_ts_ModifierContact.Click
        frmMain.DefInstance.Contact_Modifier(Me.gri_ListeContact)
    End Sub

    Private Sub mnu_Modifieropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierOpportunite.Click, pop_ts_ModifierOpport.Click
        Opport_Modifier()
    End Sub

    Private Sub mnu_SupprimerSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerSociete.Click, pop_ts_SupprimerSociete.Click
        frmMain.DefInstance.Societe_Supprimer(Me.gri_ListeSociete)
    End Sub

    Private Sub mnu_SupprimerContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerContact.Click, pop_ts_SupprimerContact.Click
        frmMain.DefInstance.Contact_Supprimer(Me.gri_ListeContact)
    End Sub


    Private Sub mnu_Supprimeropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerOpportunite.Click, pop_ts_SupprimerOpport.Click
        Opport_Supprimer()
    End Sub

    Private Sub mnu_AjouterFavorisSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisSociete.Click, pop_ts_AjouterFavorisSociete.Click
        ' The Boolean chooses the direction: True adds the selected company or contact to
        ' favorites, False removes it.
        frmMain.DefInstance.Favoris_BasculerSociete(Me.gri_ListeSociete, True)
    End Sub

    Private Sub mnu_RetirerFavorisSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisSociete.Click, pop_ts_RetirerFavorisSociete.Click
        frmMain.DefInstance.Favoris_BasculerSociete(Me.gri_ListeSociete, False)
    End Sub

    Private Sub mnu_AjouterFavoriscontact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_AjouterFavorisContact.Click, mnu_AjouterFavorisContact.Click
        frmMain.DefInstance.Favoris_BasculerContact(Me.gri_ListeContact, True)
    End Sub

    Private Sub mnu_RetirerFavoriscontact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_RetirerFavorisContact.Click, mnu_RetirerFavorisContact.Click
        frmMain.DefInstance.Favoris_BasculerContact(Me.gri_ListeContact, False)
    End Sub
    Private Sub mnu_InclureSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_InclureSociete.Click, pop_ts_InclureSociete.Click
        ' Including and excluding companies are handled by local methods, not by frmMain.
        Societe_Inclure_Liste()
    End Sub
    Private Sub mnu_ExclureSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ExclureSociete.Click, pop_ts_ExclureSociete.Click
        Societe_Exclure_Liste()
    End Sub

    Private Sub mnu_ModifierConc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierConcurrent.Click, pop_ts_ModifierConcurrent.Click
        Opport_conc_Modifier()
    End Sub

    Private Sub mnu_ModifierPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierPartenaire.Click, pop_ts_ModifierPartenaire.Click
        Opport_part_Modifier()
    End Sub

    Private Sub mnu_Modifieraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click, pop_ts_ModifierAction.Click
        frmMain.DefInstance.Action_Modifier(Me.gri_ListeAction)
    End Sub

    Private Sub mnu_Supprimeraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click, pop_ts_SupprimerAction.Click
        frmMain.DefInstance.Action_Supprimer(Me.gri_ListeAction)
    End Sub


    Private Sub mnu_Action_Priorite0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        ' Quick changes pass frmMain a column name and a value for the selected action rows. The
        ' priority items send 0 to 2, the state items 0 to 3.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 0)
    End Sub

    Private Sub mnu_Action_Priorite1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 1)
    End Sub

    Private Sub mnu_Action_Priorite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 2)
    End Sub

    Private Sub mnu_Action_Etat0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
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
        ' Sends Nothing as the new date_action value for the selected actions.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "date_action", Nothing)
    End Sub
#End Region

#Region "barres outils groupe partie haute"


    Private Sub ts_btn_General_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_General.Click
        ' The upper toolbar mirrors the navigation menu item for item.
        ChangementAffichage_general()
    End Sub
    Private Sub ts_btn_ListeContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        ChangementAffichage_Contacts()
    End Sub

    Private Sub ts_btn_ListeSocietes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeSocietes.Click
        ChangementAffichage_Societes()
    End Sub
    Private Sub ts_btn_ListeOpportunites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeOpportunites.Click
        ChangementAffichage_Opportunités()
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

#Region "barres outils general, contact suivant "
    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        ' Moving focus to the next control makes the control being edited lose focus, which lets
        ' its validation events run before the save reads the form. The menu versions of these
        ' commands do not make this call.
        Me.Select(True, True)
        If Groupe_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        Me.Select(True, True)
        Groupe_Saisie_Enregistrer(False)
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        Me.Select(True, True)
        ' Starts a new input only after a successful save, as the menu version does.
        If Groupe_Saisie_Enregistrer(False) Then Groupe_Saisie_Initialiser()
    End Sub

    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Me.Select(True, True)
        ' Moves focus the same way before deleting.
        Groupe_Saisie_Supprimer()
    End Sub

    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        ' Same sequence as the preview and print menu items.
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        ' The toolbar's cut, copy and paste use the same active-control helpers as the Edit menu.
        Edition_Couper()
    End Sub
    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Edition_Copier()
    End Sub

    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Edition_Coller()
    End Sub

#End Region

    Private Sub btn_ts_Outils_LivreBord_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Precedent.Click
        ' Logbook navigation also moves focus first, so pending edits are validated before the
        ' move.
        Me.Select(True, True)
        Navigation_LivreBord_Previous()
    End Sub

    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        Me.Select(True, True)
        Navigation_LivreBord_Next()
    End Sub

    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        ' Element navigation from the toolbar moves focus first; the menu version does not.
        Me.Select(True, True)
        Navigation_First()
    End Sub

    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        Me.Select(True, True)
        Navigation_Previous()
    End Sub
End Class
