' Adds to the opportunity detail form its partner deletion, the opening of the establishment
' window and the action tab: grid layout, cell painting, loading, filtering and counting of the
' actions linked to the current opportunity. Actions go into ds_ListeAction and are shown through
' a new DataView on each load, so every load must be followed by Action_Filtrer_Liste. That method
' rebuilds the RowFilter from the search box, checkboxes, dates and Voir combo, then recounts late
' actions and refreshes the status bar. Other open windows are updated through their DefInstance.
' The form also logs the opportunity as recently consulted and opens its company.
#Region "Imports"
Imports System
Imports System.Drawing.Color
Imports VB = Microsoft.VisualBasic
Imports CalreVo.Kernel
Imports CalreVo.Kernel.SqlTools
Imports CalreVo.Kernel.DateTimeTools
Imports CalreVo.CorpFTP.Kernel
Imports CalreVo.Kernel.FileManagement
Imports ReflexClient.StorageArea
Imports CalreVo.CorpFTP
Imports CalreVo.Kernel.ErrTools
Imports CalreVo.Controls
Imports System.Data.OleDb
#End Region

Partial Public Class frmDetailOpport
    Inherits Windows.Forms.Form

#Region "Déclarations"

#End Region

#Region "Partenaires"
#Region "Partenaire - Suppression"
    Public Sub Opport_part_Supprimer()
        Dim Msg As String
        Dim drvLn As DataRowView
        Dim rowPart As dsOpportPart1.crmd_opport_partRow
        Dim Titre As String

        ' No selected row gives -1; without this guard the view lookup below would fail.
        If gri_ListeOpportPart.CurrentRowIndex = -1 Then Exit Sub
        'lecture ligne sélectionnée
        drvLn = dv_ListeOpportPart(gri_ListeOpportPart.CurrentRowIndex)
        rowPart = CType(drvLn.Row, dsOpportPart1.crmd_opport_partRow)
        Titre = g_Local.GetText("_#0179", "Suppression d'un partenariat")
        Msg = g_Local.GetText("_#0180", "%1 va être supprimé de la liste des partenariats.", _
                                rowPart.lib_societe) & vbCrLf & _
                         g_Local.GetText("_#0044", "Confirmez-vous ?")
        ' Nothing is removed unless the user answers Yes.
        If MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, Titre) = MsgBoxResult.No Then Exit Sub

        'suppression partenaire
        If _App_Opportpart.Remove_Opport_Part(rowPart.id_opport_part) Then
            ' The partner list is reloaded from storage instead of deleting the row locally, so
            ' the grid reflects what the removal really left.
            Opport_part_Charger_Liste()
            'demande de rafraichissement du filtres des liste de la fenêtre principale
            If Not frmDetailSociete.DefInstance Is Nothing Then
                ' Company and group detail windows show partner lists too; each open one is asked
                ' to refresh, with -1 passed as the argument.
                frmDetailSociete.DefInstance.Opport_Part_Externe_Rafraichir_Liste(-1)
                ' Refreshing the other window can bring it forward, so this form is put back on
                ' top.
                Me.BringToFront()
            End If
            If Not frmDetailGroupe.DefInstance Is Nothing Then
                frmDetailGroupe.DefInstance.Opport_Part_Externe_Rafraichir_Liste(-1)
                Me.BringToFront()
            End If
        Else
            Titre = g_Local.GetText("_#0179", "Suppression d'un partenariat")
            ' The message text comes from the ErrorMsg property of _App_Opportpart, read after the
            ' failed removal.
            Msg = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Opportpart.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical, Titre)
        End If
    End Sub
#End Region

#Region "Partenaire - Boutons barre de menu"
    Private Sub btn_ts_Partenaire_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Partenaire_Nouveau.Click
        Opport_part_Nouveau()
    End Sub
    Private Sub btn_ts_Partenaire_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Partenaire_Modifier.Click
        Opport_part_Modifier()
    End Sub
    Private Sub btn_ts_Partenaire_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Partenaire_Supprimer.Click
        Opport_part_Supprimer()
    End Sub
#End Region

#End Region

#Region "Etablissements"
    Public Sub Etablis_plug_formulaire_detail()
        Dim frmEtablis As frmDetailEtablis
        ' A window is created and initialized only when none exists. The With block below reads
        ' DefInstance, so it must be set once the form is created and initialized.
        If frmDetailEtablis.DefInstance Is Nothing Then
            frmEtablis = New frmDetailEtablis
            frmEtablis.Formulaire_Initialiser(_oBag)
        End If
        With frmDetailEtablis.DefInstance
            ' The establishment list and the company's opportunity list are not passed on. The
            ' contact, company and recent lists are this form's own datasets, passed as they are.
            .ds_ListeEtablis = Nothing
            .ds_ListeContact = ds_ListeContact
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeRecents = ds_ListeRecents
            .ds_ListeOpport_Soc = Nothing     'vaut la valeur du contact fiche
        End With
    End Sub
    ''' <summary>
    ''' Call after Etablis_plug_formulaire_detail, since DefInstance must already exist.
    ''' </summary>
    Public Sub Etablis_show_formulaire_detail()
        With frmDetailEtablis.DefInstance
            ' A minimized window is only restored; otherwise Show makes it visible. Either way it
            ' then comes to the front.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With
    End Sub
#End Region

#Region "Onglet Liste action"
#Region "Initialisation"
    Private Sub Action_Init_Grille()
        ' The array is declared with an upper bound of 18 and filled from 1, so index 0 stays
        ' unused and each column number matches the number given to VSDataGridTextBoxColumn.
        Dim vgcAction(18) As VSDataGridTextBoxColumn

        Dim ts As New DataGridTableStyle

        For iColonne As Integer = 1 To 18
            vgcAction(iColonne) = New VSDataGridTextBoxColumn(iColonne)
            ' Every column sends its CellFormat event to Action_FormatterCellules, which decides
            ' images and text colour per cell.
            AddHandler vgcAction(iColonne).CellFormat, AddressOf Me.Action_FormatterCellules
        Next

        lbl_ts_Action_Titre.Text() = g_Local.GetText("_#0336", "Liste des actions")

        'la grille fait appel à la TableStyle
        'cette dernière fait appel aux colonnes
        gri_ListeAction.TableStyles.Add(ts)
        With ts
            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                              {vgcAction(1), vgcAction(2), vgcAction(3), vgcAction(4), _
                                              vgcAction(5), vgcAction(6), vgcAction(7), vgcAction(8), _
                                              vgcAction(9), vgcAction(10)})
            'mettre toutes les colonnes cachées ici
            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                             {vgcAction(11), vgcAction(12), vgcAction(13), vgcAction(14), _
                                             vgcAction(15), vgcAction(16), vgcAction(17), vgcAction(18)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The style only applies when this mapping name matches the bound table, crmd_action.
            .MappingName = "crmd_Action"  'cf help de Datagrid objet LED
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        ' Columns 1 to 4 and 6 show an image chosen in Action_FormatterCellules from the bound
        ' value, using the ImageList set here.
        With vgcAction(1)
            .HeaderText() = ""
            .MappingName = "recu"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With vgcAction(2)
            .HeaderText() = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With vgcAction(3)
            .HeaderText() = ""
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With vgcAction(4)
            .HeaderText() = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_Priorite
        End With

        With vgcAction(5)                'libellé type action (intervention, appel, formation, salon, opération)
            .HeaderText() = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 100
        End With

        With vgcAction(6)
            .HeaderText() = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With vgcAction(7)
            .HeaderText() = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
        End With

        With vgcAction(8)
            .HeaderText() = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 140
        End With

        With vgcAction(9)                   'date_action
            .HeaderText() = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
        End With

        With vgcAction(10)                   'date_echeance
            .HeaderText() = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
        End With

        With vgcAction(11)
            .HeaderText() = g_Local.GetText("_#0340", "A faire par")
            .MappingName = "lib_user_action"
            .Width = 80
        End With

        With vgcAction(12)
            .HeaderText() = g_Local.GetText("_#0341", "Categorie")
            .MappingName = "categorie"
            .Width = 80
        End With

        With vgcAction(13)
            .HeaderText() = g_Local.GetText("_#0342", "Sous categorie")
            .MappingName = "sous_categorie"
            .Width = 80
        End With

        With vgcAction(14)
            .HeaderText() = g_Local.GetText("_#0274", "Créée le")
            .MappingName = "date_creation"
            .Width = 80
        End With

        With vgcAction(15)
            .HeaderText() = g_Local.GetText("_#0275", "Créée par")
            .MappingName = "lib_user_creation"
            .Width = 80
        End With

        With vgcAction(16)                  'date_cloture
            .HeaderText() = g_Local.GetText("_#0343", "Cloturée le")
            .MappingName = "date_cloture"
            .Width = 80
        End With

        With vgcAction(17)
            .HeaderText() = g_Local.GetText("_#0344", "Cloturée par")
            .MappingName = "lib_user_cloture"
            .Width = 80
        End With

        With vgcAction(18)                  'retard
            .HeaderText() = ""
            .MappingName = "retard"
            ' A width of 0 hides the delay value while keeping it in the grid, where
            ' Action_FormatterCellules reads it at item index 17 to colour the text.
            .Width = 0
        End With

    End Sub
#End Region

#Region "Gestion des évènements "
    'un appel par champ visible uniquement
    Private Sub Action_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        'couleur de lignes
        gri_ListeAction.SetRowBrushes(e)

        ' e.Column counts from 1 like the column objects, while Item uses 0-based indexes, so
        ' column n reads item n - 1.
        Select Case e.Column
            Case 1          'flèche + de couleur; montante=recu à faire, flèche - descendante=envoyé à finaliser
                ' The value of "recu" at index 0 chooses the arrow: True shows image 0; otherwise
                ' no image is set.
                If gri_ListeAction.Item(e.Row, 0) = True Then 'recu, à faire
                    e.ImageIndex = 0
                Else         'envoyé
                    '...image blanche = RAS
                End If

            Case 2          'famille d'action
                ' ImageList indexes start at 0 while families start at 1, so family 3 shows image
                ' 2.
                e.ImageIndex = gri_ListeAction.Item(e.Row, 1) - 1

            Case 3
                ' "recu_2" works the other way round from column 1: False shows image 1.
                If gri_ListeAction.Item(e.Row, 2) = False Then 'recu par mail
                    e.ImageIndex = 1
                Else
                    '...rien
                End If

            Case 4          'priorité
                ' Priority and state values are used directly as image indexes, so value 0 shows
                ' the first image.
                e.ImageIndex = gri_ListeAction.Item(e.Row, 3) '3

            Case 6          'etat d'avancement
                e.ImageIndex = gri_ListeAction.Item(e.Row, 5) '5

        End Select

        'le retard colore le texte
        If gri_ListeAction.Item(e.Row, 17) = 1 Then 'échéance proche
            ' This runs after SetRowBrushes so the delay colour overrides the default text colour.
            ' A delay of 1 gives orange and 2 or more gives red; on a selected row both turn light
            ' pink to stay readable on the selection colour.
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                                System.Drawing.Brushes.LightPink, _
                                System.Drawing.Brushes.Orange)
        ElseIf gri_ListeAction.Item(e.Row, 17) >= 2 Then 'échéance dépassée
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                                System.Drawing.Brushes.LightPink, _
                                System.Drawing.Brushes.Red)
        End If

    End Sub

    Private Sub gri_ListeAction_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.DoubleClick
        ' Editing is handled by the main window, which receives the grid so it can read the
        ' selected action.
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub gri_Listeaction_BackgroundDoubleClick() Handles gri_ListeAction.BackgroundDoubleClick
        ' A double click on empty grid space creates an action for this opportunity, prefilled
        ' with its company, establishment, contact and opportunity ids. It only does so while the
        ' matching menu entry is enabled, so the menu state acts as the permission check.
        If mnu_NouveauAction.Enabled Then frmMain.DefInstance.Action_Nouveau(row_DetailOpport.id_societe, row_DetailOpport.id_etablissement, row_DetailOpport.id_contact, row_DetailOpport.id_opport)
    End Sub

    Private Sub gri_ListeAction_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.LeftClick
        ' Clicking a cell puts its value in the tooltip; empty database values are skipped.
        If Not IsDBNull(gri_ListeAction.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(Me.gri_ListeAction, gri_ListeAction.Item(e.Row, e.Column))
        End If
    End Sub

    Private Sub gri_ListeAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeAction.KeyDown
        If e.KeyCode = Keys.Delete Then 'delete
            ' Delete follows the same rule as the menu: nothing happens while the delete entry is
            ' disabled.
            If mnu_SupprimerAction.Enabled Then frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
        End If
    End Sub
#End Region

#Region "Chargement"
    Public Sub Action_Init_Liste()
        ' Empties the dataset and binds an empty view, so the grid shows no rows before the first
        ' load.
        ds_ListeAction.Clear()
        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""
    End Sub

    Public Sub Action_Charger_Liste()
        ' Loads the actions of the current opportunity. The new DataView has no RowFilter, so the
        ' list shows unfiltered until Action_Filtrer_Liste runs again.
        _App_Action.Fill_Liste_Action(ds_ListeAction, row_DetailOpport.id_opport)
        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""
    End Sub
#End Region

#Region "Gestion des filtres et tri de l'affichage"
    ''' <summary>
    '''     Filtre la liste des actions affichées en fonction des critères de recherche et de filtrage
    ''' </summary>
    ''' <remarks>Utilise un filtre de DataView </remarks>
    Private Sub Action_Filtrer_Liste()
        Dim oEtat() As String = {"", "", ""}
        Dim oFamille() As String = {"", "", ""}
        Dim chk_Return As Boolean
        Dim FiltreAction, FiltreVoirAction As String
        Dim I As Integer

        FiltreAction = ""
        FiltreVoirAction = ""
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        gri_ListeAction.UnSelectAllRows()

        ' The return value is kept but not used below; the call prepares the search text behind
        ' _oSoundex.Ref_Exactly used by the like filters.
        chk_Return = _oSoundex.InitSearchRank(txt_RechercherAction.BoxText)

        'ajout des attributs en OR
        addCheckedFilter(oEtat(1), oFamille(1), chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
        ' State checkboxes all write into slot 1 and family checkboxes into slot 2, so each group
        ' builds its own condition; slot 0 is never written here.
        addCheckedFilter(oEtat(1), oFamille(1), chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
        addCheckedFilter(oEtat(1), oFamille(1), chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
        addCheckedFilter(oEtat(1), oFamille(1), chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
        addCheckedFilter(oEtat(2), oFamille(2), chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)

        ' The same search text is applied to the four columns named in the search button tooltip.
        addLikeStartFilter(FiltreAction, _oSoundex.Ref_Exactly, _
                            "objet")
        addLikeStartFilter(FiltreAction, _oSoundex.Ref_Exactly, _
                            "lib_societe")
        addLikeStartFilter(FiltreAction, _oSoundex.Ref_Exactly, _
                            "categorie")
        addLikeStartFilter(FiltreAction, _oSoundex.Ref_Exactly, _
                            "sous_categorie")

        ' Each slot's state and family conditions are then joined to the main filter with AND.
        For I = 0 To 2
            addAnd(FiltreAction, oEtat(I))
            addAnd(FiltreAction, oFamille(I))
        Next

        ' The upper bound is the day after the chosen date with a strict "<", so actions at any
        ' time on the chosen day are kept: choosing day D keeps everything before D+1.
        If Not dat_DateAction.IsNullDate Then _
        addAnd(FiltreAction, _
             " date_action < " & DateTimeToLitteral(dat_DateAction.BoxDate.AddDays(1)))

        If Not dat_DateEcheanceAction.IsNullDate Then _
        addAnd(FiltreAction, _
             " date_echeance < " & DateTimeToLitteral(dat_DateEcheanceAction.BoxDate.AddDays(1)))

        If chk_FiltreAction_Retard.Checked Then _
        addAnd(FiltreAction, " retard > 0")

        'filtre VOIR++
        Select Case CType(cbo_VoirAction.SelectedValueMember, Short)
            ' Each Voir choice adds a test on a boolean column of the row; any other value adds no
            ' condition.
            Case _iVoirAction_Tous 'COLLABORATEURS
                addAnd(FiltreAction, " filtre_visible = true")
            Case _iVoirAction_Equipe 'EQUIPE
                addAnd(FiltreAction, " filtre_equipe = true")
            Case _iVoirAction_Mes 'MES ACTIONS
                addAnd(FiltreAction, " filtre_mes = true")
        End Select

        addAnd(FiltreAction, FiltreVoirAction)

        'exclusion de l'action neutre
        addAnd(FiltreAction, " id_Action > 0")
        Try
            ' Matching ignores case for the whole table, not only this view.
            dv_ListeAction.Table.CaseSensitive = False
            dv_ListeAction.RowFilter = FiltreAction
        Catch
            ' If the built expression is rejected, the filter is dropped so every row shows again,
            ' and a message is displayed.
            dv_ListeAction.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        ' The count runs on the filtered view, so the status bar shows late actions among visible
        ' rows only.
        Action_Comptage()

        Formulaire_Rafraichir_Bar_Statut()

        'réinitialisation de la position du datagrid
        If dv_ListeAction.Count > 0 Then gri_ListeAction.Select(0)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub Action_Comptage()
        Dim drvLn As DataRowView
        Dim drwAction As dsAction1.crmd_actionRow

        _Nb_Actions_Retard = 0
        ' Only rows visible through the current filter are walked; any retard above 0 counts as
        ' late.
        For Each drvLn In dv_ListeAction
            drwAction = CType(drvLn.Row, dsAction1.crmd_actionRow)
            If drwAction.retard > 0 Then _Nb_Actions_Retard += 1
        Next
    End Sub
#End Region

#Region "Evènements appelés par d'autres formulaires"
    'appelé par frmDetailAction.valider.OK
    Public Sub Action_Externe_Rafraichir_Liste()
        ' Nothing is reloaded while the form is hidden or has no opportunity loaded.
        If row_DetailOpport Is Nothing Or Not Me.Visible Then Exit Sub
        ' Loading must come before filtering, because loading replaces the view and drops the
        ' previous filter.
        Action_Charger_Liste()
        Action_Filtrer_Liste()      'déclenche Formulaire_Rafraichir_Bar_Statut()
        Action_Comptage()
        Formulaire_Rafraichir_Bar_Statut()
    End Sub
#End Region

#Region "Gestion des évènements boutons, champs, icones"
    Private Sub btn_Rechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.Click
        Action_Filtrer_Liste()
    End Sub

    Private Sub btn_InitRechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click
        ' The search text is cleared first so the new filter keeps only the checkbox, date and
        ' Voir criteria.
        txt_RechercherAction.BoxText = ""
        Action_Filtrer_Liste()
    End Sub

    Private Sub btn_Rechercheraction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
        Me._ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))
    End Sub

    Private Sub txt_Rechercheraction_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
        'déclenchement auto enter
        If e.KeyChar.Equals(Chr(13)) Then
            Action_Filtrer_Liste()
        End If
    End Sub

    Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreAction_Etat0.Click, chk_FiltreAction_Etat1.Click, chk_FiltreAction_Etat2.Click, chk_FiltreAction_Etat3.Click, chk_FiltreAction_Famille1.Click, chk_FiltreAction_Famille2.Click, chk_FiltreAction_Famille3.Click, chk_FiltreAction_Famille4.Click, chk_FiltreAction_Famille5.Click, chk_FiltreAction_Famille6.Click, chk_FiltreAction_Retard.Click
        ' The checkbox state is saved under the current Voir index before filtering, so switching
        ' the combo back restores it.
        EtatCheckBoxesAction_Memoriser(cbo_VoirAction.SelectedIndex)
        Action_Filtrer_Liste()
    End Sub

    Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged
        ' During form loading the combo can fire before the data is ready, so restoring and
        ' filtering wait until the form is marked as loaded.
        If _FormulaireCharge Then
            EtatCheckBoxesAction_Restaurer(cbo_VoirAction.SelectedIndex)
            Action_Filtrer_Liste()
        End If
    End Sub

    Private Sub dat_DateAction_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated
        ' Filtering runs when a date field is validated, not on each keystroke, and only once the
        ' form is loaded.
        If _FormulaireCharge Then Action_Filtrer_Liste()
    End Sub

#End Region

#End Region

#Region "Recents_New"
    Private Sub Recents_New()
        Dim rowOpport As dsOpport1.crmd_opport_infoRow
        Dim dtmNew As DateTime = Now()

        ' The opportunity is looked up in the main window's list; if it is not loaded there,
        ' nothing is logged.
        rowOpport = ds_ListeOpport.crmd_opport_info.FindByid_opport(row_DetailOpport.id_opport)
        If rowOpport Is Nothing Then Exit Sub
        With rowOpport
            '1 inscriptionau journal
            _App_Recents.Add_Recent(ds_ListeRecents, 7, row_DetailOpport.id_opport, dtmNew)

            '2 modif liste
            .recent = True
            .date_consultation = dtmNew
            ' AcceptChanges marks the row as unchanged, so these display-only edits are not seen
            ' as pending updates.
            .AcceptChanges()
            'déclenche la mise en gras de l'affichage
            frmMain.DefInstance.gri_ListeOpport.Refresh()

            ' Refreshing the main grid can bring the main window forward, so this form is put back
            ' on top.
            Me.BringToFront()
        End With
    End Sub
#End Region

#Region "Gestion des événements champs, boutons"

#Region "Gestion des événements champs, boutons Identification"

    Private Sub txt_lib_societe_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.LeftButtonClick
        ' Clicks during form loading are ignored.
        If Not _FormulaireCharge Then Exit Sub

        ' A company id of 0 or below means no company is linked, so there is nothing to open.
        If row_DetailOpport.id_societe <= 0 Then Exit Sub

        ' The company window is created or reused first, so DefInstance exists for the With block.
        frmMain.DefInstance.Societe_plug_formulaire_detail()
        With frmDetailSociete.DefInstance
            'lancement serveur de navigation
            ._oNavigation.Reset(0)
            'en reutilisant le serveur de navigation dans Detail societe
            ._oNavigation.Add(row_DetailOpport.id_societe)
            'détail sur la société
            If Not .Formulaire_Configurer(eModeSaisie.Modification, eSchemaTypeRelation.Aucun, False) Then Exit Sub
        End With
        ' If configuring the company window fails, the Exit Sub above leaves before this line, so
        ' the window is not shown.
        frmMain.DefInstance.Societe_show_formulaire_detail()
    End Sub
#End Region

#End Region

End Class
