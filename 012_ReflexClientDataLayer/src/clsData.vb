Imports Calrevo.Data

'**************************************
Public Class ClaDataFavoris
    '**************************************
    Private _DataObjectProvider As claDataObjectProvider
    Private _DataAdapter As claDataAdapter
    ''' <summary>
    ''' The user id is written into the SQL text when the adapter is built in the constructor. The
    ''' adapter keeps the value it was built with, so each user needs its own instance.
    ''' </summary>
    Private _Id_User As Integer
    Private _ErrorMsg As String = ""
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' The provider and _Id_User must both be set before f_Initialiser_Adapter_Detail runs, because
    ''' that method concatenates _Id_User into its select, insert and delete texts.
    ''' </summary>
    Sub New(ByVal p_Id_User As Integer)
        _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
        _Id_User = p_Id_User
        f_Initialiser_Adapter_Detail()
    End Sub
    ''' <summary>
    ''' Records the message with a phase tag naming the class and method, then raises error number
    ''' vbObjectError + 513. Err.Raise throws, so the caller gets an exception carrying the same
    ''' text that ErrorMsg exposes afterwards.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataFavoris / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub
    Private Sub f_Raz_Result()
        _ErrorMsg = ""
    End Sub
    Private Sub f_Initialiser_Adapter_Detail()

        '
        ' Create Adapter.
        ' 
        _DataAdapter = _DataObjectProvider.NewDataAdapter
        With _DataAdapter
            .AddTableMappings("crmc_favoris")

            ' SelectText
            .SelectText = "SELECT id_table,id_favori FROM crmc_favoris"
            ' id_user is only filtered on, not selected, so the filled rows hold just the
            ' (id_table, id_favori) pair for this user.
            .SelectText &= " WHERE id_user = " & _Id_User
            ' InsertText
            .InsertText = "INSERT INTO crmc_favoris "
            .InsertText &= "(id_user,id_table,id_favori)"
            ' id_user comes from the field as a literal. The other two values are bound per row
            ' from the dataset columns of the same name.
            .InsertText &= " VALUES (" & _Id_User & ",@id_table,@id_favori)"
            .AddInsertParameter("@id_table", "id_table", eDataType.Integer)
            .AddInsertParameter("@id_favori", "id_favori", eDataType.Integer)
            'DeleteText
            .DeleteText = "DELETE FROM crmc_favoris "
            ' The delete matches all three columns, so a favourite is identified by its
            ' id_table/id_favori pair within the user. Only insert and delete texts are defined
            ' here.
            .DeleteText &= " WHERE id_user = " & _Id_User
            .DeleteText &= " AND id_table = @id_table"
            .DeleteText &= " AND id_favori = @id_favori"
            .AddDeleteParameter("@id_table", "id_table", eDataType.Integer)
            .AddDeleteParameter("@id_favori", "id_favori", eDataType.Integer)
        End With

    End Sub
    ''' <summary>
    ''' Fill_Liste_Favoris fills the typed favourites dataset with this user's rows. On failure it
    ''' raises through f_Catch_Error with the adapter's own message.
    ''' </summary>
    Public Function Fill_Liste_Favoris(ByVal ds As ReflexClient.StorageArea.dsFavoris1) As Boolean
        With _DataAdapter
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Favoris")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    Public Function Update_Liste_Favoris(ByVal ds As ReflexClient.StorageArea.dsFavoris1) As Boolean
        With _DataAdapter
            ' The Catch also catches the error raised by f_Catch_Error, so Update_Liste_Favoris
            ' reports failure by returning False, with ErrorMsg set. Fill_Liste_Favoris instead
            ' lets the raised error reach its caller.
            Try
                If Not .Update(ds) Then
                    f_Catch_Error(.ErrorMsg, "Update_Liste_Favoris")
                    Return False
                Else
                    Return True
                End If
            Catch
                Return False
            End Try
        End With
    End Function
End Class

'**************************************
Public Class claDataFiliale
    '**************************************
    Private _DataObjectProvider As claDataObjectProvider
    ''' <summary>
    ''' The list adapter only reads a joined view of subsidiary links. The detail adapter reads and
    ''' writes single crmd_filiale rows.
    ''' </summary>
    Private _DataAdapter_Liste As claDataAdapter
    Private _DataAdapter_Detail As claDataAdapter
    Private _Id_env As Integer
    ' 
    Private _Result_Id As Integer
    ''' <summary>
    ''' The Result_* values are outputs of the scalar query methods. f_Raz_Result zeroes them at the
    ''' start of each call, so a value always belongs to the last call that set it.
    ''' </summary>
    Private _Result_Count As Integer
    Private _Result_Capitalisation As Integer
    Public ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property
    Public ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property
    Public ReadOnly Property Result_Capitalisation() As Integer
        Get
            Return _Result_Capitalisation
        End Get
    End Property
    ' 
    Private _ErrorMsg As String = ""
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Sub New(ByVal p_Id_env As Integer)
        ' Defaults to connection 1.
        Me.New(p_Id_env, 1)
    End Sub
    ''' <summary>
    ''' p_num_connexion selects g_Cnx1 or g_Cnx2. Any other value raises from inside the
    ''' constructor, so no instance is returned.
    ''' </summary>
    Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)
        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        _Id_env = p_Id_env
        ' Both adapters are built from _DataObjectProvider, so the connection must be chosen
        ' first.
        f_Initialiser_Adapter_Detail()
        f_Initialiser_Adapter_Liste()
    End Sub
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataFiliale / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Count = 0
        _Result_Capitalisation = 0
        _ErrorMsg = ""
    End Sub
    Private Sub f_Initialiser_Adapter_Detail()

        '
        ' Create Adapter.
        ' 
        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        _DataAdapter_Detail.AddTableMappings("crmd_filiale")
        With _DataAdapter_Detail

            ' SelectText
            .SelectText = "SELECT * FROM crmd_filiale WHERE id_filiale = @id_filiale "
            .AddSelectParameter("@id_filiale", "id_filiale", eDataType.Integer)

            ' annule and pourcentage are registered as write parameters, while the id columns are
            ' registered only for insert. id_filiale serves as the where key.
            .AddWriteParameter("@annule", "annule", eDataType.Boolean)
            .AddWriteParameter("@pourcentage", "pourcentage", eDataType.Integer)
            ' Parametres d'insertion
            .AddInsertParameter("@id_env", "id_env", eDataType.Integer)
            .AddInsertParameter("@id_filiale", "id_filiale", eDataType.Integer)
            .AddInsertParameter("@id_societe_mere", "id_societe_mere", eDataType.Integer)
            .AddInsertParameter("@id_societe_filiale", "id_societe_filiale", eDataType.Integer)
            .AddInsertParameter("@id_relation", "id_relation", eDataType.Integer)

            ' Parametres de modification et de suppression
            .AddWhereParameter("@id_filiale", "id_filiale", eDataType.Integer)

            ' BuildWriteCommands is called after every parameter has been registered, so the
            ' generated commands see all of them.
            .BuildWriteCommands()
        End With

    End Sub
    Private Sub f_Initialiser_Adapter_Liste()
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter
        _DataAdapter_Liste.AddTableMappings("crmd_filiale")

        With _DataAdapter_Liste

            ' SelectText
            .SelectText = "SELECT fi.id_filiale, fi.id_societe_mere, fi.id_societe_filiale, fi.pourcentage, fi.id_relation"
            .SelectText &= ", so.lib_societe, so.id_groupe, gr.lib_groupe"
            .SelectText &= " FROM crmd_filiale fi"
            .SelectText &= " JOIN crmd_societe so ON fi.id_societe_filiale = so.id_societe"
            ' The LEFT OUTER JOIN keeps companies that have no group, with id_groupe and
            ' lib_groupe left null. UNION also drops rows that are identical in both halves.
            .SelectText &= " LEFT OUTER JOIN crmd_groupe  gr ON so.id_groupe = gr.id_groupe"
            .SelectText &= " WHERE fi.id_societe_mere = @id_societe"
            .SelectText &= "   AND fi.annule = 0"
            .SelectText &= " UNION "
            .SelectText &= "SELECT fi.id_filiale, fi.id_societe_mere, fi.id_societe_filiale, fi.pourcentage, fi.id_relation"
            .SelectText &= ", so.lib_societe, so.id_groupe, gr.lib_groupe"
            .SelectText &= " FROM crmd_filiale fi"
            .SelectText &= " JOIN crmd_societe so ON fi.id_societe_mere = so.id_societe"
            .SelectText &= " LEFT OUTER JOIN crmd_groupe  gr ON so.id_groupe = gr.id_groupe"
            .SelectText &= " WHERE fi.id_societe_filiale = @id_societe"
            .SelectText &= "   AND fi.annule = 0"

            .AddTableMappings("crmd_filiale")
            ' The single @id_societe parameter feeds both WHERE clauses of the union.
            .AddSelectParameter("@id_societe", "", eDataType.Integer)
        End With

    End Sub


    ''' <summary>
    ''' Init_Row_Filiale fills a new row with the instance's id_env and zero or False defaults, so
    ''' every column has a value before the row is inserted through the detail adapter.
    ''' </summary>
    Public Sub Init_Row_Filiale(ByVal Row As ReflexClient.StorageArea.dsFiliale0.crmd_filialeRow)
        With Row
            .id_env = _Id_env
            ' Mise à 0 des colonnes non valorisées
            .id_filiale = 0
            .annule = False
            .id_societe_mere = 0
            .id_societe_filiale = 0
            .pourcentage = 0
            .id_relation = 0
        End With
    End Sub
    Public Function Fill_Detail_Filiale(ByVal ds As ReflexClient.StorageArea.dsFiliale0, _
                                        ByVal p_id_Filiale As Integer) As Boolean
        With _DataAdapter_Detail
            ' Valorisation des parametres
            .SelectParameters("@id_filiale") = p_id_Filiale
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Filiale")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' Update_Detail_Filiale pushes the dataset's pending changes through the commands built in
    ''' f_Initialiser_Adapter_Detail.
    ''' </summary>
    Public Function Update_Detail_Filiale(ByVal ds As ReflexClient.StorageArea.dsFiliale0) As Boolean
        With _DataAdapter_Detail
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Filiale")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    Public Function Fill_Liste_Filiale(ByVal ds As ReflexClient.StorageArea.dsFiliale1, _
                                       ByVal p_Id_Societe As Integer) As Boolean
        With _DataAdapter_Liste
            .SelectParameters("@id_societe") = p_Id_Societe
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Filiale")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' p_value is a Byte, so the stored percentage is limited to 0–255. Both values are formatted
    ''' straight into the command text.
    ''' </summary>
    Public Function Update_Pourcentage(ByVal p_id_filiale As Integer, _
                                       ByVal p_value As Byte) As Boolean
        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        With DataCmd
            .CommandText = "UPDATE crmd_filiale SET pourcentage = " & p_value.ToString & " WHERE id_filiale = " & p_id_filiale.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Update_Pourcentage")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' Remove_Filiale does not delete the row. It sets annule = 1, which removes the link from the
    ''' list, the counts and the capitalisation sum, since each of those queries filters on annule =
    ''' 0.
    ''' </summary>
    Public Function Remove_Filiale(ByVal p_id_filiale As Integer) As Boolean

        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        With DataCmd
            .CommandText = "UPDATE crmd_filiale SET annule = 1 WHERE id_filiale = " & p_id_filiale.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Remove_Filiale")
                Return False
            Else
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' Returns True whether or not a match exists. When nothing matches, Result_Id stays at the 0
    ''' set by f_Raz_Result, so callers must test Result_Id rather than the return value.
    ''' </summary>
    Public Function GetId_ByIdSociete(ByVal Id_Societe_Mere As Integer, _
                                      ByVal Id_Societe_Filiale As Integer, _
                                      ByVal Id_Relation As Integer) As Boolean

        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd

            .CommandText = "SELECT id_filiale FROM crmd_filiale WHERE id_societe_mere = " & Id_Societe_Mere.ToString _
                         & "   AND id_societe_filiale = " & Id_Societe_Filiale.ToString _
                         & "   AND id_relation = " & Id_Relation.ToString _
                         & "   AND annule = 0"

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "GetId_ByIdSociete")
                Return False
            Else
                If .NotFound Then
                    Return True
                Else
                    _Result_Id = .Result
                    Return True
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' Sums pourcentage over the non-cancelled links that have id_relation = 0 and point at the
    ''' given subsidiary. For example, rows of 30 and 45 give Result_Capitalisation = 75.
    ''' </summary>
    Public Function GetCapitalisation(ByVal Id_Societe_Filiale As Integer) As Boolean

        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd

            .CommandText = "SELECT SUM(pourcentage) FROM crmd_filiale WHERE id_societe_filiale = " & Id_Societe_Filiale.ToString _
                         & "   AND id_relation = 0" _
                         & "   AND annule = 0"

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "GetId_BySociete")
                Return False
            Else
                ' SUM over no matching rows yields NULL, which leaves Result_Capitalisation at 0
                ' instead of failing the Integer assignment.
                If IsDBNull(.Result) Then
                    Return True
                Else
                    _Result_Capitalisation = .Result
                    Return True
                End If
            End If
        End With

    End Function
    Public Function Count_ByIdSocieteMere(ByVal id_Societe_Mere As Integer) As Boolean

        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd

            ' count(*) always returns one row, so, unlike GetId_ByIdSociete, there is no NotFound
            ' branch here.
            .CommandText = "SELECT count(*) FROM crmd_filiale WHERE id_societe_mere = " & id_Societe_Mere.ToString _
                         & "   AND annule = 0"

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_ByIdSocieteMere")
                Return False
            Else
                _Result_Count = .Result
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' Counts the non-cancelled links in which the company is the subsidiary, the mirror of
    ''' Count_ByIdSocieteMere.
    ''' </summary>
    Public Function Count_ByIdSocieteFiliale(ByVal id_Societe_Filiale As Integer) As Boolean

        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd

            .CommandText = "SELECT count(*) FROM crmd_filiale WHERE id_societe_filiale = " & id_Societe_Filiale.ToString _
                         & "   AND annule = 0"

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_ByIdSocieteFiliale")
                Return False
            Else
                _Result_Count = .Result
                Return True
            End If
        End With

    End Function
End Class
'**************************************
Public Class claDataGenerique
    '**************************************
    Private _DataObjectProvider As claDataObjectProvider
    Private _DataAdapter_Liste As claDataAdapter
    Private _Id_env As Integer = 0
    ''' <summary>
    ''' Holds the table name that Initialiser_Adapter_Liste was built for. Fill_Liste and
    ''' Update_Liste compare it with ds.Tables(0).TableName before using the adapter.
    ''' </summary>
    Private _Nom_table_Liste As String = ""
    ''' <summary>
    ''' Holds the name of the first column of the dataset's first table, which serves as the key in
    ''' the generated SQL.
    ''' </summary>
    Private _Nom_cle As String = ""
    ''' <summary>
    ''' VoirAnnules is read only while Initialiser_Adapter_Liste builds the SQL, so it must be set
    ''' before that call to have any effect.
    ''' </summary>
    Private _VoirAnnules As Boolean = False

    Private _ErrorMsg As String = ""
    Private _Result_Count As Integer = 0
    Sub New(ByVal p_Id_env As Integer)
        Me.New(p_Id_env, 1)
    End Sub
    ''' <summary>
    ''' Same connection choice as in claDataFiliale. An invalid number raises from the constructor.
    ''' </summary>
    Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)
        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        _Id_env = p_Id_env
    End Sub
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property
    Public Property VoirAnnules() As Boolean
        Get
            Return _VoirAnnules
        End Get
        Set(ByVal Value As Boolean)
            _VoirAnnules = Value
        End Set
    End Property

    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataGenerique / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    Private Sub f_Raz_Result()
        _ErrorMsg = ""
        _Result_Count = 0
    End Sub
    '
    ' ************************************************************************************************
    ' Partie Des Fonctions De Gestion Générique Des Tables De Reference (sauf les tables de structure)
    ' ************************************************************************************************
    '

    '
    ' ****************
    ' Fonctions locales
    ' ****************
    '
    Public Sub Initialiser_Adapter_Liste(ByVal ds As DataSet, ByVal p_nom_table As String)
        ' Builds a generic adapter from the schema of ds.Tables(0). The first column becomes the
        ' key for insert, update and delete. Every other column becomes a write parameter, except
        ' id_env and annule, which add select filters instead.
        Dim Col As DataColumn
        Dim first_time As Boolean = True
        Dim set_where As Boolean = False
        Dim W_PrimaryKeyTable(1) As DataColumn

        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter
        _Nom_table_Liste = p_nom_table
        _Nom_cle = ""

        Dim DataTable_a_charger As DataTable

        With _DataAdapter_Liste
            ' SelectText
            .SelectText = "SELECT * FROM " & p_nom_table
            .AddTableMappings(p_nom_table)

            ' A non-zero table count converts to True. With no tables, only the select text and
            ' table mapping exist, and BuildWriteCommands is not called.
            If ds.Tables.Count Then
                DataTable_a_charger = ds.Tables(0)
                For Each Col In DataTable_a_charger.Columns
                    If first_time Then
                        first_time = False
                        _Nom_cle = Col.ColumnName
                        ' Insert
                        .AddInsertParameter("@" & Col.ColumnName, Col.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(Col))
                        ' Update
                        .AddWhereParameter("@" & Col.ColumnName, Col.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(Col))
                        ' DeleteText
                        .DeleteText = "DELETE FROM " & p_nom_table & " WHERE " & Col.ColumnName & " = @" & Col.ColumnName
                        .AddDeleteParameter("@" & Col.ColumnName, Col.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(Col))
                        ' For tables whose names start with crmd or crmp, the key column is also
                        ' marked unique and made the dataset table's primary key.
                        If (p_nom_table.StartsWith("crmd") OrElse p_nom_table.StartsWith("crmp")) _
                        Then
                            Col.Unique = True
                            W_PrimaryKeyTable(0) = Col
                            ds.Tables(0).PrimaryKey = W_PrimaryKeyTable
                        End If
                    Else
                        ' With a non-negative environment, the select keeps rows of this
                        ' environment plus rows whose key is 0. For example, with key id_pays and
                        ' env 3 the clause is "(id_pays  = 0 or id_env = 3)". id_env is registered
                        ' as an insert parameter only. A negative environment sends id_env to the
                        ' generic write-parameter branch with no filter.
                        If Col.ColumnName.ToLower = "id_env" AndAlso _Id_env >= 0 Then
                            ' set_where makes the first added condition start with WHERE and any
                            ' later one with AND.
                            If set_where Then
                                .SelectText &= " AND "
                            Else
                                .SelectText &= " WHERE "
                                set_where = True
                            End If
                            .SelectText &= "(" & _Nom_cle & _
                                           "  = 0 or id_env = " & _Id_env & ")"
                            .AddInsertParameter("@id_env", "id_env", eDataType.Integer)
                        ElseIf (Col.ColumnName.ToLower = "annule") AndAlso (Not _VoirAnnules) Then
                            If set_where Then
                                .SelectText &= " AND "
                            Else
                                .SelectText &= " WHERE "
                                set_where = True
                            End If
                            .SelectText &= "annule = 0"
                            .AddWriteParameter("@annule", "annule", eDataType.Boolean)
                        Else
                            .AddWriteParameter("@" & Col.ColumnName, Col.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(Col))
                        End If
                    End If
                Next Col
                ' BuildCommands
                .BuildWriteCommands()
            End If
        End With
    End Sub

    ' Description : 
    '  - Ajoute ORDER BY avec la 1ere colonne qui commence par ""p_nom_colonne""
    Public Sub Ajouter_Orderby_Adapter_Liste(ByVal ds As DataSet, ByVal p_nom_colonne As String)
        ' Ajouter_Orderby_Adapter_Liste must follow Initialiser_Adapter_Liste, because it appends
        ' to that adapter's select text. Each call appends another ORDER BY.
        Dim Col As DataColumn
        Dim DataTable_a_charger As DataTable

        With _DataAdapter_Liste
            If ds.Tables.Count Then
                DataTable_a_charger = ds.Tables(0)
                For Each Col In DataTable_a_charger.Columns
                    ' Only the column name is lowered, so p_nom_colonne must be given in lower
                    ' case. For example, "num" matches a column named "Num_Ordre". The first match
                    ' in column order wins, and with no match the text is unchanged.
                    If Col.ColumnName.ToLower.StartsWith(p_nom_colonne) Then
                        .SelectText &= " ORDER BY " & Col.ColumnName
                        Exit For
                    End If
                Next Col
            End If
        End With
    End Sub

    Public Function Fill_Liste(ByVal ds As System.Data.DataSet) As Boolean
        ' Each check raises through f_Catch_Error, which throws, so Fill is reached only for a
        ' non-null dataset whose first table is the one the adapter was built for.
        If ds Is Nothing Then
            f_Catch_Error("Dataset non créé", "Fill_Liste")
        ElseIf ds.Tables.Count = 0 Then
            f_Catch_Error("Aucune table dans le dataset", "Fill_Liste")
        ElseIf ds.Tables(0).TableName <> _Nom_table_Liste Then
            f_Catch_Error("Le DataAdapter n'est pas initialisé pour ce dataset", "Fill_Liste")
        End If
        With _DataAdapter_Liste
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste")
                Return False
            Else
                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' Applies the same three checks as Fill_Liste before writing through the commands generated in
    ''' Initialiser_Adapter_Liste.
    ''' </summary>
    Public Function Update_Liste(ByVal ds As System.Data.DataSet) As Boolean
        If ds Is Nothing Then
            f_Catch_Error("Dataset non créé", "Fill_Liste")
        ElseIf ds.Tables.Count = 0 Then
            f_Catch_Error("Aucune table dans le dataset", "Fill_Liste")
        ElseIf ds.Tables(0).TableName <> _Nom_table_Liste Then
            f_Catch_Error("Le DataAdapter n'est pas initialisé pour ce dataset", "Fill_Liste")
        End If
        With _DataAdapter_Liste
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste")
                Return False
            Else
                Return True
            End If
        End With
    End Function

    '
    ' **********************
    ' Fonctions de chargement général des tables du SI ReflexCRM
    ' **********************
    '
    Public Function Fill_Liste_Rapide_avec_Env(ByVal ds As System.Data.DataSet, ByVal p_nom_table As String, ByVal p_nom_cle As String) As Boolean
        ' Builds a throwaway fill adapter for each call. The table must have id_env, annule and
        ' num_ordre columns, and p_nom_cle names its key so that key-0 rows are shared across
        ' environments.
        Dim DataAdapter As claDataAdapter = _DataObjectProvider.NewFillAdapter

        With DataAdapter
            ' SelectText
            .SelectText = "SELECT * FROM " & p_nom_table _
                        & " WHERE (" & p_nom_cle & " = 0 or id_env = " & _Id_env & ")" _
                        & " AND annule = 0 ORDER BY num_ordre"
            .AddTableMappings(p_nom_table)
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Rapide_avec_env")
                Return False
            Else
                Return True
            End If
        End With

    End Function
    ''' <summary>
    ''' Same as the environment variant but filters only on annule, for tables without id_env.
    ''' </summary>
    Public Function Fill_Liste_Rapide_sans_Env(ByVal ds As System.Data.DataSet, ByVal p_nom_table As String) As Boolean
        Dim DataAdapter As claDataAdapter = _DataObjectProvider.NewDataAdapter

        With DataAdapter
            ' SelectText
            .SelectText = "SELECT * FROM " & p_nom_table _
                        & " WHERE annule = 0 ORDER BY num_ordre"
            .AddTableMappings(p_nom_table)
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Rapide_sans_env")
                Return False
            Else
                Return True
            End If
        End With

    End Function

    Public Function Fill_Liste_CodeLibelle(ByVal ds As System.Data.DataSet, _
                                           ByVal p_nom_table As String, _
                                           ByVal p_Filtre As String) As Boolean
        Dim Is_table_env As Boolean
        ' Is_table_env is passed to Get_PrimaryKeyTable and then decides whether the id_env filter
        ' is added below.
        Dim NomZone As String = ReflexClient.StorageArea.claTables.Get_PrimaryKeyTable(p_nom_table, Is_table_env)
        Dim DataAdapter As claDataAdapter = _DataObjectProvider.NewFillAdapter
        ' Drops the first five characters of the table name to form the column stem. For example,
        ' "crmp_pays" gives "pays", which selects id_pays AS code and lib_pays AS libelle. A name
        ' shorter than five characters makes Substring throw.
        Dim short_nom As String = p_nom_table.Substring(5)

        f_Raz_Result()

        With DataAdapter
            ' SelectText
            .SelectText = "SELECT id_" & short_nom & " AS code, lib_" & short_nom & " AS libelle" _
                        & " FROM " & p_nom_table _
                        & " WHERE id_" & short_nom & " > 0 AND annule = 0 "
            If Is_table_env Then
                .SelectText &= " AND id_env = " & _Id_env.ToString
            End If
            If Not String.IsNullOrEmpty(p_Filtre) Then
                ' p_Filtre is appended as a raw SQL condition, so it must be valid SQL for this
                ' table.
                .SelectText &= " AND " & p_Filtre
            End If
            .SelectText &= " ORDER BY lib_" & short_nom
            .AddTableMappings(p_nom_table)
            If Not .Fill(ds) Then
                ' The select text is added to the error message, so the failing query can be seen.
                f_Catch_Error(.ErrorMsg & vbCrLf & .SelectText, "Fill_Liste_CodeLibelle")
                Return False
            Else
                Return True
            End If
        End With

    End Function
    ''' <summary>
    ''' Counts every row of the table, cancelled ones included. Result_Count is reset to 0 first and
    ''' stays 0 if NotFound is reported.
    ''' </summary>
    Public Function Count_NbEnr_Table(ByVal p_nom_table As String) As Boolean

        f_Raz_Result()
        Dim DataCmd As claDataCommand = _DataObjectProvider.NewDataCommand

        With DataCmd
            .CommandText = "SELECT count(*) FROM " & p_nom_table

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnr_Table")
                Return False
            Else
                If .NotFound Then
                    Return True
                Else
                    _Result_Count = .Result
                    Return True
                End If
            End If
        End With
    End Function
End Class
