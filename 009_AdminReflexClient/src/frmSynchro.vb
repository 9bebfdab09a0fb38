Option Explicit On

Imports CalreVo.Kernel

Partial Public Class frmSynchro
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These are passed to SystemTools.SetScaleFactor at startup and then multiply the fixed pixel
	''' positions and heights below; 1 leaves them unscaled.
	''' </summary>
	Private _XScaleFactor As Single = 1
	Private _YScaleFactor As Single = 1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Formulaire_Initialiser()

	End Sub

	Public Sub ModifieEtatProgression2(ByVal p_Pourcentage As Short, ByVal p_Etat As String)
		lbl_TexteEtatSynchro2.Text = p_Etat
		If p_Pourcentage = -1 Then
			bar_ProgressionSynchro2.Visible = False
			txt_PourcentageProgressionSynchro2.Visible = False
			bar_ProgressionSynchro2.Value = 0
			txt_PourcentageProgressionSynchro2.Text = ""
		Else
			bar_ProgressionSynchro2.Visible = True
			txt_PourcentageProgressionSynchro2.Visible = True
			bar_ProgressionSynchro2.Value = p_Pourcentage
			txt_PourcentageProgressionSynchro2.Text = p_Pourcentage & " %"
			If lbl_TexteEtatSynchro1.Text = "" Then
				lbl_TexteEtatSynchro2.Top = lbl_TexteEtatSynchro1.Top
				bar_ProgressionSynchro2.Top = bar_ProgressionSynchro1.Top
				txt_PourcentageProgressionSynchro2.Top = txt_PourcentageProgressionSynchro1.Top
				' With only one line visible and a factor of 1.5, the height becomes CInt(147) =
				' 147 pixels.
				Me.Height = CInt(98 * _YScaleFactor)
			Else
				lbl_TexteEtatSynchro2.Top = CInt(95 * _YScaleFactor)
				bar_ProgressionSynchro2.Top = CInt(135 * _YScaleFactor)
				txt_PourcentageProgressionSynchro2.Top = CInt(153 * _YScaleFactor)
				Me.Height = CInt(180 * _YScaleFactor)
			End If
		End If
		Me.Refresh()
		System.Windows.Forms.Application.DoEvents()
	End Sub

	Private Sub Formulaire_Initialiser()
		Formulaire_Localiser()

		' The scale factors must be in place before any progress call, because both update methods
		' read them.
		SystemTools.SetScaleFactor(Me, _XScaleFactor, _YScaleFactor)

		lbl_TexteEtatSynchro1.Text = ""
		lbl_TexteEtatSynchro2.Text = ""
		bar_ProgressionSynchro1.Visible = False
		txt_PourcentageProgressionSynchro1.Visible = False
		bar_ProgressionSynchro2.Visible = False
		txt_PourcentageProgressionSynchro2.Visible = False
	End Sub

	Private Sub Formulaire_Localiser()
		Me.lbl_EtatSynchro.Text = [Global].g_Local.GetText("_#0108", "Etat :")
	End Sub

	Public Sub ModifieEtatProgression1(ByVal p_Pourcentage As Short, ByVal p_Etat As String)
		lbl_TexteEtatSynchro1.Text = p_Etat
		If p_Pourcentage = -1 Then
			bar_ProgressionSynchro1.Visible = False
			txt_PourcentageProgressionSynchro1.Visible = False
		Else
			bar_ProgressionSynchro1.Visible = True
			txt_PourcentageProgressionSynchro1.Visible = True
			bar_ProgressionSynchro1.Value = p_Pourcentage
			txt_PourcentageProgressionSynchro1.Text = p_Pourcentage & " %"
		End If
		ModifieEtatProgression2(-1, "")
		Me.Refresh()
		System.Windows.Forms.Application.DoEvents()
	End Sub

End Class
