' Partial code for the establishment detail form, covering the behaviour behind its action list,
' memo tab, address fields and outside links. Action_Filtrer_Liste builds a DataView RowFilter
' from the checkboxes, date boxes, view combo and search box. Nearly every list event handler ends
' up calling it, and after filtering it recounts late actions and refreshes the status bar.
' Address handling reads the current record in row_DetailEtablis and row_ComplementEtablis: it
' shows department and region or state/province by country, fills department and region from the
' postal code through _App_Geo, and turns the SIRET suffix red when the check fails. It also
' cleans the address and city text to build map search URLs, and opens the contact detail and
' proximity forms. Most event handlers do nothing until _FormulaireCharge is true, so events
' raised while the form is still loading are ignored.
Option Strict Off
Option Explicit On

#Region "Imports directives"
Imports CalreVo.Kernel
Imports CalreVo.Kernel.ClaLocalisation
Imports ReflexClient.AppLayer
Imports CalreVo.Controls.Cellule
Imports ZedGraph
Imports CalreVo.Controls
#End Region

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////////////////////////////////////
    '
    '   Métier Actions
    '
    '/////////////////////////////////////////////////////////////////////

#Region "Action : filtrage"

    ''' <summary>
    ''' Turns the filter controls into one RowFilter expression for dv_ListeAction and applies it.
    ''' It then recounts late actions, refreshes the status bar and selects the first visible row.
    ''' It runs on the search button, Enter in the search box, checkbox clicks, view combo changes,
    ''' date validation and external refreshes.
    ''' </summary>
    Private Sub Action_Filtrer_Liste()
        ' sRowFilter collects the final expression. In the two three-slot arrays declared next,
        ' slot 1 receives the state checkbox conditions and slot 2 the family conditions; this
        ' method never writes slot 0.
        Dim sRowFilter As String = ""
        'Création d'un tableau de 3 cellules vides.
        Dim sRowFilters() As String = {"", "", ""}, sFilters() As String = {"", "", ""}
        Dim sQuickSearchFilter As String = ""

        ' The wait cursor stays on for the whole rebuild and is set back to the default at the end
        ' of this method.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The selection is cleared before the view changes so no row that the new filter may hide
        ' stays selected; the first remaining row is selected again after filtering.
        gri_ListeAction.UnSelectAllRows()

        Dim lOk As Boolean
        ' The search box text goes to _oSoundex first, because its Ref_Exactly value is what the
        ' quick-search column conditions below are built from.
        lOk = _oSoundex.InitSearchRank(txt_RechercherAction.BoxText)

        ' Sélection Actions par état
        SqlTools.addCheckedFilter(sRowFilters(1), sFilters(1), Me.chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
        ' Each state checkbox is paired with one id_etat_action value from 0 to 3, and all of them
        ' feed group slot 1.
        SqlTools.addCheckedFilter(sRowFilters(1), sFilters(1), Me.chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
        SqlTools.addCheckedFilter(sRowFilters(1), sFilters(1), Me.chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
        SqlTools.addCheckedFilter(sRowFilters(1), sFilters(1), Me.chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)

        ' Sélection Actions par Famille
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
        ' The six family checkboxes map in the same way to id_famille_action values 1 to 6, in
        ' group slot 2.
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
        SqlTools.addCheckedFilter(sRowFilters(2), sFilters(2), Me.chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)

        ' Quick search (colonnes de la Datagrid)
        SqlTools.addLikeStartFilter(sRowFilter, _oSoundex.Ref_Exactly, "objet")
        ' The quick search covers objet, lib_societe, categorie and sous_categorie, the same four
        ' columns named in the search button tooltip.
        SqlTools.addLikeStartFilter(sRowFilter, _oSoundex.Ref_Exactly, "lib_societe")
        SqlTools.addLikeStartFilter(sRowFilter, _oSoundex.Ref_Exactly, "categorie")
        SqlTools.addLikeStartFilter(sRowFilter, _oSoundex.Ref_Exactly, "sous_categorie")

        Dim i As Integer
        ' Every group slot from both arrays is passed to SqlTools.addAnd, so the state group, the
        ' family group and the search conditions all end up in one expression.
        For i = 0 To 2
            SqlTools.addAnd(sRowFilter, sRowFilters(i))
            SqlTools.addAnd(sRowFilter, sFilters(i))
        Next
        If Not dat_DateAction.IsNullDate Then
            ' The bound is the chosen date plus one day with a strict less-than. With a midnight
            ' date of the 10th, the limit is the 11th at 00:00, so actions stamped at any time on
            ' the 10th still pass.
            SqlTools.addAnd(sRowFilter, " date_action < " & DateTimeTools.DateTimeToLitteral(dat_DateAction.BoxDate.AddDays(1)))
        End If
        If Not dat_DateEcheanceAction.IsNullDate Then
            ' The due-date box is handled the same way: the limit is the day after the chosen due
            ' date, with a strict comparison.
            SqlTools.addAnd(sRowFilter, " date_echeance < " & DateTimeTools.DateTimeToLitteral(dat_DateEcheanceAction.BoxDate.AddDays(1)))
        End If

        ' When the late checkbox is ticked, only actions with a positive retard value stay in the
        ' list.
        If chk_FiltreAction_Retard.Checked Then SqlTools.addAnd(sRowFilter, " retard > 0")

        ' The selected value of the view combo is converted to Short and compared with the three
        ' view constants. Any other value adds no visibility condition at all.
        Select Case CShort(cbo_VoirAction.SelectedValueMember)
            Case _iVoirAction_Tous : SqlTools.addAnd(sRowFilter, " filtre_visible = true")
            Case _iVoirAction_Equipe : SqlTools.addAnd(sRowFilter, " filtre_equipe = true")
            Case _iVoirAction_Mes : SqlTools.addAnd(sRowFilter, " filtre_mes = true")
        End Select

        ' The quick-search filter string is appended here as the last user condition before the
        ' fixed id condition.
        SqlTools.addAnd(sRowFilter, sQuickSearchFilter)

        ' This condition is always appended, so rows whose id_Action is zero or negative never
        ' show, whatever the other filters say.
        SqlTools.addAnd(sRowFilter, " id_Action > 0")

        Try
            ' With CaseSensitive off, string comparisons in the filter ignore case, so the search
            ' text matches column values however they are capitalised.
            dv_ListeAction.Table.CaseSensitive = False
            ' Assigning RowFilter parses the expression at once, so a malformed condition throws
            ' here rather than later.
            dv_ListeAction.RowFilter = sRowFilter
        Catch
            ' When parsing fails, the filter is cleared so every row of the table shows, and the
            ' user gets a generic message.
            dv_ListeAction.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        ' The count must follow the filter assignment, because Action_Comptage walks the filtered
        ' view.
        Action_Comptage()
        Formulaire_Rafraichir_Bar_Statut()

        ' A row is selected only when the filter left at least one; on an empty view the grid
        ' stays unselected.
        If dv_ListeAction.Count > 0 Then
            gri_ListeAction.Select(0)
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

#Region "Actions : comptage"

    ''' <summary>
    ''' Stores in _Nb_Actions_Retard the number of rows visible in dv_ListeAction whose retard value
    ''' is positive. For example, three visible rows with retard 0, 2 and 5 give a count of 2.
    ''' </summary>
    Private Sub Action_Comptage()
        Dim oDRV As DataRowView
        Dim oROW As StorageArea.dsAction1.crmd_actionRow

        ' The counter is reset on every call, so it always reflects the current filter and does
        ' not add up across calls.
        _Nb_Actions_Retard = 0
        ' Enumerating a DataView yields only the rows that pass its current RowFilter, so hidden
        ' actions are not counted.
        For Each oDRV In dv_ListeAction
            ' The row is assigned to the typed action row without a cast; Option Strict Off at the
            ' top of the file permits this implicit conversion.
            oROW = oDRV.Row
            If oROW.retard > 0 Then _Nb_Actions_Retard += 1
        Next

    End Sub

#End Region

#Region "Action : rafraichissement sur création : frmDetailContact"

    ''' <summary>
    ''' Public entry point for other forms after they create an action: reload the list, re-apply
    ''' the current filter, recount and refresh the status bar.
    ''' </summary>
    Public Sub Action_Externe_Rafraichir_Liste()
        ' Nothing is reloaded when no establishment row is loaded or when the form is hidden.
        If row_DetailEtablis Is Nothing Or Not Visible Then Exit Sub

        ' Loading must come before filtering, because the filter only applies to rows already in
        ' the view.
        Action_Charger_Liste()
        Action_Filtrer_Liste()
        Action_Comptage()
        Formulaire_Rafraichir_Bar_Statut()
    End Sub
#End Region

#Region "Action : recherche rapide"

    Private Sub btn_Rechercheraction_Click(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles btn_RechercherAction.Click

        Action_Filtrer_Liste()

    End Sub

    Private Sub btn_InitRechercheraction_Click(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click

        ' Emptying the search box and filtering again removes the quick-search restriction, while
        ' the checkbox and date filters stay as they are.
        txt_RechercherAction.BoxText = ""
        Action_Filtrer_Liste()

    End Sub

    Private Sub btn_Rechercheraction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
        ' g_Local supplies the tooltip text for the given key, with the French sentence passed as
        ' the default text.
        _ToolTip.SetToolTip(CType(sender, Windows.Forms.Control), g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))
    End Sub

    Private Sub txt_Rechercheraction_KeyPress(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
        ' Enter in the search box starts the same filtering as the search button.
        If e.KeyChar.Equals(ChrW(Keys.Enter)) Then
            Action_Filtrer_Liste()
        End If
    End Sub


#End Region

#Region "Action : check boxes"

    ''' <summary>
    ''' A single handler serves all family, state and late checkboxes.
    ''' </summary>
    Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles _
        chk_FiltreAction_Famille1.Click, _
        chk_FiltreAction_Famille2.Click, _
        chk_FiltreAction_Famille3.Click, _
        chk_FiltreAction_Famille4.Click, _
        chk_FiltreAction_Famille5.Click, _
        chk_FiltreAction_Famille6.Click, _
        chk_FiltreAction_Etat0.Click, _
        chk_FiltreAction_Etat1.Click, _
        chk_FiltreAction_Etat2.Click, _
        chk_FiltreAction_Etat3.Click, _
        chk_FiltreAction_Retard.Click

        ' The checkbox state is stored under the current index of the view combo before filtering.
        ' This lets cbo_VoirAction_SelectedIndexChanged restore it for that index later.
        EtatCheckBoxesAction_Memoriser(cbo_VoirAction.SelectedIndex)
        Action_Filtrer_Liste()
    End Sub

#End Region

#Region "Opportunité : changement de filtre"

    Private Sub cbo_VoirOpport_SelectedIndexChanged(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles cbo_VoirOpport.SelectedIndexChanged
        ' Changing the opportunity view filters the opportunity list only after the form has
        ' finished loading.
        If _FormulaireCharge Then
            Opport_Filtrer_Liste()
        End If
    End Sub

#End Region

#Region "Action : changement de filtre"

    Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged
        If _FormulaireCharge Then
            ' The checkbox state saved for the newly selected view index is restored before
            ' filtering, so the filter is built from the restored checkboxes.
            EtatCheckBoxesAction_Restaurer(cbo_VoirAction.SelectedIndex)
            Action_Filtrer_Liste()
        End If
    End Sub

#End Region

#Region "Action : changement de date"
    ''' <summary>
    ''' The action date and the due date share this handler, so validating either one filters the
    ''' list again.
    ''' </summary>
    Private Sub dat_DateAction_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated

        If _FormulaireCharge Then
            Action_Filtrer_Liste()
        End If

    End Sub
#End Region

#Region "Memo"

#Region "Memos : changement de filtre"

    Private Sub gri_ListeMemo_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
        ' Id_Societe is set from the current establishment before each modify or new call on
        ' _Win_Memo.
        _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
        _Win_Memo.Memo_Modifier()
    End Sub

    Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
        ' The Enabled state of the new-memo menu item decides whether a double-click on an empty
        ' part of the grid may create a memo.
        If mnu_NouveauMemo.Enabled Then
            _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
            _Win_Memo.Memo_Nouveau()
        End If
    End Sub

    Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key deletes a memo only when the delete menu item is enabled, the same
            ' rule the menu itself follows.
            If mnu_SupprimerMemo.Enabled Then
                _Win_Memo.Memo_Supprimer()
            End If
        End If
    End Sub

    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged

        ' The category combo and the creator combo both filter the memo list again through
        ' _Win_Memo.
        If _FormulaireCharge Then
            _Win_Memo.Filtrer_Liste()
        End If
    End Sub

    Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
        ' MouseDown with the left button and a click count of 2 is treated as a double-click,
        ' which opens the memo for editing.
        If e.Button = System.Windows.Forms.MouseButtons.Left And e.Clicks = 2 Then
            _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
            _Win_Memo.Memo_Modifier()
        End If
    End Sub

    Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles btn_ts_Memo_Nouveau.Click
        _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
        _Win_Memo.Memo_Nouveau()
    End Sub

    Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles btn_ts_Memo_Modifier.Click
        _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
        _Win_Memo.Memo_Modifier()
    End Sub

    Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles btn_ts_Memo_Supprimer.Click
        ' Delete calls here do not set Id_Societe first, unlike the new and modify calls.
        _Win_Memo.Memo_Supprimer()
    End Sub

    Private Sub mnu_NouveauMemo_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles mnu_NouveauMemo.Click, pop_ts_nouveauMemo.Click
        _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
        _Win_Memo.Memo_Nouveau()
    End Sub

    Private Sub mnu_ModifierMemo_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles mnu_ModifierMemo.Click, pop_ts_ModifierMemo.Click
        _Win_Memo.Id_Societe = row_DetailEtablis.id_societe
        _Win_Memo.Memo_Modifier()
    End Sub

    Private Sub mnu_SupprimerMemo_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles mnu_SupprimerMemo.Click, pop_ts_SupprimerMemo.Click
        _Win_Memo.Memo_Supprimer()
    End Sub

#End Region

#End Region

#Region "Pays : sélection"

    ''' <summary>
    ''' Shows department and region for a French country, or state/province otherwise. It also sets
    ''' the default country code of the three phone fields from cod_pays.
    ''' </summary>
    Private Sub Formulaire_Agencer_Pays()
        If Not IsDBNull(row_DetailEtablis.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(row_DetailEtablis.cod_pays) Then
            ' Visibility is set only when it must change, or on every call while _FormulaireCharge
            ' is still false, which sets the first layout.
            If Not txt_Departement.Visible Or Not _FormulaireCharge Then
                txt_Departement.Visible = True
                txt_Region.Visible = True
                txt_Etat_Province.Visible = False
            End If
        Else
            If txt_Departement.Visible Or Not _FormulaireCharge Then
                txt_Departement.Visible = False
                txt_Region.Visible = False
                txt_Etat_Province.Visible = True
            End If
        End If

        If Not IsDBNull(row_DetailEtablis.cod_pays) Then
            ' The phone fields get the establishment's country as their default country code only
            ' when cod_pays is not DBNull.
            txt_Teleph_princip.DefaultCountryCode = row_DetailEtablis.cod_pays
            txt_Teleph_second.DefaultCountryCode = row_DetailEtablis.cod_pays
            txt_FAx.DefaultCountryCode = row_DetailEtablis.cod_pays
        End If

    End Sub

#End Region

#Region "SIRET : vérification intégrité"

    ''' <summary>
    ''' Colours the SIRET suffix field red when the full SIRET fails validation, and black when it
    ''' passes or the suffix is empty. It does nothing until both the detail row and the complement
    ''' row are loaded.
    ''' </summary>
    Private Sub Formulaire_Agencer_Siret()
        If row_DetailEtablis Is Nothing Then Exit Sub
        If row_ComplementEtablis Is Nothing Then Exit Sub

        If Not row_DetailEtablis.Iscod_fin_siretNull AndAlso row_DetailEtablis.cod_fin_siret.Trim.Length > 0 Then
            ' The full number checked is the company SIREN from the complement row followed by the
            ' establishment suffix from the detail row.
            If Not NormTools.Validate_Siret(row_ComplementEtablis.cod_siren & row_DetailEtablis.cod_fin_siret) Then
                txt_Cod_fin_siret.BoxForeColor = Color.Red
            Else
                txt_Cod_fin_siret.BoxForeColor = Color.Black
            End If
        Else
            txt_Cod_fin_siret.BoxForeColor = Color.Black
        End If
    End Sub

#End Region

#Region "Contact principal : picker"

    Private Sub Champs_Verrouiller_Picker()
        With row_DetailEtablis
            ' Each small button on a field is enabled only when its target exists: a positive
            ' contact id, a non-empty email, or a department, region or sector code other than "0"
            ' or 0.
            txt_Contact_Principal_Societe.LbtnEnabled = row_ComplementEtablis.id_contact_societe > 0
            txt_Contact_Principal_Etablis.LbtnEnabled = row_ComplementEtablis.id_contact_etablis > 0
            txt_email.LbtnEnabled = Not .IsemailNull AndAlso .email.Length > 0
            txt_Departement.LbtnEnabled = .code_departem_fr <> "0"
            txt_Region.LbtnEnabled = .code_region_fr <> "0"
            cbo_Sect_geo.LbtnButtonEnabled = .id_sect_geo > 0
        End With
    End Sub
#End Region

#Region "Code postal : rafraichissement dpt & region"

    ''' <summary>
    ''' For a French country, looks up department, region and neighbouring departments from the
    ''' postal code, and otherwise clears them. It then copies the codes into the row and the labels
    ''' into the text boxes, and refreshes the button states.
    ''' </summary>
    Private Sub Champs_Charger_DepartementRegion(ByVal p_Chargement_Etablis As Boolean)
        With _App_Geo
            ' When cod_pays is DBNull or not French, the lookup is skipped and the geo values are
            ' cleared.
            If Not IsDBNull(row_DetailEtablis.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(row_DetailEtablis.cod_pays) Then
                ' Recherche des infos de département + région
                .Get_DepartementRegion(row_DetailEtablis.code_postal)
                ' Recherche des infos des départements voisins
                .Get_DepartementsVoisins(row_DetailEtablis.code_postal)

            Else
                ' Effacement des infos de département + région
                .Clear_DepartementRegion()
            End If
            ' Réactualisation de la table
            If row_DetailEtablis.code_departem_fr <> .Cod_departem_fr Then row_DetailEtablis.code_departem_fr = .Cod_departem_fr
            ' Each code column is written only when it differs from the looked-up value, so an
            ' unchanged value is not reassigned.
            If row_DetailEtablis.code_region_fr <> .Cod_region_fr Then row_DetailEtablis.code_region_fr = .Cod_region_fr

            ' The visible label is compared first and written only when it differs from the
            ' looked-up label.
            If txt_Departement.Text <> .Lib_departem_fr Then txt_Departement.BoxText = .Lib_departem_fr
            If txt_Region.Text <> .Lib_region_fr Then txt_Region.BoxText = .Lib_region_fr

        End With
        ' The enable states are refreshed last, because the department and region codes they test
        ' may have just changed.
        Champs_Verrouiller_Picker()
    End Sub

#End Region

#Region "Pays : changement"

    Private Sub cbo_Pays_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Pays.Validated

        ' A country change first switches the visible fields, then reloads department and region
        ' for the new country.
        If _FormulaireCharge Then
            Formulaire_Agencer_Pays()
            Champs_Charger_DepartementRegion(False)
        End If

    End Sub

#End Region

#Region "Contact : picker"

    ''' <summary>
    ''' Opens the contact detail form on the company's main contact. The steps are: plug the form
    ''' into the main window, set its navigation to that single contact, configure it for
    ''' modification, then show it.
    ''' </summary>
    Private Sub txt_Contact_Principal_Societe_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Contact_Principal_Societe.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        ' Without a contact id greater than zero, no detail form is opened.
        If row_ComplementEtablis.id_contact_societe <= 0 Then Exit Sub

        With frmMain.DefInstance
            .Contact_plug_formulaire_detail()
        End With

        With frmDetailContact.DefInstance
            ' The navigation list is reset and given just this one contact id, so the detail form
            ' shows this contact only.
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_ComplementEtablis.id_contact_societe)
            ' When configuration fails, the method stops before the show step, so the detail form
            ' is not brought up.
            If Not .Formulaire_Configurer(eModeSaisie.Modification, False) Then Exit Sub
        End With

        With frmMain.DefInstance
            .Contact_show_formulaire_detail()
        End With

    End Sub

    ''' <summary>
    ''' Same sequence as the company contact button, but with the establishment's main contact id.
    ''' </summary>
    Private Sub txt_Contact_Principal_Etablis_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Contact_Principal_Etablis.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        If row_ComplementEtablis.id_contact_etablis <= 0 Then Exit Sub

        With frmMain.DefInstance
            .Contact_plug_formulaire_detail()
        End With

        With frmDetailContact.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_ComplementEtablis.id_contact_etablis)
            If Not .Formulaire_Configurer(eModeSaisie.Modification, False) Then Exit Sub
        End With

        With frmMain.DefInstance
            .Contact_show_formulaire_detail()
        End With

    End Sub

#End Region

#Region "eMail : code d'envoi du mail"

    Private Sub txt_email_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.LeftButtonClick
        If _FormulaireCharge Then
            If txt_email.BoxText.Length > 0 Then
                ' A new mail message is started only when the email box is not empty.
                claMailService.Nouveau_Message(txt_email.BoxText)
            End If
        End If
    End Sub

#End Region

#Region "Cartographie : route michelin"
    '========================================================================
    '   Cartographie: Route Michelin
    '
    '       http://www.viamichelin.com/viamichelin/fra/dyn/controller/
    '              mapPerformPage?strAddress=<adresse>
    '              &strCountry=EUR&strLocation=<ville>&strCP=<code postal>
    '========================================================================

    Private Sub lnk_carto1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnk_carto1.Click

        ' Map links do nothing while the form is still loading.
        If Not _FormulaireCharge Then Exit Sub

        Acces_viamichelin()

    End Sub

    Private Sub lnk_carto2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnk_carto2.Click

        If Not _FormulaireCharge Then Exit Sub

        Acces_mappy()

    End Sub

    Private Sub Acces_viamichelin()

        ' The URL is built only when a city is entered; otherwise the click does nothing.
        If txt_Ville.BoxText.Length > 0 Then
            ' The cleaned first address line, the cleaned city and the raw postal code are joined
            ' into the query parameters of the first mapping service.
            Dim sUrl As String = _
                "http://www.viamichelin.com/viamichelin/fra/dyn/controller/" & _
                "mapPerformPage?strAddress=" & _
                ValideAdresse(txt_Adresse_1.BoxText) & _
                "&strCountry=EUR&strLocation=" & _
                ValideVille(txt_Ville.BoxText) & _
                "&strCP=" & _
                txt_Code_postal.BoxText

            ' Lancement du browser
            claWebClient.Atteindre_URL(sUrl)
        End If
    End Sub

#End Region

#Region "Cartographie : mappy"
    '========================================================================
    '   Cartographie: Route Mappy
    '
    '       http://fr.mappy.com/map#d=
    '              <adresse>,
    '              <code postal>,
    '              <ville>
    '========================================================================
    Private Sub Acces_mappy()

        ' This link also needs a city. The cleaned address, the raw postal code and the cleaned
        ' city are then joined with commas in that order.
        If txt_Ville.BoxText.Length > 0 Then
            Dim sUrl As String = _
                "http://fr.mappy.com/map#d=" & _
                ValideAdresse(txt_Adresse_1.BoxText) & _
                "," & _
                txt_Code_postal.BoxText & _
                "," & _
                ValideVille(txt_Ville.BoxText)
            ' Lancement du browser
            claWebClient.Atteindre_URL(sUrl)
        End If
    End Sub

#End Region

#Region "Google Maps"
    Private Sub lnk_google_maps_adresse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_adresse.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Adresses()
    End Sub

    Private Sub lnk_google_maps_entreprise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_entreprise.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Entreprises()
    End Sub

    Private Sub pic_Google_Maps_recherches_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_google_maps_Recherches.Click
        If Not _FormulaireCharge Then Exit Sub

        ' The search icon toggles the panel holding the extra map search links.
        pan_google_maps_recherches.Visible = Not pan_google_maps_recherches.Visible

    End Sub

    Private Sub lnk_google_maps_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_ville.Click
        If Not _FormulaireCharge Then Exit Sub

        ' With the city-only flag, the street lines are left out and the search uses only city and
        ' postal code.
        Acces_Google_Maps_Adresses(True)
    End Sub

    Private Sub lnk_google_maps_hotels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_hotels.Click
        If Not _FormulaireCharge Then Exit Sub

        ' Category strings are passed already URL-formed, with plus signs and %27, because
        ' Acces_Google_Maps_Category adds them to the URL without passing them through FormatUrl.
        Acces_Google_Maps_Category("HOTELS,+HOTELS-RESTAURANTS")
    End Sub

    Private Sub lnk_google_maps_hotels_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_hotels_ville.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Category("HOTELS,+HOTELS-RESTAURANTS", True)
    End Sub

    Private Sub lnk_google_maps_restaurants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_restaurants.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Category("RESTAURANTS")
    End Sub

    Private Sub lnk_google_maps_restaurants_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_restaurants_ville.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Category("RESTAURANTS", True)
    End Sub

    Private Sub lnk_google_maps_location_voitures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_location_voitures.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Category("LOCATION+D%27AUTOMOBILES:+TOURISME+ET+UTILITAIRES")
    End Sub

    Private Sub lnk_google_maps_location_voitures_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_location_voitures_ville.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Category("LOCATION+D%27AUTOMOBILES:+TOURISME+ET+UTILITAIRES", True)
    End Sub

    Private Sub lnk_google_maps_satellite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_satellite.Click
        If Not _FormulaireCharge Then Exit Sub

        ' The second argument adds the satellite view parameter to the address search.
        Acces_Google_Maps_Adresses(False, True)
    End Sub

    Private Sub lnk_google_maps_satellite_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_satellite_ville.Click
        If Not _FormulaireCharge Then Exit Sub

        Acces_Google_Maps_Adresses(True, True)
    End Sub

    ''' <summary>
    ''' Builds an address search URL from the cleaned address lines, city and postal code. It needs
    ''' at least a postal code or a city; without either, the click does nothing.
    ''' </summary>
    Private Sub Acces_Google_Maps_Adresses(Optional ByVal p_VilleOnly As Boolean = False, Optional ByVal p_VueSatellite As Boolean = False)
        Dim sAdresse As String = ""
        If txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0 Then
            If Not p_VilleOnly Then
                ' Both lines are cleaned and joined with a space, then a comma is added. For
                ' example, "3 Place du Marche" with an empty second line gives "3 place du marche
                ' , ".
                sAdresse = ValideAdresse(txt_Adresse_1.BoxText) & " " _
                   & ValideAdresse(txt_Adresse_2.BoxText)
                If sAdresse.Length > 0 Then sAdresse &= ", "
            End If

            ' Continuing the example with city "Paris" and postal code "75002", the criteria
            ' become "3+place+du+marche+,+paris,75002".
            Dim sCriteresAdresse As String = FormatUrl(sAdresse & ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)
            Dim sUrl As String = "http://maps.google.fr/maps?f=q&hl=fr&q=" & sCriteresAdresse & "&om=1"
            ' The satellite links add the t=h parameter to the same URL.
            If p_VueSatellite Then sUrl &= "&t=h"
            ' Lancement du browser
            claWebClient.Atteindre_URL(sUrl)
        End If
    End Sub

    ''' <summary>
    ''' Searches the map service for the establishment name near its city and postal code. It needs
    ''' a name and at least one of postal code or city.
    ''' </summary>
    Private Sub Acces_Google_Maps_Entreprises()
        Dim sNomEntreprise As String = txt_Lib_Etablis.BoxText
        If txt_Lib_Etablis.BoxText.Length > 0 Then
            If txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0 Then
                If sNomEntreprise.Contains("(") Then
                    ' The name is cut at its first opening parenthesis. For example, "Alpha SA
                    ' (Lyon)" becomes "Alpha SA ", and FormatUrl then turns that into "Alpha+SA".
                    sNomEntreprise = sNomEntreprise.Substring(0, sNomEntreprise.IndexOf("("))
                End If
                Dim sCriteresEntreprise As String = FormatUrl(sNomEntreprise)
                Dim sCriteresVille As String = FormatUrl(ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)
                ' This is a place search: the name goes in the q parameter and the location in the
                ' near parameter.
                Dim sUrl As String = "http://maps.google.fr/maps?f=l&hl=fr&q=" & sCriteresEntreprise & "&near=" & sCriteresVille & "&om=1"
                ' Lancement du browser
                claWebClient.Atteindre_URL(sUrl)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches for a business category near the establishment. The near location is either the
    ''' full address or, with p_VilleOnly, just the city and postal code; it needs a postal code or
    ''' a city.
    ''' </summary>
    Private Sub Acces_Google_Maps_Category(ByVal p_category As String, Optional ByVal p_VilleOnly As Boolean = False)
        Dim sAdresse As String = ""
        If txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0 Then
            ' The category is placed after "category:+" as given, because callers pass it already
            ' encoded.
            Dim sCategory As String = "category:+" & p_category
            If Not p_VilleOnly Then
                sAdresse = ValideAdresse(txt_Adresse_1.BoxText) & " " _
                   & ValideAdresse(txt_Adresse_2.BoxText)
                If sAdresse.Length > 0 Then sAdresse &= ", "
            End If

            Dim sCriteresAdresse As String = FormatUrl(sAdresse & ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)

            Dim sUrl As String = "http://maps.google.fr/maps?f=l&hl=fr&q=" & sCategory & "&near=" & sCriteresAdresse & "&om=1"

            ' Lancement du browser
            claWebClient.Atteindre_URL(sUrl)
        End If
    End Sub

    Private Function FormatUrl(ByVal p_chaine As String) As String
        ' Only trims and replaces spaces with plus signs, so " saint malo " becomes "saint+malo";
        ' it encodes no other character.
        Return p_chaine.Trim.Replace(" ", "+")
    End Function

    '--------------------------------------------------------------------------
    ' Validation de l'adresse pour le lancement du maps
    '--------------------------------------------------------------------------
    Private Function ValideAdresse(ByVal p_Adresse As String) As String
        'Suppression des espaces de début de ligne
        p_Adresse = p_Adresse.TrimStart.ToLower
        'Suppression des espaces de fin de ligne
        p_Adresse = p_Adresse.TrimEnd
        'Suppression des points 
        p_Adresse = p_Adresse.Replace(".", "")
        ' Dots are removed before this check, so an address such as "B.P. 12" lowers to "bp 12"
        ' and is emptied here. Any address starting with "zi" is emptied as well.
        If p_Adresse.StartsWith("bp") OrElse p_Adresse.StartsWith("zi") Then
            p_Adresse = ""
        End If
        Dim iPos As Int32
        ' Everything from " bp" on is dropped. For example, "12 rue des lilas bp 45" becomes "12
        ' rue des lilas".
        iPos = p_Adresse.IndexOf(" bp")
        If iPos > -1 Then
            If iPos > 0 Then
                p_Adresse = p_Adresse.Substring(0, iPos).TrimEnd
            Else
                p_Adresse = ""
            End If
        End If
        ' The text is cut at "route de" wherever it occurs, so an address that starts with it,
        ' such as "route de lyon", becomes empty.
        iPos = p_Adresse.IndexOf("route de")
        If iPos > -1 Then
            p_Adresse = p_Adresse.Substring(0, iPos).TrimEnd
        End If
        ' The text is cut at " zi " when it appears with a space on both sides.
        iPos = p_Adresse.IndexOf(" zi ")
        If iPos > -1 Then
            p_Adresse = p_Adresse.Substring(0, iPos).TrimEnd
        End If
        Return p_Adresse
    End Function

    '--------------------------------------------------------------------------
    ' Validation de la ville pour le lancement du maps
    '--------------------------------------------------------------------------
    Private Function ValideVille(ByVal p_ville As String) As String
        'Suppression des espaces de début de ligne
        p_ville = p_ville.TrimStart.ToLower
        'Suppression des espaces de fin de ligne
        p_ville = p_ville.TrimEnd
        'Remplacement des chiffres par un espace
        p_ville = p_ville.Replace("0", " ")
        ' Every digit becomes a space. For example, "LYON CEDEX 03" lowers to "lyon cedex 03", and
        ' after the digit step and the cedex step below, the final trim leaves "lyon".
        p_ville = p_ville.Replace("1", " ")
        p_ville = p_ville.Replace("2", " ")
        p_ville = p_ville.Replace("3", " ")
        p_ville = p_ville.Replace("4", " ")
        p_ville = p_ville.Replace("5", " ")
        p_ville = p_ville.Replace("6", " ")
        p_ville = p_ville.Replace("7", " ")
        p_ville = p_ville.Replace("8", " ")
        p_ville = p_ville.Replace("9", " ")

        ' The word cedex is replaced by a space anywhere in the lowered city, and the trims that
        ' follow remove the spaces left at the ends.
        p_ville = p_ville.Replace("cedex", " ")

        'Suppression des espaces de début de ligne
        p_ville = p_ville.TrimStart
        'Suppression des espaces de fin de ligne
        Return p_ville.TrimEnd
    End Function

#End Region

#Region "Siret : verif intégrité"
    Private Sub txt_Cod_fin_siret_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cod_fin_siret.Validated

        If Not _FormulaireCharge Then Exit Sub
        ' After the suffix is edited, the SIRET check runs again and the field colour is updated.
        Formulaire_Agencer_Siret()

    End Sub

#End Region

#Region "Proximité : circuit"

    '=================================
    'Gestio de l'appel à Geo_Proxi 
    '=================================
    Public Sub Geo_plug_formulaire()
        ' Creates and initialises the proximity form with _oBag when no instance exists yet. The
        ' code then works through frmGeoProxi.DefInstance, so it expects that instance to exist
        ' once the form is built.
        If frmGeoProxi.DefInstance Is Nothing Then
            Dim frm As New frmGeoProxi
            frm.Formulaire_Initialiser(_oBag)
        End If

        With frmGeoProxi.DefInstance
            ' The proximity form is given this form's company, recent-items and contact datasets,
            ' whether the instance is new or already existed.
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeRecents = ds_ListeRecents
            .ds_ListeContact = ds_ListeContact
        End With

    End Sub

    Public Sub Geo_show_formulaire()
        With frmGeoProxi.DefInstance
            ' A minimised window is restored to normal; otherwise it is shown. Either way it is
            ' then brought to the front.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With

    End Sub

    '=================================
    'Proxi: Département ===========
    '=================================
    Private Sub Geo_Zoom_Proximite(ByVal p_proximite As String)
        'S'il n'y a pas d'information dans département
        'PAS de recherche de proximité
        If txt_Departement.Text.Length = 0 Then Exit Sub

        ' Opens the proximity form for the column named in p_proximite. It returns at once when
        ' the department box is empty, even for a region or sector request.
        Geo_plug_formulaire()

        With frmGeoProxi.DefInstance
            ' The shared _App_Geo object gets the country, or an empty string when cod_pays is
            ' DBNull, and the geographic sector. The same object is then handed to the proximity
            ' form.
            If Not IsDBNull(row_DetailEtablis.cod_pays) Then _App_Geo.Cod_pays = row_DetailEtablis.cod_pays Else _App_Geo.Cod_pays = ""
            _App_Geo.Id_Sect_Geo = row_DetailEtablis.id_sect_geo
            ._App_Geo = _App_Geo
            ._id_societe = row_DetailEtablis.id_societe
            ._id_etablissement = row_DetailEtablis.id_etablissement

            ' When configuration fails, the form is not shown.
            If Not .Formulaire_Configurer(p_proximite) Then Exit Sub
        End With

        Geo_show_formulaire()

    End Sub

    Private Sub txt_departement_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Departement.LeftButtonClick
        If _FormulaireCharge Then
            ' The department, region and sector buttons pass the name of the column the proximity
            ' search works on.
            Geo_Zoom_Proximite("code_departem_fr")
        End If
    End Sub

    Private Sub txt_region_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Region.LeftButtonClick
        If _FormulaireCharge Then
            Geo_Zoom_Proximite("code_region_fr")
        End If
    End Sub

    Private Sub cbo_sect_geo_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Sect_geo.LeftButtonClick
        If _FormulaireCharge Then
            Geo_Zoom_Proximite("id_sect_geo")
        End If
    End Sub

    Private Sub txt_xxx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.Validated, cbo_Sect_geo.Validated
        If _FormulaireCharge Then
            ' Editing the email or the geographic sector can change which field buttons should be
            ' enabled, so their states are recomputed.
            Champs_Verrouiller_Picker()
        End If
    End Sub

#End Region

#Region "Edition : couper / copier / coller"
    ''' <summary>
    ''' The four edit commands act only on the focused control. A VSTextBox is tested first, then a
    ''' standard TextBox; any other control is left alone.
    ''' </summary>
    Private Sub Edition_Couper()
        ' Couper
        If TypeOf (Me.ActiveControl) Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Cut()
        ElseIf TypeOf (Me.ActiveControl) Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()
        End If
    End Sub

    Private Sub Edition_Copier()
        ' Copier
        If TypeOf (Me.ActiveControl) Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Copy()
        ElseIf TypeOf (Me.ActiveControl) Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()
        End If
    End Sub

    Private Sub Edition_Coller()
        ' coller
        If TypeOf (Me.ActiveControl) Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Paste()
        ElseIf TypeOf (Me.ActiveControl) Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Paste()
        End If
    End Sub

    Private Sub Edition_SelectionnerTout()
        ' Sélectionner
        If TypeOf (Me.ActiveControl) Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).SelectAll()
        ElseIf TypeOf (Me.ActiveControl) Is System.Windows.Forms.TextBox Then
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).SelectAll()
        End If
    End Sub
#End Region

#Region "Changement d'affichage"

    ''' <summary>
    ''' Leaves every view item unchecked in both the menu and the toolbar, and hides the four popup
    ''' entries. Afterwards only the chosen view's items need to be set.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        'Afficher
        mnu_AllerGeneral.Checked = False
        mnu_AllerContacts.Checked = False
        mnu_AllerActions.Checked = False
        mnu_AllerOpportunites.Checked = False

        ts_btn_General.Checked = False
        ts_btn_ListeContact.Checked = False
        ts_btn_ListeOpportunites.Checked = False
        ts_btn_ListeActions.Checked = False

        'PopUp
        mnut_Contacts.Visible = False
        mnut_Actions.Visible = False
        mnut_Opportunites.Visible = False
        mnut_Memo.Visible = False

    End Sub

#End Region

End Class
