' Prints the action grid over as many pages as it needs, then the status-bar message below it,
' using _Win_Print's paragraph counter and Y position as state kept between page events.
#Region "Imports"
Imports ReflexClient.Utilitaires
Imports CalreVo.Controls
Imports System.io
Imports System.Windows.Forms
Imports System.data
Imports ReflexClient.claStatusBar

#End Region

Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

#Region " Variables privées "
#End Region

#Region " Methodes "

#Region "zzzz Méthodes de print zzzzz"
    ''' <summary>
    ''' Runs once per printed page, so paragraph 0 keeps printing grid pages until the grid reports
    ''' none remain.
    ''' </summary>
    Private Sub Impression_ListeAction(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If _Win_Print.Paragraph = 0 Then

            gri_ListeAction.PrintPage(e)

            ' The 24 added to the grid's last Y leaves a gap before the status line.
            If e.HasMorePages = False Then
                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_ListeAction.CurrentYPrint + 24
            End If
        End If

        ' Checked right after paragraph 0, so the status line can share the grid's final page.
        If _Win_Print.Paragraph = 1 Then
            _Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)
            Exit Sub
        End If

    End Sub

#End Region


    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        With e
            Select Case .KeyCode
            End Select
        End With
    End Sub

#End Region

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

End Class
