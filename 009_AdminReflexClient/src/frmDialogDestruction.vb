' Confirmation dialog for dropping a local database. The caller calls Formulaire_Configurer with
' the database name before showing the form. Every way of closing goes through OnClosing, which
' turns the single OK-click flag into the dialog result.
Imports CalreVo.Kernel

Public Class frmDialogDestruction
    ''' <summary>
    ''' Set only by the destroy button and read in OnClosing to choose OK over Cancel.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ' fermer le formulaire
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Closing by Escape, the Annuler button or the window's close box leaves the flag False,
        ' so only the destroy button yields OK.
        If _Btn_OK_clic Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ' désigne le formulaire
    Private Sub Formulaire_Initialiser()
    End Sub


    ' Localiser le formulaire.
    Private Sub Formulaire_Localiser()
        lbl_Msg.Text = g_Local.GetText("_#0240", "Suppression de la base (et de toutes ses données)") & " :"
        btn_DropBase.Text = g_Local.GetText("_#0241", "Détruire la base locale")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")
    End Sub

    Public Sub Formulaire_Configurer(ByVal p_Nom_Base As String)
        Formulaire_Localiser()
        Me.Text = ""
        lbl_NomBase.Text = p_Nom_Base
        ' Focus starts on Annuler rather than on the destroy button, so a stray keypress lands on
        ' the harmless choice.
        Me.ActiveControl = btn_Annuler
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DropBase.Click
        ' The flag must be set before Close, because Close runs OnClosing, which reads it.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.Close()
    End Sub
End Class
