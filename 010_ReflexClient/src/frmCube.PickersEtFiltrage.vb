' Handles the filter side of the cube form: it opens pickers for filter boxes, opens the advanced
' filter dialog, clears every filter, builds the readable selection summary in _FilterText, and
' applies or undoes a filter from a chosen level. A filter box's Tag holds a field name, which is
' looked up in _dt_CatRef or _dt_AxeTemporel to pick the code/label picker or the calendar.
' Cube_Filtrer_LevelName turns a level name into filter text, and Cube_Filtrer_Donnees writes it
' into the time boxes or a category slot, handing back the previous value so
' Cube_Retirer_Filtre_Auto can restore it. Successful changes rearrange the selection and time
' panels, then call Formulaire_Demande_Recalcul.
#Region "Imports"

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
#End Region
Imports ReflexClient.AppLayer.BusinessEntities
Imports ReflexClient.Kernel
Imports ReflexClient.RelationLayer
#Region "Declarations"
Imports ReflexClient.PresenceLayer
Imports Reporting = Reporting
Imports Reporting.Slides
Imports Reporting.Slides.ClaPresTools
Imports System.Drawing.Printing
Imports CalreVo.Exports.Excel
Imports ReflexClient.PresenceLayer.OlapCls

#End Region

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form
#Region "Dimensionnement et Affichage"

#Region "Déclarations"

    ' Categories
    ' Axes Temporels
#End Region

#End Region

#Region "Selection"

    'Table de hachage pour connaitre les zones zoomées,= False (tirets) ou True (normale)
    'chaîne de caractère pour constituer la chaine filtre

    'Champ auquel il faut revenir si la sélection est supprimée
    'True: le formulaire est chargé 

#Region "Profiles libellés"
    ''' <summary>
    ''' Sélection : ouvrir le formulaire de choix de profiles libellés
    ''' </summary>
    Private Sub Selection_Ouvrir_Picker_Valeur_Filtre(ByVal p_TextBox As CalreVo.Controls.VSFilterTextBox)
        Dim row_cat As dsCubeConfig.dtCubeCategorieRow
        Dim row_date As dsCubeConfig.dtCubeAxeTemporelRow
        ' Nothing opens until _FormulaireCharge is set, so events raised while the form is still
        ' being built do nothing.
        If Not _FormulaireCharge Then Exit Sub
        ' The box's Tag is the key looked up. The category table is tried first, so a key found in
        ' both tables opens the category picker; a key found in neither opens nothing.
        row_cat = _dt_CatRef.Rows.Find(p_TextBox.Tag)
        If Not row_cat Is Nothing Then
            Selection_Ouvrir_Picker_Valeur_Filtre_Categorie(p_TextBox, row_cat)

        Else
            ' Date axes only need the box itself, because the calendar picker reads and writes its
            ' text directly.
            row_date = _dt_AxeTemporel.Rows.Find(p_TextBox.Tag)
            If Not row_date Is Nothing Then
                Selection_Ouvrir_Picker_Valeur_Filtre_Date(p_TextBox)
            End If
        End If
    End Sub
#End Region

#Region "Codes Libelles"
    ''' <summary>
    ''' Ouvrir le formulaire de sélection des codes libellés
    ''' </summary>
    Private Sub Selection_Ouvrir_Picker_Valeur_Filtre_Categorie(ByVal p_TextBox As CalreVo.Controls.VSFilterTextBox, ByVal p_row_cat As dsCubeConfig.dtCubeCategorieRow)
        'Affiche le formulaire pour sélectionner les codes/libellés et remplit p_TextBox.Value
        Dim ls_msg As String = ""
        'BUT : texte à afficher lorsqu'un controle n'est pas renseigné
        Dim ls_DisplayTable As String = ""
        ' Holds the parent's label, used only in the error messages below.
        Dim ls_DisplayTable_Parent As String = ""
        Dim ls_msgTitle As String = ""
        Dim ls_Pick_Where As String = ""
        Dim li_Ctrl_Index As Integer
        ' Acts as a "parent filter found" flag for the slot scan below; it is set only when a
        ' usable single parent value was found.
        Dim frm_Collon_Focus As Boolean = False
        '<
        Dim row_parentCategory As dsCubeConfig.dtCubeCategorieRow
        '>
        '<
        Dim frm_PickerCodeLib As frmPickerCodeLib
        '>
        Dim ll_PosX As System.Drawing.Rectangle


        '------------------------------------------------------------------------------
        '-- Déterminer le type de sélection 
        '------------------------------------------------------------------------------
        'Cas d'une sélection d'une liste (cas général)
        If p_row_cat.ColumnType = eCubeCatStyle.Category_Boolean Then
            'Cas particulier des booléens
            ls_DisplayTable = "boolean"
        Else
            ' DisplayTable names the table whose codes the picker lists. Booleans use the fixed
            ' name "boolean" instead, and their list is built locally further down.
            ls_DisplayTable = p_row_cat.DisplayTable
            'cas général
        End If

        ' With no table to list from there is nothing to pick, so no dialog opens and no
        ' recalculation is requested.
        If String.IsNullOrEmpty(ls_DisplayTable) Then Exit Sub

        '--------------------------------------------------------
        '-- Déterminer la condition de filtre
        '--------------------------------------------------------
        Select Case p_row_cat.DisplayTable
            ' The switch reads the row's own DisplayTable, not ls_DisplayTable, so a boolean
            ' category is routed by its configured table rather than by the "boolean" label set
            ' above.
            Case "crmk_generique"
                'Cas particulier des generiques
                ls_Pick_Where = "typ_generique='" & p_row_cat.Typ_Generique & "'"
            Case Else
                'Cas général
                If Not String.IsNullOrEmpty(p_row_cat.ParentFieldName) Then
                    '----------------------------------------------------------
                    '-- Cas des objets qui dependent d'un parent
                    '----------------------------------------------------------
                    'Trouver la libellé du chap dont la catégorie dépend
                    row_parentCategory = _dt_CatRef.FindByFieldName(p_row_cat.ParentFieldName)
                    ' The parent's LongName is preferred for messages. If the parent field is not
                    ' a known category, its raw field name is shown instead.
                    If Not row_parentCategory Is Nothing Then
                        ls_DisplayTable_Parent = row_parentCategory.LongName
                    Else
                        ls_DisplayTable_Parent = p_row_cat.ParentFieldName
                    End If

                    'Vertifier si le filtre parent est renseigné
                    For li_Ctrl_Index = 0 To _ctMaxFiltre
                        ' The loop runs from 0 to _ctMaxFiltre inclusive, so _tab_txt_Filtre needs
                        ' _ctMaxFiltre + 1 entries. Only the first slot whose Tag equals the
                        ' parent field name is examined, because every branch below either exits
                        ' the method or exits the loop.
                        If Not String.IsNullOrEmpty(_tab_txt_Filtre(li_Ctrl_Index).Tag) Then
                            If _tab_txt_Filtre(li_Ctrl_Index).Tag.ToString = p_row_cat.ParentFieldName Then
                                ' The parent slot must be filled and must hold exactly one value.
                                ' Otherwise a critical message titled with the form caption is
                                ' shown and no picker opens.
                                If String.IsNullOrEmpty(_tab_txt_Filtre(li_Ctrl_Index).BoxText) Then
                                    'Catégorie parent non renseignée
                                    ls_msg = g_Local.GetText("_#0702", "'%1' doit être renseigné.", ls_DisplayTable_Parent)
                                    ls_msgTitle = Text
                                    MsgBox(ls_msg, MsgBoxStyle.Critical, ls_msgTitle)
                                    Exit Sub
                                ElseIf Not _tab_txt_Filtre(li_Ctrl_Index).ContainsOneValue Then
                                    'Code parent non unique
                                    ls_msg = g_Local.GetText("_#0647", "'%1' doit être une valeur unique.", ls_DisplayTable_Parent)
                                    ls_msgTitle = Text
                                    MsgBox(ls_msg, MsgBoxStyle.Critical, ls_msgTitle)
                                    Exit Sub
                                Else
                                    'Construire la condition de filtre
                                    ls_Pick_Where = p_row_cat.JoinParent & "=" & CalreVo.Kernel.SqlTools.PrepareString(_tab_txt_Filtre(li_Ctrl_Index).BoxText)
                                    ' Marks that a usable parent value was found, so the check
                                    ' after the loop lets the picker open.
                                    frm_Collon_Focus = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next li_Ctrl_Index
                    ' Reached when no filter slot holds the parent field at all, so the child list
                    ' could not be restricted.
                    If Not frm_Collon_Focus Then
                        'Code parent non donné
                        ls_msg = g_Local.GetText("_#0703", "'%1' doit être sélectionné dans un des filtres.", ls_DisplayTable_Parent)
                        ls_msgTitle = Text
                        MsgBox(ls_msg, MsgBoxStyle.Critical, ls_msgTitle)
                        Exit Sub
                    End If
                End If
        End Select

        '-- Preparer le contenu du filtre
        p_TextBox.Validate()

        '<Pose des references du filtre

        frm_PickerCodeLib = New frmPickerCodeLib
        ' Every property is set before Formulaire_Configurer is called, so the picker configures
        ' itself from the final table name, target box, filter and list.
        With frm_PickerCodeLib
            ._DataTableName = ls_DisplayTable
            ._SelectionLibelle = False
            ._TextBox = p_TextBox
            ._FiltreGrille = ls_Pick_Where
            If p_row_cat.ColumnType = eCubeCatStyle.Category_Boolean Then
                '----------------------------------------------------------
                '-- Cas des booleens
                '----------------------------------------------------------
                Construction_Remplir_Liste_CodeLibelle_Boolean(.ds_ListeCodes)
                ' A boolean allows a single choice only, and its code column is given zero width.
                ._SelectionMultiplePermise = False
                ._Largeur_Colonne_Code = 0
            Else
                '----------------------------------------------------------
                '-- Cas des objets PICK LIBELLE
                '----------------------------------------------------------
                'Cas général
                If p_row_cat.FieldName.StartsWith("id") Then
                    'Cas des clefs primaires de PICK_LIBELLE, la colonne code est en numérique
                    ._Type_Colonne_Code = CalreVo.Controls.eTextBoxColumnType.Numeric
                End If
                ' Loads the codes to pick from, using the table name, JoinParent and the parent
                ' condition built above. A dependent category therefore lists only the children of
                ' the chosen parent.
                _App_Cube.Fill_Liste_CodeLibelle(.ds_ListeCodes, ._DataTableName, p_row_cat.JoinParent, ._FiltreGrille)
                ._SelectionMultiplePermise = True
            End If
            ' The product table gets a 130-wide code column, and the dialog is widened by 120 so
            ' the label column keeps its room.
            Select Case ._DataTableName
                Case "crmk_produit"
                    ._Largeur_Colonne_Code = 130
                    .Width = .Width + 120
            End Select

            ' Places the dialog at the top edge of the box, 16 pixels short of its right edge. For
            ' example, a box starting at screen X 300 and 200 wide puts the picker at X 484.
            ll_PosX = p_TextBox.RectangleToScreen(p_TextBox.ClientRectangle)
            ll_PosX.X = ll_PosX.X + (p_TextBox.Width - 16)
            .Location = ll_PosX.Location
            .Formulaire_Configurer()
            If .ShowDialog() = DialogResult.OK Then
                ' On OK, focus is moved on through the form's Select(True, True). The picker is
                ' given the text box itself, so it writes its value there.
                [Select](True, True)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            ' Recalculation below is requested whether the user confirmed or cancelled.
            .Dispose()

        End With

        'Déclencher le calcul si nécessaire
        Formulaire_Demande_Recalcul()

    End Sub
#End Region

#Region "Date et ordre"
    ''' <summary>
    ''' Lets the user pick a date in a calendar placed against the filter box, then writes the date
    ''' into the box and requests a recalculation.
    ''' </summary>
    Private Sub Selection_Ouvrir_Picker_Valeur_Filtre_Date(ByVal p_TextBox As CalreVo.Controls.VSFilterTextBox)
        'Gestion de la sélection de dates
        'Affiche le formulaire pour sélectionner les dates et remplit p_TextBox.Value
        Dim frm_PickerCalendar As New CalreVo.Controls.VSPickerCalendar
        Dim ll_PosX As System.Drawing.Rectangle
        Dim ls_Texte As String = ""

        '-- Preparer le contenu du filtre
        p_TextBox.Validate()

        With frm_PickerCalendar
            .ButtonsVisible = False

            '-- Alignement du pickerdate sous la sélection
            ll_PosX = p_TextBox.RectangleToScreen(p_TextBox.ClientRectangle)
            ll_PosX.X = ll_PosX.X + (p_TextBox.Width - 16)
            .Location = ll_PosX.Location
            ' The calendar starts on today when the box is empty or its text cannot be parsed as a
            ' date, so odd text never blocks the picker.
            If p_TextBox.Text.Length = 0 Then
                .CurrentDate = Today
            Else
                Try
                    .CurrentDate = Date.Parse(p_TextBox.Text)
                Catch ex As Exception
                    .CurrentDate = Today

                End Try

            End If
            If .ShowDialog = DialogResult.OK Then
                ' When the box text ends with ":", the chosen date is appended and the typed
                ' prefix is kept; otherwise the date replaces the text. For example, "x:" becomes
                ' "x:" followed by the date. Assigning the Date to a String formats it with the
                ' current culture.
                If p_TextBox.Text.EndsWith(":") Then
                    ls_Texte = p_TextBox.Text & .CurrentDate
                Else
                    ls_Texte = .CurrentDate
                End If
            End If
            .Dispose()
        End With

        ' ls_Texte stays empty when the calendar is cancelled, so the box is left untouched and no
        ' recalculation is requested.
        If ls_Texte.Length > 0 Then
            p_TextBox.BoxText = ls_Texte
            ' Puts the caret after the inserted text.
            p_TextBox.SelectionStart = ls_Texte.Length
            Formulaire_Demande_Recalcul()
        End If
    End Sub
#End Region

#Region "Gestion de la zone de sélection"

#Region "Bouton Avancé"
    ''' <summary>
    ''' On presse le bouton Avancé : ouvrir le formulaire de filtres avancés
    ''' </summary>
    Private Sub Selection_Ouvir_Fenetre_FiltreAvance()
        ' The dialog is given this form through Formulaire_Configurer(Me) before it is shown.
        ' Recalculation and the selection-panel layout run afterwards, whatever button closed it.
        Dim frm_filtreAvance As New frmCubeFiltreAvance

        frm_filtreAvance.Formulaire_Configurer(Me)
        frm_filtreAvance.ShowDialog()
        frm_filtreAvance.Dispose()

        'Déclencher le calcul si nécessaire
        Formulaire_Demande_Recalcul()

        'Reposition des axes dans les diffrents volets
        ' - Temporel (incluant détail)
        ' - Selection
        ' - Disponible
        Construction_Agencer_Pan_Selection()


    End Sub
#End Region

#Region "méthode RAZ"

    ''' <summary>
    ''' RAZ des axes
    ''' </summary>
    Private Sub Cube_Effacer_Selection()

        ' Clears every category slot, every start and end box of the time axis, and the date
        ' range. Period-count, running-period and reference-year controls go back to their
        ' defaults: count 1, first unit, current reference year, no year-to-date.
        Dim li_index As Integer

        '-- Clear des filtres
        For li_index = 0 To _ctMaxFiltre
            _tab_txt_Filtre(li_index).BoxText = ""
        Next li_index
        'Axe temporel
        txt_FiltreAnneeDeb.BoxText = ""
        txt_FiltreAnneeFin.BoxText = ""
        txt_FiltreTrimestreDeb.BoxText = ""
        txt_FiltreTrimestreFin.BoxText = ""
        txt_FiltreMoisDeb.BoxText = ""
        txt_FiltreMoisFin.BoxText = ""
        txt_FiltreSemDeb.BoxText = ""
        txt_FiltreSemFin.BoxText = ""
        txt_FiltreJourDeb.BoxText = ""
        txt_FiltreJourFin.BoxText = ""

        dat_FiltreDateDu.SetNullDate()
        dat_FiltreDateAu.SetNullDate()
        chk_FiltreNbPeriodes.Checked = False
        upd_FiltreNbPeriodes.Value = 1
        cbo_FiltreNbPeriodes.SelectedIndex = 0
        chk_FiltrePeriodeEnCours.Checked = False
        rad_AnneeRef_Forcee.Checked = False
        rad_AnneeRef_Encours.Checked = True
        txt_AnneeRef.BoxText = ""
        chk_AnneeACeJour.Checked = False
        chk_AnneeACeJourAuto.Checked = False
        dat_AnneeACeJour.SetNullDate()

        ' Forgets which field had turned off row limiting, so a later automatic undo will not
        ' switch row limiting back on.
        _FieldName_Decochage_LimiterLignes = ""
        '- Décocher les axes temporels utilisés pour le pivot
        '- Enlever les axes pivots de leur axes respectifs

        If _Flag_Zoom_pose("pan_R2") Then
            'Pivot R2 est zoomé
            Construction_Deplacer_AxeVersDispo(pan_R2.Tag.ToString, "pan_R2")
        ElseIf pan_R2.Tag.ToString.Length > 0 Then
            'Pivot R2 non zoomé
            _Flag_Zoom_pose("pan_R1") = False
        End If
        ' R2 is handled before R1. If R2 is zoomed, its axis goes back to the available axes; if
        ' R2 holds an axis that is not zoomed, R1's zoom flag is cleared so R1's axis stays in
        ' place.
        If _Flag_Zoom_pose("pan_R1") Then
            'Pivot R1 zoomé
            Construction_Deplacer_AxeVersDispo(pan_R1.Tag.ToString, "pan_R1")
        End If
        ' The column pivots follow the same rule as the row pivots, with C2 deciding whether C1
        ' may be moved.
        If _Flag_Zoom_pose("pan_C2") Then
            'Pivot C2 zoomé
            Construction_Deplacer_AxeVersDispo(pan_C2.Tag.ToString, "pan_C2")
        ElseIf pan_C2.Tag.ToString.Length > 0 Then
            _Flag_Zoom_pose("pan_C1") = False
        End If
        If _Flag_Zoom_pose("pan_C1") Then
            'Pivot C1 zoomé
            Construction_Deplacer_AxeVersDispo(pan_C1.Tag.ToString, "pan_C1")
        End If
        'Reposition des axes dans les diffrents volets
        ' - Temporel (incluant détail)
        ' - Selection
        ' - Disponible
        Construction_Agencer_Pan_Selection()
        ' Both panels are rearranged after the pivots move, so the layout reflects the axes now
        ' available.
        Construction_Agencer_Pan_Temporel()
    End Sub

#End Region


#End Region

#Region "Bouton Ajout"
    ''' <summary>
    ''' Ajoute un morceau au filtre global
    ''' </summary>
    Private Sub Cube_Add_FilterText(ByVal p_Filtre As String, ByVal p_Code As String, ByVal p_Lib As String)
        ' Static keeps the counter for this form instance between calls, and it is shared by this
        ' overload only. Trace: the first call writes the header and sets 1, the second adds "; "
        ' and sets 2, and the third starts a new line and sets 1, so items go two per line.
        Static li_sauteLigne As Integer = 1
        If _FilterText.Length > 0 Then
            If li_sauteLigne = 2 Then
                _FilterText = _FilterText & Chr(13) & Chr(10)
                li_sauteLigne = 1
            Else
                _FilterText = _FilterText & "; "
                li_sauteLigne = li_sauteLigne + 1
            End If
        Else
            _FilterText = g_Local.GetText("_#0524", "Sélection") & " : "
            li_sauteLigne = 1
        End If

        ' Trailing whitespace of the filter and label is trimmed, since TrimEnd with an empty
        ' character array trims whitespace. With no code the text is "filter label"; otherwise it
        ' is "filter [codes] label", the codes passed through Selection_Detecter_Choix_Multiple.
        If p_Code.Length = 0 Then
            _FilterText = _FilterText & p_Filtre.TrimEnd(New Char(-1) {}) & " " & p_Lib.TrimEnd(New Char(-1) {})
        Else
            _FilterText = _FilterText & p_Filtre.TrimEnd(New Char(-1) {}) &
                " [" & Selection_Detecter_Choix_Multiple(p_Code) & "] " &
                p_Lib.TrimEnd(New Char(-1) {})
        End If
    End Sub

    'Réunis deux filtres dans un ligne
    Private Sub Cube_Add_FilterText(ByVal p_Filtre1 As String, ByVal p_Code1 As String, ByVal p_Filtre2 As String, ByVal p_code2 As String)
        ' Always starts a new line, unlike the overload above, and leaves its line counter
        ' unchanged. For example, A, 1, B, 2 append "A 1 B 2"; the codes are not trimmed.
        If _FilterText.Length > 0 Then
            _FilterText = _FilterText & Chr(13) & Chr(10)
        Else
            _FilterText = g_Local.GetText("_#0524", "Sélection") & " : "
        End If

        _FilterText = _FilterText & p_Filtre1.TrimEnd(New Char(-1) {}) & " " & p_Code1 & " " &
            p_Filtre2.TrimEnd(New Char(-1) {}) & " " & p_code2
    End Sub

    'Ne rajouter que le libellé
    Private Sub Cube_Add_FilterText(ByVal p_Filtre As String)
        ' Appends the given text as is, on its own line, after the header if this is the first
        ' entry.
        If _FilterText.Length > 0 Then
            _FilterText = _FilterText & Chr(13) & Chr(10)
        Else
            _FilterText = g_Local.GetText("_#0524", "Sélection") & " : "
        End If
        _FilterText = _FilterText & p_Filtre
    End Sub

#End Region

#Region "Bouton Zoom"
    ''' <summary>
    ''' Remplir ou limiter le filtre, sur un LevelName donne
    ''' </summary>
    Private Function Cube_Filtrer_LevelName(ByVal p_FieldName As String, ByVal p_LevelName As String, ByVal p_Exclure As Boolean,
                                            ByRef p_Old_Filter As String, ByRef p_New_Filter As String) As Boolean

        ' Date field names start with "Date-". MMMY and QQY are tested before the plain Q and M
        ' prefixes, so the combined year-and-period axes are not taken for single-period ones.
        If p_FieldName.StartsWith("Date-") = True Then
            'Axe temporel
            If p_FieldName = "Date-MMMY" OrElse p_FieldName = "Date-QQY" Then
                ' Uses the first four characters as the year and everything from index 6 as the
                ' period. Val drops leading zeros and yields 0 for non-numeric text, so a level
                ' name of "2023-Q02" gives "2023;2".
                p_New_Filter = Val(p_LevelName.Substring(0, 4)).ToString & ";" & Val(p_LevelName.Substring(6)).ToString
            ElseIf p_FieldName.StartsWith("Date-Q") Then
                p_New_Filter = Val(p_LevelName.Substring(1)).ToString
            ElseIf p_FieldName.StartsWith("Date-M") Then
                p_New_Filter = Val(p_LevelName.Substring(1)).ToString
            ElseIf p_FieldName.StartsWith("Date-W") Then
                ' Level W00 is filtered as week 53; any other week drops its first character, so
                ' "W07" gives "7".
                If p_LevelName = "W00" Then
                    p_New_Filter = "53"
                Else
                    p_New_Filter = Val(p_LevelName.Substring(1)).ToString
                End If
            ElseIf p_FieldName.StartsWith("Date-D") Then
                ' Drops the first three characters of a day level before reading the number.
                p_New_Filter = Val(p_LevelName.Substring(3)).ToString
            Else
                p_New_Filter = Val(p_LevelName).ToString
            End If
        Else
            'Axe catégoriel
            p_New_Filter = p_LevelName
        End If

        ' Exclusion simply prefixes "<>". A combined value such as "2023;2" becomes "<>2023;2".
        If p_Exclure Then
            p_New_Filter = "<>" & p_New_Filter
        End If

        ' p_Old_Filter is passed on ByRef, so the caller receives the value that was in place
        ' before this change.
        Return Cube_Filtrer_Donnees(p_FieldName, p_Old_Filter, p_New_Filter)

    End Function

    Private Function Cube_Filtrer_Donnees(ByVal p_FieldName As String, ByRef p_Old_Filter As String, ByVal p_New_Filter As String) As Boolean
        Dim lb_ret As Boolean = False
        Dim ls_tmp_tab() As String
        ' The previous value is always rebuilt from the controls, whatever the caller passed in.
        p_Old_Filter = ""
        Select Case p_FieldName
            Case "Date-QQ"
                ' The old value is the start period, followed by ";end" when the end is set,
                ' non-zero and different. Start 2 and end 4 give "2;4"; start 2 and end 2 give
                ' "2"; an empty start with end 4 gives ";4".
                If Not String.IsNullOrEmpty(txt_FiltreTrimestreDeb.BoxText) AndAlso Val(txt_FiltreTrimestreDeb.BoxText) <> 0 Then
                    p_Old_Filter = txt_FiltreTrimestreDeb.BoxText
                Else
                    p_Old_Filter = ""
                End If
                If Not String.IsNullOrEmpty(txt_FiltreTrimestreFin.BoxText) AndAlso Val(txt_FiltreTrimestreFin.BoxText) <> 0 AndAlso
                    txt_FiltreTrimestreDeb.BoxText <> txt_FiltreTrimestreFin.BoxText Then
                    p_Old_Filter = p_Old_Filter & ";" & txt_FiltreTrimestreFin.BoxText
                End If
                If p_New_Filter.Length = 0 Then
                    'C'est une RAZ
                    txt_FiltreTrimestreDeb.BoxText = ""
                    txt_FiltreTrimestreFin.BoxText = ""
                Else
                    ' A new value "a;b" sets start a and end b, and any further parts are ignored.
                    ' A single value sets both bounds, so "3" filters exactly quarter 3.
                    If p_New_Filter.Contains(";") Then
                        ls_tmp_tab = p_New_Filter.Split(";")
                        txt_FiltreTrimestreDeb.BoxText = ls_tmp_tab(0)
                        txt_FiltreTrimestreFin.BoxText = ls_tmp_tab(1)
                    Else
                        txt_FiltreTrimestreDeb.BoxText = p_New_Filter
                        txt_FiltreTrimestreFin.BoxText = p_New_Filter
                    End If
                End If

                lb_ret = True
            Case "Date-QQY"
                'Axe temporel trimestre et annee
                p_Old_Filter = txt_FiltreAnneeDeb.BoxText & ";" & txt_FiltreTrimestreDeb.BoxText & ";" & txt_FiltreAnneeFin.BoxText & ";" & txt_FiltreTrimestreFin.BoxText
                'Axe temporel détail
                ls_tmp_tab = p_New_Filter.Split(";")
                ' Four parts set every bound, and two parts (year;quarter) set start and end to
                ' the same point. Any other part count, including an empty filter, leaves the
                ' boxes unchanged yet still reports success.
                If ls_tmp_tab.Length = 4 Then
                    txt_FiltreAnneeDeb.BoxText = ls_tmp_tab(0)
                    txt_FiltreTrimestreDeb.BoxText = ls_tmp_tab(1)
                    txt_FiltreAnneeFin.BoxText = ls_tmp_tab(2)
                    txt_FiltreTrimestreFin.BoxText = ls_tmp_tab(3)
                ElseIf ls_tmp_tab.Length = 2 Then
                    txt_FiltreAnneeDeb.BoxText = ls_tmp_tab(0)
                    txt_FiltreTrimestreDeb.BoxText = ls_tmp_tab(1)
                    txt_FiltreAnneeFin.BoxText = ls_tmp_tab(0)
                    txt_FiltreTrimestreFin.BoxText = ls_tmp_tab(1)
                End If
                lb_ret = True
            Case "Date-MMM"
                ' Months follow the same old-value and new-value rules as quarters, using the
                ' month boxes.
                If Not String.IsNullOrEmpty(txt_FiltreMoisDeb.BoxText) AndAlso Val(txt_FiltreMoisDeb.BoxText) <> 0 Then
                    p_Old_Filter = txt_FiltreMoisDeb.BoxText
                Else
                    p_Old_Filter = ""
                End If
                If Not String.IsNullOrEmpty(txt_FiltreMoisFin.BoxText) AndAlso Val(txt_FiltreMoisFin.BoxText) <> 0 AndAlso
                    txt_FiltreMoisDeb.BoxText <> txt_FiltreMoisFin.BoxText Then
                    p_Old_Filter = p_Old_Filter & ";" & txt_FiltreMoisFin.BoxText
                End If
                If p_New_Filter.Length = 0 Then
                    'C'est une RAZ
                    txt_FiltreMoisDeb.BoxText = ""
                    txt_FiltreMoisFin.BoxText = ""
                Else
                    If p_New_Filter.Contains(";") Then
                        ls_tmp_tab = p_New_Filter.Split(";")
                        txt_FiltreMoisDeb.BoxText = ls_tmp_tab(0)
                        txt_FiltreMoisFin.BoxText = ls_tmp_tab(1)
                    Else
                        txt_FiltreMoisDeb.BoxText = p_New_Filter
                        txt_FiltreMoisFin.BoxText = p_New_Filter
                    End If
                End If
                lb_ret = True
            Case "Date-MMMY"
                'Axe temporel mois et annee
                p_Old_Filter = txt_FiltreAnneeDeb.BoxText & ";" & txt_FiltreMoisDeb.BoxText & ";" & txt_FiltreAnneeFin.BoxText & ";" & txt_FiltreMoisFin.BoxText
                ls_tmp_tab = p_New_Filter.Split(";")
                If ls_tmp_tab.Length = 4 Then
                    txt_FiltreAnneeDeb.BoxText = ls_tmp_tab(0)
                    txt_FiltreMoisDeb.BoxText = ls_tmp_tab(1)
                    txt_FiltreAnneeFin.BoxText = ls_tmp_tab(2)
                    txt_FiltreMoisFin.BoxText = ls_tmp_tab(3)
                ElseIf ls_tmp_tab.Length = 2 Then
                    txt_FiltreAnneeDeb.BoxText = ls_tmp_tab(0)
                    txt_FiltreMoisDeb.BoxText = ls_tmp_tab(1)
                    txt_FiltreAnneeFin.BoxText = ls_tmp_tab(0)
                    txt_FiltreMoisFin.BoxText = ls_tmp_tab(1)
                End If
                lb_ret = True
            Case "Date-W"
                ' Weeks follow the same rules as quarters, using the week boxes.
                If Not String.IsNullOrEmpty(txt_FiltreSemDeb.BoxText) AndAlso Val(txt_FiltreSemDeb.BoxText) <> 0 Then
                    p_Old_Filter = txt_FiltreSemDeb.BoxText
                Else
                    p_Old_Filter = ""
                End If
                If Not String.IsNullOrEmpty(txt_FiltreSemFin.BoxText) AndAlso Val(txt_FiltreSemFin.BoxText) <> 0 AndAlso
                    txt_FiltreSemDeb.BoxText <> txt_FiltreSemFin.BoxText Then
                    p_Old_Filter = p_Old_Filter & ";" & txt_FiltreSemFin.BoxText
                End If
                If p_New_Filter.Length = 0 Then
                    'C'est une RAZ
                    txt_FiltreSemDeb.BoxText = ""
                    txt_FiltreSemFin.BoxText = ""
                Else
                    If p_New_Filter.Contains(";") Then
                        ls_tmp_tab = p_New_Filter.Split(";")
                        txt_FiltreSemDeb.BoxText = ls_tmp_tab(0)
                        txt_FiltreSemFin.BoxText = ls_tmp_tab(1)
                    Else
                        txt_FiltreSemDeb.BoxText = p_New_Filter
                        txt_FiltreSemFin.BoxText = p_New_Filter
                    End If
                End If
                lb_ret = True
            Case "Date-D"

                ' Days follow the same rules as quarters, using the day boxes.
                If Not String.IsNullOrEmpty(txt_FiltreJourDeb.BoxText) AndAlso Val(txt_FiltreJourDeb.BoxText) <> 0 Then
                    p_Old_Filter = txt_FiltreJourDeb.BoxText
                Else
                    p_Old_Filter = ""
                End If
                If Not String.IsNullOrEmpty(txt_FiltreJourFin.BoxText) AndAlso Val(txt_FiltreJourFin.BoxText) <> 0 AndAlso
                    txt_FiltreJourDeb.BoxText <> txt_FiltreJourFin.BoxText Then
                    p_Old_Filter = p_Old_Filter & ";" & txt_FiltreJourFin.BoxText
                End If
                If p_New_Filter.Length = 0 Then
                    'C'est une RAZ
                    txt_FiltreJourDeb.BoxText = ""
                    txt_FiltreJourFin.BoxText = ""
                Else
                    If p_New_Filter.Contains(";") Then
                        ls_tmp_tab = p_New_Filter.Split(";")
                        txt_FiltreJourDeb.BoxText = ls_tmp_tab(0)
                        txt_FiltreJourFin.BoxText = ls_tmp_tab(1)
                    Else
                        txt_FiltreJourDeb.BoxText = p_New_Filter
                        txt_FiltreJourFin.BoxText = p_New_Filter
                    End If
                End If
                lb_ret = True
            ' Case "Date-Y" To "Date-Z" is a string range: it matches any name sorting from
            ' "Date-Y" through "Date-Z" that no earlier case took. The old value is always
            ' "start;end"; an empty new value clears both boxes through the single-value branch.
            Case "Date-Y" To "Date-Z"
                'Axe temporel année, année-mois ou année-trimestre
                p_Old_Filter = txt_FiltreAnneeDeb.BoxText & ";" & txt_FiltreAnneeFin.BoxText
                'Axe temporel détail
                If p_New_Filter.Contains(";") Then
                    ls_tmp_tab = p_New_Filter.Split(";")
                    txt_FiltreAnneeDeb.BoxText = ls_tmp_tab(0)
                    txt_FiltreAnneeFin.BoxText = ls_tmp_tab(1)
                Else
                    txt_FiltreAnneeDeb.BoxText = p_New_Filter
                    txt_FiltreAnneeFin.BoxText = p_New_Filter
                End If
                lb_ret = True
            ' For category fields, the slot update and its success flag come from
            ' Selection_Remplir_Slot_Filtre.
            Case Else
                'Axe categoriel
                lb_ret = Selection_Remplir_Slot_Filtre(p_FieldName, p_Old_Filter, p_New_Filter, True)
        End Select
        ' Panels are rearranged and recalculation requested only when something was applied: the
        ' selection panel first, then the time panel, then the recalculation.
        If lb_ret Then
            'Rafraichir l'affichage de la zone de selection
            Construction_Agencer_Pan_Selection()
            'Rafraichir l'affichage de la zone temporelle
            Construction_Agencer_Pan_Temporel()
            Formulaire_Demande_Recalcul()
        End If

        Return lb_ret
    End Function

    ''' <summary>
    ''' Undoes an automatic filter by restoring p_Ancien_Filtre, but only when the field still holds
    ''' p_Nouveau_Filtre. If the user changed it meanwhile, nothing happens and False is returned.
    ''' </summary>
    Private Function Cube_Retirer_Filtre_Auto(ByVal p_FieldName As String, ByVal p_Ancien_Filtre As String, ByVal p_Nouveau_Filtre As String) As Boolean
        Dim ls_null As String = ""
        Dim ls_filtre_courant As String = ""
        Dim lb_ret As Boolean = False
        Dim li As Integer

        '-- Détermine si le filtre courant est le même que le nouveau filtre
        Select Case p_FieldName
            ' For time axes only the start box is compared. After a zoom on quarter 3, the start
            ' box holds "3" and matches the new filter "3"; for QQY and MMMY, "year;period" of the
            ' start is compared.
            Case "Date-QQ"
                ls_filtre_courant = txt_FiltreTrimestreDeb.BoxText
            Case "Date-MMM"
                ls_filtre_courant = txt_FiltreMoisDeb.BoxText
            Case "Date-W"
                ls_filtre_courant = txt_FiltreSemDeb.BoxText
            Case "Date-D"
                ls_filtre_courant = txt_FiltreJourDeb.BoxText
            Case "Date-QQY"
                ls_filtre_courant = txt_FiltreAnneeDeb.BoxText & ";" & txt_FiltreTrimestreDeb.BoxText
            Case "Date-MMMY"
                ls_filtre_courant = txt_FiltreAnneeDeb.BoxText & ";" & txt_FiltreMoisDeb.BoxText
            Case "Date-Y" To "Date-Z"
                ls_filtre_courant = txt_FiltreAnneeDeb.BoxText
            Case Else
                ' Category fields read the first slot whose Tag equals the field name. When no
                ' slot matches, the current value stays empty.
                For li = 0 To _ctMaxFiltre
                    If Not String.IsNullOrEmpty(_tab_txt_Filtre(li).Tag) Then
                        If _tab_txt_Filtre(li).Tag.ToString = p_FieldName Then
                            ls_filtre_courant = _tab_txt_Filtre(li).BoxText
                            Exit For
                        End If
                    End If
                Next li
        End Select

        '-- On retire le nouveau filtre
        If ls_filtre_courant = p_Nouveau_Filtre Then
            ' ls_null only receives the value being overwritten, which is discarded here.
            lb_ret = Cube_Filtrer_Donnees(p_FieldName, ls_null, p_Ancien_Filtre)
            'enlever le flag qui limite les lignes
            If lb_ret = True AndAlso _FieldName_Decochage_LimiterLignes = p_FieldName Then
                _FieldName_Decochage_LimiterLignes = ""
                _Win_Cube._Config_LimiterLignes = True
            End If
        End If

        Return lb_ret
    End Function
#End Region

#End Region

#Region "Recalcul dataset et importation dans le cube"

    ''' <summary>
    ''' RAZ le flag isFiltered
    ''' </summary>
    Private Sub Cube_RAZ_Flag_IsFiltered()
        Dim frow_cat As dsCubeConfig.dtCubeCategorieRow

        ' Every category row loses both flags, so filtering state must be set again before these
        ' flags are read.
        For Each frow_cat In _dt_CatRef.Rows
            frow_cat.IsFiltered = False
            frow_cat.FilterContainsOneValue = False
        Next

    End Sub
#End Region

End Class
