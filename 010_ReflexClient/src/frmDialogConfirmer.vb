' A four-button confirmation dialog: a caller sets its title and message, and each button click
' records a flag and closes the form. When the form closes, the recorded flag becomes its
' DialogResult: Yes, Ignore for the Tous button, No, or Cancel when nothing was recorded. Button
' captions are set only by Formulaire_Configurer, so it must run before the dialog is shown.
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Docs
Imports ReflexClient.StorageArea

Public Class frmDialogConfirmer
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' At most one flag is set before closing, because each button handler sets its flag and closes
	''' the form at once.
	''' </summary>
	Private _Btn_OUI_clic As Boolean = False
    Private _Btn_TOUS_clic As Boolean = False
    Private _Btn_NON_clic As Boolean = False

    Public Sub New()
		MyBase.New()

		'This call is required by the Win Form Designer.
		InitializeComponent()

		Formulaire_Initialiser()
	End Sub

	Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
		' Escape sets no flag, so OnClosing resolves the result to Cancel.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
	End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_OUI_clic Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        ElseIf _Btn_TOUS_clic Then
            Me.DialogResult = Windows.Forms.DialogResult.Ignore
        ElseIf _Btn_NON_clic Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

	Private Sub Formulaire_Initialiser()

	End Sub

	Private Sub Formulaire_Localiser()
		' StrConv with vbProperCase turns the fallback "OUI" into "Oui", while the Tous and
		' Annuler captions are used as returned.
		Me.btn_OK.Text = StrConv(g_Local.GetText("_#0819", "OUI"), vbProperCase)
		Me.btn_Tous.Text = g_Local.GetText("_#0515", "Tous")
		Me.btn_Non.Text = StrConv(g_Local.GetText("_#0946", "NON"), vbProperCase)
		Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
	End Sub

    Public Sub Formulaire_Configurer(ByVal p_Bag As claBag, ByVal p_Titre As String, ByVal p_Message As String)
        Formulaire_Localiser()
        Me.Text = p_Titre
        Me.lbl_Message.Text = p_Message
        Me.btn_OK.Focus()
    End Sub

	Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
		Me._Btn_OUI_clic = True
		Me.Close()
	End Sub

	Private Sub btn_Tous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tous.Click
		Me._Btn_TOUS_clic = True
		Me.Close()
	End Sub

	Private Sub btn_Non_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Non.Click
		Me._Btn_NON_clic = True
		Me.Close()
	End Sub

	Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
		Me.Close()
	End Sub

End Class
