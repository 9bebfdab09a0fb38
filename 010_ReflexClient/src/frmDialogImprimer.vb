' Shows a print options form where the user picks page orientation and how output is fitted to the
' page. The caller sets PageSettings and PrintAdjustment first, then calls Formulaire_Configurer
' with the print document before showing the form, because that call copies both values into the
' radio buttons. Confirming writes the choices back into the same PageSettings object and
' PrintAdjustment, then closes. OnClosing turns the confirm flag into DialogResult OK, or Abort
' for every other way of closing.
Imports System.Drawing.Printing
Imports CalreVo.Kernel

Public Class frmDialogImprimer

  'Déclaration des variables locales...................................................................
  Private _PageSettings As New PageSettings
  Private _PrintDocument As PrintDocument
  Private _PrintAdjustment As ePrintAdjustment = 1
  ''' <summary>
  ''' Set only by the OK handler and read in OnClosing; it is never reset to False, so any later
  ''' close of the same instance also reports OK.
  ''' </summary>
  Private _Btn_OK_clic As Boolean = False

  '=====================================================================================================
  ' Déclaration des propriétés de la classe
  '=====================================================================================================

  Public Property PageSettings() As PageSettings
    Get
      PageSettings = _PageSettings
    End Get
    Set(ByVal Value As PageSettings)
      _PageSettings = Value
    End Set
  End Property

  Public Property PrintAdjustment() As ePrintAdjustment
    Get
      PrintAdjustment = _PrintAdjustment
    End Get
    Set(ByVal Value As ePrintAdjustment)
      _PrintAdjustment = Value
    End Set
  End Property

  '=====================================================================================================
  ' Chargement de la forme
  '=====================================================================================================

  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    ' Runs for every close, whether from OK, Annuler or the window's close box, so only the OK
    ' path gives DialogResult.OK.
    If _Btn_OK_clic = True Then
      Me.DialogResult = DialogResult.OK
    Else
      Me.DialogResult = DialogResult.Abort
    End If
  End Sub

  Public Sub Formulaire_Configurer(ByRef p_PrintDocument As PrintDocument)

    ' Kept so the Options button can open the system print dialog on this same document.
    Me._PrintDocument = p_PrintDocument

    '................................................................................................
    ' Initialise les éléments du formulaire
    '................................................................................................

    Call Me.Formulaire_Localiser()
    ' Reads _PageSettings, so the property must be assigned before this call to show the caller's
    ' orientation.
    Me.rad_Paysage.Checked = Me._PageSettings.Landscape
    ' Set as the inverse of Paysage, so exactly one orientation button is checked whatever the
    ' starting value.
    Me.rad_Portrait.Checked = Not Me.rad_Paysage.Checked
		If Me._PrintAdjustment = ePrintAdjustment.Page_unique Then
			Me.rad_AjusterPage.Checked = True
    ElseIf Me._PrintAdjustment = ePrintAdjustment.Largeur_de_la_page Then
			Me.rad_AjusterLargeur.Checked = True
    Else
			Me.rad_AjusterAucun.Checked = True
		End If
  End Sub

  '================================================================================================
  ' Fonction qui localise les contrôles du formulaire
  '================================================================================================

  Private Sub Formulaire_Localiser()

    ' 1. Formulaire..............................................................................

    Me.Text = g_Local.GetText("_#0440", "Imprimer")

    ' 2. Contrôles standards.....................................................................

    Me.btn_OK.Text = g_Local.GetText("_#0368", "OK")
    Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    Me.btn_Options.Text = g_Local.GetText("_#0928", "Options") + "..."

    ' 3. Contrôles spécifiques...................................................................

    Me.grp_Orientation.Text = g_Local.GetText("_#0929", "Orientation")
    Me.grp_Ajustement.Text = g_Local.GetText("_#0930", "Ajustement")
    Me.rad_Paysage.Text = g_Local.GetText("_#0931", "Paysage")
    Me.rad_Portrait.Text = g_Local.GetText("_#0932", "Portrait")
    Me.rad_AjusterAucun.Text = g_Local.GetText("_#0933", "Ne pas ajuster")
    Me.rad_AjusterLargeur.Text = g_Local.GetText("_#0934", "Ajuster à la largeur de la page")
    Me.rad_AjusterPage.Text = g_Local.GetText("_#0935", "Ajuster sur une page unique")

  End Sub

  '=====================================================================================================
  ' Gestion de la confirmation de la forme
  '=====================================================================================================

  Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
    ' Changes Landscape on the shared PageSettings object right away, before the form has closed.
    Me._PageSettings.Landscape = Me.rad_Paysage.Checked
		' Checked in the same order as when loading, so the fit radio buttons map back to the
		' enumeration values they were loaded from.
		If Me.rad_AjusterPage.Checked = True Then
			Me._PrintAdjustment = ePrintAdjustment.Page_unique
    ElseIf Me.rad_AjusterLargeur.Checked = True Then
      Me._PrintAdjustment = ePrintAdjustment.Largeur_de_la_page
    Else
      Me._PrintAdjustment = ePrintAdjustment.Pas_d_ajustement
		End If
    ' Must be set before Close, because Close runs OnClosing, which reads this flag.
    Me._Btn_OK_clic = True
    Me.Close()
  End Sub

  '=====================================================================================================
  ' Gestion de l'annulation de la forme
  '=====================================================================================================

  Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
    ' Leaves the flag False, so OnClosing reports Abort and neither PageSettings nor
    ' PrintAdjustment is changed.
    Me.Close()
  End Sub

  '=====================================================================================================
  ' Gestion des options
  '=====================================================================================================

  Private Sub btn_Options_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Options.Click

    Dim l_Dialog As New PrintDialog
    Dim l_DialogResult As Windows.Forms.DialogResult
    Dim l_Error As Exception

    With l_Dialog
      ' The system dialog works on the shared document's printer settings, not on _PageSettings or
      ' the fit choice.
      .Document = Me._PrintDocument
      Try
        l_DialogResult = .ShowDialog
      Catch l_Error
        MsgBox(l_Error.Message, MsgBoxStyle.Information, "")
        .Dispose()
        Exit Sub
      End Try
      .Dispose()
    End With

  End Sub


End Class
