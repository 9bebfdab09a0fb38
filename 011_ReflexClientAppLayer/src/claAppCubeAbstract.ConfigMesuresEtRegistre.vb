' Loads, edits and saves the measure and measure-group setup of a cube, kept as key/value entries
' in a registry store reached through g_DataLayer. The loaders look for every key ending in "idx"
' to find one item per key root, then read sibling keys such as pos, nom and grp into rows of the
' typed tables. The save, delete and Memoriser methods write those same suffixes back through
' Registre_WriteKey, which adds the "env_<id>_" prefix, or adds rows to ds_Export_Config instead
' of writing while Mode_Export_Config is True. Writes made outside export mode also store a
' "DateConfigCube" timestamp. Measure names can hold $-keywords that are replaced by years, month
' names, week numbers or the default measure label, all worked out from today's date.
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsCubeConfig
Imports ReflexClient.StorageArea.dsMesureConfig

Partial Public MustInherit Class claAppCubeAbstract

    '----------------------------------------
#Region " Champs Privés"
    '----------------------------------------

    Public Mode_Export_Config As Boolean
    ''' <summary>
    ''' While Mode_Export_Config is True, registry writes become rows of its first table, with
    ''' columns table, cle and valeur. That table must exist and have those columns before any write
    ''' is made in that mode.
    ''' </summary>
    Public ds_Export_Config As DataSet
#End Region

    '-------------------------------------------
#Region " Gestion - Config - Définition des Mesures"
    '-------------------------------------------

    Public Sub Mesure_Config_Charger_Depuis_Registre(ByRef p_dt As dtMesureDataTable, ByVal p_RacineMesure As String, _
                                                    ByVal p_RacineFieldName As String)
        ' Builds one dtMesureRow for each measure stored under p_RacineMesure. p_RacineFieldName
        ' chooses the Generic flag and which field-name rule the row uses. Rows are added in the
        ' order the registry query returns them, not sorted by position.
        Dim l_row As dtMesureRow
        Dim l_tab_indexes As dsRegistre1.crms_registreRow()
        Dim i As Integer

        ' Entries whose key matches the root are loaded from both the registry table and the
        ' registry text table into one dataset. MesureRow_Charger then reads every property from
        ' this single dataset.
        Dim l_ds As New dsRegistre1()
        g_DataLayer.FillRegistryLike(l_ds, p_RacineMesure)
        g_DataLayer.FillRegistryTextLike(l_ds, p_RacineMesure)

        ' A key ending in "idx" marks one measure. Its value is the index, and the key minus those
        ' three letters is the root of the measure's other keys. For example, "abc_7_idx" gives
        ' the root "abc_7_", and the position is then read from "abc_7_pos".
        l_tab_indexes = CType(l_ds.crms_registre.Select("cle LIKE '%idx'"), dsRegistre1.crms_registreRow())

        If l_tab_indexes.Length > 0 Then
            For i = 0 To l_tab_indexes.Length - 1
                l_row = p_dt.InitNewRow()

                ' Val turns text that is not a number into 0, so a damaged idx value gives index
                ' 0. A value above 32767 overflows CShort.
                l_row.Index = CShort(Val(l_tab_indexes(i).valeur))
                l_row.RacineCle = l_tab_indexes(i).cle.Substring(0, l_tab_indexes(i).cle.Length - 3)
                l_row.Standard = False

                ' lecture des proprietes de la mesure
                MesureRow_Charger(l_ds, l_row)


                ' An unknown root only shows a message. The row is still added, with Generic left
                ' at its default and FieldName left empty by MesureRow_Charger.
                Select Case p_RacineFieldName
                    Case "mesure_gen"

                        l_row.Generic = True
                        l_row.SetFieldName_Mesure_Agregee()

                    Case "mesure_typ"

                        l_row.Generic = False
                        l_row.SetFieldName_Mesure_Agregee()

                    Case "mesure_erp"

                        l_row.Generic = False
                        l_row.SetFieldName_Mesure_ERP()

                    Case "mesure_calc_gen"

                        l_row.Generic = True
                        l_row.SetFieldName_Mesure_Calc()

                    Case "mesure_calc_typ"

                        l_row.Generic = False
                        l_row.SetFieldName_Mesure_Calc()

                    Case Else

                        ' on ne traite pas les specifiques
                        MsgBox("Internal Error - claAppCubeAbstract.Mesure_Charger_Datatable_Config : Unknown RacineFieldName : " & p_RacineFieldName)

                End Select


                p_dt.Rows.Add(l_row)
            Next
        End If

        ' After AcceptChanges the loaded rows count as Unchanged, so a later GetChanges on this
        ' table returns only edits made afterwards.
        p_dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The lookup is done by the schema's field table. This class adds no logic to it.
    ''' </summary>
    Public Function Mesure_Chercher_Operande(ByVal p_FieldName As String) As String

        Return _dsCubeSchema.dtCubeChamp.FindByOperand(p_FieldName)

    End Function

    ''' <summary>
    ''' Only measure-axis schema fields whose short or long cube name holds a '$' are handled. A
    ''' field with no matching row in p_dt, found by FieldName, is skipped. A matched row gets both
    ''' names rebuilt from the schema text, not from its own current values.
    ''' </summary>
    Public Sub Mesure_Remplacer_MotsCles_Table(ByRef p_dt As dtCubeMesureDataTable)
        Dim l_filter As String
        Dim l_rows As DataRow()
        Dim l_row As dsCubeSchema.dtCubeChampRow
        Dim l_cubeMesureRow As dtCubeMesureRow
        Dim i As Integer


        ' The filter combines the axis column, compared with the numeric value of
        ' eCubeAxe.eMesure, with a LIKE '%$%' test on either name column.
        l_filter = _dsCubeSchema.dtCubeChamp.Cube_AxisColumn.ColumnName & " = " & CStr(eCubeAxe.eMesure) & " AND " _
                    & "(" & _dsCubeSchema.dtCubeChamp.ShortNameColumn.ColumnName & " like '%$%'" & " OR " _
                    & _dsCubeSchema.dtCubeChamp.Cube_LongNameColumn.ColumnName & " like '%$%')"

        l_rows = _dsCubeSchema.dtCubeChamp.Select(l_filter)

        For i = 0 To l_rows.Length - 1
            l_row = CType(l_rows(i), dsCubeSchema.dtCubeChampRow)

            l_cubeMesureRow = p_dt.FindByFieldName(l_row.FieldName)

            If l_cubeMesureRow IsNot Nothing Then
                l_cubeMesureRow.MeasureName = Mesure_Remplacer_MotsCles_Nom(l_row.ShortName)
                l_cubeMesureRow.LongName = Mesure_Remplacer_MotsCles_Nom(l_row.Cube_LongName)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Each '$' begins a candidate keyword that runs to the next ')'. The candidate is handed to
    ''' Mesure_Detecter_et_Remplacer_MotCle, which may rewrite p_Nom in place. The next '$' is
    ''' searched in the rewritten string, so a replacement changes the positions that follow it. For
    ''' example, if today is in year N, "Sales $Y(-1)" becomes "Sales N-1".
    ''' </summary>
    Public Function Mesure_Remplacer_MotsCles_Nom(ByVal p_Nom As String) As String
        Dim l_idx_dol As Int32
        Dim l_idx_par As Int32

        l_idx_dol = p_Nom.IndexOf("$")
        ' A '$' with no ')' after it is passed over and the name stays as it was.
        While l_idx_dol > -1
            l_idx_par = p_Nom.IndexOf(")", l_idx_dol)
            If l_idx_par > -1 Then
                Mesure_Detecter_et_Remplacer_MotCle(p_Nom, p_Nom.Substring(l_idx_dol, l_idx_par - l_idx_dol + 1))
            End If
            l_idx_dol = p_Nom.IndexOf("$", l_idx_dol + 1)
        End While

        Return p_Nom

    End Function

    ''' <summary>
    ''' Parses a keyword of the form $K(p). p is an optional signed offset of at most 3 characters,
    ''' read with Val. The keyword is left alone if '(' comes before index 2, if ')' comes before
    ''' index 3 or before '(', or if the parameter is longer than 3 characters.
    ''' </summary>
    Private Sub Mesure_Detecter_et_Remplacer_MotCle(ByRef p_Nom As String, ByVal p_MotCleSource As String)
        Dim l_MotCleDest As String
        Dim l_ParamMotCle As String
        Dim l_Ecart As Int32
        Dim l_DebutParam As Int32
        Dim l_FinParam As Int32
        Dim l_DateEffet As Date
        l_MotCleDest = ""
        l_ParamMotCle = ""
        l_Ecart = 0
        l_DebutParam = p_MotCleSource.IndexOf("(") '$M(x)
        l_FinParam = p_MotCleSource.IndexOf(")") '$M(x)
        ' Uppercased after the parenthesis positions are read; the replacement below ignores
        ' case, so a keyword is replaced whatever case the name holds it in.
        p_MotCleSource = p_MotCleSource.ToUpper
        If l_DebutParam < 2 Then Exit Sub
        If l_FinParam < 3 Then Exit Sub
        If l_FinParam < l_DebutParam Then Exit Sub
        ' Empty parentheses leave the offset at 0 and the parameter empty, and $MES() needs
        ' exactly that. "-12" passes the length check, "-100" does not. Val("x") gives 0.
        If l_FinParam > l_DebutParam + 1 Then
            l_ParamMotCle = p_MotCleSource.Substring(l_DebutParam + 1, l_FinParam - l_DebutParam - 1)
            If l_ParamMotCle.Length > 3 Then Exit Sub
            l_Ecart = CInt(Val(l_ParamMotCle))
        End If

        l_MotCleDest = ""

        ' Each prefix tested includes its '(' so "$Y(" cannot match "$YM(" or "$YM1Y(", and the
        ' order of the tests does not change which branch is chosen.
        If p_MotCleSource.StartsWith("$Y(") = True Then
            l_MotCleDest = CStr(Today.Year + l_Ecart)
        ElseIf p_MotCleSource.StartsWith("$E(") = True Then
            ' $E( gives the fiscal year: today is moved back by Exercice_Mois months before the
            ' offset is added. For example, with Exercice_Mois 3 and today in month 2 of year N,
            ' the date falls in month 11 of N-1, so $E(0) gives N-1.
            l_DateEffet = Today.AddMonths(-Exercice_Mois)
            l_MotCleDest = CStr(l_DateEffet.Year + l_Ecart)
        ElseIf p_MotCleSource.StartsWith("$YM(") = True Then
            ' $YM( shifts today by the offset in months and then takes the year. For example, in
            ' month 11 of year N, $YM(3) gives N+1.
            l_MotCleDest = CStr(Today.AddMonths(l_Ecart).Year)
        ElseIf p_MotCleSource.StartsWith("$EM(") = True Then
            ' $EM( combines both shifts into one month offset, so the year boundary follows the
            ' fiscal start.
            l_MotCleDest = CStr(Today.AddMonths(l_Ecart - Exercice_Mois).Year)
        ElseIf p_MotCleSource.StartsWith("$YM1Y(") = True Then
            ' $YM1Y( and $YM2Y( work like $YM( but move a further 12 or 24 months back.
            l_MotCleDest = CStr(Today.AddMonths(l_Ecart - 12).Year)
        ElseIf p_MotCleSource.StartsWith("$YM2Y(") = True Then
            l_MotCleDest = CStr(Today.AddMonths(l_Ecart - 2 * 12).Year)
        ElseIf p_MotCleSource.StartsWith("$NM(") = True Then
            ' $NM( gives the short month name of the shifted month, using the culture held in
            ' g_Local.
            l_DateEffet = Today.AddMonths(l_Ecart)
            l_MotCleDest = g_Local.DateTimeInfo.GetAbbreviatedMonthName(l_DateEffet.Month)
        ElseIf p_MotCleSource.StartsWith("$NME(") = True Then
            ' $NME( treats the parameter as a fiscal month from 1 to 12 and maps it to a calendar
            ' month. For example, with Exercice_Mois 3, $NME(11) gives 14, which wraps to 2. One
            ' wrap of 12 brings the result back into 1..12 only when Exercice_Mois is between -11
            ' and 11. A parameter outside 1..12 replaces nothing.
            If l_Ecart >= 1 AndAlso l_Ecart <= 12 Then
                l_Ecart += Exercice_Mois
                If l_Ecart < 1 Then l_Ecart += 12 Else If l_Ecart > 12 Then l_Ecart -= 12
                l_MotCleDest = g_Local.DateTimeInfo.GetAbbreviatedMonthName(l_Ecart)
            End If
        ElseIf p_MotCleSource.StartsWith("$MES(") Then
            ' $MES( is replaced only when its parentheses are empty. With any parameter, the
            ' result stays empty and the keyword is kept.
            If l_ParamMotCle.Length = 0 Then
                l_MotCleDest = Get_Libelle_Mesure(NomMesureDefaut)
            End If
        ElseIf p_MotCleSource.StartsWith("$W(") Then
            ' $W( gives the week number of today plus the offset in weeks.
            l_MotCleDest = CStr(Mesure_Get_MotCle_Semaine(l_Ecart))
        End If

        ' An empty result, from an unknown keyword or a branch that was not taken, leaves the name
        ' unchanged. Otherwise every occurrence is replaced, ignoring case, starting from the
        ' first character.
        If l_MotCleDest.Length > 0 Then
            p_Nom = Strings.Replace(p_Nom, p_MotCleSource, l_MotCleDest, 1, -1, CompareMethod.Text)
        End If

    End Sub

    ''' <summary>
    ''' Adds 7 days per week to today and returns that date's week number, with weeks starting on
    ''' Monday and week 1 being the first week that has at least four days in the new year. For
    ''' example, -1 gives last week's number.
    ''' </summary>
    Public Function Mesure_Get_MotCle_Semaine(ByVal w_Nb_Semaines As Integer) As Integer
        Dim l_cal As New System.Globalization.GregorianCalendar
        Dim l_date As Date

        If w_Nb_Semaines = 0 Then
            l_date = Today
        Else
            l_date = Today.AddDays(7 * w_Nb_Semaines)
        End If

        Return l_cal.GetWeekOfYear(l_date, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function

    '-------------------------------------------
#End Region ' Gestion - Config - Définition des Mesures
    '-------------------------------------------


    '-------------------------------------------
#Region " Gestion - Config - Définition des Groupes de Mesure"
    '-------------------------------------------

    Public Sub Groupe_Config_Charger_Standard_Depuis_Schema(ByRef p_dt As dtGroupeDataTable)
        ' Copies the measure groups from the cube schema into p_dt as standard groups. The
        ' specific groups, which are loaded from the registry, are left out, and the rows are
        ' added in schema position order.
        Dim l_dv As DataView
        Dim l_row As dtGroupeRow
        Dim l_rowSchema As dsCubeSchema.dtCubeGroupeRow
        Dim l_drvSchema As DataRowView

        l_dv = New DataView(_dsCubeSchema.dtCubeGroupe)

        ' The excluded names are the ones Groupe_Config_Charger_Depuis_Registre builds, so the
        ' standard and registry loads never give the same group twice.
        l_dv.RowFilter = "groupname NOT LIKE 'groupe_gen_spe%' AND groupname NOT LIKE 'groupe_typ_spe%'"
        l_dv.Sort = "position"

        For Each l_drvSchema In l_dv
            l_rowSchema = CType(l_drvSchema.Row, dsCubeSchema.dtCubeGroupeRow)

            l_row = p_dt.InitNewRow()
            With l_row
                .Standard = True
                ' Only groups whose name starts with "mesgen" count as generic. RacineCle stays
                ' empty because standard groups have no registry root.
                .Generic = l_rowSchema.GroupName.StartsWith("mesgen")
                .RacineCle = ""
                .GroupName = l_rowSchema.GroupName
                .ParentName = l_rowSchema.ParentName
                .LongName = l_rowSchema.LongName
                .Position = l_rowSchema.Position
            End With

            p_dt.Rows.Add(l_row)
        Next

        p_dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Loads the specific groups from the registry. Generic groups use a root shared by the whole
    ''' environment, while typed groups also include the cube abbreviation, so they belong to one
    ''' cube. Only the registry table is read, not the text table.
    ''' </summary>
    Public Sub Groupe_Config_Charger_Depuis_Registre(ByRef p_dt As dtGroupeDataTable, ByVal p_Generique As Boolean)
        Dim l_row As dtGroupeRow
        Dim l_tab_indexes As dsRegistre1.crms_registreRow()
        Dim i As Integer
        Dim l_RacineGroupe As String
        Dim l_RacineFullGroupe As String
        Dim l_cle As String

        Dim l_ds As New dsRegistre1()
        If p_Generique Then
            l_RacineGroupe = "groupe_gen_spe"
            l_RacineFullGroupe = "env_" & _Id_env & "_" & "groupe_gen_spe"
        Else
            l_RacineGroupe = "groupe_typ_spe"
            l_RacineFullGroupe = "env_" & _Id_env & "_" & "groupe_typ_spe" & "_" & _rowCubeInfo.Abreviation
        End If

        g_DataLayer.FillRegistryLike(l_ds, l_RacineFullGroupe)

        ' As with measures, each key ending in "idx" gives one group, and removing "idx" leaves
        ' its key root.
        l_tab_indexes = CType(l_ds.crms_registre.Select("cle LIKE '%idx'"), dsRegistre1.crms_registreRow())

        If l_tab_indexes.Length > 0 Then
            For i = 0 To l_tab_indexes.Length - 1
                l_row = CType(p_dt.NewRow(), dtGroupeRow)

                With l_row
                    .Index = CInt(Val(l_tab_indexes(i).valeur))
                    .RacineCle = l_tab_indexes(i).cle.Substring(0, l_tab_indexes(i).cle.Length - 3)
                    .Standard = False
                    .Generic = p_Generique
                    ' GroupName is made of the root word plus the stored index, for example
                    ' "groupe_gen_spe_4". This is the form the standard loader's filter excludes.
                    .GroupName = l_RacineGroupe + "_" + CStr(.Index)

                    l_cle = .RacineCle + "nom"
                    .LongName = l_ds.ReadKey(l_cle, "0")

                    l_cle = .RacineCle + "grp"
                    .ParentName = l_ds.ReadKey(l_cle, "0")

                    l_cle = .RacineCle + "pos"
                    ' A missing key gives "0", but a stored position that is not a number makes
                    ' CInt throw, since Val is not used here.
                    .Position = CInt(l_ds.ReadKey(l_cle, "0"))

                End With

                p_dt.Rows.Add(l_row)
            Next
        End If

        p_dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Reads each measure property from RacineCle plus a fixed suffix, so RacineCle must be set
    ''' before the call. Missing keys get the defaults shown, for example width 75 and 3 list
    ''' decimals. Values wrapped in Val become 0 when the text is not a number. The CBool and CInt
    ''' reads expect text that converts.
    ''' </summary>
    Public Sub MesureRow_Charger(ByRef p_ds As dsRegistre1, ByRef p_Row As dtMesureRow)
        Dim l_cle As String

        With p_Row
            ' FieldName is cleared here and set afterwards by the caller's SetFieldName call.
            .FieldName = ""

            l_cle = .RacineCle & "pos"
            .Position = CInt(p_ds.ReadKey(l_cle, "0"))

            l_cle = .RacineCle & "code"
            .FieldCode = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "nom"
            .LongName = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "nomc"
            .ShortName = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "grp"
            .GroupName = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "cfd"
            .Confidentiel = CBool(p_ds.ReadKey(l_cle, "False"))

            l_cle = .RacineCle & "vcube"
            .Cube_Field = CBool(p_ds.ReadKey(l_cle, "False"))

            l_cle = .RacineCle & "vlist"
            .List_Field = CBool(p_ds.ReadKey(l_cle, "False"))

            l_cle = .RacineCle & "total"
            .List_SumVisible = CBool(p_ds.ReadKey(l_cle, "False"))

            l_cle = .RacineCle & "larg"
            .List_Width = CShort(Val(p_ds.ReadKey(l_cle, "75")))

            l_cle = .RacineCle & "dec"
            .List_DecimalDigits = CShort(Val(p_ds.ReadKey(l_cle, "3")))

            l_cle = .RacineCle & "deccube"
            .Cube_DecimalDigits = CShort(Val(p_ds.ReadKey(l_cle, "0")))

            l_cle = .RacineCle & "style"
            .id_Style = CShort(Val(p_ds.ReadKey(l_cle, "1")))

            l_cle = .RacineCle & "color"
            .Colorization = CInt(Val(p_ds.ReadKey(l_cle, "1")))

            l_cle = .RacineCle & "opea"
            .OperandA = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "opeb"
            .OperandB = p_ds.ReadKey(l_cle, "")

            l_cle = .RacineCle & "ope"
            .Operat = p_ds.ReadKey(l_cle, "+")

            l_cle = .RacineCle & "expr"
            .Expression = p_ds.ReadKey(l_cle, "")

            ' GroupPath is worked out last because it depends on GroupName, which is read just
            ' above.
            .GroupPath = Get_Chemin_Groupe("", .GroupName)


        End With
    End Sub

    ''' <summary>
    ''' Deletes every registry and registry-text key of one measure. The check on the root stops a
    ''' row with an empty or unexpected root from sending a wide delete pattern.
    ''' </summary>
    Public Sub MesureRow_Supprimer(ByVal p_Row As dtMesureRow)

        If p_Row.RacineCle.StartsWith("env_" & _Id_env & "_mesure_") = False Then
            MsgBox("Internal Error - Key Root = " & p_Row.RacineCle, MsgBoxStyle.Critical, "claAppCubeAbstract.MesureRow_Supprimer")
            Return
        End If

        g_DataLayer.DeleteRegistryLike(p_Row.RacineCle & "[a-z]")

        g_DataLayer.DeleteRegistryTextLike(p_Row.RacineCle & "[a-z]")

        ' Stockage date de modification
        Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))

    End Sub

    ''' <summary>
    ''' Same guard as for measures. Group keys are deleted only from the registry table, which is
    ''' the only table group saves write to.
    ''' </summary>
    Public Sub GroupeRow_Supprimer(ByVal p_Row As dtGroupeRow)

        If p_Row.RacineCle.StartsWith("env_" & _Id_env & "_groupe_") = False Then
            MsgBox("Internal Error - Key Root = " & p_Row.RacineCle, MsgBoxStyle.Critical, "claAppCubeAbstract.GroupeRow_Supprimer")
            Return
        End If

        g_DataLayer.DeleteRegistryLike(p_Row.RacineCle & "[a-z]")

        ' Stockage date de modification
        Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))

    End Sub

    ''' <summary>
    ''' Writes back every suffix that MesureRow_Charger reads, plus "idx", so the loader's '%idx'
    ''' search finds the measure again. A root that starts with "env_" is used as it stands by
    ''' Registre_WriteKey. Booleans are stored as "True" or "False", which CBool reads back.
    ''' </summary>
    Public Sub MesureRow_Enregistrer(ByVal p_Row As dtMesureRow, ByVal p_Use_TextTable As Boolean)
        Dim l_cle As String

        With p_Row
            l_cle = .RacineCle & "idx"
            Registre_WriteKey(l_cle, CStr(.Index))

            l_cle = .RacineCle & "pos"
            Registre_WriteKey(l_cle, CStr(.Position))

            l_cle = .RacineCle & "code"
            Registre_WriteKey(l_cle, .FieldCode)

            l_cle = .RacineCle & "nom"
            Registre_WriteKey(l_cle, .LongName)

            l_cle = .RacineCle & "nomc"
            Registre_WriteKey(l_cle, .ShortName)

            l_cle = .RacineCle & "grp"
            Registre_WriteKey(l_cle, .GroupName)

            l_cle = .RacineCle & "cfd"
            Registre_WriteKey(l_cle, CStr(.Confidentiel))

            l_cle = .RacineCle & "vcube"
            Registre_WriteKey(l_cle, CStr(.Cube_Field))

            l_cle = .RacineCle & "vlist"
            Registre_WriteKey(l_cle, CStr(.List_Field))

            l_cle = .RacineCle & "total"
            Registre_WriteKey(l_cle, CStr(.List_SumVisible))

            l_cle = .RacineCle & "larg"
            Registre_WriteKey(l_cle, CStr(.List_Width))

            l_cle = .RacineCle & "dec"
            Registre_WriteKey(l_cle, CStr(.List_DecimalDigits))

            l_cle = .RacineCle & "deccube"
            Registre_WriteKey(l_cle, CStr(.Cube_DecimalDigits))

            l_cle = .RacineCle & "style"
            Registre_WriteKey(l_cle, CStr(.id_Style))

            l_cle = .RacineCle & "color"
            Registre_WriteKey(l_cle, CStr(.Colorization))

            l_cle = .RacineCle & "opea"
            Registre_WriteKey(l_cle, .OperandA)

            l_cle = .RacineCle & "opeb"
            Registre_WriteKey(l_cle, .OperandB)

            l_cle = .RacineCle & "ope"
            Registre_WriteKey(l_cle, .Operat)

            ' The expression can be stored in the text table instead of the main registry. The
            ' loader finds it either way because it fills both tables.
            If p_Use_TextTable Then
                l_cle = .RacineCle & "expr"
                Registre_Text_WriteKey(l_cle, .Expression)
            Else
                l_cle = .RacineCle & "expr"
                Registre_WriteKey(l_cle, .Expression)
            End If

        End With

        ' Stockage date de modification
        Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))
    End Sub

    ''' <summary>
    ''' Writes the four keys that Groupe_Config_Charger_Depuis_Registre reads back. GroupName is not
    ''' stored, because the loader rebuilds it from the index.
    ''' </summary>
    Public Sub GroupeRow_Enregistrer(ByVal p_Row As dtGroupeRow)
        Dim l_cle As String

        With p_Row
            l_cle = .RacineCle & "idx"
            Registre_WriteKey(l_cle, CStr(.Index))

            l_cle = .RacineCle & "grp"
            Registre_WriteKey(l_cle, .ParentName)

            l_cle = .RacineCle & "pos"
            Registre_WriteKey(l_cle, CStr(.Position))

            l_cle = .RacineCle & "nom"
            Registre_WriteKey(l_cle, .LongName)

        End With

        ' Stockage date de modification
        Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))

    End Sub

    ''' <summary>
    ''' For each changed measure row that has a matching schema field by FieldName, the group and
    ''' PositionDispo are written only when they differ from the schema. The schema row is updated
    ''' too, so a repeated call with the same changes writes nothing more. p_dtMesure's own changes
    ''' are not accepted here.
    ''' </summary>
    Public Sub Memoriser_Position_Mesures(ByVal p_dtMesure As dtCubeMesureDataTable)
        Dim l_dtChanges As dtCubeMesureDataTable
        Dim l_Modified As Boolean
        Dim l_cle As String
        Dim l_rowMesure As dtCubeMesureRow
        Dim l_rowChamp As dsCubeSchema.dtCubeChampRow

        l_Modified = False

        ' GetChanges returns Nothing when the table has no pending changes, which ends the method
        ' at once.
        l_dtChanges = CType(p_dtMesure.GetChanges(), dtCubeMesureDataTable)

        If l_dtChanges Is Nothing Then
            Exit Sub
        End If

        For Each l_rowMesure In l_dtChanges.Rows

            l_rowChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(l_rowMesure.FieldName)

            If l_rowChamp IsNot Nothing Then

                If l_rowChamp.GroupName <> l_rowMesure.GroupName Then
                    l_rowChamp.GroupName = l_rowMesure.GroupName

                    ' Stockage Groupe de Mesure
                    l_cle = l_rowChamp.RacineCle & "grp"
                    Registre_WriteKey(l_cle, l_rowMesure.GroupName)

                    l_Modified = True
                End If

                If l_rowChamp.Position <> l_rowMesure.PositionDispo Then
                    l_rowChamp.Position = l_rowMesure.PositionDispo

                    ' Stockage position
                    l_cle = l_rowChamp.RacineCle & "pos"
                    Registre_WriteKey(l_cle, CStr(l_rowMesure.PositionDispo))

                    l_Modified = True
                End If

            End If
        Next

        ' The timestamp is written and the schema changes are accepted only when at least one key
        ' was actually written.
        If l_Modified = True Then
            ' Stockage date de modification
            Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))
            _dsCubeSchema.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Goes through pending group edits by row state. Added rows are saved whole, deleted rows
    ''' remove registry keys only for groups that are not standard, and changed rows write the name,
    ''' parent and position that differ from the schema. Refresh_Groupes runs before the timestamp
    ''' and AcceptChanges when anything was written.
    ''' </summary>
    Public Sub Memoriser_Position_Groupes(ByVal p_dtGroupe As dtGroupeDataTable)
        Dim l_dtChanges As dtGroupeDataTable
        Dim l_Modified As Boolean
        Dim l_cle As String
        Dim l_rowMesure As dtGroupeRow
        Dim l_rowChamp As dsCubeSchema.dtCubeGroupeRow

        l_Modified = False

        l_dtChanges = CType(p_dtGroupe.GetChanges(), dtGroupeDataTable)

        If l_dtChanges Is Nothing Then
            Exit Sub
        End If

        For Each l_rowMesure In l_dtChanges.Rows

            ' A new row is saved under its own RacineCle, so the caller must have set that root
            ' before this runs.
            If l_rowMesure.RowState = DataRowState.Added Then

                ' Enregistrement du nouveau groupe
                GroupeRow_Enregistrer(l_rowMesure)

                l_Modified = True

            ElseIf l_rowMesure.RowState = DataRowState.Deleted Then
                ' Un groupe n'est jamais réellement supprimé
                l_rowMesure.RejectChanges()
                ' RejectChanges on the copy returned by GetChanges restores the row's values,
                ' which can't be read while it is Deleted, so GroupName and RacineCle can be used
                ' here. The original table is not touched.
                l_rowChamp = _dsCubeSchema.dtCubeGroupe.FindByGroupName(l_rowMesure.GroupName)

                If l_rowChamp IsNot Nothing Then
                    If l_rowChamp.Standard = False Then
                        GroupeRow_Supprimer(l_rowMesure)

                        l_Modified = True
                    End If
                End If

            Else

                ' A row whose group is missing from the schema is skipped silently, even if its
                ' values changed.
                l_rowChamp = _dsCubeSchema.dtCubeGroupe.FindByGroupName(l_rowMesure.GroupName)

                If l_rowChamp IsNot Nothing Then

                    If l_rowChamp.LongName <> l_rowMesure.LongName Then
                        l_rowChamp.LongName = l_rowMesure.LongName

                        ' Stockage Groupe de Mesure
                        l_cle = l_rowMesure.RacineCle & "nom"
                        Registre_WriteKey(l_cle, l_rowMesure.LongName)

                        l_Modified = True
                    End If

                    If l_rowChamp.ParentName <> l_rowMesure.ParentName Then
                        l_rowChamp.ParentName = l_rowMesure.ParentName

                        ' Stockage Groupe de Mesure
                        l_cle = l_rowMesure.RacineCle & "grp"
                        Registre_WriteKey(l_cle, l_rowMesure.ParentName)

                        l_Modified = True
                    End If

                    If l_rowChamp.Position <> l_rowMesure.Position Then
                        l_rowChamp.Position = l_rowMesure.Position

                        ' Stockage position
                        l_cle = l_rowMesure.RacineCle & "pos"
                        Registre_WriteKey(l_cle, CStr(l_rowMesure.Position))

                        l_Modified = True
                    End If
                End If
            End If
        Next

        If l_Modified = True Then
            ' Stockage date de modification
            Refresh_Groupes()
            Registre_WriteKey_NotExporting("DateConfigCube", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Now))
            _dsCubeSchema.AcceptChanges()
        End If

    End Sub

#End Region ' Gestion - Config - Définition des Groupes de Mesure
    '-------------------------------------------


    '-------------------------------------------
#Region " Gestion Registre (Avec unité d'export)"
    '-------------------------------------------

    Private Const CRYPTO_CLE As String = "CRYPTO_KEY_PLACEHOLDER"
    Private Const CRYPTO_VECTEUR As String = "CRYPTO_IV_PLACEHOLDER"

    ''' <summary>
    ''' If the cryptography call fails, the input comes back unchanged, so the result can be either
    ''' encrypted or plain text.
    ''' </summary>
    Private Function EncrypteChaine(ByVal p_chaine As String) As String
        Dim l_Crypto As New CalreVo.Kernel.ClaCryptographie(CRYPTO_CLE, CRYPTO_VECTEUR)
        If l_Crypto.EncrypteChaine(p_chaine) = False Then
            Return p_chaine
        End If
        Return l_Crypto.ChaineEncryptee
    End Function

    ''' <summary>
    ''' If decryption fails, the input comes back as it was, so a value that was never encrypted
    ''' reads back as stored.
    ''' </summary>
    Private Function DecrypteChaine(ByVal p_chaine As String) As String
        Dim l_Crypto As New CalreVo.Kernel.ClaCryptographie(CRYPTO_CLE, CRYPTO_VECTEUR)
        If l_Crypto.DecrypteChaine(p_chaine) = False Then
            Return p_chaine
        End If

        Return l_Crypto.ChaineDecryptee
    End Function

    ' REGISTRE
    Public Function Registre_ReadKey(ByVal p_Key As String, ByVal p_ValeurDefaut As String, _
                                     Optional ByVal p_Decrypte As Boolean = False) As String
        ' Always adds the env_<id>_ prefix, unlike the write methods. With p_Decrypte set, the
        ' default is encrypted before the read, so a missing key decrypts back to the plain
        ' default.
        Dim st As String
        st = "env_" & _Id_env & "_" & p_Key
        If p_Decrypte Then
            Return DecrypteChaine(g_DataLayer.ReadRegistry(st, EncrypteChaine(p_ValeurDefaut)))
        Else
            Return g_DataLayer.ReadRegistry(st, p_ValeurDefaut)
        End If
    End Function

    ''' <summary>
    ''' Used for the modification timestamp, so an export captures only configuration keys and never
    ''' the date.
    ''' </summary>
    Public Sub Registre_WriteKey_NotExporting(ByVal p_Key As String, ByVal p_Valeur As String, _
                                     Optional ByVal p_Encrypte As Boolean = False)
        If Mode_Export_Config Then Exit Sub
        Registre_WriteKey(p_Key, p_Valeur, p_Encrypte)
    End Sub

    ''' <summary>
    ''' A key that already starts with "env_" is used as it stands, otherwise the env_&lt;id&gt;_
    ''' prefix is added. Encryption is applied before the branch, so exported values are encrypted
    ''' too.
    ''' </summary>
    Public Sub Registre_WriteKey(ByVal p_Key As String, ByVal p_Valeur As String, _
                                     Optional ByVal p_Encrypte As Boolean = False)
        Dim st As String
        Dim l_Valeur As String
        If p_Key.StartsWith("env_") Then
            st = p_Key
        Else
            st = "env_" & _Id_env & "_" & p_Key
        End If
        If p_Encrypte Then
            l_Valeur = EncrypteChaine(p_Valeur)
        Else
            l_Valeur = p_Valeur
        End If
        If Mode_Export_Config Then
            Dim dremp As DataRow = ds_Export_Config.Tables(0).NewRow()
            dremp.Item("table") = "registre"
            If p_Key.StartsWith("env_") Then
                ' The exported key loses its environment prefix so it does not depend on the
                ' environment. For example, "env_3_mesure_x_pos": the '_' found from index 4 is at
                ' 5, which leaves "mesure_x_pos".
                dremp.Item("cle") = p_Key.Substring(p_Key.IndexOf("_", 4) + 1)
            Else
                dremp.Item("cle") = p_Key
            End If
            dremp.Item("valeur") = l_Valeur
            ds_Export_Config.Tables(0).Rows.Add(dremp)
        Else
            g_DataLayer.WriteRegistry(st, l_Valeur)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing in export mode. The prefix is always added, so the key must be passed without
    ''' "env_".
    ''' </summary>
    Public Sub Registre_DeleteKey(ByVal p_Key As String)
        Dim st As String
        st = "env_" & _Id_env & "_" & p_Key
        If Mode_Export_Config = False Then
            g_DataLayer.DeleteRegistry(st)
        End If
    End Sub
    ' REGISTRE TEXT
    Public Function Registre_Text_ReadKey(ByVal p_Key As String, ByVal p_ValeurDefaut As String, _
                                          Optional ByVal p_Decrypte As Boolean = False) As String
        ' Reads from the registry text table, with the same prefixing and default handling as
        ' Registre_ReadKey.
        Dim st As String
        st = "env_" & _Id_env & "_" & p_Key
        If p_Decrypte Then
            Return DecrypteChaine(g_DataLayer.ReadRegistryText(st, EncrypteChaine(p_ValeurDefaut)))
        Else
            Return g_DataLayer.ReadRegistryText(st, p_ValeurDefaut)
        End If
    End Function

    ''' <summary>
    ''' Same routing as Registre_WriteKey but with no encryption option. Exported rows are tagged
    ''' "registre_text" so they can be told apart from main-registry rows.
    ''' </summary>
    Public Sub Registre_Text_WriteKey(ByVal p_Key As String, ByVal p_Valeur As String)
        Dim st As String
        If p_Key.StartsWith("env_") Then
            st = p_Key
        Else
            st = "env_" & _Id_env & "_" & p_Key
        End If
        If Mode_Export_Config Then
            Dim dremp As DataRow = ds_Export_Config.Tables(0).NewRow()
            dremp.Item("table") = "registre_text"
            If p_Key.StartsWith("env_") Then
                dremp.Item("cle") = p_Key.Substring(p_Key.IndexOf("_", 4) + 1)
            Else
                dremp.Item("cle") = p_Key
            End If
            dremp.Item("valeur") = p_Valeur
            ds_Export_Config.Tables(0).Rows.Add(dremp)
        Else
            g_DataLayer.WriteRegistryText(st, p_Valeur)
        End If
    End Sub

    Public Sub Registre_Text_DeleteKey(ByVal p_Key As String)
        Dim st As String
        ' Like Registre_DeleteKey but for the text table, and also skipped during export.
        st = "env_" & _Id_env & "_" & p_Key
        If Mode_Export_Config = False Then
            g_DataLayer.DeleteRegistryText(st)
        End If
    End Sub

#End Region ' Gestion Registre
    '-------------------------------------------

End Class
