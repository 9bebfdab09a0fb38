' Drives two read-only grids on the opportunity detail form: the sale stages of the opportunity
' and the contacts of its company. The stage grid is styled once, bound to an empty view by
' Opport_Etape_Init_Liste, and refilled through _App_OpportEtape by Opport_Etape_Charger_Liste,
' which each successful designate, modify or delete runs again. Those actions read the row at
' CurrentRowIndex through dv_ListeOpportEtape, so the grid must stay bound directly to that view,
' and afterwards they reselect the row position saved before the action. A row with null
' id_opport_etape has no stage record yet and a row with null date_deb_etape is treated as
' inactive. Modify and delete ignore inactive rows, while designation first creates or activates
' them through frmDialogOpportEtape.
Imports CalreVo.Kernel.Tools
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

#Region " Liste des étapes de vente "

    ''' <summary>
    ''' Builds the ten column styles of the stage grid and the table style that holds them. All
    ''' columns share Opport_Etape_FormatterCellules, which tells them apart by e.Column.
    ''' </summary>
    Private Sub Opport_Etape_Init_Grille()

        ' Eleven slots, 0 to 10; slot 0 stays Nothing so that column numbers match the indices 1
        ' to 10 used below.
        Dim v_Col_OpportEtape(10) As VSDataGridTextBoxColumn
        Dim v_TableStyle As DataGridTableStyle = New DataGridTableStyle

        For i_iCol As Integer = 1 To 10
            v_Col_OpportEtape(i_iCol) = New VSDataGridTextBoxColumn(i_iCol)
            AddHandler v_Col_OpportEtape(i_iCol).CellFormat, AddressOf Opport_Etape_FormatterCellules
        Next

        lbl_ts_EtapeVente_Titre.Text() = g_Local.GetText("_#0163", "Etapes de vente")

        ' The style is attached to the grid first and filled in afterwards; the With blocks below
        ' still act on the same object.
        Me.gri_ListeOpportEtape.TableStyles.Add(v_TableStyle)

        With v_TableStyle

            '-- Assoc entre style et grille
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {v_Col_OpportEtape(1), v_Col_OpportEtape(2), v_Col_OpportEtape(3), v_Col_OpportEtape(4), v_Col_OpportEtape(5), v_Col_OpportEtape(6), v_Col_OpportEtape(7), v_Col_OpportEtape(8), v_Col_OpportEtape(9), v_Col_OpportEtape(10)})

            '-- Formattage du tableau
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' Must equal the name of the bound table, otherwise the grid does not apply this style
            ' to dv_ListeOpportEtape.
            .MappingName() = "crmd_opport_etape"
            .ReadOnly = True
            .RowHeadersVisible = False
            ' Sorting stays off so the order set by the view's Sort on num_ordre is the order
            ' users see and the row positions saved by the actions keep their meaning.
            .AllowSorting = False
        End With

        '-- Formattage par colonne
        With v_Col_OpportEtape(1)
            .HeaderText() = ""
            ' Shows an image from ima_Boutons instead of text; the formatter chooses the image
            ' from this column's value.
            .MappingName = "etape_courante"
            .ImageList = ima_Boutons
            .Width() = 20
        End With
        With v_Col_OpportEtape(2)
            .HeaderText() = "#"
            .MappingName = "num_ordre"
            .Width() = 25
        End With
        With v_Col_OpportEtape(3)
            .HeaderText() = g_Local.GetText("_#0164", "Début")
            .MappingName = "date_deb_etape"
            .ColumnType = eTextBoxColumnType.DateTime
            .Format = "dd/MM/yy"
            .Width() = 55
        End With
        With v_Col_OpportEtape(4)
            .HeaderText() = g_Local.GetText("_#0362", "Echéance")
            .MappingName = "date_echean_etape"
            .ColumnType = eTextBoxColumnType.DateTime
            .Format = "dd/MM/yy"
            .Width() = 55
        End With
        With v_Col_OpportEtape(5)
            .HeaderText() = g_Local.GetText("_#0128", "Etape de vente")
            .MappingName = "lib_etape_vente"
            .Width() = 120
        End With
        With v_Col_OpportEtape(6)
            .HeaderText() = g_Local.GetText("_#0165", "Montant")
            .MappingName = "montant"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width() = 67
        End With
        With v_Col_OpportEtape(7)
            .HeaderText() = "%"
            .MappingName = "probabilite"
            .ColumnType = eTextBoxColumnType.Numeric
            .RightUnit = "%"
            .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
            .Width() = 40
        End With
        With v_Col_OpportEtape(8)
            .HeaderText() = g_Local.GetText("_#0131", "Mt pondéré")
            .MappingName = "montant_pondere"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width() = 67
        End With
        With v_Col_OpportEtape(9)
            .HeaderText() = g_Local.GetText("_#0133", "Signature")
            .MappingName = "date_sign_prevue"
            .ColumnType = eTextBoxColumnType.DateTime
            .Format = "dd/MM/yy"
            .Width() = 55
        End With
        With v_Col_OpportEtape(10)
            .HeaderText() = g_Local.GetText("_#0158", "Commentaire")
            .MappingName = "memo_etape"
            .Width() = 170
        End With

    End Sub

    ''' <summary>
    ''' Runs for each cell drawn in the stage grid. Grid column positions are 0-based, so position 0
    ''' is etape_courante and position 2 is date_deb_etape.
    ''' </summary>
    Private Sub Opport_Etape_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        gri_ListeOpportEtape.SetRowBrushes(e)

        Select Case e.Column
            ' Case 1 is the first column. A True etape_courante gives image 0 of ima_Boutons;
            ' False or DBNull gives -1, so no image is drawn.
            Case 1
                If IsDBNull(gri_ListeOpportEtape.Item(e.Row, 0)) Then
                    e.ImageIndex = -1
                ElseIf gri_ListeOpportEtape.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0
                Else
                    e.ImageIndex = -1
                End If
        End Select

        ' Applies to every column: a row with no start date is drawn in gray, or light gray when
        ' selected. For example, a stage that has not been activated shows all its cells dimmed.
        If IsDBNull(gri_ListeOpportEtape.Item(e.Row, 2)) Then
            e.ForeBrush = CType(IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightGray, Brushes.Gray), Brush)
        End If

    End Sub

    ''' <summary>
    ''' Empties the dataset and binds a fresh view without calling the service, so the grid is shown
    ''' empty. The selection reset that follows then finds no row to select.
    ''' </summary>
    Public Sub Opport_Etape_Init_Liste()

        ds_ListeOpportEtape.Clear()
        dv_ListeOpportEtape = New DataView
        dv_ListeOpportEtape.Table = ds_ListeOpportEtape.crmd_opport_etape

        Me.gri_ListeOpportEtape.DataSource = dv_ListeOpportEtape
        Me.gri_ListeOpportEtape.DataMember = ""

        ' Filtre la liste
        Opport_Etape_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Reloads the stages for the opportunity, its scenario and the current stage. row_DetailOpport
    ''' and row_EtapeCourante must already be read. The grid is unbound before the dataset is
    ''' refilled and rebound to a new view afterwards.
    ''' </summary>
    Public Sub Opport_Etape_Charger_Liste()

        Me.gri_ListeOpportEtape.DataSource = Nothing

        _App_OpportEtape.Fill_Liste_opport_etape(ds_ListeOpportEtape, row_DetailOpport.id_opport, row_DetailOpport.id_scenario_vente, row_EtapeCourante.id_etape_vente)

        dv_ListeOpportEtape = New DataView
        dv_ListeOpportEtape.Table = ds_ListeOpportEtape.crmd_opport_etape
        ' An empty filter shows every row. Sorting on num_ordre gives the order that
        ' CurrentRowIndex and the saved row positions refer to.
        dv_ListeOpportEtape.RowFilter = ""
        dv_ListeOpportEtape.Sort = "num_ordre"
        Me.gri_ListeOpportEtape.DataSource = dv_ListeOpportEtape
        Me.gri_ListeOpportEtape.DataMember = ""

        ' Filtre la liste
        Opport_Etape_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Only resets the selection: it clears it and selects the first row when the view has any.
    ''' </summary>
    Private Sub Opport_Etape_Filtrer_Liste()

        gri_ListeOpportEtape.UnSelectAllRows()
        If dv_ListeOpportEtape.Count > 0 Then
            gri_ListeOpportEtape.Select(0)
        End If

    End Sub

    Private Sub gri_Listeopportetape_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportEtape.DoubleClick

        Opport_Etape_Modifier()

    End Sub

    ''' <summary>
    ''' Shows the clicked cell's value as the tooltip of the whole grid. A null cell leaves the
    ''' previous tooltip in place.
    ''' </summary>
    Private Sub gri_Listeopportetape_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportEtape.LeftClick

        If IsDBNull(gri_ListeOpportEtape.Item(e.Row, e.Column)) = False Then
            _ToolTip.SetToolTip(Me.gri_ListeOpportEtape, gri_ListeOpportEtape.Item(e.Row, e.Column))
        End If

    End Sub

    Private Sub gri_Listeopportetape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpportEtape.KeyDown

        ' The Delete key acts only while the delete menu item is enabled, so the keyboard follows
        ' the same enabled state as the menu.
        If e.KeyCode() = Keys.Delete AndAlso mnu_SupprimerEtape.Enabled() Then
            Opport_Etape_Supprimer()
        End If

    End Sub

    ' *** PUBLIC

    Public Sub Opport_Etape_Designer_Courante()

        ' -1 means the grid has no current row.
        If gri_ListeOpportEtape.CurrentRowIndex = -1 Then Exit Sub

        Dim vDataRowView_Grille As DataRowView
        Dim row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow
        Dim vNumLigne As Integer
        Dim vMsg As String
        Dim vTitre As String

        '-- Détermine opportunité à sélectionner
        vDataRowView_Grille = dv_ListeOpportEtape.Item(gri_ListeOpportEtape.CurrentRowIndex)
        ' CurrentRowIndex can index the view because the grid is bound directly to
        ' dv_ListeOpportEtape. The position is kept so the same line can be reselected after the
        ' reload.
        row_ListeOpportEtape = CType(vDataRowView_Grille.Row, dsOpportEtape1.crmd_opport_etapeRow)
        vNumLigne = gri_ListeOpportEtape.CurrentRowIndex

        ' There are three cases. With no stage record, the creation dialog runs; with a record but
        ' no start date, the activation dialog runs; an active stage goes straight on. Cancelling
        ' either dialog ends the method with nothing changed.
        If row_ListeOpportEtape.Isid_opport_etapeNull Then
            '-- saisie de la première étape de vente
            If Opport_Etape_Nouveau(row_ListeOpportEtape) = False Then
                Return
            End If
        Else
            '-- Il existe déjà une ou plusieurs étapes de vente
            If row_ListeOpportEtape.Isdate_deb_etapeNull Then
                '-- Les données ne sont pas actives
                If Opport_Etape_Activer(row_ListeOpportEtape) = False Then
                    Return
                End If
            End If
        End If

        '-- Déterminer la nouvelle étape courante
        If _App_Opport.Update_Etape_courante(row_DetailOpport.id_opport, row_DetailOpport.id_etape_courante, row_ListeOpportEtape.id_etape_vente) Then
            ' Update_Etape_courante gets both the old current stage id and the chosen one. On
            ' success the current stage is read again before anything is reloaded, and a failed
            ' read stops here.
            If Opport_Data_Lire_Etape_courante() = False Then
                Return
            End If

            Opport_Saisie_Charger_Etape_courante()
            ' Must follow the re-read, because Opport_Etape_Charger_Liste passes
            ' row_EtapeCourante.id_etape_vente to the service.
            Opport_Etape_Charger_Liste()

            Opport_Rafraichir_Liste_Update()

            ' Remet le focus grille sur la ligne traitée
            gri_ListeOpportEtape.UnSelectAllRows()
            ' Reselects by position, not by id, in the list reloaded and sorted by num_ordre.
            gri_ListeOpportEtape.Select(vNumLigne)

        Else
            vTitre = g_Local.GetText("_#0166", "Désignation de l'étape courante")
            ' The reason shown is the ErrorMsg of _App_Opport after the failed update.
            vMsg = g_Local.GetText("_#0167", "Désignation impossible") & " : " & _App_Opport.ErrorMsg
            MsgBox(vMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vTitre)
        End If

    End Sub

    ''' <summary>
    ''' Opens the stage dialog in Creation mode for the given row. Returns True only when the dialog
    ''' configures and the user closes it with OK.
    ''' </summary>
    Public Function Opport_Etape_Nouveau(ByVal p_Row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow) As Boolean

        Dim v_frm_Dialog As New frmDialogOpportEtape
        Dim vRet As Boolean = False

        With v_frm_Dialog
            ._Id_Opport = row_DetailOpport.id_opport
            ._Row_ListeOpportEtape = p_Row_ListeOpportEtape
            ._Lib_Scenario_vente = cbo_scenario_vente.SelectedDisplayMember
            .StartPosition = FormStartPosition.CenterParent
            ' If configuration fails the dialog is never shown and the result stays False.
            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) Then
                If .ShowDialog() = DialogResult.OK Then
                    vRet = True
                End If
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here on
            ' every path.
            .Dispose()
        End With

        Return vRet

    End Function

    ''' <summary>
    ''' Same as Opport_Etape_Nouveau except that the dialog opens in Modification mode, which is
    ''' used to activate a row that has a record but no start date.
    ''' </summary>
    Public Function Opport_Etape_Activer(ByVal p_Row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow) As Boolean

        Dim v_frm_Dialog As New frmDialogOpportEtape
        Dim vRet As Boolean = False

        With v_frm_Dialog
            ._Id_Opport = row_DetailOpport.id_opport
            ._Row_ListeOpportEtape = p_Row_ListeOpportEtape
            ._Lib_Scenario_vente = cbo_scenario_vente.SelectedDisplayMember
            .StartPosition = FormStartPosition.CenterParent
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) Then
                If .ShowDialog() = DialogResult.OK Then
                    vRet = True
                End If
            End If
            .Dispose()
        End With

        Return vRet

    End Function

    ''' <summary>
    ''' Edits an active stage in the dialog. After OK it reloads the current stage, the entry
    ''' fields, the list and the opportunity list in the same order as designation, but without
    ''' changing the current stage.
    ''' </summary>
    Public Sub Opport_Etape_Modifier()

        Dim vDataRowView_Grille As DataRowView
        Dim row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow
        Dim v_frm_Dialog As frmDialogOpportEtape
        Dim vNumLigne As Integer

        If gri_ListeOpportEtape.CurrentRowIndex = -1 Then Exit Sub

        '-- Détermine l'étape de vente à sélectionner
        vDataRowView_Grille = dv_ListeOpportEtape.Item(gri_ListeOpportEtape.CurrentRowIndex)
        row_ListeOpportEtape = CType(vDataRowView_Grille.Row, dsOpportEtape1.crmd_opport_etapeRow)
        vNumLigne = gri_ListeOpportEtape.CurrentRowIndex

        '-- Il existe déjà une ou plusieurs étapes de vente
        If row_ListeOpportEtape.Isdate_deb_etapeNull Then
            '-- Les données ne sont pas actives
            Exit Sub
        End If

        '-- Modification de l'étape
        v_frm_Dialog = New frmDialogOpportEtape
        With v_frm_Dialog
            ._Id_Opport = row_DetailOpport.id_opport
            ' The same row as row_ListeOpportEtape, cast again from the view row.
            ._Row_ListeOpportEtape = CType(vDataRowView_Grille.Row, dsOpportEtape1.crmd_opport_etapeRow)
            ._Lib_Scenario_vente = cbo_scenario_vente.SelectedDisplayMember
            .StartPosition = FormStartPosition.CenterParent
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) Then
                If .ShowDialog() = DialogResult.OK Then
                    If Opport_Data_Lire_Etape_courante() = False Then
                        ' Needed because this early Return skips the Dispose at the end of the
                        ' With block.
                        .Dispose()
                        Return
                    End If

                    Opport_Saisie_Charger_Etape_courante()
                    Opport_Etape_Charger_Liste()
                    Opport_Rafraichir_Liste_Update()

                    ' Remet le focus grille sur la ligne traitée
                    gri_ListeOpportEtape.UnSelectAllRows()
                    gri_ListeOpportEtape.Select(vNumLigne)
                End If
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Removes an active stage other than the current one after the user confirms. Inactive rows
    ''' are ignored with no message.
    ''' </summary>
    Public Sub Opport_Etape_Supprimer()

        Dim vDataRowView_Grille As DataRowView
        Dim v_ds_master As New dsOpportEtape0
        Dim row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow
        Dim vNumLigne As Integer
        Dim vMsg As String
        Dim vTitre As String

        If gri_ListeOpportEtape.CurrentRowIndex = -1 Then Exit Sub

        '-- Détermine l'étape de vente à sélectionner
        vDataRowView_Grille = dv_ListeOpportEtape.Item(gri_ListeOpportEtape.CurrentRowIndex)
        row_ListeOpportEtape = CType(vDataRowView_Grille.Row, dsOpportEtape1.crmd_opport_etapeRow)
        vNumLigne = gri_ListeOpportEtape.CurrentRowIndex

        '-- Il existe déjà une ou plusieurs étapes de vente
        If row_ListeOpportEtape.Isdate_deb_etapeNull Then
            '-- Les données ne sont pas actives
            Exit Sub
        End If

        '-- Vérifier si on ne supprime pas l'étape de vente courante
        If row_ListeOpportEtape.id_etape_vente = row_EtapeCourante.id_etape_vente Then
            ' The current stage is found by comparing id_etape_vente with the stage read into
            ' row_EtapeCourante.
            vTitre = g_Local.GetText("_#0168", "Suppression d'une étape de vente")
            vMsg = g_Local.GetText("_#0169", "L'étape de vente courante ne peut pas être supprimée")
            MsgBox(vMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vTitre)
            Exit Sub
        End If

        vTitre = g_Local.GetText("_#0168", "Suppression d'une étape de vente")
        vMsg = g_Local.GetText("_#0170", "Les informations de %1 vont être effacées.", New String() {row_ListeOpportEtape.lib_etape_vente}) _
               & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")

        ' Only an explicit No cancels; Yes goes on to the removal.
        If MsgBox(vMsg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, vTitre) = MsgBoxResult.No Then
            '-- Opération annulée
            Return
        End If

        '-- Supprimer l'étape de vente
        v_ds_master.crmd_opport_etape.IdentifyColumns()
        ' Loads the single stage record by its id into a new dsOpportEtape0, which
        ' Desactivate_opport_etape then receives.
        _App_OpportEtape.Fill_Detail_opport_etape(v_ds_master, row_ListeOpportEtape.id_opport_etape)

        If _App_OpportEtape.Desactivate_opport_etape(v_ds_master) Then
            ' Only the list is reloaded, since the current stage cannot be the one removed.
            Opport_Etape_Charger_Liste()
            gri_ListeOpportEtape.UnSelectAllRows()
            gri_ListeOpportEtape.Select(vNumLigne)
        Else
            vTitre = g_Local.GetText("_#0168", "Suppression d'une étape de vente")
            ' The reason shown is the ErrorMsg of _App_OpportEtape after the failed call.
            vMsg = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_OpportEtape.ErrorMsg
            MsgBox(vMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vTitre)
        End If

    End Sub

    ''' <summary>
    ''' The toolbar buttons call the same methods as the double-click and the Delete key, so all
    ''' checks live in those methods.
    ''' </summary>
    Private Sub btn_ts_EtapeVente_Courante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_EtapeVente_Courante.Click

        Opport_Etape_Designer_Courante()

    End Sub

    Private Sub btn_ts_EtapeVente_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_EtapeVente_Modifier.Click

        Opport_Etape_Modifier()

    End Sub

    Private Sub btn_ts_EtapeVente_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_EtapeVente_Supprimer.Click

        Opport_Etape_Supprimer()

    End Sub

#End Region

#Region " Liste des contacts "

    ''' <summary>
    ''' Builds the nine column styles of the contact grid and binds the grid to dv_ListeContact as
    ''' it stands. Unlike the stage grid, sorting is allowed here.
    ''' </summary>
    Private Sub Contact_Init_Grille()

        Dim v_Col_Contact(9) As VSDataGridTextBoxColumn
        Dim v_TableStyle As DataGridTableStyle = New DataGridTableStyle

        For i_iCol As Integer = 1 To 9
            v_Col_Contact(i_iCol) = New VSDataGridTextBoxColumn(i_iCol)
            AddHandler v_Col_Contact(i_iCol).CellFormat, AddressOf Contact_FormatterCellules
        Next
        ' Columns 6 to 9 (principal, principal_etablis, decideur, signataire) are switched to
        ' Boolean display before the per-column setup.
        For i_iCol As Integer = 6 To 9
            v_Col_Contact(i_iCol).ColumnType = eTextBoxColumnType.Boolean
        Next

        lbl_ts_Contact_Titre.Text() = g_Local.GetText("_#0095", "Liste des contacts dans la société")

        With Me.gri_ListeContact
            .DataSource = dv_ListeContact
            .DataMember() = ""
            .TableStyles.Add(v_TableStyle)
        End With

        With v_TableStyle

            '-- Assoc entre style et grille
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {v_Col_Contact(1), v_Col_Contact(2), v_Col_Contact(3), v_Col_Contact(4), v_Col_Contact(5), v_Col_Contact(6), v_Col_Contact(7), v_Col_Contact(8), v_Col_Contact(9)})

            '-- Formattage du tableau
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName() = "crmd_contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        '-- Formattage par colonne
        With v_Col_Contact(1)
            .HeaderText() = ""
            .MappingName = "favori"
            .ReadOnly = True
            ' A width of 0 keeps favori in the style but hides it.
            .Width() = 0
        End With
        With v_Col_Contact(2)
            .HeaderText() = g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .ReadOnly = True
            .Width() = 40
        End With
        With v_Col_Contact(3)
            .HeaderText() = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .ReadOnly = True
            .Width() = 180
        End With
        With v_Col_Contact(4)
            .HeaderText() = g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .ReadOnly = True
            .Width() = 120
        End With
        With v_Col_Contact(5)
            .HeaderText() = g_Local.GetText("_#0047", "Etablissement")
            .MappingName = "lib_etablis"
            .ReadOnly = True
            .Width() = 120
        End With
        With v_Col_Contact(6)
            .HeaderText() = g_Local.GetText("_#0053", "Ppal Soc.")
            .MappingName = "principal"
            .ReadOnly = True
            .Width() = 50
        End With
        With v_Col_Contact(7)
            .HeaderText() = g_Local.GetText("_#0054", "Ppal Etab.")
            .MappingName = "principal_etablis"
            .ReadOnly = True
            .Width() = 50
        End With
        With v_Col_Contact(8)
            .HeaderText() = g_Local.GetText("_#0055", "Déci")
            .MappingName = "decideur"
            .ReadOnly = True
            .Width() = 32
        End With
        With v_Col_Contact(9)
            .HeaderText() = g_Local.GetText("_#0056", "Sign")
            .MappingName = "signataire"
            .ReadOnly = True
            .Width() = 32
        End With

    End Sub

    ''' <summary>
    ''' Replaces dv_ListeContact with a new view over crmd_contact and binds the grid to it. No
    ''' filter is set here; Contact_Filtrer_Liste adds it.
    ''' </summary>
    Public Sub Contact_Plug_Liste()

        dv_ListeContact = New DataView
        dv_ListeContact.Table = ds_ListeContact.crmd_contact

        '-- Assigne la liste à la grille
        Me.gri_ListeContact.DataSource = dv_ListeContact
        Me.gri_ListeContact.DataMember = ""

    End Sub

    Private Sub Contact_Filtrer_Liste()

        ' Keeps only the contacts of the opportunity's company. For example, id_societe 42 gives
        ' the filter "id_societe = 42", and the rows are then sorted by nom_prenom_contact.
        dv_ListeContact.RowFilter = "id_societe = " & row_DetailOpport.id_societe
        dv_ListeContact.Sort = "nom_prenom_contact"
        gri_ListeContact.UnSelectAllRows()
        If dv_ListeContact.Count > 0 Then
            gri_ListeContact.Select(0)
        End If

        ' The status bar is refreshed after the filter and the selection change.
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region

End Class
