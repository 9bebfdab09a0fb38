' Prints the company detail form's relationship diagram, opportunity list and action list, one
' page at a time, each routine receiving the current PrintPageEventArgs. The list routines share a
' paragraph counter on _Win_Print: paragraph 0 prints grid pages until the grid reports no more
' pages, then paragraph 1 prints the status bar text below it. The diagram routine prints a
' localized title and then the diagram in a single pass.
#Region " Imports Framework "
Imports System.Drawing.Printing
Imports CalreVo.DataGridTools
Imports CalreVo.DataGridGComboBox
Imports CalreVo.Diagram1
Imports System.Drawing.Drawing2D
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsSociete0
Imports ReflexClient.StorageArea.dsOpportunity0
Imports ReflexClient.StorageArea.dsAction0
Imports CalreVo.Kernel
#End Region

Partial Public Class frmDetailSociete
	Inherits System.Windows.Forms.Form

#Region " Declarations des variables generales "
#End Region

#Region " Declarations des variables utilitaires "
#End Region

#Region " Structures "
	''' <summary>
	''' Holds one Boolean per checkbox: four state flags, six family flags and one late flag.
	''' </summary>
	Private Structure sEtatCheckBoxesAction
		Public Etat0_Checked As Boolean
		Public Etat1_Checked As Boolean
		Public Etat2_Checked As Boolean
		Public Etat3_Checked As Boolean
		Public Famille1_Checked As Boolean
		Public Famille2_Checked As Boolean
		Public Famille3_Checked As Boolean
		Public Famille4_Checked As Boolean
		Public Famille5_Checked As Boolean
		Public Famille6_Checked As Boolean
		Public Retard_Checked As Boolean
	End Structure
#End Region

#Region " Impression "

	Private Sub Impression_Filiales(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		With _Win_Print
			.Imprimer_Titre(e, [Global].g_Local.GetText("_#0113", "Diagramme des relations de %1", Row_DetailSociete.lib_societe))
		
			' The container scopes the translation below, and EndContainer restores the previous
			' transform so later drawing on the page is not shifted.
			Dim GC As GraphicsContainer = e.Graphics.BeginContainer()
			' Moves the origin to the margin's left edge and 50 units below its top.
			e.Graphics.TranslateTransform(e.MarginBounds.X, e.MarginBounds.Y + 50)
			dia_Filiale.Print(e.Graphics)
			e.Graphics.EndContainer(GC)
		End With
		
	End Sub
	Private Sub Impression_ListeOpport(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

		If _Win_Print.Paragraph = 0 Then
			gri_ListeOpport.PrintPage(e)
			' Paragraph 0 repeats on every page while the grid has more pages to print; it
			' advances only after the grid's last page.
			If e.HasMorePages = False Then
				_Win_Print.NextParagraph()
				_Win_Print.Y = gri_ListeOpport.CurrentYPrint + 24
			End If
		End If

		' This is a separate If rather than Else, so the status line prints on the same page the
		' grid finishes.
		If _Win_Print.Paragraph = 1 Then
			_Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)
		End If

	End Sub
	Private Sub Impression_ListeAction(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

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

#Region " Gestion du clavier "

	Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		
		' No key cases exist, so every key is ignored here.
		Select Case e.KeyCode
			
		End Select
	End Sub
#End Region

#Region "Forms Designer "

#Region " VSControls "
#End Region

#Region " VSDataGrid "
#End Region

#Region " StatusBarPannels "
#End Region

#End Region

End Class 'frmDetailSociete
