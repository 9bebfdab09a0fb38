' Wraps a data-layer cube object (_DataCube) and forwards table writes, deletes, counts, date
' lookups, code/label lists and configurable-column updates to it. Most wrappers turn its Boolean
' result into a return value and then read its NbEnrResult or MaxDate. To fill a cube, callers set
' the public filter fields, then call Fill_Cube, which copies them onto _DataCube, fills the
' dataset and then removes rows in memory by week number and weekday. Ecriture_Dataset writes a
' table, and optionally its "_2" twin, inside one g_DataLayer transaction. Every forwarding method
' dereferences _DataCube, so it must be assigned before any of them runs.
Imports CalreVo.Kernel
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea

Partial Public MustInherit Class claAppCubeAbstract

    ''' <summary>
    ''' Environment id passed to the claDataGeo and claDataGenerique instances that
    ''' Fill_Liste_CodeLibelle creates for each call.
    ''' </summary>
    Protected _Id_env As Integer

    ''' <summary>
    ''' Source of the fixed code/label lists (NAF, scenarios, legal forms, relation types and so on)
    ''' served by Fill_Liste_CodeLibelle.
    ''' </summary>
    Private _AppCache As claAppCache

    ''' <summary>
    ''' Target of almost every call in this class; after a successful call its NbEnrResult or
    ''' MaxDate holds the figure that the wrapper returns.
    ''' </summary>
    Protected _DataCube As claDataCube
    ''' <summary>
    ''' Prefix of most registry keys saved by Sauver_Configuration_Cube_Registre, and the cube code
    ''' passed when memorising empty-column indicators.
    ''' </summary>
    Protected _CodeCube As String
    ''' <summary>
    ''' Table written by Ecriture_Bloc, base of the twin table name (this name plus "_2"), and the
    ''' table named in configurable-column error messages.
    ''' </summary>
    Protected _NomTableCube As String
    ''' <summary>
    ''' Inserted into the registry key roots of configurable columns, e.g. "axe_conf_" &amp;
    ''' _Abreviation &amp; 3.
    ''' </summary>
    Protected _Abreviation As String
    ''' <summary>
    ''' These five settings are written to the registry by Sauver_Configuration_Cube_Registre;
    ''' nothing in this class reads them back.
    ''' </summary>
    Protected _Config_Synchroniser As Boolean
    Protected _Config_AnneeMini As Integer
    Protected _Config_ComplementSelect As String
    Protected _Config_RestrictionCodes As String
    Protected _Config_CacherColonnesNonRenseignees As Boolean

#Region "Déclaration variables 'surchargeables' contrôlant la construction requête SQL"

    ''' <summary>
    ''' Each of these settings is copied onto _DataCube at the start of Fill_Cube, so changes made
    ''' after that call have no effect until the next one.
    ''' </summary>
    Public ChargerAxeTemporel As Boolean
    Public ChargerUniquementAnneeAxeTemporel As Boolean
    Public ChargerUniquementMoisAxeTemporel As Boolean
    Public NomChampAxeTemporel As String
    Public NomMesureDefaut As String
    Public ExpressionTestMesure As String

    'Si filtre sur dimension autre qu'axe temporel :
    Public Exercice_Mois As Integer
    ''' <summary>
    ''' Fill_Cube assigns these three collections to _DataCube by reference, so both objects share
    ''' the same lists rather than copies.
    ''' </summary>
    Public ListeCat As ArrayList
    Public ListeCatFilter As ArrayList
    Public ListeMesures As Hashtable
    ''' <summary>
    ''' Comma- or semicolon-separated codes that f_Construire_SQL_Where_Commerciaux_ou_Acheteurs
    ''' turns into an IN clause; Fill_Cube does not pass this field to _DataCube.
    ''' </summary>
    Public Filtre_Commerciaux_ou_Acheteurs As String
    Public Filtre_Avance As String
    Public Filtre_Specifique As String

    'Si filtre sur dimension axe temporel :
    Public FiltreCategorie_AnneeDeb As String
    Public FiltreCategorie_AnneeFin As String
    Public FiltreCategorie_TrimestreDeb As String
    Public FiltreCategorie_TrimestreFin As String
    Public FiltreCategorie_MoisDeb As String
    Public FiltreCategorie_MoisFin As String
    ''' <summary>
    ''' The week and weekday bounds are not sent to _DataCube; Fill_Cube applies them to the
    ''' returned rows itself, with 0 meaning "no bound" and an end of 0 treated as 99.
    ''' </summary>
    Public FiltreCategorie_SemaineDeb As Integer
    Public FiltreCategorie_SemaineFin As Integer
    Public FiltreCategorie_JourSemDeb As Integer
    Public FiltreCategorie_JourSemFin As Integer
    Public FiltreCategorie_JourAnDeb As String
    Public FiltreCategorie_JourAnFin As String
    Public FiltreCategorie_JourMoisDeb As String
    Public FiltreCategorie_JourMoisFin As String
    ''' <summary>
    ''' Filtre_Est_Sur_Annee_Unique treats a start date equal to Date.MinValue as "no date range
    ''' set".
    ''' </summary>
    Public FiltreCategorie_DateDeb As Date
    Public FiltreCategorie_DateFin As Date
    Public AnneeACeJour As Boolean
    Public JourReference As Date

#End Region

    ''' <summary>
    ''' Set by Update_1_Colonne_Configurable and Test_Syntaxe_Colonne_Configurable when the cube
    ''' update throws; it holds the localized message followed by the exception text.
    ''' </summary>
    Protected _ErrorMsg As String

    ''' <summary>
    ''' Row count from the last delete or count forwarded to _DataCube; the delete wrappers set it
    ''' to -1 when the call fails.
    ''' </summary>
    Protected _NbEnrResult As Integer

    ''' <summary>
    ''' Full registry key name for the ERP restriction codes; unlike the other saved settings it is
    ''' used as given, without the _CodeCube prefix.
    ''' </summary>
    Public CleReg_RestrictionCodesERP As String

#Region "Méthodes 'affectation'"

    ''' <summary>
    ''' Returns False and sets _NbEnrResult to -1 after showing an error when the delete fails;
    ''' otherwise it keeps the deleted-row count reported by _DataCube.
    ''' </summary>
    Public Function Delete_Table(ByVal p_nom_table As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        If Not _DataCube.Delete_Table(p_nom_table, p_Delete_Aussi_Table_Jumelle) Then
            Me.f_AffMsg(g_Local.GetText("_#0244", "Une anomalie a été rencontrée lors d'une tentative de suppression dans la table %1", p_nom_table), MsgBoxStyle.Critical, "")
            _NbEnrResult = -1
            Return False
        End If

        _NbEnrResult = _DataCube.NbEnrResult

        Return True

    End Function
    ''' <summary>
    ''' Copies the source rows into a clone named after the target table and saves it. With the twin
    ''' option it also saves a reduced copy named table &amp; "_2". Either save fails without
    ''' committing, and True is returned only if Commit succeeds.
    ''' </summary>
    Public Function Ecriture_Dataset(ByVal ds_source As DataSet, ByVal p_nom_table As String, Optional ByVal p_TableJumelleACreer As Boolean = False) As Boolean

        Dim colonne_source As DataColumn
        Dim ds_des As DataSet

        ' The transaction is opened first so that every later failure can roll back both the main
        ' table and twin table writes together.
        g_DataLayer.BeginTransaction()

        ds_des = New DataSet
        ' Clone copies only the schema, so the destination table starts empty, as
        ' Copy_Dataset_Liste requires.
        ds_des = ds_source.Clone
        ds_des.Tables(0).TableName = p_nom_table

        _DataCube.Init_Liste_Generique(ds_des, p_nom_table)

        If Not Copy_Dataset_Liste(ds_source, ds_des) Then
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataCube.Update_Liste_Generique(ds_des) Then
            ' The rejected dataset is dumped before the message is shown and before the rollback,
            ' so its content can be examined after the failure.
            Me.f_Dump_Dataset(ds_des, p_nom_table)
            Me.f_AffMsg(g_Local.GetText("_#0245", "Une anomalie a été rencontrée lors d'une tentative d'écriture dans la table %1", p_nom_table), MsgBoxStyle.Critical, "")
            g_DataLayer.Rollback()
            Return False
        End If

        If p_TableJumelleACreer Then

            Dim nom_colonne As String
            Dim ds_des_2 As DataSet
            Dim acceder_colonnes_creees As Boolean
            Dim list_colonnes_a_effacer As ArrayList

            ds_des_2 = New DataSet
            ds_des_2 = ds_source.Clone
            ds_des_2.Tables(0).TableName = p_nom_table & "_2"

            ' Removes the columns after "date_maj_record", up to but not including the first
            ' "mesure_erp..." column. Example: id, date_maj_record, axe_a, axe_b, mesure_erp1,
            ' mesure_erp2 becomes id, date_maj_record, mesure_erp1, mesure_erp2. With no
            ' date_maj_record nothing is removed; with no mesure_erp column after it, every later
            ' column is removed.
            acceder_colonnes_creees = False
            list_colonnes_a_effacer = New ArrayList

            For Each colonne_source In ds_des_2.Tables(0).Columns
                If colonne_source.ColumnName.ToLower = "date_maj_record" Then
                    acceder_colonnes_creees = True
                    Continue For
                End If

                If Not acceder_colonnes_creees Then
                    Continue For
                End If

                If colonne_source.ColumnName.ToLower.StartsWith("mesure_erp") Then
                    Exit For
                End If

                list_colonnes_a_effacer.Add(colonne_source.ColumnName)

            Next

            ' Columns are removed in a second loop because changing a collection while For Each
            ' enumerates it throws an InvalidOperationException.
            For Each nom_colonne In list_colonnes_a_effacer
                ds_des_2.Tables(0).Columns.Remove(nom_colonne)
            Next

            _DataCube.Init_Liste_Generique(ds_des_2, ds_des_2.Tables(0).TableName)

            ' Unlike the main copy, this copies only the columns kept in the twin table and skips
            ' rows whose measures are all zero.
            If Not Copy_Dataset_Liste_Pour_Table_Jumelle(ds_source, ds_des_2) Then
                g_DataLayer.Rollback()
                Return False
            End If

            If Not _DataCube.Update_Liste_Generique(ds_des_2) Then
                Me.f_AffMsg(g_Local.GetText("_#0245", "Une anomalie a été rencontrée lors d'une tentative d'écriture dans la table %1", ds_des_2.Tables(0).TableName), MsgBoxStyle.Critical, "")
                g_DataLayer.Rollback()
                Return False
            End If

        End If

        ' The function's result is the result of Commit, so a failure there also makes the write
        ' report False.
        Return g_DataLayer.Commit

    End Function
    ''' <summary>
    ''' Key names are _CodeCube plus a suffix, except the restriction codes, which use
    ''' CleReg_RestrictionCodesERP, and the hidden-column flag, whose prefix comes before the cube
    ''' code. Booleans are stored as their ToString text.
    ''' </summary>
    Public Sub Sauver_Configuration_Cube_Registre()

        Registre_WriteKey(_CodeCube & "Synchroniser", _Config_Synchroniser.ToString, False)

        Registre_WriteKey(_CodeCube & "AnneeMini", _Config_AnneeMini, False)

        Registre_WriteKey(_CodeCube & "ComplementSelect", _Config_ComplementSelect, False)

        Registre_WriteKey(CleReg_RestrictionCodesERP, _Config_RestrictionCodes, False)

        Registre_WriteKey("CacherCol_NonRenseignees_" & _CodeCube, _Config_CacherColonnesNonRenseignees.ToString, False)

    End Sub
    Public Function Reorganize_Or_rebuild_All_Indexes() As Boolean
        Return _DataCube.Reorganize_Or_rebuild_All_Indexes
    End Function

#End Region

#Region "Méthodes statistiques"

    ''' <summary>
    ''' Returns Date.MinValue when _DataCube reports a failure; otherwise it returns the maximum
    ''' date that _DataCube found.
    ''' </summary>
    Public Function Max_Date_Table(ByVal p_NomTable As String) As Date
        If Not _DataCube.Max_Date_Table(p_NomTable) Then
            Return Date.MinValue
        End If
        Return _DataCube.MaxDate
    End Function
    ''' <summary>
    ''' Returns 0 when the count fails, so a failed count looks the same as an empty table.
    ''' </summary>
    Public Function Count_NbEnr_Table(ByVal p_NomTable As String) As Integer
        If Not _DataCube.Count_NbEnr_Table(p_NomTable) Then
            Return 0
        End If
        Return _DataCube.NbEnrResult
    End Function
    ''' <summary>
    ''' Derives the code column from the table name by dropping its first five characters:
    ''' "crmk_client" gives "cod_client". A name shorter than five characters makes Substring throw,
    ''' and a five-character name gives "cod_". Returns 0 on failure.
    ''' </summary>
    Public Function Count_NbEnrRenseigne_Table(ByVal p_nom_table As String) As Integer

        Dim nom_colonne_code_id As String

        nom_colonne_code_id = "cod_" & p_nom_table.Substring(5)

        If Not _DataCube.Count_NbEnrRenseigne_Colonne_Alpha(p_nom_table, nom_colonne_code_id) Then
            Return 0
        End If

        Return _DataCube.NbEnrResult

    End Function
    ''' <summary>
    ''' Returns 0 when _DataCube reports a failure; otherwise it returns the count of filled values
    ''' that _DataCube reports for the alphanumeric column.
    ''' </summary>
    Public Function Count_NbEnrRenseigne_Colonne_Alpha(p_nom_table As String, p_nom_colonne As String) As Integer

        If Not _DataCube.Count_NbEnrRenseigne_Colonne_Alpha(p_nom_table, p_nom_colonne) Then
            Return 0
        Else
            Return _DataCube.NbEnrResult
        End If

    End Function
    ''' <summary>
    ''' Returns 0 when _DataCube reports a failure; otherwise it returns the count of filled values
    ''' that _DataCube reports for the numeric column.
    ''' </summary>
    Public Function Count_NbEnrRenseigne_Colonne_Numerique(p_nom_table As String, p_nom_colonne As String) As Integer

        If Not _DataCube.Count_NbEnrRenseigne_Colonne_Numerique(p_nom_table, p_nom_colonne) Then
            Return 0
        Else
            Return _DataCube.NbEnrResult
        End If

    End Function

#End Region

#Region "Méthodes privées de recopie de structure et contenu d'un dataset"

    ''' <summary>
    ''' Copies every row of the first source table into the first destination table, matching values
    ''' by column name over the source columns, so each source column must exist in the destination.
    ''' An empty source returns True before the destination is checked for emptiness; a non-empty
    ''' destination is an error.
    ''' </summary>
    Private Function Copy_Dataset_Liste(ByVal p_ds_src As DataSet, ByVal p_ds_des As DataSet) As Boolean

        Dim colonne_source As DataColumn
        Dim table_src As DataTable
        Dim table_des As DataTable
        Dim row_src As DataRow
        Dim row_des As DataRow

        ' **************************************************
        ' * Chargement de la table definie par l'utilisateur
        ' **************************************************

        If p_ds_src Is Nothing Then
            Me.f_AffMsg("[Copy_Dataset_Liste] Internal Error : empty source dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_des Is Nothing Then
            Me.f_AffMsg("[Copy_Dataset_Liste] Internal Error : empty destination dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_src.Tables.Count = 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste] Internal Error : unable to find any table in source dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        table_src = p_ds_src.Tables(0)
        If p_ds_des.Tables.Count = 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste] Internal Error : unable to find any table in destination dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        table_des = p_ds_des.Tables(0)

        ' The order matters: an empty source succeeds even if the destination already holds rows,
        ' because the emptiness check below is never reached.
        If table_src.Rows.Count = 0 Then Return True
        If table_des.Rows.Count <> 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste] Internal Error : Destination dataset is not empty ", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        For Each row_src In table_src.Rows
            row_des = table_des.NewRow
            For Each colonne_source In table_src.Columns
                row_des(colonne_source.ColumnName) = row_src(colonne_source.ColumnName)
            Next
            table_des.Rows.Add(row_des)
        Next

        Return True

    End Function
    ''' <summary>
    ''' Fills the twin table by looping over the destination columns, so only the kept columns are
    ''' read from the source. DBNull measures become 0, and a row is added only if at least one
    ''' "mesure_erp" column is non-zero. Example: mesure_erp1 = 0 and mesure_erp2 = DBNull skips the
    ''' row; mesure_erp1 = 5 keeps it. If there is no measure column at all, no row is written.
    ''' </summary>
    Private Function Copy_Dataset_Liste_Pour_Table_Jumelle(ByVal p_ds_src As DataSet, ByVal p_ds_des As DataSet) As Boolean

        Dim colonne_des As DataColumn
        Dim table_src As DataTable
        Dim table_des As DataTable
        Dim row_src As DataRow
        Dim row_des As DataRow
        Dim flag_ligne_a_ecrire As Boolean

        ' **************************************************
        ' * Chargement de la table definie par l'utilisateur
        ' **************************************************

        flag_ligne_a_ecrire = True

        If p_ds_src Is Nothing Then
            Me.f_AffMsg("[Copy_Dataset_Liste_Pour_Table_Jumelle] Internal Error : empty source dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_des Is Nothing Then
            Me.f_AffMsg("[Copy_Dataset_Liste_Pour_Table_Jumelle] Internal Error : empty destination dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_src.Tables.Count = 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste_Pour_Table_Jumelle] Internal Error : unable to find any table in source dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        table_src = p_ds_src.Tables(0)
        If p_ds_des.Tables.Count = 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste_Pour_Table_Jumelle] Internal Error : unable to find any table in destination dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        table_des = p_ds_des.Tables(0)

        If table_src.Rows.Count = 0 Then Return True
        If table_des.Rows.Count <> 0 Then
            Me.f_AffMsg("[Copy_Dataset_Liste_Pour_Table_Jumelle] Internal Error : Destination dataset is not empty ", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        For Each row_src In table_src.Rows
            row_des = table_des.NewRow
            ' The flag is reset for each row; it stays True, meaning "skip the row", until a
            ' non-zero measure is found.
            flag_ligne_a_ecrire = True

            For Each colonne_des In table_des.Columns

                row_des(colonne_des.ColumnName) = row_src(colonne_des.ColumnName)

                If colonne_des.ColumnName.ToLower.StartsWith("mesure_erp") Then
                    If IsDBNull(row_des(colonne_des.ColumnName)) Then
                        row_des(colonne_des.ColumnName) = 0
                    End If
                    If flag_ligne_a_ecrire AndAlso row_des(colonne_des.ColumnName) <> 0 Then
                        flag_ligne_a_ecrire = False
                    End If
                End If

            Next

            If Not flag_ligne_a_ecrire Then
                table_des.Rows.Add(row_des)
            End If

        Next

        Return True

    End Function

#End Region

#Region "Méthodes de lecture de contenus de tables (pour contrôle + combos)"

    ''' <summary>
    ''' Replaces the caller's ds with a new DataSet, then chooses the loader by table name.
    ''' Geographic tables use a new claDataGeo, fixed lists use _AppCache, and "crmk" tables use
    ''' _DataCube. Any other table uses claDataGenerique. p_Colonne_Sup is used only for crmk tables
    ''' other than crmk_generique, which always uses "typ_generique", and p_Filtre only in the
    ''' generic fallback.
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle(ByRef ds As DataSet, ByVal p_Nom_Table As String, ByVal p_Colonne_Sup As String, ByVal p_Filtre As String)

        Dim clag As claDataGeo
        Dim clagen As claDataGenerique

        ds = New DataSet

        Select Case p_Nom_Table
            Case "crmp_departem_fr"
                clag = New claDataGeo(_Id_env)
                clag.Fill_Liste_CodeLibelle_Departements(ds)
            Case "crmp_region_fr"
                clag = New claDataGeo(_Id_env)
                clag.Fill_Liste_CodeLibelle_Regions(ds)
            Case "crmp_pays"
                clag = New claDataGeo(_Id_env)
                clag.Fill_Liste_CodeLibelle_Pays(ds)
            Case "crmp_naf"
                _AppCache.Fill_Liste_CodeLibelle_Naf(ds)
            Case "crmp_naf_division"
                _AppCache.Fill_Liste_CodeLibelle_NafDivision(ds)
            Case "crmk_generique"
                _DataCube.Fill_Liste_CodeLibelle(ds, p_Nom_Table, "typ_generique")
            Case "crmp_scenario_vent"
                _AppCache.Fill_Liste_CodeLibelle_ScenarioVent(ds)
            Case "crmp_forme_juridi"
                _AppCache.Fill_Liste_CodeLibelle_FormeJuridi(ds)
            Case "libfix_typerelation"
                _AppCache.Fill_Liste_CodeLibelle_TypeRelation(ds)
            Case "libfix_potentiel"
                _AppCache.Fill_Liste_CodeLibelle_Potentiel(ds)
            Case "libfix_etatopport"
                _AppCache.Fill_Liste_CodeLibelle_EtatOpport(ds)
            Case "libfix_priorite"
                _AppCache.Fill_Liste_CodeLibelle_Priorite(ds)
            Case Else
                If p_Nom_Table.StartsWith("crmk") Then
                    _DataCube.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Colonne_Sup)
                Else
                    clagen = New claDataGenerique(_Id_env)
                    clagen.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Filtre)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Clears the caller's dataset in place rather than replacing it, so ds must not be Nothing,
    ''' and then lets _DataCube fill the list of blocks.
    ''' </summary>
    Public Function Fill_ListeBloc(ByVal ds As DataSet) As Boolean
        ds.Clear()
        Return _DataCube.Fill_Liste_Bloc_TableCube(ds)
    End Function

#End Region

#Region "Méthodes privées liées au menu 'Colonnes configurables'"

    ''' <summary>
    ''' Applies five axis columns and then five measure columns. Each uses the registry root built
    ''' from _Abreviation and, when SuffixeMesureERP_DansRegistre is set, a second root built from
    ''' it. Example: _Abreviation "ven" and i = 2 update column "axe_conf_2" from root
    ''' "axe_conf_ven2". The method stops at the first failure.
    ''' </summary>
    Public Function Update_Colonnes_Configurables() As Boolean

        For i = 1 To 5
            If Not Update_1_Colonne_Configurable("axe_conf_" & i, "axe_conf_" & _Abreviation & i) Then
                Return False
            End If
            If Not String.IsNullOrEmpty(SuffixeMesureERP_DansRegistre) Then
                If Not Update_1_Colonne_Configurable("axe_conf_" & i, "axe_conf_" & SuffixeMesureERP_DansRegistre & i) Then
                    Return False
                End If
            End If
        Next i

        For i = 1 To 5
            If Not Update_1_Colonne_Configurable("mesure_conf_" & i, "mesure_conf_" & _Abreviation & i) Then
                Return False
            End If
            If Not String.IsNullOrEmpty(SuffixeMesureERP_DansRegistre) Then
                If Not Update_1_Colonne_Configurable("mesure_conf_" & i, "mesure_conf_" & SuffixeMesureERP_DansRegistre & i) Then
                    Return False
                End If
            End If
        Next i

        Return True

    End Function
    ''' <summary>
    ''' Does nothing and returns True when the root &amp; "nom" key is empty. Otherwise it reads
    ''' root &amp; "val1"/"cond1", root &amp; "val2"/"cond2", and so on, applying each pair to the
    ''' column until the first empty val key. An exception stops the loop, sets _ErrorMsg and
    ''' returns False.
    ''' </summary>
    Public Function Update_1_Colonne_Configurable(ByVal p_nom_Colonne As String, ByVal p_RacineColonne As String) As Boolean

        Dim i As Integer
        Dim nom_colonne_now As String
        Dim valeur As String
        Dim condition As String
        Dim condition_existe As Boolean

        i = 0
        condition_existe = True

        f_RAZ_indicateurs()

        nom_colonne_now = p_RacineColonne & "nom"
        ' The "nom" key is read with Registre_ReadKey, whereas the numbered val and cond keys
        ' below are read with Registre_Text_ReadKey.
        condition = Registre_ReadKey(nom_colonne_now, "", False)

        If Not String.IsNullOrEmpty(condition) Then

            Do
                i = i + 1
                nom_colonne_now = p_RacineColonne & "val" & i
                valeur = Registre_Text_ReadKey(nom_colonne_now, "", False)
                If Not String.IsNullOrEmpty(valeur) Then
                    nom_colonne_now = p_RacineColonne & "cond" & i
                    condition = Registre_Text_ReadKey(nom_colonne_now, "", False)
                    Try
                        _DataCube.Update_Colonne_Configurable_TableCube(p_nom_Colonne, valeur, condition, eDemandeRequeteSQL.renvoyer_Enregistrements)
                    Catch ex As Exception
                        _ErrorMsg = g_Local.GetText("_#0254", "Echec de la Mise à jour de la table %1, colonne %2.", _NomTableCube, p_nom_Colonne) & vbCrLf & ex.Message
                        Return False
                    End Try
                Else
                    condition_existe = False
                End If
            Loop While condition_existe

        End If

        Return True

    End Function
    ''' <summary>
    ''' Runs a single value/condition pair through the same cube update, using the caller's request
    ''' mode rather than always asking for records. It reports failure the same way, through
    ''' _ErrorMsg and a False result.
    ''' </summary>
    Public Function Test_Syntaxe_Colonne_Configurable(ByVal p_nom_Colonne As String, ByVal p_Valeur As String, ByVal p_Condition As String, ByVal p_Demande As eDemandeRequeteSQL) As Boolean

        f_RAZ_indicateurs()

        Try
            _DataCube.Update_Colonne_Configurable_TableCube(p_nom_Colonne, p_Valeur, p_Condition, p_Demande)
        Catch ex As Exception
            _ErrorMsg = g_Local.GetText("_#0254", "Echec de la Mise à jour de la table %1, colonne %2.", _NomTableCube, p_nom_Colonne) & vbCrLf & ex.Message
            Return False
        End Try

        Return True

    End Function

#End Region

#Region "Méthodes de lecture données TableCube"

    ''' <summary>
    ''' Same pattern as Max_Date_Table, but limited to one data block of the cube table:
    ''' Date.MinValue on failure.
    ''' </summary>
    Public Function Max_Date_Bloc_TableCube(ByVal p_num_bloc_data As String) As Date
        If Not _DataCube.Max_Date_Bloc_TableCube(p_num_bloc_data) Then
            Return Date.MinValue
        Else
            Return _DataCube.MaxDate
        End If
    End Function
    ''' <summary>
    ''' Returns 0 when the block count fails; otherwise it returns the row count that _DataCube
    ''' reports for the block.
    ''' </summary>
    Public Function Count_NbEnr_Bloc_TableCube(ByVal p_num_bloc_data As String) As Integer
        If Not _DataCube.Count_NbEnr_Bloc_TableCube(p_num_bloc_data) Then
            Return 0
        End If
        Return _DataCube.NbEnrResult
    End Function
    ''' <summary>
    ''' Like Delete_Table, but shows no message on failure; it only sets _NbEnrResult to -1.
    ''' </summary>
    Public Function Delete_Bloc_TableCube(ByVal p_num_bloc_data As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
        If Not _DataCube.Delete_Bloc_TableCube(p_num_bloc_data, p_Delete_Aussi_Table_Jumelle) Then
            _NbEnrResult = -1
            Return False
        End If
        _NbEnrResult = _DataCube.NbEnrResult
        Return True
    End Function
    ''' <summary>
    ''' Writes into the cube's own table by delegating to Ecriture_Dataset, including its single
    ''' transaction and optional twin table.
    ''' </summary>
    Public Function Ecriture_Bloc(ByVal ds_source As DataSet, ByVal p_TableJumelleACreer As Boolean) As Boolean
        Return Ecriture_Dataset(ds_source, _NomTableCube, p_TableJumelleACreer)
    End Function
    ''' <summary>
    ''' Sets _NbEnrResult to -1 on failure, otherwise to the count that _DataCube reports for the
    ''' deleted record.
    ''' </summary>
    Public Function Delete_Record_Table(ByVal p_NomTable As String, ByVal p_Code1 As String, ByVal p_Code2 As String) As Boolean
        If Not _DataCube.Delete_Record_Table(p_NomTable, p_Code1, p_Code2) Then
            _NbEnrResult = -1
            Return False
        End If
        _NbEnrResult = _DataCube.NbEnrResult
        Return True
    End Function
    ''' <summary>
    ''' Returns an empty string when no twin table exists, so callers can test the result for
    ''' emptiness before using it as a table name.
    ''' </summary>
    Public Function Get_NomTableJumelle() As String
        If ExisteTableJumelle Then
            Return _NomTableCube & "_2"
        Else
            Return ""
        End If
    End Function

#End Region

#Region "Méthodes de lecture des indicateurs TableCube"

    ''' <summary>
    ''' True when the year bounds are equal strings, or when the start and end dates fall in the
    ''' same calendar year. Example: "2020"/"2020" gives True, and so does a range from 1 March to
    ''' 30 November of one year. FiltreCategorie_AnneeDeb must not be Nothing, because .Length is
    ''' read on it.
    ''' </summary>
    Public Function Filtre_Est_Sur_Annee_Unique() As Boolean
        If FiltreCategorie_AnneeDeb.Length > 0 Then
            If FiltreCategorie_AnneeDeb = FiltreCategorie_AnneeFin Then
                Return True
            End If
        End If
        If FiltreCategorie_DateDeb > Date.MinValue Then
            If FiltreCategorie_DateDeb.Year = FiltreCategorie_DateFin.Year Then
                Return True
            End If
        End If
        Return False
    End Function

#End Region

#Region "Méthodes privées de fill de cube"

    ''' <summary>
    ''' Copies the query settings and localized placeholder labels onto _DataCube and then asks it
    ''' to fill. For a record request it clears ds, fills it and then applies the week/weekday
    ''' filters in memory. For any other request it passes Nothing and returns before filtering.
    ''' </summary>
    Public Overridable Sub Fill_Cube(ByVal ds As DataSet, ByVal p_demande_requete As eDemandeRequeteSQL)

        With _DataCube

#Region "Recopie variables 'surchargeables' contrôlant la construction requête SQL"

            .ChargerAxeTemporel = ChargerAxeTemporel
            .ChargerUniquementAnneeAxeTemporel = ChargerUniquementAnneeAxeTemporel
            .ChargerUniquementMoisAxeTemporel = ChargerUniquementMoisAxeTemporel
            .NomChampAxeTemporel = NomChampAxeTemporel
            .Exercice_Mois = Exercice_Mois
            .NomMesureDefaut = NomMesureDefaut
            .ExpressionTestMesure = ExpressionTestMesure

            'Si filtre sur dimension axe temporel : 
            .FiltreCategorie_AnneeDeb = FiltreCategorie_AnneeDeb
            .FiltreCategorie_AnneeFin = FiltreCategorie_AnneeFin
            .FiltreCategorie_TrimestreDeb = FiltreCategorie_TrimestreDeb
            .FiltreCategorie_TrimestreFin = FiltreCategorie_TrimestreFin
            .FiltreCategorie_MoisDeb = FiltreCategorie_MoisDeb
            .FiltreCategorie_MoisFin = FiltreCategorie_MoisFin
            .FiltreCategorie_JourAnDeb = FiltreCategorie_JourAnDeb
            .FiltreCategorie_JourAnFin = FiltreCategorie_JourAnFin
            .FiltreCategorie_JourMoisDeb = FiltreCategorie_JourMoisDeb
            .FiltreCategorie_JourMoisFin = FiltreCategorie_JourMoisFin
            .FiltreCategorie_DateDeb = FiltreCategorie_DateDeb
            .FiltreCategorie_DateFin = FiltreCategorie_DateFin
            .AnneeACeJour = AnneeACeJour
            .JourReference = JourReference

            ' Feature 72962 - Un nouveau filtre doit etre pris en compte lors de la lecture du cube, en compleme,nt du filtre avancé (qui lui est facultatif) 
            .Filtre_Avance = Filtre_Avance
            .Filtre_Specifique = Filtre_Specifique

#End Region

            ' Placeholder labels are rebuilt from g_Local on each call, so they follow the current
            ' language; the first three are wrapped in angle brackets.
            .Text_Aucun = "<" & g_Local.GetText("_#0027", "Aucun") & ">"
            .Text_Inconnu = "<" & g_Local.GetText("_#0229", "Inconnu") & ">"
            .Text_NonRenseigne = "<" & g_Local.GetText("_#0001", "non renseigné") & ">"
            .Text_NonCloture = g_Local.GetText("_#0367", "Non clôturé")

            .ListeCat = ListeCat
            .ListeCatFilter = ListeCatFilter
            .ListeMesures = ListeMesures

            If p_demande_requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then
                ds.Clear()
                .Fill_Cube(ds, eDemandeRequeteSQL.renvoyer_Enregistrements)
            Else
                .Fill_Cube(Nothing, p_demande_requete)
                Exit Sub
            End If

            ' Chooses one in-memory filter. Week and weekday bounds together are applied in one
            ' pass, otherwise only the weeks or only the weekdays are filtered. When all four
            ' bounds are 0, no rows are removed.
            If FiltreCategorie_SemaineDeb > 0 OrElse FiltreCategorie_SemaineFin > 0 Then
                If FiltreCategorie_JourSemDeb > 0 OrElse FiltreCategorie_JourSemFin > 0 Then
                    f_Cube_Filtrer_Jours_Semaines(ds)
                Else
                    f_Cube_Filtrer_Semaines(ds)
                End If
            ElseIf FiltreCategorie_JourSemDeb > 0 OrElse FiltreCategorie_JourSemFin > 0 Then
                f_Cube_Filtrer_Jours(ds)
            End If

        End With

    End Sub
    ''' <summary>
    ''' Keeps rows whose "date_cube" weekday lies within the bounds, numbering Monday 1 to Sunday 7
    ''' because DayOfWeek gives Sunday 0. An end of 0 becomes 99, meaning no upper bound. Example:
    ''' bounds 1 to 5 remove Saturday (6) and Sunday (7). Select() returns an array, so rows can be
    ''' removed while looping.
    ''' </summary>
    Private Sub f_Cube_Filtrer_Jours(ByVal ds As DataSet)

        Dim x_row As DataRow
        Dim x_date As Date
        Dim x_dayofweek As Integer
        Dim x_js_deb, x_js_fin As Integer

        x_js_deb = FiltreCategorie_JourSemDeb
        If FiltreCategorie_JourSemFin = 0 Then
            x_js_fin = 99
        Else
            x_js_fin = FiltreCategorie_JourSemFin
        End If

        For Each x_row In ds.Tables(0).Select
            x_date = x_row("date_cube")
            x_dayofweek = x_date.DayOfWeek
            If x_dayofweek = 0 Then x_dayofweek = 7
            If x_dayofweek < x_js_deb OrElse _
               x_dayofweek > x_js_fin Then
                ds.Tables(0).Rows.Remove(x_row)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Week numbers use FirstFourDayWeek with a Monday start. A January date numbered 53 belongs to
    ''' the previous year's last week; it is kept only when no start week is set or the range is
    ''' exactly 53 to 53. Otherwise a row is removed when its week is outside the bounds, e.g. start
    ''' 10 and end 0 (99) remove week 9.
    ''' </summary>
    Private Sub f_Cube_Filtrer_Semaines(ByVal ds As DataSet)

        Dim x_row As DataRow
        Dim x_num_sem As Integer
        Dim x_date As Date
        Dim x_sw_deb, x_sw_fin As Integer
        Dim x_calendar As New System.Globalization.GregorianCalendar

        x_sw_deb = FiltreCategorie_SemaineDeb
        If FiltreCategorie_SemaineFin = 0 Then
            x_sw_fin = 99
        Else
            x_sw_fin = FiltreCategorie_SemaineFin
        End If

        For Each x_row In ds.Tables(0).Select
            x_date = x_row("date_cube")
            x_num_sem = x_calendar.GetWeekOfYear(x_date, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)

            If x_num_sem = 53 AndAlso x_date.Month = 1 Then
                ' Boucle : DE 1 à 50 ET on demande une 'semaine de 53'
                If x_sw_deb > 0 AndAlso (x_sw_deb <> 53 OrElse x_sw_fin <> 53) Then
                    ds.Tables(0).Rows.Remove(x_row)
                End If
            ElseIf x_num_sem < x_sw_deb OrElse x_num_sem > x_sw_fin Then
                ds.Tables(0).Rows.Remove(x_row)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Applies the week test and then the weekday test to each row, using the same rules as the two
    ''' single filters. Continue For after each removal ensures that a row already removed is not
    ''' tested or removed again.
    ''' </summary>
    Private Sub f_Cube_Filtrer_Jours_Semaines(ByVal ds As DataSet)

        Dim x_row As DataRow
        Dim x_num_sem, x_weekday As Integer
        Dim x_date As Date
        Dim x_sw_deb, x_sw_fin As Integer
        Dim x_js_deb, x_js_fin As Integer
        Dim x_calendar As New System.Globalization.GregorianCalendar

        x_sw_deb = FiltreCategorie_SemaineDeb
        If FiltreCategorie_SemaineFin = 0 Then
            x_sw_fin = 99
        Else
            x_sw_fin = FiltreCategorie_SemaineFin
        End If

        x_js_deb = FiltreCategorie_JourSemDeb
        If FiltreCategorie_JourSemFin = 0 Then
            x_js_fin = 99
        Else
            x_js_fin = FiltreCategorie_JourSemFin
        End If

        For Each x_row In ds.Tables(0).Select
            x_date = x_row("date_cube")
            x_num_sem = x_calendar.GetWeekOfYear(x_date, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)

            If x_num_sem = 53 AndAlso x_date.Month = 1 Then
                ' Boucle : DE 1 à 50 ET on demande une 'semaine de 53'
                If x_sw_deb > 0 AndAlso (x_sw_deb <> 53 OrElse x_sw_fin <> 53) Then
                    ds.Tables(0).Rows.Remove(x_row)
                    Continue For
                End If
            ElseIf x_num_sem < x_sw_deb OrElse x_num_sem > x_sw_fin Then
                ds.Tables(0).Rows.Remove(x_row)
                Continue For
            End If

            x_weekday = x_date.DayOfWeek
            If x_weekday = 0 Then x_weekday = 7
            If x_weekday < x_js_deb OrElse _
               x_weekday > x_js_fin Then
                ds.Tables(0).Rows.Remove(x_row)
                Continue For
            End If

        Next

    End Sub

#End Region

#Region "Méthode privée utilisée par les Fill_Cube étendus sur sous-classes -- "

    ''' <summary>
    ''' Splits the filter on commas and semicolons, trims each code and doubles its single quotes.
    ''' Example: "A1; B2" with column cod_comm gives " AND cub.cod_comm IN ('A1','B2') ". An empty
    ''' filter gives "", an empty entry such as in "A1,,B2" becomes '', and a Nothing filter throws
    ''' on .Length.
    ''' </summary>
    Protected Function f_Construire_SQL_Where_Commerciaux_ou_Acheteurs(ByVal p_ColumnName As String) As String

        Dim tableau_sep() As Char
        Dim sep As String = ",;"
        tableau_sep = sep.ToCharArray()
        Dim tableau_commerciaux() As String = Nothing
        Dim strSQL As String
        Dim cod_comm As String

        strSQL = ""

        If Filtre_Commerciaux_ou_Acheteurs.Length Then
            tableau_commerciaux = Filtre_Commerciaux_ou_Acheteurs.Split(tableau_sep)
            strSQL &= " AND " & "cub." & p_ColumnName & " IN ("
            For Each cod_comm In tableau_commerciaux
                ' A comma is added only when the text does not already end with "(", so the first
                ' code follows the parenthesis directly and each later code is preceded by a
                ' comma.
                If Not strSQL.TrimEnd.EndsWith("(") Then strSQL &= ","
                strSQL &= "'" & cod_comm.TrimStart.TrimEnd.Replace("'", "''") & "'"
            Next
            strSQL &= ") "
        End If

        Return strSQL

    End Function

#End Region

#Region "Méthodes pour les Fill_Cube étendus sur sous-classes - 'Accepter valeurs manquantes et indicateurs à zéro' "

    ''' <summary>
    ''' Records a zero indicator for column id_groupe of table crmd_societe under code "crm".
    ''' </summary>
    Public Sub Memoriser_Indicateur_GroupeAZero_TableSociete()
        'Associe tout ce qui touche à la table Societe
        f_Memoriser_Indicateur_ColonneAZero("crm", "crmd_societe", "id_groupe")
    End Sub

    ''' <summary>
    ''' Uses the same "crm" code and id_groupe column as
    ''' Memoriser_Indicateur_GroupeAZero_TableSociete.
    ''' </summary>
    Protected Function f_Accepter_Colonne_Id_Groupe() As Boolean
        Return f_Accepter_ColonneVide("crm", "id_groupe")
    End Function
    ''' <summary>
    ''' Fills in this cube's code and table name, so subclasses only have to pass the column name.
    ''' </summary>
    Protected Function f_Memoriser_Indicateur_ColonneVide_TableCube(ByVal p_NomColonne As String) As Boolean
        Return f_Memoriser_Indicateur_ColonneVide(_CodeCube, _NomTableCube, p_NomColonne)
    End Function

#End Region

End Class
