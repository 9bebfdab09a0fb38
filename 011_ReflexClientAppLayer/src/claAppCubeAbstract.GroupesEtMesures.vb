' Builds, clears and reads the group and measure rows of the cube schema held in _dsCubeSchema.
' f_Schema_Ajouter_Groupes_et_Mesures drives the build: it loads environment-prefixed registry
' keys into one dsRegistre1, adds four standard groups, then generic and typed specific groups,
' then simple, aggregated and calculated measures, and ERP measures when _Config_MesuresERP is
' set. The f_Schema_RAZ_ methods remove rows whose names match the specific, configurable or ERP
' patterns, then commit the dataset. Get_table_Mesure and Get_Liste_Mesures_Expressions_Agregees
' read measure-axis rows in position order. Get_Libelle_Categorie turns category codes and field
' names into localized captions.
Option Strict On
Option Explicit On 

Imports System.Collections.Generic
Imports VB = Microsoft.VisualBasic

Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel

Partial Public MustInherit Class claAppCubeAbstract
    ''' <summary>
    ''' When True, f_Schema_Ajouter_Groupes_et_Mesures also adds the ERP measures as its last step.
    ''' </summary>
    Protected _Config_MesuresERP As Boolean
    ''' <summary>
    ''' Its Abreviation is appended to the registry key prefix of typed specific groups, so those
    ''' groups are read per cube and not per environment.
    ''' </summary>
    Protected _rowCubeInfo As dsCubeSchema.dtCubeInfoRow

#Region "Export"
    ''' <summary>
    ''' Codes are compared in lower case, so "Date-Y" and "date-y" give the same caption. For the
    ''' year codes, Exercice_Mois = 0 selects the "année" wording and any other value selects the
    ''' "exercice" wording; for example "y1" gives the "Année N-1" text when Exercice_Mois is 0 and
    ''' the "Exercice N-1" text otherwise. Codes with no matching Case fall through to the schema
    ''' field lookup.
    ''' </summary>
    Public Function Get_Libelle_Categorie(ByVal p_code As String) As String
        Dim rowchamp As dsCubeSchema.dtCubeChampRow

        Select Case p_code.ToLower
            Case "date-y" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0477", "Les années"))
                Return (g_Local.GetText("_#0275", "Les exercices"))
            Case "date-y0" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0480", "L'année N"))
                Return (g_Local.GetText("_#0276", "L'exercice N"))
            Case "date-y1" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0481", "L'année N-1"))
                Return (g_Local.GetText("_#0277", "L'exercice N-1"))
            Case "date-y2" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0482", "L'année N-2"))
                Return (g_Local.GetText("_#0278", "L'exercice N-2"))
            Case "date-y0-y1" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0483", "Les années N et N-1"))
                Return (g_Local.GetText("_#0279", "Les exercices N et N-1"))
            Case "date-y0-y1-y2" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0484", "Les années N, N-1 et N-2"))
                Return (g_Local.GetText("_#0280", "Les exercices N, N-1 et N-2"))
            Case "date-mmmy" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0257", "Les années et mois"))
                Return (g_Local.GetText("_#0261", "Les exercices et mois"))
            Case "date-qqy" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0256", "Les années et trimestres"))
                Return (g_Local.GetText("_#0262", "Les exercices et trimestres"))
            Case "date-qq" : Return (g_Local.GetText("_#0478", "Les trimestres"))
            Case "date-mmm" : Return (g_Local.GetText("_#0479", "Les mois"))
            Case "date-w" : Return (g_Local.GetText("_#0258", "Les semaines"))
            Case "date-d", "date-dm", "date-dy", "date-dw" : Return (g_Local.GetText("_#0259", "Les jours"))
            Case "ca-y0-y1" : Return (g_Local.GetText("_#0485", "Comparatif N et N-1"))
            Case "ca-y0-y1-y2" : Return (g_Local.GetText("_#0486", "Comparatif N, N-1 et N-2"))
            Case "report_c", "report_r" : Return (g_Local.GetText("_#0487", "général"))
            Case "measure" : Return (g_Local.GetText("_#0488", "Mesures"))
            Case "y0" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0489", "Année N"))
                Return (g_Local.GetText("_#0281", "Exercice N"))
            Case "y1" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0490", "Année N-1"))
                Return (g_Local.GetText("_#0282", "Exercice N-1"))
            Case "y2" : If Exercice_Mois = 0 Then Return (g_Local.GetText("_#0491", "Année N-2"))
                Return (g_Local.GetText("_#0283", "Exercice N-2"))
            Case "%n/n-1" : Return (g_Local.GetText("_#0492", "% Evolution N/N-1"))
            Case "n/n-1" : Return (g_Local.GetText("_#0493", "Evolution N/N-1"))
            Case "%n/n-2" : Return (g_Local.GetText("_#0494", "% Evolution N/N-2"))
            Case "n/n-2" : Return (g_Local.GetText("_#0495", "Evolution N/N-2"))
            Case "%n-1/n-2" : Return (g_Local.GetText("_#0496", "% Evolution N-1/N-2"))
            Case "n-1/n-2" : Return (g_Local.GetText("_#0497", "Evolution N-1/N-2"))
        End Select

        ' This lookup uses p_code exactly as passed, not lowered. An unknown code is returned
        ' unchanged. A known field returns its long name after Mesure_Remplacer_MotsCles_Nom has
        ' replaced the keywords in it.
        rowchamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(p_code)
        If rowchamp Is Nothing Then
            Return p_code
        Else
            Return (Mesure_Remplacer_MotsCles_Nom(rowchamp.Cube_LongName))
        End If
    End Function

    ''' <summary>
    ''' Copies each measure-axis row of the schema into a new, detached dtCubeMesure table, in
    ''' position order. When p_Avec_Mesures_Calculees is False, rows whose trimmed cube_operat is
    ''' non-empty (calculated measures) are left out.
    ''' </summary>
    Function Get_table_Mesure(ByVal p_Avec_Mesures_Calculees As Boolean) As dsCubeConfig.dtCubeMesureDataTable
        Dim rowCubeChamp As dsCubeSchema.dtCubeChampRow
        Dim rowCubeMesure As dsCubeConfig.dtCubeMesureRow
        Dim dtCubeMesure As New dsCubeConfig.dtCubeMesureDataTable
        Dim dv As DataView
        Dim rowview As DataRowView

        dv = New DataView(_dsCubeSchema.dtCubeChamp)
        ' The enum value is concatenated as its number, so the filter compares cube_axis with the
        ' integer of eCubeAxe.eMesure.
        dv.RowFilter = "cube_axis=" & eCubeAxe.eMesure
        If p_Avec_Mesures_Calculees = False Then
            dv.RowFilter &= " AND LEN(TRIM(cube_operat))=0"
        End If
        dv.Sort = "position"
        For Each rowview In dv
            rowCubeChamp = CType(rowview.Row, dsCubeSchema.dtCubeChampRow)
            rowCubeMesure = CType(dtCubeMesure.NewRow, dsCubeConfig.dtCubeMesureRow)
            With rowCubeMesure
                .FieldName = rowCubeChamp.FieldName
                .MeasureName = rowCubeChamp.ShortName
                .LongName = rowCubeChamp.Cube_LongName
                .id_Style = rowCubeChamp.Cube_MeasureStyle
                .PositionDispo = rowCubeChamp.Position
                .Operat = rowCubeChamp.Cube_Operat
                .OperandA = rowCubeChamp.Cube_OperandA
                .OperandB = rowCubeChamp.Cube_OperandB
                .Expression = rowCubeChamp.Cube_Expression
                .Colorization = rowCubeChamp.Cube_Colorization
                .GroupName = rowCubeChamp.GroupName
                .DecimalDigits = rowCubeChamp.Cube_DecimalDigits
                .SQLSelect = rowCubeChamp.Cube_SQLSelect
                .Standard = rowCubeChamp.Standard
                ' The prefix test also matches longer names such as "mesure_gen_spe_…" and
                ' "mesure_calc_gen_…", so all of these are flagged Generic.
                If .FieldName.StartsWith("mesure_gen") OrElse .FieldName.StartsWith("mesure_calc_gen") Then
                    .Generic = True
                Else
                    .Generic = False
                End If
            End With
            dtCubeMesure.Rows.Add(rowCubeMesure)
        Next
        ' Accepting changes leaves every copied row Unchanged, so later edits to the returned
        ' table can be told apart from the initial load by row state.
        dtCubeMesure.AcceptChanges()
        Return (dtCubeMesure)
    End Function
#End Region

    ''' <summary>
    ''' Returns the field names, in position order, of measure-axis rows that are neither generic
    ''' nor typed ("mesure_gen…", "mesure_typ…"), have no SQL select text and no operator. These are
    ''' the plain stored measures that remain available for aggregation.
    ''' </summary>
    Function Get_Liste_Mesures_Expressions_Agregees() As ArrayList
        Dim Dataview_CubeChamp As DataView
        Dim rowCubeChamp As dsCubeSchema.dtCubeChampRow
        Dim ListeMesures As New ArrayList
        Dataview_CubeChamp = New DataView(_dsCubeSchema.dtCubeChamp)
        Dataview_CubeChamp.RowFilter = "cube_axis=" & eCubeAxe.eMesure
        Dataview_CubeChamp.RowFilter &= " AND fieldname NOT LIKE 'mesure_gen%' AND fieldname NOT LIKE 'mesure_typ%' AND LEN(TRIM(Cube_SQLSelect))=0 "
        Dataview_CubeChamp.RowFilter &= " AND LEN(TRIM(cube_operat))=0"
        Dataview_CubeChamp.Sort = "position"
        For Each rowview As DataRowView In Dataview_CubeChamp
            rowCubeChamp = CType(rowview.Row, dsCubeSchema.dtCubeChampRow)
            ListeMesures.Add(rowCubeChamp.FieldName)
        Next
        Return (ListeMesures)
    End Function

    ''' <summary>
    ''' Appends two top-level groups, "mes" and "mesgen", each followed by its "_div" child group.
    ''' Positions continue past the current highest position in steps of 100, so they sort after any
    ''' existing group.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Groupes_Standards()
        Dim rowGroupe As dsCubeSchema.dtCubeGroupeRow
        Dim Position As Integer

        'Déterminer la plus grande position dans la configuration des groupes
        If _dsCubeSchema.dtCubeGroupe.Rows.Count = 0 Then
            Position = 0
        Else
            ' Compute over an empty table gives DBNull, which CInt cannot convert; the row count
            ' check avoids that case. Example: a current max of 250 gives positions 350, 450, 550
            ' and 650; an empty table gives 100 to 400.
            Position = CInt(_dsCubeSchema.dtCubeGroupe.Compute("max(position)", ""))
        End If

        rowGroupe = _dsCubeSchema.dtCubeGroupe.NewdtCubeGroupeRow
        With rowGroupe
            .GroupName = "mes"
            .LongName = g_Local.GetText("_#0351", "Mesures du cube")
            .ParentName = ""
            Position += 100
            .Position = Position
            .Standard = True
        End With
        _dsCubeSchema.dtCubeGroupe.Rows.Add(rowGroupe)

        rowGroupe = _dsCubeSchema.dtCubeGroupe.NewdtCubeGroupeRow
        With rowGroupe
            .GroupName = "mes_div"
            .LongName = g_Local.GetText("_#0269", "Autres mesures")
            .ParentName = "mes"
            Position += 100
            .Position = Position
            .Standard = True
        End With
        _dsCubeSchema.dtCubeGroupe.Rows.Add(rowGroupe)

        rowGroupe = _dsCubeSchema.dtCubeGroupe.NewdtCubeGroupeRow
        With rowGroupe
            .GroupName = "mesgen"
            .LongName = g_Local.GetText("_#0352", "Mesures agrégées génériques")
            .ParentName = ""
            Position += 100
            .Position = Position
            .Standard = True
        End With
        _dsCubeSchema.dtCubeGroupe.Rows.Add(rowGroupe)

        rowGroupe = _dsCubeSchema.dtCubeGroupe.NewdtCubeGroupeRow
        With rowGroupe
            .GroupName = "mesgen_div"
            .LongName = g_Local.GetText("_#0269", "Autres mesures")
            .ParentName = "mesgen"
            Position += 100
            .Position = Position
            .Standard = True
        End With
        _dsCubeSchema.dtCubeGroupe.Rows.Add(rowGroupe)
    End Sub

    ''' <summary>
    ''' Creates one group per registry entry ending in "idx" under the generic or typed key prefix.
    ''' Each entry's name, parent, position and caption come from sibling keys sharing the same
    ''' base.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Groupes_Specifiques(ByRef p_ds As dsRegistre1, ByVal p_Generique As Boolean)
        Dim motcle As String
        Dim motcle_Base As String
        Dim rows As dsRegistre1.crms_registreRow()
        Dim rowGroupe As dsCubeSchema.dtCubeGroupeRow
        Dim groupe As String
        Dim type_groupe As String
        Dim type_motcle As String
        Dim i As Integer

        'Groupes génériques ou typés
        If p_Generique Then
            type_groupe = "groupe_gen_spe"
            ' Generic groups use a key prefix shared by the whole environment; typed groups at 199
            ' add the cube abbreviation to the prefix.
            type_motcle = "env_" & _Id_env & "_groupe_gen_spe"
        Else
            type_groupe = "groupe_typ_spe"
            type_motcle = "env_" & _Id_env & "_groupe_typ_spe_" & _rowCubeInfo.Abreviation
        End If

        ' Both LIKE conditions must hold, so only the "…idx" key of each group is selected, one
        ' row per group.
        rows = CType(p_ds.crms_registre.Select("cle LIKE '" & type_motcle & "%' AND cle LIKE '%idx'"), dsRegistre1.crms_registreRow())
        If rows.Length > 0 Then
            For i = 0 To rows.Length - 1
                ' Strips the three-character "idx" suffix. For example "env_3_groupe_gen_spe_7idx"
                ' gives the base "env_3_groupe_gen_spe_7", from which the "grp", "pos" and "nom"
                ' keys are built.
                motcle_Base = rows(i).cle.Substring(0, rows(i).cle.Length - 3)

                motcle = motcle_Base & "idx"
                ' The group name is the prefix plus the stored index value, for example
                ' "groupe_gen_spe_4". A missing key yields "…_0".
                groupe = type_groupe & "_" & p_ds.ReadKey(motcle, "0")
                rowGroupe = _dsCubeSchema.dtCubeGroupe.AddNewRow(groupe)
                ' When AddNewRow returns Nothing, no fields are set for that entry and the loop
                ' moves on.
                If rowGroupe IsNot Nothing Then
                    rowGroupe.Standard = False

                    motcle = motcle_Base & "grp"
                    rowGroupe.ParentName = p_ds.ReadKey(motcle, "0")

                    motcle = motcle_Base & "pos"
                    ' CInt throws if the stored position is not numeric; a missing key gives
                    ' position 0.
                    rowGroupe.Position = CInt(p_ds.ReadKey(motcle, "0"))

                    motcle = motcle_Base & "nom"
                    rowGroupe.LongName = p_ds.ReadKey(motcle, "")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes the five configurable simple measures, "mesure_conf_1" to "mesure_conf_5", skipping
    ''' any that are absent.
    ''' </summary>
    Private Sub f_Schema_RAZ_Mesures_Simples_Specifiques()
        Dim motcle As String
        Dim rowChamp As dsCubeSchema.dtCubeChampRow
        Dim i As Integer

        For i = 1 To 5
            motcle = "mesure_conf_" & i.ToString
            rowChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(motcle)
            If rowChamp IsNot Nothing Then
                _dsCubeSchema.dtCubeChamp.Rows.Remove(rowChamp)
            End If
        Next
        ' AcceptChanges on the whole dataset leaves every table in it with no pending row states.
        _dsCubeSchema.AcceptChanges()
    End Sub

    Private Sub f_Schema_RAZ_Mesures_Agregees_Specifiques()
        Dim motcle As String
        Dim rowChamp As dsCubeSchema.dtCubeChampRow
        Dim i As Integer

        Dim Liste_Key_Measure As New ArrayList
        Dim rowsChamp As DataRow()
        ' Field names from both the generic and typed specific patterns are collected first, then
        ' each row is found again by name and removed.
        rowsChamp = _dsCubeSchema.dtCubeChamp.Select("FieldName LIKE 'mesure_gen_spe%'")
        For i = 0 To rowsChamp.Length - 1
            rowChamp = CType(rowsChamp(i), dsCubeSchema.dtCubeChampRow)
            Liste_Key_Measure.Add(rowChamp.FieldName)
        Next
        rowsChamp = _dsCubeSchema.dtCubeChamp.Select("FieldName LIKE 'mesure_typ_spe%'")
        For i = 0 To rowsChamp.Length - 1
            rowChamp = CType(rowsChamp(i), dsCubeSchema.dtCubeChampRow)
            Liste_Key_Measure.Add(rowChamp.FieldName)
        Next
        For Each motcle In Liste_Key_Measure
            rowChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(motcle)
            _dsCubeSchema.dtCubeChamp.Rows.Remove(rowChamp)
        Next
        _dsCubeSchema.AcceptChanges()
    End Sub

    Private Sub f_Schema_RAZ_Mesures_Calculees_Specifiques()
        Dim motcle As String
        Dim rowChamp As dsCubeSchema.dtCubeChampRow
        Dim i As Integer

        Dim Liste_Key_Measure As New ArrayList
        Dim rowsChamp As DataRow()
        ' Only non-standard calculated measures are removed; rows with Standard = True are kept.
        rowsChamp = _dsCubeSchema.dtCubeChamp.Select("FieldName LIKE 'mesure_calc%' AND Standard=False")
        For i = 0 To rowsChamp.Length - 1
            rowChamp = CType(rowsChamp(i), dsCubeSchema.dtCubeChampRow)
            Liste_Key_Measure.Add(rowChamp.FieldName)
        Next
        For Each motcle In Liste_Key_Measure
            rowChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(motcle)
            _dsCubeSchema.dtCubeChamp.Rows.Remove(rowChamp)
        Next
        _dsCubeSchema.AcceptChanges()
    End Sub

    Private Sub f_Schema_RAZ_Groupes()
        Dim motcle As String
        Dim rowGroupe As dsCubeSchema.dtCubeGroupeRow
        Dim i As Integer

        Dim Liste_Groupe As New ArrayList
        Dim rowsGroupe As DataRow()
        ' Removes every generic and typed specific group by name pattern; the standard groups
        ' "mes", "mes_div", "mesgen" and "mesgen_div" do not match either pattern and are kept.
        rowsGroupe = _dsCubeSchema.dtCubeGroupe.Select("GroupName LIKE 'groupe_gen_spe%'")
        For i = 0 To rowsGroupe.Length - 1
            rowGroupe = CType(rowsGroupe(i), dsCubeSchema.dtCubeGroupeRow)
            Liste_Groupe.Add(rowGroupe.GroupName)
        Next
        rowsGroupe = _dsCubeSchema.dtCubeGroupe.Select("GroupName LIKE 'groupe_typ_spe%'")
        For i = 0 To rowsGroupe.Length - 1
            rowGroupe = CType(rowsGroupe(i), dsCubeSchema.dtCubeGroupeRow)
            Liste_Groupe.Add(rowGroupe.GroupName)
        Next
        For Each motcle In Liste_Groupe
            rowGroupe = _dsCubeSchema.dtCubeGroupe.FindByGroupName(motcle)
            _dsCubeSchema.dtCubeGroupe.Rows.Remove(rowGroupe)
        Next
        _dsCubeSchema.AcceptChanges()
    End Sub

    Private Sub f_Schema_RAZ_Mesures_ERP()
        Dim motcle As String
        Dim rowChamp As dsCubeSchema.dtCubeChampRow
        Dim i As Integer

        ' The "000" format gives the names "mesure_erp_001" to "mesure_erp_100"; names beyond 100
        ' are not checked.
        For i = 1 To 100
            motcle = "mesure_erp_" & i.ToString("000")
            rowChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(motcle)
            If rowChamp IsNot Nothing Then
                _dsCubeSchema.dtCubeChamp.Rows.Remove(rowChamp)
            End If
        Next
        _dsCubeSchema.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Order matters here: group keys are loaded before the group methods read them, and measure
    ''' keys, both plain and text, are loaded into the same dsRegistre1 before the measure methods
    ''' receive it.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Groupes_et_Mesures()
        Dim ds As New dsRegistre1
        Dim motcle_Base As String

        'Charger les configurations des groupes
        motcle_Base = "env_" & _Id_env.ToString.Trim & "_groupe"
        g_DataLayer.FillRegistryLike(ds, motcle_Base)

        'Ajouter les groupes du cube et leur position
        f_Schema_Ajouter_Groupes_Standards()
        ' Generic specific groups are added first, then the typed ones for this cube.
        f_Schema_Ajouter_Groupes_Specifiques(ds, True)
        f_Schema_Ajouter_Groupes_Specifiques(ds, False)

        'Ajouter les mesures
        motcle_Base = "env_" & _Id_env.ToString.Trim & "_mesure"
        ' The measure registry keys and their text values are loaded by two separate calls under
        ' the same prefix.
        g_DataLayer.FillRegistryLike(ds, motcle_Base)
        g_DataLayer.FillRegistryTextLike(ds, motcle_Base)

        '########## Simple
        f_Schema_Ajouter_Mesures_Simples_Specifiques()

        '########## Agrégé
        f_Schema_Ajouter_Mesures_Agregees_Specifiques(ds, True)
        ' Each measure kind is added for the generic variant first (True), then for the typed
        ' variant (False).
        f_Schema_Ajouter_Mesures_Agregees_Specifiques(ds, False)

        '########## Calculés
        f_Schema_Ajouter_Mesures_Calculees_Specifiques(ds, True)
        f_Schema_Ajouter_Mesures_Calculees_Specifiques(ds, False)

        ' ERP measures are added only when the configuration flag is set, and always after all the
        ' other measures.
        If _Config_MesuresERP Then
            f_Schema_Ajouter_Mesures_ERP(ds)
        End If
    End Sub

End Class 'claAppCubeAbstract
