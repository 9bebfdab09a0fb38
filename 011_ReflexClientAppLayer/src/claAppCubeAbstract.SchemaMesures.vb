' Builds the cube's measure fields in _dsCubeSchema from registry keys, and answers queries over
' that schema. The four Ajouter routines share one pattern. Each finds the key root of every
' configured measure, asks dtCubeChamp.AddNewRow for a row, skips the measure when no row comes
' back, and then fills names, group, confidentiality, visibility, decimals and style from keys
' built as root plus a suffix. They depend on dtCubeGroupe already being filled, because any group
' name not found there is replaced by a fallback group. The remaining routines read the finished
' schema: labels, time axes, group paths, the group list, duplicate-name checks, configuration
' loaders, and recording which empty columns should show zero or blank.
#Region "Imports"
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports System.Data.SqlClient
Imports CalreVo.Kernel
#End Region

Partial Public MustInherit Class claAppCubeAbstract
#Region "Attributs"
#End Region

#Region "Schéma: ajouter les champs/mesures à partir du registre => Schema_Ajouter_xxx()"
    ''' <summary>
    ''' Handles up to five simple measures, numbered 1 to 5. A slot counts as active only when its
    ''' key root plus "nom" holds a non-empty name. With _Abreviation "ab", slot 2 reads
    ''' "mesure_conf_ab2nom" and so on, yet the field itself is named "mesure_conf_2" with no
    ''' abbreviation. New fields are placed after the highest position already in dtCubeChamp.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Mesures_Simples_Specifiques()

        'Pour chaque mesure simple (un seul indicateur) stockée dans le registre

        'Variables de travail
        Dim _Pref As String
        Dim _Pos As Int32
        Dim _FieldName As String
        Dim _CleRegistre As String
        Dim _LongName As String
        Dim i As Int32

        'Préfixe des clés de registre
        _Pref = "mesure_conf_" & _Abreviation

        'Cherche la position max. dans la table des champs du cube
        If _dsCubeSchema.dtCubeChamp.Rows.Count = 0 Then
            ' An empty table is handled apart because Compute("max(...)") over no rows returns
            ' DBNull, and CInt would throw on it.
            _Pos = 0
        Else
            ' New fields continue from this maximum. With a max of 40 and only slots 1 and 3
            ' active, they get positions 41 and 42.
            _Pos = CInt(_dsCubeSchema.dtCubeChamp.Compute("max(position)", ""))
        End If

        'Pour chaque champ mesure défini dans le registe -> lui créer une entrée dans le schema
        For i = 1 To 5

            'Lit le nom de la mesure dans le registre
            'Si le nom de la mesure est renseigné ==> elle est activée
            'Sinon, elle ne l'est pas
            _CleRegistre = _Pref & CStr(i) & "nom"
            ' The empty default makes a missing key read as a disabled slot.
            _LongName = Registre_ReadKey(_CleRegistre, "", False)

            'Si la mesure est activée...
            If Not String.IsNullOrEmpty(_LongName) Then
                'Nom du champ 
                _FieldName = "mesure_conf_" & CStr(i)

                'Crée le champ mesure dans la table schema
                _Pos = _Pos + 1
                ' The position is incremented before the row is requested. If AddNewRow returns
                ' Nothing, that position is still used up.
                Dim _Row_camp As dsCubeSchema.dtCubeChampRow = _
                _dsCubeSchema.dtCubeChamp.AddNewRow(_FieldName, _Pos)
                ' When AddNewRow gives no row, the remaining keys of this slot are not read at
                ' all.
                If _Row_camp Is Nothing Then Continue For

                ' As for the other measure kinds, the root stored here includes the measure index.
                _Row_camp.RacineCle = _Pref & CStr(i)

                ' Registry-defined measures are all flagged non-standard here, as in the other
                ' Ajouter routines.
                _Row_camp.Standard = False

                'Nom long
                _Row_camp.Cube_LongName = _LongName
                ' The cube and the list both show the same long name.
                _Row_camp.List_LongName = _LongName

                'Nom court
                _CleRegistre = _Pref & CStr(i) & "nomc"
                ' If the short-name key is missing, the short name falls back to the long name
                ' just read.
                _Row_camp.ShortName = Registre_ReadKey(_CleRegistre, _LongName, False)

                'Groupe
                _CleRegistre = _Pref & "grp"
                ' The group key has no slot index, so all five simple measures of this type share
                ' one group setting.
                _Row_camp.GroupName = Registre_ReadKey(_CleRegistre, "mes_div", False)
                ' Only groups already present in dtCubeGroupe are kept; anything else, including
                ' an empty value, falls back to "mes_div".
                If Not _dsCubeSchema.dtCubeGroupe.ExistsGroupName(_Row_camp.GroupName) Then
                    _Row_camp.GroupName = "mes_div"
                End If

                'Champ confidentiel
                _CleRegistre = _Pref & CStr(i) & "cfd"
                ' CBool accepts boolean text or a number. Any other text raises
                ' InvalidCastException and stops the whole loop.
                _Row_camp.Confidentiel = CBool(Registre_ReadKey(_CleRegistre, "False", False))

                'Modalités d'affichage: visible individuellement ou pas
                _CleRegistre = _Pref & CStr(i) & "vcube"
                ' A measure hidden from the cube stays in the schema but gets the undefined axis
                ' instead of the measure axis.
                If CBool(Registre_ReadKey(_CleRegistre, "True", False)) Then
                    'Visible
                    _Row_camp.Cube_Axis = eCubeAxe.eMesure
                Else
                    'Non visible
                    _Row_camp.Cube_Axis = eCubeAxe.eUndefined
                End If

                ' Visibility in the list is set separately from cube visibility and defaults to
                ' shown.
                _CleRegistre = _Pref & CStr(i) & "vlist"
                _Row_camp.List_Field = CBool(Registre_ReadKey(_CleRegistre, "True", False))

                'Affichage d'un total
                _CleRegistre = _Pref & CStr(i) & "total"
                ' Whether the list shows a total for this column defaults to yes.
                _Row_camp.List_SumVisible = CBool(Registre_ReadKey(_CleRegistre, "True", False))

                'Nombre de décimales
                _CleRegistre = _Pref & CStr(i) & "deccube"
                ' Val reads leading digits and yields 0 for text it cannot parse, and CInt rounds
                ' the result: "2.6" becomes 3 and "abc" becomes 0. The default -1 applies only
                ' when the key is absent.
                _Row_camp.Cube_DecimalDigits = CInt(Val(Registre_ReadKey(_CleRegistre, "-1", False)))

                _CleRegistre = _Pref & CStr(i) & "dec"
                ' The list keeps its own decimal count, separate from the cube's, with a default
                ' of 0.
                _Row_camp.List_DecimalDigits = CInt(Val(Registre_ReadKey(_CleRegistre, "0", False)))

                'Largeur colonne
                _CleRegistre = _Pref & CStr(i) & "larg"
                ' The column width defaults to 75 when the key is absent.
                _Row_camp.List_Width = CInt(Val(Registre_ReadKey(_CleRegistre, "75", False)))

                'Filtre grille et filtre liste activés
                _Row_camp.List_GridEnabled = True
                ' Grid and filter are turned on unconditionally; no registry key controls them.
                _Row_camp.List_FilterEnabled = True

                'Style
                _CleRegistre = _Pref & CStr(i) & "style"
                _Row_camp.Cube_MeasureStyle = CInt(Val(Registre_ReadKey(_CleRegistre, "1", False)))
                ' The list style is derived from the cube style and the list decimals. For that
                ' reason it must run after both have been set above.
                _Row_camp.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(_Row_camp.Cube_MeasureStyle, _Row_camp.List_DecimalDigits)

                'Coloration
                _CleRegistre = _Pref & CStr(i) & "color"
                ' Colorization is read through Val, the same way as the numeric keys above.
                _Row_camp.Cube_Colorization = CInt(Val(Registre_ReadKey(_CleRegistre, "1", False)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds aggregated measures defined in the registry dataset p_ds, either generic or for this
    ''' cube type. Each row whose key starts with the environment/prefix string and ends in "idx"
    ''' marks one measure. Its key root is that key minus "idx". The field name is the prefix plus
    ''' the value of root &amp; "code". For example, code "ca" gives "mesure_typ_spe_ca". The
    ''' position is read from the registry, not appended.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Mesures_Agregees_Specifiques(ByRef p_ds As dsRegistre1, ByVal p_Generique As Boolean)
        'Pour chaque mesure définie spécifiquement dans le regitre

        'V1=> RFT 4163
        'Variables de travail
        Dim i As Int32
        Dim _Pos As Int32
        Dim _FieldName As String
        Dim _CleRegistre As String
        Dim _Cle As String
        Dim _Pref As String
        Dim _Suff As String

        ' Generic keys carry no type abbreviation, so they apply to every cube type. Type-specific
        ' keys append _rowCubeInfo.Abreviation. With _Id_env 3 and "ab", the search string is
        ' "env_3_mesure_typ_spe_ab".
        If p_Generique Then
            _Pref = "mesure_gen_spe"
            _Suff = "env_" & CStr(_Id_env) & "_" & _Pref
        Else
            _Pref = "mesure_typ_spe"
            _Suff = "env_" & CStr(_Id_env) & "_" & _Pref & "_" & _rowCubeInfo.Abreviation
        End If

        'Cherche les mesures spécifiques du type
        Dim _rowsMesures() As dsRegistre1.crms_registreRow = _
            DirectCast(p_ds.crms_registre.Select("cle LIKE '" & _Suff & "%' AND cle LIKE '%idx'"), dsRegistre1.crms_registreRow())

        'Pour chaque mesure config. ajoutée sur le type=> créer le champ correspondant dans le schema
        If _rowsMesures.Length > 0 Then
            For i = 0 To _rowsMesures.Length - 1

                ' Dropping the last three characters removes "idx" and leaves the root that every
                ' other key of this measure is built on.
                _Cle = _rowsMesures(i).cle.Substring(0, (_rowsMesures(i).cle.Length - 3))

                _CleRegistre = _Cle & "code"

                ' If the code key is absent, the field name is just the prefix followed by "_".
                _FieldName = _Pref & "_" & p_ds.ReadKey(_CleRegistre, "")

                _CleRegistre = _Cle & "pos"
                ' CInt on the raw string throws on non-numeric text, unlike the Val-based reads
                ' used for decimals and width.
                _Pos = CInt(p_ds.ReadKey(_CleRegistre, "0"))

                'Crée le nouveau champ mesure généralisée
                Dim _rowCham As dsCubeSchema.dtCubeChampRow = _
                _dsCubeSchema.dtCubeChamp.AddNewRow(_FieldName, _Pos)
                If _rowCham Is Nothing Then Continue For

                ' This key root & "nom" is the one the long-name read uses two statements later,
                ' after RacineCle is stored.
                _CleRegistre = _Cle & "nom"
                _rowCham.RacineCle = _Cle

                _rowCham.Standard = False

                'Nom long
                _rowCham.Cube_LongName = p_ds.ReadKey(_CleRegistre, "")
                _rowCham.List_LongName = _rowCham.Cube_LongName

                'Nom court
                _CleRegistre = _Cle & "nomc"
                _rowCham.ShortName = p_ds.ReadKey(_CleRegistre, _rowCham.Cube_LongName)

                'Groupe
                _CleRegistre = _Cle & "grp"
                _rowCham.GroupName = p_ds.ReadKey(_CleRegistre, "")
                ' The fallback group depends on scope: "mesgen_div" for generic measures and
                ' "mes_div" for type-specific ones.
                If Not _dsCubeSchema.dtCubeGroupe.ExistsGroupName(_rowCham.GroupName) Then
                    If p_Generique Then
                        _rowCham.GroupName = "mesgen_div"
                    Else
                        _rowCham.GroupName = "mes_div"
                    End If
                End If

                'Confidentiel
                _CleRegistre = _Cle & "cfd"
                _rowCham.Confidentiel = CBool(p_ds.ReadKey(_CleRegistre, "False"))

                'Visibilité dans le cube
                _CleRegistre = _Cle & "vcube"
                If CBool(p_ds.ReadKey(_CleRegistre, "True")) Then
                    'Visible
                    _rowCham.Cube_Axis = eCubeAxe.eMesure
                Else
                    'Non visible
                    _rowCham.Cube_Axis = eCubeAxe.eUndefined
                End If

                'Formule
                _CleRegistre = _Cle & "expr"
                ' The formula goes into Cube_SQLSelect. Memoriser_Colonnes_Non_Renseignees
                ' therefore skips these fields.
                _rowCham.Cube_SQLSelect = p_ds.ReadKey(_CleRegistre, "")

                _CleRegistre = _Cle & "vlist"
                _rowCham.List_Field = CBool(p_ds.ReadKey(_CleRegistre, "True"))

                'Style: entier - montant - ....
                _CleRegistre = _Cle & "style"
                ' CShort converts the text directly, so non-numeric or out-of-range values throw
                ' instead of becoming 0.
                _rowCham.Cube_MeasureStyle = CShort(p_ds.ReadKey(_CleRegistre, "1"))

                'Nombre de décimales dans le cube
                _CleRegistre = _Cle & "deccube"
                ' CSByte limits cube decimals to the range -128..127. The default is -1.
                _rowCham.Cube_DecimalDigits = CSByte(p_ds.ReadKey(_CleRegistre, "-1"))

                'Nombre de décimales dans la grille
                _CleRegistre = _Cle & "dec"
                _rowCham.List_DecimalDigits = CInt(Val(p_ds.ReadKey(_CleRegistre, "0")))
                ' The list style is computed only after both the style and the list decimals are
                ' known.
                _rowCham.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(_rowCham.Cube_MeasureStyle, _rowCham.List_DecimalDigits)

                _CleRegistre = _Cle & "color"
                _rowCham.Cube_Colorization = CInt(Val(p_ds.ReadKey(_CleRegistre, "1")))

                _CleRegistre = _Cle & "total"
                _rowCham.List_SumVisible = CBool(p_ds.ReadKey(_CleRegistre, "True"))

                _CleRegistre = _Cle & "larg"
                _rowCham.List_Width = CInt(Val(p_ds.ReadKey(_CleRegistre, "75")))

                ' As with the other measure kinds, filter and grid are always enabled.
                _rowCham.List_FilterEnabled = True
                _rowCham.List_GridEnabled = True

            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds calculated measures, generic or type-specific, found by the same "…idx" key search as
    ''' aggregated measures. Here the field name uses the value stored under the idx key itself. For
    ''' example, idx value "4" gives "mesure_calc_4", or "mesure_calc_gen_spe_4" when generic. Only
    ''' cube-side properties and the operands, operator and expression are read; list properties
    ''' other than List_Field are left untouched.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Mesures_Calculees_Specifiques(ByRef p_ds As dsRegistre1, ByVal p_Generique As Boolean)
        'Pour chaque mesure définie spécifiquement dans le regitre

        'V1=> RFT 4163
        'Variables de travail
        Dim i As Int32
        Dim _Pos As Int32
        Dim _FieldName As String
        Dim _CleRegistre As String
        Dim _Cle As String
        Dim _Pref As String
        Dim _Suff As String

        ' Type-specific keys use the plain "mesure_calc" prefix followed by the abbreviation.
        ' Generic keys use the longer prefix with no abbreviation.
        If p_Generique Then
            _Pref = "mesure_calc_gen_spe"
            _Suff = "env_" & CStr(_Id_env) & "_" & _Pref
        Else
            _Pref = "mesure_calc"
            _Suff = "env_" & CStr(_Id_env) & "_" & _Pref & "_" & _rowCubeInfo.Abreviation
        End If

        'Cherche les mesures spécifiques du type
        Dim _rowsMesures() As dsRegistre1.crms_registreRow = _
            DirectCast(p_ds.crms_registre.Select("cle LIKE '" & _Suff & "%' AND cle LIKE '%idx'"), dsRegistre1.crms_registreRow())

        'Pour chaque mesure config. ajoutée sur le type=> créer le champ correspondant dans le schema
        If _rowsMesures.Length > 0 Then
            For i = 0 To _rowsMesures.Length - 1

                ' The key root is the idx key minus its trailing "idx".
                _Cle = _rowsMesures(i).cle.Substring(0, (_rowsMesures(i).cle.Length - 3))

                _CleRegistre = _Cle & "idx"
                ' A missing idx value would give a field name ending in "_0".
                _FieldName = _Pref & "_" & p_ds.ReadKey(_CleRegistre, "0")

                _CleRegistre = _Cle & "pos"
                _Pos = CInt(p_ds.ReadKey(_CleRegistre, "0"))

                'Crée le nouveau champ mesure généralisée
                Dim _rowCham As dsCubeSchema.dtCubeChampRow = _
                _dsCubeSchema.dtCubeChamp.AddNewRow(_FieldName, _Pos)
                ' A measure is skipped without further reads when AddNewRow returns no row.
                If _rowCham Is Nothing Then Continue For

                _rowCham.RacineCle = _Cle

                _rowCham.Standard = False

                'Nom long
                _CleRegistre = _Cle & "nom"
                _rowCham.Cube_LongName = p_ds.ReadKey(_CleRegistre, "")
                'Nom court
                _CleRegistre = _Cle & "nomc"
                _rowCham.ShortName = p_ds.ReadKey(_CleRegistre, _rowCham.Cube_LongName)

                'Visibilité dans le cube
                _rowCham.Cube_Axis = eCubeAxe.eMesure
                ' Calculated measures are always put on the cube measure axis and kept out of the
                ' list, whatever the registry holds.
                _rowCham.List_Field = False

                'Style: entier - montant - .... 
                _CleRegistre = _Cle & "style"
                _rowCham.Cube_MeasureStyle = CShort(p_ds.ReadKey(_CleRegistre, "1"))

                'Nombre de décimales dans le cube
                _CleRegistre = _Cle & "deccube"
                ' CSByte throws for text outside -128..127 or for text that is not numeric.
                _rowCham.Cube_DecimalDigits = CSByte(p_ds.ReadKey(_CleRegistre, "-1"))

                _CleRegistre = _Cle & "color"
                ' Val turns unreadable text into 0 before the CShort conversion.
                _rowCham.Cube_Colorization = CShort(Val(p_ds.ReadKey(_CleRegistre, "1")))

                _CleRegistre = _Cle & "opea"
                _rowCham.Cube_OperandA = p_ds.ReadKey(_CleRegistre, "")

                _CleRegistre = _Cle & "opeb"
                _rowCham.Cube_OperandB = p_ds.ReadKey(_CleRegistre, "")

                _CleRegistre = _Cle & "ope"
                ' Because the operator defaults to "+", a field built here gets a non-empty
                ' Cube_Operat even when the key is missing. Memoriser_Colonnes_Non_Renseignees
                ' then passes over it.
                _rowCham.Cube_Operat = p_ds.ReadKey(_CleRegistre, "+")

                _CleRegistre = _Cle & "expr"
                ' The expression is stored in Cube_Expression, not Cube_SQLSelect as the
                ' aggregated measures do.
                _rowCham.Cube_Expression = p_ds.ReadKey(_CleRegistre, "")

                _CleRegistre = _Cle & "grp"
                _rowCham.GroupName = p_ds.ReadKey(_CleRegistre, "")
                ' The fallback group follows the same generic/type-specific rule as the aggregated
                ' measures.
                If Not _dsCubeSchema.dtCubeGroupe.ExistsGroupName(_rowCham.GroupName) Then
                    If p_Generique Then
                        _rowCham.GroupName = "mesgen_div"
                    Else
                        _rowCham.GroupName = "mes_div"
                    End If

                End If

                'Confidentiel
                _CleRegistre = _Cle & "cfd"
                ' Confidentiality uses the same CBool conversion rules as the other measure kinds.
                _rowCham.Confidentiel = CBool(p_ds.ReadKey(_CleRegistre, "False"))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds the ERP measures of this cube type from registry keys starting with
    ''' "env_&lt;id&gt;_mesure_erp_&lt;abbreviation&gt;" and ending in "idx". There is no generic
    ''' variant. The field name is built from the numeric idx value. At the end it commits all
    ''' pending changes in _dsCubeSchema, including rows added earlier by the other Ajouter
    ''' routines.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Mesures_ERP(ByRef p_ds As dsRegistre1)
        Dim _FieldName As String
        Dim _Idx As Int32
        Dim _CleRegistre As String
        Dim _Pos As Int32
        Dim _Cle As String

        'Pour chaque mesure définie spécifiquement dans le regitre

        'Cherche les mesures spécifiques du type
        Dim _Sufx As String = "env_" & CStr(_Id_env) & "_mesure_erp_" & _rowCubeInfo.Abreviation
        Dim _rowsMesures() As dsRegistre1.crms_registreRow = _
            DirectCast(p_ds.crms_registre.Select("cle LIKE '" & _Sufx & "%' AND cle LIKE '%idx'"), dsRegistre1.crms_registreRow())

        'Pour chaque mesure config. ajoutée sur le type=> créer le champ correspondant dans le schema
        If _rowsMesures.Length > 0 Then
            For i As Int32 = 0 To _rowsMesures.Length - 1

                _Cle = _rowsMesures(i).cle.Substring(0, (_rowsMesures(i).cle.Length - 3))

                _CleRegistre = _Cle & "idx"
                ' CInt throws if the idx value is not numeric.
                _Idx = CInt(p_ds.ReadKey(_CleRegistre, "0"))
                ' The "000" format pads to at least three digits: 7 gives "mesure_erp_007", while
                ' 1234 stays "mesure_erp_1234".
                _FieldName = "mesure_erp_" & _Idx.ToString("000")

                _CleRegistre = _Cle & "pos"
                _Pos = CInt(p_ds.ReadKey(_CleRegistre, "0"))

                'Crée le nouveau champ mesure généralisée
                Dim _rowCham As dsCubeSchema.dtCubeChampRow = _
                _dsCubeSchema.dtCubeChamp.AddNewRow(_FieldName, _Pos)
                If _rowCham Is Nothing Then Continue For

                ' This key root & "nom" is the one the long-name read below uses.
                _CleRegistre = _Cle & "nom"
                _rowCham.RacineCle = _Cle

                _rowCham.Standard = False

                'Nom long
                _rowCham.Cube_LongName = p_ds.ReadKey(_CleRegistre, "")
                _rowCham.List_LongName = _rowCham.Cube_LongName

                'Nom court
                _CleRegistre = _Cle & "nomc"
                _rowCham.ShortName = p_ds.ReadKey(_CleRegistre, _rowCham.Cube_LongName)

                'Groupe
                _CleRegistre = _Cle & "grp"

                _rowCham.GroupName = p_ds.ReadKey(_CleRegistre, "")
                ' ERP measures fall back only to "mes_div".
                If Not _dsCubeSchema.dtCubeGroupe.ExistsGroupName(_rowCham.GroupName) Then
                    _rowCham.GroupName = "mes_div"
                End If

                'Confidentiel
                _CleRegistre = _Cle & "cfd"
                _rowCham.Confidentiel = CBool(p_ds.ReadKey(_CleRegistre, "False"))

                _CleRegistre = _Cle & "vcube"
                If CBool(p_ds.ReadKey(_CleRegistre, "True")) Then
                    'Visible
                    _rowCham.Cube_Axis = eCubeAxe.eMesure
                Else
                    'Non visible
                    _rowCham.Cube_Axis = eCubeAxe.eUndefined
                End If

                _CleRegistre = _Cle & "vlist"
                _rowCham.List_Field = CBool(p_ds.ReadKey(_CleRegistre, "True"))

                'Style: entier - montant - ....
                _CleRegistre = _Cle & "style"
                _rowCham.Cube_MeasureStyle = CShort(p_ds.ReadKey(_CleRegistre, "1"))

                'Nombre de décimales dans le cube
                _CleRegistre = _Cle & "deccube"
                ' Unlike the aggregated and calculated readers, cube decimals here go through Val
                ' and CInt, so bad text becomes 0 instead of throwing.
                _rowCham.Cube_DecimalDigits = CInt(Val(p_ds.ReadKey(_CleRegistre, "-1")))

                _CleRegistre = _Cle & "dec"
                _rowCham.List_DecimalDigits = CInt(Val(p_ds.ReadKey(_CleRegistre, "0")))

                ' The list style needs both the cube style and the list decimals, so it comes
                ' after both.
                _rowCham.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(_rowCham.Cube_MeasureStyle, _rowCham.List_DecimalDigits)

                _CleRegistre = _Cle & "color"
                _rowCham.Cube_Colorization = CInt(Val(p_ds.ReadKey(_CleRegistre, "1")))

                _CleRegistre = _Cle & "total"
                _rowCham.List_SumVisible = CBool(p_ds.ReadKey(_CleRegistre, "True"))

                _CleRegistre = _Cle & "larg"
                _rowCham.List_Width = CInt(Val(p_ds.ReadKey(_CleRegistre, "75")))

                _rowCham.List_FilterEnabled = True
                _rowCham.List_GridEnabled = True

            Next
        End If

        ' AcceptChanges covers the whole dataset, so every added row in every table of
        ' _dsCubeSchema becomes Unchanged here.
        _dsCubeSchema.AcceptChanges()

    End Sub
#End Region

#Region "CONTRAT: Get table(s) depuis _dsCubeSchema"

    ''' <summary>
    ''' Returns the code unchanged when no field has that name. Otherwise it returns the field's
    ''' cube long name after Mesure_Remplacer_MotsCles_Nom has processed it.
    ''' </summary>
    Public Function Get_Libelle_Mesure(ByVal p_code As String) As String
        Dim _row As dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.FindByFieldName(p_code)
        If _row Is Nothing Then Return p_code
        Return Mesure_Remplacer_MotsCles_Nom(_row.Cube_LongName)
    End Function

    ''' <summary>
    ''' Builds a new, independent table listing the time-axis fields in position order, with the
    ''' cube long name used as the display name. The returned rows are never accepted, so they stay
    ''' in the Added state.
    ''' </summary>
    Public Function Get_table_AxeTemporel() As dsCubeConfig.dtCubeAxeTemporelDataTable
        Dim _dt As New dsCubeConfig.dtCubeAxeTemporelDataTable
        Dim _dv As New DataView(_dsCubeSchema.dtCubeChamp)
        ' The filter compares against the numeric value of the enum, since CStr turns it into its
        ' number.
        _dv.RowFilter = "cube_axis=" & CStr(eCubeAxe.eAxeTemporel)
        _dv.Sort = "position"

        Dim _rowCham As dsCubeSchema.dtCubeChampRow
        Dim _rowAxe As dsCubeConfig.dtCubeAxeTemporelRow

        For Each _drv As DataRowView In _dv
            _rowCham = DirectCast(_drv.Row, dsCubeSchema.dtCubeChampRow)
            _rowAxe = DirectCast(_dt.NewRow, dsCubeConfig.dtCubeAxeTemporelRow)

            With _rowAxe
                .FieldName = _rowCham.FieldName
                .DisplayName = _rowCham.Cube_LongName
            End With
            _dt.Rows.Add(_rowAxe)
        Next

        Return _dt
    End Function

    ''' <summary>
    ''' Builds a "/"-separated path from the root group down to p_GroupName by prepending each
    ''' group's long name while walking up ParentName. Example: group "b" (long name "B", parent
    ''' "a") and group "a" (long name "A", no parent) give "B", then "A/B". Recursion stops at a
    ''' group with an empty parent or a name not found. An unknown starting group returns p_Chemin
    ''' as it was passed.
    ''' </summary>
    Public Function Get_Chemin_Groupe(ByVal p_Chemin As String, ByVal p_GroupName As String) As String
        Dim _row As dsCubeSchema.dtCubeGroupeRow
        _row = _dsCubeSchema.dtCubeGroupe.FindByGroupName(p_GroupName)
        If _row Is Nothing Then Return p_Chemin

        If String.IsNullOrEmpty(p_Chemin) Then
            p_Chemin = _row.LongName
        Else
            p_Chemin = _row.LongName & "/" & p_Chemin
        End If
        If String.IsNullOrEmpty(_row.ParentName) Then
            Return p_Chemin
        Else
            Return Get_Chemin_Groupe(p_Chemin, _row.ParentName)
        End If
    End Function

    'Retourne la table des groupes
    'Postionne 3 groupes définis automatiquement (et obligatoirement) par refmon-smst
    'Date cube - special - conf.
    Public Function Get_table_Groupe() As dsCubeSchema.dtCubeGroupeDataTable
        Dim _dt As dsCubeSchema.dtCubeGroupeDataTable
        ' It works on a copy, so the three extra groups added below never enter _dsCubeSchema
        ' itself.
        _dt = DirectCast(_dsCubeSchema.dtCubeGroupe.Copy, dsCubeSchema.dtCubeGroupeDataTable)

        Dim _Pos As Int32
        If _dt.Rows.Count = 0 Then
            _Pos = 0
        Else
            ' Same DBNull guard as for fields: an empty table gives a base position of 0.
            _Pos = CInt(_dt.Compute("max(position)", ""))
        End If

        Dim _Row As dsCubeSchema.dtCubeGroupeRow
        With _dt
            _Row = DirectCast(.NewRow, dsCubeSchema.dtCubeGroupeRow)
            _Row.GroupName = "date_cube"
            _Row.LongName = g_Local.GetText("_#0270", "Dates")
            _Row.ParentName = ""
            ' Fixed negative positions are used, so "date_cube" (-200) sorts ahead of "special"
            ' (-100) in position order.
            _Row.Position = -200
            _Row.Standard = True
            .Rows.Add(_Row)

            _Row = DirectCast(.NewRow, dsCubeSchema.dtCubeGroupeRow)
            _Row.GroupName = "special"
            _Row.LongName = g_Local.GetText("_#0271", "Spécial")
            _Row.ParentName = ""
            _Row.Position = -100
            _Row.Standard = True
            .Rows.Add(_Row)

            _Row = DirectCast(.NewRow, dsCubeSchema.dtCubeGroupeRow)
            _Row.GroupName = "conf"
            _Row.LongName = g_Local.GetText("_#0260", "Axes configurables")
            _Row.ParentName = ""
            ' The configurable group goes 100 past the highest existing group position. A max of
            ' 500 gives 600, and an empty table gives 100.
            _Pos = _Pos + 100
            _Row.Position = _Pos
            ' Of the three added groups, only this one is marked non-standard.
            _Row.Standard = False
            .Rows.Add(_Row)
        End With

        ' Accepting the changes returns the three added groups as Unchanged rows, like the copied
        ' ones.
        _dt.AcceptChanges()

        Return _dt
    End Function

#End Region

#Region "UTILITAIRES cube: memoriser listes des champs sans données =>[ctrl_erreur.ini]->[schema] => affichage des champs sans données"
    'L'ajout de cette liste des champs sans données dans [ctrl_erreur.ini]->[schema]
    ' permet d'eviter la lecture de la table DB [ctrl_indicateur] quand les données du cube sont realtime
    ' (let TRUE ou FALSE)
    ' afficher les champs non touches
    Public Sub Memoriser_Colonnes_Non_Renseignees()

        ' Only fields flagged MayBeEmpty are candidates.
        Dim _dv As New DataView(_dsCubeSchema.dtCubeChamp)
        _dv.RowFilter = "MayBeEmpty=true"
        _dv.Sort = ""

        For Each _drv As DataRowView In _dv

            Dim _crow As dsCubeSchema.dtCubeChampRow = _
                DirectCast(_drv.Row, dsCubeSchema.dtCubeChampRow)

            ' Fields with an operator, a join alias or an SQL select in the cube or the list are
            ' skipped. This leaves only plain stored columns to be recorded.
            If Not String.IsNullOrEmpty(_crow.Cube_Operat) Then Continue For

            If Not String.IsNullOrEmpty(_crow.JoinAlias) Then Continue For
            If Not String.IsNullOrEmpty(_crow.Cube_SQLSelect) Then Continue For
            If Not String.IsNullOrEmpty(_crow.List_SQLSelect) Then Continue For

            ' Axes not listed below record nothing.
            Select Case _crow.Cube_Axis

                Case eCubeAxe.eLigneVariable

                    Select Case _crow.Cube_CatStyle

                        ' On the variable-row axis, only date categories are recorded as zero.
                        ' Text categories are recorded as empty, and all other category styles
                        ' record nothing here.
                        Case eCubeCatStyle.eDate
                            'Cette catégorie est activée en vue dynamique dans refmon [infocentre]
                            ' car la catégorie DATE peut etre croisée avec un axe de vue dynamique
                            '[cube_axis=eCubeAxe.eLigneVariable]
                            'Ce n'est pas comme ça en publication dynamique: seuls les axes temporels sont croisés dans les publications dynamiques
                            'Les colonnes sans donnees, pour l'axe des dates = eCubeAxe.eLigneVariable set à zéro
                            f_Memoriser_Indicateur_ColonneAZero_TableCube(_crow.FieldName)
                        Case eCubeCatStyle.Categorie_Table_Libelle
                            'OK traite dans [Indicateurs]
                        Case eCubeCatStyle.eTexte
                            f_Memoriser_Indicateur_ColonneVide_TableCube(_crow.FieldName)
                            Continue For
                        Case Else
                            'Pas d'autres valeurs possibles
                            Continue For
                    End Select

                ' Empty measure columns are always recorded as zero.
                Case eCubeAxe.eMesure
                    'Les colonnes sans donnees set à zéro
                    f_Memoriser_Indicateur_ColonneAZero_TableCube(_crow.FieldName)
                    Continue For

                Case eCubeAxe.eUndefined

                    ' Text and text-code columns without data are recorded as empty; every other
                    ' style is recorded as zero.
                    Select Case _crow.List_Id_Style
                        Case eSchemaStyleChampListe.Code_Texte, eSchemaStyleChampListe.seChampListe_Texte

                            'Colonnes sans données = vides
                            f_Memoriser_Indicateur_ColonneVide_TableCube(_crow.FieldName)
                        Case Else
                            'Colonnes sans données = à zéro
                            f_Memoriser_Indicateur_ColonneAZero_TableCube(_crow.FieldName)
                    End Select

            End Select
        Next
    End Sub
#End Region

#Region "UTILITAIRES: contrôles"

    ''' <summary>
    ''' Returns True when no other field has this short name, comparing case-insensitively. On the
    ''' first clash it returns False and replaces p_FieldName with the clashing field's name.
    ''' Passing the field being edited in p_FieldName keeps it from matching itself. Example: p_Nom
    ''' "CA" with p_FieldName "mesure_conf_1", where "mesure_conf_2" has ShortName "ca", gives False
    ''' and p_FieldName becomes "mesure_conf_2".
    ''' </summary>
    Public Function Controle_Doublon_ShortName(ByVal p_Nom As String, ByRef p_FieldName As String) As Boolean
        'FieldName: Générateur de champ mesure
        'Controle de doublon sur le nom 

        Controle_Doublon_ShortName = True

        Dim _row As dsCubeSchema.dtCubeChampRow

        For Each _row In _dsCubeSchema.dtCubeChamp
            If String.Compare(_row.ShortName, p_Nom, True) = 0 AndAlso _
                _row.FieldName <> p_FieldName Then
                'Donnée existante
                p_FieldName = _row.FieldName
                ' The loop stops at the first match, so only one clashing field is reported.
                Return False
            End If
        Next

    End Function

    ''' <summary>
    ''' Same duplicate check and ByRef reporting as the short-name version, applied to
    ''' Cube_LongName.
    ''' </summary>
    Public Function Controle_Doublon_LongName(ByVal p_Nom As String, ByRef p_FieldName As String) As Boolean
        'FieldName: Générateur de champ mesure
        'Controle de doublon sur le nom 

        Controle_Doublon_LongName = True

        Dim _row As dsCubeSchema.dtCubeChampRow

        For Each _row In _dsCubeSchema.dtCubeChamp
            If String.Compare(_row.Cube_LongName, p_Nom, True) = 0 AndAlso _
                _row.FieldName <> p_FieldName Then
                'Donnée existante
                p_FieldName = _row.FieldName
                Return False
            End If
        Next

    End Function

#End Region

#Region "Composant de config. des Mesures => Charger mesures (simple-agrege-calculée) depuis schema"
  
    ''' <summary>
    ''' An unknown group gives 999999. Otherwise the new position is left to
    ''' dtCubeChamp.GetNewPosition, based on the group's own position.
    ''' </summary>
    Public Function Mesure_Config_GetNewPosition(ByVal p_GroupName As String) As Integer
        Dim _rowGroup As dsCubeSchema.dtCubeGroupeRow
        _rowGroup = _dsCubeSchema.dtCubeGroupe.FindByGroupName(p_GroupName)
        If _rowGroup Is Nothing Then Return 999999

        Return _dsCubeSchema.dtCubeChamp.GetNewPosition(_rowGroup.Position)

    End Function

    ''' <summary>
    ''' Copies the standard generic aggregated measures from the schema into p_dt in position order.
    ''' Each row gets its group path from Get_Chemin_Groupe, and Cube_Field is set only when the
    ''' field sits on the measure axis. The rows are flagged Standard and Generic and then accepted,
    ''' so the loaded table starts with no pending changes.
    ''' </summary>
    Public Sub Mesure_Config_Charger_Agregees_Depuis_Schema(ByRef p_dt As dsMesureConfig.dtMesureDataTable)

        Dim _dvSchema As New DataView(_dsCubeSchema.dtCubeChamp)
        ' In a DataView filter, LIKE treats only * and % as wildcards. The underscores here
        ' therefore match literally.
        _dvSchema.RowFilter = "fieldname LIKE 'mesure_gen_std_%'"
        _dvSchema.Sort = "position"

        Dim _rowCube As dsCubeSchema.dtCubeChampRow
        Dim drv As DataRowView
        Dim _rowMesur As dsMesureConfig.dtMesureRow

        For Each drv In _dvSchema
            _rowCube = DirectCast(drv.Row, dsCubeSchema.dtCubeChampRow)

            ' InitNewRow provides the row, but it only joins p_dt when Rows.Add is called after
            ' the properties are filled.
            _rowMesur = p_dt.InitNewRow

            With _rowMesur
                .Position = _rowCube.Position
                .FieldName = _rowCube.FieldName
                .ShortName = _rowCube.ShortName
                .LongName = _rowCube.Cube_LongName

                .GroupName = _rowCube.GroupName
                .GroupPath = Get_Chemin_Groupe("", .GroupName)

                ' Cube_Field is true only for fields on the measure axis. Fields hidden from the
                ' cube load as false.
                .Cube_Field = (_rowCube.Cube_Axis = eCubeAxe.eMesure)
                .List_Field = _rowCube.List_Field
                .List_SumVisible = _rowCube.List_SumVisible
                .List_Width = _rowCube.List_Width

                .List_DecimalDigits = _rowCube.List_DecimalDigits
                .Cube_DecimalDigits = _rowCube.Cube_DecimalDigits
                .id_Style = _rowCube.Cube_MeasureStyle
                .Colorization = _rowCube.Cube_Colorization
                .Expression = _rowCube.Cube_SQLSelect

                .Standard = True
                .Generic = True
            End With

            p_dt.Rows.Add(_rowMesur)
        Next

        p_dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Copies the standard generic calculated measures ("mesure_calc_gen_std_" fields) into p_dt by
    ''' position. Cube visibility is forced on and list visibility off, matching what the
    ''' calculated-measure builder sets. Operands and operator are copied, and the Expression is
    ''' taken from Cube_SQLSelect.
    ''' </summary>
    Public Sub Mesure_Config_Charger_Calculees_Depuis_Schema(ByRef p_dt As dsMesureConfig.dtMesureDataTable)

        Dim _dvSchema As New DataView(_dsCubeSchema.dtCubeChamp)
        _dvSchema.RowFilter = "fieldname LIKE 'mesure_calc_gen_std_%'"
        _dvSchema.Sort = "position"

        Dim _rowCube As dsCubeSchema.dtCubeChampRow
        Dim _drv As DataRowView
        Dim _rowMesur As dsMesureConfig.dtMesureRow

        For Each _drv In _dvSchema
            _rowCube = DirectCast(_drv.Row, dsCubeSchema.dtCubeChampRow)

            _rowMesur = p_dt.InitNewRow

            With _rowMesur
                .Position = _rowCube.Position
                .FieldName = _rowCube.FieldName
                .ShortName = _rowCube.ShortName
                .LongName = _rowCube.Cube_LongName

                .GroupName = _rowCube.GroupName
                .GroupPath = Get_Chemin_Groupe("", .GroupName)

                .Cube_Field = True
                .List_Field = False
                .Cube_DecimalDigits = _rowCube.Cube_DecimalDigits
                .id_Style = _rowCube.Cube_MeasureStyle
                .Colorization = _rowCube.Cube_Colorization

                .OperandA = _rowCube.Cube_OperandA
                .OperandB = _rowCube.Cube_OperandB
                .Operat = _rowCube.Cube_Operat
                .Expression = _rowCube.Cube_SQLSelect

                .Standard = True
                .Generic = True
            End With

            p_dt.Rows.Add(_rowMesur)
        Next

        ' Accepting leaves the loaded rows Unchanged.
        p_dt.AcceptChanges()

    End Sub

#End Region

End Class
