' Reads and writes competing-opportunity rows in the crmd_opport_conc table through a provider
' bound to one of two global connections chosen at construction. Two adapters are built lazily on
' first use and then reused: a list adapter that joins company and competition-level names for one
' opportunity, and a detail adapter that loads, inserts and updates a single row. Scalar lookups
' and counts run on fresh commands, clear the shared result fields first, and leave their answer
' in Result_Id or Result_Count for the caller to read afterwards. Every failure goes through
' f_Catch_Error, which stores the message and raises an error.
Imports Calrevo.Data

Imports ReflexClient.[Global]

#Region "Data Class"
''' <summary>
''' Couche ADO.NET:claDataOpportConc
''' </summary>
Public Class claDataOpportConc
#Region "Constructors and finalisation"

    ''' <summary>
    ''' Defaults to connection 1.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Int32)
        Me.New(p_Id_env, 1)
    End Sub

    ''' <summary>
    ''' Only 1 and 2 are accepted; any other number raises before _Id_env is stored.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Int32, ByVal p_num_connexion As Byte)
        MyBase.New()

        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New claDataObjectProvider(g_Cnx1) 'Use default connection string
            Case 2
                _DataObjectProvider = New claDataObjectProvider(g_Cnx2) 'Use default connection string
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env
    End Sub
#End Region

    ''' <summary>
    ''' Source of every adapter and command this class creates, so all of them share the connection
    ''' picked in the constructor.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider

    Private _DataAdapter_Liste As claDataAdapter
    Private _DataAdapter_Detail As claDataAdapter

    Private _Id_env As Int32

    ''' <summary>
    ''' Result slots shared by all lookup methods; each lookup resets them, so they only hold the
    ''' outcome of the most recent call.
    ''' </summary>
    Private _Result_Id As Int32
    Private _Result_Libelle As String
    Private _Result_Count As Int32
    Private _ErrorMsg As String = ""

#Region "Members"

    Public ReadOnly Property Result_Id() As Int32
        Get
            Result_Id = _Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_Libelle() As String
        Get
            Result_Libelle = _Result_Libelle
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Int32
        Get
            Result_Count = _Result_Count
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = _ErrorMsg
        End Get
    End Property

#End Region
#Region "Managing functions"

    ''' <summary>
    ''' Prefixes the class name to the phase, keeps the text in ErrorMsg, then raises it with
    ''' vbObjectError + 513, so the caller receives a raised error rather than a plain return value.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        ' construire l'erreur bloquante
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataOpportConc / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' Called at the start of each scalar query, so a not-found lookup leaves Result_Id at 0 and a
    ''' failed one leaves no value from an earlier call.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""
    End Sub

#End Region


    Private Sub f_Initialiser_Adapter_Liste()

        ' instanciation d'un DataAdapter
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter

        ' instructions SELECT
        With _DataAdapter_Liste
            .SelectText = "SELECT co.id_opport_conc, co.id_opport, co.objet_conc, co.id_societe, co.memo_conc"
            .SelectText &= ", co.montant_eval"
            .SelectText &= ", so.lib_societe, nc.lib_niv_concur, co.annule "
            .SelectText &= " FROM crmd_opport_conc co"

            ' jointures
            .SelectText &= " JOIN crmd_societe so ON co.id_societe = so.id_societe "
            .SelectText &= " JOIN crmp_niv_concur nc ON co.id_niv_concur = nc.id_niv_concur "
            .SelectText &= " WHERE co.id_opport = @id_opport"
            ' Rows marked as cancelled are hidden, which is how Remove_Opport_Conc makes a row
            ' disappear from the list.
            .SelectText &= " AND co.annule = 0"
            ' parametres
            .AddSelectParameter("@id_opport", "id_opport", eDataType.Integer)
            'mapper la table 
            .AddTableMappings("crmd_opport_conc")
        End With
    End Sub

    ''' <summary>
    ''' The same adapter serves Fill_Detail_Opport_Conc and Update_Detail_Opport_Conc, so the write
    ''' setup done here must be complete before either is called.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail()
        ' instanciation d'un dataadapter
        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        'mapper la table 
        _DataAdapter_Detail.AddTableMappings("crmd_opport_conc")

        With _DataAdapter_Detail
            ' spécification de la clé ( param)
            .AddSelectParameter("@id_opport_conc", "id_opport_conc", eDataType.Integer)
            ' spécification du select
            .SelectText = "SELECT * FROM crmd_opport_conc WHERE id_opport_conc = @id_opport_conc "

            ' spécification de colonnes variables 
            ' paramètres de modification éventuelle
            .AddWriteParameter("@annule", "annule", eDataType.Boolean)
            .AddWriteParameter("@objet_conc", "objet_conc", eDataType.String)
            .AddWriteParameter("@id_contact", "id_contact", eDataType.Integer)
            .AddWriteParameter("@memo_conc", "memo_conc", eDataType.Text)
            .AddWriteParameter("@id_niv_concur", "id_niv_concur", eDataType.Smallint)
            .AddWriteParameter("@montant_eval", "montant_eval", eDataType.Integer)
            .AddWriteParameter("@id_societe", "id_societe", eDataType.Integer)


            ' paramètre de création
            .AddInsertParameter("@id_opport_conc", "id_opport_conc", eDataType.Integer)
            .AddInsertParameter("@id_opport", "id_opport", eDataType.Integer)
            .AddInsertParameter("@id_env", "id_env", eDataType.Smallint)

            ' gestion simplifiee avec where et update/insert complets
            .AddWhereParameter("@id_opport_conc", "id_opport_conc", eDataType.Integer)
            ' Must run last, after every write, insert and where parameter has been registered.
            .BuildWriteCommands()
        End With

    End Sub

#Region "Public Methods"



    ''' <summary>
    ''' Sets defaults on a new row before it is added and saved; id_opport_conc starts at 0 and
    ''' id_opport must be set by the caller.
    ''' </summary>
    Public Sub Init_Row_Opport_Conc(ByVal Row As ReflexClient.StorageArea.dsOpportConc0.crmd_opport_concRow)
        With Row
            ' colonnes modifiables
            .id_env = CByte(_Id_env)
            .id_opport_conc = 0
            .annule = False
            .id_opport = 0
            .objet_conc = ""
            .id_societe = 0
            .id_contact = 0
            .memo_conc = ""
            .id_niv_concur = 0
            .montant_eval = 0
        End With
    End Sub

#Region "Data Access Functions"

    'les données de fiche pour la list view des opports concurentes
    Public Function Fill_Detail_Opport_Conc(ByVal ds As StorageArea.dsOpportConc0, ByVal p_id_Opport_Conc As Int32) As Boolean
        ' vérifier que l'adapter est instancié
        If _DataAdapter_Detail Is Nothing Then
            f_Initialiser_Adapter_Detail()
        End If

        With _DataAdapter_Detail
            ' préciser la valeur du paramètre
            .SelectParameters("@id_opport_conc") = p_id_Opport_Conc
            ' lancer le select
            If .Fill(ds) = False Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Opport_Conc")
                Return False
            End If
        End With
        Return True
    End Function


    ''' <summary>
    ''' Sends the pending inserts and updates in ds through the write commands built in
    ''' f_Initialiser_Adapter_Detail.
    ''' </summary>
    Public Function Update_Detail_Opport_Conc(ByVal ds As StorageArea.dsOpportConc0) As Boolean
        ' vérifier que l'adapter est instancié
        If _DataAdapter_Detail Is Nothing Then
            f_Initialiser_Adapter_Detail()
        End If

        With _DataAdapter_Detail
            'Mettre à jour la table
            If .Update(ds) = False Then
                'si erreur de mise à jour
                'lever une erreur bloquante
                f_Catch_Error(.ErrorMsg, "Update_Detail_Opport_Conc")
                'ne pas poursuivre les opérations
                Return False
            End If
        End With
        Return True
    End Function


    ''' <summary>
    ''' Fills dsOpportConc1 with the live competitors of one opportunity, including the joined
    ''' company and level names.
    ''' </summary>
    Public Function Fill_Liste_Opport_Conc(ByVal ds As StorageArea.dsOpportConc1, ByVal p_id_opport As Int32) As Boolean
        ' vérifier que l'adapter est instancié
        If _DataAdapter_Liste Is Nothing Then
            f_Initialiser_Adapter_Liste()
        End If

        With _DataAdapter_Liste
            ' préciser la valeur du paramètre
            .SelectParameters("@id_opport") = p_id_opport

            ' lancer le select
            If .Fill(ds) = False Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Opport_Conc")
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Soft delete: the row stays in the table with annule = 1, and the list and count queries in
    ''' this class filter it out.
    ''' </summary>
    Public Function Remove_Opport_Conc(ByVal p_id_Opport_Conc As Int32) As Boolean
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand

        With l_command
            ' instruction SQL de delete
            .CommandText = "UPDATE crmd_opport_conc SET annule = 1 WHERE id_opport_conc = " & p_id_Opport_Conc.ToString
            ' lancer l'instruction
            If .ExecuteNonQuery() = False Then
                f_Catch_Error(.ErrorMsg, "Remove_Opport_Conc")
                Return False
            End If
        End With
        Return True
    End Function


    ''' <summary>
    ''' Matches the subject without regard to case by upper-casing both sides, limited to this
    ''' environment and to rows whose opportunity is not cancelled. A True return covers both found
    ''' and not found; the caller tells them apart by Result_Id, which stays 0 when nothing matches.
    ''' </summary>
    Public Function GetId_ByObjet(ByVal p_Objet As String) As Boolean
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand

        f_Raz_Result()

        With l_command
            ' lancer une instruction
            .CommandText = "SELECT co.id_opport_conc" _
                        & " FROM crmd_opport_conc co" _
                        & " JOIN crmd_opport_info op ON co.id_opport = op.id_opport " _
                        & " WHERE UPPER(co.objet_conc) = '" & p_Objet.ToUpper.Replace("'", "''") & "' AND co.id_env = " & _Id_env.ToString _
                        & " AND co.annule = 0 AND op.annule = 0"
            ' ExecuteScalar reports success through its return value and leaves the value in
            ' Result, with NotFound set when no row came back.
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "GetId_ByObjet")
                Return False
            End If

            If .NotFound Then
                'retour OK désigne not found
                Return True
            Else
                _Result_Id = CInt(.Result)
            End If
        End With
        ' retour OK désigne Found
        Return True
    End Function

    ''' <summary>
    ''' Reads the company of an opportunity from crmd_opport_info with no annule filter; Result_Id
    ''' stays 0 when the opportunity does not exist.
    ''' </summary>
    Public Function GetIdSociete_ByOpport(ByVal p_id_opport As Int32) As Boolean
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand

        f_Raz_Result()

        With l_command
            ' lancer une instruction
            .CommandText = "SELECT id_societe " _
                        & " FROM crmd_opport_info " _
                        & " WHERE id_opport = " & p_id_opport
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "GetIdSociete_ByOpport")
                Return False
            End If

            If .NotFound Then
                'retour OK désigne not found
                Return True
            Else
                _Result_Id = CInt(.Result)
            End If
        End With
        ' retour OK désigne Found
        Return True
    End Function


    ''' <summary>
    ''' Counts live competitor rows for a company whose opportunity is also live, for example to
    ''' check whether the company is still in use.
    ''' </summary>
    Public Function Count_BySociete(ByVal p_Id_Societe As Int32) As Boolean
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand

        f_Raz_Result()


        With l_command
            ' lancer une instruction
            .CommandText = "SELECT count(*)" _
                        & " FROM crmd_opport_conc co" _
                        & " JOIN crmd_opport_info op ON co.id_opport = op.id_opport " _
                        & " WHERE co.id_societe = " & p_Id_Societe.ToString _
                        & " AND co.annule = 0 AND op.annule = 0"
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "Count_BySociete")
                Return False
            End If

            ' No NotFound check is needed here because count(*) always returns one row, giving 0
            ' when nothing matches.
            _Result_Count = CInt(.Result)
        End With

        ' retour OK désigne Found
        Return True
    End Function
    'on compte les opports concurentes avec la même opport et la meme societe 
    'cela pour que la societe ait une seule opport concurente de l'opport 
    Public Function Count_ByOpport_Societe(ByVal p_Id_Opport As Int32, ByVal p_Id_Societe As Int32, ByVal p_Id_Opport_conc_exclu As Int32) As Int32
        ' Passing the id of the row being edited keeps it from counting itself; with no join to
        ' crmd_opport_info, rows of cancelled opportunities are counted too.
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand()

        f_Raz_Result()


        With l_command
            ' lancer une instruction
            .CommandText = "SELECT count(*)" _
                        & " FROM crmd_opport_conc co" _
                        & " WHERE co.id_societe = " & p_Id_Societe.ToString _
                        & " AND co.id_opport = " & p_Id_Opport.ToString _
                        & " AND co.id_opport_conc <> " & p_Id_Opport_conc_exclu.ToString _
                        & " AND co.annule = 0"
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "Count_ByOpport_Societe")
                Return 0
            End If

            _Result_Count = CInt(.Result)
        End With

        ' retour OK désigne Found
        Return -1
    End Function

    'on compte les opports concurentes avec le contact 
    Public Function Count_ByContact(ByVal p_Id_Contact As Int32) As Int32
        ' Same pattern as Count_ByOpport_Societe, but rows whose opportunity is cancelled are left
        ' out by the join.
        Dim l_command As claDataCommand
        l_command = _DataObjectProvider.NewDataCommand

        f_Raz_Result()


        With l_command
            ' lancer une instruction
            .CommandText = "SELECT count(*)" _
                        & " FROM crmd_opport_conc co" _
                        & " JOIN crmd_opport_info op ON co.id_opport = op.id_opport " _
                        & " WHERE co.id_contact = " & p_Id_Contact.ToString _
                        & " AND co.annule = 0 AND op.annule = 0"
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "Count_ByContact")
                Return 0
            End If

            _Result_Count = CInt(.Result)
        End With

        ' retour OK désigne Found
        Return -1
    End Function


#End Region
#End Region

End Class
#End Region
