''' <summary>
''' Shows a list of names taken from data rows that have "nom" and "fichier" columns, and lets the
''' user open, save or rename one of them. The caller sets the public fields such as _Titre and
''' _LabelText, then calls Formulaire_Configurer. That method fills the list and sets up the
''' controls for one of three modes. When OK is confirmed, btn_OK_Click checks the input for that
''' mode and stores the result in _Nom, _Fichier, _Aff_General and _Aff_Detail_Societe, then sets
''' _Btn_OK_clic. OnClosing turns that flag into DialogResult.OK, and every other way of closing
''' gives Abort.
''' </summary>
Public Class frmDialogNomCubeListe

    ''' <summary>
    ''' Only a btn_OK_Click that reaches its end sets this flag, and OnClosing reads it to choose
    ''' between OK and Abort.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Mode_Ecriture As Boolean = False
    Private _Mode_Renommage As Boolean = False
    Private _Rows As System.Data.DataRow()
    Public _Titre As String = ""
    Public _LabelText As String = ""
    Public _Nom As String = ""
    Public _Fichier As String = ""
    Public _Voir_Option_General_Societe As Boolean = False
    Public _Aff_General As Boolean = True
    Public _Aff_Detail_Societe As Boolean = True

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape closes with Abort because the OK flag is still unset. Enter runs the same checks
        ' as the OK button, so input that is rejected leaves the dialog open.
        If e.KeyCode = Keys.Escape Then
            Me.Close()

        ElseIf e.KeyCode = Keys.Enter Then
            Me.btn_OK.Focus()
            Me.btn_OK_Click(Me, e)
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' DialogResult is replaced on every close, so a value set anywhere else is lost and only
        ' the OK button path produces OK.
        If _Btn_OK_clic Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            _Btn_OK_clic = False ' the dialog may be shown again (a name that exists, not replaced)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If

    End Sub

    Public Sub Formulaire_Configurer(ByVal p_Ecriture As Boolean, ByVal p_Renommage As Boolean, _
            ByVal p_Defaut As String, ByVal p_Rows As System.Data.DataRow())

        Dim l_Index As Integer = -1
        Dim l_int As Integer
        Dim l_DataRow As DataRow

        ' _Titre is read just after this, so the caller must set it, and _LabelText, before
        ' calling.
        Formulaire_Localiser()

        Me.Text = _Titre
        _Mode_Ecriture = p_Ecriture
        _Mode_Renommage = p_Renommage
        _Nom = p_Defaut
        _Rows = p_Rows

        Me.lis_Noms.Items.Clear()

        For Each l_DataRow In p_Rows
            l_int = Me.lis_Noms.Items.Add(l_DataRow("nom"))
            ' The match ignores case, so a default of "Ventes" selects a row named "VENTES". If
            ' several rows match, the last one is selected. With no match the index stays -1 and
            ' nothing is selected.
            If String.Compare(CType(l_DataRow("nom"), String), p_Defaut, True) = 0 Then l_Index = l_int
        Next
        Me.lis_Noms.SelectedIndex = l_Index

        ' Rename is tested first, so when both flags are true the dialog acts as rename.
        If p_Renommage Then
            'Renommage
            lbl_affectation.Visible = False
            chk_General.Visible = False
            chk_Detail_Societe.Visible = False
            txt_Nom.Visible = True
            txt_Nom.LabelText = _LabelText
            txt_Nom.BoxText = p_Defaut
            txt_Nom.Select()
            txt_Nom.Focus()
            txt_Nom.SelectAll()
            Me.btn_OK.Text = g_Local.GetText("_#0802", "Renommer")
            Me.Height = Me.lis_Noms.Height + Me.txt_Nom.Height + Me.btn_OK.Height + 100

        ElseIf p_Ecriture Then
            'Enregistrer
            If _Voir_Option_General_Societe = False OrElse Not g_AppLayer.Registry_Srv_Option_GRC Then
                'Option désaffectée ou inactive :
                lbl_affectation.Visible = False
                ' With the checkboxes hidden, forcing General on makes the "at least one option"
                ' check in btn_OK_Click pass.
                chk_General.Visible = False
                chk_Detail_Societe.Visible = False
                chk_General.Checked = True
                chk_Detail_Societe.Checked = False
            Else
                'Option affectée et active :
                lbl_affectation.Visible = True
                chk_General.Visible = True
                chk_Detail_Societe.Visible = True
                ' Restores the choices the caller stored from an earlier save.
                chk_General.Checked = _Aff_General
                chk_Detail_Societe.Checked = _Aff_Detail_Societe
            End If

            txt_Nom.Visible = True
            txt_Nom.LabelText = _LabelText
            txt_Nom.BoxText = p_Defaut
            txt_Nom.Select()
            txt_Nom.Focus()
            txt_Nom.SelectAll()
            Me.btn_OK.Text = g_Local.GetText("_#0824", "Enregistrer")

        Else
            'Ouvrir
            lbl_affectation.Visible = False
            chk_General.Visible = False
            chk_Detail_Societe.Visible = False
            txt_Nom.Visible = False
            Me.btn_OK.Text = g_Local.GetText("_#0825", "Ouvrir")
            Me.Width = Me.lis_Noms.Width + 30
            Me.Height = Me.lis_Noms.Height + Me.btn_OK.Height + 80
        End If

    End Sub

    Private Sub Formulaire_Localiser()

        Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

        lbl_affectation.Text = g_Local.GetText("_#0827", "Présenter ce modèle dans") & " :"
        chk_General.Text = g_Local.GetText("_#0828", "La liste générale")
        chk_Detail_Societe.Text = g_Local.GetText("_#0829", "La liste d'un détail société")

    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim l_DataRow As DataRow

        If _Mode_Renommage Then
            ' Characters that are not allowed become "_", and dots, which the validator keeps,
            ' become "_" here too. So "a.b/c" gives "a_b_c". An empty box gives an empty _Nom and
            ' is not rejected.
            _Nom = f_Valider_NomFichier(txt_Nom.BoxText)
            _Nom = _Nom.Replace(".", "_")
        ElseIf _Mode_Ecriture Then
            If Not chk_General.Checked AndAlso Not chk_Detail_Societe.Checked Then
                MsgBox(g_Local.GetText("_#0830", "Au moins une des options de présentation doit être cochée."), _
                        MsgBoxStyle.Exclamation, Me.Text)
                chk_General.Focus()

                Exit Sub
            End If

            _Nom = f_Valider_NomFichier(txt_Nom.BoxText)
            _Nom = _Nom.Replace(".", "_")
            _Aff_General = chk_General.Checked
            _Aff_Detail_Societe = chk_Detail_Societe.Checked
        Else
            ' In open mode, the file comes from the first row whose "nom" matches the selected
            ' item, ignoring case.
            _Nom = CStr(lis_Noms.SelectedItem)

            _Fichier = ""
            For Each l_DataRow In _Rows
                If String.Compare(CType(l_DataRow("nom"), String), _Nom, True) = 0 Then
                    _Fichier = CStr(l_DataRow("fichier"))
                    Exit For
                End If
            Next

            ' If no row matched, or its "fichier" value is empty, the dialog stays open and the OK
            ' flag is not set.
            If _Fichier.Length = 0 Then
                MsgBox("internal error - Nom fichier non trouvé")

                Exit Sub
            End If
        End If

        _Btn_OK_clic = True

        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.Close()
    End Sub

    Private Sub lis_Noms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Noms.Click

        ' Copies the clicked name into the text box, so a save or rename can reuse a name that
        ' already exists.
        txt_Nom.BoxText = CStr(lis_Noms.SelectedItem)

        If _Mode_Ecriture Then
            txt_Nom.Select()
            txt_Nom.Focus()
            txt_Nom.SelectAll()
        End If

    End Sub

    Private Sub lis_Noms_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Noms.DoubleClick
        ' Only the write flag is tested here. In rename mode without that flag, a double-click
        ' confirms the rename using the text box.
        If _Mode_Ecriture Then
            'Rien
        Else
            btn_OK_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character that is not allowed with "_", one for one, so the length never
    ''' changes. For example, "a/b*c" gives "a_b_c".
    ''' </summary>
    Public Function f_Valider_NomFichier(ByVal p_NomFichier As String) As String
        Dim l_Char As Char
        Dim l_Chaine As String = ""
        Dim i As Integer

        For i = 0 To p_NomFichier.Length - 1
            l_Char = p_NomFichier.Chars(i)
            If l_Char Like "[A-Z]" Then
                'OK
            ElseIf l_Char Like "[a-z]" Then
                'OK
            ElseIf l_Char Like "[0-9]" Then
                'OK
            ElseIf l_Char Like "[ '!#$%&()+,;=@{}~`._-]" Then
                'OK
            ElseIf l_Char Like "[[]" Then
                'OK
            ElseIf l_Char Like "[]]" Then
                'OK
            ElseIf l_Char Like "[àéèêïîôùû]" Then
                'OK
            Else
                l_Char = "_"c
            End If
            l_Chaine = l_Chaine & l_Char
        Next

        Return l_Chaine

    End Function

End Class
