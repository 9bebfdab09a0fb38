' Event handlers for the cube form: toolbar and menu commands, the temporal and selection filter
' panels, the axis reset buttons, the construction options and the VSCube grid control. Most
' filter and option handlers share one pattern: they check _FormulaireCharge (and sometimes
' _Win_Cube._ChargementTableauEnCours) so changes made while the form is loading are ignored, then
' call Formulaire_Demande_Recalcul and re-lay out the affected panel. Mouse handlers on the grid
' record the clicked cell or header in four shared fields (_CellClic, _HeaderBoxClic,
' _RowHeaderClic, _ColumnHeaderClic) before opening the context menu or running a double-click
' action, and those actions read the fields. The grid's ProcessingStep and BuildConfirm events
' talk to the progress window _frmAttente, which runs on its own thread, so every call to it goes
' through Invoke.
Option Explicit On

Imports ReflexClient.CalreVo_Controls

Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.VisualBasic
Imports CalreVo.Controls
Imports CalreVo.CtlGrid
Imports CalreVo.Kernel

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Evènements Toolbar"

    ''' <summary>
    ''' Toolbar "calculate" runs the same Cube_MiseAJour as the Tableau menu, after first moving
    ''' focus to the construction calculate button.
    ''' </summary>
    Private Sub btn_ts_Actions_Calculer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Actions_Calculer.Click

        ' Taking focus away from whatever control was being edited makes that control lose focus,
        ' so its Validated handler further down runs first and records the pending filter change
        ' before the cube is updated.
        btn_Construction_Calculer.Select()
        Cube_MiseAJour()

    End Sub

    Private Sub btn_ts_Actions_Graphique_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Actions_Graphique.Click

        ' Same focus move as above, so a filter still being typed is validated before the graphic
        ' is computed.
        btn_Construction_Calculer.Select()
        tab_Principal.SelectedTab = ong_Graphique
        ' Lets the pending tab switch be processed and painted before the graphic computation
        ' holds the UI thread.
        Application.DoEvents()
        ' "Is Nothing = False" evaluates as (SelectedNode Is Nothing) = False, i.e. a node is
        ' selected; with no node selected nothing is drawn.
        If tvw_Graphic.SelectedNode Is Nothing = False Then
            ' The selected tree node's Tag is passed as a string to Graphic_Calculer.
            Graphic_Calculer(CStr(tvw_Graphic.SelectedNode.Tag))
        End If

    End Sub

    ''' <summary>
    ''' Toolbar export also moves focus first so an edited filter is validated before _Win_Cube
    ''' exports.
    ''' </summary>
    Private Sub btn_ts_Actions_Excel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Actions_ExportTableur.Click

        btn_Construction_Calculer.Select()
        _Win_Cube.Tableur_Exporter()

    End Sub

#End Region

#Region "Evènements Panel Filtres temporels"

    ''' <summary>
    ''' Raised by the right button of the end box only; it clears both the start and end bounds of
    ''' the year range, then re-lays out the temporal panel and flags a recalculation. The four
    ''' handlers below do the same for quarter, month, week and day.
    ''' </summary>
    Private Sub btn_Raz_FiltreAnnee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreAnneeFin.RightButtonClick

        txt_FiltreAnneeDeb.BoxText = ""
        txt_FiltreAnneeFin.BoxText = ""
        Construction_Agencer_Pan_Temporel()
        Formulaire_Demande_Recalcul()

    End Sub

    Private Sub btn_Raz_FiltreTrimestre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreTrimestreFin.RightButtonClick

        txt_FiltreTrimestreDeb.BoxText = ""
        txt_FiltreTrimestreFin.BoxText = ""
        Construction_Agencer_Pan_Temporel()
        Formulaire_Demande_Recalcul()

    End Sub

    Private Sub btn_Raz_FiltreMois_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreMoisFin.RightButtonClick

        txt_FiltreMoisDeb.BoxText = ""
        txt_FiltreMoisFin.BoxText = ""
        Construction_Agencer_Pan_Temporel()
        Formulaire_Demande_Recalcul()

    End Sub

    Private Sub btn_Raz_FiltreSem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreSemFin.RightButtonClick

        txt_FiltreSemDeb.BoxText = ""
        txt_FiltreSemFin.BoxText = ""
        Construction_Agencer_Pan_Temporel()
        Formulaire_Demande_Recalcul()

    End Sub

    Private Sub btn_Raz_Filtrejour_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreJourFin.RightButtonClick

        txt_FiltreJourDeb.BoxText = ""
        txt_FiltreJourFin.BoxText = ""
        Construction_Agencer_Pan_Temporel()
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Each axis panel keeps the identifier of the axis placed on it in its Tag; an empty Tag
    ''' (nothing placed) skips the call. The panel name is passed as a literal string, so renaming a
    ''' panel means updating that string too. The five handlers below follow the same pattern for
    ''' C1, C2, R0, R1 and R2.
    ''' </summary>
    Private Sub btn_RAZ_C0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_C0.Click

        If String.IsNullOrEmpty(CStr(pan_C0.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_C0.Tag), "pan_C0")
        End If

    End Sub

    Private Sub btn_RAZ_C1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_C1.Click

        If String.IsNullOrEmpty(CStr(pan_C1.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_C1.Tag), "pan_C1")
        End If

    End Sub

    Private Sub btn_RAZ_C2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_C2.Click

        If String.IsNullOrEmpty(CStr(pan_C2.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_C2.Tag), "pan_C2")
        End If

    End Sub

    Private Sub btn_RAZ_r0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_R0.Click

        If String.IsNullOrEmpty(CStr(pan_R0.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_R0.Tag), "pan_R0")
        End If

    End Sub

    Private Sub btn_RAZ_r1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_R1.Click

        If String.IsNullOrEmpty(CStr(pan_R1.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_R1.Tag), "pan_R1")
        End If

    End Sub

    Private Sub btn_RAZ_r2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RAZ_R2.Click

        If String.IsNullOrEmpty(CStr(pan_R2.Tag)) = False Then
            Construction_Deplacer_AxeVersDispo(CStr(pan_R2.Tag), "pan_R2")
        End If

    End Sub

#End Region

#Region "Evènements du Menu"

    ''' <summary>
    ''' Menu export calls the same _Win_Cube.Tableur_Exporter as the toolbar button.
    ''' </summary>
    Private Sub mnu_ExportExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ExportTableur.Click

        _Win_Cube.Tableur_Exporter()

    End Sub

    Private Sub mnu_Enregistrer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Enregistrer.Click

        ' Save and Save As share Fichier_Enregistrer; Save passes True and Save As passes False.
        _Win_Cube.Fichier_Enregistrer(True)

    End Sub


    Private Sub mnu_EnregistrerSous_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_EnregistrerSous.Click

        _Win_Cube.Fichier_Enregistrer(False)

    End Sub

    Private Sub mnu_Renommer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Renommer.Click

        _Win_Cube.Fichier_Renommer()

    End Sub

    Private Sub mnu_Imprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Imprimer.Click

        ' Printing, preview and page setup are all delegated to the _Win_Print helper.
        _Win_Print.Impression_Directe_Preferences()

    End Sub

    Private Sub mnu_Apercu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Apercu.Click

        _Win_Print.Ouvrir_Apercu()

    End Sub

    Private Sub mnu_ConfigImpression_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ConfigImpression.Click

        _Win_Print.Configurer_Impression()

    End Sub

    Private Sub mnu_Nouveau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Nouveau.Click

        ' Resets _Win_Cube to an empty cube first, then refreshes the form with
        ' Formulaire_Afficher(False).
        _Win_Cube.Fichier_Initialiser_Cube_Vide()
        Formulaire_Afficher(False)

    End Sub

    Private Sub mnu_Ouvrir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Ouvrir.Click

        _Win_Cube.Fichier_Ouvrir()

    End Sub

    Private Sub mnu_PanConstruction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_PanConstruction.Click

        ' The second "=" is a comparison, so the toolbar button gets the opposite of the menu
        ' item's current Checked value. The next three handlers use the same expression for the
        ' selection, temporal filter and graphic panels.
        btn_ts_ChoixPanel_Construction.Checked = mnu_PanConstruction.Checked = False

    End Sub

    Private Sub mnu_PanSelection1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_PanSelection1.Click

        btn_ts_ChoixPanel_Selection.Checked = mnu_PanSelection1.Checked = False

    End Sub

    Private Sub mnu_PanSelection2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_PanSelection2.Click

        btn_ts_ChoixPanel_FiltresTemporels.Checked = mnu_PanSelection2.Checked = False

    End Sub

    Private Sub mnu_PanGraphique_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_PanGraphique.Click

        btn_ts_ChoixPanelGraphique_Construction.Checked = mnu_PanGraphique.Checked = False

    End Sub

    Private Sub mnu_AllerGraphique_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AllerGraphique.Click

        tab_Principal.SelectedTab = ong_Graphique

    End Sub

    Private Sub mnu_AllerTableau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AllerTableau.Click

        tab_Principal.SelectedTab = ong_Tableau

    End Sub

    Private Sub mnu_GraphiqueActualiser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_GraphiqueActualiser.Click

        ' Same sequence as the toolbar graphic button, minus the focus move: switch to the graphic
        ' tab, let it paint, then compute from the selected tree node if there is one.
        tab_Principal.SelectedTab = ong_Graphique
        Application.DoEvents()
        If tvw_Graphic.SelectedNode Is Nothing = False Then
            Graphic_Calculer(CStr(tvw_Graphic.SelectedNode.Tag))
        End If

    End Sub

    Private Sub mnu_TableauConfigurer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_TableauConfigurer.Click

        Formulaire_Ouvrir_Fenetre_Configuration()

    End Sub

    Private Sub mnu_TableauMesures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_TableauMesures.Click

        Formulaire_Ouvrir_Fenetre_Mesures()

    End Sub

    Private Sub mnu_TableauCalculer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_TableauCalculer.Click

        Cube_MiseAJour()

    End Sub

    ''' <summary>
    ''' Shared by the menu item and the toolbar "clear selection" button. The order matters: the
    ''' selection is cleared, a recalculation is flagged, then Cube_MiseAJour rebuilds with the
    ''' emptied selection.
    ''' </summary>
    Private Sub mnu_TableauRAZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_TableauRAZ.Click, btn_ts_Actions_EffacerSelection.Click

        Cube_Effacer_Selection()
        Formulaire_Demande_Recalcul()
        Cube_MiseAJour()

    End Sub

    Private Sub mnu_Quitter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Quitter.Click

        ' Close goes through the form's normal closing events rather than ending the application
        ' directly.
        Close()

    End Sub

#End Region

#Region "Evènements du Panel de VSCube"

    Private Sub crms_Cube_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cms_Cube.Opening

        ' The CancelEventArgs is forwarded unchanged, so MenuContextuel_Open can cancel the menu
        ' through e.Cancel.
        MenuContextuel_Open(sender, e)

    End Sub

    ''' <summary>
    ''' Raised by the grid during processing. e is ByRef so setting e.Cancel reaches the control and
    ''' stops the build.
    ''' </summary>
    Private Sub vs_Cube_ProcessingStep(ByVal sender As Object, ByRef e As CalreVo.Controls.VSProcessingStepEventArgs) Handles vs_Cube.ProcessingStep

        ' Utilisation du contrôle du canevas pour connaître la progression du traitement
        ' => Si la barre de progression a été détruite, inutile de chercher à la renseigner !
        If _frmAttente Is Nothing = False AndAlso _frmAttente.IsHandleCreated Then
            ' A stop requested from the progress window cancels the build at the next step.
            If _frmAttente.ArretDemande Then
                e.Cancel = True
            Else
                ' Invoke marshals the step text and percentage onto the progress window's own
                ' thread and waits for the update to finish.
                _frmAttente.Invoke(_frmAttente.Delegate_Attente_Progression, e.StepText, e.StepPourcent)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Called by the grid before a build. It decides whether to warn, cancel or go on without
    ''' drawing. Error numbers 5 to 8 each get a limit message. With no error number, a cell count
    ''' above MaxCellsCount gets a capacity message. Counts from 10,001 up to the maximum get a
    ''' plain confirmation. Anything else returns at once and leaves e untouched, so the build goes
    ''' ahead.
    ''' </summary>
    Private Sub vs_Cube_BuildConfirm(ByVal sender As Object, ByRef e As CalreVo.Controls.VSCubeBuildConfirmEventArgs) Handles vs_Cube.BuildConfirm

        Dim StepText As String
        ' Despite its name, this flag is set whenever the user accepts either dialog, and it is
        ' what restarts the progress window afterwards.
        Dim ConfirmerTransfertTableur As Boolean = False
        ' True selects the "too big to display, export instead?" dialog; it is only cleared in the
        ' simple-confirmation branch.
        Dim AutoriserDrawing As Boolean = True
        StepText = ""
        Dim MsgText As String
        Dim Pourcent As Integer = 0
        Dim Titre As String

        ' Définir le message et la gestion en fonction du type d'erreur, *********************************************
        Select Case e.ErrorNumber
            Case 5
                ' ErrorNumber 5 gets the column-limit message. GetText takes a key and a default
                ' text, and here its %1..%3 are filled with the visible column count, the column
                ' maximum and the visible row count.
                MsgText = g_Local.GetText("_#1348", "Le nombre de colonnes a été dépassé") & ". " _
                    & vbCrLf & g_Local.GetText("_#1389", "Le tableau a %1 colonnes (pour un maximum de %2) sur %3 lignes", vs_Cube.ColumnAxis.VisibleCount, vs_Cube.ColumnAxis.MaxCount, vs_Cube.RowAxis.VisibleCount) & "."
            Case 6
                ' ErrorNumber 6 gets the row-limit message, with the row maximum in %3.
                MsgText = g_Local.GetText("_#1349", "Le nombre de lignes a été dépassé") & ". " _
                    & vbCrLf & g_Local.GetText("_#1390", "Le tableau a %1 colonnes sur %2 lignes (pour un maximum de %3)", vs_Cube.ColumnAxis.VisibleCount, vs_Cube.RowAxis.VisibleCount, vs_Cube.RowAxis.MaxCount) & "."
            Case 7
                ' ErrorNumbers 7 and 8 both use the total cell-limit message; they differ only in
                ' the second line.
                MsgText = g_Local.GetText("_#1391", "Le nombre de cellules (%1) a été dépassé.", vs_Cube.MaxCellsCount) & ". " _
                    & vbCrLf & g_Local.GetText("_#1392", "Le tableau aurait plus de %1 colonnes", vs_Cube.ColumnAxis.VisibleCount) & "."
            Case 8
                MsgText = g_Local.GetText("_#1391", "Le nombre de cellules (%1) a été dépassé.", vs_Cube.MaxCellsCount) & ". " _
                    & vbCrLf & g_Local.GetText("_#1393", "Le tableau aurait %1 colonnes et plus de %2 lignes", vs_Cube.ColumnAxis.VisibleCount, vs_Cube.RowAxis.VisibleCount) & "."
            Case Else
                ' The capacity test comes before the 10,000 threshold. With MaxCellsCount at
                ' 1,000,000, a build of 2,000,000 cells takes this branch and 12,000 cells takes
                ' the next one. "#,###" groups thousands with the current culture's separator.
                If e.CellsCount > vs_Cube.MaxCellsCount Then
                    ' Capacité du tableau interne dépassée
                    MsgText = g_Local.GetText("_#0776", "Le nombre de cellules (%1) est trop grand (limité à %2)", e.CellsCount.ToString("#,###"), vs_Cube.MaxCellsCount.ToString("#,###")) & ". " _
                        & vbCrLf & g_Local.GetText("_#1394", "Le tableau a %1 colonnes sur %2 lignes", vs_Cube.ColumnAxis.VisibleCount, vs_Cube.RowAxis.VisibleCount) & "."
                ElseIf e.CellsCount > 10000 Then
                    ' Demande de confirmation de la construction du cube
                    AutoriserDrawing = False
                    ' 10,000 is a fixed confirmation threshold. A build of exactly 10,000 cells or
                    ' fewer never reaches a dialog.
                    MsgText = g_Local.GetText("_#0652", "%1 cellules seront générées, souhaitez-vous continuer ?", e.CellsCount.ToString("#,###"))
                    MsgText = MsgText _
                        & vbCrLf & "(" & g_Local.GetText("_#1394", "Le tableau a %1 colonnes sur %2 lignes", vs_Cube.ColumnAxis.VisibleCount, vs_Cube.RowAxis.VisibleCount) & ")"
                Else
                    ' Small builds leave without touching e, the timer or the progress window.
                    Exit Sub
                End If
        End Select

        ' Arreter le chrono et fermer la fenetre de synchro
        _Chrono.Stop()
        ' The progress text and percentage are saved before the window closes, so a new window can
        ' resume from them. Show() brings the form back so the modal dialog has a visible owner.
        If _frmAttente Is Nothing = False AndAlso _frmAttente.IsHandleCreated Then
            StepText = _frmAttente.EtatProgression
            Pourcent = _frmAttente.PourcentageProgression
            _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
            Show()
        End If

        ' Boite de message
        Dim MBoxResp As eMsgBoxResult
        ' Capacity path: the only way forward is building without drawing and exporting to the
        ' spreadsheet program named in the user settings.
        If AutoriserDrawing Then
            ' Erreur de capacité du tableau, avec demande de transfert vers Excel
            Titre = g_Local.GetText("_#1347", "Dépassement de capacité du tableau.")
            MsgText = g_Local.GetText("_#1395", "Le tableau résultant est trop grand pour être affiché") & "; " & vbCrLf & MsgText
            MsgText = MsgText _
                & vbCrLf & vbCrLf & g_Local.GetText("_#1396", "Pour palier à cette limitation d'affichage, voulez-vous transférer ce tableau dans %1", _oBag.UserGlobalSettings.NomTableur)
            MsgText = MsgText _
                & vbCrLf & "(" & g_Local.GetText("_#1400", "attention, extrêmement long") & ") ?"
            ' The fourth argument labels the accept button with the toolbar export button's text.
            ' Only Button3 is treated as acceptance; any other answer, closing the dialog
            ' included, sets e.Cancel.
            MBoxResp = frmMsgBox.ShowMsg(MsgText, "", "", btn_ts_Actions_ExportTableur.Text, g_Local.GetText("_#0426", "Annuler"), eMsgBoxIcon.Question, Titre)
            Select Case MBoxResp
                Case eMsgBoxResult.Button3
                    ' NoDrawing lets the build continue while the grid skips painting the
                    ' oversized result.
                    e.NoDrawing = True
                    ConfirmerTransfertTableur = True
                Case Else
                    e.Cancel = True
            End Select
        Else
            ' Construction très grande, avec demande de confirmation
            Titre = g_Local.GetText("_#0653", "Construction du cube")
            ' Confirmation path: the same dialog with "Continue"/"Cancel". Accepting leaves e as
            ' it is, so the grid draws normally.
            MBoxResp = frmMsgBox.ShowMsg(MsgText, "", "", g_Local.GetText("_#1397", "Continuer"), g_Local.GetText("_#0426", "Annuler"), eMsgBoxIcon.Question, Titre)
            Select Case MBoxResp
                Case eMsgBoxResult.Button3
                    ConfirmerTransfertTableur = True
                Case Else
                    e.Cancel = True
            End Select
        End If

        ' Lancement de la tâche de fond dans un autre thread avec fenetre de synhro
        '==> Uniquement si on doit poursuivre le traitement !
        If ConfirmerTransfertTableur Then
            'Lancement du thread
            _Chrono.Start()
            ' A fresh auto-reset handle is stored in _EventHandle(0) before the thread starts, so
            ' the wait below cannot miss its signal.
            _EventHandle(0) = New EventWaitHandle(False, EventResetMode.AutoReset)
            ' The progress window gets its own thread so it can keep repainting while the grid
            ' build holds this UI thread.
            Dim AttenteThread As New Thread(New ParameterizedThreadStart(AddressOf Cube_Thread_Fenetre_Attente))
            AttenteThread.Start(g_Local.GetText("_#0539", "Calcul du cube"))
            ' Blocks this thread until a handle in _EventHandle is signalled. The Invoke on the
            ' next line needs _frmAttente to exist with a created handle, so this wait has to come
            ' first.
            WaitHandle.WaitAny(_EventHandle)
            ' Restores the text and percentage saved before the dialog, so progress does not
            ' restart from zero.
            _frmAttente.Invoke(_frmAttente.Delegate_Attente_Progression, StepText, Pourcent)
        End If

    End Sub

    ''' <summary>
    ''' A right-click on empty background clears all four click fields, so the context menu acts on
    ''' no cell or header. Each click handler below sets all four fields, so nothing stale from an
    ''' earlier click is left behind.
    ''' </summary>
    Private Sub vs_Cube_BackgroundClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCubeCellClicEventArgs) Handles vs_Cube.BackgroundClick

        If e.MouseButton = MouseButtons.Right Then
            _CellClic = Nothing
            _HeaderBoxClic = Nothing
            _RowHeaderClic = Nothing
            _ColumnHeaderClic = Nothing
            cms_Cube.Show(vs_Cube, e.X, e.Y)
        End If

    End Sub

    Private Sub vs_Cube_ColumnHeaderClick(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSCubeHeaderClicEventArgs) Handles vs_Cube.ColumnHeaderClick

        ' Right-clicking a column header records the header box and its header as the column
        ' target and clears the row and cell targets. Other buttons change nothing.
        If e.MouseButton = MouseButtons.Right Then
            _CellClic = Nothing
            _HeaderBoxClic = e.HeaderBox
            _RowHeaderClic = Nothing
            _ColumnHeaderClic = e.HeaderBox.Header
            cms_Cube.Show(vs_Cube, e.X, e.Y)
        End If

    End Sub

    Private Sub vs_Cube_RowHeaderClick(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSCubeHeaderClicEventArgs) Handles vs_Cube.RowHeaderClick

        ' Mirror of the column case: the header becomes the row target and the column target is
        ' cleared.
        If e.MouseButton = MouseButtons.Right Then
            _CellClic = Nothing
            _HeaderBoxClic = e.HeaderBox
            _RowHeaderClic = e.HeaderBox.Header
            _ColumnHeaderClic = Nothing
            cms_Cube.Show(vs_Cube, e.X, e.Y)
        End If

    End Sub

    ''' <summary>
    ''' Double-clicks run for any mouse button. The fields are set before the call because
    ''' MenuContextuel_DoubleClic_ColumnAxis reads them.
    ''' </summary>
    Private Sub vs_Cube_ColumnHeaderDoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCubeHeaderClicEventArgs) Handles vs_Cube.ColumnHeaderDoubleClick

        _CellClic = Nothing
        _HeaderBoxClic = e.HeaderBox
        _RowHeaderClic = Nothing
        _ColumnHeaderClic = e.HeaderBox.Header
        MenuContextuel_DoubleClic_ColumnAxis()

    End Sub

    ''' <summary>
    ''' Same as the column double-click, with the header recorded as the row target for
    ''' MenuContextuel_DoubleClic_RowAxis.
    ''' </summary>
    Private Sub vs_Cube_RowHeaderDoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCubeHeaderClicEventArgs) Handles vs_Cube.RowHeaderDoubleClick

        _CellClic = Nothing
        _HeaderBoxClic = e.HeaderBox
        _RowHeaderClic = e.HeaderBox.Header
        _ColumnHeaderClic = Nothing
        MenuContextuel_DoubleClic_RowAxis()

    End Sub

    Private Sub vs_Cube_CellClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCubeCellClicEventArgs) Handles vs_Cube.CellClick

        ' A right-clicked data cell supplies both targets: its own row header and column header,
        ' with no header box.
        If e.MouseButton = MouseButtons.Right Then
            _CellClic = e.Cell
            _HeaderBoxClic = Nothing
            _RowHeaderClic = e.Cell.RowHeader
            _ColumnHeaderClic = e.Cell.ColumnHeader
            cms_Cube.Show(vs_Cube, e.X, e.Y)
        End If

    End Sub

    Private Sub vs_Cube_CellDoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCubeCellClicEventArgs) Handles vs_Cube.CellDoubleClick

        ' A double-click records the cell and its two headers before
        ' MenuContextuel_DoubleClic_Data runs.
        _CellClic = e.Cell
        _HeaderBoxClic = Nothing
        _RowHeaderClic = e.Cell.RowHeader
        _ColumnHeaderClic = e.Cell.ColumnHeader
        MenuContextuel_DoubleClic_Data()

    End Sub

#End Region

#Region "Evènements Panel Construction"

    ''' <summary>
    ''' One handler for all subtotal, cumulative and distribution checkboxes. It is skipped while
    ''' the form loads or while _Win_Cube is loading a table, since those loads set the boxes
    ''' themselves. The row sort combobox is reloaded first, the score/distribution checkboxes are
    ''' enabled to match, and then a recalculation is flagged.
    ''' </summary>
    Private Sub Chk_Sum_xx_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_Sum_C_Report.CheckedChanged, Chk_Sum_R_Report.CheckedChanged, Chk_Sum_C1.CheckedChanged, Chk_Sum_C0.CheckedChanged, Chk_Sum_R1.CheckedChanged, Chk_Sum_R0.CheckedChanged, chk_Repartition_C_Report.CheckedChanged, chk_RepartitionCum_C_Report.CheckedChanged, Chk_Cum_C_Report.CheckedChanged

        If _FormulaireCharge AndAlso _Win_Cube._ChargementTableauEnCours = False Then
            Construction_Charger_Combobox_Tri_Ligne()
            Construction_Agencer_Check_Score_Repartition()
            Formulaire_Demande_Recalcul()
        End If

    End Sub

    Private Sub Chk_Score_xx_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Score_R2.CheckedChanged, chk_Score_R1.CheckedChanged, chk_Score_R0.CheckedChanged, chk_Score_R_Report.CheckedChanged

        ' Score checkboxes only flag a recalculation and are guarded only by _FormulaireCharge.
        If _FormulaireCharge Then Formulaire_Demande_Recalcul()

    End Sub

    Private Sub Chk_Barre_xx_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Barre_R2.CheckedChanged, chk_Barre_R1.CheckedChanged, chk_Barre_R0.CheckedChanged

        If _FormulaireCharge Then Formulaire_Demande_Recalcul()

    End Sub

    Private Sub cbo_SortOrder_Cx_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_SortOrder_C2.SelectedIndexChanged, cbo_SortOrder_C1.SelectedIndexChanged, cbo_SortOrder_C0.SelectedIndexChanged

        ' A column sort order change uses the same two guards as the subtotal handler and re-lays
        ' out the score/distribution checkboxes before flagging a recalculation.
        If _FormulaireCharge AndAlso _Win_Cube._ChargementTableauEnCours = False Then
            Construction_Agencer_Check_Score_Repartition()
            Formulaire_Demande_Recalcul()
        End If

    End Sub

#End Region

#Region "Evènements Panel Selection1"

    Private Sub txt_Filtre0_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre4.Validated, txt_Filtre3.Validated, txt_Filtre2.Validated, txt_Filtre1.Validated, txt_Filtre0.Validated

        ' The recalculation is flagged before the selection panel is re-laid out. Filters 0-4 and
        ' 5-9 are split across two handlers with identical bodies.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Selection()
        End If

    End Sub

    Private Sub txt_Filtre5_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre9.Validated, txt_Filtre8.Validated, txt_Filtre7.Validated, txt_Filtre6.Validated, txt_Filtre5.Validated

        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Selection()
        End If

    End Sub

    Private Sub txt_Filtre0_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre0.LeftButtonClick

        ' The left button of each filter box opens the category picker for that filter's index, 0
        ' to 9. The index is a literal in each handler, so it must match the box's number.
        Selection_Ouvrir_Picker_Categorie_Filtre(0)

    End Sub

    Private Sub txt_Filtre1_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre1.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(1)

    End Sub

    Private Sub txt_Filtre2_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre2.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(2)

    End Sub

    Private Sub txt_Filtre3_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre3.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(3)

    End Sub

    Private Sub txt_Filtre4_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre4.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(4)

    End Sub

    Private Sub txt_Filtre5_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre5.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(5)

    End Sub

    Private Sub txt_Filtre6_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre6.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(6)

    End Sub

    Private Sub txt_Filtre7_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre7.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(7)

    End Sub

    Private Sub txt_Filtre8_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre8.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(8)

    End Sub

    Private Sub txt_Filtre9_LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre9.LeftButtonClick

        Selection_Ouvrir_Picker_Categorie_Filtre(9)

    End Sub

    Private Sub txt_Filtre0_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre0.RightButtonClick

        ' The right button opens the value picker and passes the text box itself instead of an
        ' index.
        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre0)

    End Sub

    Private Sub txt_Filtre1_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre1.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre1)

    End Sub

    Private Sub txt_Filtre2_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre2.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre2)

    End Sub

    Private Sub txt_Filtre3_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre3.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre3)

    End Sub

    Private Sub txt_Filtre4_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre4.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre4)

    End Sub

    Private Sub txt_Filtre5_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre5.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre5)

    End Sub

    Private Sub txt_Filtre6_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre6.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre6)

    End Sub

    Private Sub txt_Filtre7_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre7.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre7)

    End Sub

    Private Sub txt_Filtre8_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre8.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre8)

    End Sub

    Private Sub txt_Filtre9_Rightbutton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Filtre9.RightButtonClick

        Selection_Ouvrir_Picker_Valeur_Filtre(txt_Filtre9)

    End Sub

    Private Sub txt_Filtre0_RightButton2_Click() Handles txt_Filtre0.RightButton2Click

        ' The second right button clears the filter's value through
        ' Construction_RAZ_Filtre_Valeur. These handlers take no parameters, which VB allows for
        ' event handlers.
        Construction_RAZ_Filtre_Valeur(txt_Filtre0)

    End Sub

    Private Sub txt_Filtre1_RightButton2_Click() Handles txt_Filtre1.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre1)

    End Sub

    Private Sub txt_Filtre2_RightButton2_Click() Handles txt_Filtre2.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre2)

    End Sub

    Private Sub txt_Filtre3_RightButton2_Click() Handles txt_Filtre3.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre3)

    End Sub

    Private Sub txt_Filtre4_RightButton2_Click() Handles txt_Filtre4.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre4)

    End Sub

    Private Sub txt_Filtre5_RightButton2_Click() Handles txt_Filtre5.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre5)

    End Sub

    Private Sub txt_Filtre6_RightButton2_Click() Handles txt_Filtre6.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre6)

    End Sub

    Private Sub txt_Filtre7_RightButton2_Click() Handles txt_Filtre7.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre7)

    End Sub

    Private Sub txt_Filtre8_RightButton2_Click() Handles txt_Filtre8.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre8)

    End Sub

    Private Sub txt_Filtre9_RightButton2_Click() Handles txt_Filtre9.RightButton2Click

        Construction_RAZ_Filtre_Valeur(txt_Filtre9)

    End Sub

    Private Sub chk_cde_x_chechedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Cde_dossier_histo.CheckedChanged, chk_Cde_dossier_clos.CheckedChanged, chk_Cde_production.CheckedChanged, chk_Cde_commerciale.CheckedChanged, chk_Cde_Autre.CheckedChanged

        ' Order-type checkboxes only flag a recalculation. The quote and opportunity checkbox
        ' groups below do the same.
        If _FormulaireCharge Then Formulaire_Demande_Recalcul()

    End Sub

    Private Sub chk_devis_x_chechedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Devis_renouvellement.CheckedChanged, chk_Devis_accepte.CheckedChanged

        If _FormulaireCharge Then Formulaire_Demande_Recalcul()

    End Sub

    Private Sub chk_opport_x_checkedchanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Opport_Perdu.CheckedChanged, chk_Opport_Ouvert.CheckedChanged, chk_Opport_Gagne.CheckedChanged, chk_Opport_Abandon.CheckedChanged

        If _FormulaireCharge Then Formulaire_Demande_Recalcul()

    End Sub

    Private Sub cbo_Opport_Etape_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_Opport_Etape.SelectedIndexChanged

        ' An opportunity stage change also re-lays out the selection panel after flagging.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Selection()
        End If

    End Sub

#End Region

#Region "Evènements Panel Selection2"

    Private Sub txt_Filtre_Dates1_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreMoisFin.Validated, txt_FiltreMoisDeb.Validated, txt_FiltreTrimestreFin.Validated, txt_FiltreTrimestreDeb.Validated, txt_FiltreAnneeFin.Validated, txt_FiltreAnneeDeb.Validated

        ' Validating a year, quarter or month bound flags a recalculation, then re-lays out the
        ' temporal panel. Week and day bounds are handled the same way below.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    Private Sub txt_Filtre_Dates2_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_FiltreSemFin.Validated, txt_FiltreSemDeb.Validated, txt_FiltreJourFin.Validated, txt_FiltreJourDeb.Validated

        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    Private Sub txt_FiltreDate_x_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles dat_FiltreDateDu.Validated, dat_FiltreDateAu.Validated

        ' The two date pickers only flag a recalculation and do not re-lay out the temporal panel.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
        End If

    End Sub

    Private Sub chk_Periodes_x_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_FiltrePeriodeEnCours.CheckedChanged, chk_FiltreNbPeriodes.CheckedChanged

        ' The current-period and number-of-periods checkboxes, the period combobox and the up-down
        ' counter below all flag a recalculation and then re-lay out the temporal panel.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    Private Sub cbo_Periode_x_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_FiltreNbPeriodes.SelectedIndexChanged

        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    Private Sub upd_FiltreNbPeriodes_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles upd_FiltreNbPeriodes.ValueChanged

        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    ''' <summary>
    ''' Switching between the two radio buttons raises CheckedChanged on each of them, so this body
    ''' usually runs twice per switch. Construction_Definir_AnneeRef runs before the recalculation
    ''' is flagged, so the flagged state already reflects the new reference year.
    ''' </summary>
    Private Sub rad_AnneeRef_x_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rad_AnneeRef_Forcee.CheckedChanged, rad_AnneeRef_Encours.CheckedChanged

        If _FormulaireCharge Then
            Construction_Definir_AnneeRef()
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

    ''' <summary>
    ''' A typed reference year is applied the same way, but without re-laying out the panel.
    ''' </summary>
    Private Sub txt_AnneeRef_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_AnneeRef.Validated

        If _FormulaireCharge Then
            Construction_Definir_AnneeRef()
            Formulaire_Demande_Recalcul()
        End If

    End Sub

    Private Sub chk_xxx_ACeJour_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_AnneeACeJour.CheckedChanged

        If _FormulaireCharge Then
            ' Checking the box sets the date to the day before today, taken from the local clock:
            ' run on the 15th of a month, it gives the 14th. Unchecking clears the date with
            ' SetNullDate, not with a default value.
            If chk_AnneeACeJour.Checked Then
                dat_AnneeACeJour.BoxDate = Today.AddDays(-1)
            Else
                dat_AnneeACeJour.SetNullDate()
            End If
            Formulaire_Demande_Recalcul()
            Construction_Agencer_Pan_Temporel()
        End If

    End Sub

#End Region

End Class
