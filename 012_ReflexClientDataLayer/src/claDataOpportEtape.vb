' Reads and writes the sales stages of an opportunity, and the stage lists of sales scenarios,
' through the Calrevo data layer. The constructor picks one of two global connections and builds
' five reusable adapters, whose query text is fixed once and whose select parameters are set on
' each Fill call. Other methods build their commands or adapters on each call, putting ids and the
' environment id directly into the SQL text. On failure every public method goes through
' f_Catch_Error, which stores a message in ErrorMsg and raises an error, so callers see an
' exception rather than a False result. Get_Next_Etape_vente returns its data through the Result_
' properties.
Imports ReflexClient.StorageArea

Public Class claDataOpportEtape
    ''' <summary>
    ''' Set by the constructor for connection 1 or 2, and used to create every adapter, command and
    ''' reader in the class.
    ''' </summary>
    Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider
    ''' <summary>
    ''' These five adapters are created once in the constructor and then reused by the Fill and
    ''' Update methods.
    ''' </summary>
    Private _DataAdapter_Liste As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Liste_Etape_vente As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Detail As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Detail_by_id_etape_vente As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Etape_courante As Calrevo.Data.claDataAdapter
    Private _DataCommand_Update_Ordre As Calrevo.Data.claDataCommand
    ''' <summary>
    ''' Environment id, used to filter queries and to set id_env on new rows; it is fixed for the
    ''' life of the instance.
    ''' </summary>
    Private _Id_env As Integer

    ''' <summary>
    ''' Output of Get_Next_Etape_vente; f_Raz_Result sets them back to zero or an empty string
    ''' before each lookup.
    ''' </summary>
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    Private _Result_Nb_jours_echeance As Integer
    '-------------------
    ' Gestion des erreurs
    Private _ErrorMsg As String = ""
    '------------------------------------------------------------
    ' New, connexions
    Public Sub New(ByVal p_Id_env As Integer)
        ' Uses connection 1 by default.
        Me.New(p_Id_env, 1)
    End Sub
    '------------------------------------------------------------
    ' New
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)

        ' Selection de la connexion
        Select Case p_num_connexion
            Case 1
                ' Only 1 and 2 are accepted, and each picks its own global connection.
                Me._DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx1)
            Case 2
                Me._DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx2)
            Case Else
                ' f_Catch_Error raises, so a bad connection number makes the constructor throw
                ' before any adapter is built.
                Me.f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        ' This must come before the adapter setup, because f_Initialiser_Adapter_Liste_Etape_vente
        ' puts _Id_env into its SQL text.
        Me._Id_env = p_Id_env
        ' The provider has to be set before these calls, since each one asks it for a new adapter.
        Me.f_Initialiser_Adapter_Liste()
        Me.f_Initialiser_Adapter_Liste_Etape_vente()
        Me.f_Initialiser_Adapter_Detail()
        Me.f_Initialiser_Adapter_Etape_courante()
        Me.f_Initialiser_Adapter_Detail_By_id_etape_vente()

    End Sub
    '------------------------------------------------------------
    ' Proprietes
    Public ReadOnly Property Result_Id() As Integer
        Get
            Return Me._Result_Id
        End Get
    End Property
    Public ReadOnly Property Result_Libelle() As String
        Get
            Return Me._Result_Libelle
        End Get
    End Property
    Public ReadOnly Property Result_Count() As Integer
        Get
            Return Me._Result_Count
        End Get
    End Property
    Public ReadOnly Property Result_Nb_jours_echeance() As Integer
        Get
            Return Me._Result_Nb_jours_echeance
        End Get
    End Property
    ''' <summary>
    ''' Holds the last error text plus the phase, and stays set until the next call to
    ''' Get_Next_Etape_vente.
    ''' </summary>
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property
    '-----------------------------------------------------------------------------------------------------------
    ' Gestion des erreurs
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        ' Adds the class name and the calling phase to the message, for example
        ' "Fill_Liste_Etape_vente", so the failing step can be found.
        Me._ErrorMsg = p_ErrorMsg & vbCrLf & _
                       "Phase   : " & "ClaDataOpportEtape" & " / " & p_ErrorPhase
        ' Raises the error with the phase as its source, so control leaves the caller here and any
        ' Return False that follows is skipped.
        Err.Raise(-2147220991, p_ErrorPhase, Me._ErrorMsg)
    End Sub
    '-----------------------------------------------------------------------------------------------------------
    Private Sub f_Raz_Result()
        ' Clears the outputs and ErrorMsg, so a failed or empty lookup never returns data left
        ' from an earlier call.
        Me._Result_Id = 0
        Me._Result_Libelle = ""
        Me._Result_Count = 0
        Me._Result_Nb_jours_echeance = 0
        Me._ErrorMsg = ""
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------
    ' Initialisations
    Private Sub f_Initialiser_Adapter_Liste()
        ' Lists all the stage rows of one opportunity, each joined to its stage definition to get
        ' the order, label and due-day count.
        Me._DataAdapter_Liste = _DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste
            .SelectText = "SELECT op.id_opport_etape, op.montant, op.probabilite, op.montant_pondere"
            .SelectText &= ", op.date_sign_prevue, op.date_deb_etape, op.date_echean_etape, op.memo_etape, op.id_etape_vente"
            .SelectText &= ", ev.num_ordre, ev.lib_etape_vente, ev.nb_jours_echeance"
            .SelectText &= " FROM crmd_opport_etape op"
            .SelectText &= " JOIN crmp_etape_vente ev ON op.id_etape_vente = ev.id_etape_vente"
            .SelectText &= " WHERE op.id_opport = @id_opport"
            ' Sorting by the stage order number gives the rows in the order of the sales process,
            ' not in insertion order.
            .SelectText &= " ORDER BY ev.num_ordre"
            .AddSelectParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)
            .AddTableMappings("crmd_opport_etape")
        End With
    End Sub
    '-------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Liste_Etape_vente()
        Me._DataAdapter_Liste_Etape_vente = _DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste_Etape_vente

            ' Lists the stages defined for one scenario, in no set order, and filters by
            ' environment on the scenario detail rows.
            .SelectText = "SELECT sd.id_etape_vente, ev.num_ordre, ev.lib_etape_vente, ev.nb_jours_echeance"
            .SelectText &= " FROM crmp_scenario_det sd"
            .SelectText &= " JOIN crmp_etape_vente ev ON sd.id_etape_vente = ev.id_etape_vente "
            .SelectText &= " WHERE sd.id_scenario_vente = @id_scenario_vente"
            ' The environment id becomes part of the query text when the adapter is built, which
            ' is why _Id_env must be set first.
            .SelectText &= "   AND sd.id_env = " & Me._Id_env.ToString
            .AddSelectParameter("@id_scenario_vente", "id_scenario_vente", Calrevo.Data.eDataType.Integer, False)
            ' The rows go into the crmd_opport_etape table of the dataset, even though they come
            ' from the scenario and stage tables.
            .AddTableMappings("crmd_opport_etape")
        End With
    End Sub
    '-------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Detail()
        ' The only adapter in the class that can write opportunity stages: it reads one row by id
        ' and is set up for Update_Detail_opport_etape.
        Me._DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Detail
            .AddTableMappings("crmd_opport_etape")
            .AddSelectParameter("@id_opport_etape", "id_opport_etape", Calrevo.Data.eDataType.Integer, False)

            .SelectText = "SELECT id_opport_etape, id_env, id_opport, id_etape_vente, annule"
            .SelectText &= ", date_deb_etape, date_echean_etape, montant, probabilite"
            .SelectText &= ", montant_pondere, date_sign_prevue, memo_etape"
            .SelectText &= ", indicateur, indicateur_pondere"
            .SelectText &= " FROM crmd_opport_etape"
            .SelectText &= " WHERE id_opport_etape = @id_opport_etape "

            ' The editable stage fields, including annule, are registered as write parameters.
            .AddWriteParameter("@annule", "annule", Calrevo.Data.eDataType.Boolean, False)
            .AddWriteParameter("@date_deb_etape", "date_deb_etape", Calrevo.Data.eDataType.Date, False)
            .AddWriteParameter("@date_echean_etape", "date_echean_etape", Calrevo.Data.eDataType.Date, False)
            .AddWriteParameter("@montant", "montant", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@probabilite", "probabilite", Calrevo.Data.eDataType.SmallInt, False)
            .AddWriteParameter("@montant_pondere", "montant_pondere", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@date_sign_prevue", "date_sign_prevue", Calrevo.Data.eDataType.Date, False)
            .AddWriteParameter("@memo_etape", "memo_etape", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@indicateur", "indicateur", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@indicateur_pondere", "indicateur_pondere", Calrevo.Data.eDataType.Integer, False)

            ' The key and owner columns are registered only as insert parameters, so they are
            ' supplied when a row is created.
            .AddInsertParameter("@id_opport_etape", "id_opport_etape", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_etape_vente", "id_etape_vente", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.SmallInt, False)

            ' id_opport_etape identifies the row to change.
            .AddWhereParameter("@id_opport_etape", "id_opport_etape", Calrevo.Data.eDataType.Integer, False)

            ' Called after all parameters are registered, so the built commands include every one
            ' of them.
            .BuildWriteCommands()
        End With
    End Sub
    '-------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Detail_By_id_etape_vente()
        ' Fetches the stage row of one opportunity for one given stage; no write commands are
        ' built, so this adapter is only used to Fill.
        Me._DataAdapter_Detail_by_id_etape_vente = _DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Detail_by_id_etape_vente
            .AddTableMappings("crmd_opport_etape")
            .AddSelectParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)
            .AddSelectParameter("@id_etape_vente", "id_etape_vente", Calrevo.Data.eDataType.Integer, False)

            .SelectText = "SELECT id_opport_etape, id_env, id_opport, id_etape_vente, annule"
            .SelectText &= ", date_deb_etape, date_echean_etape, montant, probabilite"
            .SelectText &= ", montant_pondere, date_sign_prevue, memo_etape"
            .SelectText &= ", indicateur, indicateur_pondere"
            .SelectText &= " FROM crmd_opport_etape"
            .SelectText &= " WHERE id_opport = @id_opport "
            .SelectText &= " AND id_etape_vente = @id_etape_vente "
        End With
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Etape_courante()
        ' Fetches the stage row that matches the opportunity's current stage, as recorded in
        ' crmd_opport_info.
        Me._DataAdapter_Etape_courante = _DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Etape_courante
            .AddTableMappings("crmd_opport_etape")
            .AddSelectParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)

            .SelectText = "SELECT et.id_opport_etape, et.montant, et.probabilite, et.montant_pondere"
            .SelectText &= ", et.date_sign_prevue, et.date_deb_etape, et.memo_etape"
            .SelectText &= ", ev.id_etape_vente, ev.num_ordre, ev.lib_etape_vente"
            .SelectText &= ", indicateur, indicateur_pondere"

            .SelectText &= " FROM crmd_opport_info op"
            .SelectText &= " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            ' The join needs both the opportunity and the stage to match, so a current stage with
            ' no crmd_opport_etape row returns nothing.
            .SelectText &= " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText &= "                           AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText &= " WHERE op.id_opport = @id_opport"
        End With
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------
    ' Fonctions
    Public Sub Init_Row_opport_etape(ByVal Row As dsOpportEtape0.crmd_opport_etapeRow)
        With Row
            ' CByte throws an overflow error if the environment id is outside 0 to 255.
            .id_env = CByte(Me._Id_env)
            .id_opport_etape = 0
            .id_opport = 0
            .annule = False
            .id_etape_vente = 0

            ' A new stage starts today, with no due date and no planned signature date.
            .date_deb_etape = Today
            .Setdate_echean_etapeNull()
            .montant = 0
            ' The default probability of a new stage is 10; the amounts start at zero.
            .probabilite = 10
            .montant_pondere = 0
            .Setdate_sign_prevueNull()
            .memo_etape = ""

            .indicateur = 0
            .indicateur_pondere = 0
        End With
    End Sub
    '------------------------------------------------------------
    Public Function Fill_Detail_opport_etape(ByVal ds As dsOpportEtape0, ByVal p_id_opport_etape As Integer) As Boolean
        With Me._DataAdapter_Detail
            ' The adapter is shared, so each call replaces the parameter value left by the
            ' previous call.
            .SelectParameters("@id_opport_etape") = p_id_opport_etape
            ' Fill returns False on failure, and the adapter's own message is passed on to
            ' f_Catch_Error.
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_opport_etape")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Fill_Detail_opport_etape_By_id_etape_vente(ByVal ds As dsOpportEtape0, ByVal p_Id_Opport As Integer, ByVal p_id_etape_vente As Integer) As Boolean
        With Me._DataAdapter_Detail_by_id_etape_vente
            ' Both parameters are set on every call, so a row is found only if the opportunity and
            ' the stage both match.
            .SelectParameters("@id_opport") = p_Id_Opport
            .SelectParameters("@id_etape_vente") = p_id_etape_vente
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_opport_etape_By_id_etape_vente")
                Return False
            End If
        End With
        Return True
    End Function
    '-------------------------------------------------------------------
    Public Function Fill_Detail_Etape_courante(ByVal ds As dsOpportEtape1, ByVal p_Id_Opport As Integer) As Boolean
        With Me._DataAdapter_Etape_courante
            ' Fills dsOpportEtape1 instead of dsOpportEtape0, because this query also returns
            ' stage definition columns.
            .SelectParameters("@id_opport") = p_Id_Opport
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Etape_courante")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Update_Detail_opport_etape(ByVal ds As dsOpportEtape0) As Boolean
        With Me._DataAdapter_Detail
            ' Writes the changes in ds through the commands built in f_Initialiser_Adapter_Detail.
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_opport_etape")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Fill_Liste_Opport_etape(ByVal ds As dsOpportEtape1, ByVal p_id_opport As Integer) As Boolean
        With Me._DataAdapter_Liste
            ' Returns an empty list if the opportunity has no stages; this is not treated as an
            ' error.
            .SelectParameters("@id_opport") = p_id_opport
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Opport_etape")
                Return False
            End If
        End With
        Return True
    End Function
    '-------------------------------------------------------------------
    Public Function Fill_Liste_Etape_vente(ByVal ds As dsOpportEtape1, ByVal p_id_scenario_vente As Integer) As Boolean
        With Me._DataAdapter_Liste_Etape_vente
            ' The environment filter is already in the SQL text, so only the scenario id is set
            ' here.
            .SelectParameters("@id_scenario_vente") = p_id_scenario_vente
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Etape_vente")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Remove_opport_etape(ByVal p_id_opport_etape As Integer) As Boolean
        With _DataObjectProvider.NewDataCommand
            ' A soft delete: the row stays in the table and only annule is set.
            ' Delete_Opport_Etape_ById removes the row itself.
            .CommandText = "UPDATE crmd_opport_etape SET annule = 1 WHERE id_opport_etape = " & p_id_opport_etape.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Remove_opport_etape")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Fill_Detail_Etape_Max(ByVal ds As dsOpportEtape0, ByVal p_id_opport As Integer) As Boolean
        'recupere la plus grosse etape enregistre dans crmd_opport_etape
        Dim Cmd As Calrevo.Data.claDataCommand
        Dim adpt As Calrevo.Data.claDataAdapter

        Dim id_etape_max As Integer
        ' Step one finds the highest stage order number reached by the opportunity in this
        ' environment.
        Cmd = Me._DataObjectProvider.NewDataCommand

        With Cmd
            .CommandText = "SELECT MAX(ev.num_ordre)"
            .CommandText &= " FROM crmp_etape_vente ev"
            .CommandText &= " JOIN crmd_opport_etape op ON ev.id_etape_vente = op.id_etape_vente"
            .CommandText &= " WHERE op.id_opport = " & p_id_opport.ToString
            ' Stages with no start date are skipped. For example, with stages at orders 10, 20 and
            ' 30 where 30 has no start date, the maximum is 20.
            .CommandText &= " AND op.date_deb_etape IS NOT NULL"
            .CommandText &= " AND ev.id_env = " & Me._Id_env.ToString
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Etape_Max_1")
                Return False
            End If
            ' If no stage has started, MAX returns NULL and the method returns True without adding
            ' any row to ds.
            If IsDBNull(.Result) Then
                Return True
            End If
            id_etape_max = CInt(.Result)
        End With

        ' Step two loads the opportunity's stage rows whose order number equals the maximum; if
        ' several stages share that number, all of them are loaded.
        adpt = Me._DataObjectProvider.NewDataAdapter
        With adpt
            .SelectText = "SELECT op.id_opport_etape, op.id_env, op.id_opport, op.id_etape_vente, op.annule"
            .SelectText &= ", op.date_deb_etape, op.montant, op.probabilite"
            .SelectText &= ", op.montant_pondere, op.date_sign_prevue, op.memo_etape"
            .SelectText &= ", op.indicateur, op.indicateur_pondere"
            .SelectText &= " FROM crmp_etape_vente ev"
            .SelectText &= " JOIN crmd_opport_etape op ON ev.id_etape_vente = op.id_etape_vente"
            ' The value read in step one is put into the query text, so the two steps must run in
            ' this order.
            .SelectText &= " WHERE ev.num_ordre = " & id_etape_max.ToString
            .SelectText &= "   AND op.id_opport = " & p_id_opport.ToString
            .SelectText &= " AND ev.id_env = " & Me._Id_env.ToString
            .AddTableMappings("crmd_opport_etape")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Max_2")
                Return False
            End If
        End With
        Return True
    End Function
    '------------------------------------------------------------
    Public Function Get_Next_Etape_vente(ByVal p_Id_Scenario_vente As Integer, ByVal p_Num_Etape_vente As Integer) As Boolean
        Dim reader As Calrevo.Data.claDataReader
        Dim _Result As Boolean = False
        reader = _DataObjectProvider.NewDataReader
        ' Outputs are reset first, so a False result leaves Result_Id at 0 and Result_Libelle
        ' empty.
        f_Raz_Result()

        With reader
            .CommandText = "SELECT ev.id_etape_vente, ev.lib_etape_vente, ev.nb_jours_echeance"
            .CommandText &= " FROM crmp_etape_vente ev"
            .CommandText &= " JOIN crmp_scenario_det sd ON ev.id_etape_vente = sd.id_etape_vente"
            .CommandText &= " WHERE sd.id_scenario_vente = " & p_Id_Scenario_vente.ToString
            ' Only the first row is read, so the result is the lowest order number above the given
            ' one. With orders 10, 20 and 30 and an input of 20, the result is the stage at 30;
            ' with an input of 30, the method returns False.
            .CommandText &= " AND ev.num_ordre > " & p_Num_Etape_vente.ToString
            .CommandText &= " AND ev.id_env = " & Me._Id_env.ToString
            .CommandText &= " ORDER BY ev.num_ordre"

            Try
                If Not .ExecuteReader Then
                    f_Catch_Error(.ErrorMsg, "Get_Next_Etape_vente")
                Else
                    ' If there are no rows, _Result stays False and the outputs stay at the values
                    ' set by f_Raz_Result.
                    If .HasRows Then
                        .Read()
                        Me._Result_Id = .GetInt32(0)
                        Me._Result_Libelle = .GetString(1)
                        ' The due-day column is read with GetInt16, so it is taken as a 16-bit
                        ' value.
                        Me._Result_Nb_jours_echeance = .GetInt16(2)
                        _Result = True
                    End If
                End If
            Finally
                ' The reader is closed in every case, including when f_Catch_Error raises.
                .Close()
            End Try
        End With
        Return _Result

    End Function

    ''' <summary>
    ''' Lists the environment's stages that are not yet in the scenario, ordered by stage number, so
    ''' that a stage can be chosen for it.
    ''' </summary>
    Public Function Fill_Liste_EtapeDispo_ByScenario(ByVal ds As dsEtapeVente0, ByVal p_Id_Scenario_vente As Integer, ByVal p_Id_Etape_Origine As Integer) As Boolean
        Dim adpt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter

        With adpt
            .SelectText = "SELECT * FROM crmp_etape_vente"
            .SelectText &= " WHERE ( id_etape_vente NOT IN"
            .SelectText &= " (SELECT id_etape_vente FROM crmp_scenario_det"
            .SelectText &= " WHERE id_scenario_vente = " & p_Id_Scenario_vente.ToString
            .SelectText &= "   AND id_env = " & Me._Id_env.ToString & ")"
            ' The origin stage is added back even though it is already in the scenario. For
            ' example, with stages 1 to 4, a scenario holding 2 and 3, and origin 3, the list is
            ' 1, 3 and 4.
            .SelectText &= " OR id_etape_vente = " & p_Id_Etape_Origine.ToString & " ) "
            .SelectText &= " AND id_env = " & Me._Id_env.ToString
            .SelectText &= " ORDER BY num_ordre"
            .AddTableMappings("crmp_etape_vente")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_EtapeDispo_ByScenario")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Loads the detail rows of a scenario, each with its stage label and order number, sorted by
    ''' that order number.
    ''' </summary>
    Public Function Fill_Liste_ScenarioDet_ByScenario(ByVal ds As dsScenarioDet1, ByVal p_Id_Scenario_vente As Integer) As Boolean

        Dim adpt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter

        With adpt
            .SelectText = "SELECT sd.id_scenario_detail, sd.id_env, sd.id_scenario_vente,"
            .SelectText &= " sd.id_etape_vente, ev.lib_etape_vente, ev.num_ordre"
            .SelectText &= " FROM crmp_scenario_det sd"
            .SelectText &= " JOIN crmp_etape_vente ev ON sd.id_etape_vente = ev.id_etape_vente"
            .SelectText &= " WHERE sd.id_scenario_vente = " & p_Id_Scenario_vente.ToString
            .SelectText &= "   AND sd.id_env = " & Me._Id_env.ToString
            .SelectText &= " ORDER BY ev.num_ordre"
            .AddTableMappings("crmp_scenario_det")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_ScenarioDet_ByScenario")
                Return False
            End If
        End With
        Return True

    End Function

    ''' <summary>
    ''' Builds a new adapter on each call to save inserts, changes and deletions of the scenario's
    ''' detail rows.
    ''' </summary>
    Public Function Update_Liste_ScenarioDet(ByVal ds As dsScenarioDet1) As Boolean

        Dim adpt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter

        With adpt
            .AddTableMappings("crmp_scenario_det")
            .AddWriteParameter("@id_etape_vente", "id_etape_vente", Calrevo.Data.eDataType.Integer, False)

            ' The detail id, scenario and environment are set only on insert; on update, only the
            ' stage id can change.
            .AddInsertParameter("@id_scenario_detail", "id_scenario_detail", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_scenario_vente", "id_scenario_vente", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.SmallInt, False)

            .AddWhereParameter("@id_scenario_detail", "id_scenario_detail", Calrevo.Data.eDataType.Integer, False)

            .BuildWriteCommands()

            ' The delete command is written out here, with its own parameter, after the other
            ' commands are built.
            .DeleteText = "DELETE FROM crmp_scenario_det WHERE id_scenario_detail = @id_scenario_detail"
            .AddDeleteParameter("@id_scenario_detail", "id_scenario_detail", Calrevo.Data.eDataType.Integer, False)

            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_ScenarioDet")
                Return False
            End If
        End With
        Return True
    End Function

    Public Function Delete_Opport_Etape_ById(ByVal p_id_opport_etape As Integer) As Boolean
        With _DataObjectProvider.NewDataCommand
            ' A hard delete that removes the row, unlike Remove_opport_etape, which only sets
            ' annule.
            .CommandText = "DELETE crmd_opport_etape  WHERE id_opport_etape = " & p_id_opport_etape.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Delete_Opport_Etape_ById")
                Return False
            End If
        End With
        Return True
    End Function
End Class
