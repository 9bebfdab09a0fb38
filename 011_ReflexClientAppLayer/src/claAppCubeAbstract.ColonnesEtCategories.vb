' Maintains the cube schema rows in _dsCubeSchema.dtCubeChamp: it records which columns hold no
' data, hides those columns or confidential ones, relabels columns, fills SQL selects for
' fixed-label columns and builds the category table. The f_Memoriser functions write a flag under
' the key "nr_<cube>_<column>", and f_Accepter_ColonneVide reads that same key back, but only when
' the cube's "CacherCol_NonRenseignees_" setting is true. Configurable axes named axe_conf_1 to
' axe_conf_5 are removed and then re-added from stored labels as eLigneVariable rows.
' Get_table_Categorie later copies every eLigneVariable row and appends a fixed set of date and
' measure categories. A column is deactivated by clearing its axis and list flag, and the code
' follows Cube_DisplayFieldName so that a column and its paired display column change together.
Partial Public MustInherit Class claAppCubeAbstract

#Region " Variables "

    ' Variables > Accès données.

    ' Variables > Propriétés.

    Protected _Confidentiel_Autorise As Boolean

    '----------------------------------------------------
    '--                                                --
    '-- DataSets pour stocker le Axes et Records Texts --
    '--                                                --
    '----------------------------------------------------
    Protected _dsCubeSchema As StorageArea.dsCubeSchema

    ' Variables > Textes.
    Protected _Text_Code As String
    ''' <summary>
    ''' Prefix for paired display columns in f_Activer_ou_Desactiver_Colonne, where _Text_Code is
    ''' the matching prefix for the list name of the code column.
    ''' </summary>
    Protected _Text_Libelle As String

#End Region

#Region " Schéma : Gérer les colonne vides "

    ''' <summary>
    ''' Counts filled values in an alphanumeric column and keeps the stored flag in step with the
    ''' result, writing it when the count is zero and deleting it otherwise, so a column that gains
    ''' data stops being treated as empty. Returns True when the column is empty.
    ''' </summary>
    Protected Function f_Memoriser_Indicateur_ColonneVide(ByVal p_CodeCube As String, ByVal p_NomTable As String, ByVal p_NomColonne As String) As Boolean

        Dim l_NomClef As String
        Dim l_IsEmpty As Boolean = False

        l_IsEmpty = (Me.Count_NbEnrRenseigne_Colonne_Alpha(p_NomTable, p_NomColonne) = 0)

        ' Example: cube "VTE" and column "remise" give the key "nr_VTE_remise".
        ' f_Accepter_ColonneVide rebuilds exactly this key, so any change to the format must be
        ' made in both places.
        l_NomClef = "nr_" & p_CodeCube & "_" & p_NomColonne
        If (l_IsEmpty) Then
            'Registre_WriteKey sans test car ne va pas faire de changement important (moins de 5 clefs)
            Registre_WriteKey(l_NomClef, CStr(True), False)
        Else
            ' The key is deleted instead of being written as False. A missing key then reads back
            ' through the "False" default in f_Accepter_ColonneVide.
            Registre_DeleteKey(l_NomClef)
        End If

        Return l_IsEmpty

    End Function

    ''' <summary>
    ''' Shortcut that applies the all-zero check to this cube's own fact table, using the _CodeCube
    ''' and _NomTableCube fields.
    ''' </summary>
    Protected Function f_Memoriser_Indicateur_ColonneAZero_TableCube(ByVal p_NomColonne As String) As Boolean
        Return f_Memoriser_Indicateur_ColonneAZero(_CodeCube, _NomTableCube, p_NomColonne)
    End Function

    ''' <summary>
    ''' Numeric counterpart of f_Memoriser_Indicateur_ColonneVide. It uses
    ''' Count_NbEnrRenseigne_Colonne_Numerique and shares the same "nr_" key space, so one column
    ''' has one flag whichever check produced it.
    ''' </summary>
    Protected Function f_Memoriser_Indicateur_ColonneAZero(ByVal p_CodeCube As String, ByVal p_NomTable As String, ByVal p_NomColonne As String) As Boolean

        Dim l_NomClef As String
        Dim l_IsAllZero As Boolean = False

        l_IsAllZero = (Me.Count_NbEnrRenseigne_Colonne_Numerique(p_NomTable, p_NomColonne) = 0)

        l_NomClef = "nr_" & p_CodeCube & "_" & p_NomColonne
        If (l_IsAllZero) Then
            'Registre_WriteKey sans test car ne va pas faire de changement important (moins de 5 clefs)
            Registre_WriteKey(l_NomClef, CStr(True), False)
        Else
            Registre_DeleteKey(l_NomClef)
        End If

        Return l_IsAllZero

    End Function

    ''' <summary>
    ''' Returns True for every column unless the cube-wide hide setting reads True. Only in that
    ''' case does the stored per-column flag decide.
    ''' </summary>
    Protected Function f_Accepter_Colonne(ByVal p_NomColonne As String) As Boolean

        If CBool(Registre_ReadKey("CacherCol_NonRenseignees_" & _CodeCube, "False", False)) Then
            Return f_Accepter_ColonneVide(_CodeCube, p_NomColonne)
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' CStr(True) was written as the value, so CBool turns it back into True and the column is
    ''' rejected. A missing key takes the "False" default and the column is accepted.
    ''' </summary>
    Protected Function f_Accepter_ColonneVide(ByVal p_CodeCube As String, ByVal p_NomColonne As String) As Boolean
        Return Not CBool(Registre_ReadKey("nr_" & p_CodeCube & "_" & p_NomColonne, "False", False))
    End Function

#End Region

#Region " SChéma : Activer / désactiver les colonnes "

    ''' <summary>
    ''' When p_Actif is True the method only rewrites the display names. It does not restore
    ''' Cube_Axis or List_Field, so a column that was deactivated earlier stays off the axes. When
    ''' p_Actif is False it delegates to f_Desactiver_Colonne.
    ''' </summary>
    Protected Sub f_Activer_ou_Desactiver_Colonne(ByVal p_NomColonne As String, ByVal p_Libelle As String, ByVal p_Actif As Boolean)

        If p_Actif Then
            Dim l_rowConf As StorageArea.dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.FindByFieldName(p_NomColonne)

            If l_rowConf IsNot Nothing Then
                ' A column with a paired display column gets two sets of labels. Example:
                ' p_Libelle "Région", _Text_Code "Code" and _Text_Libelle "Libellé" give the list
                ' name "Code Région" here, and "Libellé Région" for all three names of the display
                ' column.
                If Not String.IsNullOrEmpty(l_rowConf.Cube_DisplayFieldName) Then

                    l_rowConf.ShortName = p_Libelle
                    l_rowConf.Cube_LongName = p_Libelle
                    l_rowConf.List_LongName = _Text_Code & " " & p_Libelle

                    ' l_rowConf is reused to hold the paired display row. If that name has no row
                    ' in the schema, the display labels are skipped silently.
                    l_rowConf = _dsCubeSchema.dtCubeChamp.FindByFieldName(l_rowConf.Cube_DisplayFieldName)

                    If l_rowConf IsNot Nothing Then
                        l_rowConf.ShortName = _Text_Libelle & " " & p_Libelle
                        l_rowConf.Cube_LongName = _Text_Libelle & " " & p_Libelle
                        l_rowConf.List_LongName = _Text_Libelle & " " & p_Libelle
                    End If

                Else
                    l_rowConf.ShortName = p_Libelle
                    l_rowConf.Cube_LongName = p_Libelle
                    l_rowConf.List_LongName = p_Libelle
                End If
            End If

        Else
            f_Desactiver_Colonne(p_NomColonne)
        End If

    End Sub

    ''' <summary>
    ''' Setting Cube_Axis to eUndefined and List_Field to False takes the column off the cube axes
    ''' and out of the list fields. The row stays in the schema, so it can still be found by name
    ''' later.
    ''' </summary>
    Protected Sub f_Desactiver_Colonne(ByVal p_NomColonne As String)

        Dim l_rowConf As StorageArea.dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.FindByFieldName(p_NomColonne)

        If l_rowConf IsNot Nothing Then

            l_rowConf.Cube_Axis = eCubeAxe.eUndefined
            l_rowConf.List_Field = False

            'Si la rubrique a une autre colonne associée on désactive aussi la colonne associée
            If Not String.IsNullOrEmpty(l_rowConf.Cube_DisplayFieldName) Then
                ' The method recurses along the Cube_DisplayFieldName chain, so deactivating a
                ' code column also deactivates its display column and any column that one points
                ' to.
                f_Desactiver_Colonne(l_rowConf.Cube_DisplayFieldName)
            End If

        End If

    End Sub

    Private Sub f_Desactiver_Colonnes_Vides()

        ' The cube-wide hide setting is checked here first, so nothing is deactivated when it is
        ' off. f_Accepter_Colonne checks the same setting again for each column.
        If Not CBool(Registre_ReadKey("CacherCol_NonRenseignees_" & _CodeCube, "False", False)) Then Return

        'Charge les champs de la table de faits
        Dim l_dv As New DataView(_dsCubeSchema.dtCubeChamp)
        ' Only rows marked MayBeEmpty are examined. Deactivation changes Cube_Axis and List_Field
        ' but not MayBeEmpty, so the set of rows in the view stays the same while the loop runs.
        l_dv.RowFilter = "MayBeEmpty=true"
        l_dv.Sort = ""
        For Each l_Row As DataRowView In l_dv
            Dim l_rowChamp As StorageArea.dsCubeSchema.dtCubeChampRow = DirectCast(l_Row.Row, StorageArea.dsCubeSchema.dtCubeChampRow)
            If Not f_Accepter_Colonne(l_rowChamp.FieldName) Then
                f_Desactiver_Colonne(l_rowChamp.FieldName)
            End If
        Next l_Row

        ' id_groupe is decided by its own acceptance check instead of the per-column flag.
        If Not f_Accepter_Colonne_Id_Groupe() Then
            f_Desactiver_Colonne("id_groupe")
        End If

    End Sub

    Private Sub f_Desactiver_Colonnes_Confidentielles()

        ' When confidential fields are allowed, every row is left as it is. Otherwise every row
        ' whose confidentiel is true is deactivated, together with its display column.
        If _Confidentiel_Autorise Then Return

        Dim l_dv As New DataView(_dsCubeSchema.dtCubeChamp)
        l_dv.RowFilter = "confidentiel=true"
        l_dv.Sort = ""
        For Each l_Row As DataRowView In l_dv
            Dim l_rowChamp As StorageArea.dsCubeSchema.dtCubeChampRow = DirectCast(l_Row.Row, StorageArea.dsCubeSchema.dtCubeChampRow)
            f_Desactiver_Colonne(l_rowChamp.FieldName)
        Next l_Row

    End Sub

#End Region

#Region " Génération SQL Libellés fixes "
    ''' <summary>Schéma des colonnes libellés fixes : génération des états SQL.</summary>
    Private Sub f_Schema_Generer_SQL_LibFix()

        ' Schéma > Charge les colonnes libellés fixes.
        Dim l_dv As New DataView(_dsCubeSchema.dtCubeChamp)
        ' Rows whose DisplayTableId is above 255 are the ones resolved through the fixed-label
        ' tables. Get_table_Categorie makes the same split when it picks eSchemaTableLibFix or
        ' eSchemaTable.
        l_dv.RowFilter = "DisplayTableId > 255"
        l_dv.Sort = ""
        For Each l_Row As DataRowView In l_dv
            Dim l_rowChamp As StorageArea.dsCubeSchema.dtCubeChampRow = DirectCast(l_Row.Row, StorageArea.dsCubeSchema.dtCubeChampRow)

            ' Schéma > Sélectionne le libellés fixes.
            If Not String.IsNullOrEmpty(l_rowChamp.CodColumn.Trim) Then
                l_rowChamp.Cube_DisplaySQLSelect = _AppCache.Get_SQL_LibFix(l_rowChamp.DisplayTableId, l_rowChamp.CodColumn, l_rowChamp.Cube_DisplayFieldName)
            Else
                l_rowChamp.Cube_DisplaySQLSelect = _AppCache.Get_SQL_LibFix(l_rowChamp.DisplayTableId, l_rowChamp.FieldName, l_rowChamp.Cube_DisplayFieldName)
            End If

            ' Schéma > Sélectionne la clé et la description.
            If l_rowChamp.List_InDisplayTable Then
                ' The list select is built only for columns listed inside their display table. It
                ' keys on DisplayColumn and is aliased as FieldName.
                l_rowChamp.List_SQLSelect = _AppCache.Get_SQL_LibFix(l_rowChamp.DisplayTableId, l_rowChamp.DisplayColumn, l_rowChamp.FieldName)
            End If

        Next l_Row

    End Sub

#End Region

#Region " Colonnes de la table de fait du Cumul "

    ''' <summary>
    ''' Both column accessors pass SuffixeMesureERP_DansRegistre to _DataCube, so the fact-table
    ''' column list and the select list use the same measure suffix.
    ''' </summary>
    Public Function Get_ColumnList_TableCube() As System.Collections.ArrayList
        Return _DataCube.Get_ColumnList_TableCube(SuffixeMesureERP_DansRegistre)
    End Function

    ''' <summary>Retourne la liste de champs de la table de faits en lecture</summary>
    Public Function Get_ListeColonnesSelect_TableCube() As String
        Return _DataCube.Get_ListeColonnesSelect_TableCube(SuffixeMesureERP_DansRegistre)
    End Function

#End Region

#Region " Array des catégories configurées "

    ''' <summary>Créer un DataSet avec les propriétés des catégories paramétrées en champs de DocLigne '</summary>
    Public Overridable Function Get_table_Categorie() As StorageArea.dsCubeConfig.dtCubeCategorieDataTable

        ' Paramétrage existant > Créer un objet de stockage des catégories configurées.
        Dim l_dtCategorie As New StorageArea.dsCubeConfig.dtCubeCategorieDataTable

        ' Paramétrage existant > Charge les catégories configurées.
        Dim l_dv As New DataView(_dsCubeSchema.dtCubeChamp)
        ' The enum concatenates as its numeric value, which gives a numeric filter on cube_axis.
        ' Sorting by position keeps the categories in schema order. Configurable axes added by
        ' f_Schema_Ajouter_Categories_Configurables match this filter too.
        l_dv.RowFilter = "cube_axis=" & eCubeAxe.eLigneVariable
        l_dv.Sort = "position"
        For Each l_Row As DataRowView In l_dv
            Dim l_rowChamp As StorageArea.dsCubeSchema.dtCubeChampRow = DirectCast(l_Row.Row, StorageArea.dsCubeSchema.dtCubeChampRow)

            ' Création de l'objet de stockage.
            Dim l_rowCat As StorageArea.dsCubeConfig.dtCubeCategorieRow
            l_rowCat = CType(l_dtCategorie.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)

            With l_rowCat
                .FieldName = l_rowChamp.FieldName
                .LongName = l_rowChamp.Cube_LongName
                .GroupName = l_rowChamp.GroupName
                .Position = l_rowChamp.Position
                .JoinAlias = l_rowChamp.JoinAlias
                .CodColumn = l_rowChamp.CodColumn
                ' Ids above 255 are resolved through the fixed-label table enum and all other ids
                ' through the schema table enum. The id is cast to the enum that its range
                ' selects.
                If l_rowChamp.DisplayTableId > 255 Then
                    .DisplayTable = StorageArea.claTables.Get_NomTable_Libfix(CType(l_rowChamp.DisplayTableId, StorageArea.eSchemaTableLibFix))
                Else
                    .DisplayTable = StorageArea.claTables.Get_NomTable(CType(l_rowChamp.DisplayTableId, StorageArea.eSchemaTable))
                End If
                .DisplayAlias = l_rowChamp.DisplayAlias
                .JoinParent = l_rowChamp.DisplayParent
                ' When DisplayParent is empty, the join parent falls back to CodParent.
                If String.IsNullOrEmpty(.JoinParent) Then .JoinParent = l_rowChamp.CodParent
                ' Boolean categories display through BoolFieldName. Every other style uses the
                ' paired display column.
                If l_rowChamp.Cube_CatStyle = StorageArea.eCubeCatStyle.Category_Boolean Then
                    .DisplayName = l_rowChamp.BoolFieldName
                Else
                    .DisplayName = l_rowChamp.Cube_DisplayFieldName
                End If
                .ParentFieldName = l_rowChamp.Cube_ParentFieldName
                .ColumnType = l_rowChamp.Cube_CatStyle
                .SQLSelect = l_rowChamp.Cube_SQLSelect
                .Typ_Generique = l_rowChamp.Typ_Generique
                .IsFilterable = True
                .IsZoomable = True
            End With

            ' Création de l'objet de stockage > Ajozuter l'objet dans le DataSet.
            l_dtCategorie.Rows.Add(l_rowCat)
        Next l_Row

        '------------------------------------------------------------------------------
        '-- Ajout de Trimestre, Mois et Semaine et de Dates en tant que Catégorie    --
        '------------------------------------------------------------------------------
        ' Ajout des colonnes Date Trim et Date Mois et Semaine
        f_Categories_Ajouter_Dates_Mesures(l_dtCategorie)

        '---------------------------------
        '-- On "ACCEPTE" les Updates    --
        '---------------------------------

        l_dtCategorie.AcceptChanges()

        ' Objet de stockage > Retourner l'objet.
        Return l_dtCategorie

    End Function

    ''' <summary>Ajoute les catégories des dates et des mesures à la table des catégories</summary>
    ''' <param name="p_dtCat">Table des catégories</param>
    Private Sub f_Categories_Ajouter_Dates_Mesures(ByRef p_dtCat As StorageArea.dsCubeConfig.dtCubeCategorieDataTable)

        Dim l_PositionCol As Integer
        Dim l_rowCat As StorageArea.dsCubeConfig.dtCubeCategorieRow

        ' Compute returns DBNull on an empty table, and CInt cannot convert DBNull. The count
        ' check starts numbering at 0 in that case instead.
        If p_dtCat.Rows.Count = 0 Then
            l_PositionCol = 0
        Else
            ' The appended rows continue after the highest existing position. Example: a maximum
            ' of 12 gives "Date-Y" position 13, and the fifteen rows added here end with
            ' "CA-Y0-Y1-Y2" at 27.
            l_PositionCol = CInt(p_dtCat.Compute("max(position)", ""))
        End If

        ' Les années.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-Y"
        l_rowCat.LongName = g_Local.GetText("_#0477", "Les années")
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' L'année N.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        ' The fixed-year and year-comparison rows set RowAxis to False and do not set IsFilterable
        ' or IsZoomable, unlike the hierarchical date rows.
        l_rowCat.FieldName = "Date-Y0"
        l_rowCat.LongName = g_Local.GetText("_#0480", "L'année N")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' L'année N-1.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-Y1"
        l_rowCat.LongName = g_Local.GetText("_#0481", "L'année N-1")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' L'année N-2.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-Y2"
        l_rowCat.LongName = g_Local.GetText("_#0482", "L'année N-2")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les années N et N-1.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-Y0-Y1"
        l_rowCat.LongName = g_Local.GetText("_#0483", "Les années N et N-1")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les années N, N-1 et N-2.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-Y0-Y1-Y2"
        l_rowCat.LongName = g_Local.GetText("_#0484", "Les années N, N-1 et N-2")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les années et trimestres.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-QQY"
        l_rowCat.LongName = g_Local.GetText("_#0256", "Les années et trimestres")
        l_rowCat.GroupName = "date_cube"
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les années et mois.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-MMMY"
        l_rowCat.LongName = g_Local.GetText("_#0257", "Les années et mois")
        l_rowCat.GroupName = "date_cube"
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les trimestres.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        ' Each row must increment l_PositionCol before Position is assigned, so that no two
        ' appended categories share a position.
        l_rowCat.FieldName = "Date-QQ"
        l_rowCat.LongName = g_Local.GetText("_#0478", "Les trimestres")
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les mois.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-MMM"
        l_rowCat.LongName = g_Local.GetText("_#0479", "Les mois")
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les semaines.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-W"
        l_rowCat.LongName = g_Local.GetText("_#0258", "Les semaines")
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Les jours.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "Date-D"
        l_rowCat.LongName = g_Local.GetText("_#0259", "Les jours")
        l_rowCat.GroupName = "date_cube"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.IsFilterable = True
        l_rowCat.IsZoomable = True
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Mesures.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        ' "measure" is the only row in group "special" marked zoomable. The two comparison rows
        ' after it also set RowAxis to False.
        l_rowCat.FieldName = "measure"
        l_rowCat.LongName = g_Local.GetText("_#0488", "Mesures")
        l_rowCat.GroupName = "special"
        l_rowCat.IsZoomable = True
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Comparatif N et N-1.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "CA-Y0-Y1"
        l_rowCat.LongName = g_Local.GetText("_#0485", "Comparatif N et N-1")
        l_rowCat.RowAxis = False
        l_rowCat.GroupName = "special"
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

        ' Comparatif N, N-1 et N-2.
        l_rowCat = CType(p_dtCat.NewRow, StorageArea.dsCubeConfig.dtCubeCategorieRow)
        l_rowCat.FieldName = "CA-Y0-Y1-Y2"
        l_rowCat.LongName = g_Local.GetText("_#0486", "Comparatif N, N-1 et N-2")
        l_rowCat.GroupName = "special"
        l_rowCat.RowAxis = False
        l_PositionCol = l_PositionCol + 1
        l_rowCat.Position = l_PositionCol
        p_dtCat.Rows.Add(l_rowCat)

    End Sub

    ''' <summary>Supprime du dataset schéma les colonnes configurées</summary>
    Private Sub f_RAZ_Categories_Configurables()

        Dim l_Name As String
        Dim l_rowConf As StorageArea.dsCubeSchema.dtCubeChampRow

        'Supprimer les colonnes Configurées au cas ou
        For l_i As Integer = 1 To 5
            ' These are the same row names that f_Schema_Ajouter_Categories_Configurables creates,
            ' so calling this method first lets the configurable axes be rebuilt from scratch.
            l_Name = "axe_conf_" & l_i
            l_rowConf = _dsCubeSchema.dtCubeChamp.FindByFieldName(l_Name)
            If l_rowConf IsNot Nothing Then
                _dsCubeSchema.dtCubeChamp.Rows.Remove(l_rowConf)
            End If
        Next
        ' AcceptChanges runs on the whole dataset, so it commits any pending edits to every schema
        ' row, not only the removals.
        _dsCubeSchema.AcceptChanges()

    End Sub

    Private Sub f_Schema_Ajouter_Categories_Configurables()

        Dim l_Clef As String
        Dim l_Libelle, l_NomClef As String
        Dim l_PositionCol As Integer
        Dim l_RowCubeChamp As StorageArea.dsCubeSchema.dtCubeChampRow

        'Tenir compte des éventuelles colonnes libfix ajoutées avant
        l_Clef = "axe_conf_" & _Abreviation
        If _dsCubeSchema.dtCubeChamp.Rows.Count = 0 Then
            l_PositionCol = 0
        Else
            ' Configurable axes are numbered after the current highest position, so they follow
            ' any columns added earlier. Compute is skipped on an empty table for the same DBNull
            ' reason as in f_Categories_Ajouter_Dates_Mesures.
            l_PositionCol = CInt(_dsCubeSchema.dtCubeChamp.Compute("max(position)", ""))
        End If

        For l_i As Integer = 1 To 5
            l_NomClef = l_Clef & l_i & "nom"
            l_Libelle = Registre_ReadKey(l_NomClef, "", False)
            ' A slot whose stored label is empty is skipped and uses no position. With labels only
            ' in slots 1 and 3 and a maximum position of 40, the rows get positions 41 and 42.
            If Not String.IsNullOrEmpty(l_Libelle) Then
                l_PositionCol = l_PositionCol + 1
                l_RowCubeChamp = _dsCubeSchema.dtCubeChamp.AddNewRow("axe_conf_" & l_i, l_PositionCol)
                'AddNewRow nous retourne un NULL lorsque -1 est la position passée en paramètre
                If l_RowCubeChamp Is Nothing Then
                    ' The position counter has already moved forward at this point, so a row that
                    ' is not created still uses up its position.
                    Continue For
                End If

                l_RowCubeChamp.RacineCle = l_Clef
                l_RowCubeChamp.Cube_LongName = l_Libelle
                l_RowCubeChamp.List_LongName = l_Libelle
                l_RowCubeChamp.ShortName = l_Libelle
                l_RowCubeChamp.GroupName = "conf" '(menu) dans "Modules & Rubriques"
                ' eLigneVariable makes the row one of the categories copied by
                ' Get_table_Categorie.
                l_RowCubeChamp.Cube_Axis = eCubeAxe.eLigneVariable
                l_RowCubeChamp.List_Field = True
                l_RowCubeChamp.List_GridEnabled = True
                l_RowCubeChamp.List_FilterEnabled = True

                'Propriété confidentiel mémorisée en registre
                l_NomClef = l_Clef & l_i & "cfd"
                ' The stored confidentiality flag feeds the "confidentiel=true" filter in
                ' f_Desactiver_Colonnes_Confidentielles.
                l_RowCubeChamp.Confidentiel = CBool(Registre_ReadKey(l_NomClef, "False", False))
            End If
        Next l_i

    End Sub

#End Region

#Region " Recherche Catégorie Libellé "

    Public Function Get_Libelle_Categorie_MonoLigne(ByVal p_code As String) As String
        Dim l_Libelle As String
        l_Libelle = Me.Get_Libelle_Categorie(p_code)
        'Retirer les retour lignes pour les listes déroulante type combobox
        l_Libelle = l_Libelle.Replace("//", " ")
        Return l_Libelle
    End Function

#End Region


End Class
