Imports System.Data.SqlClient
Imports CalreVo.Kernel

Imports CalreVo.Controls

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the opportunity part of the cube filter from the four state checkboxes, the
    ''' sales-step combo and the probability slider. It writes state codes into
    ''' _App_Cube.FiltreCategorie_EtatOpport, adds conditions to Filtre_Avance and appends readable
    ''' text through Cube_Add_FilterText.
    ''' </summary>
    Private Sub Cube_Charger_Dataset_Opportunites()
        With _App_Cube
            ' When all four state boxes are checked, no state filter is set, because every listed
            ' state would be accepted anyway.
            If chk_Opport_Ouvert.Checked AndAlso _
               chk_Opport_Gagne.Checked AndAlso _
               chk_Opport_Perdu.Checked AndAlso _
               chk_Opport_Abandon.Checked Then
                'Pas de filtre
            Else
                ' l_filterText collects localized labels, each with a leading comma, alongside the
                ' comma-prefixed code list. The leading comma of both is removed once at the end.
                Dim l_filterText As String
                l_filterText = ""

                If chk_Opport_Ouvert.Checked Then
                    ' The open box assigns the code list, and every later box appends to it.
                    .FiltreCategorie_EtatOpport = ",0"
                    l_filterText = "," & g_Local.GetText("_#1340", "ouvertes")
                End If

                If chk_Opport_Gagne.Checked Then
                    .FiltreCategorie_EtatOpport &= ",5"
                    l_filterText &= "," & g_Local.GetText("_#1341", "gagnées")
                End If

                If chk_Opport_Perdu.Checked Then
                    .FiltreCategorie_EtatOpport &= ",4"
                    l_filterText &= "," & g_Local.GetText("_#1342", "perdues")
                End If

                If chk_Opport_Abandon.Checked Then
                    ' The abandon box adds two codes, so this one checkbox matches two state
                    ' values.
                    .FiltreCategorie_EtatOpport &= ",3,6"
                    l_filterText &= "," & g_Local.GetText("_#1343", "abandonnées")
                End If

                ' This branch runs only when at least one label was added. For example, with open
                ' and won checked, the codes ",0,5" become "0,5" and the text becomes
                ' "ouvertes,gagnées".
                If l_filterText.Length > 0 Then
                    .FiltreCategorie_EtatOpport = .FiltreCategorie_EtatOpport.Substring(1)
                    Me.Cube_Add_FilterText(g_Local.GetText("_#1344", "Opportunités") & " " & l_filterText.Substring(1))
                End If
            End If

            ' Index 0 counts as no step chosen. Any later entry keeps the rows whose t33.num_ordre
            ' is at or above the chosen value, that is, the chosen step and every higher-ordered
            ' step.
            If cbo_Opport_Etape.SelectedIndex > 0 Then
                addAnd(_App_Cube.Filtre_Avance, "t33.num_ordre >= " & cbo_Opport_Etape.SelectedValueMember.ToString)
                Me.Cube_Add_FilterText(g_Local.GetText("_#1345", "A partir de l'étape de vente '%1'", CStr(cbo_Opport_Etape.SelectedDisplayMember)))
                ' The Contains check keeps id_etape_courante from being added to ListeCat twice
                ' when this runs again.
                If .ListeCat.Contains("id_etape_courante") = False Then
                    .ListeCat.Add("id_etape_courante")
                End If
            End If

            If trk_Opport_Probabilite.Value > 0 Then
                ' Integer division rounds the slider value down to a multiple of 5. A value of 37
                ' gives 37\5 = 7, then 7*5 = 35, so the condition is t8.probabilite >= 35. Values
                ' 1 to 4 give a threshold of 0.
                Dim l_filterText As String = ((trk_Opport_Probabilite.Value \ 5) * 5).ToString
                addAnd(_App_Cube.Filtre_Avance, "t8.probabilite >= " & l_filterText)
                Me.Cube_Add_FilterText(g_Local.GetText("_#1346", "% Estimation de réussite") & " >= " & l_filterText)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Turns one filter text box into a SQL condition appended to Filtre_Avance. It returns False
    ''' with _Msg_Controle set when the text can't be built into a filter, and in that case the
    ''' filter and filter text are left unchanged.
    ''' </summary>
    Private Function Selection_Construire_SQL_TextBox(ByVal p_FilterTextBox As VSFilterTextBox) As Boolean
        With _App_Cube
            Dim l_CategoryCode As String
            ' The Tag holds the category code. That code drives the column-name lookup, the
            ' IsFiltered flag and the ListeCatFilter bookkeeping below.
            l_CategoryCode = p_FilterTextBox.Tag.ToString
            p_FilterTextBox.ColumnName = Selection_Get_ColumnName_From_FieldName(l_CategoryCode)

            Dim l_filter As String
            ' The literal n_a, in any letter case, maps to IS NULL. "<>n_a" with any spacing, such
            ' as "< > N_A", maps to IS NOT NULL. Both cases skip BuildFilter.
            If p_FilterTextBox.BoxText.ToLower = "n_a" Then
                l_filter = p_FilterTextBox.ColumnName & " IS NULL"

            ElseIf p_FilterTextBox.BoxText.ToLower.Replace(" ", "") = "<>n_a" Then
                l_filter = p_FilterTextBox.ColumnName & " IS NOT NULL"

            Else
                ' Any other text must be accepted by the box's own BuildFilter. Only then is its
                ' Filter property read.
                If p_FilterTextBox.BuildFilter = False Then
                    _Msg_Controle = g_Local.GetText("_#0834", "La sélection sur la catégorie %1 n'est pas conforme.", p_FilterTextBox.LabelText)
                    Return False
                End If
                l_filter = p_FilterTextBox.Filter
            End If

            'L'utilisateur est en train d'écrire un filtre, comme "LIKE '%babe%'"
            addAnd(_App_Cube.Filtre_Avance, l_filter)
            Me.Cube_Add_FilterText(p_FilterTextBox.LabelText, p_FilterTextBox.BoxText, "")
            ' ContainsOneValue is passed along with the raw box text, so the flag update can tell
            ' a single-value selection from a broader one.
            Me.Cube_Basculer_Flag_IsFiltered(l_CategoryCode, p_FilterTextBox.BoxText, p_FilterTextBox.ContainsOneValue)

            ' A category goes into ListeCatFilter only when it is neither an axis category in
            ' ListeCat nor already listed. This keeps axis categories out of the filter-only list
            ' and avoids duplicates.
            If .ListeCat.Contains(l_CategoryCode) = False AndAlso _
               .ListeCatFilter.Contains(l_CategoryCode) = False Then
                .ListeCatFilter.Add(l_CategoryCode)
            End If
            Return True
        End With
    End Function

    ''' <summary>
    ''' Derives the year range covered by whichever year-comparison date category sits on an axis.
    ''' Both ByRef years are reset to 0 first, so they stay 0 when no such category is found.
    ''' </summary>
    Private Function Cube_Get_Annees_Catégories_Y(ByRef p_AnneeDeb As Integer, ByRef p_AnneeFin As Integer) As Boolean
        p_AnneeDeb = 0
        p_AnneeFin = 0
        Dim l_AnneeRef As Integer

        ' The reference year is either the forced configured year or today's year shifted back by
        ' the fiscal month offset. With an offset of 3, a day in month 2 of year N gives N-1,
        ' while a day in month 5 gives N.
        If _Win_Cube._Config_AnneeRef_Forcee Then
            l_AnneeRef = _Win_Cube._Config_AnneeRef
        Else
            l_AnneeRef = Today.AddMonths(-_Win_Cube._Config_Exercice_Mois).Year
        End If

        ' The checks run from widest to narrowest, so the first matching code wins. With reference
        ' year N, "Date-Y0-Y1-Y2" gives N-2 to N, and "Date-Y1" gives N-1 to N-1.
        If Cube_Existe_Categorie("Date-Y0-Y1-Y2") Then
            p_AnneeDeb = l_AnneeRef - 2
            p_AnneeFin = l_AnneeRef
        ElseIf Cube_Existe_Categorie("Date-Y0-Y1") Then
            p_AnneeDeb = l_AnneeRef - 1
            p_AnneeFin = l_AnneeRef
        ElseIf Cube_Existe_Categorie("Date-Y0") Then
            p_AnneeDeb = l_AnneeRef
            p_AnneeFin = l_AnneeRef
        ElseIf Cube_Existe_Categorie("Date-Y1") Then
            p_AnneeDeb = l_AnneeRef - 1
            p_AnneeFin = l_AnneeRef - 1
        ElseIf Cube_Existe_Categorie("Date-Y2") Then
            p_AnneeDeb = l_AnneeRef - 2
            p_AnneeFin = l_AnneeRef - 2
        End If

        ' True when one of the five codes matched and the start year came out above zero.
        Return (p_AnneeDeb > 0)
    End Function

    ''' <summary>
    ''' Compares the code exactly against the Tag of the three column panels and the three row
    ''' panels. Every panel's Tag must be set, since ToString is called on each one.
    ''' </summary>
    Private Function Cube_Existe_Categorie(ByVal p_code As String) As Boolean
        If pan_C0.Tag.ToString = p_code OrElse _
           pan_C1.Tag.ToString = p_code OrElse _
           pan_C2.Tag.ToString = p_code OrElse _
           pan_R0.Tag.ToString = p_code OrElse _
           pan_R1.Tag.ToString = p_code OrElse _
           pan_R2.Tag.ToString = p_code Then
            Return True
            'Ex de p_code : "Date-Y0-Y1"
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when any of the six axis panels holds a code with the "Date-" prefix.
    ''' </summary>
    Private Function Cube_Existe_Categorie_Date() As Boolean
        If pan_C0.Tag.ToString.StartsWith("Date-") OrElse _
           pan_C1.Tag.ToString.StartsWith("Date-") OrElse _
           pan_C2.Tag.ToString.StartsWith("Date-") OrElse _
           pan_R0.Tag.ToString.StartsWith("Date-") OrElse _
           pan_R1.Tag.ToString.StartsWith("Date-") OrElse _
           pan_R2.Tag.ToString.StartsWith("Date-") Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only the three column panels are examined. A score date category placed on rows does not
    ''' count here.
    ''' </summary>
    Private Function Cube_Existe_Categorie_Date_Score() As Boolean
        'Nota : "Date-Y" ne suffit pas
        If Cube_Est_Categorie_Date_Score(pan_C0.Tag.ToString) OrElse _
           Cube_Est_Categorie_Date_Score(pan_C1.Tag.ToString) OrElse _
           Cube_Est_Categorie_Date_Score(pan_C2.Tag.ToString) Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only when the week and day categories are on the same axis. Once columns hold Date-W,
    ''' the rows are not examined at all, even if the rows also hold both codes.
    ''' </summary>
    Private Function Cube_Existe_Categories_Semaine_Jour() As Boolean
        If pan_C0.Tag.ToString = "Date-W" OrElse _
           pan_C1.Tag.ToString = "Date-W" OrElse _
           pan_C2.Tag.ToString = "Date-W" Then
            If pan_C0.Tag.ToString = "Date-D" OrElse _
               pan_C1.Tag.ToString = "Date-D" OrElse _
               pan_C2.Tag.ToString = "Date-D" Then
                Return True
            End If

        ElseIf pan_R0.Tag.ToString = "Date-W" OrElse _
           pan_R1.Tag.ToString = "Date-W" OrElse _
           pan_R2.Tag.ToString = "Date-W" Then
            If pan_R0.Tag.ToString = "Date-D" OrElse _
               pan_R1.Tag.ToString = "Date-D" OrElse _
               pan_R2.Tag.ToString = "Date-D" Then
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' A single year is established either by a one-year date category on an axis or by _App_Cube
    ''' reporting that its filter covers one year.
    ''' </summary>
    Private Function Cube_Est_Sur_Annee_Unique() As Boolean
        If Cube_Existe_Categorie("Date-Y0") OrElse _
           Cube_Existe_Categorie("Date-Y1") OrElse _
           Cube_Existe_Categorie("Date-Y2") Then
            Return True

        ElseIf _App_Cube.Filtre_Est_Sur_Annee_Unique Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only the column panels are checked for a code with the "CA-" prefix.
    ''' </summary>
    Private Function Cube_Existe_Categorie_CA() As Boolean
        If pan_C0.Tag.ToString.StartsWith("CA-") OrElse _
           pan_C1.Tag.ToString.StartsWith("CA-") OrElse _
           pan_C2.Tag.ToString.StartsWith("CA-") Then
            Return True

        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' "Date-Y" matches exactly, and "Date-Y0-Y1" matches by prefix. "Date-Y1" does not match,
    ''' while any "Date-Q…" or "Date-M…" code does.
    ''' </summary>
    Private Function Cube_Est_Categorie_Date_Score(ByVal p_code As String) As Boolean
        'Nota: "Date-Y" ne suffit pas
        If p_code = "Date-Y" OrElse _
           p_code.StartsWith("Date-Y0-") OrElse _
           p_code.StartsWith("Date-Q") OrElse _
           p_code.StartsWith("Date-M") Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the ordered header values for one axis category code. Every branch leaves at least
    ''' one element, and an empty string is the placeholder for "no values".
    ''' </summary>
    Private Function Cube_Get_SortValues(ByVal p_Code As String) As String()
        Dim l_nb As Integer
        Dim l_tab() As String
        Dim l_MesureConfigRow As dsCubeConfig.dtCubeMesureRow

        Dim l_ValueTitleText As String
        l_ValueTitleText = g_Local.GetText("_#0525", "Répartition")
        ReDim l_tab(-1)

        If p_Code.Length = 0 Then
            'cas non rencontre mais traite quand même
            ReDim l_tab(0)
            l_tab(0) = ""

        Else
            Select Case p_Code
                Case _ctCategorie_Mesures
                    'Liste des Mesures demandées (4 maxi)
                    'l_tab(i) = NomChampMesure
                    l_nb = -1
                    ' Measures whose Operat contains "CUM", in any letter case, are skipped. The
                    ' rest keep their _dv_MesureSelect order. If all are skipped, a single "" is
                    ' returned.
                    For i As Integer = 0 To _dv_MesureSelect.Count - 1
                        l_MesureConfigRow = _dv_MesureSelect(i).Row
                        If l_MesureConfigRow.Operat.ToUpper.Contains("CUM") = False Then
                            l_nb += 1
                            ReDim Preserve l_tab(l_nb)
                            l_tab(l_nb) = l_MesureConfigRow.FieldName
                        End If
                    Next
                    If l_nb = -1 Then
                        ReDim l_tab(0)
                        l_tab(0) = ""
                    End If

                ' This is a string range. "Date-Y0-Y1-Y2" sorts between "Date-Y0" and "Date-Y9",
                ' and Substring(5) drops "Date-", so it yields {"Y0","Y1","Y2"}. A bare "Date-Y"
                ' sorts before "Date-Y0" and falls to Case Else.
                Case "Date-Y0" To "Date-Y9"
                    'Liste des années
                    'l_tab(i) = "nnnn"
                    l_tab = p_Code.Substring(5).Split("-"c)

                ' The five entries are a plain title, each year's value tagged [Y0] or [Y1], and
                ' the Y1 difference and percentage against the previous year.
                Case "CA-Y0-Y1"
                    'Si mesures demandées = CA et grandeur, dans l'ordre
                    ReDim l_tab(4)
                    l_tab(0) = _ValueTitleText
                    l_tab(1) = "[Y0]" & l_ValueTitleText
                    l_tab(2) = "[Y1]" & l_ValueTitleText
                    l_tab(3) = "[Y1]N/N-1"
                    l_tab(4) = "[Y1]%N/N-1"

                ' The ten entries extend the two-year layout with the Y2 value and its difference
                ' and percentage against both N-1 and N.
                Case "CA-Y0-Y1-Y2"
                    'Si mesures demandées = CA et grandeur, dans l'ordre
                    ReDim l_tab(9)
                    l_tab(0) = _ValueTitleText
                    l_tab(1) = "[Y0]" & l_ValueTitleText
                    l_tab(2) = "[Y1]" & l_ValueTitleText
                    l_tab(3) = "[Y1]N/N-1"
                    l_tab(4) = "[Y1]%N/N-1"
                    l_tab(5) = "[Y2]" & l_ValueTitleText
                    l_tab(6) = "[Y2]N-1/N-2"
                    l_tab(7) = "[Y2]%N-1/N-2"
                    l_tab(8) = "[Y2]N/N-2"
                    l_tab(9) = "[Y2]%N/N-2"

                Case "*"
                    'Liste qui sera latitude*longitude
                    'l_tab(i) = NomCategorie
                    ReDim l_tab(0)
                    l_tab(0) = "*"

                Case Else
                    ReDim l_tab(0)
                    l_tab(0) = ""
            End Select
        End If
        Return l_tab
    End Function

    ''' <summary>
    ''' Appends localized "Total" as a new last entry. A list holding only the "" placeholder gets
    ''' it in place instead, so {"Y0","Y1"} becomes {"Y0","Y1","Total"} and {""} becomes {"Total"}.
    ''' ByRef is required because ReDim Preserve replaces the array.
    ''' </summary>
    Private Sub Cube_Get_SortValues_Total(ByRef p_tab_Valeurs() As String)
        Dim l_count As Integer
        l_count = p_tab_Valeurs.GetUpperBound(0) + 1

        If p_tab_Valeurs(0).Length > 0 Then
            ReDim Preserve p_tab_Valeurs(l_count)
            p_tab_Valeurs(l_count) = g_Local.GetText("_#0472", "Total")
        Else
            p_tab_Valeurs(0) = g_Local.GetText("_#0472", "Total")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same CUM filtering and order as the measures case of Cube_Get_SortValues, so
    ''' positions line up. Each entry, however, is the total code built from MeasureName rather than
    ''' the field name.
    ''' </summary>
    Private Function Cube_Get_SortValues_Total_Mesures() As String()
        Dim l_nb As Integer
        Dim l_tab_Valeurs(-1) As String
        Dim l_MesureConfigRow As dsCubeConfig.dtCubeMesureRow

        'Liste des Mesures demandées (4 maxi)
        'l_tab(i) = NomChampMesure
        l_nb = -1
        For i As Integer = 0 To _dv_MesureSelect.Count - 1
            l_MesureConfigRow = _dv_MesureSelect(i).Row
            If l_MesureConfigRow.Operat.ToUpper.Contains("CUM") = False Then
                l_nb += 1
                ReDim Preserve l_tab_Valeurs(l_nb)
                l_tab_Valeurs(l_nb) = Cube_Parametrer_Code_Total_Mesure(l_MesureConfigRow.MeasureName)
            End If
        Next
        If l_nb = -1 Then
            ReDim l_tab_Valeurs(0)
            l_tab_Valeurs(0) = ""
        End If
        Return l_tab_Valeurs
    End Function


    ''' <summary>
    ''' Validates the axis layout before the cube is built and stops at the first failing rule, with
    ''' _Msg_Controle set. The six panel tags are copied into the _Categorie_pan_* fields first, so
    ''' those fields are refreshed even when validation fails.
    ''' </summary>
    Private Function Cube_Controle_global_saisie() As Boolean
        _Categorie_pan_R0 = CStr(pan_R0.Tag)
        _Categorie_pan_R1 = CStr(pan_R1.Tag)
        _Categorie_pan_R2 = CStr(pan_R2.Tag)
        _Categorie_pan_C0 = CStr(pan_C0.Tag)
        _Categorie_pan_C1 = CStr(pan_C1.Tag)
        _Categorie_pan_C2 = CStr(pan_C2.Tag)

        ' Level 1 is required on both axes. Level 3 is refused while level 2 of the same axis is
        ' empty.
        If lbl_FieldName_C0.Text.Length = 0 Then
            _Msg_Controle = g_Local.GetText("_#0530", "La donnée en colonne au niveau 1 est manquante")
            Return False
        End If

        If lbl_FieldName_R0.Text.Length = 0 Then
            _Msg_Controle = g_Local.GetText("_#0531", "La donnée en ligne au niveau 1 est manquante")
            Return False
        End If

        If lbl_FieldName_C1.Text.Length = 0 AndAlso _
            lbl_FieldName_C2.Text.Length > 0 Then
            _Msg_Controle = g_Local.GetText("_#0532", "La donnée en colonne au niveau 2 est manquante")
            Return False
        End If
        If lbl_FieldName_R1.Text.Length = 0 AndAlso _
            lbl_FieldName_R2.Text.Length > 0 Then
            _Msg_Controle = g_Local.GetText("_#0533", "La donnée en ligne au niveau 2 est manquante")
            Return False
        End If

        ' Category compatibility and the two year-comparison pairings are checked only after the
        ' layout rules pass. This order decides which message the user sees.
        If Coherence_Compatibilite_Categories() = False Then
            Return False
        End If

        If Coherence_Categorie_Comparatif("Date-Y0-Y1", "CA-Y0-Y1") = False Then
            Return False
        End If
        If Coherence_Categorie_Comparatif("Date-Y0-Y1-Y2", "CA-Y0-Y1-Y2") = False Then
            Return False
        End If

        ' Limiting rows needs the level-1 row subtotal visible and checked when a second row level
        ' exists. It always needs the row total visible and checked.
        If _Win_Cube._Config_LimiterLignes Then
            If lbl_FieldName_R1.Text.Length > 0 Then
                If _Flag_chk_Sum_R0_Visible = False Then
                    _Msg_Controle = g_Local.GetText("_#0630", "Impossible d'appliquer la limitation du nombre de lignes.") & vbCrLf & _
                                    _Msg_Sum_R0_NOT_Visible
                    Return False
                ElseIf chk_Sum_R0.Checked = False Then
                    _Msg_Controle = g_Local.GetText("_#0630", "Impossible d'appliquer la limitation du nombre de lignes.") & vbCrLf & _
                                    g_Local.GetText("_#0535", "Le 'Sous-Total' du niveau 1 doit être coché.")
                    Return False
                End If
            End If

            If _Flag_chk_Sum_R_Report_Visible = False Then
                _Msg_Controle = g_Local.GetText("_#0630", "Impossible d'appliquer la limitation du nombre de lignes.") & vbCrLf & _
                                _Msg_Sum_R_Report_NOT_Visible
                Return False
            ElseIf chk_Sum_R_Report.Checked = False Then
                _Msg_Controle = g_Local.GetText("_#0630", "Impossible d'appliquer la limitation du nombre de lignes.") & vbCrLf & _
                                g_Local.GetText("_#0534", "La case 'Total lignes' doit être cochée.")
                Return False
            End If
        End If

        ' Ranking applies the same level-1 subtotal rule but does not require the row total.
        If _Win_Cube._Config_Classement Then
            If lbl_FieldName_R1.Text.Length > 0 Then
                If _Flag_chk_Sum_R0_Visible = False Then
                    _Msg_Controle = g_Local.GetText("_#1224", "Impossible d'appliquer le classement.") & vbCrLf & _
                                    _Msg_Sum_R0_NOT_Visible
                    Return False
                ElseIf chk_Sum_R0.Checked = False Then
                    _Msg_Controle = g_Local.GetText("_#1224", "Impossible d'appliquer le classement.") & vbCrLf & _
                                    g_Local.GetText("_#0535", "Le 'Sous-Total' du niveau 1 doit être coché.")
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Unchecks every subtotal or total box whose visibility flag is False, so a hidden box can't
    ''' leave a checked state for the checks in Cube_Controle_global_saisie. On a single-line If,
    ''' both statements after Then are conditional, so the cumulative column box is cleared together
    ''' with the column total.
    ''' </summary>
    Private Sub Construction_Harmoniser_Checkboxes()
        If _Flag_chk_Sum_C0_Visible = False Then chk_Sum_C0.Checked = False
        If _Flag_chk_Sum_C1_Visible = False Then chk_Sum_C1.Checked = False
        If _Flag_chk_Sum_R0_Visible = False Then chk_Sum_R0.Checked = False
        If _Flag_chk_Sum_R1_Visible = False Then chk_Sum_R1.Checked = False
        If _Flag_chk_Sum_C_Report_Visible = False Then chk_Sum_C_Report.Checked = False : chk_Cum_C_Report.Checked = False
        If _Flag_chk_Sum_R_Report_Visible = False Then chk_Sum_R_Report.Checked = False
    End Sub

    ''' <summary>
    ''' Title fonts depend on the Windows version, while the cell text font stays the same. A title
    ''' size of -1 selects fixed sizes of 8, 8, 12 and 10. Otherwise the configured sizes are used,
    ''' with the subtitle two points smaller than the title, so a title of 14 gives a subtitle of
    ''' 12.
    ''' </summary>
    Private Sub Cube_Parametrer_Polices()
        Dim l_FontText As String
        Dim l_FontTitles As String

        If SystemTools.WindowsVersion_IsVistaOrLater Then
            l_FontTitles = "Cambria"
            l_FontText = "Microsoft Sans Serif"
        Else
            l_FontTitles = "Times New Roman"
            l_FontText = "Microsoft Sans Serif"
        End If

        With vs_Cube
            If _Win_Cube._Config_TitleFontSize = -1 Then
                .SetDefaultFont(New System.Drawing.Font(l_FontText, 8, System.Drawing.FontStyle.Regular))
                .SetColumnAxisFont(New System.Drawing.Font(l_FontText, 8, System.Drawing.FontStyle.Regular))
                .TitleFont = New System.Drawing.Font(l_FontTitles, 12, System.Drawing.FontStyle.Regular)
                .SubTitleFont = New System.Drawing.Font(l_FontTitles, 10, System.Drawing.FontStyle.Regular)

            Else
                .SetDefaultFont(New System.Drawing.Font(l_FontText, CSng(_Win_Cube._Config_CellFontSize), System.Drawing.FontStyle.Regular))
                .SetColumnAxisFont(New System.Drawing.Font(l_FontText, CSng(_Win_Cube._Config_ColumnAxisFontSize), System.Drawing.FontStyle.Regular))
                .TitleFont = New System.Drawing.Font(l_FontTitles, CSng(_Win_Cube._Config_TitleFontSize), System.Drawing.FontStyle.Regular)
                .SubTitleFont = New System.Drawing.Font(l_FontTitles, CSng(_Win_Cube._Config_TitleFontSize - 2), System.Drawing.FontStyle.Regular)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The title is built as the cube title and measure label, then a "par" line for rows and an
    ''' "et" line for columns. In level-measure mode, the generic phrase is added once, only if some
    ''' selected measure is Generic. Otherwise the default measure label follows a colon.
    ''' </summary>
    Private Sub Cube_Parametrer_Titre()
        Dim l_texte As String
        Dim l_MesureConfigRow As dsCubeConfig.dtCubeMesureRow

        l_texte = ""
        With vs_Cube
            .Title = _App_Cube.Info.TitreCube & " "
            If _flag_LevelMeasure Then
                For i As Integer = 0 To _dv_MesureSelect.Count - 1
                    l_MesureConfigRow = _dv_MesureSelect(i).Row
                    If l_MesureConfigRow.Generic Then
                        .Title &= g_Local.GetText("_#1240", "avec mesure générique") & " : " & _App_Cube.Get_Libelle_Mesure(_Win_Cube._Config_DefaultMeasure) & vbCrLf
                        Exit For
                    End If
                Next
            Else
                .Title &= ": " & _App_Cube.Get_Libelle_Mesure(_Win_Cube._Config_DefaultMeasure) & vbCrLf
            End If

            .Title &= g_Local.GetText("_#0631", "par %1", _RowTitle) & vbCrLf & _
                      g_Local.GetText("_#0538", "et %1", _ColumnTitle)
            ' The subtitle starts from the accumulated _FilterText and gains the fiscal-year label
            ' only when a month offset is configured.
            .SubTitle = _FilterText

            If _Win_Cube._Config_Exercice_Mois <> 0 Then
                .SubTitle &= _Win_Cube.Get_Libelle_Exercice_Comptable()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Forwards to the six-argument overload with a final True.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Liste(ByVal p_UpFieldName As String, _
                                            ByVal p_Level As Integer, _
                                            ByVal p_flag_AvecScore As Boolean, _
                                            ByVal p_flag_AvecHighlight As Boolean, _
                                            ByVal p_flag_AvecMesureCalculee As Boolean)
        Cube_Parametrer_SousTotal_Liste(p_UpFieldName, p_Level, p_flag_AvecScore, p_flag_AvecHighlight, p_flag_AvecMesureCalculee, True)
    End Sub


    ''' <summary>
    ''' Forwards with a final False and forces the score and highlight flags off, keeping only the
    ''' calculated-measure flag from the caller.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Liste_Invisible(ByVal p_UpFieldName As String, _
                                                      ByVal p_Level As Integer, _
                                                      ByVal p_flag_AvecMesureCalculee As Boolean)
        Cube_Parametrer_SousTotal_Liste(p_UpFieldName, p_Level, False, False, p_flag_AvecMesureCalculee, False)
    End Sub

End Class
