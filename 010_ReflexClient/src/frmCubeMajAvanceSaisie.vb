' A Windows Forms dialog for entering a value expression and an optional condition for one
' configurable column of a cube table. Formulaire_Configurer must run before the form is shown: it
' builds the cube object that the syntax-test and query-preview buttons later depend on, and fills
' the column list. The user can add column names to either text box by double-click or by drag and
' drop. The last text box clicked decides where a double-click inserts. On closing, the form sets
' the dialog result, and a refused save keeps it open.
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.GuiLayer
Imports ReflexClient.AppLayer

Public Class frmCubeMajAvanceSaisie

#Region "Propriétés"
    ' Propriétés du formulaire
    Private _oBag As claBag
    Private _App_cube As claAppCubeAbstract
    Private _TypeCube As eTypeCube
    Private _NomCol As String

    ''' <summary>
    ''' Set when a drag starts from the column list; the shown code never reads it.
    ''' </summary>
    Private _DragObjectName As String = ""
    ''' <summary>
    ''' Target of a double-click insertion: 0 means the value box, 1 means the condition box. It
    ''' starts at 1, so inserts go to the condition until the value box is clicked.
    ''' </summary>
    Private _Text_Clic As Integer = 1
    ''' <summary>
    ''' Lets OnClosing tell a close from the OK button apart from one from the title bar or the
    ''' system menu.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Set by Escape and by the Cancel button so that OnClosing skips the save and returns Abort.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False

#End Region

#Region "Constructeur"

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()

    End Sub

#End Region

#Region "Evènements"
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode

            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()

        End Select
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' A cancelled close ends with DialogResult Abort and nothing is saved.
        If _Btn_Escape_clic Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        Else
            ' Confirmation is asked only when the close did not come from OK. If the save fails,
            ' the OK flag is cleared and the close is cancelled, so a later title-bar close asks
            ' again.
            If Formulaire_Saisie_Enregistrer(Not _Btn_OK_clic) Then
                Me.DialogResult = DialogResult.OK
            Else
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Fonctions de construction du formulaire"
    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0925", "Requête")
        lbl_Valeur.Text = g_Local.GetText("_#0619", "Valeur")
        lbl_Condition.Text = g_Local.GetText("_#0915", "Condition")
        btn_AfficherRequete.Text = g_Local.GetText("_#0950", "Voir la requête")
        btn_TesterSyntaxe.Text = g_Local.GetText("_#0865", "Tester la syntaxe")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub
    Private Sub Formulaire_Initialiser()

    End Sub
    Public Function Formulaire_Configurer(ByVal p_oBag As claBag, _
                                          ByVal p_TypeCube As eTypeCube, _
                                          ByVal p_NomCol As String) As Boolean

        _oBag = p_oBag
        _TypeCube = p_TypeCube
        _NomCol = p_NomCol

        Formulaire_Localiser()

        ' Any failure to create the cube makes the method return False before the list is filled.
        ' The caller should then not show the form.
        _App_cube = claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)

        If _App_cube Is Nothing Then Return False

        Dim list As ArrayList

        list = _App_cube.Get_ColumnList_TableCube

        lis_Colonnes.Items.AddRange(list.ToArray)

        ' The cube's table name is passed as the argument for the %1 marker in the localized
        ' label.
        lbl_Colonnes.Text = g_Local.GetText("_#0866", "Table %1", _App_cube.NomTableCube)

        Return True
    End Function
    Private Function Formulaire_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        Return True
    End Function
    Private Sub Action_Tester_Syntaxe()
        Dim Titre As String = g_Local.GetText("_#0867", "Test de syntaxe SQL.")
        Dim Ok As Boolean

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The wait cursor covers only the test call. The form is then brought to the front again
        ' so the message box shows above it.
        Ok = _App_cube.Test_Syntaxe_Colonne_Configurable(_NomCol, txt_Valeur.Text, txt_Condition.Text, eDemandeRequeteSQL.renvoyer_Count)
        Windows.Forms.Cursor.Current = Cursors.Default

        Me.BringToFront()

        If Ok = True Then
            MsgBox(g_Local.GetText("_#0767", "Syntaxe correcte."), MsgBoxStyle.Information, Titre)
        Else
            ' The cube's error text is added below a blank line to explain the failure.
            MsgBox(g_Local.GetText("_#0768", "Syntaxe incorrecte.") & vbCrLf & vbCrLf & _App_cube.ErrorMsg, MsgBoxStyle.Critical, Titre)
        End If
    End Sub
    Private Sub Action_Afficher_Requete()
        Dim Titre As String = g_Local.GetText("_#0868", "Requête SQL")
        Dim Ok As Boolean
        Dim Sql As String

        ' The result is ignored. The last request built by the cube is shown whether or not the
        ' test succeeded.
        Ok = _App_cube.Test_Syntaxe_Colonne_Configurable(_NomCol, txt_Valeur.Text, txt_Condition.Text, eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete)
        Sql = _App_cube.LastRequest
        MsgBox(Sql, MsgBoxStyle.Information, Titre)

    End Sub

    ''' <summary>
    ''' Inserts the text at the caret, not over any selection, and adds a trailing space unless the
    ''' text ends with a line break. For example, with "A = B" and the caret at 2, inserting "COL"
    ''' gives "A COL = B" with the caret at 6.
    ''' </summary>
    Private Sub Action_Inserer_Texte(ByRef p_TextBox As TextBox, ByVal p_Texte As String)
        Dim Part1 As String
        Dim Part2 As String
        Dim PartX As String

        If p_Texte.EndsWith(vbCrLf) Then
            PartX = p_Texte
        Else
            PartX = p_Texte & " "
        End If

        ' The text is split at SelectionStart, so any selected text stays in Part2 and is kept.
        Part1 = p_TextBox.Text.Substring(0, p_TextBox.SelectionStart)
        Part2 = p_TextBox.Text.Substring(p_TextBox.SelectionStart)

        With p_TextBox
            .Text = Part1 & PartX & Part2
            .SelectionStart = Part1.Length + PartX.Length
            .SelectionLength = 0
            .ScrollToCaret()
            .Focus()
        End With
    End Sub

#End Region

#Region "Evènements des contrôles"

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub btn_TesterSyntaxe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterSyntaxe.Click
        Action_Tester_Syntaxe()
    End Sub

    Private Sub btn_AfficherRequete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AfficherRequete.Click
        Action_Afficher_Requete()
    End Sub

    Private Sub lis_Colonnes_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lis_Colonnes.DoubleClick
        ' A double-click on empty space leaves SelectedItem unset, so nothing is inserted.
        If lis_Colonnes.SelectedItem Is Nothing Then Exit Sub

        If _Text_Clic = 0 Then
            Me.Action_Inserer_Texte(txt_Valeur, lis_Colonnes.SelectedItem.ToString)
        Else
            Me.Action_Inserer_Texte(txt_Condition, lis_Colonnes.SelectedItem.ToString)
        End If
    End Sub

    Private Sub txt_Valeur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Valeur.Click
        _Text_Clic = 0
    End Sub

    Private Sub txt_Condition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Condition.Click
        _Text_Clic = 1
    End Sub

    Private Sub lis_colonnes_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lis_Colonnes.MouseDown
        If lis_Colonnes.SelectedItem Is Nothing Then Exit Sub

        _DragObjectName = "lis_colonnes"
        ' The drag starts only on a single left click, so the second click of a double-click still
        ' reaches the DoubleClick handler.
        If e.Button = MouseButtons.Left And e.Clicks = 1 Then
            lis_Colonnes.DoDragDrop(lis_Colonnes.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub

    Private Sub txt_Valeur_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Valeur.DragDrop
        Dim _text As String

        _text = e.Data.GetData(DataFormats.Text).ToString
        Action_Inserer_Texte(txt_Valeur, _text)
    End Sub

    Private Sub txt_Valeur_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Valeur.DragEnter
        ' Only text data is accepted, which matches what the DragDrop handler reads.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txt_Condition_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Condition.DragDrop
        Dim _text As String

        _text = e.Data.GetData(DataFormats.Text).ToString
        Action_Inserer_Texte(txt_Condition, _text)
    End Sub

    Private Sub txt_Condition_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Condition.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

End Class
