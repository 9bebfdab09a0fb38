' Partial form class that edits one group record: it shows list counts and opportunity or
' late-action totals in the status bar, pages through groups with the navigator, and creates,
' loads, saves, deletes and reactivates the group being edited. Each navigation method first saves
' through Groupe_Saisie_Enregistrer, then moves _oNavigation and reloads through
' Groupe_Saisie_Charger. Saving branches on _ModeSaisie and calls a Groupe_Data_* method, which
' calls _App_Groupe and then pushes the result into ds_ListeGroupe and the main form's status bar.
' _FormulaireCharge is False while data is being loaded or written and is set back to True on
' every path that finishes. row_DetailGroupe always points at row 0 of
' ds_DetailGroupe.crmd_groupe.
Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds both status-bar panels from the current screen. i keeps -1 on any screen not listed,
    ''' such as the general screen, so the count panel is blanked. S stays empty except on the
    ''' opportunities and actions screens, so switching screens clears the message panel.
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Bar_Statut()
        Dim i As Integer = -1
        Dim S As String = ""
        Select Case _EcranCourant
            Case ECRAN_SOCIETES
                i = dv_ListeSociete.Count
            Case ECRAN_CONTACTS
                i = dv_ListeContact.Count
            Case ECRAN_OPPORTUNITES
                i = dv_ListeOpport.Count
                ' The %1, %2 and %3 placeholders take the total, the weighted total and the
                ' currency symbol, in that order. The "#,0" format adds digit grouping and drops
                ' decimals, so 1234567.8 is shown as 1,234,568 with the current culture's
                ' separator.
                S = g_Local.GetText("_#0331", "Total montants: %1 %3 (pondéré: %2 %3)", _
                    Format(_MtOpport_Total, "#,0"), Format(_MtOpport_Pondere_Total, "#,0"), _
                    g_AppLayer.Symb_Devise)
                S = S & " - " & _
                    g_Local.GetText("_#0332", "Sélection: %1 %3 (pondéré: %2 %3)", _
                    Format(_MtOpport_Selection, "#,0"), Format(_MtOpport_Pondere_Selection, "#,0"), _
                    g_AppLayer.Symb_Devise)
            Case ECRAN_ACTIONS
                i = dv_ListeAction.Count
                ' Singular and plural use separate texts. With 0 late actions S stays empty. With
                ' 3 late actions the result is "3 actions en retard".
                If _Nb_Actions_Retard = 1 Then
                    S = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf _Nb_Actions_Retard > 1 Then
                    S = g_Local.GetText("_#0334", "%1 actions en retard", CStr(_Nb_Actions_Retard))
                End If
            Case ECRAN_PARTENAIRES
                i = dv_ListePart.Count
            Case ECRAN_CONCURRENTS
                i = dv_ListeConc.Count
        End Select
        ' The count picks one of three status texts: -1 gives an empty panel, 0 gives the "none"
        ' text alone, and 5 gives "5 " followed by g_Texte_Statut(2).
        Select Case i
            Case -1     ' pas de liste à afficher
                bar_Statut_PanelListe.Text = ""
            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0) ' "Aucun élément"
            Case 1
                bar_Statut_PanelListe.Text = i.ToString & " " & g_Texte_Statut(1)  ' "élément affiché"
            Case Else
                bar_Statut_PanelListe.Text = i.ToString & " " & g_Texte_Statut(2)  ' "éléments affichés"
        End Select
        bar_Statut_PanelMsg.Text = S
    End Sub

    ''' <summary>
    ''' All six navigation methods follow the same pattern. Nothing moves unless the navigator
    ''' allows the direction and Groupe_Saisie_Enregistrer returns True. That method also returns
    ''' True when the user declines to save, after pending edits have been discarded, so the move
    ''' then goes ahead without the edits. It returns False only on a validation or data error,
    ''' which keeps the user on the current group.
    ''' </summary>
    Private Sub Navigation_First()
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.First()
                Groupe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Previous()
        Me.TopMost = True
        If _oNavigation.CanGoBackward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.Previous()
                Groupe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Next()
        Me.TopMost = True
        If _oNavigation.CanGoForward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.Next()
                Groupe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Last()
        Me.TopMost = True
        If _oNavigation.CanGoForward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.Last()
                Groupe_Saisie_Charger(False)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' The LivreBord variants move along the LivreBord history instead of the element list. They
    ''' reload with True, so the key comes from the LivreBord side and Groupe_Saisie_Charger does
    ''' not write the visit back into the LivreBord.
    ''' </summary>
    Private Sub Navigation_LivreBord_Previous()
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoBackward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Previous()
                Groupe_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_LivreBord_Next()
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoForward() Then
            If Groupe_Saisie_Enregistrer(True) Then
                _oNavigation.LivreBord_Next()
                Groupe_Saisie_Charger(True)
            End If
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Sets which navigation buttons are enabled. In creation mode every button is disabled,
    ''' because the new group has no key in the navigator yet. Otherwise the element buttons need
    ''' IsNavigationKey as well as the direction check, while the LivreBord buttons depend only on
    ''' their own checks.
    ''' </summary>
    Private Sub Navigation_Agencer()
        If _ModeSaisie = eModeSaisie.Creation Then
            Me.btn_ts_Outils_Element_Premier.Enabled = False
            Me.btn_ts_Outils_Element_Precedent.Enabled = False
            Me.btn_ts_Outils_Element_Suivant.Enabled = False
            Me.btn_ts_Outils_Element_Dernier.Enabled = False

            Me.btn_ts_Outils_LivreBord_Precedent.Enabled = False
            Me.btn_ts_Outils_LivreBord_Suivant.Enabled = False
        Else
            If _oNavigation.IsNavigationKey Then
                Me.btn_ts_Outils_Element_Premier.Enabled = _oNavigation.CanGoBackward
                Me.btn_ts_Outils_Element_Precedent.Enabled = _oNavigation.CanGoBackward
                Me.btn_ts_Outils_Element_Suivant.Enabled = _oNavigation.CanGoForward
                Me.btn_ts_Outils_Element_Dernier.Enabled = _oNavigation.CanGoForward
            Else
                Me.btn_ts_Outils_Element_Premier.Enabled = False
                Me.btn_ts_Outils_Element_Precedent.Enabled = False
                Me.btn_ts_Outils_Element_Suivant.Enabled = False
                Me.btn_ts_Outils_Element_Dernier.Enabled = False
            End If

            Me.btn_ts_Outils_LivreBord_Precedent.Enabled = _oNavigation.LivreBord_CanGoBackward
            Me.btn_ts_Outils_LivreBord_Suivant.Enabled = _oNavigation.LivreBord_CanGoForward
        End If
        ' The menu items copy the toolbar buttons' state, so these lines must stay after every
        ' branch above has set the buttons.
        Me.mnu_Element_Premier.Enabled = Me.btn_ts_Outils_Element_Premier.Enabled
        Me.mnu_Element_Precedent.Enabled = Me.btn_ts_Outils_Element_Precedent.Enabled
        Me.mnu_Element_Suivant.Enabled = Me.btn_ts_Outils_Element_Suivant.Enabled
        Me.mnu_Element_Dernier.Enabled = Me.btn_ts_Outils_Element_Dernier.Enabled
    End Sub

    ''' <summary>
    ''' Saves the action filter checkboxes into the _EtatCheckBoxesAction slot indexed by
    ''' _iVoirAction, so each action view keeps its own filter. EtatCheckBoxesAction_Restaurer reads
    ''' back exactly the same fields, so a new checkbox must be added to both methods.
    ''' </summary>
    Private Sub EtatCheckBoxesAction_Memoriser(ByVal _iVoirAction As Short)
        With Me._EtatCheckBoxesAction(_iVoirAction)
            .Etat0_Checked = Me.chk_FiltreAction_Etat0.Checked
            .Etat1_Checked = Me.chk_FiltreAction_Etat1.Checked
            .Etat2_Checked = Me.chk_FiltreAction_Etat2.Checked
            .Etat3_Checked = Me.chk_FiltreAction_Etat3.Checked
            .Famille1_Checked = Me.chk_FiltreAction_Famille1.Checked
            .Famille2_Checked = Me.chk_FiltreAction_Famille2.Checked
            .Famille3_Checked = Me.chk_FiltreAction_Famille3.Checked
            .Famille4_Checked = Me.chk_FiltreAction_Famille4.Checked
            .Famille5_Checked = Me.chk_FiltreAction_Famille5.Checked
            .Famille6_Checked = Me.chk_FiltreAction_Famille6.Checked
            .Retard_Checked = Me.chk_FiltreAction_Retard.Checked
        End With
    End Sub

    Private Sub EtatCheckBoxesAction_Restaurer(ByVal _iVoirAction As Short)
        With Me._EtatCheckBoxesAction(_iVoirAction)
            Me.chk_FiltreAction_Etat0.Checked = .Etat0_Checked
            Me.chk_FiltreAction_Etat1.Checked = .Etat1_Checked
            Me.chk_FiltreAction_Etat2.Checked = .Etat2_Checked
            Me.chk_FiltreAction_Etat3.Checked = .Etat3_Checked
            Me.chk_FiltreAction_Famille1.Checked = .Famille1_Checked
            Me.chk_FiltreAction_Famille2.Checked = .Famille2_Checked
            Me.chk_FiltreAction_Famille3.Checked = .Famille3_Checked
            Me.chk_FiltreAction_Famille4.Checked = .Famille4_Checked
            Me.chk_FiltreAction_Famille5.Checked = .Famille5_Checked
            Me.chk_FiltreAction_Famille6.Checked = .Famille6_Checked
            Me.chk_FiltreAction_Retard.Checked = .Retard_Checked
        End With
    End Sub
#Region "Saisie d'un groupe"
    ''' <summary>
    ''' Prepares an empty group for creation and returns False without changing anything if the user
    ''' profile does not allow modification. The new row must exist before the dependent lists are
    ''' initialised and filtered. _ModeSaisie must be Creation before Navigation_Agencer runs, so
    ''' that all navigation buttons end up disabled.
    ''' </summary>
    Private Function Groupe_Saisie_Initialiser() As Boolean

        If Not (_oBag.UserProfile.Privilege.ModificationAutorisee) Then Return False

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()
        _FormulaireCharge = False
        _App_Groupe.New_Detail_Groupe(Me.ds_DetailGroupe)
        ' Rows(0) needs New_Detail_Groupe to have put at least one row into crmd_groupe.
        row_DetailGroupe = CType(ds_DetailGroupe.crmd_groupe.Rows(0), StorageArea.dsGroupe0.crmd_groupeRow)
        Opport_conc_Init_Liste()
        Opport_part_Init_Liste()
        Action_Init_Liste()
        _Win_Memo.Init_Liste()
        Formulaire_Filtrer_Listes()
        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True
        Me.BindingContext(ds_DetailGroupe.crmd_groupe).Position = 0
        ChangementAffichage_Creation()
        Formulaire_Agencer()
        Navigation_Agencer()
        Me.Text = g_Local.GetText("_#0073", "Nouveau groupe")
        Me.ActiveControl = Me.txt_Lib_Groupe
        Me.ActiveControl = Me.txt_Lib_Groupe
        Me.txt_Lib_Groupe.Focus()
        Me.ResumeLayout()
        Windows.Forms.Cursor.Current = Cursors.Default
        Return True
    End Function
    ''' <summary>
    ''' Loads the group whose key the navigator returns; with p_Depuis_LivreBord True, the key comes
    ''' from the LivreBord side. Returns False after an error message, hiding the form, when no row
    ''' comes back. The mode becomes Modification or Consultation depending on the privilege, and
    ''' the title, buttons and focus are refreshed afterwards.
    ''' </summary>
    Private Function Groupe_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()
        _FormulaireCharge = False

        _App_Groupe.Fill_Detail_Groupe(ds_DetailGroupe, _oNavigation.GetCurrentKey(p_Depuis_LivreBord))
        If ds_DetailGroupe.crmd_groupe.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Groupe' not found", MsgBoxStyle.Critical)
            If Me.Visible Then
                Me.Hide()
            End If
            ' The early exit has to undo SuspendLayout and the wait cursor itself, because the
            ' normal ending further down is skipped.
            Me.ResumeLayout()
            Windows.Forms.Cursor.Current = Cursors.Default
            Return False
        End If

        row_DetailGroupe = CType(ds_DetailGroupe.crmd_groupe.Rows(0), StorageArea.dsGroupe0.crmd_groupeRow)
        Opport_conc_Charger_Liste()
        Opport_part_Charger_Liste()
        Action_Charger_Liste()
        _Win_Memo.Charger_Liste(Me.row_DetailGroupe.id_groupe)
        Formulaire_Filtrer_Listes()
        _ModeSaisie = IIf(_oBag.UserProfile.Privilege.ModificationAutorisee, eModeSaisie.Modification, eModeSaisie.Consultation)
        _FormulaireCharge = True
        ' Accepting the freshly loaded data clears every row state. Because of this, HasChanges in
        ' Groupe_Saisie_Enregistrer reports only what the user edited after loading.
        Me.ds_DetailGroupe.AcceptChanges()
        Me.BindingContext.Item(ds_DetailGroupe.crmd_groupe).Position = 0
        ' Only ordinary navigation adds to the LivreBord history. Moving through the history
        ' itself must not write new entries into it.
        If Not p_Depuis_LivreBord Then
            _oNavigation.LivreBord_Write()
        End If
        Recents_New()
        Navigation_Agencer()
        Formulaire_Agencer()
        Formulaire_Titrer()
        ' On the general screen the focus goes to the group name.
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ActiveControl = Me.txt_Lib_Groupe
            Me.txt_Lib_Groupe.Focus()
        End If

        Me.ResumeLayout()
        Windows.Forms.Cursor.Current = Cursors.Default
        Return True
    End Function
    ''' <summary>
    ''' Runs after a successful creation, once row_DetailGroupe holds its new id_groupe. The memo
    ''' window is rekeyed to that id, the id is added to the navigator and made current, and the
    ''' visit is recorded. For id 42 and name "Alpha", the title becomes "Alpha  [Groupe #42]" with
    ''' "Groupe" localised.
    ''' </summary>
    Private Sub Groupe_Saisie_Basculer_Creation_Modif()
        _ModeSaisie = eModeSaisie.Modification
        Recents_New()
        _Win_Memo.Id_Cle = row_DetailGroupe.id_groupe
        Formulaire_Filtrer_Listes()
        ' Add returns the position of the new key, which becomes the navigator's current index.
        _oNavigation.Index = _oNavigation.Add(row_DetailGroupe.id_groupe)
        _oNavigation.LivreBord_Write()
        Navigation_Agencer()
        ChangementAffichage_general()
        Formulaire_Agencer()
        Me.Text = row_DetailGroupe.lib_groupe
        Me.Text &= "  [" & g_Local.GetText("_#0016", "Groupe") & " #" & row_DetailGroupe.id_groupe & "]"
    End Sub
    ''' <summary>
    ''' Reapplies the filter of every dependent list, including the memo window's list. It is called
    ''' after loading, after initialisation and after a creation turns into a modification.
    ''' </summary>
    Private Sub Formulaire_Filtrer_Listes()
        Contact_Filtrer_Liste()
        Societe_Filtrer_Liste()
        Opport_Filtrer_Liste()
        Opport_conc_Filtrer_Liste()
        Opport_part_Filtrer_Liste()
        Action_Filtrer_Liste()
        _Win_Memo.Filtrer_Liste()
    End Sub
    ''' <summary>
    ''' Only the VSTextBox controls placed directly on the ong_General tab are validated. A failure
    ''' there stops the save before anything is written.
    ''' </summary>
    Private Function Groupe_Saisie_Valider() As Boolean
        If Not (_oVSCtlManager.Valider_Saisie_VSTextBox(Me.ong_General.Controls)) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns True whenever the caller may carry on, even when nothing was saved. In Abandon or
    ''' Inactive mode nothing is done. In Consultation mode the edit is cancelled. When the user
    ''' declines the confirmation, the edits are discarded. With p_Confirmer False the save runs
    ''' without asking. False means validation failed or the data layer refused the change.
    ''' </summary>
    Private Function Groupe_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim bDone As Boolean
        Dim sMsg As String
        Dim sTitre As String

        If Me._ModeSaisie = eModeSaisie.Abandon Or Me._ModeSaisie = eModeSaisie.Inactive Then Return True
        If Me._ModeSaisie = eModeSaisie.Consultation Then
            Groupe_Saisie_Abandonner()
            Return True
        End If

        If Not Groupe_Saisie_Valider() Then Return False

        ' EndCurrentEdit pushes the values of the bound controls into row_DetailGroupe. After it,
        ' HasChanges and the lib_groupe shown in the question reflect what the user typed.
        Me.BindingContext.Item(ds_DetailGroupe.crmd_groupe).EndCurrentEdit()

        If Me._ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                sTitre = g_Local.GetText("_#0065", "Création d'un groupe")
                sMsg = g_Local.GetText("_#0069", "Voulez-vous enregistrer le nouveau groupe %1 ?", Me.row_DetailGroupe.lib_groupe)
                If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then
                    Groupe_Saisie_Abandonner()
                    Return True
                End If
            End If
            ' A successful creation switches the form into modification mode, so the next save
            ' updates the same group rather than creating another one.
            bDone = Groupe_Data_Creer()
            If bDone Then Groupe_Saisie_Basculer_Creation_Modif()
        ElseIf Me._ModeSaisie = eModeSaisie.Modification Then
            ' An unchanged group returns True without a question or a database call.
            If Not CalreVo.Kernel.DatasetTools.HasChanges(Me.ds_DetailGroupe) Then Return True ' Rien à modifier !
            If p_Confirmer Then
                sTitre = g_Local.GetText("_#0066", "Modification d'un groupe")
                sMsg = g_Local.GetText("_#0071", "Voulez-vous enregistrer les modifications apportées au groupe %1 ?", Me.row_DetailGroupe.lib_groupe)
                If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then
                    Groupe_Saisie_Abandonner()
                    Return True
                End If
            End If
            bDone = Groupe_Data_Modifier()
        End If
        ' bDone stays False unless Groupe_Data_Creer or Groupe_Data_Modifier succeeded, so the
        ' title is only refreshed after a real write.
        If bDone Then Formulaire_Titrer()

        Return bDone

    End Function
    ''' <summary>
    ''' Deletes a group on request from outside this form. If it is the group on display, the work
    ''' goes to Groupe_Saisie_Supprimer, which also reloads or hides the form. Otherwise the
    ''' caller's Lib_Groupe is used in the confirmation, and the key is dropped from the navigator
    ''' on success. Returns False when the user declines or the deletion fails.
    ''' </summary>
    Public Function Groupe_Externe_Supprimer(ByVal Id_Groupe As Integer, ByVal Lib_Groupe As String) As Boolean
        Dim bDetailDansDetail As Boolean = False
        If Me.row_DetailGroupe IsNot Nothing Then
            bDetailDansDetail = (Id_Groupe = Me.row_DetailGroupe.id_groupe)
        End If

        If bDetailDansDetail Then
            Return Groupe_Saisie_Supprimer()
        Else
            Dim sMsg As String = g_Local.GetText("_#0074", "%1 va être supprimé de la liste des groupes.", Lib_Groupe) _
            & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
            Dim sTitre As String = g_Local.GetText("_#0075", "Suppression d'un groupe")

            If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then Return False

            If Groupe_Data_Supprimer(Id_Groupe) Then
                _oNavigation.RemoveKey(Id_Groupe)
                Navigation_Agencer()
                Return True
            End If
            Return False

        End If

    End Function
    ''' <summary>
    ''' Deletes the group on display after confirmation, then moves to another group. If
    ''' RemoveCurrentKey returns True, the group that is now current is loaded. Otherwise no group
    ''' is left to show and the form is hidden.
    ''' </summary>
    Private Function Groupe_Saisie_Supprimer() As Boolean

        Dim Id_Groupe As Integer = Me.row_DetailGroupe.id_groupe

        Dim sMsg As String = g_Local.GetText("_#0074", "%1 va être supprimé de la liste des groupes.", Me.row_DetailGroupe.lib_groupe) _
            & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        Dim sTitre As String = g_Local.GetText("_#0075", "Suppression d'un groupe")

        If MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, sTitre) = MsgBoxResult.No Then Return False

        If Not Groupe_Data_Supprimer(Me.row_DetailGroupe.id_groupe) Then Return False

        ' Cancelling puts the mode in Abandon, so a later save attempt returns True without trying
        ' to write the deleted group.
        Groupe_Saisie_Abandonner()
        If _oNavigation.RemoveCurrentKey() Then
            Groupe_Saisie_Charger(False)
        Else
            Me.Hide()
        End If

        Return True
    End Function

    ''' <summary>
    ''' After reactivation, pending edits are dropped and the group is reloaded from the navigator's
    ''' current key, so the form shows the stored state rather than leftover input.
    ''' </summary>
    Private Function Groupe_Saisie_Reactiver() As Boolean
        If Not Groupe_Data_Reactiver(Me.row_DetailGroupe.id_groupe) Then Return False
        Groupe_Saisie_Abandonner()
        Groupe_Saisie_Charger(False)
        Return True

    End Function

    ''' <summary>
    ''' CancelCurrentEdit reverts any edit still pending in the bound controls of the current row.
    ''' The Abandon mode then makes Groupe_Saisie_Enregistrer return True without saving.
    ''' </summary>
    Private Sub Groupe_Saisie_Abandonner()
        Me.BindingContext.Item(ds_DetailGroupe.crmd_groupe).CancelCurrentEdit()
        _ModeSaisie = eModeSaisie.Abandon
    End Sub

#End Region
#Region "Accès aux données d'un groupe"
    ''' <summary>
    ''' Each Groupe_Data_* method clears _FormulaireCharge for the duration of the call and sets it
    ''' back to True on both the success and the failure path. On failure it shows
    ''' _App_Groupe.ErrorMsg and returns False, leaving the detail dataset as it was.
    ''' </summary>
    Private Function Groupe_Data_Creer() As Boolean
        _FormulaireCharge = False
        If _App_Groupe.Add_Detail_Groupe(Me.ds_DetailGroupe) Then
            ' Accepting the changes marks the new row as saved, so a following modification check
            ' does not see it as still pending.
            Me.ds_DetailGroupe.AcceptChanges()
            Groupe_Rafraichir_Liste_Update()
            _FormulaireCharge = True
            Return True
        Else
            Dim sTitre As String = g_Local.GetText("_#0065", "Création d'un groupe")
            Dim sMsg As String = g_Local.GetText("_#0058", "Création impossible") & " : " & Me._App_Groupe.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If
    End Function
    Private Function Groupe_Data_Modifier() As Boolean
        _FormulaireCharge = False
        If _App_Groupe.Update_Detail_Groupe(Me.ds_DetailGroupe) Then
            Me.ds_DetailGroupe.AcceptChanges()
            Groupe_Rafraichir_Liste_Update()
            ' A modification also refreshes the company list, in addition to the group list that
            ' creation refreshes.
            Societe_Rafraichir_Liste_Update()
            _FormulaireCharge = True
            Return True
        Else
            Dim sTitre As String = g_Local.GetText("_#0066", "Modification d'un groupe")
            Dim sMsg As String = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Groupe.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If
    End Function
    Private Function Groupe_Data_Supprimer(ByVal Id_Groupe As Integer) As Boolean
        _FormulaireCharge = False
        If _App_Groupe.Remove_Groupe(Id_Groupe) Then
            ' Only the list is updated here. The detail row is not reset, and the callers decide
            ' whether to reload the form or hide it.
            Groupe_Rafraichir_Liste_Delete(Id_Groupe)
            _FormulaireCharge = True
            Return True
        Else
            Dim sTitre As String = g_Local.GetText("_#0075", "Suppression d'un groupe")
            Dim sMsg As String = g_Local.GetText("_#0051", "Suppression impossible") & " : " & Me._App_Groupe.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If
    End Function
    Private Function Groupe_Data_Reactiver(ByVal Id_Groupe As Integer) As Boolean
        _FormulaireCharge = False
        If _App_Groupe.UnRemove_Groupe(Id_Groupe) Then
            ' The detail row is cleared too when one is loaded, so the form and the list agree
            ' before the caller reloads.
            If Not (row_DetailGroupe Is Nothing) Then
                row_DetailGroupe.annule = False
            End If
            Groupe_Rafraichir_Liste_UnDelete(Id_Groupe)
            _FormulaireCharge = True
            Return True
        Else
            Dim sTitre As String = g_Local.GetText("_#0355", "Réactivation d'un groupe")
            Dim sMsg As String = g_Local.GetText("_#0264", "Réactivation impossible") & " : " & Me._App_Groupe.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
            _FormulaireCharge = True
            Return False
        End If
    End Function
#End Region
#Region "Liste des groupes"
    ''' <summary>
    ''' Copies the saved detail row into the shared group list, if that list exists. Merge with
    ''' preserveChanges False overwrites the matching list row, and MissingSchemaAction.Ignore drops
    ''' columns the list schema lacks. lib_nationalite is then set from the combo's displayed text,
    ''' and the row is accepted so the list does not show it as pending.
    ''' </summary>
    Private Sub Groupe_Rafraichir_Liste_Update()
        If Me.ds_ListeGroupe Is Nothing Then Exit Sub
        Dim r As StorageArea.dsGroupe1.crmd_groupeRow
        Me.TopMost = True
        Me.ds_ListeGroupe.Merge(Me.ds_DetailGroupe, False, System.Data.MissingSchemaAction.Ignore)
        r = Me.ds_ListeGroupe.crmd_groupe.FindByid_groupe(row_DetailGroupe.id_groupe)
        If Not (r Is Nothing) Then
            With r
                .lib_nationalite = CStr(Me.cbo_Nationalite.SelectedDisplayMember)
                .AcceptChanges()
            End With
        End If
        ' The main form recounts its list, because the merge may have added a row there after a
        ' creation.
        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()
        Me.TopMost = False
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' A deleted group stays in the list row with annule set to True rather than being removed. It
    ''' is also taken out of the main form's recent items, and the main status bar is recounted.
    ''' </summary>
    Private Sub Groupe_Rafraichir_Liste_Delete(ByVal p_Id_groupe As Integer)
        If Me.ds_ListeGroupe Is Nothing Then Exit Sub
        Dim r As StorageArea.dsGroupe1.crmd_groupeRow
        Me.TopMost = True
        r = Me.ds_ListeGroupe.crmd_groupe.FindByid_groupe(p_Id_groupe)
        If Not (r Is Nothing) Then
            r.annule = True
            Me.ds_ListeGroupe.AcceptChanges()
        End If
        frmMain.DefInstance.Recents_SupprimerElement(StorageArea.eSchemaTable.crmd_groupe, p_Id_groupe)
        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()
        Me.TopMost = False
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Mirror of the delete refresh: annule goes back to False and the counts are refreshed, but
    ''' the group is not added back to the recent items.
    ''' </summary>
    Private Sub Groupe_Rafraichir_Liste_UnDelete(ByVal p_Id_groupe As Integer)
        If Me.ds_ListeGroupe Is Nothing Then Exit Sub
        Dim r As StorageArea.dsGroupe1.crmd_groupeRow
        Me.TopMost = True
        r = Me.ds_ListeGroupe.crmd_groupe.FindByid_groupe(p_Id_groupe)
        If Not (r Is Nothing) Then
            r.annule = False
            Me.ds_ListeGroupe.AcceptChanges()
        End If
        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()
        Me.TopMost = False
        Me.BringToFront()
    End Sub
#End Region

End Class
