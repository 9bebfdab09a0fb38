' Manages the action detail window's menus, toolbar and printing. Three boolean fields record
' whether the Outlook bar, tool bar and status bar are shown, and every change goes through the
' Option_Afficher_* methods so each menu check mark matches its bar. Menu and toolbar clicks call
' the shared save, delete, navigation, clipboard and contact routines, and save-and-close or
' save-and-new steps run only after a successful save. Printing depends on _EcranCourant,
' _ModeSaisie and the paragraph counter of _Win_Print. Together these decide whether a page holds
' the detail layout, the contact grid or the continued notes text.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports CalreVo.Controls
Imports System.Data.SqlClient
Imports ReflexClient.StorageArea.dsAction0

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region "Options de présentation"
    ''' <summary>
    ''' Flips the stored flag first and then reapplies it, so the bar and its menu check mark always
    ''' end in the new state together.
    ''' </summary>
    Private Sub Option_Basculer_BarreOutlook()
        _AfficherBarreOutlook = Not (_AfficherBarreOutlook)
        Option_Afficher_BarreOutlook()
    End Sub
    Private Sub Option_Basculer_BarreOutils()
        _AfficherBarreOutils = Not (_AfficherBarreOutils)
        Option_Afficher_BarreOutils()
    End Sub
    Private Sub Option_Basculer_BarreStatut()
        _AfficherBarreStatut = Not (_AfficherBarreStatut)
        Option_Afficher_BarreStatut()
    End Sub

    ''' <summary>
    ''' The check mark and the visibility both read the same field, so they cannot disagree however
    ''' often this runs.
    ''' </summary>
    Private Sub Option_Afficher_BarreOutlook()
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
    ''' Applies all three stored flags without changing them, so calling it twice gives the same
    ''' result. This suits restoring the bars from the fields already held.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()
    End Sub

#End Region

#Region "Gestion Menu"
    ''' <summary>
    ''' Page setup, preview and direct print are all delegated to _Win_Print, which drives
    ''' PrintDocument1 and so ends in PrintDocument1_PrintPage below.
    ''' </summary>
    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click
        _Win_Print.Configurer_Impression()
    End Sub
    Private Sub mnu_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub mnu_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        _Win_Print.Impression_Directe()
    End Sub
    ''' <summary>
    ''' Quitting passes True, where the plain save commands pass False. The window is hidden only
    ''' when the call returns True, so a False result leaves it open with its contents.
    ''' </summary>
    Private Sub mnu_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click
        If Action_Saisie_Enregistrer(True) Then
            Me.Hide()
        End If
    End Sub
    Private Sub mnu_BarreMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub
    Private Sub mnu_BarreOutils_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub
    Private Sub mnu_BarreEtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub
    Private Sub mnu_AllerGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click
        ChangementAffichage_general()
    End Sub
    Private Sub mnu_AllerContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerContacts.Click
        ChangementAffichage_Contacts()
    End Sub
    Private Sub mnu_ElementPremier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Premier.Click
        Navigation_First()
    End Sub
    Private Sub mnu_ElementPrecedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Precedent.Click
        Navigation_Previous()
    End Sub
    Private Sub mnu_ElementSuivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Suivant.Click
        Navigation_Next()
    End Sub
    Private Sub mnu_ElementDernier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Dernier.Click
        Navigation_Last()
    End Sub
    Private Sub mnu_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click
        Action_Saisie_Enregistrer(False)
    End Sub
    ''' <summary>
    ''' The close step depends on the save result, so a failed save keeps the form and its entries
    ''' on screen.
    ''' </summary>
    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click
        If Action_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub
    ''' <summary>
    ''' The form is reset for a new entry only after the current one has been saved successfully.
    ''' This way a failed save is never wiped by the reset.
    ''' </summary>
    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click
        If Action_Saisie_Enregistrer(False) Then Action_Saisie_Initialiser()
    End Sub
    Private Sub mnu_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click
        Action_Saisie_Supprimer()
    End Sub
    Private Sub mnu_Reactiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click
        Action_Saisie_Reactiver()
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
    Private Sub mnu_SelectionnerTout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SelectionnerTout.Click
        Edition_SelectionnerTout()
    End Sub

    ''' <summary>
    ''' Contact creation is handled by the main form's shared instance, and the same handler serves
    ''' both the menu item and the grid's popup item.
    ''' </summary>
    Private Sub mnu_NouveauContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauContact.Click, pop_ts_NouveauContact.Click
        frmMain.DefInstance.Contact_Nouveau(0, 0, "")
    End Sub
    ''' <summary>
    ''' Modify and delete pass gri_ListeContact itself, so the main form acts on that grid's current
    ''' state and not on a copied row.
    ''' </summary>
    Private Sub mnu_ModifierContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierContact.Click, mnu_ModifierContact.Click
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub
    Private Sub mnu_SupprimerContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerContact.Click, mnu_SupprimerContact.Click
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
    End Sub
#End Region

#Region "Gestion Outils"

    Private Sub ts_btn_ListeGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeGeneral.Click
        ChangementAffichage_general()
    End Sub
    Private Sub ts_btn_ListeContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        ChangementAffichage_Contacts()
    End Sub
    ''' <summary>
    ''' Toolbar buttons do not take focus, so Me.Select(True, True) first moves focus away from the
    ''' control being edited. This lets its pending edit be validated before the save reads the
    ''' data.
    ''' </summary>
    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        Me.Select(True, True)
        If Action_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        Me.Select(True, True)
        Action_Saisie_Enregistrer(False)
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        Me.Select(True, True)
        If Action_Saisie_Enregistrer(False) Then Action_Saisie_Initialiser()
    End Sub
    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Me.Select(True, True)
        Action_Saisie_Supprimer()
    End Sub
    ''' <summary>
    ''' Preview and print run without the focus move used by the save and navigation buttons.
    ''' </summary>
    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        Edition_Couper()
    End Sub
    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Edition_Copier()
    End Sub
    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Edition_Coller()
    End Sub
    ''' <summary>
    ''' The same focus move happens before any record change, so an edit in progress is committed
    ''' before another record is shown.
    ''' </summary>
    Private Sub btn_ts_Outils_LivreBord_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Precedent.Click
        Me.Select(True, True)
        Navigation_LivreBord_Previous()
    End Sub
    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        Me.Select(True, True)
        Navigation_LivreBord_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        Me.Select(True, True)
        Navigation_First()
    End Sub
    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        Me.Select(True, True)
        Navigation_Previous()
    End Sub
    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click
        Me.Select(True, True)
        Navigation_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click
        Me.Select(True, True)
        Navigation_Last()
    End Sub
    ''' <summary>
    ''' Runs once for each printed page. The screen shown decides the body: the general and creation
    ''' screens print the detail sheet, and the contacts screen lets the grid print itself. Any
    ''' other screen value gets only the footer, which every page receives.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()
        Select Case _EcranCourant
            Case ECRAN_GENERAL, ECRAN_CREATION
                Impression_Detail(e)
            Case ECRAN_CONTACTS
                gri_ListeContact.PrintPage(e)
        End Select
        _Win_Print.Imprimer_bas_page(e, False)
    End Sub
    ''' <summary>
    ''' On the first page (_Win_Print.Paragraph = 0) it draws the title, the cancelled marker and
    ''' the controls of two tab pages. If notes are to follow, it asks for another page. Each later
    ''' page prints the prepared text through Imprimer_Texte.
    ''' </summary>
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Pos As New System.Drawing.Point
        Dim unTabPage As TabPage

        ' The current tab is saved before any tab switch, so the last lines can put the user's
        ' view back whatever was printed.
        unTabPage = ongr_Action.SelectedTab ' On sauve l'affichage courant
        ' In creation mode it exits before the layout is suspended or a tab changes. The page then
        ' holds only the footer added by the caller, and HasMorePages stays False.
        If _ModeSaisie = eModeSaisie.Creation Then Exit Sub 'Impossible d'imprimer une fiche vide
        If _Win_Print.Paragraph = 0 Then
            With e
                _Win_Print.Imprimer_Titre(e, Me.Text)
                ' A cancelled action is marked on the page so it cannot be mistaken for an active
                ' one.
                If row_DetailAction.annule Then
                    _Win_Print.Imprimer_Annule(e)
                End If
                ongr_Action.SuspendLayout()
                ' Each tab is selected before its controls are printed, so the controls passed to
                ' Imprimer_Controles_DataBox belong to the tab shown at that moment.
                ongr_Action.SelectedTab = ong_General
                ' This offset moves every control so that txt_Objet starts at the left margin. For
                ' example, a margin X of 100 and a txt_Objet.Left of 20 give 80.
                Pos.X = .MarginBounds.X - txt_Objet.Left
                ' This puts txt_type_action 50 units below the top margin and leaves room for the
                ' title. For example, a margin Y of 100 and a Top of 30 give 120.
                Pos.Y = .MarginBounds.Y - txt_type_action.Top + 50
                _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_General.Controls, Pos)
                ongr_Action.SelectedTab = ong_Detail
                ' The detail tab is printed at a fixed vertical offset of 580 and is not measured
                ' from the margins.
                Pos.Y = 580
                _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_Detail.Controls, Pos)
                ' Notes are added only when the user preference asks for them and the memo list
                ' has lines; otherwise the job ends after this page.
                If g_WinUser.Pref_Detail_ImpNotes Then
                    If _Win_Memo.Count > 0 Then
                        _Win_Memo.Preparer_impression_Liste(_Win_Print) ' On prépare l'impression des lignes
                        ' Moving to the next paragraph before HasMorePages is set means the next
                        ' PrintPage call no longer sees paragraph zero. That call then prints the
                        ' prepared notes text and does not repeat the detail layout.
                        _Win_Print.NextParagraph()
                        e.HasMorePages = True ' Enchainer sur une nouvelle page pour imprimer le reste
                    End If
                End If
            End With
        Else
            _Win_Print.Imprimer_Texte(e)
        End If
        ' Both branches end here, so the tab control's layout resumes and the tab saved at the
        ' start is selected again.
        ongr_Action.ResumeLayout()
        ongr_Action.SelectedTab = unTabPage ' On rétabli l'affichage d'origine
    End Sub
#End Region

#Region "Selection d'une ligne dans le Grid"
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Touche As System.Windows.Forms.Keys = e.KeyCode
    End Sub
#End Region

End Class
