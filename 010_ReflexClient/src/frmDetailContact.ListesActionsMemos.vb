' Manages the contact detail form's list of actions, its memo commands, which reference fields are
' enabled, and the phone number fields. Action_Init_Grille sets up the 19 grid columns and sends
' every cell through Action_FormatterCellules. Action_Init_Liste and Action_Charger_Liste bind a
' new DataView over ds_ListeAction.crmd_action. Action_Filtrer_Liste then builds that view's
' RowFilter from the checkboxes, search text, dates and the "Voir" combo, and counts late rows
' into _Nb_Actions_Retard. The memo handlers hand their work to _Win_Memo, most after giving it
' the contact's company id. Option Strict Off lets grid cell Objects be compared with Booleans and
' integers without casts.
Option Strict Off
Option Explicit On

Imports CalreVo.Kernel
Imports CalreVo.Kernel.FileTools
Imports CalreVo.Kernel.DBTools
Imports CalreVo.Kernel.MathsTools
Imports CalreVo.Kernel.DateTimeTools
Imports CalreVo.Kernel.ImageTools
Imports CalreVo.Kernel.StringTools
Imports CalreVo.Kernel.WinTools
Imports CalreVo.Kernel.SqlTools
Imports CalreVo.Controls
Imports ReflexClient.StorageArea

Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

#Region "Detail des actions"

    ''' <summary>
    ''' Builds the table style once; the list methods later bind data to it, and the column order
    ''' set here fixes the cell positions that Action_FormatterCellules reads.
    ''' </summary>
    Private Sub Action_Init_Grille()
        '===========================
        ' Initialisation du tableau des actions de la fiche contact.
        ' Grille composée de 18 colonnes + 1 colonne HIDE (non reprise).
        ' Tri sur la totalité des colonnes.
        '--------------------------------------------------------------------

        Dim oTable As New DataGridTableStyle
        ' Has 20 slots but uses only 1 to 19, so each column's slot number equals the number
        ' passed to its constructor and the case numbers in Action_FormatterCellules.
        Dim oColAction(19) As VSDataGridTextBoxColumn
        Dim nCol As Integer

        For nCol = 1 To 19
            ' Every column gets its own number and the same CellFormat handler, so all 19 columns
            ' are drawn through Action_FormatterCellules.
            oColAction(nCol) = New VSDataGridTextBoxColumn(nCol)
            AddHandler oColAction(nCol).CellFormat, AddressOf Action_FormatterCellules
        Next

        lbl_ts_Action_Titre.Text = g_Local.GetText("_#0336", "Liste des actions") 'Fiche Action.

        ' The style joins the grid before it has columns or properties; the With block below
        ' configures this same oTable object.
        Me.gri_ListeAction.TableStyles.Add(oTable)

        With oTable

            ' Columns are added in order 1 to 19, so column n sits at zero-based cell position
            ' n-1; the formatter depends on this, for example reading "retard" at position 18.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                                {oColAction(1), oColAction(2), _
                                                 oColAction(3), oColAction(4), _
                                                 oColAction(5), oColAction(6), _
                                                 oColAction(7), oColAction(8), _
                                                 oColAction(9), oColAction(10)})

            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                                {oColAction(11), oColAction(12), _
                                                 oColAction(13), oColAction(14), _
                                                 oColAction(15), oColAction(16), _
                                                 oColAction(17), oColAction(18), _
                                                 oColAction(19)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' Names the table this style applies to, the crmd_action table of ds_ListeAction that
            ' the list methods bind through dv_ListeAction.
            .MappingName = "crmd_Action"
            ' The grid is display only; editing, creating and deleting go through
            ' frmMain.DefInstance or the menus.
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        ' Columns 1 and 3 both draw from ima_SensAction, from "recu" and "recu_2", so one icon
        ' list serves both directions; icon columns have empty headers and a width of 20.
        With oColAction(1)
            .HeaderText = ""                            'Recu
            .MappingName = "recu"                       'Champ
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With oColAction(2)
            .HeaderText = ""                            'Famille action
            .MappingName = "id_famille_action"          'Champ
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With oColAction(3)
            .HeaderText = ""
            .MappingName = "recu_2"                     'Champ
            .Width = 20
            .ImageList = ima_SensAction
        End With

        ' The priority id is used directly as the image index in ima_priorite, so id 2 shows image
        ' 2.
        With oColAction(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")  'Haute prioritée
            .MappingName = "id_priorite"                'Champ
            .Width = 20
            .ImageList = ima_priorite
        End With

        With oColAction(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")   'Libelle type action
            .MappingName = "lib_type_action"            'Champ
            .Width = 100
        End With

        With oColAction(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")  'Etat Action
            .MappingName = "id_etat_action"             'Champ
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With oColAction(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")  'Libelle societe
            .MappingName = "lib_societe"                'Champ
            .Width = 100
        End With

        With oColAction(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")    'Objet
            .MappingName = "objet"                      'Champ
            .Width = 140
        End With

        With oColAction(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")  'Opport
            .MappingName = "objet_opport"               'Champ
            .Width = 140
        End With

        With oColAction(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")   'date action
            .MappingName = "date_action"                'Champ
            .Width = 80
        End With

        With oColAction(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")  'date Echeance
            .MappingName = "date_echeance"              'Champ
            .Width = 80
        End With

        With oColAction(12)
            .HeaderText = g_Local.GetText("_#0340", "A faire par")  'User action
            .MappingName = "lib_user_action"            'Champ
            .Width = 80
        End With

        With oColAction(13)
            .HeaderText = g_Local.GetText("_#0341", "Categorie")    'categorie
            .MappingName = "categorie"                  'Champ
            .Width = 80
        End With

        With oColAction(14)
            .HeaderText = g_Local.GetText("_#0342", "Sous categorie")   'sous cate
            .MappingName = "sous_categorie"             'Champ
            .Width = 80
        End With

        With oColAction(15)
            .HeaderText = g_Local.GetText("_#0274", "Créée le") 'date de creation
            .MappingName = "date_creation"              'Champ
            .Width = 80
        End With

        With oColAction(16)
            .HeaderText = g_Local.GetText("_#0275", "Créée par")    'user creation
            .MappingName = "lib_user_creation"          'Champ
            .Width = 80
        End With

        With oColAction(17)
            .HeaderText = g_Local.GetText("_#0343", "Cloturée le")  'date de cloture
            .MappingName = "date_cloture"               'Champ
            .Width = 80
        End With

        With oColAction(18)
            .HeaderText = g_Local.GetText("_#0344", "Cloturée par") 'user de cloture
            .MappingName = "lib_user_cloture"           'Champ
            .Width = 80
        End With

        ' "retard" has width 0, so it is hidden, but it stays in the style so the formatter can
        ' still read it at position 18 to colour the row.
        With oColAction(19)
            .HeaderText = ""                      'retard
            .MappingName = "retard"                'Champ
            .Width = 0
        End With

    End Sub

    ''' <summary>
    ''' Called for each drawn cell; it chooses the icon for the icon columns and the text colour for
    ''' actions that are late or due soon.
    ''' </summary>
    Private Sub Action_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        '============================================================================
        ' Gerer l'affichage des cellules
        '-----------------------------------
        gri_ListeAction.SetRowBrushes(e)

        ' The row brushes are set before the Select, so the ForeBrush chosen below overrides the
        ' default colour of warning and late rows.
        Select Case e.Column

            ' Each case reads the cell one position before its column number: column 1 reads
            ' position 0, the "recu" flag, and True shows image 0.
            Case 1
                'Action reçue, afficher l'icone.
                If gri_ListeAction.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0
                End If

            ' Family ids start at 1 and images at 0, so family 3 shows image 2 of
            ' ima_FamilleAction.
            Case 2
                'Afficher l'icone de famille action
                e.ImageIndex = (gri_ListeAction.Item(e.Row, 1) - 1)

            ' Only a False "recu_2" shows an icon (image 1); for True nothing is drawn, so only
            ' one direction gets an icon in this column.
            Case 3
                'afficher le sens de l'action si sortante seulement, le cas echeant.
                If gri_ListeAction.Item(e.Row, 2) = False Then
                    e.ImageIndex = 1
                End If

            ' Priority and state (case 6) use the stored value as the image index with no offset,
            ' unlike the family column.
            Case 4
                'afficher la priorité
                e.ImageIndex = gri_ListeAction.Item(e.Row, 3)

            Case 6
                'afficher l'icone de l'etat de l'action
                e.ImageIndex = gri_ListeAction.Item(e.Row, 5)

        End Select

        ' Position 18 is "retard": 1 gives orange text, 2 or more gives red, and any other value
        ' keeps the row brush; a selected row uses LightPink in both cases so it stays readable on
        ' the selection background.
        If gri_ListeAction.Item(e.Row, 18) = 1 Then

            'Action en avertissement...
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, System.Drawing.Brushes.LightPink, System.Drawing.Brushes.Orange)

        ElseIf gri_ListeAction.Item(e.Row, 18) >= 2 Then

            'Action en retard...
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, System.Drawing.Brushes.LightPink, System.Drawing.Brushes.Red)

        End If

    End Sub

    ''' <summary>
    ''' Editing is left to frmMain, which receives the grid itself and so can read the selected row.
    ''' </summary>
    Private Sub gri_ListeAction_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.DoubleClick
        '===========================================================================================================
        ' Affichage en modification de la fiche action selectionnée
        '-------------------------------------------------------------
        frmMain.DefInstance.Action_Modifier(Me.gri_ListeAction)

    End Sub

    ''' <summary>
    ''' Mirrors the "new action" menu: double-clicking an empty area creates an action only while
    ''' mnu_NouveauAction is enabled, so the shortcut follows the same rules as the menu.
    ''' </summary>
    Private Sub gri_Listeaction_BackgroundDoubleClick() Handles gri_ListeAction.BackgroundDoubleClick
        '===========================================================================================================
        ' Créer une nouvelle action
        '-------------------------------------------------------------

        If Me.mnu_NouveauAction.Enabled Then
            With row_DetailContact
                ' Passes the current contact's company, establishment and contact ids to
                ' frmMain.Action_Nouveau.
                frmMain.DefInstance.Action_Nouveau(.id_societe, .id_etablissement, .id_contact, 0)
            End With
        End If

    End Sub

    Private Sub gri_ListeAction_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.LeftClick

        ' A DBNull cell is skipped because CStr on DBNull throws; other cells set the grid's
        ' tooltip to their text.
        If Not IsDBNull(gri_ListeAction.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(Me.gri_ListeAction, CStr(gri_ListeAction.Item(e.Row, e.Column)))
        End If

    End Sub

    Private Sub gri_ListeAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeAction.KeyDown
        '=========================================================================================================
        ' Gestion du Delete sur la grille
        '-----------------------------------
        If e.KeyCode = Keys.Delete Then
            ' Delete acts only while the delete menu is enabled, so the key follows the same
            ' permission as the menu.
            If Me.mnu_SupprimerAction.Enabled = True Then
                frmMain.DefInstance.Action_Supprimer(Me.gri_ListeAction)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Empties ds_ListeAction and binds a new, unfiltered view over it, giving an empty grid before
    ''' any contact's actions are loaded.
    ''' </summary>
    Public Sub Action_Init_Liste()
        '=========================
        ' Prepare une nouvelle liste d'action sur la base des actions du contact selectionné.
        '--------------------------------------------------------------------

        ds_ListeAction.Clear()

        'Charger la nouvelle liste d'action avec les actions du contact.
        dv_ListeAction = New DataView
        ' The grid is bound to the view, not the table, so RowFilter changes from
        ' Action_Filtrer_Liste show up directly; DataMember is empty because the view is the whole
        ' source.
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub

    ''' <summary>
    ''' Fills ds_ListeAction with the actions of row_DetailContact.id_contact and rebinds a new
    ''' view; that view has no RowFilter, so call Action_Filtrer_Liste afterwards to apply the
    ''' user's filters, as Action_Externe_Rafraichir_Liste does.
    ''' </summary>
    Public Sub Action_Charger_Liste()
        '=========================
        ' Charge une liste d'action sur la base des actions du contact selectionné.
        '--------------------------------------------------------------------

        _App_Action.Fill_Liste_Action(ds_ListeAction, row_DetailContact.id_contact)

        'Charger la nouvelle liste d'action avec les actions du contact.
        dv_ListeAction = New DataView
        ' A new DataView means any earlier RowFilter and sort on dv_ListeAction no longer apply to
        ' the grid.
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub

    ''' <summary>
    ''' Builds one RowFilter expression by joining clauses with addAnd, applies it to
    ''' dv_ListeAction, then updates the late count, the status bar and the selection.
    ''' </summary>
    Private Sub Action_Filtrer_Liste()
        '============================
        ' Appliquer les filtres choisis sur la liste d'action 
        '------------------------------------------------------------
        Dim sCriteres As String = ""
        ' Three slots for grouped criteria: slot 1 takes the state checkboxes and slot 2 the
        ' family checkboxes; slot 0 is not filled in this method; the loop below appends each
        ' slot's two strings.
        Dim sValAND() As String = {"", "", ""}, sCritAND() As String = {"", "", ""}
        Dim sEtat As String = ""

        Dim bSoundExInit As Boolean
        Dim i As Integer

        Cursor.Current = Cursors.WaitCursor

        ' The selection is cleared before the filter changes; the first visible row is selected
        ' again at the end.
        gri_ListeAction.UnSelectAllRows()

        ' InitSearchRank receives the search text before Ref_Exactly is read for the four text
        ' columns below.
        bSoundExInit = _oSoundex.InitSearchRank(txt_RechercherAction.BoxText)

        ' Definition de l'etat des actions 
        ' ----------------------------------
        addCheckedFilter(sCritAND(1), sValAND(1), chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
        ' State ids 0 to 3 each have a checkbox, and every one writes into slot 1.
        addCheckedFilter(sCritAND(1), sValAND(1), chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
        addCheckedFilter(sCritAND(1), sValAND(1), chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
        addCheckedFilter(sCritAND(1), sValAND(1), chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)

        ' Definition des famille actions
        ' ----------------------------------
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
        ' Family ids 1 to 6 each have a checkbox, and every one writes into slot 2.
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
        addCheckedFilter(sCritAND(2), sValAND(2), chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)

        '------------------------------------
        'Ajouter la recherche dans la zone
        '-----------------------------------
        addLikeStartFilter(sCriteres, _oSoundex.Ref_Exactly, "objet")
        ' Searches the same four columns named in the search button's tooltip: Objet, Société,
        ' Catégorie and Sous catégorie.
        addLikeStartFilter(sCriteres, _oSoundex.Ref_Exactly, "lib_societe")
        addLikeStartFilter(sCriteres, _oSoundex.Ref_Exactly, "categorie")
        addLikeStartFilter(sCriteres, _oSoundex.Ref_Exactly, "sous_categorie")

        ' Appends the checkbox groups for slots 0 to 2 to the main criteria, each slot's criteria
        ' string and then its value string.
        For i = 0 To 2
            addAnd(sCriteres, sCritAND(i))
            addAnd(sCriteres, sValAND(i))
        Next i

        If dat_DateAction.IsNullDate = False Then
            ' Adding one day with a strict "<" keeps the whole chosen day: a date D at midnight
            ' gives "< D+1", so an action at 18:00 on D still passes.
            addAnd(sCriteres, " date_action < " & DateTimeToLitteral(dat_DateAction.BoxDate.AddDays(1)))
        End If

        If dat_DateEcheanceAction.IsNullDate = False Then
            addAnd(sCriteres, " date_echeance < " & DateTimeToLitteral(dat_DateEcheanceAction.BoxDate.AddDays(1)))
        End If

        ' "retard > 0" keeps both warning (1) and late (2 or more) actions, the two values the
        ' formatter colours.
        If chk_FiltreAction_Retard.Checked = True Then
            addAnd(sCriteres, " retard > 0")
        End If

        ' The "Voir" combo's value picks one of three boolean columns of the action table; any
        ' other value adds no clause, so the view is not limited in this way.
        Select Case CShort(cbo_VoirAction.SelectedValueMember)

            Case _iVoirAction_Tous
                ' Consultation de la liste visible
                ' ---------------------------------
                addAnd(sCriteres, " filtre_visible = true")

            Case _iVoirAction_Equipe
                ' Consultation de la liste de l'equipe
                ' ------------------------------------
                addAnd(sCriteres, " filtre_equipe = true")

            Case _iVoirAction_Mes
                ' Consultation de la liste des actions qui me concernent
                ' -------------------------------------------------------
                addAnd(sCriteres, " filtre_mes = true")

        End Select

        addAnd(sCriteres, sEtat)

        ' Pas d'action initiale...
        addAnd(sCriteres, " id_Action > 0")

        Try
            ' CaseSensitive False makes string comparisons in the filter ignore case, so a search
            ' for "dupont" matches "Dupont".
            dv_ListeAction.Table.CaseSensitive = False
            dv_ListeAction.RowFilter = sCriteres
        Catch
            ' If RowFilter rejects the built expression, the filter is reset to empty so the grid
            ' shows every loaded row instead of keeping the old filter.
            dv_ListeAction.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        ' Counting comes before the status bar refresh, so the bar is refreshed after
        ' _Nb_Actions_Retard is updated.
        Action_Comptage()
        Formulaire_Rafraichir_Bar_Statut()

        ' Select(0) runs only when the view has rows, which avoids selecting a row in an empty
        ' grid.
        If dv_ListeAction.Count > 0 Then
            gri_ListeAction.Select(0)
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Counts only the rows the current filter lets through, since it walks dv_ListeAction rather
    ''' than the table.
    ''' </summary>
    Private Sub Action_Comptage()
        '===========================
        ' Compter les elements de la liste d'action
        '----------------------------------

        _Nb_Actions_Retard = 0

        ' Each DataRowView is cast to the typed crmd_actionRow to read "retard" through its
        ' property.
        For Each oItem As DataRowView In dv_ListeAction

            With CType(oItem.Row, dsAction1.crmd_actionRow)

                ' The test matches the "retard > 0" filter clause, so warning and late rows are
                ' both counted.
                If .retard > 0 Then
                    _Nb_Actions_Retard += 1
                End If

            End With
        Next oItem

    End Sub

    ''' <summary>
    ''' Lets other forms reload this contact's actions; the reload is skipped when no contact row is
    ''' loaded or the form is hidden.
    ''' </summary>
    Public Sub Action_Externe_Rafraichir_Liste()
        '===========================
        'Cette procédure est apellée de l'exterieur pour raffraichir la liste d'action
        '---------------------------------------------------------------------------

        If (row_DetailContact Is Nothing) Or Me.Visible = False Then
            ' Or evaluates both operands, which is harmless here since reading Me.Visible has no
            ' effect on state.
            Exit Sub
        End If

        'Rafraichir la liste d'action
        Action_Charger_Liste()

        'Filtrer selon les critere choisi
        Action_Filtrer_Liste()

        'Compter les retards
        Action_Comptage()

        ' The bar refresh follows the count, so it runs after the late count is updated for the
        ' reloaded, filtered list.
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    Private Sub btn_Rechercheraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.Click

        Action_Filtrer_Liste()

    End Sub

    Private Sub btn_InitRechercheraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click

        ' Clearing the search text before filtering leaves only the checkbox, date and "Voir"
        ' criteria in force.
        txt_RechercherAction.BoxText = ""
        Action_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Sets the tooltip for the search button, listing the four columns that Action_Filtrer_Liste
    ''' searches.
    ''' </summary>
    Private Sub btn_Rechercheraction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
        '====================================================================================
        ' Déclanchement de la recherche lors de l'appuit sur le bouton 'RECHERCHER'
        '----------------------------------------------------------------------------
        _ToolTip.SetToolTip(CType(sender, System.Windows.Forms.Control), g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))

    End Sub

    Private Sub txt_Rechercheraction_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
        '====================================================================================
        ' Déclanchement des filtres lors de l'apuit de 'ENTER'
        '----------------------------------------------------------------------------

        If e.KeyChar.Equals(Chr(13)) Then
            ' Chr(13) is the Enter key, so pressing Enter in the search box filters just like the
            ' search button.
            Action_Filtrer_Liste()
        End If

    End Sub

    ''' <summary>
    ''' Saves the checkbox states under the current "Voir" index before filtering, so each "Voir"
    ''' choice keeps its own set of checkbox states.
    ''' </summary>
    Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreAction_Retard.Click, chk_FiltreAction_Etat3.Click, chk_FiltreAction_Etat2.Click, chk_FiltreAction_Etat1.Click, chk_FiltreAction_Etat0.Click, chk_FiltreAction_Famille4.Click, chk_FiltreAction_Famille5.Click, chk_FiltreAction_Famille6.Click, chk_FiltreAction_Famille3.Click, chk_FiltreAction_Famille2.Click, chk_FiltreAction_Famille1.Click
        '====================================================================================
        ' Déclanchement des filtres lors du choix d'une option
        '----------------------------------------------------------------------------

        'Mémoriser l'état des checkboxes références
        EtatCheckBoxesAction_Memoriser(cbo_VoirAction.SelectedIndex)

        'Filtrer la liste des actions selon les critères choisis
        Action_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' _FormulaireCharge blocks filtering of opportunities while the form is still loading, when
    ''' this combo can fire without user action.
    ''' </summary>
    Private Sub cbo_VoirOpport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_VoirOpport.SelectedIndexChanged
        '============================================================================
        ' Filtrer lors d'un changement du combo 'Voir'
        '-----------------------------------
        If _FormulaireCharge Then
            Opport_Filtrer_Liste()
        End If

    End Sub

    ''' <summary>
    ''' Restores the checkbox set saved for the new "Voir" index before filtering, so the filter
    ''' reads the restored boxes; nothing happens while _FormulaireCharge is False.
    ''' </summary>
    Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged
        '============================================================================
        ' Filtrer lors d'un changement du combo 'Voir'
        '-----------------------------------

        If _FormulaireCharge Then

            'Restaurer l'état des checkboxes correspondant à ce nouveau filtre
            EtatCheckBoxesAction_Restaurer(cbo_VoirAction.SelectedIndex)

            'Filtrer
            Action_Filtrer_Liste()

        End If

    End Sub


    ''' <summary>
    ''' Both date boxes share this handler; it filters on Validated, after the user leaves the box,
    ''' rather than at each keystroke.
    ''' </summary>
    Private Sub dat_DateAction_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated
        '===================================================================
        ' Filtrer la liste des actions selon une date
        '------------------------------------------------------------

        If _FormulaireCharge Then

            Action_Filtrer_Liste()

        End If

    End Sub

#End Region

#Region "Détail des Memos"

    ''' <summary>
    ''' Id_Societe is set just before each Memo_Modifier or Memo_Nouveau call in this region, so
    ''' _Win_Memo receives the company of the contact shown now.
    ''' </summary>
    Private Sub gri_ListeMemo_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
        '===========================================================================================================
        ' Affichage en modification du memo
        '-------------------------------------------------------------
        _Win_Memo.Id_Societe = row_DetailContact.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    ''' <summary>
    ''' Like the action grid, a background double-click creates a memo only while mnu_NouveauMemo is
    ''' enabled.
    ''' </summary>
    Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
        '===========================================================================================================
        ' Créer un nouveau memo
        '-------------------------------------------------------------

        If Me.mnu_NouveauMemo.Enabled Then
            With row_DetailContact
                _Win_Memo.Id_Societe = .id_societe
                _Win_Memo.Memo_Nouveau()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Delete removes the memo only while mnu_SupprimerMemo is enabled; Memo_Supprimer is called
    ''' without setting Id_Societe.
    ''' </summary>
    Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
        '=========================================================================================================
        ' Gestion du Delete sur la grille
        '-----------------------------------
        If e.KeyCode = Keys.Delete Then
            If mnu_SupprimerMemo.Enabled = True Then
                _Win_Memo.Memo_Supprimer()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The category and creator combos share one handler, and the memo list is filtered again only
    ''' after the form has loaded.
    ''' </summary>
    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged
        '============================================================================
        'Filtrer la liste des memos
        '-----------------------------------
        If _FormulaireCharge Then
            _Win_Memo.Filtrer_Liste()
        End If

    End Sub

    Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown

        ' e.Clicks = 2 with the left button counts as a double-click, which opens the current memo
        ' for editing as the grid double-click does.
        If e.Button = MouseButtons.Left And e.Clicks = 2 Then
            '-----------------------------------
            '   Afficher le memo pour modif.
            '-----------------------------------
            _Win_Memo.Id_Societe = row_DetailContact.id_societe
            _Win_Memo.Memo_Modifier()
        End If

    End Sub

    ''' <summary>
    ''' Toolbar button, menu and popup handlers below all call the same _Win_Memo methods, so every
    ''' entry point behaves the same way.
    ''' </summary>
    Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                         Handles btn_ts_Memo_Nouveau.Click
        '========================================================================================
        ' Fourni l'interface d'un nouveau memo
        '------------------------------------------------------
        _Win_Memo.Id_Societe = row_DetailContact.id_societe
        _Win_Memo.Memo_Nouveau()

    End Sub

    Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                         Handles btn_ts_Memo_Modifier.Click
        '========================================================================================
        ' Fourni l'interface du memo courant
        '------------------------------------------------------

        _Win_Memo.Id_Societe = row_DetailContact.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                          Handles btn_ts_Memo_Supprimer.Click
        '=======================================================================================
        ' Supprime le memo courant
        '------------------------------------------------------

        _Win_Memo.Memo_Supprimer()

    End Sub

    ''' <summary>
    ''' One handler serves both the main menu item and the popup item.
    ''' </summary>
    Private Sub mnu_NouveauMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_nouveauMemo.Click, mnu_NouveauMemo.Click
        '===========================================================================================

        _Win_Memo.Id_Societe = row_DetailContact.id_societe
        _Win_Memo.Memo_Nouveau()

    End Sub

    Private Sub mnu_ModifierMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierMemo.Click, mnu_ModifierMemo.Click
        '===========================================================================================

        _Win_Memo.Id_Societe = row_DetailContact.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    ''' <summary>
    ''' Deleting needs no company id, so only Memo_Supprimer is called.
    ''' </summary>
    Private Sub mnu_SupprimerMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerMemo.Click, mnu_SupprimerMemo.Click
        '===========================================================================================

        _Win_Memo.Memo_Supprimer()

    End Sub

#End Region

#Region "Champs référence"

    ''' <summary>
    ''' Enables each lookup button only when there is something to open: a linked company or
    ''' establishment (id &gt; 0), or a stored, non-empty email.
    ''' </summary>
    Private Sub Champs_Verrouiller_Picker()
        '====================================================================================================
        ' Verrouiller l'acces aux données externe si le contact est relié à aucune sociétés/etablissement
        '-----------------------------------
        With row_DetailContact
            txt_Lib_Societe.LbtnEnabled = .id_societe > 0
            txt_Lib_Etablis.LbtnEnabled = .id_etablissement > 0

            ' The IsNull test comes first and AndAlso stops there, because reading a DBNull value
            ' through a typed row property throws.
            txt_email_perso.LbtnEnabled = (Not .Isemail_persoNull) AndAlso (.email_perso.Length > 0)
            txt_email_pro.LbtnEnabled = (Not .Isemail_proNull) AndAlso (.email_pro.Length > 0)

            ' Opportunities need a company, so the button, menu and popup for a new opportunity
            ' all follow id_societe > 0.
            btn_ts_Opport_Nouveau.Enabled = .id_societe > 0
            mnu_NouveauOpport.Enabled = btn_ts_Opport_Nouveau.Enabled
            pop_ts_NouveauOpport.Enabled = btn_ts_Opport_Nouveau.Enabled
        End With

    End Sub

    Private Sub Champs_Verrouiller_Principal()
        '====================================================================================================
        ' Case a cocher principal ...
        '-----------------------------------

        chk_Principal.Enabled = row_DetailContact.id_societe > 0
        ' The "principal" boxes can be ticked only when the contact is linked to a company or an
        ' establishment.
        chk_Principal_Etablis.Enabled = row_DetailContact.id_etablissement > 0

    End Sub

#End Region

#Region "Format des téléphone"

    ''' <summary>
    ''' Chooses one default country code for all seven phone boxes: the establishment's code if the
    ''' contact has one, otherwise the company's.
    ''' </summary>
    Private Sub Champs_Parametrer_Telephone()
        '========================================================================================================
        ' Définir le format d'affichage de base
        '-------------------------------------------------------

        If row_DetailContact.id_etablissement > 0 Then

            _Cod_Pays_Defaut = _App_Etablis.Get_Cod_Pays(row_DetailContact.id_etablissement)

            ' An empty code from the establishment falls back to the company's code, so a linked
            ' establishment with no country still gets one.
            If _Cod_Pays_Defaut.Length = 0 Then
                _Cod_Pays_Defaut = _App_Societe.Get_Cod_Pays(ds_ListeSociete, row_DetailContact.id_societe)
            End If

        Else

            _Cod_Pays_Defaut = _App_Societe.Get_Cod_Pays(ds_ListeSociete, row_DetailContact.id_societe)

        End If

        ' All seven phone and fax boxes receive the same code in _Cod_Pays_Defaut.
        txt_Telephone_1.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Telephone_2.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Telephone_perso.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Portable_pro.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Portable_perso.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Fax.DefaultCountryCode = _Cod_Pays_Defaut
        txt_Pager.DefaultCountryCode = _Cod_Pays_Defaut

    End Sub

    ''' <summary>
    ''' Calls Format on the same seven boxes that Champs_Parametrer_Telephone configures.
    ''' </summary>
    Private Sub Champs_Formater_Telephone()
        '========================================================================================================
        ' Formater tout les champs...
        '-------------------------------------------------------

        txt_Telephone_1.Format()
        txt_Telephone_2.Format()
        txt_Telephone_perso.Format()
        txt_Portable_pro.Format()
        txt_Portable_perso.Format()
        txt_Fax.Format()
        txt_Pager.Format()

    End Sub

#End Region

End Class
