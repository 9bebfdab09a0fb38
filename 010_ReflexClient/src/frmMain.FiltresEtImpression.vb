' Connects the main form's search boxes, filter check boxes and view combo boxes to list
' filtering, and also handles printing and a progress window. Every search button, Enter key
' press, check-box click and combo change ends in the matching *_Filtrer_Liste call. Before
' filtering, a check-box click passes the combo's current value to EtatCheckBoxes*_Memoriser, and
' a combo change passes the newly selected value to the matching _Restaurer. The combo handlers do
' nothing until _FormulaireCharge is True. Printing has two stages: Impression_Init prepares the
' grid for _EcranCourant, then PrintDocument1_PrintPage runs once per page and shares paging state
' through _Win_Print.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One Boolean per contact filter box: the six company kinds plus a flag for contacts with no
    ''' company.
    ''' </summary>
    Private Structure sEtatCheckBoxesContact
        Dim Suspects_Checked As Boolean
        Dim Prospects_Checked As Boolean
        Dim Clients_Checked As Boolean
        Dim Fournisseurs_Checked As Boolean
        Dim Partenaires_Checked As Boolean
        Dim Concurrents_Checked As Boolean
        Dim SansSociete_Checked As Boolean
    End Structure

    ''' <summary>
    ''' Sixteen Booleans for the action filter boxes: three levels, four states, six families and
    ''' three further flags.
    ''' </summary>
    Private Structure sEtatCheckBoxesAction
        Dim Bas_Checked As Boolean
        Dim Normal_Checked As Boolean
        Dim Haut_Checked As Boolean
        Dim Etat0_Checked As Boolean
        Dim Etat1_Checked As Boolean
        Dim Etat2_Checked As Boolean
        Dim Etat3_Checked As Boolean
        Dim Famille1_Checked As Boolean
        Dim Famille2_Checked As Boolean
        Dim Famille3_Checked As Boolean
        Dim Famille4_Checked As Boolean
        Dim Famille5_Checked As Boolean
        Dim Famille6_Checked As Boolean
        Dim Entrant_Checked As Boolean
        Dim Sortant_Checked As Boolean
        Dim Retard_Checked As Boolean
    End Structure

    ''' <summary>
    ''' Four Booleans for the opportunity filter boxes.
    ''' </summary>
    Private Structure sEtatCheckBoxesOpport
        Dim Cloture_Checked As Boolean
        Dim Bas_Checked As Boolean
        Dim Normal_Checked As Boolean
        Dim Haut_Checked As Boolean
    End Structure

    ''' <summary>
    ''' The same six company-kind flags as the contact structure, without the no-company flag.
    ''' </summary>
    Private Structure sEtatCheckBoxesSociete
        Dim Suspects_Checked As Boolean
        Dim Prospects_Checked As Boolean
        Dim Clients_Checked As Boolean
        Dim Fournisseurs_Checked As Boolean
        Dim Partenaires_Checked As Boolean
        Dim Concurrents_Checked As Boolean
    End Structure

    ''' <summary>
    ''' A text report, a Short phase number and Boolean flags that together describe a
    ''' synchronisation run.
    ''' </summary>
    Private Structure sEtatSynchro
        Dim CompteRendu As String

        Dim Num_Phase_Progression As Short
        Dim Flag_Erreur As Boolean
        Dim Flag_Recharger As Boolean
        Dim Flag_Synchro_Retour_ERP As Boolean
        Dim Flag_Nouvelle_News As Boolean

        Dim Flag_DocHeader_CreaClientDetectee As Boolean
        Dim Flag_DocHeader_CreaServeurDetectee As Boolean
        Dim Flag_DocHeader_AnnuClientDetectee As Boolean
        Dim Flag_DocHeader_AnnuServeurDetectee As Boolean
    End Structure

#Region " BOUTONS DES ONGLETS "

    ''' <summary>
    ''' The tooltip is set again on every hover, with text from g_Local under key _#0345 and the
    ''' given French text as fallback.
    ''' </summary>
    Private Sub btn_Rechercheraction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))
    End Sub

    Private Sub txt_Rechercheraction_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
        ' Chr(13) is the carriage return that Enter produces in KeyPress, so pressing Enter in the
        ' box filters the list the same way a button click would.
        If e.KeyChar.Equals(CChar(Chr(13))) Then Action_Filtrer_Liste()
    End Sub

    Private Sub btn_RechercheListeNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercheListeNotes.Click
        ListeNotes_Filtrer_Liste()
    End Sub
    Private Sub btn_RechercheListeNotes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercheListeNotes.MouseHover
        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#1167", "Lancer la recherche sur les colonnes 'Objet concerné','Notes'"))
    End Sub
    Private Sub btn_InitListeNotes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitListeNotes.MouseHover
        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#0039", "Réinitialiser la recherche."))
    End Sub
    Private Sub txt_RechercheListeNotes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercheObjetListeNotes.KeyPress
        If e.KeyChar.Equals(CChar(Chr(13))) Then ListeNotes_Filtrer_Liste()
    End Sub
    Private Sub txt_RechercheNoteListeNote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercheNoteListeNotes.KeyPress
        If e.KeyChar.Equals(CChar(Chr(13))) Then ListeNotes_Filtrer_Liste()
    End Sub
    Private Sub btn_InitListeNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitListeNotes.Click
        ' Both note search boxes are emptied before refiltering, so the list shows no text filter
        ' at all.
        txt_RechercheObjetListeNotes.BoxText = "" : txt_RechercheNoteListeNotes.BoxText = ""
        ListeNotes_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' One handler gives the same reset tooltip to all five reset buttons.
    ''' </summary>
    Private Sub btn_InitRechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercherSociete.MouseHover, _
    btn_InitRechercherOpport.MouseHover, btn_InitRechercherContact.MouseHover, btn_InitRechercherGroupe.MouseHover, btn_InitRechercherAction.MouseHover
        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#0039", "Réinitialiser la recherche."))
    End Sub

    Private Sub chk_FiltreContact_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreContact_Clients.Click, chk_FiltreContact_RechercheIntelligente.Click, chk_FiltreContact_Concurrents.Click, chk_FiltreContact_Fournisseurs.Click, chk_FiltreContact_Partenaires.Click, chk_FiltreContact_Prospects.Click, chk_FiltreContact_Suspects.Click, chk_FiltreContact_Sans_Societe.Click
        ' The states are stored before filtering. The combo value is converted to Short, so a
        ' value that is not a whole number within Short range raises an exception here.
        EtatCheckBoxesContact_Memoriser(CType(cbo_VoirContact.SelectedValueMember, Short))
        Contact_Filtrer_Liste()
    End Sub

    Private Sub chk_FiltreSociete_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreSociete_Clients.Click, chk_FiltreSociete_RechercheIntelligente.Click, chk_FiltreSociete_Concurrents.Click, chk_FiltreSociete_Fournisseurs.Click, chk_FiltreSociete_Partenaires.Click, chk_FiltreSociete_Prospects.Click, chk_FiltreSociete_Suspects.Click
        EtatCheckBoxesSociete_Memoriser(CType(cbo_VoirSociete.SelectedValueMember, Short))
        ' _EcranCourant is passed because gri_ListeSociete serves four screens (sociétés,
        ' partenaires, concurrents, fournisseurs), as the print dispatch below shows.
        Societe_Filtrer_Liste(_EcranCourant)
    End Sub

    Private Sub chk_FiltreOpport_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreOpport_Bas.Click, chk_FiltreOpport_Cloture.Click, chk_FiltreOpport_Haut.Click, chk_FiltreOpport_Normal.Click
        EtatCheckBoxesOpport_Memoriser(CType(cbo_VoirOpport.SelectedValueMember, Short))
        Opport_Filtrer_Liste()
    End Sub

#End Region

#Region " FILTRES DES LISTES "

    Private Sub cbo_VoirContact_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirContact.SelectedIndexChanged
        ' Selection changes made while _FormulaireCharge is False, such as those during loading,
        ' neither restore boxes nor filter.
        If (_FormulaireCharge = True) Then
            ' Restoring comes first, so the filter reads the check boxes stored for the newly
            ' chosen view instead of those of the old one.
            EtatCheckBoxesContact_Restaurer(CType(cbo_VoirContact.SelectedValueMember, Short))
            Contact_Filtrer_Liste()
        End If
    End Sub

    Private Sub cbo_VoirSociete_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirSociete.SelectedIndexChanged
        If (_FormulaireCharge = True) Then
            EtatCheckBoxesSociete_Restaurer(CType(cbo_VoirSociete.SelectedValueMember, Short))
            Societe_Filtrer_Liste(_EcranCourant)
        End If
    End Sub

    ''' <summary>
    ''' This combo only refilters; no check-box state is stored or restored for it.
    ''' </summary>
    Private Sub cbo_VoirSociete_CFP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_VoirSociete_CFP.SelectedIndexChanged
        If (_FormulaireCharge = True) Then
            Societe_Filtrer_Liste(_EcranCourant)
        End If
    End Sub

    Private Sub cbo_Voirgroupe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirGroupe.SelectedIndexChanged
        If (_FormulaireCharge = True) Then
            Groupe_Filtrer_Liste()
        End If
    End Sub

    Private Sub cbo_VoirOpport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirOpport.SelectedIndexChanged
        If (_FormulaireCharge = True) Then
            EtatCheckBoxesOpport_Restaurer(CType(cbo_VoirOpport.SelectedValueMember, Short))
            Opport_Filtrer_Liste()
        End If
    End Sub

    ''' <summary>
    ''' Four company criteria combos share this handler, and any of them refilters the company list
    ''' for the current screen.
    ''' </summary>
    Private Sub cbo_societe_xxx_SelectedIndexChanged( _
                                                        ByVal sender As Object, _
                                                        ByVal e As System.EventArgs _
                                                   ) Handles cbo_Societe_Categorie.SelectedIndexChanged, _
                                                             cbo_Societe_Commercial.SelectedIndexChanged, _
                                                             cbo_Societe_Dernier_Etat.SelectedIndexChanged, _
                                                             cbo_Societe_Suivi_affaire.SelectedIndexChanged
        If (_FormulaireCharge = True) Then
            Societe_Filtrer_Liste(_EcranCourant)
        End If
    End Sub

    ''' <summary>
    ''' Both the view combo and the user combo refilter actions; unlike the other views, no
    ''' check-box state is restored here.
    ''' </summary>
    Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged, cbo_Action_User.SelectedIndexChanged
        If _FormulaireCharge Then
            Action_Filtrer_Liste()
        End If
    End Sub

#End Region

#Region " IMPRESSION "

    ''' <summary>
    ''' Preview, print and page setup are switched together in both the toolbar and the menu, so no
    ''' print entry point remains enabled while the others are off.
    ''' </summary>
    Private Sub Impression_Activer_Boutons(ByVal p_Activer As Boolean)
        btn_ts_Outils_Apercu.Enabled = p_Activer
        mnu_Apercu.Enabled = p_Activer

        btn_ts_Outils_Imprimer.Enabled = p_Activer
        mnu_Imprimer.Enabled = p_Activer

        mnu_ConfigurerImpression.Enabled = p_Activer
    End Sub

    ''' <summary>
    ''' The print document calls this once per page. The page is started, the current screen's body
    ''' is printed, and the footer is added. Whether another page follows is decided by the body
    ''' code through e.HasMorePages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()

        Select Case _EcranCourant
            ' The home screen prints two action grids as frames at fixed positions, not a paged
            ' list.
            Case ECRAN_ACCUEIL
                Impression_Accueil(e)

            ' The four company-type screens share one grid, so they print identically.
            Case ECRAN_SOCIETES, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                gri_ListeSociete.PrintPage(e)

            Case ECRAN_CONTACTS
                gri_ListeContact.PrintPage(e)

            Case ECRAN_GROUPES
                gri_ListeGroupe.PrintPage(e)

            Case ECRAN_OPPORTUNITES
                Impression_ListeOpport(e)

            Case ECRAN_ACTIONS
                Impression_ListeAction(e)
        End Select

        ' The footer is printed after the body on every page, with False as its second argument.
        _Win_Print.Imprimer_bas_page(e, False)
    End Sub

    ''' <summary>
    ''' Must be called before printing starts, with the same screen cases as PrintPage. It resets
    ''' the print state of the grid that will be paged, so a new print job starts at its first row.
    ''' </summary>
    Private Sub Impression_Init()
        Select Case _EcranCourant
            Case ECRAN_ACCUEIL
                gri_ListeAction.InitPrint()

            Case ECRAN_SOCIETES, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                gri_ListeSociete.InitPrint()

            Case ECRAN_CONTACTS
                gri_ListeContact.InitPrint()

            Case ECRAN_GROUPES
                gri_ListeGroupe.InitPrint()

            Case ECRAN_OPPORTUNITES
                gri_ListeOpport.InitPrint()

            Case ECRAN_ACTIONS
                gri_ListeAction.InitPrint()
        End Select
    End Sub

    Private Sub Impression_Accueil(ByVal e As Printing.PrintPageEventArgs)
        ' Both frames start at the left margin, at Y 50 and Y 550 in the page's units (hundredths
        ' of an inch by default), and each receives 30 as its third argument.
        gri_ListeAction_EnCours.PrintFrame(e, New Point(e.MarginBounds.X, 50), 30)
        gri_ListeAction_AFaire.PrintFrame(e, New Point(e.MarginBounds.X, 550), 30)
    End Sub

    ''' <summary>
    ''' A two-stage page routine driven by _Win_Print.Paragraph. Stage 0 pages the grid for as long
    ''' as it reports more pages. When the grid finishes, the stage moves to 1 and Y is placed 24
    ''' units below the last grid line (a grid ending at Y 700 gives 724). On that same page, stage
    ''' 1 then prints the status bar text.
    ''' </summary>
    Private Sub Impression_ListeOpport(ByVal e As Printing.PrintPageEventArgs)
        If _Win_Print.Paragraph = 0 Then
            gri_ListeOpport.PrintPage(e)

            ' Moving to the next stage only once the grid is finished keeps the status line off
            ' every page except the last.
            If e.HasMorePages = False Then
                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_ListeOpport.CurrentYPrint + 24
            End If
        End If

        ' This is not an ElseIf: the status line is printed in the same call that finished the
        ' grid, so no extra page is needed.
        If _Win_Print.Paragraph = 1 Then
            _Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same two-stage pattern as the opportunity list, using the action grid.
    ''' </summary>
    Private Sub Impression_ListeAction(ByVal e As Printing.PrintPageEventArgs)
        If _Win_Print.Paragraph = 0 Then
            gri_ListeAction.PrintPage(e)

            If e.HasMorePages = False Then
                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_ListeAction.CurrentYPrint + 24
            End If
        End If

        If _Win_Print.Paragraph = 1 Then
            _Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)
        End If
    End Sub
#End Region

#Region " REALISER LES SYNCHRONISATIONS  "

    ''' <summary>
    ''' A new progress window is created on every call and shown modeless. DoEvents lets it paint
    ''' before the caller starts its long work.
    ''' </summary>
    Public Sub frmProg_Ouvrir(ByVal p_Titre As String)
        _frmProg = New CalreVo.Kernel.frmProgression

        _frmProg.Titre = p_Titre
        _frmProg.Show()
        Application.DoEvents()
    End Sub
    Public Sub frmProg_ModifierProgression1(ByVal p_Pourcentage As Short, ByVal p_Etat As String)
        ' The Nothing check makes updates harmless when no window has been opened. BringToFront
        ' keeps the window above the main form, and DoEvents repaints it during the caller's busy
        ' loop.
        If Not _frmProg Is Nothing Then
            _frmProg.ModifierProgression1(p_Pourcentage, p_Etat)
            _frmProg.BringToFront()
            Application.DoEvents()
        End If
    End Sub
    Public Sub frmProg_Fermer()
        ' The window is closed and disposed, but _frmProg keeps its reference.
        If Not _frmProg Is Nothing Then
            _frmProg.Close()
            _frmProg.Dispose()
        End If
    End Sub

#End Region

End Class
