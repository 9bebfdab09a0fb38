' Provides a modal editor for a free-text SQL selection complement that belongs either to a cube
' window or to a list window, depending on which Formulaire_Configurer overload is called before
' the dialog is shown. The chosen owner's current complement fills the text box, and its column
' names fill the list; columns can be inserted at the caret by double-click or drag-and-drop.
' Testing the syntax or showing the query briefly stores the edited text in the owner, runs the
' owner's own loader in a special request mode, then puts the old value back. On close, Escape or
' Annuler returns Abort without saving; any other close writes the text back to the owner and
' returns OK.
Option Explicit On
Option Strict On

#Region "Namespaces"
#End Region
Public Class frmCubeFiltreAvance
#Region "Variables locales"
    ''' <summary>
    ''' Set to True at the end of either Formulaire_Configurer overload.
    ''' </summary>
    Dim _FormulaireCharge As Boolean = False
    Dim _frmCube As frmCube
    Dim _frmListe As frmListe
    ''' <summary>
    ''' Routes every read and write to the cube owner when True, otherwise to the list owner; only
    ''' the matching one of _frmCube and _frmListe is assigned.
    ''' </summary>
    Dim _Contexte_Cube As Boolean = False
    ''' <summary>
    ''' Passed, negated, to Formulaire_Saisie_Enregistrer during OnClosing.
    ''' </summary>
    Dim _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Checked first in OnClosing, so a close started by Escape or Annuler skips saving entirely.
    ''' </summary>
    Dim _Btn_Escape_clic As Boolean = False
    Dim _DragObjectName As String = ""
#End Region
#Region "Constructeur"
    Public Sub New()
        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez tout code d'initialisation après l'appel InitializeComponent().
        Formulaire_Initialiser()

    End Sub
#End Region
#Region "Interception de touches clavier"
    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                ' Interception de la touche "Echap"
                _Btn_Escape_clic = True
                Me.Close()
                Exit Select

            ' Cube context only, because _frmCube stays Nothing when the dialog is configured for
            ' a list.
            Case Keys.F12
                ' F12 : "Secret 12"
                If _Contexte_Cube Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(_frmCube._App_Cube.LastRequest)
                    MsgBox(_frmCube._App_Cube.LastRequest)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Only Escape and Annuler set the escape flag, so any other close, including the title-bar X,
    ''' falls through to saving.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Indique si le clic sur le bouton de fermeture de la fenetre a ete effectue par l'utilisateur.

        If _Btn_Escape_clic Then
            ' Alt+F4 ou Echap : On rejette toute modification.
            Me.DialogResult = DialogResult.Abort
            Exit Sub
        End If

        ' Formulaire_Saisie_Enregistrer returns True in both branches, so this path sets OK and
        ' the cancel below is not reached.
        If Formulaire_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            ' Validation de la saisie
            Me.DialogResult = DialogResult.OK
            ' Ok
            Exit Sub
        End If

        ' Echec de validation de la saisie.
        ' Penser a remettre le flag, car ce type de clic n'est possible que sur le bouton X 
        _Btn_OK_clic = False
        e.Cancel = True
    End Sub
#End Region
#Region "Actions sur formulaire"
    Private Sub Formulaire_Initialiser()
        ' Actions réalisées obligatoirement AVANT la boucle de restauration de la position et taille de fenêtre
        ' -----------------------------------------------------------------------------------------------------

        Me.Formulaire_Localiser()

    End Sub
    Private Sub Formulaire_Localiser()
        Me.Text = [Global].g_Local.GetText("_#0864", "Complément de sélection")
        btn_TesterSyntaxe.Text = [Global].g_Local.GetText("_#0865", "Tester la syntaxe")
        btn_AfficherRequete.Text = [Global].g_Local.GetText("_#0950", "Voir la requête")
        btn_OK.Text = [Global].g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = [Global].g_Local.GetText("_#0426", "Annuler")
    End Sub
    ''' <summary>
    ''' Must be called before the dialog is shown; the text box, column list and label stay empty
    ''' until one overload runs.
    ''' </summary>
    Public Overloads Sub Formulaire_Configurer(ByVal p_frmCube As frmCube)
        ' Formulaire configuré pour l'utilisation dans le contexte des Cubes

        ' Reférences au cube
        _frmCube = p_frmCube

        ' La fenetre "Filtres avancés" reprend l'icone de la fenetre "Cube"
        Me.Icon = _frmCube.Icon

        ' Divers
        _Contexte_Cube = True
        txt_ComplementSelect.Text = _frmCube._Win_Cube._Config_Filtre_ComplementSQL

        ' Zone "Champs disponibles"
        Dim cols As ArrayList = _frmCube._App_Cube.Get_ColumnList_TableCube()
        ' AddRange appends, so calling a Formulaire_Configurer overload twice would list each
        ' column twice.
        lis_Colonnes.Items.AddRange(cols.ToArray())
        lbl_Colonnes.Text = [Global].g_Local.GetText("_#0866", "Table %1", _frmCube._App_Cube.NomTableCube)

        ' Initialisation du formulaire terminee
        _FormulaireCharge = True
    End Sub
    Public Overloads Sub Formulaire_Configurer(ByVal p_frmListe As frmListe)
        ' Formulaire configuré pour l'utilisation dans le contexte des Listes

        ' Références à la liste
        _frmListe = p_frmListe

        ' La fenetre "Filtres avancés" reprend l'icone de la fenetre "Liste"
        Me.Icon = _frmListe.Icon

        ' Divers
        _Contexte_Cube = False
        txt_ComplementSelect.Text = _frmListe._FiltreAvance

        ' Zone "Champs disponibles"
        Dim cols As ArrayList = _frmListe.Switch_Get_ColumnList()
        lis_Colonnes.Items.AddRange(cols.ToArray())
        lbl_Colonnes.Text = [Global].g_Local.GetText("_#0866", "Table %1", _frmListe.Switch_Get_NomTableBase())

        ' Initialisation du formulaire terminee
        _FormulaireCharge = True
    End Sub
    ''' <summary>
    ''' Writes the text box unchanged to whichever owner _Contexte_Cube selects and reports success.
    ''' </summary>
    Private Function Formulaire_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        ' Enregistrement du complément de select
        If _Contexte_Cube Then
            _frmCube._Win_Cube._Config_Filtre_ComplementSQL = txt_ComplementSelect.Text
        Else
            _frmListe._FiltreAvance = txt_ComplementSelect.Text
        End If

        ' Sauvegarde effectuée avec succes
        Return True
    End Function
#End Region
#Region "Actions sur boutons"
    ''' <summary>
    ''' The owner's loader reads its stored complement, so the edited text is stored temporarily,
    ''' the loader runs in renvoyer_Count mode, and the previous value is restored; the owner's
    ''' filter only really changes when the dialog closes with OK.
    ''' </summary>
    Private Sub Action_Tester_Syntaxe()
        Dim strTitre As String = [Global].g_Local.GetText("_#0867", "Test de syntaxe SQL.")
        Dim ComplementSelectSQL_OLD As String = ""
        Dim ComplementSelectSQL_NEW As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim ReponseOK As Boolean
        If _Contexte_Cube Then
            ComplementSelectSQL_OLD = _frmCube._Win_Cube._Config_Filtre_ComplementSQL
            _frmCube._Win_Cube._Config_Filtre_ComplementSQL = txt_ComplementSelect.Text
            ReponseOK = _frmCube.Cube_Charger_Dataset_Donnees(StorageArea.eDemandeRequeteSQL.renvoyer_Count)
            _frmCube._Win_Cube._Config_Filtre_ComplementSQL = ComplementSelectSQL_OLD
            ' The owner fills _Msg_Test_Syntaxe during the load; it is shown only when the test
            ' fails.
            ComplementSelectSQL_NEW = _frmCube._Msg_Test_Syntaxe
        Else
            ComplementSelectSQL_OLD = _frmListe._FiltreAvance
            _frmListe._FiltreAvance = txt_ComplementSelect.Text
            ReponseOK = _frmListe.Liste_Remplir_Dataset(False, StorageArea.eDemandeRequeteSQL.renvoyer_Count)
            _frmListe._FiltreAvance = ComplementSelectSQL_OLD
            ComplementSelectSQL_NEW = _frmListe._Msg_Test_Syntaxe
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.BringToFront()
        If ReponseOK Then
            MsgBox([Global].g_Local.GetText("_#0767", "Syntaxe correcte."), MsgBoxStyle.Information, strTitre)
        Else
            MsgBox([Global].g_Local.GetText("_#0768", "Syntaxe incorrecte.") & vbCrLf & vbCrLf & ComplementSelectSQL_NEW, MsgBoxStyle.Critical, strTitre)
        End If
    End Sub
    ''' <summary>
    ''' Same store-run-restore sequence as the syntax test, but in
    ''' RequeteCube_SeulementAfficherRequete mode, so the owner's _Msg_Test_Syntaxe holds the query
    ''' text, which is then copied to the clipboard and displayed.
    ''' </summary>
    Private Sub Action_Afficher_Requete()
        Dim strTitre As String = [Global].g_Local.GetText("_#0868", "Requête SQL")
        Dim ComplementSelectSQL_OLD As String = ""
        Dim ComplementSelectSQL_NEW As String = ""
        If _Contexte_Cube Then
            ComplementSelectSQL_OLD = _frmCube._Win_Cube._Config_Filtre_ComplementSQL
            _frmCube._Win_Cube._Config_Filtre_ComplementSQL = txt_ComplementSelect.Text
            Dim ReponseOK As Boolean = _frmCube.Cube_Charger_Dataset_Donnees(StorageArea.eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete)
            _frmCube._Win_Cube._Config_Filtre_ComplementSQL = ComplementSelectSQL_OLD
            ComplementSelectSQL_NEW = _frmCube._Msg_Test_Syntaxe
        Else
            ComplementSelectSQL_OLD = _frmListe._FiltreAvance
            _frmListe._FiltreAvance = txt_ComplementSelect.Text
            _frmListe.Liste_Remplir_Dataset(False, StorageArea.eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete)
            _frmListe._FiltreAvance = ComplementSelectSQL_OLD
            ComplementSelectSQL_NEW = _frmListe._Msg_Test_Syntaxe
        End If
        Me.BringToFront()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(ComplementSelectSQL_NEW)
        MsgBox(ComplementSelectSQL_NEW, MsgBoxStyle.Information, strTitre)
    End Sub
    ''' <summary>
    ''' Inserts at the caret and adds a trailing space unless the text already ends with CrLf.
    ''' Example: text "a = 1" with the caret at 0 and p_Texte "cub.X" gives "cub.X a = 1" with the
    ''' caret left at 6.
    ''' </summary>
    Private Sub Action_Inserer_Texte(ByVal p_Texte As String)
        Dim strSelectionStart As String
        Dim strSelectionEnd As String
        Dim strTexte As String
        If p_Texte.EndsWith(ControlChars.CrLf) Then
            strTexte = p_Texte
        Else
            strTexte = p_Texte + " "
        End If
        ' The split uses SelectionStart only, so any selected text is kept after the insertion
        ' rather than replaced.
        strSelectionStart = txt_ComplementSelect.Text.Substring(0, txt_ComplementSelect.SelectionStart)
        strSelectionEnd = txt_ComplementSelect.Text.Substring(txt_ComplementSelect.SelectionStart)
        With txt_ComplementSelect
            .Text = strSelectionStart + strTexte + strSelectionEnd
            ' Décalage et déselection de texte apres insertion de texte
            .SelectionStart = strSelectionStart.Length + strTexte.Length
            .SelectionLength = 0
            .ScrollToCaret()
            .Focus()
        End With
    End Sub
#End Region
#Region "Evenements sur boutons"
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub
    Private Sub btn_TesterSyntaxe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TesterSyntaxe.Click
        Me.Action_Tester_Syntaxe()
    End Sub
    Private Sub btn_AfficherRequete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AfficherRequete.Click
        Me.Action_Afficher_Requete()
    End Sub
    Private Sub lis_Colonnes_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Colonnes.DoubleClick
        If lis_Colonnes.SelectedItem IsNot Nothing Then
            ' The "cub." prefix is added in both the cube and the list context.
            Me.Action_Inserer_Texte("cub." & lis_Colonnes.SelectedItem.ToString)
        End If
    End Sub
#End Region
#Region "Evenements Drag and Drop"
    Private Sub lis_colonnes_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lis_Colonnes.MouseDown
        If lis_Colonnes.SelectedItem IsNot Nothing Then
            _DragObjectName = "lis_colonnes"
            ' Only a single left click starts a drag; the second click of a double-click has
            ' Clicks = 2, so the DoubleClick insertion still fires.
            If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 1 Then
                lis_Colonnes.DoDragDrop(lis_Colonnes.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub txt_ComplementSelect_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_ComplementSelect.DragDrop
        ' Dropped text goes in at the text box's current caret, not at the drop point, and gets
        ' the same "cub." prefix as a double-click.
        Me.Action_Inserer_Texte("cub." & e.Data.GetData(DataFormats.Text).ToString)
    End Sub
    Private Sub txt_ComplementSelect_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_ComplementSelect.DragEnter
        ' Only text data is accepted, and it is always a Copy, so the column stays in the list
        ' even though the source also allows Move.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

End Class
'End of File
