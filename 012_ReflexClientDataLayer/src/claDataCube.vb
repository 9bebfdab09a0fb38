Option Strict On
Option Explicit On 

Imports Calrevo.Data
Imports ReflexClient.StorageArea

''' <summary>
''' Reads, counts, deletes and rebuilds the rows of one environment (_Id_env) in the cube table
''' _NomTableBase, its "_2" twin and a few related tables, and builds the SELECT text for cube and
''' list queries from the field rows of dsCubeSchema. Each public operation clears the result fields
''' with f_Raz_Result, runs one statement through claDataObjectProvider, and leaves its count, date,
''' request text or error in fields exposed by the read-only properties. Failures go through
''' f_Catch_Error, which raises an error carrying the message.
''' </summary>
Public Class claDataCube

    ''' <summary>
    ''' Field definitions read by every query builder; the preparation routines also write
    ''' HS_SQLSelect, HS_SQLGroupBy and HS_SQLJoin into its dtCubeChamp rows, so the dataset passed
    ''' to the constructor is modified by Fill_Cube and ListParam_Fill_Cube.
    ''' </summary>
    Protected _dsCubeSchema As dsCubeSchema
    ''' <summary>
    ''' First dtCubeInfo row, which supplies TypeCube, Def_Time_FieldName, Def_Measure_FieldName and
    ''' PrimaryKeyTableCube to the query builders.
    ''' </summary>
    Protected _rowCubeInfo As dsCubeSchema.dtCubeInfoRow

    '*****************************************************************************************************
    ' ListParam subsystem interface
    '*****************************************************************************************************
    Public ChargerAxeTemporel As Boolean = False
    ''' <summary>
    ''' Read by Fill_Cube only when ChargerUniquementMoisAxeTemporel is False; it then truncates
    ''' date_cube to the year. If both flags are True, the month truncation is used.
    ''' </summary>
    Public ChargerUniquementAnneeAxeTemporel As Boolean = False
    ''' <summary>
    ''' When True, Fill_Cube reduces date_cube to one value per year and month, whatever the
    ''' year-only flag says.
    ''' </summary>
    Public ChargerUniquementMoisAxeTemporel As Boolean = False
    ''' <summary>
    ''' Bare schema field name of the date axis; Fill_Cube and ListParam_Fill_Cube replace it in
    ''' place with its alias-qualified form before it is used in date filters and code expansion.
    ''' </summary>
    Public NomChampAxeTemporel As String = ""
    ''' <summary>
    ''' Overwritten on each Fill_Cube or ListParam_Fill_Cube call with the qualified default time
    ''' field of the cube, so any value set by a caller is discarded.
    ''' </summary>
    Public NomChampAxeTemporel_Defaut As String = ""
    ''' <summary>
    ''' Field name substituted for the mesure_cube code by f_Remplacer_CodesGeneriques_SQL in
    ''' Fill_Cube; ListParam_Fill_Cube uses Def_Measure_FieldName instead.
    ''' </summary>
    Public NomMesureDefaut As String = ""

    ''' <summary>
    ''' Expression summed for every measure when Fill_Cube runs in
    ''' RequeteCube_SommerMesureTrouveeRequisCube mode; its [field], $ date keyword, date_cube and
    ''' mesure_cube codes are expanded first.
    ''' </summary>
    Public ExpressionTestMesure As String = ""

    ''' <summary>
    ''' Month offset of the accounting year: year and month filters apply to the date moved back by
    ''' this many months, and AnneeACeJour and the $DES/$DEE keywords use it to set year boundaries.
    ''' Zero means a calendar year.
    ''' </summary>
    Public Exercice_Mois As Int32 = 0

    ''' <summary>
    ''' Year and period bounds are kept as text and pasted as numbers into the WHERE built by
    ''' f_Construire_SQL_Where_Axe_Temporel; an empty string means no bound on that side.
    ''' </summary>
    Public FiltreCategorie_AnneeDeb As String = ""
    Public FiltreCategorie_AnneeFin As String = ""
    ''' <summary>
    ''' Quarter numbers; they become month bounds, so quarter 2 start gives month &gt;= 4 and
    ''' quarter 2 end gives month &lt;= 6.
    ''' </summary>
    Public FiltreCategorie_TrimestreDeb As String = ""
    Public FiltreCategorie_TrimestreFin As String = ""
    Public FiltreCategorie_MoisDeb As String = ""
    Public FiltreCategorie_MoisFin As String = ""
    ''' <summary>
    ''' Day-of-year bounds, compared with datepart(dy, ...) on the unshifted date field.
    ''' </summary>
    Public FiltreCategorie_JourAnDeb As String = ""
    Public FiltreCategorie_JourAnFin As String = ""
    ''' <summary>
    ''' Day-of-month bounds, compared with day(...) on the unshifted date field, not on the
    ''' Exercice_Mois-shifted one.
    ''' </summary>
    Public FiltreCategorie_JourMoisDeb As String = ""
    Public FiltreCategorie_JourMoisFin As String = ""
    ''' <summary>
    ''' MinValue means no lower date bound; any later value adds field &gt;= that date.
    ''' </summary>
    Public FiltreCategorie_DateDeb As DateTime = DateTime.MinValue
    ''' <summary>
    ''' MaxValue means no upper bound; any earlier value adds field &lt; the next day, so every time
    ''' on the end day still passes.
    ''' </summary>
    Public FiltreCategorie_DateFin As DateTime = DateTime.MaxValue
    ''' <summary>
    ''' When True, the axis filter keeps only dates that fall before or on the day and month of
    ''' JourReference within each year, adjusted for Exercice_Mois.
    ''' </summary>
    Public AnneeACeJour As Boolean = False
    ''' <summary>
    ''' Only the month and day are used, and only when AnneeACeJour is True.
    ''' </summary>
    Public JourReference As DateTime
    ''' <summary>
    ''' Free WHERE fragment; both fill methods overwrite it with its expanded form ([field], date
    ''' keywords, date_cube, mesure_cube) before appending it.
    ''' </summary>
    Public Filtre_Avance As String = ""
    ''' <summary>
    ''' Free WHERE fragment appended after the date filters; only $ date keywords are expanded in
    ''' it, and a leading AND is added unless it already starts with one.
    ''' </summary>
    Public Filtre_Specifique As String = ""

    ''' <summary>
    ''' Joins collected by the four preparation routines; the fill methods put them before the
    ''' per-field joins, because HS_SQLJoin fragments and later joins refer to aliases such as t1
    ''' that only these joins declare.
    ''' </summary>
    Private _Join_Filter As String = ""
    '*****************************************************************************************************
    ' fin du ListParam subsystem interface
    '*****************************************************************************************************

    Public Text_Aucun As String = "<Aucun>"
    ''' <summary>
    ''' These label texts are pasted inside single-quoted SQL literals as the ISNULL fallback or
    ''' CASE result.
    ''' </summary>
    Public Text_Inconnu As String = "<Inconnu>"
    Public Text_NonRenseigne As String = "<Non renseigné>"
    ''' <summary>
    ''' Label returned by the Opport cube query when id_motif_cloture is 0.
    ''' </summary>
    Public Text_NonCloture As String = "Non clôturé"

    ''' <summary>
    ''' Field names to output: each name that matches a dtCubeChamp row adds columns, and in
    ''' Fill_Cube also GROUP BY terms, plus any joins.
    ''' </summary>
    Public ListeCat As New ArrayList
    ''' <summary>
    ''' Fields that only take part in filters: the preparation routines add the joins they need but
    ''' no output columns.
    ''' </summary>
    Public ListeCatFilter As New ArrayList
    ''' <summary>
    ''' Key is the output alias, value is the schema field name or column to sum. Hashtable order is
    ''' not defined, so the measure columns can come out in any order.
    ''' </summary>
    Public ListeMesures As New Hashtable
    ''' <summary>
    ''' Filled by f_Preparer_SQL_Specifique with the schema field names that start with
    ''' code_departement.
    ''' </summary>
    Private _Liste_Departement As New ArrayList
    ''' <summary>
    ''' Schema field names starting with code_region; each one drives one pass of the region and
    ''' department loop in the preparation routines.
    ''' </summary>
    Private _Liste_Region As New ArrayList
    ''' <summary>
    ''' Insert adapter built by Init_Liste_Generique and used by Update_Liste_Generique, so Init
    ''' must be called first.
    ''' </summary>
    Private _DataAdapter_Bloc As claDataAdapter

    ''' <summary>
    ''' Cleared by f_Raz_Result like the other result fields.
    ''' </summary>
    Protected _Result_Libelle As String = ""

    ''' <summary>
    ''' Creates every command and adapter of this class on the shared connection g_Cnx1.
    ''' </summary>
    Protected _DataObjectProvider As claDataObjectProvider
    Protected _Id_env As Int32
    Protected _NomTableBase As String = ""
    ''' <summary>
    ''' Row count of the last delete, update or count, or the scalar read by a Fill_Cube count or
    ''' sum request.
    ''' </summary>
    Protected _NbEnrResult As Int32
    ''' <summary>
    ''' Result of the Max_Date methods, MinValue when the table has no matching row.
    ''' </summary>
    Protected _MaxDate As DateTime
    ''' <summary>
    ''' Full text of the last error, including the phase and the request text added by
    ''' f_Catch_Error.
    ''' </summary>
    Protected _ErrorMsg As String = ""
    ''' <summary>
    ''' SQL text of the last built cube, list or update request, kept even when the request is only
    ''' built and not run.
    ''' </summary>
    Protected _Result_Request As String = ""

    ''' <summary>
    ''' Binds the instance to one environment, schema and cube table; the schema must hold at least
    ''' one dtCubeInfo row, since Rows(0) is read unchecked.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Int32, ByVal p_dsCubeSchema As dsCubeSchema, ByVal p_NomTableBase As String)
        _Id_env = p_Id_env
        _dsCubeSchema = p_dsCubeSchema
        _NomTableBase = p_NomTableBase

        ' Only the first dtCubeInfo row is used; others are ignored.
        _rowCubeInfo = CType(_dsCubeSchema.dtCubeInfo.Rows(0), dsCubeSchema.dtCubeInfoRow)

        ' Region and department field lists are built once here, so schema rows added later are
        ' not seen by the preparation routines.
        f_Preparer_SQL_Specifique()

        ' Every command issued by this instance goes through this provider on the global
        ' connection g_Cnx1.
        _DataObjectProvider = New claDataObjectProvider(g_Cnx1)

    End Sub

    ''' <summary>
    ''' Each public operation resets this to 0 before it runs, so it only reflects the last call.
    ''' </summary>
    Public ReadOnly Property NbEnrResult() As Integer
        Get
            Return _NbEnrResult
        End Get
    End Property
    ''' <summary>
    ''' MinValue after a reset or when no matching row has a date_maj_record value.
    ''' </summary>
    Public ReadOnly Property MaxDate() As Date
        Get
            Return _MaxDate
        End Get
    End Property
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    ''' <summary>
    ''' Read after a fill to see the exact SQL that was built; it is empty after operations that run
    ''' without recording their text.
    ''' </summary>
    Public ReadOnly Property Result_Request() As String
        Get
            Return _Result_Request
        End Get
    End Property
    Public ReadOnly Property Result_Libelle() As String
        Get
            Return _Result_Libelle
        End Get
    End Property
    ''' <summary>
    ''' Database name of the global connection, also used by Reorganize_Or_rebuild_All_Indexes.
    ''' </summary>
    Public ReadOnly Property ClientDataBaseName() As String
        Get
            Return g_Cnx1.DataBaseName
        End Get
    End Property
    ''' <summary>
    ''' Records the message with its phase and the request text, then raises an error with that
    ''' text, so a failing operation ends in an exception for the caller while ErrorMsg keeps the
    ''' same text for a later read.
    ''' </summary>
    Protected Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg
        If Not String.IsNullOrEmpty(p_ErrorPhase) Then
            ' An empty phase, as passed by the fill methods, adds no Phase line.
            _ErrorMsg &= vbCrLf & "Phase   : ClaDataCube / " & p_ErrorPhase
        End If
        If Not String.IsNullOrEmpty(_Result_Request) Then
            ' _Result_Request is appended only if the failing operation set it before running;
            ' simple deletes and counts leave it empty.
            _ErrorMsg &= vbCrLf & "Request : " & _Result_Request
        End If
        ' The phase text becomes the error source, so it may be empty for calls made with "".
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub
    ''' <summary>
    ''' Called at the start of almost every public operation, and by GetNumeroMesureERP_Max, so
    ''' results of an earlier call do not carry over.
    ''' </summary>
    Protected Sub f_Raz_Result()
        _NbEnrResult = 0
        _MaxDate = Date.MinValue
        _ErrorMsg = ""
        _Result_Libelle = ""
        _Result_Request = ""
    End Sub

    ''' <summary>
    ''' Prepares _DataAdapter_Bloc to insert the rows of ds.Tables(0) into p_nom_table; call it
    ''' before Update_Liste_Generique, and again whenever the target table or column set changes.
    ''' </summary>
    Public Sub Init_Liste_Generique(ByVal ds As DataSet, ByVal p_nom_table As String)
        f_Raz_Result()
        ' A new adapter replaces any previous one, so parameters from an earlier table are not
        ' kept.
        _DataAdapter_Bloc = _DataObjectProvider.NewDataAdapter()
        ' Only the insert variant is built here: the adapter gets insert parameters and no select,
        ' update or delete text.
        f_Initialiser_Adapter_Liste_Generique_Insert(ds, p_nom_table, _DataAdapter_Bloc)
    End Sub
    ''' <summary>
    ''' Builds a full adapter for p_nom_table: SELECT *, and, when ds already has a table, insert,
    ''' update and delete commands whose key is the first column of that table.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Generique(ByVal ds As DataSet, ByVal p_nom_table As String, ByVal p_adapter As claDataAdapter)
        Dim _Colonne As DataColumn
        Dim _Colonnes(1) As DataColumn
        Dim _First As Boolean = True
        Dim _DataTable As DataTable

        f_Raz_Result()

        With p_adapter
            ' Set before the table check, so an adapter built on an empty DataSet can still Fill,
            ' which is how ExportDataTableCube_versXML uses it.
            .SelectText = "SELECT * FROM " & p_nom_table

            .AddTableMappings(p_nom_table)

            ' With no table in ds there is nothing to derive parameters from, so the adapter is
            ' left with only the select and table mapping.
            If ds.Tables.Count = 0 Then Exit Sub
            _DataTable = ds.Tables(0)

            For Each _Colonne In _DataTable.Columns
                ' The first column is taken as the key: it is an insert value, the WHERE value of
                ' writes and the only column of the DELETE. Column order of ds.Tables(0) therefore
                ' matters.
                If _First Then
                    _First = False
                    .AddInsertParameter("@" & _Colonne.ColumnName, _Colonne.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(_Colonne), False)
                    .AddWhereParameter("@" & _Colonne.ColumnName, _Colonne.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(_Colonne), False)
                    .DeleteText = "DELETE FROM " & _
                                    p_nom_table & _
                                    " WHERE " & _Colonne.ColumnName & " = @" & _Colonne.ColumnName
                    .AddDeleteParameter("@" & _Colonne.ColumnName, _Colonne.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(_Colonne), False)
                Else
                    ' Every other column is written by both insert and update.
                    .AddWriteParameter("@" & _Colonne.ColumnName, _Colonne.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(_Colonne), False)
                End If
            Next

            ' Command texts are generated from the parameters just added, so all Add calls must
            ' come before this.
            .BuildWriteCommands()

        End With
    End Sub
    ''' <summary>
    ''' Builds insert-only parameters, one per DataSet column that also exists in p_nom_table, so
    ''' extra columns in the DataSet are ignored.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Generique_Insert(ByVal ds As DataSet, ByVal p_nom_table As String, ByVal p_adapter As claDataAdapter)
        Dim _Colonne As DataColumn
        Dim _Colonnes(1) As DataColumn
        Dim _First As Boolean = True
        Dim _DataTable As DataTable

        ' Static locals keep their value between calls on the same instance: the database column
        ' list is reloaded only when the table name changes.
        Static _al_ListeColonnes As New ArrayList
        Static _Nom_Table_ColList As String = ""

        ' For example, two calls for the same table read the column list once; a call for another
        ' table reloads it.
        If _Nom_Table_ColList <> p_nom_table Then
            g_Cnx1.FillColumnList(p_nom_table, _al_ListeColonnes)
            _Nom_Table_ColList = p_nom_table
        End If

        f_Raz_Result()

        With p_adapter
            .AddTableMappings(p_nom_table)

            If ds.Tables.Count = 0 Then Exit Sub
            _DataTable = ds.Tables(0)

            For Each _Colonne In _DataTable.Columns
                ' The DataSet column name is upper-cased before the lookup, so it only matches
                ' list entries stored in upper case.
                If _al_ListeColonnes.Contains(_Colonne.ColumnName.ToUpper) Then
                    .AddInsertParameter("@" & _Colonne.ColumnName, _Colonne.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(_Colonne), False)
                End If
            Next

            .BuildWriteCommands()

        End With
    End Sub
    ''' <summary>
    ''' Sends the rows of ds through the adapter built by Init_Liste_Generique; that method must
    ''' have been called first, since _DataAdapter_Bloc is only created there.
    ''' </summary>
    Public Function Update_Liste_Generique(ByVal ds As DataSet) As Boolean

        f_Raz_Result()

        ' Which rows are written depends on their RowState, as the adapter only has insert
        ' commands here.
        With _DataAdapter_Bloc

            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_Generique")
                Return False
            End If

        End With

        Return True

    End Function
    ''' <summary>
    ''' Deletes every row of the environment from p_nom_table and, on request, from p_nom_table_2;
    ''' NbEnrResult gets the count from the main table only.
    ''' </summary>
    Public Function Delete_Table(ByVal p_nom_table As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            ' Only the environment restricts the delete; all blocs and dates of that environment
            ' go.
            .CommandText = " DELETE FROM " & p_nom_table & " WHERE id_env = " & _Id_env
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Delete_Table")
                Return False
            End If
            ' Read before the twin delete, so the twin table row count never replaces it.
            _NbEnrResult = .RowCount
        End With

        If p_Delete_Aussi_Table_Jumelle Then
            With _DataCommand
                ' The twin table name is the main name with "_2" appended, the same rule used for
                ' the cub2 join.
                .CommandText = " DELETE FROM " & p_nom_table & "_2" & " WHERE id_env = " & _Id_env
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "Delete_Table / table jumelle ")
                    Return False
                End If
            End With
        End If

        Return True

    End Function
    ''' <summary>
    ''' Stores in NbEnrResult the number of rows of the environment in p_nom_table.
    ''' </summary>
    Public Function Count_NbEnr_Table(ByVal p_nom_table As String) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "SELECT count(*) " & _
                           " FROM " & p_nom_table & _
                           " WHERE id_env = " & _Id_env
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnr_Table")
                Return False
            End If
            If .NotFound Then Return True ' n'arrivera normalement jamais mais au cas où...
            _NbEnrResult = CInt(.Result)
        End With

        Return True

    End Function


    ''' <summary>
    ''' Counts rows whose text column holds a value: neither the 'n_r' marker nor an empty string. A
    ''' NULL also fails both comparisons in SQL, so NULL rows are not counted either.
    ''' </summary>
    Public Function Count_NbEnrRenseigne_Colonne_Alpha( _
                    ByVal p_nom_table As String, _
                    ByVal p_nom_colonne As String) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            ' p_nom_colonne is inserted as is and must be a valid column name of p_nom_table.
            .CommandText = "SELECT count(*) " & _
                           " FROM " & p_nom_table & _
                           " WHERE id_env = " & _Id_env & _
                           " AND " & p_nom_colonne & " <> 'n_r' " & _
                           " AND " & p_nom_colonne & " <> '' "
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnrRenseigne_Colonne_Alpha")
                Return False
            End If
            If .NotFound Then Return True ' n'arrivera normalement jamais mais au cas où...
            _NbEnrResult = CInt(.Result)
        End With

        Return True

    End Function
    ''' <summary>
    ''' Counts rows whose numeric column differs from 0; NULLs are also left out, since a comparison
    ''' with NULL is never true.
    ''' </summary>
    Public Function Count_NbEnrRenseigne_Colonne_Numerique( _
                    ByVal p_nom_table As String, _
                    ByVal p_nom_colonne As String) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "SELECT count(*) " & _
                           " FROM " & p_nom_table & _
                           " WHERE id_env = " & _Id_env & _
                           " AND " & p_nom_colonne & " <> 0 "
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnrRenseigne_Colonne_Numerique")
                Return False
            End If
            If .NotFound Then Return True ' n'arrivera normalement jamais mais au cas où...
            _NbEnrResult = CInt(.Result)
        End With

        Return True

    End Function
    ''' <summary>
    ''' Stores in MaxDate the latest date_maj_record of the environment in p_nom_table.
    ''' </summary>
    Public Function Max_Date_Table(ByVal p_nom_table As String) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "SELECT max(date_maj_record) " & _
                           " FROM " & p_nom_table & _
                           " WHERE id_env = " & _Id_env
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Max_Date_Table : " & p_nom_table)
                Return False
            End If
            ' max() over no rows returns NULL, which is mapped to MinValue instead of failing in
            ' CDate.
            If IsDBNull(.Result) Then
                _MaxDate = DateTime.MinValue
            Else
                _MaxDate = CDate(.Result)
            End If
        End With

        Return True

    End Function
    ''' <summary>
    ''' Runs, one at a time, the statements that SQLServerTool.al_ScriptTool holds after the load
    ''' call, stopping at the first failure.
    ''' </summary>
    Public Function Reorganize_Or_rebuild_All_Indexes() As Boolean
        f_Raz_Result()
        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        ' The script is loaded for the database of the current connection before the list is read,
        ' so the list reflects this call.
        SQLServerTool.LoadScript_Reorganize_Or_rebuild_All_Indexes(g_Cnx1.DataBaseName)

        ' Statements run in list order on one command object; a failure raises with the failing
        ' statement's error and later ones are not run.
        For Each _s As String In SQLServerTool.al_ScriptTool

            With _DataCommand
                .CommandText = _s
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "Reorganize_Or_rebuild_All_Indexes error")
                    Return False
                End If
            End With

        Next

        Return True

    End Function
    ''' <summary>
    ''' Fills ds with code and libelle pairs of the environment from a lookup table whose column
    ''' names follow the cod_ and lib_ pattern, sorted by libelle, plus an optional extra column.
    ''' </summary>
    Public Function Fill_Liste_CodeLibelle(ByRef ds As DataSet, ByVal p_Nom_Table As String, ByVal p_Colonne_Sup As String) As Boolean

        Dim _da As claDataAdapter = _DataObjectProvider.NewFillAdapter()
        ' The suffix is the table name after its first five characters: crmp_xyz gives xyz, so
        ' columns cod_xyz and lib_xyz are read; a name shorter than five characters throws here.
        Dim _Suffixe As String = p_Nom_Table.Substring(5)

        f_Raz_Result()

        With _da
            ' The aliases code and libelle give every lookup table the same column names in the
            ' result.
            .SelectText = "SELECT cod_" & _Suffixe & " AS code, lib_" & _Suffixe & " AS libelle"
            If Not String.IsNullOrEmpty(p_Colonne_Sup) Then
                .SelectText &= "," & p_Colonne_Sup
            End If
            .SelectText &= " FROM " & p_Nom_Table & " WHERE id_env = " & _Id_env.ToString
            ' Sorting uses the alias libelle, which SQL Server accepts in ORDER BY.
            .SelectText &= " ORDER BY libelle"
            .AddTableMappings(p_Nom_Table)

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Picker_Generique")
                Return False
            End If

        End With

        Return True

    End Function
    ''' <summary>
    ''' Deletes one lookup row of the environment. The key column and its value depend on whether
    ''' claTables reports an extra key column for the table.
    ''' </summary>
    Public Function Delete_Record_Table( _
                        ByVal p_Nom_Table As String, _
                        ByVal p_Code1 As String, _
                        ByVal p_Code2 As String) As Boolean

        Dim _Suffixe As String = p_Nom_Table.Substring(5)
        ' Non-empty when the table has a two-part key; the extra column then comes first in the
        ' WHERE.
        Dim _ColonneSupCle As String = claTables.GetColonneSupCle(p_Nom_Table)

        ' Single quotes are doubled because both codes are pasted inside quoted SQL literals.
        p_Code1 = p_Code1.Replace("'", "''")
        p_Code2 = p_Code2.Replace("'", "''")

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = " DELETE FROM " & p_Nom_Table & " WHERE id_env = " & _Id_env
            ' Two-part key: p_Code1 is matched against the extra column and p_Code2 against
            ' cod_<suffix>.
            If Not String.IsNullOrEmpty(_ColonneSupCle) Then
                .CommandText &= " AND " & _ColonneSupCle & " = '" & p_Code1 & "' AND cod_" & _Suffixe & " = '" & p_Code2 & "' "
            Else
                ' Single key: p_Code1 is matched against cod_<suffix> and p_Code2 is not used.
                .CommandText &= " AND cod_" & _Suffixe & " = '" & p_Code1 & "' "
            End If

            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Delete_Record_Table")
                Return False
            End If
            _NbEnrResult = .RowCount
        End With

        Return True

    End Function
    ''' <summary>Colonnes de la table du cube, avec leur type et sans ligne : le schéma du cube en est fait.</summary>
    Public Function Fill_Colonnes_TableCube(ByVal ds As DataSet) As Boolean
        Dim _da As claDataAdapter = _DataObjectProvider.NewFillAdapter()
        f_Raz_Result()
        With _da
            .SelectText = "SELECT * FROM " & _NomTableBase & " WHERE 1 = 0"
            .AddTableMappings(_NomTableBase)
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Colonnes_TableCube")
                Return False
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Lists each num_bloc_data of the environment with its row count into table "listebloc",
    ''' ordered by bloc. Unlike its neighbours it does not clear the result fields first.
    ''' </summary>
    Public Function Fill_Liste_Bloc_TableCube(ByVal ds As DataSet) As Boolean

        Dim _da As claDataAdapter

        _da = _DataObjectProvider.NewDataAdapter()
        With _da
            ' nb_enr is an alias without AS, accepted by SQL Server.
            .SelectText = " SELECT num_bloc_data , count(*) nb_enr from " & _NomTableBase
            .SelectText &= " WHERE id_env  = " & _Id_env
            .SelectText &= " GROUP BY num_bloc_data "
            .SelectText &= " ORDER BY num_bloc_data "

            .AddTableMappings("listebloc")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_ListeBloc")
                Return False
            End If

        End With

        Return True

    End Function
    ''' <summary>
    ''' Deletes one bloc of the environment from the cube table and, on request, from its twin;
    ''' NbEnrResult counts only the main table rows.
    ''' </summary>
    Public Function Delete_Bloc_TableCube(ByVal p_num_bloc_data As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        f_Raz_Result()

        ' The bloc number is compared as a quoted string, so its quotes are doubled before it is
        ' embedded.
        p_num_bloc_data = Replace(p_num_bloc_data, "'", "''")

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = " DELETE FROM " & _NomTableBase & _
                           " WHERE id_env = " & _Id_env & _
                           " AND num_bloc_data = '" & p_num_bloc_data & "' "
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Delete_Bloc_Table")
                Return False
            End If
            _NbEnrResult = .RowCount
        End With

        ' The twin delete uses the same environment and bloc condition on _NomTableBase_2.
        If p_Delete_Aussi_Table_Jumelle Then
            With _DataCommand
                .CommandText = " DELETE FROM " & _NomTableBase & "_2" & _
                               " WHERE id_env = " & _Id_env & _
                               " AND num_bloc_data = '" & p_num_bloc_data & "' "
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "Delete_Bloc_Table / table jumelle")
                    Return False
                End If
            End With
        End If

        Return True

    End Function
    ''' <summary>
    ''' Stores in NbEnrResult the number of cube rows of the environment in the given bloc.
    ''' </summary>
    Public Function Count_NbEnr_Bloc_TableCube(ByVal p_num_bloc_data As String) As Boolean

        f_Raz_Result()

        p_num_bloc_data = Replace(p_num_bloc_data, "'", "''")

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "SELECT count(*) " & _
                           " FROM " & _NomTableBase & _
                           " WHERE id_env = " & _Id_env & _
                           " AND num_bloc_data = '" & p_num_bloc_data & "' "
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnr_Bloc_Table")
                Return False
            End If
            If .NotFound Then Return True ' n'arrivera normalement jamais mais au cas où...
            _NbEnrResult = CInt(.Result)
        End With

        Return True

    End Function
    ''' <summary>
    ''' Stores in MaxDate the latest date_maj_record of the given bloc, or MinValue when the bloc
    ''' has no dated row.
    ''' </summary>
    Public Function Max_Date_Bloc_TableCube(ByVal p_num_bloc_data As String) As Boolean

        f_Raz_Result()

        p_num_bloc_data = Replace(p_num_bloc_data, "'", "''")

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "SELECT max(date_maj_record) " & _
                           " FROM " & _NomTableBase & _
                           " WHERE id_env = " & _Id_env & _
                           " AND num_bloc_data = '" & p_num_bloc_data & "' "
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Max_Date_Bloc_Table")
                Return False
            End If
            If IsDBNull(.Result) Then
                _MaxDate = DateTime.MinValue
            Else
                _MaxDate = CDate(.Result)
            End If
        End With

        Return True

    End Function
    ''' <summary>
    ''' Returns the cube table's column names in lower case, followed by mesure_erp_001 up to the
    ''' highest mesure_erp index found in the registry for that suffix.
    ''' </summary>
    Public Function Get_ColumnList_TableCube(ByVal p_SuffixeMesureERP_DansRegistre As String) As ArrayList
        Dim _arraylist As New ArrayList
        Dim _arraylist_result As New ArrayList
        Dim _nom_colonne As String
        Dim _i As Int32 = 0

        g_Cnx1.FillColumnList(_NomTableBase, _arraylist)

        For Each _nom_colonne In _arraylist
            ' Lower-casing lets callers compare these names against the lower-case mesure_erp
            ' names added below.
            _arraylist_result.Add(_nom_colonne.ToLower)
        Next

        ' Reads the count of registered ERP measures; this call also clears the result fields.
        _i = GetNumeroMesureERP_Max(p_SuffixeMesureERP_DansRegistre)

        ' The loop end is evaluated once before the loop starts, so reusing _i as counter works: a
        ' maximum of 3 adds mesure_erp_001, 002 and 003.
        For _i = 1 To _i
            _arraylist_result.Add("mesure_erp_" & _i.ToString("000"))
        Next

        Return _arraylist_result
    End Function
    ''' <summary>
    ''' Builds the column list of a SELECT on the cube table: "*" when no suffix is given, otherwise
    ''' every cub. column except the configurable axe_conf_ and mesure_conf_ ones, followed by the
    ''' registered ERP measure columns.
    ''' </summary>
    Public Function Get_ListeColonnesSelect_TableCube(ByVal p_SuffixeMesureERP_DansRegistre As String) As String
        Dim _arraylist As New ArrayList
        Dim _nom_colonne As String
        Dim _result As String = ""
        Dim _i As Int32 = 0
        Dim _NbMesureERP_Max As Int32 = 0

        ' With an empty suffix _NbMesureERP_Max stays 0, so the result is exactly "*".
        If p_SuffixeMesureERP_DansRegistre.Length = 0 Then
            _result = "*"

        Else
            g_Cnx1.FillColumnList(_NomTableBase, _arraylist)

            _NbMesureERP_Max = GetNumeroMesureERP_Max(p_SuffixeMesureERP_DansRegistre)

            For Each _nom_colonne In _arraylist
                ' Configurable columns are left out. For example columns id_env, axe_conf_1 and
                ' montant with two ERP measures give "cub.id_env,cub.montant, mesure_erp_001,
                ' mesure_erp_002".
                If _nom_colonne.ToLower.StartsWith("mesure_conf_") Then Continue For
                If _nom_colonne.ToLower.StartsWith("axe_conf_") Then Continue For

                If _result.Length > 0 Then
                    _result &= ","
                End If
                ' Each kept column is prefixed with the alias cub, while the ERP measure columns
                ' are added without an alias.
                _result &= "cub." & _nom_colonne.ToLower
            Next

        End If

        ' ERP measure names are numbered with three digits, matching the names built by
        ' Get_ColumnList_TableCube.
        For _i = 1 To _NbMesureERP_Max
            _result &= ", mesure_erp_" & _i.ToString("000")
        Next

        Return _result
    End Function
    ''' <summary>
    ''' Returns the highest ERP measure index registered for this environment and suffix in
    ''' crms_registre, or 0 when none is found.
    ''' </summary>
    Private Function GetNumeroMesureERP_Max(ByVal p_SuffixeMesureERP_DansRegistre As String) As Int32
        Dim _DataCommand As claDataCommand
        Dim _result As Int32 = 0
        ' Clears the result fields of the calling method as well, since this runs in the middle of
        ' the column-list builders.
        f_Raz_Result()
        _DataCommand = _DataObjectProvider.NewDataCommand()
        With _DataCommand
            ' The key pattern is env_<id>_mesure_erp_<suffix>...idx: with environment 7 and suffix
            ' ABC it is LIKE 'env_7_mesure_erp_ABC%idx'. Values are cast to INT, so they must all
            ' be numeric text.
            .CommandText = "SELECT max( CAST(valeur as INT) ) " & _
                           " FROM crms_registre " & _
                           " WHERE cle LIKE 'env_" & _Id_env.ToString.Trim & "_mesure_erp_" & Replace(p_SuffixeMesureERP_DansRegistre, "'", "''") & "%idx' "
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "GetNumeroMesureERP_Max")
                _result = 0
            Else
                ' With no matching key, max() returns NULL, which becomes 0.
                If IsDBNull(.Result) Then
                    _result = 0
                Else
                    _result = CInt(.Result)
                End If
            End If
        End With
        Return _result
    End Function
    ''' <summary>
    ''' Resets the five axe_conf_ columns to 'n_r' and the five mesure_conf_ columns to 0 for every
    ''' row of the environment; NbEnrResult gets the number of rows updated.
    ''' </summary>
    Public Function RAZ_Colonnes_Configurables_TableCube() As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = "UPDATE " & _NomTableBase & _
                           " SET axe_conf_1    = 'n_r', " & _
                           "axe_conf_2    = 'n_r', " & _
                           "axe_conf_3    = 'n_r', " & _
                           "axe_conf_4    = 'n_r', " & _
                           "axe_conf_5    = 'n_r', " & _
                           "mesure_conf_1 = 0, " & _
                           "mesure_conf_2 = 0, " & _
                           "mesure_conf_3 = 0, " & _
                           "mesure_conf_4 = 0, " & _
                           "mesure_conf_5 = 0" & _
                           " WHERE id_env = " & _Id_env
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "RAZ_Colonnes_Configurables")
                Return False
            End If
            _NbEnrResult = .RowCount
        End With

        Return True

    End Function
    ''' <summary>
    ''' Sets one configurable column of the cube to an SQL expression for the rows of the
    ''' environment that meet p_condition; depending on p_demande it only records the statement,
    ''' runs it without touching rows, or applies it.
    ''' </summary>
    Public Function Update_Colonne_Configurable_TableCube( _
                    ByVal p_nom_colonne As String, _
                    ByVal p_valeur As String, _
                    ByVal p_condition As String, _
                    ByVal p_demande As eDemandeRequeteSQL) As Boolean

        f_Raz_Result()

        Dim _data_request As claDataCommand = _DataObjectProvider.NewDataCommand()

        ' The trimmed condition is used for both the mesure_erp test and the AND test below.
        p_condition = p_condition.Trim()

        With _data_request
            ' The UPDATE ... FROM ... cub form lets p_valeur and p_condition use the cub alias and
            ' the cub2 join.
            .CommandText = "UPDATE " & _NomTableBase & " SET " & p_nom_colonne & " = " & p_valeur & " FROM " & _NomTableBase & " cub"
            ' Either text mentioning mesure_erp needs the twin table, whose columns are reached
            ' through the alias cub2.
            If p_valeur.ToLower.Contains("mesure_erp") OrElse p_condition.ToLower.Contains("mesure_erp") Then
                .CommandText &= " LEFT OUTER JOIN " & _NomTableBase & "_2 cub2 ON (" & f_Construire_SQL_Jointure_Table_2() & ")"
            End If
            .CommandText &= " WHERE cub.id_env = " & _Id_env
            If p_condition.Length > 0 Then
                ' This test is case-sensitive: a condition starting with a lower-case "and" gets a
                ' second AND in front of it.
                If p_condition.StartsWith("AND") Then
                    .CommandText &= " " & p_condition
                Else
                    .CommandText &= " AND " & p_condition
                End If
            End If
            ' Stored before the 1=2 clause is added, so the recorded text is the statement that a
            ' real run would execute.
            _Result_Request = .CommandText

            ' Only the text is built; nothing is executed and NbEnrResult stays 0.
            If p_demande = eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete Then
                Return True
            End If
            ' In this mode the statement runs with AND 1=2, so no row can match and NbEnrResult
            ' ends at 0.
            If p_demande = eDemandeRequeteSQL.renvoyer_Count Then
                .CommandText &= " AND 1=2"
            End If

            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "")
                Return False
            End If
            _NbEnrResult = .RowCount
        End With

        Return True

    End Function
    ''' <summary>
    ''' Deletes the rows of the environment that meet p_where, also from the twin table on request;
    ''' NbEnrResult counts only the main table rows.
    ''' </summary>
    Public Function Delete_Record_TableCube(ByVal p_where As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        f_Raz_Result()

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            ' p_where is appended after AND as is, so it must be a complete condition on columns
            ' without an alias.
            .CommandText = " DELETE FROM " & _NomTableBase & _
                           " WHERE id_env = " & _Id_env & _
                           " AND " & p_where
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Delete_Record_TableCube")
                Return False
            End If
            _NbEnrResult = .RowCount
        End With

        ' The same condition is applied to the twin table, so its column names must exist there
        ' too.
        If p_Delete_Aussi_Table_Jumelle Then
            With _DataCommand
                .CommandText = " DELETE FROM " & _NomTableBase & "_2" & _
                               " WHERE id_env = " & _Id_env & _
                               " AND " & p_where
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "Delete_Record_TableCube / table jumelle")
                    Return False
                End If
            End With
        End If

        Return True

    End Function

    ''' <summary>
    ''' Collects from the schema the field names that start with code_departement and code_region;
    ''' the region list drives the region and department joins built later.
    ''' </summary>
    Private Sub f_Preparer_SQL_Specifique()

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow


        _Liste_Departement = New ArrayList
        Dim _Rowview_dvCubeChamp As DataView = New DataView(_dsCubeSchema.dtCubeChamp)
        ' In a DataView RowFilter, LIKE with a trailing * matches any ending, so
        ' code_departement_2 is taken as well as code_departement.
        _Rowview_dvCubeChamp.RowFilter = "FieldName LIKE 'code_departement*'"
        For Each _rowView As DataRowView In _Rowview_dvCubeChamp
            _rowCubeChamp = CType(_rowView.Row, dsCubeSchema.dtCubeChampRow)
            _Liste_Departement.Add(_rowCubeChamp.FieldName)
        Next

        _Liste_Region = New ArrayList
        _Rowview_dvCubeChamp = New DataView(_dsCubeSchema.dtCubeChamp)
        ' A new DataView is built for the second filter, so the department rows found above do not
        ' affect this list.
        _Rowview_dvCubeChamp.RowFilter = "FieldName LIKE 'code_region*'"
        For Each _rowView As DataRowView In _Rowview_dvCubeChamp
            _rowCubeChamp = CType(_rowView.Row, dsCubeSchema.dtCubeChampRow)
            _Liste_Region.Add(_rowCubeChamp.FieldName)
        Next

    End Sub

    ''' <summary>
    ''' Clears the three HS_ fragments of every schema field, so fragments prepared for an earlier
    ''' query cannot leak into the next one.
    ''' </summary>
    Private Sub f_RAZ_SQL_Hors_Standard()
        For Each _RowCubeChamp As dsCubeSchema.dtCubeChampRow In _dsCubeSchema.dtCubeChamp.Rows
            _RowCubeChamp.HS_SQLSelect = ""
            _RowCubeChamp.HS_SQLGroupBy = ""
            _RowCubeChamp.HS_SQLJoin = ""
        Next
    End Sub

    ''' <summary>
    ''' Prepares, for non-Opport cubes, the HS_ fragments and _Join_Filter joins for NAF, group,
    ''' region and department fields, reading ListeCat for output fields and ListeCatFilter for
    ''' fields used only in filters.
    ''' </summary>
    Private Sub f_Cube_Preparer_SQL_Hors_Standard_CRMK()

        Dim _FieldName_Region As String = ""
        Dim _FieldName_Departement As String = ""
        Dim _DisplayColumn_Region As String = ""
        Dim _DisplayColumn_Departement As String = ""
        Dim _ColDepartement As String = ""
        Dim _Alias_Region As String = ""
        Dim _Alias_Departement As String = ""

        Dim _RowCubeChamp_Region As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_Departement As dsCubeSchema.dtCubeChampRow
        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        ' Fragments from a previous call are cleared before new ones are set.
        f_RAZ_SQL_Hors_Standard()

        ' Rebuilt from empty on each call, since joins are added with &=.
        _Join_Filter = ""

        ' Gestion du departement, de la region et du NAF
        If ListeCat.Contains("cod_naf_division") Then
            ' A field asked for but missing from the schema adds nothing, which the empty Then
            ' branch expresses.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division, " & _
                                             "ISNULL(t19.lib_naf_division,'" & Text_Inconnu & "') AS lib_naf_division,"
                _rowCubeChamp.HS_SQLGroupBy = "t18.cod_naf_division, t19.lib_naf_division,"

                ' Division needs two joins: crmp_naf from cub.cod_naf (alias t18), then the
                ' division table (t19) from t18.cod_naf_division.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (cub.cod_naf = t18.cod_naf) " & _
                                "LEFT OUTER JOIN crmp_naf_division t19 ON (t18.cod_naf_division = t19.cod_naf_division)"

                ' cod_naf reuses the t18 join added above, so no further join is needed.
                If ListeCat.Contains("cod_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "cub.cod_naf, t18.lib_naf,"
                        _rowCubeChamp.HS_SQLGroupBy = "cub.cod_naf, t18.lib_naf,"
                    End If
                End If

            End If

        ElseIf ListeCat.Contains("cod_naf") OrElse _
            ListeCatFilter.Contains("cod_naf") OrElse _
            ListeCatFilter.Contains("cod_naf_division") Then

            ' Here only t18 is joined; a filter on cod_naf_division can use t18.cod_naf_division
            ' through it.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "cub.cod_naf, t18.lib_naf,"
                _rowCubeChamp.HS_SQLGroupBy = "cub.cod_naf, t18.lib_naf,"
                ' This join is added even when cod_naf is only a filter field, since filters need
                ' the alias t18.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (cub.cod_naf = t18.cod_naf)"
            End If
        End If

        ' The group is reached in two steps: the company by cub.cod_societe and id_env (t1), then
        ' its group (t4).
        If ListeCat.Contains("id_groupe") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_groupe")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "CAST(ISNULL(t1.id_groupe,0) AS varchar) AS id_groupe, ISNULL(t4.lib_groupe,'" & Text_Aucun & "') AS lib_groupe,"
                _rowCubeChamp.HS_SQLGroupBy = "t1.id_groupe, t4.lib_groupe,"
                ' Both joins also match id_env, so rows of other environments in crmd_societe and
                ' crmd_groupe are not joined.
                _Join_Filter &= " LEFT OUTER JOIN crmd_societe t1 ON (cub.cod_societe = t1.cod_societe_erp AND cub.id_env = t1.id_env)" & _
                                " LEFT OUTER JOIN crmd_groupe t4 ON (t1.id_groupe = t4.id_groupe AND t1.id_env = t4.id_env)"
            End If

        ElseIf ListeCatFilter.Contains("id_groupe") Then
            ' A filter on id_groupe only needs t1.id_groupe, so the group table is not joined.
            _Join_Filter &= " LEFT OUTER JOIN crmd_societe t1 ON (cub.cod_societe = t1.cod_societe_erp AND cub.id_env = t1.id_env)"
        End If

        ' Each region field is paired with the department field of the same name pattern.
        For Each _FieldName_Region In _Liste_Region

            ' For example code_region_2 pairs with code_departement_2.
            _FieldName_Departement = _FieldName_Region.Replace("region", "departement")

            ' A pair is skipped only when neither field is output or filtered; the empty branches
            ' let the other three cases go on.
            If Not ListeCat.Contains(_FieldName_Region) Then
                If ListeCatFilter.Contains(_FieldName_Region) Then
                ElseIf ListeCat.Contains(_FieldName_Departement) Then
                ElseIf Not ListeCatFilter.Contains(_FieldName_Departement) Then
                    Continue For
                End If
            End If

            ' Substring(4) drops the leading "code", so code_region_2 gives lib_region_2 and
            ' code_departement_2 gives lib_departement_2.
            _DisplayColumn_Region = "lib" & _FieldName_Region.Substring(4)
            _DisplayColumn_Departement = "lib" & _FieldName_Departement.Substring(4)

            ' A pair whose region or department field is missing from the schema is skipped, with
            ' no joins added.
            _RowCubeChamp_Region = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Region)
            If _RowCubeChamp_Region Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_Departement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Departement)
            If _RowCubeChamp_Departement Is Nothing Then
                Continue For
            End If

            _Alias_Region = _RowCubeChamp_Region.DisplayAlias
            _Alias_Departement = _RowCubeChamp_Departement.DisplayAlias

            ' The department is found from the cube's postal code column, compared to the
            ' code_postal_debut and code_postal_fin range of crmp_departem_fr.
            _ColDepartement = "cub." & _RowCubeChamp_Departement.CodColumn

            ' The region case is taken for output or filter alike, but HS_SQLSelect is only used
            ' when the field is in ListeCat, since the fill methods only read fields of that list.
            If ListeCat.Contains(_FieldName_Region) OrElse _
               ListeCatFilter.Contains(_FieldName_Region) Then

                _RowCubeChamp_Region.HS_SQLSelect = "ISNULL(" & _Alias_Region & ".lib_region,'" & Text_Inconnu & "') AS " & _DisplayColumn_Region & ","
                _RowCubeChamp_Region.HS_SQLGroupBy = _Alias_Region & ".lib_region,"

                ' When both are output, the department row emits code_region, code_departement and
                ' lib_departement, and the region row only lib_region, so code_region appears
                ' once.
                If ListeCat.Contains(_FieldName_Departement) Then

                    _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ", " & _
                                                             "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ", " & _
                                                             "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
                    _RowCubeChamp_Departement.HS_SQLGroupBy = _Alias_Departement & ".code_region," & _Alias_Departement & ".code_departement, " & _Alias_Departement & ".lib_departement,"

                Else


                    ' Without the department output, the region row also emits code_region, read
                    ' from the department table's code_region.
                    _RowCubeChamp_Region.HS_SQLSelect &= "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ","
                    _RowCubeChamp_Region.HS_SQLGroupBy &= _Alias_Departement & ".code_region,"

                End If

                ' The region table is reached through the department table, so both joins are
                ' added in that order.
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " >= " & _Alias_Departement & ".code_postal_debut AND " & _ColDepartement & " <= " & _Alias_Departement & ".code_postal_fin) " & _
                              "LEFT OUTER JOIN crmp_region_fr " & _Alias_Region & " ON (" & _Alias_Departement & ".code_region = " & _Alias_Region & ".code_region)"

            ElseIf ListeCat.Contains(_FieldName_Departement) Then

                ' Department only: code and label come from the department table, and the region
                ' table is not joined.
                _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ", " & _
                                                         "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
                _RowCubeChamp_Departement.HS_SQLGroupBy = _Alias_Departement & ".code_departement, " & _Alias_Departement & ".lib_departement,"

                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " >= " & _Alias_Departement & ".code_postal_debut AND " & _ColDepartement & " <= " & _Alias_Departement & ".code_postal_fin)"

            Else
                ' Department used only in filters: the join is added so the filter can refer to
                ' its alias, with no output columns.
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " >= " & _Alias_Departement & ".code_postal_debut AND " & _ColDepartement & " <= " & _Alias_Departement & ".code_postal_fin)"
            End If

        Next

    End Sub

    ''' <summary>
    ''' Prepares, for Opport cubes, the HS_ fragments and _Join_Filter joins: fixed joins to the
    ''' current step, the company and the establishment, then legal form, closing reason, NAF,
    ''' region and department, and the first product slot.
    ''' </summary>
    Private Sub f_Cube_Preparer_SQL_Hors_Standard_Opport()

        Dim _FieldName_Region As String = ""
        Dim _FieldName_Departement As String = ""
        Dim _DisplayColumn_Region As String = ""
        Dim _DisplayColumn_Departement As String = ""
        Dim _ColRegion As String = ""
        Dim _ColDepartement As String = ""
        Dim _Alias_Region As String = ""
        Dim _Alias_Departement As String = ""

        Dim _Index As Int32

        Dim _RowCubeChamp_Region As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_Departement As dsCubeSchema.dtCubeChampRow

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        Dim _ListOfJoin As New List(Of eSchemaTable)

        ' Clears old HS_ fragments; _Join_Filter is then set, not appended, so joins from an
        ' earlier call are dropped.
        f_RAZ_SQL_Hors_Standard()

        ' préparer des jointures fixes qui sont souvent nécessaires
        _Join_Filter = " JOIN crmd_opport_etape t8 ON (cub.id_opport = t8.id_opport AND cub.id_etape_courante = t8.id_etape_vente)" & _
                        " JOIN crmd_societe t1 ON cub.id_societe = t1.id_societe" & _
                        " LEFT OUTER JOIN crmd_etablissement t3 ON (cub.id_etablissement = t3.id_etablissement AND t3.id_etablissement > 0)"


        ' The legal form label needs its own join; it is placed in HS_SQLJoin, so Fill_Cube adds
        ' it only when this field is output.
        If ListeCat.Contains("id_forme_juridique") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_forme_juridique")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t1.id_forme_juridique, t12.lib_forme_juridi"
                _rowCubeChamp.HS_SQLGroupBy = "t1.id_forme_juridique, t12.lib_forme_juridi"
                _rowCubeChamp.HS_SQLJoin = "LEFT OUTER JOIN crmp_forme_juridi t12 ON (t1.id_forme_juridique=t12.id_forme_juridique)"
            End If
        End If

        ' The closing reason join goes into HS_SQLJoin, so Fill_Cube adds it only when the field
        ' is output.
        If ListeCat.Contains("id_motif_cloture") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_motif_cloture")
            If _rowCubeChamp Is Nothing Then
            Else
                ' A reason id of 0 shows Text_NonCloture instead of the joined label, so open
                ' opportunities are labeled even without a matching row.
                _rowCubeChamp.HS_SQLSelect = "cub.id_motif_cloture, CASE cub.id_motif_cloture WHEN 0 THEN '" & Text_NonCloture & "' ELSE t28.lib_motif_cloture END AS lib_motif_cloture"
                _rowCubeChamp.HS_SQLGroupBy = "cub.id_motif_cloture, t28.lib_motif_cloture"
                _rowCubeChamp.HS_SQLJoin = "LEFT OUTER JOIN crmp_motif_cloture t28 ON (cub.id_motif_cloture=t28.id_motif_cloture)"
            End If
        End If

        ' Gestion du departement, de la region et du NAF
        If ListeCat.Contains("cod_naf_division") Then
            ' Opport rows reach NAF through the company: t1.id_naf joins crmp_naf (t18), then the
            ' division table (t19).
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division, " & _
                                             "ISNULL(t19.lib_naf_division,'" & Text_Inconnu & "') AS lib_naf_division,"
                _rowCubeChamp.HS_SQLGroupBy = "t18.cod_naf_division, t19.lib_naf_division,"

                ' t1 is one of the fixed joins above, so these joins can refer to it.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf) " & _
                                "LEFT OUTER JOIN crmp_naf_division t19 ON (t18.cod_naf_division = t19.cod_naf_division)"

                If ListeCat.Contains("cod_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.cod_naf, t18.lib_naf,"
                        _rowCubeChamp.HS_SQLGroupBy = "t18.cod_naf, t18.lib_naf,"
                    End If
                End If
            End If
        ElseIf ListeCat.Contains("cod_naf") Then
            ' Only t18 is needed for cod_naf and lib_naf output.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t18.cod_naf, t18.lib_naf,"
                _rowCubeChamp.HS_SQLGroupBy = "t18.cod_naf, t18.lib_naf,"
                ' Only t18 is joined when cod_naf is output without the division.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf)"
            End If
        ElseIf ListeCatFilter.Contains("cod_naf") OrElse _
               ListeCatFilter.Contains("cod_naf_division") Then

            ' Filters on cod_naf or cod_naf_division only need t18, with no output columns.
            _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf)"
        End If

        ' Same skip rules and output choices as the non-Opport routine; only the department join
        ' condition differs.
        For Each _FieldName_Region In _Liste_Region

            _FieldName_Departement = _FieldName_Region.Replace("region", "departement")

            If Not ListeCat.Contains(_FieldName_Region) Then
                If ListeCatFilter.Contains(_FieldName_Region) Then
                ElseIf ListeCat.Contains(_FieldName_Departement) Then
                ElseIf Not ListeCatFilter.Contains(_FieldName_Departement) Then
                    Continue For
                End If
            End If

            _DisplayColumn_Region = "lib" & _FieldName_Region.Substring(4)
            _DisplayColumn_Departement = "lib" & _FieldName_Departement.Substring(4)

            _RowCubeChamp_Region = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Region)
            If _RowCubeChamp_Region Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_Departement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Departement)
            If _RowCubeChamp_Departement Is Nothing Then
                Continue For
            End If

            _Alias_Region = _RowCubeChamp_Region.DisplayAlias
            _Alias_Departement = _RowCubeChamp_Departement.DisplayAlias

            ' The department code is taken from the field's Cube_SQLSelect expression when given,
            ' else from code_departem_fr of its join alias, and is matched on code_departement
            ' equality instead of a postal code range.
            If Not String.IsNullOrEmpty(_RowCubeChamp_Departement.Cube_SQLSelect) Then
                _ColDepartement = _RowCubeChamp_Departement.Cube_SQLSelect
            Else
                _ColDepartement = _RowCubeChamp_Departement.JoinAlias & ".code_departem_fr"
            End If

            If ListeCat.Contains(_FieldName_Region) OrElse _
               ListeCatFilter.Contains(_FieldName_Region) Then

                _RowCubeChamp_Region.HS_SQLSelect = "ISNULL(" & _Alias_Region & ".lib_region,'" & Text_Inconnu & "') AS " & _DisplayColumn_Region & ","
                _RowCubeChamp_Region.HS_SQLGroupBy = _Alias_Region & ".lib_region,"

                If ListeCat.Contains(_FieldName_Departement) Then

                    _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ", " & _
                                                             "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ", " & _
                                                             "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
                    _RowCubeChamp_Departement.HS_SQLGroupBy = _Alias_Departement & ".code_region," & _Alias_Departement & ".code_departement, " & _Alias_Departement & ".lib_departement,"

                Else


                    _RowCubeChamp_Region.HS_SQLSelect &= "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ","
                    _RowCubeChamp_Region.HS_SQLGroupBy &= _Alias_Departement & ".code_region,"

                End If

                ' The region table is joined through the department table's code_region.
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " = " & _Alias_Departement & ".code_departement) " & _
                                "LEFT OUTER JOIN crmp_region_fr " & _Alias_Region & " ON (" & _Alias_Departement & ".code_region = " & _Alias_Region & ".code_region)"

            ElseIf ListeCat.Contains(_FieldName_Departement) Then

                _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ", " & _
                                                         "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
                _RowCubeChamp_Departement.HS_SQLGroupBy = _Alias_Departement & ".code_departement, " & _Alias_Departement & ".lib_departement,"

                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " = " & _Alias_Departement & ".code_departement)"

            Else
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " = " & _Alias_Departement & ".code_departement)"
            End If

        Next

        ' Only product slot 1 is handled here; ListParam handles slots 1 to 3.
        For _Index = 1 To 1

            ' The niv_interet field needs the same product row, so either field triggers the
            ' product join.
            If ListeCat.Contains("id_produit_serv_" & _Index) OrElse _
               ListeCat.Contains("id_niv_interet_" & _Index) Then

                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_produit_serv_" & _Index)
                If _rowCubeChamp Is Nothing Then
                Else
                    ' With _Index 1, this emits mp1.id_produit_serv AS id_produit_serv_1 and
                    ' ps1.lib_produit_serv AS lib_produit_serv_1, with 0 and Text_NonRenseigne for
                    ' missing rows.
                    _rowCubeChamp.HS_SQLSelect = String.Format("ISNULL(mp{0}.id_produit_serv,0) AS id_produit_serv_{0}, ISNULL(ps{0}.lib_produit_serv,'{1}') AS lib_produit_serv_{0}",
                                                      _Index, Text_NonRenseigne)
                    _rowCubeChamp.HS_SQLGroupBy = String.Format("mp{0}.id_produit_serv, ps{0}.lib_produit_serv", _Index)
                End If
                ' Only the product line whose ordre_interet equals the slot number and annule is 0
                ' is joined, so each slot yields at most one product per opportunity if
                ' ordre_interet is unique within it.
                _Join_Filter &= String.Format(" LEFT OUTER JOIN crmd_opport_prod mp{0} ON (cub.id_opport = mp{0}.id_opport AND mp{0}.ordre_interet = {0} AND mp{0}.annule = 0) ", _Index)
                _Join_Filter &= String.Format(" LEFT OUTER JOIN crmp_produit_serv ps{0} ON mp{0}.id_produit_serv = ps{0}.id_produit_serv ", _Index)

                If ListeCat.Contains("id_niv_interet_" & _Index) Then

                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_niv_interet_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = String.Format("ISNULL(mp{0}.id_niv_interet,0) AS id_niv_interet_{0}, ISNULL(ni{0}.lib_niv_interet,'{1}') AS lib_niv_interet_{0}",
                                                           _Index, Text_NonRenseigne)
                        _rowCubeChamp.HS_SQLGroupBy = String.Format("mp{0}.id_niv_interet, ni{0}.lib_niv_interet", _Index)
                    End If
                    _Join_Filter &= String.Format(" LEFT OUTER JOIN crmp_niv_interet ni{0} ON mp{0}.id_niv_interet = ni{0}.id_niv_interet ", _Index)
                End If
            Else
                ' A filter on slot fields only needs mp<slot>; the product and interest label
                ' tables are not joined.
                If ListeCatFilter.Contains("id_produit_serv_" & _Index) OrElse _
                   ListeCatFilter.Contains("id_niv_interet_" & _Index) Then

                    _Join_Filter &= String.Format(" LEFT OUTER JOIN crmd_opport_prod mp{0} ON (cub.id_opport = mp{0}.id_opport AND mp{0}.ordre_interet = {0} AND mp{0}.annule = 0) ", _Index)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Prepares list-query fragments for non-Opport cubes; unlike the cube version it sets only
    ''' HS_SQLSelect, one column per field, since lists are not grouped, and only ListeCat drives
    ''' it.
    ''' </summary>
    Private Sub f_ListeParam_Preparer_SQL_Hors_Standard_CRMK()

        Dim _FieldName_Region As String = ""
        Dim _FieldName_Departement As String = ""
        Dim _DisplayColumn_Region As String = ""
        Dim _DisplayColumn_Departement As String = ""
        Dim _ColDepartement As String = ""
        Dim _Alias_Region As String = ""
        Dim _Alias_Departement As String = ""

        Dim _RowCubeChamp_Region As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_Departement As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_DisplayRegion As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_DisplayDepartement As dsCubeSchema.dtCubeChampRow
        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow


        ' Clears all HS_ fragments and restarts _Join_Filter, as in the cube version.
        f_RAZ_SQL_Hors_Standard()

        _Join_Filter = ""

        ' Gestion du departement, de la region et du NAF
        If ListeCat.Contains("lib_naf_division") Then
            ' The division label needs t18 and t19; cod_naf_division and lib_naf are then read
            ' from t18 without further joins.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t19.lib_naf_division,'" & Text_Inconnu & "') AS lib_naf_division,"

                ' NAF is reached from cub.cod_naf, as in the non-Opport cube routine.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (cub.cod_naf = t18.cod_naf) " & _
                                "LEFT OUTER JOIN crmp_naf_division t19 ON (t18.cod_naf_division = t19.cod_naf_division)"

                If ListeCat.Contains("cod_naf_division") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division,"
                    End If
                End If

                If ListeCat.Contains("lib_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                    End If
                End If

            End If

        ElseIf ListeCat.Contains("cod_naf_division") Then
            ' Without the division label, only t18 is joined for cod_naf_division and lib_naf.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division,"
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (cub.cod_naf = t18.cod_naf)"

                If ListeCat.Contains("lib_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                    End If
                End If
            End If
        ElseIf ListeCat.Contains("lib_naf") Then
            ' lib_naf alone still needs t18.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (cub.cod_naf = t18.cod_naf)"
            End If
        End If

        ' The group label needs the company (t1) and the group (t4), both matched on id_env;
        ' id_groupe is then read from t1.
        If ListeCat.Contains("lib_groupe") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_groupe")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t4.lib_groupe,'" & Text_Aucun & "') AS lib_groupe,"
                _Join_Filter &= " LEFT OUTER JOIN crmd_societe t1 ON (cub.cod_societe = t1.cod_societe_erp AND cub.id_env = t1.id_env)" & _
                                " LEFT OUTER JOIN crmd_groupe t4 ON (t1.id_groupe = t4.id_groupe AND t1.id_env = t4.id_env)"
            End If
            If ListeCat.Contains("id_groupe") Then
                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_groupe")
                If _rowCubeChamp Is Nothing Then
                Else
                    _rowCubeChamp.HS_SQLSelect = "CAST(ISNULL(t1.id_groupe,0) AS varchar) AS id_groupe,"
                End If
            End If
        Else
            ' id_groupe alone only needs the company join.
            If ListeCat.Contains("id_groupe") Then
                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_groupe")
                If _rowCubeChamp Is Nothing Then
                Else
                    _rowCubeChamp.HS_SQLSelect = "CAST(ISNULL(t1.id_groupe,0) AS varchar) AS id_groupe,"
                    _Join_Filter &= " LEFT OUTER JOIN crmd_societe t1 ON (cub.cod_societe = t1.cod_societe_erp AND cub.id_env = t1.id_env)"
                End If
            End If
        End If

        ' Each region field is paired with its department field and the two label fields derived
        ' from them.
        For Each _FieldName_Region In _Liste_Region

            _FieldName_Departement = _FieldName_Region.Replace("region", "departement")
            ' Label names are derived as in the cube routine: code_region gives lib_region.
            _DisplayColumn_Region = "lib" & _FieldName_Region.Substring(4)
            _DisplayColumn_Departement = "lib" & _FieldName_Departement.Substring(4)

            ' A pair is skipped unless one of its four names is in ListeCat; ListeCatFilter plays
            ' no part here.
            If Not ListeCat.Contains(_FieldName_Region) Then
                If ListeCat.Contains(_DisplayColumn_Region) Then
                ElseIf ListeCat.Contains(_FieldName_Departement) Then
                ElseIf Not ListeCat.Contains(_DisplayColumn_Departement) Then
                    Continue For
                End If
            End If

            ' All four schema rows must exist, else the pair is skipped without joins.
            _RowCubeChamp_Region = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Region)
            If _RowCubeChamp_Region Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_Departement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Departement)
            If _RowCubeChamp_Departement Is Nothing Then
                Continue For
            End If

            ' The label fields have their own schema rows here, because a list outputs each
            ' requested name as a separate column.
            _RowCubeChamp_DisplayRegion = _dsCubeSchema.dtCubeChamp.FindByFieldName(_DisplayColumn_Region)
            If _RowCubeChamp_DisplayRegion Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_DisplayDepartement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_DisplayColumn_Departement)
            If _RowCubeChamp_DisplayDepartement Is Nothing Then
                Continue For
            End If

            _Alias_Region = _RowCubeChamp_Region.DisplayAlias
            _Alias_Departement = _RowCubeChamp_Departement.DisplayAlias

            ' The department join uses a postal code range, as in the non-Opport cube routine.
            _ColDepartement = "cub." & _RowCubeChamp_Departement.CodColumn

            ' Each of the four names gets its column only when it is requested, so the list
            ' returns exactly the requested columns.
            If ListeCat.Contains(_FieldName_Region) Then

                _RowCubeChamp_Region.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ","
            End If

            If ListeCat.Contains(_DisplayColumn_Region) Then

                _RowCubeChamp_DisplayRegion.HS_SQLSelect = "ISNULL(" & _Alias_Region & ".lib_region,'" & Text_Inconnu & "') AS " & _DisplayColumn_Region & ","
            End If

            If ListeCat.Contains(_FieldName_Departement) Then

                _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ","
            End If

            If ListeCat.Contains(_DisplayColumn_Departement) Then

                _RowCubeChamp_DisplayDepartement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
            End If

            ' The region table is joined only when a region code or label is output;
            ' department-only requests get just the department join.
            If ListeCat.Contains(_FieldName_Region) OrElse _
               ListeCat.Contains(_DisplayColumn_Region) Then

                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " >= " & _Alias_Departement & ".code_postal_debut AND " & _ColDepartement & " <= " & _Alias_Departement & ".code_postal_fin) " & _
                                "LEFT OUTER JOIN crmp_region_fr " & _Alias_Region & " ON (" & _Alias_Departement & ".code_region = " & _Alias_Region & ".code_region)"


            Else
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " >= " & _Alias_Departement & ".code_postal_debut AND " & _ColDepartement & " <= " & _Alias_Departement & ".code_postal_fin)"
            End If

        Next

    End Sub

    ''' <summary>
    ''' Prepares list-query fragments for Opport cubes: fixed joins including the current step
    ''' label, then legal form, NAF, region and department, and product slots 1 to 3.
    ''' </summary>
    Private Sub f_ListeParam_Preparer_SQL_Hors_Standard_Opport()
        Dim _FieldName_Region As String = ""
        Dim _FieldName_Departement As String = ""
        Dim _DisplayColumn_Region As String = ""
        Dim _DisplayColumn_Departement As String = ""
        Dim _ColDepartement As String = ""
        Dim _Alias_Region As String = ""
        Dim _Alias_Departement As String = ""

        Dim _Index As Int32

        Dim _RowCubeChamp_Region As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_Departement As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_DisplayRegion As dsCubeSchema.dtCubeChampRow
        Dim _RowCubeChamp_DisplayDepartement As dsCubeSchema.dtCubeChampRow

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        ' Clears old fragments; _Join_Filter is assigned, not appended, just below.
        f_RAZ_SQL_Hors_Standard()

        ' préparer des jointures fixes qui sont souvent nécessaires
        _Join_Filter = " LEFT OUTER JOIN crmp_etape_vente t33s ON cub.id_etape_courante = t33s.id_etape_vente " & _
                        " JOIN crmd_opport_etape t8 ON (cub.id_opport = t8.id_opport AND cub.id_etape_courante = t8.id_etape_vente)" & _
                        " JOIN crmd_societe t1 ON (cub.id_societe = t1.id_societe)" & _
                        " LEFT OUTER JOIN crmd_etablissement t3 ON (cub.id_etablissement = t3.id_etablissement AND t3.id_etablissement > 0)"

        ' The legal form join goes in HS_SQLJoin, so ListParam_Fill_Cube adds it only when
        ' lib_forme_juridi is output.
        If ListeCat.Contains("lib_forme_juridi") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_forme_juridi")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t12.lib_forme_juridi"
                _rowCubeChamp.HS_SQLJoin = "LEFT OUTER JOIN crmp_forme_juridi t12 ON (t1.id_forme_juridique=t12.id_forme_juridique)"
            End If
        End If

        ' Gestion du departement, de la region et du NAF
        If ListeCat.Contains("lib_naf_division") Then
            ' NAF comes through the company: t1.id_naf to t18, then t19 for the division label;
            ' each requested NAF name gets its column from these aliases.
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t19.lib_naf_division,'" & Text_Inconnu & "') AS lib_naf_division,"

                ' These joins rely on t1, which the fixed joins always declare.
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf) " & _
                                "LEFT OUTER JOIN crmp_naf_division t19 ON (t18.cod_naf_division = t19.cod_naf_division)"

                If ListeCat.Contains("cod_naf_division") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division,"
                    End If
                End If

                If ListeCat.Contains("cod_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.cod_naf,"
                    End If
                End If

                If ListeCat.Contains("lib_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                    End If
                End If
            End If
        ElseIf ListeCat.Contains("cod_naf_division") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf_division")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "ISNULL(t18.cod_naf_division,'n_a') AS cod_naf_division,"
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf)"

                If ListeCat.Contains("cod_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.cod_naf,"
                    End If
                End If

                If ListeCat.Contains("lib_naf") Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                    End If
                End If
            End If
        ElseIf ListeCat.Contains("lib_naf") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_naf")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t18.lib_naf,"
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf)"
            End If

            If ListeCat.Contains("cod_naf") Then
                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
                If _rowCubeChamp Is Nothing Then
                Else
                    _rowCubeChamp.HS_SQLSelect = "t18.cod_naf,"
                End If
            End If
        ElseIf ListeCat.Contains("cod_naf") Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("cod_naf")
            If _rowCubeChamp Is Nothing Then
            Else
                _rowCubeChamp.HS_SQLSelect = "t18.cod_naf,"
                _Join_Filter &= " LEFT OUTER JOIN crmp_naf t18 ON (t1.id_naf = t18.id_naf)"
            End If
        End If

        ' Same four-name rules as the non-Opport list routine; the join uses equality on
        ' code_departement.
        For Each _FieldName_Region In _Liste_Region

            _FieldName_Departement = _FieldName_Region.Replace("region", "departement")
            _DisplayColumn_Region = "lib" & _FieldName_Region.Substring(4)
            _DisplayColumn_Departement = "lib" & _FieldName_Departement.Substring(4)

            ' Skip test: a pair goes on as soon as one of the four names is in ListeCat.
            If Not ListeCat.Contains(_FieldName_Region) Then
                If ListeCat.Contains(_DisplayColumn_Region) Then
                ElseIf ListeCat.Contains(_FieldName_Departement) Then
                ElseIf Not ListeCat.Contains(_DisplayColumn_Departement) Then
                    Continue For
                End If
            End If

            _RowCubeChamp_Region = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Region)
            If _RowCubeChamp_Region Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_Departement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_FieldName_Departement)
            If _RowCubeChamp_Departement Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_DisplayRegion = _dsCubeSchema.dtCubeChamp.FindByFieldName(_DisplayColumn_Region)
            If _RowCubeChamp_DisplayRegion Is Nothing Then
                Continue For
            End If

            _RowCubeChamp_DisplayDepartement = _dsCubeSchema.dtCubeChamp.FindByFieldName(_DisplayColumn_Departement)
            If _RowCubeChamp_DisplayDepartement Is Nothing Then
                Continue For
            End If

            _Alias_Region = _RowCubeChamp_Region.DisplayAlias
            _Alias_Departement = _RowCubeChamp_Departement.DisplayAlias

            ' The department code expression is the first non-empty of List_SQLSelect,
            ' Cube_SQLSelect and the join alias's code_departem_fr.
            If Not String.IsNullOrEmpty(_RowCubeChamp_Departement.List_SQLSelect) Then
                _ColDepartement = _RowCubeChamp_Departement.List_SQLSelect
            ElseIf Not String.IsNullOrEmpty(_RowCubeChamp_Departement.Cube_SQLSelect) Then
                _ColDepartement = _RowCubeChamp_Departement.Cube_SQLSelect
            Else
                _ColDepartement = _RowCubeChamp_Departement.JoinAlias & ".code_departem_fr"
            End If

            If ListeCat.Contains(_FieldName_Region) Then

                _RowCubeChamp_Region.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_region,'n_a') AS " & _FieldName_Region & ","
            End If

            If ListeCat.Contains(_DisplayColumn_Region) Then

                _RowCubeChamp_DisplayRegion.HS_SQLSelect = "ISNULL(" & _Alias_Region & ".lib_region,'" & Text_Inconnu & "') AS " & _DisplayColumn_Region & ","
            End If

            If ListeCat.Contains(_FieldName_Departement) Then

                _RowCubeChamp_Departement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".code_departement,'n_a') AS " & _FieldName_Departement & ","
            End If

            If ListeCat.Contains(_DisplayColumn_Departement) Then

                _RowCubeChamp_DisplayDepartement.HS_SQLSelect = "ISNULL(" & _Alias_Departement & ".lib_departement,'" & Text_Inconnu & "') AS " & _DisplayColumn_Departement & ","
            End If

            ' The region table is only joined when a region code or label is output.
            If ListeCat.Contains(_FieldName_Region) _
               OrElse ListeCat.Contains(_DisplayColumn_Region) Then

                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " = " & _Alias_Departement & ".code_departement) " & _
                                "LEFT OUTER JOIN crmp_region_fr " & _Alias_Region & " ON (" & _Alias_Departement & ".code_region = " & _Alias_Region & ".code_region)"

            Else
                _Join_Filter &= " LEFT OUTER JOIN crmp_departem_fr " & _Alias_Departement & " ON (" & _ColDepartement & " = " & _Alias_Departement & ".code_departement)"
            End If

        Next

        ' Product slots 1 to 3 are checked, each with its own aliases mp<n>, ps<n> and ni<n>.
        For _Index = 1 To 3

            ' When no label or memo of the slot is requested, only the product row (mp<n>) may be
            ' needed, not the label tables.
            If Not ListeCat.Contains("lib_produit_serv_" & _Index) AndAlso _
               Not ListeCat.Contains("memo_prod_" & _Index) AndAlso _
               Not ListeCat.Contains("lib_niv_interet_" & _Index) Then

                ' Ids come straight from mp<n>, so only that join is added.
                If ListeCat.Contains("id_produit_serv_" & _Index) OrElse _
                   ListeCat.Contains("id_niv_interet_" & _Index) Then

                    If ListeCat.Contains("id_produit_serv_" & _Index) Then
                        _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_produit_serv_" & _Index)
                        If _rowCubeChamp Is Nothing Then
                        Else
                            _rowCubeChamp.HS_SQLSelect = _
                                String.Format("ISNULL(mp{0}.id_produit_serv,0) AS id_produit_serv_{0}",
                                              _Index)
                        End If
                    End If

                    If ListeCat.Contains("id_niv_interet_" & _Index) Then
                        _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_niv_interet_" & _Index)
                        If _rowCubeChamp Is Nothing Then
                        Else
                            _rowCubeChamp.HS_SQLSelect = _
                                String.Format("ISNULL(mp{0}.id_niv_interet,0) AS id_niv_interet_{0}",
                                              _Index)
                        End If
                    End If

                    ' For slot 2 this joins crmd_opport_prod mp2 on the opportunity with
                    ' ordre_interet = 2 and annule = 0.
                    _Join_Filter &= String. _
                        Format(" LEFT OUTER JOIN crmd_opport_prod mp{0} ON (cub.id_opport = mp{0}.id_opport AND mp{0}.ordre_interet = {0} AND mp{0}.annule = 0) ", _
                               _Index)
                End If

            Else

                ' A label or memo is requested: every requested slot field gets its column, and
                ' both mp<n> and ps<n> are joined.
                If ListeCat.Contains("id_produit_serv_" & _Index) Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_produit_serv_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = _
                            String.Format("ISNULL(mp{0}.id_produit_serv,0) AS id_produit_serv_{0}",
                                          _Index)
                    End If
                End If


                If ListeCat.Contains("lib_produit_serv_" & _Index) Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_produit_serv_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = _
                            String.Format("ISNULL(ps{0}.lib_produit_serv,'{1}') AS lib_produit_serv_{0}",
                                          _Index, Text_NonRenseigne)
                    End If
                End If


                If ListeCat.Contains("memo_prod_" & _Index) Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("memo_prod_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = _
                            String.Format("mp{0}.memo_prod AS memo_prod_{0}",
                                          _Index)
                    End If
                End If

                If ListeCat.Contains("id_niv_interet_" & _Index) Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_niv_interet_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = _
                            String.Format("ISNULL(mp{0}.id_niv_interet,0) AS id_niv_interet_{0}",
                                          _Index)
                    End If
                End If

                ' The product row join is added for any requested slot field in this branch.
                _Join_Filter &= String. _
                    Format(" LEFT OUTER JOIN crmd_opport_prod mp{0} ON (cub.id_opport = mp{0}.id_opport AND mp{0}.ordre_interet = {0} AND mp{0}.annule = 0) ", _
                           _Index)

                _Join_Filter &= String. _
                    Format(" LEFT OUTER JOIN crmp_produit_serv ps{0} ON mp{0}.id_produit_serv = ps{0}.id_produit_serv ", _
                           _Index)

                ' The interest label table is joined only when its label is output.
                If ListeCat.Contains("lib_niv_interet_" & _Index) Then
                    _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName("lib_niv_interet_" & _Index)
                    If _rowCubeChamp Is Nothing Then
                    Else
                        _rowCubeChamp.HS_SQLSelect = _
                            String.Format("ISNULL(ni{0}.lib_niv_interet,'{1}') AS lib_niv_interet_{0}",
                                          _Index, Text_NonRenseigne)
                    End If
                    _Join_Filter &= String. _
                       Format(" LEFT OUTER JOIN crmp_niv_interet ni{0} ON mp{0}.id_niv_interet = ni{0}.id_niv_interet ", _
                              _Index)
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds and, depending on p_Demande_Requete, runs the grouped cube query: date_cube, one or
    ''' more columns per ListeCat field, one SUM per ListeMesures entry, the prepared joins and the
    ''' environment, date and free filters. Results go to ds table dt_cube, to NbEnrResult, or only
    ''' to Result_Request.
    ''' </summary>
    Public Sub Fill_Cube(ByVal ds As DataSet, ByVal p_Demande_Requete As eDemandeRequeteSQL)

        Dim _DataRequest As claDataCommand
        Dim _DataAdapter As claDataAdapter
        Dim _SQLSelect As String = ""
        Dim _SQLWhere As String = ""
        Dim _SQLGroupBy As String = ""
        Dim _SQLJoin As String = ""
        Dim _DisplayAlias As String = ""

        Dim _Alias_Table As String
        Dim _Champ_Lib_Table As String

        Dim _ColonneSupCle As String
        Dim _Code As String
        Dim _JoinTableName As String
        Dim _DisplayParent As String

        Dim _DisplayColumn As String
        Dim _CodParent As String

        Dim _CodColumn As String
        Dim _Formule As String

        Dim _ExtractFromTableCube As Boolean = False
        Dim _TestMesureERP As Boolean = False

        ' The preparation routine must run first, since the category loop below reads the HS_
        ' fragments it writes and the join assembly reads _Join_Filter.
        If _rowCubeInfo.TypeCube = eTypeCube.CRMOpport Then
            f_Cube_Preparer_SQL_Hors_Standard_Opport()
        Else
            f_Cube_Preparer_SQL_Hors_Standard_CRMK()
        End If

        ' An empty axis name disables the date axis even when ChargerAxeTemporel is True.
        If NomChampAxeTemporel.Trim.Length = 0 Then
            ChargerAxeTemporel = False
        End If

        Dim _rowCubeChamp_Temp As dsCubeSchema.dtCubeChampRow
        If ChargerAxeTemporel Then

            ' NomChampAxeTemporel must still hold the bare schema name here, since it is rewritten
            ' to its qualified form below; a second call without resetting it looks up the
            ' qualified name.
            _rowCubeChamp_Temp = _dsCubeSchema.dtCubeChamp.FindByFieldName(NomChampAxeTemporel)
            If _rowCubeChamp_Temp Is Nothing Then
                f_Catch_Error("Internal Error - SCHEMA/Date Field '" & NomChampAxeTemporel & "' not found", "Fill_Cube")
                Return
            End If

            ' Fields without JoinAlias live in the cube table, so they are qualified with cub.
            If String.IsNullOrEmpty(_rowCubeChamp_Temp.JoinAlias.Trim) Then
                NomChampAxeTemporel = "cub." & NomChampAxeTemporel
            Else
                NomChampAxeTemporel = _rowCubeChamp_Temp.JoinAlias & "." & NomChampAxeTemporel
            End If

            ' With TextNull set, NULL dates are replaced by that text before year or month are
            ' taken.
            If String.IsNullOrEmpty(_rowCubeChamp_Temp.TextNull.Trim) Then
                _Champ_Lib_Table = NomChampAxeTemporel
            Else
                _Champ_Lib_Table = "ISNULL(" & NomChampAxeTemporel & ",'" & _rowCubeChamp_Temp.TextNull & "')"
            End If

            Dim CodeSQLchampdatecube As String

            If ChargerUniquementAnneeAxeTemporel AndAlso ChargerUniquementMoisAxeTemporel = False Then

                ' Every date in a year becomes the string "<year>-01-01" cast to datetime, so all
                ' rows of one year group under one date_cube value.
                CodeSQLchampdatecube = " CAST(CAST(year(" & _Champ_Lib_Table & ") AS varchar) + '-01-01'  AS datetime)"
            ElseIf ChargerUniquementMoisAxeTemporel Then

                ' Builds "<year>-01-<month>" and casts it, so all rows of one year and month share
                ' one date_cube value.
                CodeSQLchampdatecube = " CAST(CAST(year(" & _Champ_Lib_Table & ") AS varchar) + '-01-' + CAST(month(" & _Champ_Lib_Table & ") as varchar)  AS datetime)"
            Else

                CodeSQLchampdatecube = " " & _Champ_Lib_Table
            End If

            ' The same expression goes into SELECT and GROUP BY, which SQL Server requires for a
            ' non-aggregated column.
            _SQLSelect &= CodeSQLchampdatecube & " as date_cube, "
            _SQLGroupBy &= CodeSQLchampdatecube & ", "
        End If

        ' The default time field must exist even when the date axis is off, since its qualified
        ' name is needed for code expansion.
        _rowCubeChamp_Temp = _dsCubeSchema.dtCubeChamp.FindByFieldName(_rowCubeInfo.Def_Time_FieldName)
        If _rowCubeChamp_Temp Is Nothing Then
            f_Catch_Error("Internal Error - SCHEMA/Default Date Field '" & _rowCubeInfo.Def_Time_FieldName & "' not found", "Fill_Cube")
            Return
        End If

        ' NomChampAxeTemporel_Defaut is recomputed on each call from the schema, whatever the
        ' caller set.
        If String.IsNullOrEmpty(_rowCubeChamp_Temp.JoinAlias.Trim) Then
            NomChampAxeTemporel_Defaut = "cub." & _rowCubeInfo.Def_Time_FieldName
        Else
            NomChampAxeTemporel_Defaut = _rowCubeChamp_Temp.JoinAlias & "." & _rowCubeInfo.Def_Time_FieldName
        End If

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        ' Fields are processed in ListeCat order, which sets the column order of the result.
        For Each _Code In ListeCat

            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(_Code) ' SELECT * FROM moncubeInfo.dtCubeChamp WHERE FieldName = _Code
            If _rowCubeChamp Is Nothing Then
                Continue For
            End If

            ' A prepared HS_ fragment takes priority over the schema-driven cases below.
            If Not String.IsNullOrEmpty(_rowCubeChamp.HS_SQLSelect) Then
                _SQLSelect &= " " & _rowCubeChamp.HS_SQLSelect.Trim
                ' Fragments may or may not end with a comma, so one is added when missing; the
                ' final TrimEnd removes the last one.
                If Not _rowCubeChamp.HS_SQLSelect.TrimEnd.EndsWith(",") Then
                    _SQLSelect &= ","
                End If
                _SQLGroupBy &= " " & _rowCubeChamp.HS_SQLGroupBy.Trim
                If Not _rowCubeChamp.HS_SQLGroupBy.TrimEnd.EndsWith(",") Then
                    _SQLGroupBy &= ","
                End If
                ' HS_SQLJoin is empty for most fields, adding only a space.
                _SQLJoin &= " " & _rowCubeChamp.HS_SQLJoin.Trim

            Else

                ' Fields without JoinAlias are read from the cube table alias cub.
                If String.IsNullOrEmpty(_rowCubeChamp.JoinAlias.Trim) Then
                    _Alias_Table = "cub"
                Else
                    _Alias_Table = _rowCubeChamp.JoinAlias
                End If

                ' CodColumn lets the field name differ from the column that holds its code; the
                ' field name is then used as the output alias.
                If Not String.IsNullOrEmpty(_rowCubeChamp.CodColumn.Trim) Then
                    _CodColumn = _rowCubeChamp.CodColumn
                Else
                    _CodColumn = _Code
                End If


                ' Only three styles add columns; a field of any other style contributes nothing.
                Select Case CInt(_rowCubeChamp.Cube_CatStyle)
                    Case eCubeCatStyle.Categorie_Table_Libelle

                        ' Generic lookups all come from crmk_generique, split by typ_generique, so
                        ' each such field needs its own alias and a join on type and code.
                        If _rowCubeChamp.DisplayTableId = eSchemaTable.crmk_generique Then
                            'find the join to use

                            If String.IsNullOrEmpty(_rowCubeChamp.Cube_DisplayFieldName.Trim) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & "(Generique) - DisplayFieldName is missing", "Fill_Cube")
                                Return
                            End If

                            If String.IsNullOrEmpty(_rowCubeChamp.Typ_Generique.Trim) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & "(Generique) - Typ_Generique is missing", "Fill_Cube")
                                Return
                            End If

                            If String.IsNullOrEmpty(_rowCubeChamp.DisplayAlias.Trim) Then
                                ' With no DisplayAlias, the alias is "t" plus the lower-case type:
                                ' type ABC gives alias tabc.
                                _DisplayAlias = "t" & _rowCubeChamp.Typ_Generique.ToLower
                            Else
                                _DisplayAlias = _rowCubeChamp.DisplayAlias
                            End If

                            If _CodColumn = _Code Then
                                _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & ","
                            Else
                                _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & " AS " & _Code & ","
                            End If
                            _SQLSelect &= _DisplayAlias & ".lib_generique AS " & _rowCubeChamp.Cube_DisplayFieldName & ", "

                            _SQLGroupBy &= " " & _Alias_Table & "." & _CodColumn & ", " & _DisplayAlias & ".lib_generique, "
                            ' The join matches environment, type and code, so labels of other
                            ' environments or types are not picked.
                            _SQLJoin &= " LEFT OUTER JOIN crmk_generique " & _DisplayAlias & " ON (" & _Alias_Table & ".id_env=" & _DisplayAlias & ".id_env AND " & _DisplayAlias & ".typ_generique='" & _rowCubeChamp.Typ_Generique & "' AND " & _Alias_Table & "." & _CodColumn & "=" & _DisplayAlias & ".cod_generique)"
                            Continue For
                        End If

                        ' Without a display field name only the code is output, which is allowed
                        ' only when no display table is set.
                        If String.IsNullOrEmpty(_rowCubeChamp.Cube_DisplayFieldName.Trim) Then

                            ' A display table without a display field name is a schema error and
                            ' raises.
                            If _rowCubeChamp.DisplayTableId > 0 Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - DisplayFieldName is missing", "Fill_Cube")
                                Return
                            End If

                            'find the join to use
                            If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                                _SQLSelect &= " " & _rowCubeChamp.Cube_SQLSelect & " AS " & _Code & ","
                                _SQLGroupBy &= _rowCubeChamp.Cube_SQLSelect & ","

                            Else
                                If _CodColumn = _Code Then
                                    _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & ","
                                Else
                                    _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & " AS " & _Code & ","
                                End If
                                _SQLGroupBy &= " " & _Alias_Table & "." & _CodColumn & ","
                            End If
                            Continue For

                        Else
                            ' Display table ids above 255 mean the label comes from the field's
                            ' Cube_DisplaySQLSelect expression, so no join is added and only the
                            ' code is grouped.
                            If _rowCubeChamp.DisplayTableId > 255 Then

                                If _CodColumn = _Code Then
                                    _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & "," & _rowCubeChamp.Cube_DisplaySQLSelect & ","
                                Else
                                    _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & " AS " & _Code & "," & _rowCubeChamp.Cube_DisplaySQLSelect & ","
                                End If

                                _SQLGroupBy &= " " & _Alias_Table & "." & _CodColumn & ", "
                                Continue For
                            End If

                        End If

                        ' From here on a real display table must be given; 0 raises.
                        If _rowCubeChamp.DisplayTableId = 0 Then
                            f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - JoinTable is missing", "Fill_Cube")
                            Return
                        End If

                        ' The display table id is mapped to a table name through claTables.
                        _JoinTableName = claTables.Get_NomTable(CType(CInt(_rowCubeChamp.DisplayTableId), eSchemaTable))

                        If String.IsNullOrEmpty(_rowCubeChamp.DisplayAlias.Trim) Then
                            ' Default alias is "t" plus the table id, so two fields on the same
                            ' display table without DisplayAlias share one alias.
                            _DisplayAlias = "t" & CInt(_rowCubeChamp.DisplayTableId)
                        Else
                            _DisplayAlias = _rowCubeChamp.DisplayAlias
                        End If

                        If Not String.IsNullOrEmpty(_rowCubeChamp.DisplayColumn.Trim) Then
                            _DisplayColumn = _rowCubeChamp.DisplayColumn
                        Else
                            _DisplayColumn = _CodColumn

                        End If
                        _ColonneSupCle = "lib"
                        ' The label column is "lib" plus DisplayColumn from its first underscore:
                        ' cod_pays gives lib_pays. DisplayColumn must contain an underscore, as
                        ' Substring(-1) throws otherwise.
                        _ColonneSupCle = _ColonneSupCle & _DisplayColumn.Substring(_DisplayColumn.IndexOf("_"))

                        ' Cube_SQLSelect replaces the plain column as the code, under the field
                        ' name.
                        If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                            _SQLSelect &= " " & _rowCubeChamp.Cube_SQLSelect & " AS " & _Code & ","
                        ElseIf _CodColumn = _Code Then
                            _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & ","
                        Else
                            _SQLSelect &= " " & _Alias_Table & "." & _CodColumn & " AS " & _Code & ","
                        End If
                        ' TextNull, when set, replaces a missing label, as for rows with no match
                        ' in the display table.
                        If String.IsNullOrEmpty(_rowCubeChamp.TextNull.Trim) Then
                            _SQLSelect &= " " & _DisplayAlias & "." & _ColonneSupCle & " AS " & _rowCubeChamp.Cube_DisplayFieldName & ", "
                        Else
                            _SQLSelect &= " " & "ISNULL(" & _DisplayAlias & "." & _ColonneSupCle & ",'" & _rowCubeChamp.TextNull & "') AS " & _rowCubeChamp.Cube_DisplayFieldName & ","
                        End If


                        ' GROUP BY repeats the same code expression as the SELECT, plus the label
                        ' column.
                        If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                            _SQLGroupBy &= " " & _rowCubeChamp.Cube_SQLSelect & ", " & _DisplayAlias & "." & _ColonneSupCle & ", "
                        Else
                            _SQLGroupBy &= " " & _Alias_Table & "." & _CodColumn & ", " & _DisplayAlias & "." & _ColonneSupCle & ", "
                        End If

                        _CodParent = ""
                        _DisplayParent = ""
                        ' A parent column makes the join two-part: DisplayParent names the display
                        ' table column and CodParent the source column, each defaulting to the
                        ' other when only one is set.
                        If Not String.IsNullOrEmpty(_rowCubeChamp.DisplayParent.Trim) Then
                            _DisplayParent = _rowCubeChamp.DisplayParent
                            If Not String.IsNullOrEmpty(_rowCubeChamp.CodParent.Trim) Then
                                _CodParent = _rowCubeChamp.CodParent
                            Else
                                _CodParent = _DisplayParent
                            End If
                        ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.CodParent.Trim) Then
                            _CodParent = _rowCubeChamp.CodParent
                            _DisplayParent = _rowCubeChamp.CodParent
                        End If

                        ' Single-part join: the code expression, or the alias column, is matched
                        ' to DisplayColumn of the display table.
                        If String.IsNullOrEmpty(_CodParent) Then
                            If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect) Then
                                _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON ((" & _rowCubeChamp.Cube_SQLSelect & ")=" & _DisplayAlias & "." & _DisplayColumn
                            Else
                                _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON (" & _Alias_Table & "." & _CodColumn & "=" & _DisplayAlias & "." & _DisplayColumn
                            End If
                        Else
                            ' Two-part join on parent then code, for display tables whose code is
                            ' only unique within its parent.
                            _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON (" & _Alias_Table & "." & _CodParent & "=" & _DisplayAlias & "." & _DisplayParent
                            _SQLJoin &= " AND " & _Alias_Table & "." & _CodColumn & "=" & _DisplayAlias & "." & _DisplayColumn
                        End If

                        ' Tables whose name starts with crmk are matched on id_env as well; for
                        ' others claTables.Get_PrimaryKeyTable is given the flag.
                        If _JoinTableName.StartsWith("crmk") Then
                            _ExtractFromTableCube = True
                        Else
                            claTables.Get_PrimaryKeyTable(_JoinTableName, _ExtractFromTableCube)
                        End If
                        ' The join's opening parenthesis is closed here in both branches, so the
                        ' ON clause is complete only after this step.
                        If _ExtractFromTableCube Then
                            _SQLJoin &= " AND " & _Alias_Table & ".id_env=" & _DisplayAlias & ".id_env) "

                        Else
                            _SQLJoin &= ") "
                        End If

                    ' Number categories are output as text so they group and display like other
                    ' categories.
                    Case eCubeCatStyle.Categorie_Nombre

                        If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                            _Formule = _rowCubeChamp.Cube_SQLSelect
                        ElseIf _rowCubeChamp.Cube_CatDigits = 0 Then
                            ' Without a digit count the number is cast to varchar as is.
                            _Formule = " CAST(" & _Alias_Table & "." & _Code & " AS varchar)"
                        Else
                            ' STR pads to the given length: with Cube_CatDigits 5, the value 42
                            ' becomes '   42', so text ordering follows numeric order for
                            ' non-negative values of up to that width.
                            _Formule = " STR(" & _Alias_Table & "." & _Code & "," & CInt(_rowCubeChamp.Cube_CatDigits) & ")"
                        End If

                        _SQLSelect &= _Formule & " AS " & _Code & ","
                        _SQLGroupBy &= _Formule & ","

                    ' A boolean category needs a label column name and both label texts, else the
                    ' schema is rejected.
                    Case eCubeCatStyle.Category_Boolean
                        If String.IsNullOrEmpty(_rowCubeChamp.BoolFieldName) Then
                            f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - BoolFieldName is empty", "Fill_Cube")
                            Return
                        End If
                        If String.IsNullOrEmpty(_rowCubeChamp.TextTrue) Then
                            f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - TextTrue is empty", "Fill_Cube")
                            Return
                        End If
                        If String.IsNullOrEmpty(_rowCubeChamp.TextFalse) Then
                            f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - TextFalse is empty", "Fill_Cube")
                            Return
                        End If
                        ' The raw value is output as text under the field name, and the label
                        ' column shows TextTrue for 1 and TextFalse for anything else.
                        If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                            _SQLSelect &= " CAST(" & _rowCubeChamp.Cube_SQLSelect & " AS varchar) AS " & _Code & "," & _
                                          _rowCubeChamp.BoolFieldName & " = " & _
                                          "CASE (" & _rowCubeChamp.Cube_SQLSelect & ") " & _
                                          "WHEN 1 THEN '" & _rowCubeChamp.TextTrue & "' " & _
                                          "ELSE '" & _rowCubeChamp.TextFalse & "' " & _
                                          "END,"
                            _SQLGroupBy &= " CAST(" & _rowCubeChamp.Cube_SQLSelect & " AS varchar), (" & _rowCubeChamp.Cube_SQLSelect & "),"
                        Else
                            _SQLSelect &= " CAST(" & _Code & " AS varchar) AS " & _Code & "," & _
                                          _rowCubeChamp.BoolFieldName & " = " & _
                                          "CASE " & _Alias_Table & "." & _Code & " " & _
                                          "WHEN 1 THEN '" & _rowCubeChamp.TextTrue & "' " & _
                                          "ELSE '" & _rowCubeChamp.TextFalse & "' " & _
                                          "END,"
                            _SQLGroupBy &= " CAST(" & _Code & " AS varchar), " & _Code & ","
                        End If

                End Select

            End If

        Next

        ' Each measure adds one SUM column named by its key; the enumeration order of the
        ' Hashtable sets the column order.
        Dim _enum As IDictionaryEnumerator = ListeMesures.GetEnumerator
        Dim _de As DictionaryEntry
        Dim _de_key As Object
        Dim _routine_mesure As String

        While _enum.MoveNext()

            _de_key = _enum.Current
            _de = CType(_de_key, DictionaryEntry)

            ' In this mode every measure sums the same ExpressionTestMesure, after its codes are
            ' expanded with the axis field and default measure.
            If p_Demande_Requete = eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube Then
                _routine_mesure = f_Remplacer_CodesGeneriques_SQL(Me.ExpressionTestMesure, NomChampAxeTemporel, NomMesureDefaut)
                _SQLSelect &= "SUM(" & _routine_mesure & ")"
            Else

                ' A measure whose field is missing from the schema is skipped, adding no column.
                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(CType(_de.Value, String))
                If _rowCubeChamp Is Nothing Then
                    Continue While
                End If

                ' A measure with Cube_SQLSelect sums that expression after its [field], date and
                ' cube codes are expanded.
                If Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect) Then
                    _routine_mesure = f_Remplacer_CodesGeneriques_SQL(_rowCubeChamp.Cube_SQLSelect, NomChampAxeTemporel, NomMesureDefaut)
                    _SQLSelect &= "SUM(" & _routine_mesure & ")"
                Else
                    ' Otherwise the value is summed as given, a column name of the cube or of a
                    ' joined table.
                    _SQLSelect &= "SUM(" & _de.Value.ToString & ")"
                End If
            End If

            ' The key is the output column name, so a key that is not a valid SQL name breaks the
            ' query.
            _SQLSelect &= " AS " & _de.Key.ToString & ","

            ' Si on peut trouver une mesure erp
            If _de.Value.ToString.ToLower.StartsWith("mesure_erp") Then
                _TestMesureERP = True
            End If

        End While

        ' S'il y a une mesure erp, il faut faire une jointure avec la table de jumelage
        '************************************************
        '*              jointure table cube 2           * 
        '************************************************
        If _TestMesureERP Then
            ' ERP measures live in the twin table, joined on the primary key columns of the cube.
            _SQLJoin &= " LEFT OUTER JOIN " & _NomTableBase & "_2 cub2 ON (" & f_Construire_SQL_Jointure_Table_2() & ")"
        End If

        '************************************************
        '*              jointure  et filtre             * 
        '************************************************
        _SQLSelect = _SQLSelect.TrimEnd(" "c, ","c)

        ' Prepared joins come before per-field joins because HS_SQLJoin and field joins may refer
        ' to aliases declared in _Join_Filter.
        _SQLJoin = _Join_Filter & " " & _SQLJoin.TrimEnd(" "c, ","c)
        _SQLGroupBy = _SQLGroupBy.TrimEnd(" "c, ","c)
        ' The environment test always comes first, so every later fragment can start with AND.
        _SQLWhere = "cub.id_env = " & _Id_env.ToString

        ' Date axis filters use the qualified NomChampAxeTemporel set above.
        _SQLWhere &= f_Construire_SQL_Where_Axe_Temporel()

        _SQLWhere &= f_Construire_SQL_Where_Complement(Filtre_Specifique)

        If Not String.IsNullOrEmpty(Filtre_Avance.Trim) Then
            ' The field is overwritten with its expanded form, so a later call expands the
            ' already-expanded text.
            Filtre_Avance = f_Remplacer_CodesGeneriques_SQL(Filtre_Avance, NomChampAxeTemporel, NomMesureDefaut)
            _SQLWhere &= f_Construire_SQL_Where_Complement(Filtre_Avance)
        End If

        ' Results are cleared only after all build steps, so _Result_Request is empty until the
        ' SQL is recorded below.
        f_Raz_Result()

        ' Sum mode: a single ExecuteScalar without GROUP BY; the first column of the row is stored
        ' in NbEnrResult.
        If p_Demande_Requete = eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube Then

            _DataRequest = _DataObjectProvider.NewDataCommand()

            With _DataRequest
                .CommandText = "SELECT " & _SQLSelect
                .CommandText &= " FROM " & _NomTableBase & " cub "
                .CommandText &= _SQLJoin
                .CommandText &= " WHERE " & _SQLWhere
                _Result_Request = .CommandText

                If Not .ExecuteScalar() Then
                    f_Catch_Error(.ErrorMsg, "")
                    Exit Sub
                End If
                ' CInt converts the returned sum; a NULL result cannot be converted and fails.
                _NbEnrResult = CInt(.Result)
            End With

        ElseIf p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Count Then

            ' Count mode counts the joined rows before grouping, not the groups.
            _DataRequest = _DataObjectProvider.NewDataCommand()

            With _DataRequest
                .CommandText = "SELECT count(*)"
                .CommandText &= " FROM " & _NomTableBase & " cub "
                .CommandText &= _SQLJoin
                .CommandText &= " WHERE " & _SQLWhere
                _Result_Request = .CommandText

                If Not .ExecuteScalar() Then
                    f_Catch_Error(.ErrorMsg, "")
                    Exit Sub
                End If
                _NbEnrResult = CInt(.Result)
            End With

        Else

            ' Any other mode builds the grouped query; only renvoyer_Enregistrements fills ds,
            ' others leave only the SQL in Result_Request.
            _DataAdapter = _DataObjectProvider.NewDataAdapter()
            With _DataAdapter

                .SelectText = " SELECT " & _SQLSelect
                .SelectText &= " FROM " & _NomTableBase & " cub "
                .SelectText &= _SQLJoin
                .SelectText &= " WHERE " & _SQLWhere
                ' GROUP BY holds the date and category terms; the SUM columns are aggregates and
                ' stay out.
                .SelectText &= " GROUP BY " & _SQLGroupBy

                .AddTableMappings("dt_cube")

                _Result_Request = .SelectText

                ' AndAlso evaluates Fill only in record mode, so other modes never touch the
                ' database here.
                If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Enregistrements AndAlso Not .Fill(ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Cube")
                    Exit Sub
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' Builds and, in count or record mode, runs the ungrouped list query: one column per ListeCat
    ''' field, chosen by its List_Id_Style, with the prepared joins and the same filters as
    ''' Fill_Cube; records go to ds table dt_liste.
    ''' </summary>
    Public Sub ListParam_Fill_Cube( _
                                ByVal ds As DataSet, _
                                ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, _
                                ByVal p_Demande_Requete As eDemandeRequeteSQL)

        Dim _DataRequest As claDataCommand
        Dim _DataAdapter As claDataAdapter

        Dim _SQLSelect As String = ""
        Dim _SQLWhere As String = ""

        Dim _SQLJoin As String = ""

        Dim _routine_SQL As String

        Dim _Champ_Lib_Table As String

        Dim _ExtractFromTableCube As Boolean = False
        Dim _TestMesureERP As Boolean = False

        ' The list preparation routines must run first, since the field loop reads the
        ' HS_SQLSelect and HS_SQLJoin values they set.
        If _rowCubeInfo.TypeCube = eTypeCube.CRMOpport Then
            f_ListeParam_Preparer_SQL_Hors_Standard_Opport()
        Else
            f_ListeParam_Preparer_SQL_Hors_Standard_CRMK()
        End If

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        ' The axis name is optional here: it is qualified only when given, and then must exist in
        ' the schema.
        If NomChampAxeTemporel.Length > 0 Then
            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(NomChampAxeTemporel)
            If _rowCubeChamp Is Nothing Then
                f_Catch_Error("Internal Error - SCHEMA/Date Field '" & NomChampAxeTemporel & "' not found", "Fill_Cube")
                Return
            End If

            If String.IsNullOrEmpty(_rowCubeChamp.JoinAlias.Trim) Then
                NomChampAxeTemporel = "cub." & NomChampAxeTemporel
            Else
                NomChampAxeTemporel = _rowCubeChamp.JoinAlias & "." & NomChampAxeTemporel
            End If

        End If

        ' The default time field is needed because list expressions expand date_cube to it, not to
        ' the axis field.
        _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(_rowCubeInfo.Def_Time_FieldName)
        If _rowCubeChamp Is Nothing Then
            f_Catch_Error("Internal Error - SCHEMA/Default Date Field '" & _rowCubeInfo.Def_Time_FieldName & "' not found", "Fill_Cube")
            Return
        End If

        If String.IsNullOrEmpty(_rowCubeChamp.JoinAlias.Trim) Then
            NomChampAxeTemporel_Defaut = "cub." & _rowCubeInfo.Def_Time_FieldName
        Else
            NomChampAxeTemporel_Defaut = _rowCubeChamp.JoinAlias & "." & _rowCubeInfo.Def_Time_FieldName
        End If

        Dim _Alias_Table As String
        Dim _CodColumn As String
        Dim _JoinTableName As String
        Dim _DisplayAlias As String

        Dim _ColonneSupCle As String
        Dim _Code As String
        Dim _DisplayParent As String

        Dim _DisplayColumn As String

        ' Columns are emitted in ListeCat order; names missing from the schema are skipped.
        For Each _Code In ListeCat

            _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(_Code) ' SELECT * FROM moncubeInfo.dtCubeChamp WHERE FieldName = _Code
            If _rowCubeChamp Is Nothing Then
                Continue For
            End If

            ' Prepared fragments win; list fragments have no GROUP BY part, so only select and
            ' join are taken.
            If Not String.IsNullOrEmpty(_rowCubeChamp.HS_SQLSelect) Then
                _SQLSelect &= " " & _rowCubeChamp.HS_SQLSelect.Trim
                If Not _rowCubeChamp.HS_SQLSelect.TrimEnd.EndsWith(",") Then
                    _SQLSelect &= ","
                End If
                _SQLJoin &= " " & _rowCubeChamp.HS_SQLJoin.Trim

            Else

                If String.IsNullOrEmpty(_rowCubeChamp.JoinAlias.Trim) Then
                    _Alias_Table = "cub"
                Else
                    _Alias_Table = _rowCubeChamp.JoinAlias
                End If


                ' Only text and integer list styles add columns; fields of any other style are
                ' skipped.
                Select Case _rowCubeChamp.List_Id_Style

                    Case eSchemaStyleChampListe.seChampListe_Texte
                        ' A non-empty BoolFieldName turns the field into a CASE on another schema
                        ' field that holds 1 or another value.
                        If CBool(_rowCubeChamp.BoolFieldName.Trim.Length) Then
                            If String.IsNullOrEmpty(_rowCubeChamp.TextTrue) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - TextTrue is empty", "Fill_Cube")
                                Return
                            End If
                            If String.IsNullOrEmpty(_rowCubeChamp.TextFalse) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & " - TextFalse is empty", "Fill_Cube")
                                Return
                            End If
                            Dim _rowCubeChamp1 As dsCubeSchema.dtCubeChampRow
                            ' The boolean source field must exist in the schema, else this list
                            ' field is skipped.
                            _rowCubeChamp1 = _dsCubeSchema.dtCubeChamp.FindByFieldName(_rowCubeChamp.BoolFieldName)
                            If _rowCubeChamp1 Is Nothing Then
                                Continue For
                            End If

                            ' The source value is read from the first non-empty of List_SQLSelect,
                            ' Cube_SQLSelect and the plain alias column, in that order.
                            If Not String.IsNullOrEmpty(_rowCubeChamp1.List_SQLSelect.Trim) Then
                                _SQLSelect &= _rowCubeChamp.FieldName & _
                                               " = CASE " & _rowCubeChamp1.List_SQLSelect & _
                                               " WHEN 1 THEN '" & _rowCubeChamp.TextTrue & "'" & _
                                               " ELSE '" & _rowCubeChamp.TextFalse & "'" & _
                                               " END,"
                            ElseIf Not String.IsNullOrEmpty(_rowCubeChamp1.Cube_SQLSelect.Trim) Then
                                _SQLSelect &= _rowCubeChamp.FieldName & _
                                               " = CASE " & _rowCubeChamp1.Cube_SQLSelect & _
                                               " WHEN 1 THEN '" & _rowCubeChamp.TextTrue & "'" & _
                                               " ELSE '" & _rowCubeChamp.TextFalse & "'" & _
                                               " END,"
                            Else
                                _SQLSelect &= _rowCubeChamp.FieldName & _
                                               " = CASE " & _Alias_Table & "." & _rowCubeChamp.BoolFieldName & _
                                               " WHEN 1 THEN '" & _rowCubeChamp.TextTrue & "'" & _
                                               " ELSE '" & _rowCubeChamp.TextFalse & "'" & _
                                               " END,"
                            End If
                        ElseIf Not _rowCubeChamp.List_InDisplayTable Then
                            ' Fields not stored in a display table are read directly: list
                            ' expression, cube expression, code column, then the field name
                            ' itself.
                            If Not String.IsNullOrEmpty(_rowCubeChamp.List_SQLSelect.Trim) Then
                                _SQLSelect &= _rowCubeChamp.List_SQLSelect & " AS " & _rowCubeChamp.FieldName & ","

                            ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                                _SQLSelect &= _rowCubeChamp.Cube_SQLSelect & " AS " & _rowCubeChamp.FieldName & ","
                            ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.CodColumn.Trim) Then
                                _SQLSelect &= " " & _Alias_Table & "." & _rowCubeChamp.CodColumn & " AS " & _rowCubeChamp.FieldName & ","
                            Else
                                _SQLSelect &= " " & _Alias_Table & "." & _rowCubeChamp.FieldName & ","
                            End If

                        ElseIf _rowCubeChamp.DisplayTableId = eSchemaTable.crmk_generique Then
                            'find the join to use

                            If String.IsNullOrEmpty(_rowCubeChamp.CodColumn.Trim) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & "(Generique) - CodColumn is missing", "Fill_Cube")
                                Return
                            End If

                            If String.IsNullOrEmpty(_rowCubeChamp.Typ_Generique.Trim) Then
                                f_Catch_Error("Internal Error - SCHEMA/Field " & _rowCubeChamp.FieldName & "(Generique) - Typ_Generique is missing", "Fill_Cube")
                                Return
                            End If

                            If String.IsNullOrEmpty(_rowCubeChamp.DisplayAlias.Trim) Then
                                _DisplayAlias = "t" & _rowCubeChamp.Typ_Generique.ToLower
                            Else
                                _DisplayAlias = _rowCubeChamp.DisplayAlias
                            End If

                            _SQLSelect &= " " & _DisplayAlias & ".lib_generique AS " & _rowCubeChamp.FieldName & ", "

                            ' The label is joined on environment, type and code; the code is
                            ' always read from cub, whatever JoinAlias the field has.
                            _SQLJoin &= " LEFT OUTER JOIN crmk_generique " & _DisplayAlias & " ON (" & _Alias_Table & ".id_env=" & _DisplayAlias & ".id_env AND " & _DisplayAlias & ".typ_generique='" & _rowCubeChamp.Typ_Generique & "' AND cub." & _rowCubeChamp.CodColumn & "=" & _DisplayAlias & ".cod_generique)"

                        ElseIf _rowCubeChamp.DisplayTableId > 255 Then
                            ' Display ids above 255 take the label from List_SQLSelect; when it is
                            ' empty, a fixed placeholder text is output instead of failing.
                            If Not String.IsNullOrEmpty(_rowCubeChamp.List_SQLSelect.Trim) Then
                                _SQLSelect &= _rowCubeChamp.List_SQLSelect & ","
                            Else
                                _SQLSelect &= " '<SQL libfix is empty>' AS " & _rowCubeChamp.FieldName & ","
                            End If
                        Else

                            ' A regular display table: the label column is joined and output under
                            ' the field name.
                            _JoinTableName = claTables.Get_NomTable(CType(CInt(_rowCubeChamp.DisplayTableId), eSchemaTable))

                            If String.IsNullOrEmpty(_rowCubeChamp.DisplayAlias.Trim) Then
                                _DisplayAlias = "t" & CInt(_rowCubeChamp.DisplayTableId)
                            Else
                                _DisplayAlias = _rowCubeChamp.DisplayAlias
                            End If

                            If Not String.IsNullOrEmpty(_rowCubeChamp.CodColumn.Trim) Then
                                _CodColumn = _rowCubeChamp.CodColumn
                            Else
                                ' Without CodColumn, the code column is derived from the field
                                ' name: lib_pays gives cod_pays.
                                _CodColumn = "cod_" & _rowCubeChamp.FieldName.Substring(4)
                            End If

                            If Not String.IsNullOrEmpty(_rowCubeChamp.DisplayColumn.Trim) Then
                                _DisplayColumn = _rowCubeChamp.DisplayColumn
                            Else
                                _DisplayColumn = _CodColumn
                            End If

                            _Champ_Lib_Table = "lib"
                            ' The label column is "lib" plus DisplayColumn from its first
                            ' underscore, so cod_pays gives lib_pays; DisplayColumn must contain
                            ' an underscore.
                            _Champ_Lib_Table &= _DisplayColumn.Substring(_DisplayColumn.IndexOf("_"))

                            If String.IsNullOrEmpty(_rowCubeChamp.TextNull.Trim) Then
                                ' The AS clause is omitted when the label column already has the
                                ' field's name.
                                If _Champ_Lib_Table = _rowCubeChamp.FieldName Then
                                    _SQLSelect &= _DisplayAlias & "." & _Champ_Lib_Table & ", "
                                Else
                                    _SQLSelect &= _DisplayAlias & "." & _Champ_Lib_Table & " AS " & _rowCubeChamp.FieldName & ", "
                                End If

                            Else
                                _SQLSelect &= "ISNULL(" & _DisplayAlias & "." & _Champ_Lib_Table & ",'" & _rowCubeChamp.TextNull & "') AS " & _rowCubeChamp.FieldName & ","
                            End If

                            _ColonneSupCle = ""
                            _DisplayParent = ""
                            ' Parent columns make the join two-part, with the same defaults as in
                            ' Fill_Cube.
                            If Not String.IsNullOrEmpty(_rowCubeChamp.DisplayParent.Trim) Then
                                _DisplayParent = _rowCubeChamp.DisplayParent
                                If Not String.IsNullOrEmpty(_rowCubeChamp.CodParent.Trim) Then
                                    _ColonneSupCle = _rowCubeChamp.CodParent
                                Else
                                    _ColonneSupCle = _DisplayParent
                                End If
                            ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.CodParent.Trim) Then
                                _ColonneSupCle = _rowCubeChamp.CodParent
                                _DisplayParent = _rowCubeChamp.CodParent
                            End If

                            If String.IsNullOrEmpty(_ColonneSupCle) Then
                                If Not String.IsNullOrEmpty(_rowCubeChamp.List_SQLSelect) Then
                                    _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON ((" & _rowCubeChamp.List_SQLSelect & ")=" & _DisplayAlias & "." & _DisplayColumn
                                ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect) Then
                                    _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON ((" & _rowCubeChamp.Cube_SQLSelect & ")=" & _DisplayAlias & "." & _DisplayColumn
                                Else
                                    _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON (" & _Alias_Table & "." & _CodColumn & "=" & _DisplayAlias & "." & _DisplayColumn
                                End If
                            Else
                                _SQLJoin &= " LEFT OUTER JOIN " & _JoinTableName & " " & _DisplayAlias & " ON (" & _Alias_Table & "." & _ColonneSupCle & "=" & _DisplayAlias & "." & _DisplayParent
                                _SQLJoin &= " AND " & _Alias_Table & "." & _CodColumn & "=" & _DisplayAlias & "." & _DisplayColumn
                            End If

                            ' Unlike Fill_Cube, the flag is recomputed for every field here, so
                            ' only crmk tables get the id_env match.
                            If _JoinTableName.StartsWith("crmk") Then
                                _ExtractFromTableCube = True
                            Else
                                _ExtractFromTableCube = False
                            End If

                            If _ExtractFromTableCube Then
                                _SQLJoin &= " AND " & _Alias_Table & ".id_env=" & _DisplayAlias & ".id_env) "

                            Else
                                _SQLJoin &= ") "
                            End If
                        End If

                    ' Integer fields come from an expression, from the twin table for ERP
                    ' measures, or from a plain column.
                    Case eSchemaStyleChampListe.seChampListe_Num_Entier

                        If Not String.IsNullOrEmpty(_rowCubeChamp.List_SQLSelect.Trim) Then
                            ' Codes are expanded with the default time and measure fields of the
                            ' cube, and the result is wrapped in parentheses before the alias.
                            _routine_SQL = f_Remplacer_CodesGeneriques_SQL(_rowCubeChamp.List_SQLSelect, NomChampAxeTemporel_Defaut, Me._rowCubeInfo.Def_Measure_FieldName)
                            _SQLSelect &= "(" & _routine_SQL & ") AS " & _rowCubeChamp.FieldName & ","

                        ElseIf Not String.IsNullOrEmpty(_rowCubeChamp.Cube_SQLSelect.Trim) Then
                            _routine_SQL = f_Remplacer_CodesGeneriques_SQL(_rowCubeChamp.Cube_SQLSelect, NomChampAxeTemporel_Defaut, Me._rowCubeInfo.Def_Measure_FieldName)
                            _SQLSelect &= "(" & _routine_SQL & ") AS " & _rowCubeChamp.FieldName & ","

                        Else
                            ' ERP measure columns are read from cub2 with 0 for rows absent from
                            ' the twin table.
                            If _rowCubeChamp.FieldName.ToLower.StartsWith("mesure_erp") Then

                                ' cas des mesures erp 
                                _SQLSelect &= " ISNULL(" & "cub2." & _rowCubeChamp.FieldName & ",0) AS " & _rowCubeChamp.FieldName & ","
                                _TestMesureERP = True

                            Else
                                _SQLSelect &= " " & _Alias_Table & "." & _rowCubeChamp.FieldName & ","
                            End If
                        End If

                End Select

            End If

        Next

        '************************************************
        '*              jointure table cube 2           * 
        '************************************************
        If _TestMesureERP Then
            ' The twin table join is added once, after all fields, whenever any ERP measure was
            ' selected.
            _SQLJoin &= " LEFT OUTER JOIN " & _NomTableBase & "_2 cub2 ON (" & f_Construire_SQL_Jointure_Table_2() & ")"
        End If

        '************************************************
        '*              jointure  et filtre             * 
        '************************************************
        _SQLSelect = _SQLSelect.TrimEnd(" "c, ","c)


        ' Joins are assembled as in Fill_Cube, prepared joins first.
        _SQLJoin = _Join_Filter & " " & _SQLJoin.TrimEnd(" "c, ","c)
        _SQLWhere = "cub.id_env = " & _Id_env.ToString


        _SQLWhere &= f_Construire_SQL_Where_Axe_Temporel()

        _SQLWhere &= f_Construire_SQL_Where_Complement(Filtre_Specifique)

        If Not String.IsNullOrEmpty(Filtre_Avance.Trim) Then
            ' Free filters in lists expand date_cube to the default time field, unlike Fill_Cube.
            Filtre_Avance = f_Remplacer_CodesGeneriques_SQL(Filtre_Avance, NomChampAxeTemporel_Defaut, Me._rowCubeInfo.Def_Measure_FieldName)
            _SQLWhere &= f_Construire_SQL_Where_Complement(Filtre_Avance)
        End If

        f_Raz_Result()

        ' Count mode counts the joined rows that pass the filters.
        If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Count Then

            _DataRequest = _DataObjectProvider.NewDataCommand()

            With _DataRequest
                .CommandText = "SELECT count(*)"
                .CommandText &= " FROM " & _NomTableBase & " cub "
                .CommandText &= _SQLJoin
                .CommandText &= " WHERE " & _SQLWhere
                _Result_Request = .CommandText

                If Not .ExecuteScalar() Then
                    f_Catch_Error(.ErrorMsg, "")
                    Exit Sub
                End If
                _NbEnrResult = CInt(.Result)
            End With

        Else

            ' Other modes build the select; only renvoyer_Enregistrements fills ds.
            _DataAdapter = _DataObjectProvider.NewDataAdapter()
            With _DataAdapter

                .SelectText = " SELECT " & _SQLSelect
                .SelectText &= " FROM " & _NomTableBase & " cub "
                .SelectText &= _SQLJoin
                .SelectText &= " WHERE " & _SQLWhere


                .AddTableMappings("dt_liste")

                _Result_Request = .SelectText

                ' Other modes leave only the SQL text in Result_Request.
                If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Enregistrements AndAlso Not .Fill(ds) Then
                    f_Catch_Error(.ErrorMsg, "ListParam_Fill_Cube")
                    Exit Sub
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' Builds the ON condition between the cube (cub) and its twin (cub2) from the
    ''' semicolon-separated key list: "a;b" gives "cub.a=cub2.a AND cub.b=cub2.b".
    ''' </summary>
    Private Function f_Construire_SQL_Jointure_Table_2() As String
        Dim _ColTable2 As String = ""

        If _rowCubeInfo.PrimaryKeyTableCube.Length = 0 Then
            Return ""
        End If

        ' Key names are used as given, without trimming, so spaces around the semicolons end up in
        ' the SQL.
        For Each _keyColumnName As String In _rowCubeInfo.PrimaryKeyTableCube.Split(";"c)
            If _ColTable2.Length > 0 Then _ColTable2 &= " AND "
            _ColTable2 &= "cub." & _keyColumnName & "=cub2." & _keyColumnName
        Next

        Return _ColTable2
    End Function
    ''' <summary>
    ''' Turns a free WHERE fragment into text that can follow the existing WHERE: trimmed, date
    ''' keywords expanded, and starting with " AND".
    ''' </summary>
    Private Function f_Construire_SQL_Where_Complement(ByVal p_Complement As String) As String

        p_Complement = p_Complement.Trim
        ' Date keywords are expanded before the AND test, so a fragment made only of a keyword is
        ' handled the same way.
        p_Complement = f_Remplacer_MotsClesDates_SQL(p_Complement)

        If p_Complement.Length > 0 Then
            ' The test is case-insensitive here: "and x = 1" is kept as is, "x = 1" becomes " AND
            ' x = 1".
            If p_Complement.ToUpper.StartsWith("AND") Then
                Return " " & p_Complement
            Else
                Return " AND " & p_Complement
            End If
        End If

        Return ""

    End Function
    ''' <summary>
    ''' Builds the AND clauses for the date axis from the FiltreCategorie_ bounds, AnneeACeJour and
    ''' the date range; every clause starts with " AND" and uses the qualified NomChampAxeTemporel.
    ''' </summary>
    Private Function f_Construire_SQL_Where_Axe_Temporel() As String

        Dim _ResultSQL As String = ""
        Dim _ChampDate As String = ""
        Dim _filtrage_date As String = ""

        ' With Exercice_Mois 3, year and month filters are applied to the date moved back 3
        ' months, so a date in month 4 counts as month 1 of its accounting year.
        If Exercice_Mois = 0 Then
            _ChampDate = NomChampAxeTemporel
        Else
            ' Only year, quarter and month bounds use the moved date; day bounds and the date
            ' range use the real date.
            _ChampDate = "dateadd(month," & (-1 * Exercice_Mois).ToString & "," & NomChampAxeTemporel & ")"
        End If

        If FiltreCategorie_AnneeDeb.Length > 0 Then
            _ResultSQL &= " AND year(" & _ChampDate & ") >= " & FiltreCategorie_AnneeDeb
        End If

        If FiltreCategorie_AnneeFin.Length > 0 Then
            _ResultSQL &= " AND year(" & _ChampDate & ") <= " & FiltreCategorie_AnneeFin
        End If

        If FiltreCategorie_TrimestreDeb.Length > 0 Then
            ' Quarter 3 as start gives month >= 7, from (3-1)*3+1.
            _ResultSQL &= " AND month(" & _ChampDate & ") >= " & ((CDbl(FiltreCategorie_TrimestreDeb) - 1) * 3) + 1
        End If

        If FiltreCategorie_TrimestreFin.Length > 0 Then

            ' Quarter 3 as end gives month <= 9.
            _ResultSQL &= " AND month(" & _ChampDate & ") <= " & CDbl(FiltreCategorie_TrimestreFin) * 3
        End If

        If FiltreCategorie_MoisDeb.Length > 0 Then
            _ResultSQL &= " AND month(" & _ChampDate & ") >= " & FiltreCategorie_MoisDeb
        End If

        If FiltreCategorie_MoisFin.Length > 0 Then
            _ResultSQL &= " AND month(" & _ChampDate & ") <= " & FiltreCategorie_MoisFin
        End If

        ' Day-of-month and day-of-year bounds compare the real date, whatever Exercice_Mois is.
        If FiltreCategorie_JourMoisDeb.Length > 0 Then
            _ResultSQL &= " AND day(" & NomChampAxeTemporel & ") >= " & FiltreCategorie_JourMoisDeb
        End If

        If FiltreCategorie_JourMoisFin.Length > 0 Then
            _ResultSQL &= " AND day(" & NomChampAxeTemporel & ") <= " & FiltreCategorie_JourMoisFin
        End If

        ' datepart(dy, ...) is the day number within the calendar year, 1 to 366.
        If FiltreCategorie_JourAnDeb.Length > 0 Then
            _ResultSQL &= " AND datepart(dy," & NomChampAxeTemporel & ") >= " & FiltreCategorie_JourAnDeb
        End If

        If FiltreCategorie_JourAnFin.Length > 0 Then
            _ResultSQL &= " AND datepart(dy," & NomChampAxeTemporel & ") <= " & FiltreCategorie_JourAnFin
        End If

        ' Keeps dates on or before the day and month of JourReference; with JourReference on day
        ' 15 of month 3, the test is month < 3, or month 3 and day <= 15.
        If AnneeACeJour Then
            _filtrage_date = "( month(" & NomChampAxeTemporel & ") < " & CStr(Month(JourReference)) & _
                             " OR ( month(" & NomChampAxeTemporel & ") = " & CStr(Month(JourReference)) & _
                             " AND day(" & NomChampAxeTemporel & ") <= " & CStr(Day(JourReference)) & " )) "

            ' Calendar year: the day test alone is enough.
            If Exercice_Mois = 0 Then
                _ResultSQL &= " AND " & _filtrage_date
            ElseIf Exercice_Mois < 0 Then
                ' Negative offset: the year boundary is after month 12 + Exercice_Mois, for
                ' example month 9 with -3. If JourReference is in month 11, the clause needs month
                ' > 9 AND the day test; if it is in month 5, month > 9 OR the day test.
                If Month(JourReference) > 12 + Exercice_Mois Then
                    _ResultSQL &= " AND ( month(" & NomChampAxeTemporel & ") > " & CStr(12 + Exercice_Mois) & _
                                  " AND " & _filtrage_date & ") "
                Else
                    _ResultSQL &= " AND ( month(" & NomChampAxeTemporel & ") > " & CStr(12 + Exercice_Mois) & _
                                  " OR " & _filtrage_date & ") "
                End If
            ElseIf Month(JourReference) > Exercice_Mois Then
                _ResultSQL &= " AND ( month(" & NomChampAxeTemporel & ") > " & CStr(Exercice_Mois) & _
                              " AND " & _filtrage_date & ") "
            Else
                _ResultSQL &= " AND ( month(" & NomChampAxeTemporel & ") > " & CStr(Exercice_Mois) & _
                              " OR " & _filtrage_date & ") "
            End If
        End If

        ' MinValue means no lower bound.
        If FiltreCategorie_DateDeb > Date.MinValue Then
            _ResultSQL &= " AND " & NomChampAxeTemporel & " >= " & Me._DataObjectProvider.SQLvalue_Date(FiltreCategorie_DateDeb)
        End If

        ' The upper bound is the next day with <, so a row dated at any time on the end day
        ' passes.
        If FiltreCategorie_DateFin < Date.MaxValue Then
            _ResultSQL &= " AND " & NomChampAxeTemporel & " < " & Me._DataObjectProvider.SQLvalue_Date(FiltreCategorie_DateFin.AddDays(1))
        End If

        Return _ResultSQL

    End Function

    ''' <summary>
    ''' Expands the codes of a cube or list expression: [field] to its SQL, $ date keywords to date
    ''' expressions, date_cube to the given axis field and mesure_cube to the given measure, then a
    ''' second [field] pass.
    ''' </summary>
    Private Function f_Remplacer_CodesGeneriques_SQL(ByVal p_ChaineSQL As String, ByVal p_NomChampAxeTemporel As String, ByVal p_NomMesureDefaut As String) As String

        ' The first pass expands [field] references written by the user before date_cube and
        ' mesure_cube are replaced.
        p_ChaineSQL = f_Remplacer_SQLSelect_SQL(p_ChaineSQL, False)

        ' Date keywords are expanded before the cube codes; the date expressions contain neither
        ' code.
        p_ChaineSQL = f_Remplacer_MotsClesDates_SQL(p_ChaineSQL)


        '*****************************************************************************************************
        p_ChaineSQL = p_ChaineSQL.Replace("[date_cube]", p_NomChampAxeTemporel)
        p_ChaineSQL = p_ChaineSQL.Replace("date_cube", p_NomChampAxeTemporel)

        ' The bracketed form is replaced first; replacing bare mesure_cube first would turn
        ' [mesure_cube] into [[m]].
        p_ChaineSQL = p_ChaineSQL.Replace("[mesure_cube]", "[" & p_NomMesureDefaut & "]")
        ' The measure is put back in brackets so the second [field] pass expands it: with measure
        ' m1 whose Cube_SQLSelect is x*y, mesure_cube ends as (x*y); without one it ends as m1.
        p_ChaineSQL = p_ChaineSQL.Replace("mesure_cube", "[" & p_NomMesureDefaut & "]")
        '*****************************************************************************************************

        p_ChaineSQL = f_Remplacer_SQLSelect_SQL(p_ChaineSQL, False)

        Return p_ChaineSQL

    End Function
    ''' <summary>
    ''' Replaces each [name] with (SQL of that schema field), or with the bare name when the field
    ''' is unknown or has no SQL; p_Contexte_Liste prefers List_SQLSelect over Cube_SQLSelect.
    ''' </summary>
    Private Function f_Remplacer_SQLSelect_SQL(ByVal p_ChaineSQL As String, ByVal p_Contexte_Liste As Boolean) As String

        Dim _ChaineSQL_Resultat As String = p_ChaineSQL
        Dim _ChampLisezMoi As String
        Dim _index As Int32
        Dim _index_fin As Int32
        Dim _LibFix As String

        Dim _rowCubeChamp As dsCubeSchema.dtCubeChampRow

        ' Positions are searched in the original text and replacements made in a copy, so
        ' replacement text never shifts the positions being scanned.
        _index = p_ChaineSQL.IndexOf("[")
        While _index > -1

            _index_fin = p_ChaineSQL.IndexOf("]", _index)

            ' An empty pair "[]" or a "[" with no later "]" ends the scan, so brackets after it
            ' are left as they are.
            If _index_fin > _index + 1 Then

                _ChampLisezMoi = p_ChaineSQL.Substring(_index + 1, _index_fin - _index - 1)
                _rowCubeChamp = _dsCubeSchema.dtCubeChamp.FindByFieldName(_ChampLisezMoi) ' SELECT * FROM moncubeInfo.dtCubeChamp WHERE FieldName = _ChampLisezMoi
                If _rowCubeChamp IsNot Nothing Then

                    ' In list context the list SQL is used when present, with the cube SQL as
                    ' fallback.
                    If p_Contexte_Liste Then
                        _LibFix = _rowCubeChamp.List_SQLSelect
                        If String.IsNullOrEmpty(_LibFix) Then
                            _LibFix = _rowCubeChamp.Cube_SQLSelect
                        End If
                    Else
                        _LibFix = _rowCubeChamp.Cube_SQLSelect

                    End If

                    ' Replace changes every occurrence of that [name] at once; later occurrences
                    ' found by the scan then have nothing left to replace.
                    If String.IsNullOrEmpty(_LibFix) Then
                        _ChaineSQL_Resultat = _ChaineSQL_Resultat.Replace("[" & _ChampLisezMoi & "]", _ChampLisezMoi)
                    Else
                        _ChaineSQL_Resultat = _ChaineSQL_Resultat.Replace("[" & _ChampLisezMoi & "]", "(" & _LibFix & ")")
                    End If

                Else
                    _ChaineSQL_Resultat = _ChaineSQL_Resultat.Replace("[" & _ChampLisezMoi & "]", _ChampLisezMoi)

                End If

                ' The next search starts at the closing bracket of the name just handled.
                _index = p_ChaineSQL.IndexOf("[", _index_fin)

            Else
                _index = -1
            End If

        End While


        Return _ChaineSQL_Resultat

    End Function

    ''' <summary>
    ''' Scans for each "$", takes the text up to the next ")" as a keyword such as $DMS(-1M), and
    ''' lets f_Detecter_et_Remplacer_MotCle replace it in the string.
    ''' </summary>
    Private Function f_Remplacer_MotsClesDates_SQL(ByVal p_ChaineSQL As String) As String

        Dim _index As Integer
        Dim _index_fin As Integer
        Dim _MotCleSource As String

        _index = p_ChaineSQL.IndexOf("$")
        While _index > -1
            ' The keyword runs from "$" to the first ")" after it, so a keyword cannot contain a
            ' nested parenthesis.
            _index_fin = p_ChaineSQL.IndexOf(")", _index)
            ' With no ")" after the "$", nothing is replaced for it.
            If _index_fin > 0 Then
                _MotCleSource = p_ChaineSQL.Substring(_index, _index_fin - _index + 1)
                ' p_ChaineSQL is passed ByRef and changed in place; the next search runs on the
                ' changed text.
                f_Detecter_et_Remplacer_MotCle(p_ChaineSQL, _MotCleSource)
            End If
            ' The search resumes just after the current "$"; the generated date expressions
            ' contain no "$", so they are not scanned again.
            _index = p_ChaineSQL.IndexOf("$", _index + 1)
        End While

        Return p_ChaineSQL

    End Function
    ''' <summary>
    ''' Parses one keyword $NAME(increment), builds the SQL Server date expression it stands for,
    ''' and replaces every occurrence of the original keyword text in r_ChaineSQL; unknown names or
    ''' malformed increments leave the text unchanged.
    ''' </summary>
    Private Sub f_Detecter_et_Remplacer_MotCle( _
        ByRef r_ChaineSQL As String, _
        ByVal p_MotCleSource As String)

        Dim _MotCleDestination As String = ""

        Dim _Increment As String = ""
        Dim _IncrementUnite As String
        Dim _ChaineDateReference As String

        Dim _index As Int32
        Dim _index_fin As Int32
        Dim _mot_cle_source_complement As String = ""

        _IncrementUnite = ""
        ' Base date of every keyword is the server's current time, getdate().
        _ChaineDateReference = "getdate()"

        _index = p_MotCleSource.IndexOf("(")
        _index_fin = p_MotCleSource.IndexOf(")")
        Dim _idx As Int32 = 0

        Dim _MotCleOrigine As String = p_MotCleSource
        ' Names are matched in upper case while _MotCleOrigine keeps the text as written, which is
        ' what gets replaced.
        p_MotCleSource = p_MotCleSource.ToUpper

        ' The "(" must come at position 2 or later: $W( is the shortest accepted form.
        If _index < 2 Then
            Return
        End If

        If _index_fin < 3 Then
            Return
        End If

        If _index_fin < _index Then
            Return
        End If

        ' $NAME() has no increment; otherwise the text between the parentheses is trimmed and
        ' upper-cased.
        If _index_fin = _index + 1 Then
            _mot_cle_source_complement = ""
        Else
            _mot_cle_source_complement = p_MotCleSource.Substring(_index + 1, _index_fin - _index - 1)
            _mot_cle_source_complement = _mot_cle_source_complement.Trim.ToUpper
        End If

        ' An increment needs at least two characters and a + or - sign: "-1" or "+2M" are taken,
        ' "3" or "M" make the keyword be left as is.
        If _mot_cle_source_complement.Length >= 2 Then

            Dim _Le_reste_du_mot_cle_source_complement = _mot_cle_source_complement.Substring(0)

            ' A complement without + or - makes the whole keyword be left unreplaced.
            If _Le_reste_du_mot_cle_source_complement.IndexOfAny(New Char() {"+"c, "-"c}) = -1 Then
                Return
            End If

            ' The first of D, W, M, Q or Y marks the unit: in "-1M" it is at index 2, giving value
            ' "-1" and unit "mm".
            _idx = _mot_cle_source_complement.IndexOfAny(New Char() {"D"c, "W"c, "M"c, "Q"c, "Y"c})

            If _idx = -1 Then

                _IncrementUnite = ""
                _Increment = _mot_cle_source_complement
            Else
                ' Everything after the letter is compared, so "-1MX" matches no unit and the unit
                ' stays empty, the value still being "-1".
                Dim _mot_cle_2_lettre As String = _mot_cle_source_complement.Substring(_idx)

                If _mot_cle_2_lettre = "D" Then
                    _IncrementUnite = "dd"

                ElseIf _mot_cle_2_lettre = "W" Then
                    _IncrementUnite = "ww"

                ElseIf _mot_cle_2_lettre = "M" Then
                    _IncrementUnite = "mm"

                ElseIf _mot_cle_2_lettre = "Q" Then
                    _IncrementUnite = "qq"

                ElseIf _mot_cle_2_lettre = "Y" Then
                    _IncrementUnite = "yy"
                End If

                _Increment = _mot_cle_source_complement.Substring(0, _idx)

            End If

        End If

        '*****************************************************************************************************
        _MotCleDestination = ""

        ' Each prefix includes its "(", so $DE( does not match $DES( or $DEE(. With no unit given,
        ' $NOW(-2) becomes DATEADD(yy,-2,getdate()).
        If p_MotCleSource.StartsWith("$NOW(") Then
            ' maintenant
            _MotCleDestination = f_GetChaineDateReference("getdate()", _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$NOW1Y(") Then
            ' maintenant - 1 an
            _MotCleDestination = f_GetChaineDateReference("DATEADD(yy,-1,getdate())", _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$NOW2Y(") Then
            ' maintenant - 2 ans
            _MotCleDestination = f_GetChaineDateReference("DATEADD(yy,-2,getdate())", _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$NOW3Y(") Then
            ' maintenant - 3 ans
            _MotCleDestination = f_GetChaineDateReference("DATEADD(yy,-3,getdate())", _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DS(") Then
            ' debut de ce jour

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("dd", 0)
            ' Start of today; an increment with no unit counts in days, so $DS(+1) is the start of
            ' tomorrow.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DS1Y(") Then
            ' debut de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("dd", 1)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DS2Y(") Then
            ' debut de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("dd", 2)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DS3Y(") Then
            ' debut de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("dd", 3)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DE(") Then
            ' fin de ce jour 

            _ChaineDateReference = f_GetChaineDate_FinPeriode("dd", 0, _Increment, _IncrementUnite)
            ' f_GetChaineDate_FinPeriode may apply the increment itself and clear _Increment, so
            ' the following call only adds what is left.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DE1Y(") Then
            ' fin de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("dd", 1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DE2Y(") Then
            ' fin de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("dd", 2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

        ElseIf p_MotCleSource.StartsWith("$DE3Y(") Then
            ' fin de ce jour de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("dd", 3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "dd")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DWS(") Then
            ' debut de cette semaine 

            _ChaineDateReference = f_GetChaineDate_DebutSemaine(0, _Increment, _IncrementUnite)
            ' Week start, then any increment counted in weeks by default: $DWS(-1) is the start of
            ' last week.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWS1Y(") Then
            ' debut de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutSemaine(1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWS2Y(") Then
            ' debut de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutSemaine(2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWS3Y(") Then
            ' debut de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutSemaine(3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")


        ElseIf p_MotCleSource.StartsWith("$DWE(") Then
            ' fin de cette semaine 

            _ChaineDateReference = f_GetChaineDate_FinSemaine(0, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWE1Y(") Then
            ' fin de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinSemaine(1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWE2Y(") Then
            ' fin de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinSemaine(2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

        ElseIf p_MotCleSource.StartsWith("$DWE3Y(") Then
            ' fin de cette semaine de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinSemaine(3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "ww")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DMS(") Then
            ' debut de ce mois 

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("mm", 0)
            ' $DMS(-1M) gives DATEADD(mm,-1,DATEADD(mm,DATEDIFF(mm,0,getdate()),0)), the first
            ' instant of last month.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DMS1Y(") Then
            ' debut de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("mm", 1)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DMS2Y(") Then
            ' debut de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("mm", 2)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DMS3Y(") Then
            ' debut de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("mm", 3)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DME(") Then
            ' fin de ce mois 

            _ChaineDateReference = f_GetChaineDate_FinPeriode("mm", 0, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DME1Y(") Then
            ' fin de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("mm", 1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DME2Y(") Then
            ' fin de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("mm", 2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

        ElseIf p_MotCleSource.StartsWith("$DME3Y(") Then
            ' fin de ce mois de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("mm", 3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "mm")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DQS(") Then
            ' debut de ce trimestre 

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("qq", 0)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQS1Y(") Then
            ' debut de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("qq", 1)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQS2Y(") Then
            ' debut de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("qq", 2)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQS3Y(") Then
            ' debut de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("qq", 3)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")


        ElseIf p_MotCleSource.StartsWith("$DQE(") Then
            ' fin de ce trimestre 

            _ChaineDateReference = f_GetChaineDate_FinPeriode("qq", 0, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQE1Y(") Then
            ' fin de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("qq", 1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQE2Y(") Then
            ' fin de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("qq", 2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

        ElseIf p_MotCleSource.StartsWith("$DQE3Y(") Then
            ' fin de ce trimestre de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("qq", 3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "qq")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DYS(") Then
            ' debut de cette annee 

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("yy", 0)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYS1Y(") Then
            ' debut de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("yy", 1)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYS2Y(") Then
            ' debut de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("yy", 2)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYS3Y(") Then
            ' debut de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutPeriode("yy", 3)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")


        ElseIf p_MotCleSource.StartsWith("$DYE(") Then
            ' fin de cette annee 

            _ChaineDateReference = f_GetChaineDate_FinPeriode("yy", 0, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYE1Y(") Then
            ' fin de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("yy", 1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYE2Y(") Then
            ' fin de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("yy", 2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DYE3Y(") Then
            ' fin de cette annee de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinPeriode("yy", 3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DES(") Then
            ' debut de l'exercice

            _ChaineDateReference = f_GetChaineDate_DebutExercice(0)
            ' Accounting year start from Exercice_Mois; the increment, when given, is applied in
            ' years by default.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DES1Y(") Then
            ' debut de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutExercice(1)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DES2Y(") Then
            ' debut de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutExercice(2)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DES3Y(") Then
            ' debut de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_DebutExercice(3)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$DEE(") Then
            ' fin de l'exercice

            _ChaineDateReference = f_GetChaineDate_FinExercice(0, _Increment, _IncrementUnite)
            ' The end of the accounting year may consume the increment, as the FinPeriode forms
            ' do.
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DEE1Y(") Then
            ' fin de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinExercice(1, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DEE2Y(") Then
            ' fin de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinExercice(2, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

        ElseIf p_MotCleSource.StartsWith("$DEE3Y(") Then
            ' fin de l'exercice de l'année dernière à lui même

            _ChaineDateReference = f_GetChaineDate_FinExercice(3, _Increment, _IncrementUnite)
            _MotCleDestination = f_GetChaineDateReference(_ChaineDateReference, _Increment, _IncrementUnite, "yy")

            '-----------------------------------------------------------------------
        ElseIf p_MotCleSource.StartsWith("$W(") OrElse p_MotCleSource.StartsWith("$WEEK(") Then
            ' la semaine actuelle

            _ChaineDateReference = f_GetChaineDateReference("", _Increment, _IncrementUnite, "ww")
            ' The number of a week, month, quarter or year is taken from the shifted current date:
            ' $M(-1) gives MONTH(DATEADD(mm,-1,getdate())).
            _MotCleDestination = "DATEPART(ww," & _ChaineDateReference & ")"

        ElseIf p_MotCleSource.StartsWith("$M(") OrElse p_MotCleSource.StartsWith("$MONTH(") Then
            ' le mois actuel

            _ChaineDateReference = f_GetChaineDateReference("", _Increment, _IncrementUnite, "mm")
            _MotCleDestination = "MONTH(" & _ChaineDateReference & ")"

        ElseIf p_MotCleSource.StartsWith("$Q(") OrElse p_MotCleSource.StartsWith("$QUARTER(") Then
            ' le trimestre actuel

            _ChaineDateReference = f_GetChaineDateReference("", _Increment, _IncrementUnite, "qq")
            _MotCleDestination = "DATEPART(qq," & _ChaineDateReference & ")"

        ElseIf p_MotCleSource.StartsWith("$Y(") OrElse p_MotCleSource.StartsWith("$YEAR(") Then
            ' l'année 

            _ChaineDateReference = f_GetChaineDateReference("", _Increment, _IncrementUnite, "yy")
            _MotCleDestination = "YEAR(" & _ChaineDateReference & ")"

        Else

            ' Unknown names are left in the text as written.
            Return
        End If

        If _MotCleDestination.Length > 0 Then
            ' Only non-empty results replace the keyword.
            f_Remplacer_UnMotCle_SQL(r_ChaineSQL, _MotCleOrigine, _MotCleDestination)
        End If

    End Sub

    ''' <summary>
    ''' Builds DATEADD(period,quantity,date): ("getdate()", -1, "yy") gives
    ''' DATEADD(yy,-1,getdate()).
    ''' </summary>
    Private Function f_GetChaineDate_Add( _
        ByVal p_ChaineDate As String, _
        ByVal p_Quantite As Int32, _
        ByVal p_Periode As String) As String
        Return "DATEADD(" & p_Periode & "," & p_Quantite.ToString & "," & p_ChaineDate & ")"
    End Function
    ''' <summary>
    ''' Moves 3 ms back, the step of SQL Server datetime, so the start of a period becomes the last
    ''' instant of the one before.
    ''' </summary>
    Private Function f_GetChaineDate_Veille( _
        ByVal p_ChaineDate As String) As String
        Return "DATEADD(ms,-3," & p_ChaineDate & ")"
    End Function
    ''' <summary>
    ''' Truncates to the start of the period by counting whole periods from day 0 and adding them
    ''' back: with "mm" this gives the first instant of the month.
    ''' </summary>
    Private Function f_GetChaineDate_Debut( _
        ByVal p_ChaineDate As String, _
        ByVal p_Periode As String) As String
        Return "DATEADD(" & p_Periode & ",DATEDIFF(" & p_Periode & ",0," & p_ChaineDate & "),0)"
    End Function
    ''' <summary>
    ''' Returns the last instant of the period containing p_ChaineDate: start of the next period
    ''' minus 3 ms. A month, quarter or year increment is applied to that start and cleared, so the
    ''' caller does not add it again.
    ''' </summary>
    Private Function f_GetChaineDate_Fin( _
        ByVal p_ChaineDate As String, _
        ByVal p_Periode As String, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        Dim _result As String

        ' Adding one period before truncating gives the start of the next period.
        _result = "DATEADD(" & p_Periode & ",DATEDIFF(" & p_Periode & ",0,DATEADD(" & p_Periode & ",1," & p_ChaineDate & ")),0)"

        ' For example $DME(+1M): the start of the month after next, less 3 ms, is the last instant
        ' of next month; adding the month to the end instant could land short of the month end.
        Select Case p_IncrementUnite

            Case "mm", "qq", "yy"

                If p_IncrementValeur.Length > 0 Then
                    _result = "DATEADD(" & p_IncrementUnite & "," & p_IncrementValeur & "," & _result & ")"
                    p_IncrementValeur = ""
                End If

            Case Else

        End Select

        ' Day and week increments stay in p_IncrementValeur and are added by the caller to this
        ' end instant.
        Return f_GetChaineDate_Veille(_result)

    End Function
    ''' <summary>
    ''' Returns getdate() moved back p_NbAnnees years, merging a year increment into the same
    ''' DATEADD and clearing it.
    ''' </summary>
    Private Function f_GetChaineDateJour_AddYear( _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        Dim _ChaineDateJour As String

        ' With no years back, only a year increment moves the date: "+1" with yy gives
        ' DATEADD(yy,1,getdate()).
        If p_NbAnnees = 0 Then

            If p_IncrementUnite = "yy" AndAlso p_IncrementValeur.Length > 0 Then
                _ChaineDateJour = f_GetChaineDate_Add("getdate()", CInt(Val(p_IncrementValeur)), "yy")
                p_IncrementValeur = ""
            Else
                _ChaineDateJour = "getdate()"
            End If

        ElseIf p_IncrementUnite = "yy" AndAlso p_IncrementValeur.Length > 0 Then
            ' Years back and a year increment are combined: two years back with "+1" gives
            ' DATEADD(yy,-1,getdate()).
            _ChaineDateJour = f_GetChaineDate_Add("getdate()", CInt(Val(p_IncrementValeur) - p_NbAnnees), "yy")
            p_IncrementValeur = ""
        Else
            ' Other units keep their increment for the caller.
            _ChaineDateJour = f_GetChaineDate_Add("getdate()", -1 * p_NbAnnees, "yy")
        End If

        Return _ChaineDateJour

    End Function

    ''' <summary>
    ''' Start of the week containing the reference day, at midnight; the first day of the week
    ''' follows the server's DATEFIRST setting.
    ''' </summary>
    Private Function f_GetChaineDate_DebutSemaine( _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        Dim _ChaineDateJour As String

        _ChaineDateJour = f_GetChaineDateJour_AddYear(p_NbAnnees, p_IncrementValeur, p_IncrementUnite)

        ' Moves back DATEPART(dw)-1 days: a day with dw 3 moves back 2 days to the first day of
        ' its week.
        _ChaineDateJour = "DATEADD(dd,1-DATEPART(dw," & _ChaineDateJour & ")," & _ChaineDateJour & ")"

        Return f_GetChaineDate_Debut(_ChaineDateJour, "dd")

    End Function
    ''' <summary>
    ''' Last instant of the week containing the reference day: start of the next week minus 3 ms.
    ''' </summary>
    Private Function f_GetChaineDate_FinSemaine( _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        Dim _ChaineDateJour As String

        _ChaineDateJour = f_GetChaineDateJour_AddYear(p_NbAnnees, p_IncrementValeur, p_IncrementUnite)

        ' Moves forward 8-DATEPART(dw) days: a day with dw 3 moves 5 days to the first day of the
        ' next week.
        _ChaineDateJour = "DATEADD(dd,8-DATEPART(dw," & _ChaineDateJour & ")," & _ChaineDateJour & ")"

        _ChaineDateJour = f_GetChaineDate_Debut(_ChaineDateJour, "dd")

        ' The 3 ms step brings the midnight of the next week back into the current week.
        Return f_GetChaineDate_Veille(_ChaineDateJour)

    End Function
    ''' <summary>
    ''' Last instant of the year p_NbAnnees years back: the start of the year after it, optionally
    ''' moved by a month, quarter or year increment, minus 3 ms.
    ''' </summary>
    Private Function f_GetChaineDate_FinAnnee( _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        ' 1 - p_NbAnnees years from today, truncated to the year: with 1 year back this is the
        ' start of the current year, whose 3 ms earlier instant ends last year.
        Dim _ChaineDateMois As String = "DATEADD(yy,DATEDIFF(yy,0,DATEADD(yy," & (1 - p_NbAnnees).ToString & ",getdate())),0)"

        Select Case p_IncrementUnite

            Case "mm", "qq", "yy"

                If p_IncrementValeur.Length > 0 Then
                    _ChaineDateMois = "DATEADD(" & p_IncrementUnite & "," & p_IncrementValeur & "," & _ChaineDateMois & ")"
                    p_IncrementValeur = ""
                End If

            Case Else

        End Select

        Return f_GetChaineDate_Veille(_ChaineDateMois)

    End Function

    ''' <summary>
    ''' Start of the accounting year, p_NbAnnees years back: the first day of month Exercice_Mois +
    ''' 1 of that year.
    ''' </summary>
    Private Function f_GetChaineDate_DebutExercice( _
        ByVal p_NbAnnees As Int32) As String

        ' Without an offset the accounting year is the calendar year.
        If Exercice_Mois = 0 Then
            Return f_GetChaineDate_DebutPeriode("yy", p_NbAnnees)
        End If

        Dim _ChaineDateJour As String

        If p_NbAnnees = 0 Then
            _ChaineDateJour = "getdate()"
        Else
            _ChaineDateJour = f_GetChaineDate_Add("getdate()", -1 * p_NbAnnees, "yy")
        End If

        ' Move back, truncate to the year, move forward: with Exercice_Mois 3 and today in month
        ' 5, this gives month 2, the start of that year, then the first day of month 4; in month 2
        ' it gives the first day of month 4 of the year before.
        _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, -1 * Exercice_Mois, "mm")
        _ChaineDateJour = f_GetChaineDate_Debut(_ChaineDateJour, "yy")
        _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, Exercice_Mois, "mm")

        Return _ChaineDateJour

    End Function
    ''' <summary>
    ''' Last instant of the accounting year, p_NbAnnees years back: start of the next accounting
    ''' year minus 3 ms, with month, quarter or year increments applied before the 3 ms step and
    ''' cleared.
    ''' </summary>
    Private Function f_GetChaineDate_FinExercice( _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        If Exercice_Mois = 0 Then
            Return f_GetChaineDate_FinPeriode("yy", p_NbAnnees, p_IncrementValeur, p_IncrementUnite)
        End If

        ' Inside this method an increment without a unit counts in years; p_IncrementUnite is
        ' ByVal, so the caller keeps its own unit.
        If p_IncrementUnite.Length = 0 Then
            p_IncrementUnite = "yy"
        End If

        Dim _ChaineDateJour As String

        ' One year ahead, shifted back Exercice_Mois months and truncated: with Exercice_Mois 3
        ' and today in month 5, this is the start of next calendar year; adding 3 months and
        ' taking 3 ms gives the last instant of month 3 of that year.
        _ChaineDateJour = f_GetChaineDate_Add("getdate()", 1 - p_NbAnnees, "yy")
        _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, -1 * Exercice_Mois, "mm")
        _ChaineDateJour = f_GetChaineDate_Debut(_ChaineDateJour, "yy")

        ' A month increment is merged into the forward shift: Exercice_Mois 3 with "+1" moves 4
        ' months.
        If p_IncrementUnite = "mm" AndAlso p_IncrementValeur.Length > 0 Then
            _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, CInt(Exercice_Mois + Val(p_IncrementValeur)), "mm")
            p_IncrementValeur = ""

        Else
            ' Quarter and year increments are added after the forward shift, then the end instant
            ' is returned at once.
            If p_IncrementUnite = "qq" OrElse p_IncrementUnite = "yy" Then
                If p_IncrementValeur.Length > 0 Then
                    _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, Exercice_Mois, "mm")
                    _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, CInt(Val(p_IncrementValeur)), p_IncrementUnite)
                    p_IncrementValeur = ""
                    Return f_GetChaineDate_Veille(_ChaineDateJour)
                End If
            End If

            ' Without a consumed increment, only the forward shift is applied before the 3 ms
            ' step.
            _ChaineDateJour = f_GetChaineDate_Add(_ChaineDateJour, Exercice_Mois, "mm")
        End If

        Return f_GetChaineDate_Veille(_ChaineDateJour)

    End Function
    ''' <summary>
    ''' Start of the day, week-free period (dd, mm, qq or yy) that contains today moved back
    ''' p_NbAnnees years.
    ''' </summary>
    Private Function f_GetChaineDate_DebutPeriode( _
        ByVal p_Periode As String, _
        ByVal p_NbAnnees As Int32) As String

        Dim _ChaineDateJour As String

        If p_NbAnnees = 0 Then
            _ChaineDateJour = "getdate()"
        Else
            _ChaineDateJour = f_GetChaineDate_Add("getdate()", -1 * p_NbAnnees, "yy")
        End If

        Return f_GetChaineDate_Debut(_ChaineDateJour, p_Periode)

    End Function
    ''' <summary>
    ''' End of the period containing today moved back p_NbAnnees years, passing the increment to the
    ''' end builders so they can apply and clear it.
    ''' </summary>
    Private Function f_GetChaineDate_FinPeriode( _
        ByVal p_Periode As String, _
        ByVal p_NbAnnees As Int32, _
        ByRef p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String) As String

        ' With no unit, the increment counts in the period itself, so $DME(+1) acts like
        ' $DME(+1M).
        If p_IncrementUnite.Length = 0 Then
            p_IncrementUnite = p_Periode
        End If

        If p_NbAnnees = 0 Then
            Return f_GetChaineDate_Fin("getdate()", p_Periode, p_IncrementValeur, p_IncrementUnite)
        End If

        ' Year ends of earlier years are built by f_GetChaineDate_FinAnnee, which counts from the
        ' year after.
        If p_Periode = "yy" Then
            Return f_GetChaineDate_FinAnnee(p_NbAnnees, p_IncrementValeur, p_IncrementUnite)
        End If

        Dim _ChaineDateJour As String

        _ChaineDateJour = f_GetChaineDate_Add("getdate()", -1 * p_NbAnnees, "yy")

        Return f_GetChaineDate_Fin(_ChaineDateJour, p_Periode, p_IncrementValeur, p_IncrementUnite)

    End Function
    ''' <summary>
    ''' Applies any remaining increment to the reference date; an empty reference means getdate(),
    ''' and the unit falls back to the keyword's default and then to days.
    ''' </summary>
    Private Function f_GetChaineDateReference( _
        ByVal p_ChaineDateReference As String, _
        ByVal p_IncrementValeur As String, _
        ByVal p_IncrementUnite As String, _
        ByVal p_IncrementUniteDefaut As String) As String

        ' With no increment left the reference is returned unchanged, including an empty one.
        If p_IncrementValeur.Length = 0 Then
            Return p_ChaineDateReference
        End If

        If p_ChaineDateReference.Length = 0 Then
            p_ChaineDateReference = "getdate()"
        End If

        If p_IncrementUniteDefaut.Length = 0 Then
            p_IncrementUniteDefaut = "dd"
        End If

        If p_IncrementUnite.Length = 0 Then
            p_IncrementUnite = p_IncrementUniteDefaut
        End If

        Return "DATEADD(" & p_IncrementUnite & "," & p_IncrementValeur & "," & p_ChaineDateReference & ")"

    End Function
    ''' <summary>
    ''' Replaces every occurrence of the keyword exactly as written; a differently cased spelling of
    ''' the same keyword is left to its own pass of the scan.
    ''' </summary>
    Private Sub f_Remplacer_UnMotCle_SQL( _
        ByRef r_ChaineSQL As String, _
        ByVal MotCleSource As String, _
        ByVal MotCleDestination As String)

        If r_ChaineSQL.Contains(MotCleSource) Then
            r_ChaineSQL = r_ChaineSQL.Replace(MotCleSource, MotCleDestination)
        End If
    End Sub
    ''' <summary>
    ''' Writes all rows of p_nom_table, as read with SELECT *, to an XML file that includes the
    ''' schema, the format InitDataTableCube_viaXML reads back.
    ''' </summary>
    Public Function ExportDataTableCube_versXML(ByVal p_nom_table As String, ByVal p_nom_fichier_xml As String) As Boolean

        Dim _Ds As New DataSet
        Dim _DataAdapter As claDataAdapter

        _DataAdapter = _DataObjectProvider.NewDataAdapter()

        ' The DataSet is still empty here, so the adapter gets only its SELECT and mapping, which
        ' is all Fill needs.
        f_Initialiser_Adapter_Liste_Generique(_Ds, p_nom_table, _DataAdapter)

        With _DataAdapter
            If Not .Fill(_Ds) Then
                f_Catch_Error(.ErrorMsg, "ExportDataTableCube_versXML.Fill")
                Return False
            End If
        End With
        Try
            ' WriteSchema stores column types with the data, so ReadXml with ReadSchema can
            ' rebuild the same table.
            _Ds.WriteXml(p_nom_fichier_xml, XmlWriteMode.WriteSchema)

        Catch ex As Exception
            f_Catch_Error(ex.Message, "ExportDataTableCube_versXML.WriteXml")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads a table from an XML file written by ExportDataTableCube_versXML and sends its rows to
    ''' p_nom_table through an adapter built from the loaded columns.
    ''' </summary>
    Public Function InitDataTableCube_viaXML(ByVal p_nom_table As String, ByVal p_nom_fichier_xml As String) As Boolean

        Dim _Ds As New DataSet
        Dim _DataAdapter As claDataAdapter

        Try
            Dim _Settings As New System.Xml.XmlReaderSettings
            ' DTD processing is prohibited and no resolver is set, so a file carrying a DTD fails
            ' to load and ends in the Catch, and no external resource is fetched while reading.
            _Settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            _Settings.XmlResolver = Nothing
            Using _Reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(p_nom_fichier_xml, _Settings)
                _Ds.ReadXml(_Reader, XmlReadMode.ReadSchema)
            End Using

        Catch ex As Exception
            f_Catch_Error(ex.Message, "InitDataTableCube_viaXML.ReadXml")
            Return False
        End Try

        _DataAdapter = _DataObjectProvider.NewDataAdapter()

        ' Built after reading, so the first loaded column becomes the key of the write commands.
        f_Initialiser_Adapter_Liste_Generique(_Ds, p_nom_table, _DataAdapter)

        With _DataAdapter
            If Not .Update(_Ds) Then
                f_Catch_Error(.ErrorMsg, "InitDataTableCube_viaXML.Update")
                Return False
            End If
        End With

        Return True
    End Function
    ''' <summary>
    ''' Runs one scalar query after expanding its $ date keywords, optionally as if today were
    ''' p_date, and returns the value, "&lt;Not Found&gt;", or the error text followed by the SQL
    ''' instead of raising.
    ''' </summary>
    Public Function Debug_SQL_ExecuteScalar(ByVal p_ChaineSQL As String, ByVal p_date As Date) As Object

        f_Raz_Result()

        ' Only date keywords are expanded; [field], date_cube and mesure_cube codes are passed
        ' through unchanged.
        p_ChaineSQL = f_Remplacer_MotsClesDates_SQL(p_ChaineSQL)

        If p_date > Date.MinValue Then
            ' Every getdate() produced by the keywords or written by hand is replaced by the
            ' literal of p_date, so the keywords are evaluated relative to that date.
            p_ChaineSQL = p_ChaineSQL.Replace("getdate()", _DataObjectProvider.SQLvalue_DateTime(p_date))
        End If
        _Result_Request = p_ChaineSQL

        Dim _DataCommand As claDataCommand = _DataObjectProvider.NewDataCommand()

        With _DataCommand
            .CommandText = p_ChaineSQL

            If Not .ExecuteScalar() Then
                ' Errors are returned as text, not raised, unlike the other operations of the
                ' class.
                Return .ErrorMsg & vbCrLf & p_ChaineSQL
            End If
            If .NotFound Then
                Return "<Not Found>"
            End If
            Return .Result
        End With
    End Function

End Class
