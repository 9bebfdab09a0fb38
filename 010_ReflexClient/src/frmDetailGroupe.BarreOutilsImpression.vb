' Handles the toolbar, menu, splitter and print events of the group detail form. The navigation
' buttons call Me.Select(True, True) and then move to the next or last record. The action buttons
' pass the action grid to the main form's Action_Modifier and Action_Supprimer. The memo splitter
' position is saved in user preferences once the form is loaded. When printing, each PrintPage
' event starts a page on _Win_Print, prints according to the current screen and finishes with the
' page footer; _Win_Print.Paragraph carries progress from one page to the next.
#Region " Imports "

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Imports ReflexClient.StorageArea

#End Region

Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

#Region " Declarations "

    ' Impression

    Private Structure sEtatCheckBoxesAction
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
        Dim Retard_Checked As Boolean
    End Structure
#End Region

    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click

        Me.Select(True, True)
        Me.Navigation_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click

        Me.Select(True, True)
        Me.Navigation_Last()
    End Sub

#Region " MENU 'Actions'"

    Private Sub btn_ts_Action_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Modifier.Click

        frmMain.DefInstance.Action_Modifier(Me.gri_ListeAction)
    End Sub
    Private Sub btn_ts_Action_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Supprimer.Click

        frmMain.DefInstance.Action_Supprimer(Me.gri_ListeAction)
    End Sub

#End Region

#Region " Gestion de la fenêtre Mémo - Découpeur "

    Private Sub Split_Memo_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split_Memo.SplitterMoved

        ' Moves made while _FormulaireCharge is still False, such as during loading, are not
        ' saved, so they cannot overwrite the stored position.
        If _FormulaireCharge Then
            g_WinUser.App_Notes_SplitPosition = Me.Split_Memo.SplitPosition
        End If
    End Sub

#End Region

#Region " Gestion Impression "

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Impression en fonction de l'écran (onglet) en cours

        _Win_Print.NewPage()

        ' A screen not listed here gets an empty page with only the footer.
        Select Case _EcranCourant
            Case ECRAN_GENERAL, ECRAN_CREATION
                Call Impression_Detail(e)
            Case ECRAN_CONTACTS
                gri_ListeContact.PrintPage(e)
            Case ECRAN_SOCIETES
                gri_ListeSociete.PrintPage(e)
            Case ECRAN_CONCURRENTS
                gri_ListeConc.PrintPage(e)
            Case ECRAN_PARTENAIRES
                gri_ListePart.PrintPage(e)
            Case ECRAN_OPPORTUNITES
                Call Impression_ListeOpport(e)
            Case ECRAN_ACTIONS
                Call Impression_ListeAction(e)
        End Select

        _Win_Print.Imprimer_bas_page(e, False)
    End Sub

    Private Sub Impression_Init()
        ' The general and creation screens have no grid to initialise here, because
        ' Impression_Detail tracks its own progress through _Win_Print.Paragraph.
        Select Case _EcranCourant
            Case ECRAN_CONTACTS : gri_ListeContact.InitPrint()
            Case ECRAN_SOCIETES : gri_ListeSociete.InitPrint()
            Case ECRAN_CONCURRENTS : gri_ListeConc.InitPrint()
            Case ECRAN_PARTENAIRES : gri_ListePart.InitPrint()
            Case ECRAN_OPPORTUNITES : gri_ListeOpport.InitPrint()
            Case ECRAN_ACTIONS : gri_ListeAction.InitPrint()
        End Select
    End Sub
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim offset As New Point()
        Dim myorgTab As TabPage = Me.ongr_Groupe.SelectedTab

        ' Paragraph 0 means the first page, which holds the title, the detail fields and, if
        ' needed, the prepared notes; any later page only prints the remaining note text.
        If _Win_Print.Paragraph = 0 Then
            _Win_Print.Imprimer_Titre(e, Me.Text)
            If row_DetailGroupe.annule Then
                _Win_Print.Imprimer_Annule(e)
            End If

            ' ========================================================================================
            ' Impression fiche de détail
            Me.ongr_Groupe.SelectedTab = Me.ong_General
            ' The offset moves the fields so that txt_Lib_Groupe lands on the margin corner, 50
            ' units lower; for example, a MarginBounds.X of 100 with the field's Left at 12 gives
            ' an X of 88.
            offset.X = e.MarginBounds.X - Me.txt_Lib_Groupe.Left
            offset.Y = e.MarginBounds.Y - Me.txt_Lib_Groupe.Top + 50
            ' ATTENTION : La propriété offset.y indique l'endroit où est imprimée la zone de détail

            _oVSCtlManager.Imprimer_Controles_DataBox(e, Me.ong_General.Controls, offset)

            ' ========================================================================================
            ' Impression des notes
            If g_WinUser.Pref_Detail_ImpNotes AndAlso _Win_Memo.Count > 0 Then
                _Win_Memo.Preparer_impression_Liste(_Win_Print)
                _Win_Print.NextParagraph()
                ' This asks for another PrintPage call, and Paragraph is then no longer 0, so that
                ' page takes the Imprimer_Texte branch.
                e.HasMorePages = True
            End If

        Else
            _Win_Print.Imprimer_Texte(e)
        End If

        ' ========================================================================================
        ' Remettre le N° de l'onglet original
        Me.ongr_Groupe.SelectedTab = myorgTab
    End Sub
    Private Sub Impression_ListeOpport(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' The grid may take several pages; Paragraph only moves to 1 on the page where the grid
        ' reports no more pages.
        If _Win_Print.Paragraph = 0 Then
            gri_ListeOpport.PrintPage(e)
            If e.HasMorePages = False Then
                _Win_Print.NextParagraph()
                ' Y is set 24 units below the last grid row, so the status line follows it on the
                ' same page.
                _Win_Print.Y = gri_ListeOpport.CurrentYPrint + 24
            End If
        End If

        ' This test runs right after the one above, so on the grid's final page the status bar
        ' text is printed straight away.
        If _Win_Print.Paragraph = 1 Then
            _Win_Print.Imprimer_Ligne(e, Me.bar_Statut_PanelMsg.Text, 9.0F)
        End If

    End Sub
    ''' <summary>
    ''' Follows the same two-step sequence as Impression_ListeOpport, but uses the action grid.
    ''' </summary>
    Private Sub Impression_ListeAction(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If _Win_Print.Paragraph = 0 Then
            gri_ListeAction.PrintPage(e)
            If e.HasMorePages = False Then
                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_ListeAction.CurrentYPrint + 24
            End If
        End If

        If _Win_Print.Paragraph = 1 Then
            _Win_Print.Imprimer_Ligne(e, Me.bar_Statut_PanelMsg.Text, 9.0F)
        End If

    End Sub


#End Region

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.PageDown
        End Select
    End Sub

End Class
