' Implements a modal picker that lets the user tick codes, or labels, from a one-table DataSet and
' writes the result back into a filter text box. The caller fills the public fields, then calls
' Formulaire_Configurer. That call parses the box's current text, adds a boolean select column
' marking the matching rows, builds the grid and applies the filters. Clicks toggle that column.
' OK, Enter or a double click on a data cell rebuilds the text from the ticked rows and keeps any
' pattern entries from the original text. The text holds include entries joined by semicolons,
' optionally followed by the <> separator and the exclude entries, and is capped at 256
' characters.
Imports CalreVo.Controls
Imports CalreVo.Kernel

Public Class frmPickerCodeLib

    ''' <summary>
    ''' Source list; its first table must expose code and libelle columns, and it receives the
    ''' select column added at configuration.
    ''' </summary>
    Public ds_ListeCodes As DataSet

    ''' <summary>
    ''' Used both as the grid table style MappingName and to switch on the NAF revision filter.
    ''' </summary>
    Public _DataTableName As String = ""
    ''' <summary>
    ''' Fixed RowFilter expression applied before the revision and filter-bar conditions are added.
    ''' </summary>
    Public _FiltreGrille As String = ""
    ''' <summary>
    ''' Read at configuration for its label and current text, and overwritten on a successful save.
    ''' </summary>
    Public _TextBox As VSTextBox
    Public _SelectionMultiplePermise As Boolean = False
    ''' <summary>
    ''' When True, rows are matched and saved by libelle instead of code.
    ''' </summary>
    Public _SelectionLibelle As Boolean = False
    Public _Titre_Colonne_Code As String = ""
    Public _Titre_Colonne_Libelle As String = ""
    Public _Largeur_Colonne_Code As Integer = 70
    Public _Type_Colonne_Code As eTextBoxColumnType = eTextBoxColumnType.Text

    Public _Code_Choisi() As String
    Public _Libelle_Choisi() As String
    ''' <summary>
    ''' Set when the Actualiser button saves without closing the form.
    ''' </summary>
    Public _Ajouter As Boolean = False

    ''' <summary>
    ''' View over the first table; every grid row index used in this form is a position in this
    ''' view, not in the table.
    ''' </summary>
    Private dv_ListeCodes As DataView
    ''' <summary>
    ''' Stays False until configuration ends, so the revision combo's index change during setup does
    ''' not filter a view that does not exist yet.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' Any entry holding one of these characters is a pattern or a range rather than a literal
    ''' value, so it is never matched to a row and is carried through saves unchanged.
    ''' </summary>
    Private _OperateursFiltre As Char() = {"<"c, ">"c, ":"c, "*"c, "%"c}
    ''' <summary>
    ''' View index of the row last toggled in single mode, or -1 when none; reset on every refilter
    ''' because view positions then change.
    ''' </summary>
    Private _CurrentRowSelected As Integer = -1
    Private _CodeOrigine As String = ""
    ''' <summary>
    ''' Text before and after the separator in the box at load time; the exclude part has its extra
    ''' separators replaced by semicolons.
    ''' </summary>
    Private _Filtre_Inclure_old As String = ""
    Private _Filtre_Exclure_old As String = ""
    ''' <summary>
    ''' Records which radio button the load chose; used on save to keep exclude entries that were
    ''' never shown as ticks.
    ''' </summary>
    Private _Flag_Chargement_Inclure As Boolean = False

    '
    ' Constructeur
    '
    Public Sub New()
        MyBase.New()


        InitializeComponent()

        ' Runs at construction, before the caller sets the public fields, so it only touches the
        ' tooltip and the localized texts.
        Formulaire_Initialiser()

    End Sub

    '
    ' Intialiser le formulaire principal
    '
    Private Sub Formulaire_Initialiser()

        '
        '  Configuration du ToolTip qui affiche les libellés / codes longs 'tronqués' dans la
        '  grille principale
        '
        _ToolTip.AutoPopDelay = 2000
        ' Delays are in milliseconds: the tip appears after one second and stays for two.
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        '
        '  Localisation des élèments du formulaire
        '
        Formulaire_Localiser()

    End Sub

    '
    ' Configurer le formulaire principal avant affichage
    '
    Public Sub Formulaire_Configurer()

        '
        '  Positionnement de la fenetre pour qu'elle reste dans l'ecran
        '
        Dim rec As System.Drawing.Rectangle = Screen.GetWorkingArea(Location)

        ' Clamp to the working area of the screen holding the form's location: with Left 1800,
        ' Width 300 and a right edge of 1920, Left becomes 1620. Only the right and bottom edges
        ' are checked.
        If Left + Width > rec.Right Then
            Left = rec.Right - Width
        End If

        If Top + Height > rec.Bottom Then
            Top = rec.Bottom - Height
        End If

        ' 
        '   Charger le titre : Liste des valeurs ... 
        '
        lbl_Titre.Text = g_Local.GetText("_#0646", "Liste des valeurs de : %1", New String() {_TextBox.LabelText})

        '
        '  Traiter le cas particulier où l'on est sur le paramètre NAF ou Division NAF
        '
        Select Case _DataTableName
            ' Both NAF tables get the revision combo; filling it sets SelectedIndex, which does
            ' not refilter yet because _FormulaireCharge is still False.
            Case "crmp_naf", "crmp_naf_division"
                '
                ' Ajouter un combo box pour choisir la révision à lister
                '
                Pan_Filtre.Visible = True
                Naf_Charger_ComboBox_Revision()
            Case Else
                Pan_Filtre.Visible = False
        End Select

        '
        '   Configurer le mode de saisie
        '
        Formulaire_Saisie_Charger()

        '
        '   Configurer les données du formulaire principal
        '
        Codes_InitGrille()
        ' The order matters: the loading step above adds the select column before the grid maps
        ' it, and the view created here must exist before filtering.
        Codes_ChargerListe()
        Codes_Filtrer_Liste()

        '
        '   Configurer le mode de Selection Multiple ou simple
        '
        btn_Actualiser.Visible = _SelectionMultiplePermise

        ' Zero-element arrays, not Nothing.
        ReDim _Code_Choisi(-1)
        ReDim _Libelle_Choisi(-1)

        ' Set last; from here on, combo changes refilter the list.
        _FormulaireCharge = True

    End Sub

    Private Sub Formulaire_Localiser()
        '
        '  Cette routine déclenche toute la localisation du formulaire
        '
        Me.Text = ""

        ' Default titles; a caller may replace them after construction, since the grid reads them
        ' only during configuration.
        _Titre_Colonne_Code = g_Local.GetText("_#0091", "Code", New String() {})
        _Titre_Colonne_Libelle = g_Local.GetText("_#0092", "Libellé", New String() {})

        btn_Actualiser.Text = g_Local.GetText("_#0821", "Actualiser la sélection", New String() {})
        btn_OK.Text = g_Local.GetText("_#0822", "Finir la sélection", New String() {})
        btn_Annuler.Text = g_Local.GetText("_#0367", "Fermer", New String() {})
        rad_Inclure.Text = g_Local.GetText("_#0672", "Egal à", New String() {}) & " :"
        rad_Exclure.Text = g_Local.GetText("_#0673", "Différent de", New String() {}) & " :"

    End Sub

    '
    '   Gestion de la touche Escape (Abandon de la saisie)
    '
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' When the form is shown with ShowDialog, setting DialogResult closes it, so Escape leaves
        ' the box text untouched.
        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Abort
        End If

    End Sub

    '
    ' Configurer la grille principale Liste des codes
    '
    Private Sub Codes_InitGrille()
        Dim TableStyle As New DataGridTableStyle
        ' Three elements, indexes 0 to 2: select, code and libelle.
        Dim ColumnStyles(2) As VSDataGridTextBoxColumn

        '
        '  Creation de 3 colonnes ( selection + le 2 colonnes du formulaire de codes )
        '
        For n As Integer = 0 To 2
            ' The constructor receives the column position; all three columns share one
            ' cell-format handler.
            ColumnStyles(n) = New VSDataGridTextBoxColumn(n)
            AddHandler ColumnStyles(n).CellFormat, AddressOf Codes_FormatterCellules
        Next n

        '
        '  Configuration des 3 colonnes.
        '  A noter : les styles sont appliqués par instruction With, poru gagner de la
        '            place
        '
        With gri_ListeCodes
            .CaptionText = ""
            .CaptionVisible = False
            .RowSelectionEnabled = _SelectionMultiplePermise
            .TableStyles.Add(TableStyle)
        End With

        With TableStyle
            .GridColumnStyles.AddRange(ColumnStyles)
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' Ties the style to the bound table by name, so _DataTableName must match the name of
            ' ds_ListeCodes' first table for these columns to apply.
            .MappingName = _DataTableName
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        '
        '  Configuration de la colonne SELECT
        '  C'est une colonne booléenne, absente de la barre de filtre, qui indique
        '  si la ligne est sélectionnée ou non
        '
        With ColumnStyles(0)
            .HeaderText = ""
            .MappingName = "select"
            ' Read-only: ticking goes through the LeftClick handler, which writes the underlying
            ' row, not through cell editing.
            .ReadOnly = True
            .Width = 40

            .ColumnType = eTextBoxColumnType.Boolean
            .FilterVisible = False
        End With


        '
        '  Configuration des 2 colonnes codes libellés. 
        '  Ces entetes sont localisées
        '
        With ColumnStyles(1)
            .HeaderText = _Titre_Colonne_Code
            .MappingName = "code"
            .ReadOnly = True
            .Width = _Largeur_Colonne_Code
            .ColumnType = _Type_Colonne_Code
            .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
        End With


        With ColumnStyles(2)
            .HeaderText = _Titre_Colonne_Libelle
            .MappingName = "libelle"
            .ReadOnly = True
            .Autosize = True
        End With

        '
        '  Ajustement des colonnes au contenu
        '
        gri_ListeCodes.CalcAutosize()
    End Sub

    '
    ' Charger la grille principale avec les données [d]e la grille ds_ListeCodes
    '
    Private Sub Codes_ChargerListe()
        '
        '  Creation d'un DataView pour filtrer
        '
        dv_ListeCodes = New DataView()
        ' Only the first table is used; the select column must already exist at this point.
        dv_ListeCodes.Table = ds_ListeCodes.Tables(0)

        '
        '   Chargement des données dans la grille
        '
        gri_ListeCodes.DataSource = dv_ListeCodes
        gri_ListeCodes.DataMember = ""
        grf_ListeCodes.DataGrid = gri_ListeCodes
        grf_ListeCodes.KeySensitive = True
        grf_ListeCodes.BuildFilter()
    End Sub

    '
    ' Mise en forme des lignes
    '
    Private Sub Codes_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeCodes.SetRowBrushes(e)
    End Sub

    '
    ' Gestion d'un double clic sur la grille Principale
    '
    Private Sub gri_ListeCodes_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeCodes.DoubleClick

        '
        ' Double clic sur une cellule de code ou de libellé : la sélection est validée
        '
        If (e.Column > 0) Then
            ' Column 0 is the tick box, so a double click there only toggles; any other column
            ' commits like OK.
            btn_OK_Click(sender, New EventArgs)
        End If


    End Sub

    ''' <summary>
    ''' Toggles the select flag. With several grid rows selected in multiple mode, the row at the
    ''' far end from the current row gives the state that is copied to the others. Otherwise only
    ''' the current row is flipped, after the previous tick is cleared in single mode.
    ''' </summary>
    Private Sub gri_ListeCodes_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeCodes.LeftClick
        Dim CurrentDataGridRow As DataRow
        Dim CurrentDataGridRowView As DataRowView
        Dim CurrentRowIndex As Integer
        Dim PremiereLigne As Boolean
        Dim NewStateSelect As Boolean

        ' A click on a null cell changes nothing.
        If (IsDBNull(gri_ListeCodes.Item(e.Row, e.Column))) Then Exit Sub

        '
        '   Ajoute d'un toolTip pour voir les données qui pourraient être grignottées
        '   lors de la liste
        '
        If gri_ListeCodes.CurrentRowIndex = -1 Then Exit Sub

        If e.Column > 0 Then
            ' Shows the full text of a code or label cell, which the column width may cut off.
            _ToolTip.SetToolTip(gri_ListeCodes, CStr(gri_ListeCodes.Item(e.Row, e.Column)))
        End If

        '
        '   Gestion des selectionnées ou non
        '
        If _SelectionMultiplePermise AndAlso gri_ListeCodes.GetSelection_Count > 1 Then

            ' Example: rows 2 to 5 are selected with the cursor on 5 and row 2 ticked, so the walk
            ' starts at 2, reads True, then sets 3, 4 and 5 to True. With the cursor on 2, the
            ' walk starts at 5 and copies its state back down to 2.
            If gri_ListeCodes.GetSelection_FirstRowIndex < gri_ListeCodes.CurrentRowIndex Then
                'niveau de sel supérieur à gauche
                CurrentRowIndex = gri_ListeCodes.GetSelection_FirstRowIndex
                PremiereLigne = True
                While CurrentRowIndex > -1
                    ' Indexes are view positions, so the view maps them to the right rows even
                    ' when filtered or sorted.
                    CurrentDataGridRowView = CType(dv_ListeCodes.Item(CurrentRowIndex), DataRowView)
                    CurrentDataGridRow = CurrentDataGridRowView.Row
                    If PremiereLigne Then
                        NewStateSelect = CBool(CurrentDataGridRow("select"))
                        PremiereLigne = False
                    Else
                        CurrentDataGridRow("select") = NewStateSelect
                    End If
                    ' Returns the next selected index; -1 ends the loop.
                    CurrentRowIndex = gri_ListeCodes.GetSelection_NextRowIndex(CurrentRowIndex)
                End While
            Else
                'niveau de sel supérieur à droite
                CurrentRowIndex = gri_ListeCodes.GetSelection_LastRowIndex
                PremiereLigne = True
                While CurrentRowIndex > -1
                    CurrentDataGridRowView = CType(dv_ListeCodes.Item(CurrentRowIndex), DataRowView)
                    CurrentDataGridRow = CurrentDataGridRowView.Row
                    If PremiereLigne Then
                        NewStateSelect = CBool(CurrentDataGridRow("select"))
                        PremiereLigne = False
                    Else
                        CurrentDataGridRow("select") = NewStateSelect
                    End If
                    CurrentRowIndex = gri_ListeCodes.GetSelection_PrevRowIndex(CurrentRowIndex)
                End While
            End If
        Else
            If Not _SelectionMultiplePermise Then
                ' In single mode only one row stays ticked; clearing the previous row and then
                ' flipping the current one means a second click on the same row leaves it ticked.
                If _CurrentRowSelected > -1 Then
                    'seulement uns lignes est selectionné et la select unique
                    CurrentDataGridRow = CType(dv_ListeCodes.Item(_CurrentRowSelected).Row, DataRow)
                    CurrentDataGridRow("select") = False
                Else
                    'un curseur est positionné sur la grille et aucune ligne n'est selectionnée
                    Dim CurrentDataRow As DataRow
                    ' No row was toggled since the last refilter, so any tick loaded from the box
                    ' text is cleared across the whole table, including rows hidden by the filter.
                    For Each CurrentDataRow In ds_ListeCodes.Tables(0).Rows
                        If CBool(CurrentDataRow("select")) Then
                            CurrentDataRow("select") = False
                        End If
                    Next
                End If
            End If

            'selection ou uselection du niveau courant
            CurrentDataGridRow = CType(dv_ListeCodes.Item(gri_ListeCodes.CurrentRowIndex).Row, DataRow)
            ' In multiple mode with one selected row, this flips only the current row and leaves
            ' other ticks in place.
            CurrentDataGridRow("select") = Not CurrentDataGridRow("select")
            _CurrentRowSelected = gri_ListeCodes.CurrentRowIndex
        End If

    End Sub

    Private Sub gri_ListeCodes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeCodes.KeyDown
        ' Enter commits exactly like OK.
        If e.KeyCode = Keys.Enter Then
            btn_OK_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub grf_ListeCodes_FilterChanged() Handles grf_ListeCodes.FilterChanged
        '
        '  Ici le filtre GRF_ListeCodes a changé,
        '  Chargement du gri_ListeCodes
        '
        Codes_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' Rebuilds the view's RowFilter from the fixed filter, the NAF revision and the filter bar,
    ''' each added through SqlTools.addAnd.
    ''' </summary>
    Private Sub Codes_Filtrer_Liste()

        '
        '  Ici le filtre GRF_ListeCodes a changé,
        '  Chargement du gri_ListeCodes
        '
        Dim sFiltre As String = _FiltreGrille

        '
        ' Cas particulier du Naf
        '
        Select Case _DataTableName
            Case "crmp_naf", "crmp_naf_division"
                SqlTools.addAnd(sFiltre, Naf_Construire_Filtre_Revision)
        End Select

        ' Row selection and the remembered single-mode index are view positions that go stale once
        ' the filter changes, so both are reset.
        gri_ListeCodes.UnSelectAllRows()
        _CurrentRowSelected = -1

        ' A filter bar with a syntax error is left out, so the list still shows the rows matching
        ' the other conditions.
        If Not grf_ListeCodes.SyntaxError Then
            SqlTools.addAnd(sFiltre, grf_ListeCodes.Filter())
        End If
        dv_ListeCodes.RowFilter = sFiltre
        ' Clears any sort so the view follows table order.
        dv_ListeCodes.Sort = ""

        ' Puts the cursor on the first visible row; with an empty result nothing is selected.
        If dv_ListeCodes.Count > 0 Then gri_ListeCodes.Select(0)

    End Sub

    '
    '  Gestion du format de saisie
    '
    Private Sub Formulaire_Saisie_Charger()
        ' Parses the box text into include and exclude parts, and ticks the rows whose trimmed
        ' code, or label, equals a literal entry.
        Dim ListeitemsInclude As ArrayList = New ArrayList()
        Dim SeparatorIndexPos As Integer = -1
        Dim FiltreInclureSplit() As String
        Dim FiltreExcludeSplit() As String
        Dim ValueToFind As String
        Dim IndexFiltreInclude As Integer
        Dim IndexFiltreExclude As Integer

        Dim flagListInclude As Boolean

        _Filtre_Inclure_old = ""
        _Filtre_Exclure_old = ""

        ' Only the first separator splits the text: "A;B<>C<>D" gives include "A;B" and exclude
        ' "C<>D", which becomes "C;D" below.
        SeparatorIndexPos = _TextBox.BoxText.IndexOf("<>")
        If SeparatorIndexPos > -1 Then
            '
            '  Cas d'un filtre avec un separateur délimitant Inclure et exclure
            '
            If SeparatorIndexPos > 0 Then
                _Filtre_Inclure_old = _TextBox.BoxText.Substring(0, SeparatorIndexPos)
            End If

            If SeparatorIndexPos + 2 < _TextBox.BoxText.Length Then
                _Filtre_Exclure_old = _TextBox.BoxText.Substring(SeparatorIndexPos + 2)
            End If
            _Filtre_Exclure_old = _Filtre_Exclure_old.Replace("<>", ";")

            '
            '   Cochage du bouton radio
            '
            flagListInclude = False
            ' If the include part has at least one literal entry, the Inclure radio is chosen and
            ' only those entries tick rows; literal exclude entries are then not shown and are
            ' restored on save.
            If _Filtre_Inclure_old.Length > 0 Then
                FiltreInclureSplit = _Filtre_Inclure_old.Split(CType(";", Char))
                For IndexFiltreInclude = 0 To FiltreInclureSplit.GetUpperBound(0)
                    If FiltreInclureSplit(IndexFiltreInclude).IndexOfAny(_OperateursFiltre) = -1 Then
                        ListeitemsInclude.Add(FiltreInclureSplit(IndexFiltreInclude))
                        flagListInclude = True
                    End If
                Next
            End If

            If flagListInclude Then
                rad_Inclure.Checked = True

                _Flag_Chargement_Inclure = True
            Else
                ' The include part is empty or holds only patterns, so the literal exclude entries
                ' tick rows under the Exclure radio.
                If _Filtre_Exclure_old.Length > 0 Then
                    FiltreExcludeSplit = _Filtre_Exclure_old.Split(CType(";", Char))
                    For IndexFiltreExclude = 0 To FiltreExcludeSplit.GetUpperBound(0)
                        If FiltreExcludeSplit(IndexFiltreExclude).IndexOfAny(_OperateursFiltre) = -1 Then
                            ListeitemsInclude.Add(FiltreExcludeSplit(IndexFiltreExclude))
                        End If
                    Next
                End If

                rad_Exclure.Checked = True

                _Flag_Chargement_Inclure = False
            End If
        Else
            '
            '  Option Simple sans exclusion
            '
            _Filtre_Inclure_old = _TextBox.BoxText
            If _Filtre_Inclure_old.Length > 0 Then
                FiltreInclureSplit = _Filtre_Inclure_old.Split(CType(";", Char))
                For i As Integer = 0 To FiltreInclureSplit.GetUpperBound(0)
                    If FiltreInclureSplit(i).IndexOfAny(_OperateursFiltre) = -1 Then
                        ListeitemsInclude.Add(FiltreInclureSplit(i))
                    End If
                Next
            End If

            rad_Inclure.Checked = True
            _Flag_Chargement_Inclure = True

        End If

        ' Adds the tick column; the table must not already hold a select column, since adding a
        ' duplicate name throws.
        ds_ListeCodes.Tables(0).Columns.Add("select", Type.GetType("System.Boolean"))
        For Each dr As DataRow In ds_ListeCodes.Tables(0).Rows
            If _SelectionLibelle Then
                ValueToFind = CStr(dr("libelle"))
            Else
                ValueToFind = CStr(dr("code"))
            End If
            ' The row value is trimmed but the list entries are not, so an entry with surrounding
            ' spaces matches no row.
            dr("select") = ListeitemsInclude.Contains(ValueToFind.Trim)
        Next

    End Sub

    ''' <summary>
    ''' Multiple mode merges with the pattern entries from the original text; single mode keeps only
    ''' one ticked value.
    ''' </summary>
    Private Function Formulaire_Saisie_Enregistrer() As Boolean
        If _SelectionMultiplePermise Then
            Return Saisie_Enregistrer_Multiple()
        Else
            Return Saisie_Enregistrer_Simple()
        End If
    End Function

    Private Function Saisie_Enregistrer_Simple() As Boolean
        Dim ResultatStr As String = ""
        Dim ValueStr As String

        ' Exclure prefixes the separator, so a single exclusion saves as "<>X"; with no ticked row
        ' the result is empty or just the separator.
        If rad_Exclure.Checked Then ResultatStr = "<>"

        ' Takes the first ticked row in table order, not view order, and ignores any others.
        For Each dr As DataRow In ds_ListeCodes.Tables(0).Rows
            If CBool(dr("select")) Then
                If _SelectionLibelle Then
                    ValueStr = CStr(dr("libelle"))
                Else
                    ValueStr = CStr(dr("code"))
                End If
                ResultatStr &= ValueStr.Trim
                Exit For
            End If
        Next

        ' Over 256 characters nothing is written, and False keeps the dialog open.
        If ResultatStr.Length > 256 Then
            MsgBox(g_Local.GetText("_#0823", "Le champ ne peut pas contenir plus de %1 caractères", New String() {CStr(256)}))
            Return False
        End If

        _TextBox.BoxText = ResultatStr

        Return True

    End Function
    
    ''' <summary>
    ''' Builds the box text from the pattern entries of the original text plus every ticked row,
    ''' filtered or not, placed in include or exclude by the radio button.
    ''' </summary>
    Private Function Saisie_Enregistrer_Multiple() As Boolean
        Dim ResultatStr As String = ""
        Dim ValueStr As String
        Dim ListItemInclude As ArrayList = New ArrayList()
        Dim ListItemExclude As ArrayList = New ArrayList()
        Dim FirstItem As Boolean
        Dim FiltreInclureSplit() As String
        Dim FiltreExcludeSplit() As String
        Dim i As Integer

        FirstItem = True

        ' Pattern entries have no rows, so they are copied from the load-time text into the side
        ' they came from.
        If _Filtre_Inclure_old.Length > 0 Then
            FiltreInclureSplit = _Filtre_Inclure_old.Split(CType(";", Char))
            For i = 0 To FiltreInclureSplit.GetUpperBound(0)
                If FiltreInclureSplit(i).IndexOfAny(_OperateursFiltre) > -1 Then
                    ListItemInclude.Add(FiltreInclureSplit(i))
                End If
            Next
        End If

        If _Filtre_Exclure_old.Length > 0 Then
            FiltreExcludeSplit = _Filtre_Exclure_old.Split(CType(";", Char))
            For i = 0 To FiltreExcludeSplit.GetUpperBound(0)
                If FiltreExcludeSplit(i).IndexOfAny(_OperateursFiltre) > -1 Then
                    ListItemExclude.Add(FiltreExcludeSplit(i))
                End If
            Next
        End If

        For Each dr As DataRow In ds_ListeCodes.Tables(0).Rows
            If CBool(dr("select")) Then
                If _SelectionLibelle Then
                    ValueStr = CStr(dr("libelle"))
                Else
                    ValueStr = CStr(dr("code"))
                End If

                If rad_Inclure.Checked Then
                    ListItemInclude.Add(ValueStr)
                Else
                    ListItemExclude.Add(ValueStr)
                End If
            End If
        Next

        ' Literal exclude entries were not ticked when the load chose Inclure; if Inclure is still
        ' chosen they are restored here. Example: old text "A;B*<>C" with A and D ticked gives
        ' include "B*;A;D" and exclude "C", saved as "B*;A;D<>C".
        If _Flag_Chargement_Inclure AndAlso _
           rad_Inclure.Checked AndAlso _
           _Filtre_Exclure_old.Length > 0 Then

            '
            '   Récuperer les données invisibles
            '
            FiltreExcludeSplit = _Filtre_Exclure_old.Split(CType(";", Char))
            For i = 0 To FiltreExcludeSplit.GetUpperBound(0)
                If FiltreExcludeSplit(i).IndexOfAny(_OperateursFiltre) = -1 Then
                    ListItemExclude.Add(FiltreExcludeSplit(i))
                End If
            Next
        End If

        ResultatStr = ""
        FirstItem = True
        For Each ValueStr In ListItemInclude
            If FirstItem Then
                ResultatStr &= ValueStr.Trim
                FirstItem = False
            Else
                ResultatStr = ResultatStr & ";" & ValueStr.Trim
            End If
        Next

        ' The separator and the exclude list are written only when there is at least one exclude
        ' entry, so an include-only result has no trailing separator.
        If ListItemExclude.Count > 0 Then
            ResultatStr &= "<>"
            FirstItem = True
            For Each ValueStr In ListItemExclude
                If FirstItem Then
                    ResultatStr &= ValueStr.Trim
                    FirstItem = False
                Else
                    ResultatStr = ResultatStr & ";" & ValueStr.Trim
                End If
            Next
        End If

        ' Same limit as single mode; on failure the text box keeps its previous text.
        If ResultatStr.Length > 256 Then
            MsgBox(g_Local.GetText("_#0823", "Le champ ne peut pas contenir plus de %1 caractères", New String() {CStr(256)}))
            Return False
        End If

        _TextBox.BoxText = ResultatStr

        Return True

    End Function

#Region "NAF"
    '
    '  Construire le combo Revision de codif
    ' 
    Private Sub Naf_Charger_ComboBox_Revision()
        'remplir la combo Revision 
        cbo_Filtre.LabelText = g_Local.GetText("_#0674", "Révision de codification NAF", New String() {}) & " :"

        With cbo_Filtre
            .Items.Clear()
            ' Item order matters: index 0 is revision 1 and index 1 is revision 2, which
            ' Naf_Construire_Filtre_Revision turns into numbers by adding one.
            .Items.Add(g_Local.GetText("_#0675", "Révision", New String() {}) & "  1  (--> 2007)")

            .Items.Add(g_Local.GetText("_#0675", "Révision", New String() {}) & "  2  (2008 -->)")
            ' Defaults to the second item, so the first filter applied is revision=2.
            .SelectedIndex = 1
        End With
    End Sub

    Private Function Naf_Construire_Filtre_Revision() As String
        ' With no item chosen, the revision condition is left out.
        If cbo_Filtre.SelectedIndex = -1 Then
            Return ""
        Else
            Return "revision=" & CStr(cbo_Filtre.SelectedIndex + 1)
        End If
    End Function
#End Region

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' The dialog closes only when saving succeeded, that is when the text fit in 256
        ' characters.
        If Formulaire_Saisie_Enregistrer() Then DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_Ajouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Actualiser.Click
        '
        '   Ajout des codes ou libellés sélectionnés à la valeur actuelle
        '
        _Ajouter = True
        ' Writes the box text but leaves the dialog open; on a result that is too long, the
        ' message is shown and the box is unchanged.
        Formulaire_Saisie_Enregistrer()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        '
        ' On sort en annulant la saisie 
        '
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub cbo_Filtre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Filtre.SelectedIndexChanged
        ' Ignores the change fired while the combo is filled during configuration.
        If _FormulaireCharge Then
            '
            ' untilise la combo de filtre obligatoire NAF pour construire un filtre 
            '
            Codes_Filtrer_Liste()
        End If
    End Sub

End Class
