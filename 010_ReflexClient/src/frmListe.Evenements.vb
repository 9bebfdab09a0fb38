' Handles the events of the list form and passes each one to a form routine defined elsewhere in
' the class. Filter, time-axis, probability, sort and page-break controls call
' Formulaire_Demande_Recalcul, after a layout step where one is needed. Several of them act only
' once _FormulaireCharge is True. The print and preview actions, in the menu and in the toolbar,
' reload the grid through Grille_Charger(False) only when _RecalculerListe is set, then configure
' printing before calling _Win_Print. Toolbar actions first move focus within the form so that a
' pending edit is validated before they run.
Imports CalreVo.Kernel.SystemTools
Imports CalreVo.Kernel.OperationsFichiers
Imports CalreVo.Kernel.GestionGrille.Print
Imports Microsoft.Office.Interop

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

#Region " déclarations "
    ''' <summary>
    ''' Print helper shared by direct print, preview and print setup; the print and preview handlers
    ''' configure the grid printout before each call to it.
    ''' </summary>
    Private _Win_Print As claWinPrint
    ''' <summary>
    ''' Checked by print and preview before they run: when True, the grid is reloaded with
    ''' Grille_Charger(False) first, so the output is built from a freshly loaded list.
    ''' </summary>
    Private _RecalculerListe As Boolean
#End Region

#Region " Formulaire Filtres "

#Region " Valeur et Picker valeur "
    ''' <summary>
    ''' Only filters 4 to 9 have a picker button handled here; each handler passes its own filter
    ''' index to Filtres_Ouvrir_Picker_Valeur.
    ''' </summary>
    Private Sub txt_Filtre4_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre4.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(4)
    End Sub
    Private Sub txt_Filtre5_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre5.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(5)
    End Sub
    Private Sub txt_Filtre6_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre6.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(6)
    End Sub
    Private Sub txt_Filtre7_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre7.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(7)
    End Sub
    Private Sub txt_Filtre8_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre8.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(8)
    End Sub
    Private Sub txt_Filtre9_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre9.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(9)
    End Sub
    ' on actualise le contenu lorsque le contrôle perd le focus :
    Private Sub txt_FiltreX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Filtre9.Validated, txt_Filtre8.Validated, txt_Filtre7.Validated, txt_Filtre6.Validated, _
    txt_Filtre5.Validated, txt_Filtre4.Validated, txt_Filtre3.Validated, txt_Filtre2.Validated, _
    txt_Filtre1.Validated, txt_Filtre0.Validated
        ' Shared by all ten filter text boxes, 0 to 9, and not guarded by _FormulaireCharge, so it
        ' lays out the form and requests a recalculation whenever any of them loses focus, even if
        ' the value is unchanged.
        Formulaire_Agencer()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub upd_FiltreNbPeriodes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles upd_AxeTemporel_NbPeriodes.ValueChanged
        ' Value changes made before _FormulaireCharge is True are ignored; after that, the
        ' time-axis picker is laid out again before the recalculation request, and the radio and
        ' combo handlers below keep the same order.
        If _FormulaireCharge = True Then
            Selection_Agencer_Picker_AxeTemporel()
            Formulaire_Demande_Recalcul()
        End If
    End Sub
    ''' <summary>
    ''' Wired to all three radio buttons, so switching from one to another fires it once for the
    ''' button being cleared and once for the one being checked, and each call lays out and requests
    ''' a recalculation.
    ''' </summary>
    Private Sub rad_AxeTemporel_cbo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rad_AxeTemporel_Plage.CheckedChanged, rad_AxeTemporel_cbo.CheckedChanged, rad_AxeTemporel_Tout.CheckedChanged
        If _FormulaireCharge Then
            Selection_Agencer_Picker_AxeTemporel()
            Formulaire_Demande_Recalcul()
        End If
    End Sub
    Private Sub cbo_Periode_x_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_AxeTemporel_Periode.SelectedIndexChanged
        If _FormulaireCharge = True Then
            Selection_Agencer_Picker_AxeTemporel()
            Formulaire_Demande_Recalcul()
        End If
    End Sub
#End Region

#Region " Opportunités "
    Private Sub trk_Opport_Probabilite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles trk_Opport_Probabilite.ValueChanged
        ' Integer division rounds the shown percentage down to a multiple of 5: a value of 37
        ' gives 37 \ 5 = 7, times 5 = 35, shown as "35 %", while the trackbar stays at 37. The
        ' label updates even during loading; only the recalculation waits for _FormulaireCharge.
        lbl_Opport_Probabilite.Text = ((trk_Opport_Probabilite.Value \ 5) * 5).ToString & " %"
        If _FormulaireCharge Then Formulaire_Demande_Recalcul()
    End Sub
#End Region

#End Region

#Region " Formulaire Options "
    Private Sub cbo_Sort0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_sort0.SelectedIndexChanged
        If _FormulaireCharge = True Then
            ' Each sort combo passes its own level, 0 to 2, to Options_Agencer_Sort before
            ' requesting a recalculation, and only once the form is loaded.
            Options_Agencer_Sort(0)
            Formulaire_Demande_Recalcul()
        End If
    End Sub
    Private Sub cbo_Sort1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_sort1.SelectedIndexChanged
        If _FormulaireCharge = True Then
            Options_Agencer_Sort(1)
            Formulaire_Demande_Recalcul()
        End If
    End Sub
    Private Sub cbo_Sort2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_sort2.SelectedIndexChanged
        If _FormulaireCharge = True Then
            Options_Agencer_Sort(2)
            Formulaire_Demande_Recalcul()
        End If
    End Sub
    Private Sub chk_PageBreak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chk_PageBreak.CheckedChanged
        ' Unlike the sort combos, the page-break, sum and sort-direction handlers below are not
        ' guarded by _FormulaireCharge and request a recalculation on every change.
        Options_Agencer_Impression()
        Formulaire_Demande_Recalcul()
    End Sub
    Private Sub chk_X_SUM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chk_ReportSumPrinted.CheckedChanged, chk_BreakSumPrinted.CheckedChanged
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub cbo_PageBreak_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_PageBreak.SelectedIndexChanged
        Formulaire_Demande_Recalcul()
    End Sub

    ''' <summary>
    ''' Any of the three levels' ascending buttons changing state, whether checked or cleared,
    ''' requests a recalculation.
    ''' </summary>
    Private Sub rad_SortAscX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rad_SortAsc0.CheckedChanged, rad_SortAsc1.CheckedChanged, rad_SortAsc2.CheckedChanged
        Formulaire_Demande_Recalcul()
    End Sub


#End Region

#Region " Formulaire Publipostage "
    Private Sub chk_ActiverPublipostage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chk_ActiverPublipostage.CheckedChanged
        ' Toggling mail merge only lays out its section; it does not request a recalculation of
        ' the list.
        Publipostage_Agencer()
    End Sub
    Private Sub txt_ModelePublipostage_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_ModelePublipostage.RightButtonClick
        Publipostage_Choisir_Modele()
    End Sub
    Private Sub btn_Publi1Word_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_Publi_1Word.Click
        Publipostage_Nouveau_doc_Word()
    End Sub
    ''' <summary>
    ''' Buttons 2 and 4 share this handler, so both run Publipostage_Ouvrir_doc_Word.
    ''' </summary>
    Private Sub btn_Publi2Word_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_Publi_2Word.Click, btn_Publi_4Word.Click
        Publipostage_Ouvrir_doc_Word()
    End Sub
    Private Sub btn_Publi3ActualiserSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_Publi_3Actualiser.Click
        ' The mail-merge box is disabled while Publipostage_Actualiser runs, so its buttons cannot
        ' start another run; if that call throws, the line that re-enables the box is not reached.
        box_Publipostage.Enabled = False
        Publipostage_Actualiser(False)
        box_Publipostage.Enabled = True
    End Sub
#End Region

#Region " Barre des menus "
    Private Sub mnu_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Nouveau.Click
        Fichier_Nouveau()
    End Sub
    Private Sub mnu_Ouvrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Ouvrir.Click
        Fichier_Ouvrir()
    End Sub
    Private Sub mnu_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Enregistrer.Click
        ' Save passes True and Save As passes False; the toolbar save button below also passes
        ' True.
        Fichier_Enregistrer(True)
    End Sub
    Private Sub mnu_EnregistrerSous_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_EnregistrerSous.Click
        Fichier_Enregistrer(False)
    End Sub
    Private Sub mnu_Renommer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Renommer.Click
        Fichier_Renommer()
    End Sub
    Private Sub mnu_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Imprimer.Click
        ' Loading must come before Grille_Configurer_impression so that the print setup is applied
        ' to the grid as it will be printed; when _RecalculerListe is False, the grid already
        ' shown is printed as it is.
        If _RecalculerListe Then Grille_Charger(False) ' on rafraichit la liste si besoin
        Grille_Configurer_impression()
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub mnu_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Apercu.Click
        If _RecalculerListe Then Grille_Charger(False)
        Grille_Configurer_impression()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub mnu_ConfigImpression_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_ConfigImpression.Click
        ' Opens the print settings without reloading or reconfiguring the grid.
        _Win_Print.Configurer_Impression()
    End Sub
    Private Sub mnu_ExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_ExportTableur.Click
        ' Unlike print and preview, this handler does not check _RecalculerListe before exporting.
        Grille_Export_Excel()
    End Sub
    Private Sub mnu_Quitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_Quitter.Click
        Me.Close()
    End Sub
    Private Sub mnu_ListeRechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnu_ListeAfficher.Click
        ' Always reloads, whether or not a recalculation was requested.
        Grille_Charger(False)
    End Sub
#End Region

#Region " Barre des Actions "
    Private Sub btn_ts_Actions_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Nouveau.Click
        ' Toolbar buttons do not take focus, so selecting the next control makes a text box still
        ' being edited lose focus and run its Validated handler, such as txt_FiltreX_Validated,
        ' before the action; the menu handlers above skip this step.
        Me.Select(True, True)
        Fichier_Nouveau()
    End Sub
    Private Sub btn_ts_Actions_Ouvrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Ouvrir.Click
        Me.Select(True, True)
        Fichier_Ouvrir()
    End Sub
    Private Sub btn_ts_Actions_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Enregistrer.Click
        Me.Select(True, True)
        Fichier_Enregistrer(True)
    End Sub
    Private Sub btn_ts_Actions_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Apercu.Click
        Me.Select(True, True)
        ' Same reload-then-configure order as the preview menu command.
        If _RecalculerListe Then Grille_Charger(False)
        Grille_Configurer_impression()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub btn_ts_Actions_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Imprimer.Click
        Me.Select(True, True)
        If _RecalculerListe Then Grille_Charger(False)
        Grille_Configurer_impression()
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub btn_ts_Actions_Calculer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_Calculer.Click
        Me.Select(True, True)
        ' Like the menu's display command, this reloads unconditionally.
        Grille_Charger(False)
    End Sub
    Private Sub btn_ts_Actions_Excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Actions_ExportTableur.Click
        Me.Select(True, True)
        Grille_Export_Excel()
    End Sub
    Private Sub btn_FiltreAvance_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btn_FiltreAvance.Click
        Filtres_Ouvir_Fenetre_FiltreAvance()
    End Sub
#End Region

End Class
