' Shows one SQL string for viewing or editing, and hands it back only after it passes a syntax
' test. The caller sets Chaine_SQL and App_Synchro, then calls Formulaire_Configurer, which picks
' the read-only or edit layout and copies the string into the text box. Every Me.Close or window
' close runs OnClosing. Escape, Annuler or declining the save prompt ends with Abort. OK or the
' window's own close runs Formulaire_Saisie_Enregistrer, which tests the text through App_Synchro
' and either stores it and returns OK or keeps the form open.
Option Strict On
Option Explicit On
Imports CalreVo.Kernel
Imports CalreVo.Kernel.Formulaire
Imports CalreVo.Kernel.Formulaire.eModeSaisie
Imports ReflexClient.AppLayer

Public Class frmAdminTraitement

    ''' <summary>
    ''' Committed SQL text. It is replaced only when Formulaire_Saisie_Enregistrer gets a passing
    ''' syntax test, so after an Abort it still holds the caller's value.
    ''' </summary>
    Private _Chaine_SQL As String = ""
    ''' <summary>
    ''' Dereferenced by the save step and by the Tester la syntaxe button, so it must be assigned
    ''' before either can run.
    ''' </summary>
    Private WithEvents _App_Synchro As claAppSynchro

    Public Sub New()
        MyBase.New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub
    Public Property App_Synchro() As claAppSynchro
        Get
            Return _App_Synchro
        End Get
        Set(ByVal Value As claAppSynchro)
            _App_Synchro = Value
        End Set
    End Property
    Public Property Chaine_SQL() As String
        Get
            Return _Chaine_SQL
        End Get
        Set(ByVal Value As String)
            _Chaine_SQL = Value
        End Set
    End Property

    Private _ModeSaisie As eModeSaisie

    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Set by btn_OK so the save step skips the confirmation prompt. OnClosing clears it when
    ''' saving fails, so a later window close asks again.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Set by Escape, Annuler or a No to the save prompt. OnClosing then closes with Abort without
    ''' testing the text.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False


    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()

        End Select
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_Escape_clic = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        Else
            ' OK passes False, so no prompt is shown. Any other close passes True and asks only if
            ' the text differs from _Chaine_SQL.
            If Formulaire_Saisie_Enregistrer((Not (_Btn_OK_clic))) = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            ElseIf _Btn_Escape_clic = True Then
                ' No to the save prompt closes without saving.
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            Else
                ' The syntax test failed, so the close is cancelled and the user can correct the
                ' text.
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmAdminTraitement_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' In read-only mode focus goes to the close button. Otherwise the caret is placed after
        ' the last character with nothing selected.
        If _ModeSaisie = eModeSaisie.Consultation Then
            Me.btn_Annuler.Select()
            Me.btn_Annuler.Focus()
        Else
            Me.txt_ComplementSelect.SelectionStart = Me.txt_ComplementSelect.Text.Length
            Me.txt_ComplementSelect.SelectionLength = 0
            Me.txt_ComplementSelect.Select()
            Me.txt_ComplementSelect.Focus()

        End If

    End Sub

    Private Sub Formulaire_Initialiser()
        Formulaire_Localiser()
    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0868", "Requête SQL")
        Me.btn_TesterSyntaxe.Text = g_Local.GetText("_#0865", "Tester la syntaxe")
        Me.btn_AfficherRequete.Text = g_Local.GetText("_#0950", "Voir la requête")
        Me.btn_OK.Text = g_Local.GetText("_#0368", "OK")
    End Sub

    Public Sub Formulaire_Configurer(ByVal p_Mode As eModeSaisie)

        _ModeSaisie = p_Mode
        If _ModeSaisie = eModeSaisie.Consultation Then
            Me.btn_OK.Visible = False
            Me.btn_TesterSyntaxe.Visible = False
            Me.btn_Annuler.Text = g_Local.GetText("_#0367", "Fermer")
            ' Centres the box by integer division: a 600-wide form with a 500-wide box gives Left
            ' = 50.
            Me.txt_ComplementSelect.Left = (Me.Width - Me.txt_ComplementSelect.Width) \ 2
            Me.txt_ComplementSelect.ReadOnly = True
        Else
            Me.btn_OK.Visible = True
            Me.btn_TesterSyntaxe.Visible = True
            Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        End If
        Me.btn_AfficherRequete.Visible = False
        ' The text box is filled only here, so Chaine_SQL must be set before this call.
        Me.txt_ComplementSelect.Text = _Chaine_SQL
        _FormulaireCharge = True
    End Sub

    Private Function Formulaire_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        ' Unchanged text skips the prompt but is still syntax-tested before the close is accepted.
        If p_Confirmer = True AndAlso Me.txt_ComplementSelect.Text <> _Chaine_SQL Then
            If MsgBox("Enregistrer les modifications ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "") <> MsgBoxResult.Yes Then
                ' Declining reuses the escape flag, so OnClosing closes with Abort instead of
                ' cancelling.
                _Btn_Escape_clic = True
                Return False
            End If
        End If
        ' Tester la syntaxe SQL :
        If _App_Synchro.Tester_Syntaxe_Traitement(Me.txt_ComplementSelect.Text) = True Then
            _Chaine_SQL = Me.txt_ComplementSelect.Text
            Return True
        Else
            MsgBox(g_Local.GetText("_#0768", "Syntaxe incorrecte.") & vbCrLf & vbCrLf & _App_Synchro.ErrorMsg, MsgBoxStyle.Critical, "")
            Return False
        End If

    End Function

    Private Sub Action_Tester_Syntaxe()

        Dim l_Titre As String
        Dim l_Msg As String
        Dim l_Resultat As Boolean

        ' Tester la syntaxe SQL :
        l_Titre = g_Local.GetText("_#0867", "Test de syntaxe SQL.")
        l_Msg = ""
        ' The wait cursor covers only the test call. The result is shown, but _Chaine_SQL is not
        ' updated.
        Cursor.Current = Cursors.WaitCursor
        l_Resultat = _App_Synchro.Tester_Syntaxe_Traitement(Me.txt_ComplementSelect.Text)
        Cursor.Current = Cursors.Default
        Me.BringToFront()
        If l_Resultat = True Then
            MsgBox(g_Local.GetText("_#0767", "Syntaxe correcte."), MsgBoxStyle.Information, l_Titre)
        Else
            MsgBox(g_Local.GetText("_#0768", "Syntaxe incorrecte.") & vbCrLf & vbCrLf & _App_Synchro.ErrorMsg, MsgBoxStyle.Critical, l_Titre)
        End If

    End Sub

    ''' <summary>
    ''' btn_AfficherRequete is hidden by Formulaire_Configurer in both modes.
    ''' </summary>
    Private Sub Action_Afficher_Requete()

        Dim l_Titre As String
        Dim l_Msg As String
        Dim l_Fonction As String

        ' Afficher votre requête SQL :
        l_Titre = g_Local.GetText("_#0868", "Requête SQL")
        l_Fonction = ""
        l_Msg = ""
        Me.BringToFront()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(l_Msg)
        MsgBox(l_Msg, MsgBoxStyle.Information, l_Titre)

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' OK skips the prompt, but the close still runs the syntax test and may be cancelled.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Closes with Abort without testing or saving, including read-only mode, where this button
        ' is labelled Fermer.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub btn_TesterSyntaxe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterSyntaxe.Click
        Action_Tester_Syntaxe()
    End Sub

    Private Sub btn_AfficherRequete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AfficherRequete.Click
        Action_Afficher_Requete()
    End Sub

End Class
