' Sets up the two read-only action grids on the main form's home view: one for actions in progress
' and one for actions still to do. It also filters and sorts their data views, moves actions
' between the two lists by drag and drop, and opens the action detail form. Each init routine
' builds a table style of twelve columns and sends every column's CellFormat event to a formatter.
' The formatter reads row values by column index 0–11, so column order and formatter cases must
' stay in step. Accueil_Filtrer_Listes splits the rows by id_etat_action (1 for in progress, 0 for
' to do). Action_show_formulaire_detail reads frmDetailAction.DefInstance without creating it, so
' Action_plug_formulaire_detail is meant to run first.
#Region "Imports"

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.Global
Imports CalreVo.Kernel.General
Imports CalreVo.Kernel.GeneralAPI
Imports ReflexClient.StorageArea

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------
    ' [29-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub Accueil_InitGrille_Action_EnCours()

        ' The style is attached to the grid below before its columns are added; its properties are
        ' filled in afterwards inside the With block.
        Dim oStyle As New DataGridTableStyle
        ' The array has thirteen slots but slot 0 is never filled. Slots 1–12 hold the columns, so
        ' the array index matches the number given to each constructor and the Case values used in
        ' accueil_FormatterCellules_Action_EnCours.
        Dim oCol(12) As VSDataGridTextBoxColumn

        ' The number passed to each column is what the formatter compares against e.Column. For
        ' example, column 6 is the state image column handled by Case 6.
        oCol(1) = New VSDataGridTextBoxColumn(1)
        oCol(2) = New VSDataGridTextBoxColumn(2)
        oCol(3) = New VSDataGridTextBoxColumn(3)
        oCol(4) = New VSDataGridTextBoxColumn(4)
        oCol(5) = New VSDataGridTextBoxColumn(5)
        oCol(6) = New VSDataGridTextBoxColumn(6)
        oCol(7) = New VSDataGridTextBoxColumn(7)
        oCol(8) = New VSDataGridTextBoxColumn(8)
        oCol(9) = New VSDataGridTextBoxColumn(9)
        oCol(10) = New VSDataGridTextBoxColumn(10)
        oCol(11) = New VSDataGridTextBoxColumn(11)
        oCol(12) = New VSDataGridTextBoxColumn(12)

        ' Every column, not just the image columns, is wired to the same handler, so the overdue
        ' colouring covers the whole row.
        AddHandler oCol(1).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(2).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(3).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(4).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(5).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(6).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(7).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(8).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(9).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(10).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(11).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours
        AddHandler oCol(12).CellFormat, AddressOf accueil_FormatterCellules_Action_EnCours

        ' ajouter le style de table ------------------------------------------------------------------------
        With gri_ListeAction_EnCours
            ' GetText takes a lookup key and a fallback caption.
            .CaptionText = g_Local.GetText("_#0407", "Mes actions en cours")
            .TableStyles.Add(oStyle)
        End With

        With oStyle
            ' The order of this array sets the grid column indices 0–11 that the formatter reads
            ' with Item(e.Row, n). For example, "retard" is twelfth and is read as index 11, so
            ' inserting or moving a column here breaks the formatter's lookups.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {oCol(1), oCol(2), _
                                                                  oCol(3), oCol(4), _
                                                                  oCol(5), oCol(6), _
                                                                  oCol(7), oCol(8), _
                                                                  oCol(9), oCol(10), _
                                                                  oCol(11), oCol(12)})

            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' DataGrid applies a table style only when its MappingName matches the name of the
            ' bound table, so this must match the table behind the data view.
            .MappingName = "crmd_Action"
            ' Cells cannot be edited in place. State changes come from drag and drop through
            ' Action_ModifRapide instead.
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        ' For image columns, the formatter picks e.ImageIndex, which selects a picture from the
        ' ImageList set here.
        With oCol(1)
            .HeaderText = ""
            .MappingName = "recu"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With oCol(2)
            .HeaderText = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With oCol(3)
            .HeaderText = ""
            ' Shares ima_SensAction with column 1 but uses the opposite test. Column 1 shows image
            ' 0 when "recu" is True, while this column shows image 1 when "recu_2" is False.
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With oCol(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_Priorite
        End With

        With oCol(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 110
        End With

        With oCol(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With oCol(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
            ' Autosize columns are measured by CalcAutosize at the end; Width is their starting
            ' value.
            .Autosize = True
        End With

        With oCol(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 200
            .Autosize = True
        End With

        With oCol(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")
            .MappingName = "objet_opport"
            .Width = 200
            .Autosize = True
        End With

        With oCol(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
            .ColumnType = eTextBoxColumnType.DateOnly
            ' The pattern gives day/month/two-digit year followed by the abbreviated day name in
            ' the current culture.
            .Format = "dd/MM/yy ddd"

        End With

        With oCol(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
            .ColumnType = eTextBoxColumnType.DateOnly
            .Format = "dd/MM/yy ddd"
        End With

        With oCol(12)
            .HeaderText = ""
            .MappingName = "retard"
            ' [31-Jan-2007] doit être présent pour que CellAttribute passe mais caché
            .Width = 0
        End With

        ' Runs after every width and Autosize flag is set, so columns 7 to 9 are sized from their
        ' final settings.
        Me.gri_ListeAction_EnCours.CalcAutosize()
    End Sub

    '-----------------------------------------------------------------------------------------
    ' [29-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub Accueil_InitGrille_Action_AFaire()

        ' Builds the same twelve-column layout as Accueil_InitGrille_Action_EnCours. Only the
        ' grid, the caption and the CellFormat handler differ, so any change to one layout must be
        ' copied to the other to keep the formatters' column indices valid.
        Dim oStyle As New DataGridTableStyle
        Dim oCol(12) As VSDataGridTextBoxColumn

        oCol(1) = New VSDataGridTextBoxColumn(1)
        oCol(2) = New VSDataGridTextBoxColumn(2)
        oCol(3) = New VSDataGridTextBoxColumn(3)
        oCol(4) = New VSDataGridTextBoxColumn(4)
        oCol(5) = New VSDataGridTextBoxColumn(5)
        oCol(6) = New VSDataGridTextBoxColumn(6)
        oCol(7) = New VSDataGridTextBoxColumn(7)
        oCol(8) = New VSDataGridTextBoxColumn(8)
        oCol(9) = New VSDataGridTextBoxColumn(9)
        oCol(10) = New VSDataGridTextBoxColumn(10)
        oCol(11) = New VSDataGridTextBoxColumn(11)
        oCol(12) = New VSDataGridTextBoxColumn(12)

        ' Each column is bound to the to-do grid's formatter, which reads its values from
        ' gri_ListeAction_AFaire.
        AddHandler oCol(1).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(2).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(3).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(4).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(5).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(6).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(7).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(8).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(9).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(10).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(11).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire
        AddHandler oCol(12).CellFormat, AddressOf accueil_FormatterCellules_Action_AFaire

        ' ajouter le style de table ------------------------------------------------------------------------
        With Me.gri_ListeAction_AFaire
            .CaptionText = g_Local.GetText("_#0408", "Mes actions à réaliser")
            .TableStyles.Add(oStyle)
        End With

        With oStyle
            ' This order must match the indices read in accueil_FormatterCellules_Action_AFaire.
            ' Index 11 is "retard", which drives the overdue colour.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {oCol(1), oCol(2), _
                                                                  oCol(3), oCol(4), _
                                                                  oCol(5), oCol(6), _
                                                                  oCol(7), oCol(8), _
                                                                  oCol(9), oCol(10), _
                                                                  oCol(11), oCol(12)})

            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_Action"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        With oCol(1)
            .HeaderText = ""
            .MappingName = "recu"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With oCol(2)
            .HeaderText = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With oCol(3)
            .HeaderText = ""
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With oCol(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_Priorite
        End With

        With oCol(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 110
        End With

        With oCol(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With oCol(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
            .Autosize = True
        End With

        With oCol(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 200
            .Autosize = True
        End With

        With oCol(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")
            .MappingName = "objet_opport"
            .Width = 200
            .Autosize = True
        End With

        With oCol(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
            .ColumnType = eTextBoxColumnType.DateOnly
            .Format = "dd/MM/yy ddd"
        End With

        With oCol(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
            .ColumnType = eTextBoxColumnType.DateOnly
            .Format = "dd/MM/yy ddd"
        End With

        With oCol(12)
            .HeaderText = ""
            ' Width 0 hides the column while keeping it in the style, so index 11 still exists for
            ' the formatter to read.
            .MappingName = "retard"
            ' [31-Jan-2007] doit être présent pour que CellAttribute passe mais caché
            .Width = 0
        End With

        ' Sizes the Autosize columns once all column settings are final.
        Me.gri_ListeAction_AFaire.CalcAutosize()
    End Sub

    '-----------------------------------------------------------------------------------------
    ' [29-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub accueil_FormatterCellules_Action_EnCours(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        ' Default row brushes are set first, so the overdue colouring further down is the last
        ' write to e.ForeBrush.
        Me.gri_ListeAction_EnCours.SetRowBrushes(e)
        ' Only columns 1, 2, 3, 4 and 6 carry an ImageList, so only they get an image index; the
        ' text columns fall through unchanged.
        Select Case e.Column
            Case 1
                ' Index 0 is the "recu" field. When it is not True, ImageIndex is left as the
                ' event supplied it.
                If Me.gri_ListeAction_EnCours.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0
                End If
            Case 2
                ' Family ids are treated as 1-based and images as 0-based, so family 1 shows image
                ' 0 and family 3 shows image 2.
                e.ImageIndex = Me.gri_ListeAction_EnCours.Item(e.Row, 1) - 1
            Case 3
                ' Index 2 is "recu_2". Only a False value shows image 1 from ima_SensAction.
                If Me.gri_ListeAction_EnCours.Item(e.Row, 2) = False Then 'sens_action
                    e.ImageIndex = 1
                End If
            Case 4
                ' The priority value is used directly as the image index, so priority 2 shows
                ' image 2 of ima_Priorite.
                e.ImageIndex = Me.gri_ListeAction_EnCours.Item(e.Row, 3) ' Priorite
            Case 6 ' etat
                ' The state is used directly as the index. With the filters below it is 1 in this
                ' grid, giving image 1 of ima_EtatAction.
                e.ImageIndex = Me.gri_ListeAction_EnCours.Item(e.Row, 5)
        End Select

        ' Index 11 is the hidden "retard" column. A value of 1 colours the row text orange, 2 or
        ' more colours it red, and 0 or less keeps the default brush. A selected row gets
        ' LightPink in either overdue case.
        If Me.gri_ListeAction_EnCours.Item(e.Row, 11) = 1 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                              System.Drawing.Brushes.LightPink, _
                              System.Drawing.Brushes.Orange)
        ElseIf Me.gri_ListeAction_EnCours.Item(e.Row, 11) >= 2 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                             System.Drawing.Brushes.LightPink, _
                             System.Drawing.Brushes.Red)
        End If


    End Sub

    '-----------------------------------------------------------------------------------------
    ' [29-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub accueil_FormatterCellules_Action_AFaire(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        ' Mirrors the in-progress formatter but reads gri_ListeAction_AFaire; default brushes are
        ' set before the overdue override.
        Me.gri_ListeAction_AFaire.SetRowBrushes(e)
        Select Case e.Column
            Case 1
                If Me.gri_ListeAction_AFaire.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0
                End If
            Case 2
                ' Family 1 maps to image 0, so family ids are assumed to start at 1.
                e.ImageIndex = Me.gri_ListeAction_AFaire.Item(e.Row, 1) - 1
            Case 3
                If Me.gri_ListeAction_AFaire.Item(e.Row, 2) = False Then 'sens_action
                    e.ImageIndex = 1
                End If
            Case 4
                ' The priority value is used as a 0-based image index into ima_Priorite.
                e.ImageIndex = Me.gri_ListeAction_AFaire.Item(e.Row, 3) ' Priorite
            Case 6 ' etat
                ' Rows in this grid pass the filter id_etat_action = 0, so the state image is
                ' image 0.
                e.ImageIndex = Me.gri_ListeAction_AFaire.Item(e.Row, 5)
        End Select

        ' "retard" at index 11 chooses the brush: 1 gives orange, 2 or more gives red, and
        ' selected rows use LightPink instead.
        If Me.gri_ListeAction_AFaire.Item(e.Row, 11) = 1 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                              System.Drawing.Brushes.LightPink, _
                              System.Drawing.Brushes.Orange)
        ElseIf Me.gri_ListeAction_AFaire.Item(e.Row, 11) >= 2 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                             System.Drawing.Brushes.LightPink, _
                             System.Drawing.Brushes.Red)
        End If


    End Sub

    '-----------------------------------------------------------------------------------------
    ' [05-Feb-2007]
    ' [modif 11-OCT-08] tri par Id_priorite DESC 
    '-----------------------------------------------------------------------------------------
    Public Sub Accueil_Filtrer_Listes()
        ' Both views share one base filter: not cancelled, a positive id_action, and a given
        ' state. Only the state differs, 1 for in progress and 0 for to do, so each row matching
        ' the base filter appears in exactly one list.
        Dim sFilter As String = ""

        ' action à faire et en cours ---------------------------------------
        sFilter = "annule = 0 and id_action > 0 and id_etat_action = 1"
        ' Sort is set only after RowFilter succeeds. If assigning the filter throws, the sort is
        ' skipped as well.
        Try
            ' Makes string comparisons in the filter ignore case. This setting is on the table
            ' itself, so it also affects other views over the same table.
            dv_ListeAction_Accueil_EnCours.Table.CaseSensitive = False
            dv_ListeAction_Accueil_EnCours.RowFilter = sFilter

            ''... DEM-12445
            dv_ListeAction_Accueil_EnCours.Sort = "id_priorite DESC, date_action"
            ''... DEM-12445
        Catch
            ' On any failure the filter is cleared, so the view shows every row of the table, and
            ' a message box reports the error.
            dv_ListeAction_Accueil_EnCours.RowFilter = ""
            MsgBox("[Internal error] dv_ListeAction_Accueil_EnCours.RowFilter")
        End Try
        ' Refreshes the in-progress grid after its view has changed.
        Me.gri_ListeAction_EnCours.Update()

        ' action à faire ---------------------------------------------------
        sFilter = "annule = 0 and id_action > 0 and id_etat_action = 0"
        ' The to-do list uses the reverse sort order: earliest date_action first, then highest
        ' priority within the same date.
        Try
            dv_ListeAction_Accueil_AFaire.Table.CaseSensitive = False
            dv_ListeAction_Accueil_AFaire.RowFilter = sFilter

            ''... DEM-12445
            dv_ListeAction_Accueil_AFaire.Sort = "date_action, id_priorite DESC"
            ''... DEM-12445
        Catch
            ' As above, a failure leaves the to-do view unfiltered and shows an error message.
            dv_ListeAction_Accueil_AFaire.RowFilter = ""
            MsgBox("[Internal error] dv_ListeAction_Accueil_AFaire.RowFilter")
        End Try

    End Sub

    '-----------------------------------------------------------------------------------------
    ' [31-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub gri_ListeAction_EnCours_DragDrop(ByVal Source As CalreVo.Controls.VSGridDragEventArgs, ByVal Target As CalreVo.Controls.VSGridDragEventArgs) Handles gri_ListeAction_EnCours.DragDrop

        ' Does nothing when the drag did not come from a grid, or when rows are dropped back onto
        ' the grid they came from.
        If Source.Grid Is Nothing Then Exit Sub
        If Source.Grid Is Target.Grid Then Exit Sub

        ' Only a drag that started on a cell changes state. Drags that began on a header or on
        ' empty space are ignored.
        If Source.HitType = DataGrid.HitTestType.Cell Then
            ' mettre à jour en bloc
            Action_ModifRapide(Source.Grid, "id_etat_action", 1)
            ' Clears the selection on the grid the rows were dragged from.
            Source.Grid.UnSelectAllRows()
        End If
    End Sub

    '-----------------------------------------------------------------------------------------
    ' [31-Jan-2007]
    '-----------------------------------------------------------------------------------------
    Private Sub gri_ListeAction_AFaire_DragDrop(ByVal Source As CalreVo.Controls.VSGridDragEventArgs, ByVal Target As CalreVo.Controls.VSGridDragEventArgs) Handles gri_ListeAction_AFaire.DragDrop

        ' Same guards as the in-progress drop: there must be a source grid, and it must differ
        ' from this one.
        If Source.Grid Is Nothing Then Exit Sub
        If Source.Grid Is Target.Grid Then Exit Sub

        If Source.HitType = DataGrid.HitTestType.Cell Then
            ' mettre à jour en bloc
            Action_ModifRapide(Source.Grid, "id_etat_action", 0)
            Source.Grid.UnSelectAllRows()
        End If
    End Sub


    ''' <summary>
    ''' Creates and initialises the detail form only when no default instance exists yet. The four
    ''' dataset references are handed over on every call, even when the form already exists.
    ''' </summary>
    Public Sub Action_plug_formulaire_detail()
        Dim oForm As frmDetailAction
        If frmDetailAction.DefInstance Is Nothing Then
            oForm = New frmDetailAction
            ' Initialisation with _oBag runs only for a newly built form, never again on an
            ' existing instance.
            oForm.Formulaire_Initialiser(_oBag)
        End If
        ' Reads DefInstance after the New above, so it relies on frmDetailAction setting its
        ' default instance when constructed.
        With frmDetailAction.DefInstance
            .ds_ListeSociete = Me.ds_ListeSociete
            .ds_ListeContact = Me.ds_ListeContact
            .ds_ListeOpport = Me.ds_ListeOpport
            .ds_ListeRecents = Me.ds_ListeRecents
        End With
    End Sub

    ''' <summary>
    ''' Does not create the form; it dereferences DefInstance directly, so
    ''' Action_plug_formulaire_detail must have run before this.
    ''' </summary>
    Public Sub Action_show_formulaire_detail()
        With frmDetailAction.DefInstance
            ' ramener devant la fiche action si elle est derriere.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With
    End Sub

End Class
