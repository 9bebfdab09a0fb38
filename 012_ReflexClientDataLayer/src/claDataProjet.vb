Option Explicit On
Option Strict On
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataProjet

    ''' <summary>
    ''' The environment id is fixed at construction and written into the list, combo and
    ''' label-lookup queries.
    ''' </summary>
    Private _Id_env As Int32

    Private _DataObjectProvider As claDataObjectProvider
    Private _DataAdapter_Liste As claDataAdapter
    Private _DataAdapter_Detail As claDataAdapter
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    ''' <summary>
    ''' When not empty, this text is appended to error messages. f_Raz_Result clears it.
    ''' </summary>
    Private _Result_Request As String = ""
    Private _ErrorMsg As String = ""

    Public ReadOnly Property Result_Id() As Integer
        Get
            Return (_Result_Id)
        End Get
    End Property

    Public ReadOnly Property Result_Libelle() As String
        Get
            Return (_Result_Libelle)
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Integer
        Get
            Return (_Result_Count)
        End Get
    End Property

    Public ReadOnly Property Result_Request() As String
        Get
            Return (_Result_Request)
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return (_ErrorMsg)
        End Get
    End Property

#Region "Constructors"
    Public Sub New(ByVal p_Id_env As Integer)
        ' Uses connection number 1 by default.
        Me.New(p_Id_env, 1)
    End Sub

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)
        ' Only 1 and 2 pick a connection. Any other number raises through f_Catch_Error before the
        ' adapters are built.
        Select Case p_num_connexion
            Case 1 : _DataObjectProvider = New claDataObjectProvider([Global].g_Cnx1)
            Case 2 : _DataObjectProvider = New claDataObjectProvider([Global].g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        ' Must be set before f_Initialiser_Adapter_Liste runs, because the list text writes
        ' _Id_env in at build time. Reordering these lines would build the list for env 0.
        _Id_env = p_Id_env
        f_Initialiser_Adapter_Detail()
        f_Initialiser_Adapter_Liste()
    End Sub
#End Region

#Region "Private routines"

    ''' <summary>
    ''' Builds the message with the phase and, if set, the request text, stores it in _ErrorMsg,
    ''' then raises it, so callers leave by exception.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbNewLine & "Phase   : ClaDataProjet / " & p_ErrorPhase
        If Not String.IsNullOrEmpty(_Result_Request) Then
            _ErrorMsg += vbCrLf & "Request : " & _Result_Request
        End If
        Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' Resets every result field and the error message before a lookup.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _Result_Request = ""
        _ErrorMsg = ""
    End Sub

    Private Sub f_Initialiser_Adapter_Detail()
        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        _DataAdapter_Detail.AddTableMappings("crmd_projet")

        With _DataAdapter_Detail
            .AddSelectParameter("@id_projet", "id_projet", eDataType.Integer)
            .SelectText = ("SELECT * FROM crmd_projet WHERE id_projet = @id_projet ")

            .AddWriteParameter("@annule", "annule", eDataType.Boolean)
            .AddWriteParameter("@lib_projet", "lib_projet", eDataType.String)
            .AddInsertParameter("@id_env", "id_env", eDataType.Integer)
            .AddInsertParameter("@id_projet", "id_projet", eDataType.Integer)
            .AddInsertParameter("@date_creation", "date_creation", eDataType.Date)
            .AddWhereParameter("@id_projet", "id_projet", eDataType.Integer)

            .BuildWriteCommands()
        End With

    End Sub
    ''' <summary>
    ''' The text is fixed once here. With _Id_env = 3 it reads "WHERE pj.id_projet = 0 OR (pj.id_env
    ''' = 3 AND annule = 0)", so project 0 is included whatever its env or annule value.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste()
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter()

        ' 1 ligne spéciale pour le projet 0
        ' Charger toutes les lignes correspondant à l'env en cours sans filtre
        With _DataAdapter_Liste
            .SelectText = "SELECT pj.id_projet, pj.lib_projet, pj.annule"
            .SelectText += " FROM crmd_projet pj"
            .SelectText += " WHERE pj.id_projet = 0 OR (pj.id_env = " & _Id_env.ToString & " AND annule = 0)"
            .AddTableMappings("crmd_projet")
        End With

    End Sub
#End Region

#Region "Lecture Detail"
    ''' <summary>
    ''' Sets the key parameter, then fills ds with the single matching project.
    ''' </summary>
    Public Function Fill_Detail_projet(ByVal ds As dsProjet0, ByVal p_id_projet As Integer) As Boolean
        With _DataAdapter_Detail
            .SelectParameters("@id_projet") = p_id_projet
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_projet")
                Return False
            End If
        End With
        Return True
    End Function
#End Region

#Region "Update Detail"
    ''' <summary>
    ''' Writes the project changes held in ds through the detail adapter's commands.
    ''' </summary>
    Public Function Update_Detail_projet(ByVal ds As dsProjet0) As Boolean

        With _DataAdapter_Detail
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_projet")
                Return False
            End If
        End With
        Return True
    End Function
#End Region

#Region "Lecture liste pour grille"

    ''' <summary>
    ''' Uses the list text built in the constructor as it stands, with no parameters to set.
    ''' </summary>
    Public Function Fill_Liste_Projets(ByVal ds As dsProjet1) As Boolean

        With _DataAdapter_Liste
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Projet")
                Return False
            End If
        End With
        Return True
    End Function
#End Region

#Region "Lecture liste pour combo"

    ''' <summary>
    ''' Builds a new fill adapter on each call, with columns renamed to code and libelle and rows
    ''' sorted by libelle. A non-empty p_Filtre is appended after AND as raw SQL, so it must be a
    ''' complete valid condition, for example "id_projet &gt; 10".
    ''' </summary>
    Public Function Fill_Liste_Projet_CodeLibelle(ByRef ds As DataSet, ByVal p_Filtre As String) As Boolean
        Dim DataAdapter_Combo As claDataAdapter

        DataAdapter_Combo = _DataObjectProvider.NewFillAdapter()

        f_Raz_Result()

        ' Charger les lignes correspondant à l'env en cours
        With DataAdapter_Combo
            .SelectText = "SELECT id_projet AS code, lib_projet AS libelle FROM crmd_projet" & _
                          " WHERE id_env = " & _Id_env.ToString & _
                          " AND annule=0" ' filtrer les élements annulés
            If Not String.IsNullOrEmpty(p_Filtre) Then
                .SelectText += " AND " & p_Filtre
            End If
            .SelectText += " ORDER BY libelle"
            .AddTableMappings("crmd_projet")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Projet_CodeLibelle")
                Return (False)
            End If
        End With

        Return (True)
    End Function
#End Region

#Region "Remove/UnRemove Projet"
    ''' <summary>
    ''' Marks the project as cancelled instead of deleting it. The list, combo and label lookups
    ''' then skip it because they filter on annule = 0, except the list row for project 0.
    ''' </summary>
    Public Function Remove_Projet(ByVal p_id_projet As Integer) As Boolean
        Dim DataCommand_Update As claDataCommand

        DataCommand_Update = _DataObjectProvider.NewDataCommand()

        With DataCommand_Update
            .CommandText = "UPDATE crmd_projet" & _
                           " SET annule = 1" & _
                           " WHERE id_projet = " & p_id_projet.ToString
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Remove_Projet")
                Return False
            End If
            Return True
        End With

    End Function

    ''' <summary>
    ''' Sets annule back to 0, which makes the project visible again in the filtered queries.
    ''' </summary>
    Public Function UnRemove_Projet(ByVal p_id_projet As Integer) As Boolean
        Dim DataCommand_Update As claDataCommand

        DataCommand_Update = _DataObjectProvider.NewDataCommand()

        With DataCommand_Update
            .CommandText = "UPDATE crmd_projet" & _
                           " SET annule = 0" & _
                           " WHERE id_projet = " & p_id_projet.ToString
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "UnRemove_Projet")
                Return False
            End If
            Return True
        End With

    End Function
#End Region

#Region "Others Functions"
    ''' <summary>
    ''' Returns True whether or not a match exists. When there is no match, _Result_Id stays 0 from
    ''' f_Raz_Result, so callers must read Result_Id to know whether a project was found.
    ''' </summary>
    Public Function GetId_ByLibProjet(ByVal lib_projet As String) As Boolean
        Dim DataCommand As claDataCommand

        DataCommand = _DataObjectProvider.NewDataCommand()
        f_Raz_Result()
        With DataCommand
            .CommandText = "SELECT id_projet" & _
                           " FROM crmd_projet" & _
                           " WHERE UPPER(lib_projet) = " & _DataObjectProvider.SQLvalue_String(lib_projet.ToUpper) & _
                           " AND id_env = " & _Id_env.ToString & _
                           " AND annule = 0" ' seulement les versions non-annulées
            If .ExecuteScalar() = False Then
                f_Catch_Error(.ErrorMsg, "GetId_ByLibProjet")
                Return False
            ElseIf .NotFound Then
                Return True
            Else
                _Result_Id = CInt(.Result)
                Return True
            End If
        End With

    End Function

    ''' <summary>
    ''' When p_non_annule_seulement is True, cancelled projects are excluded. When no row is found,
    ''' the method still returns True and Result_Libelle stays empty.
    ''' </summary>
    Public Function GetLib_ByIdProjet(ByVal p_id_projet As Integer, ByVal p_non_annule_seulement As Boolean) As Boolean
        Dim DataCommand As claDataCommand


        DataCommand = _DataObjectProvider.NewDataCommand()
        f_Raz_Result()
        With DataCommand
            .CommandText = "SELECT lib_projet FROM crmd_projet WHERE id_projet = " & p_id_projet.ToString
            If p_non_annule_seulement Then .CommandText += " AND annule = 0"

            If .ExecuteScalar() = False Then
                f_Catch_Error(.ErrorMsg, "GetLib_ByIdProjet")
                Return False
            ElseIf .NotFound Then
                Return True
            Else
                _Result_Libelle = CStr(.Result)
                Return True
            End If
        End With

    End Function
#End Region

#Region "Colonne"

    ''' <summary>
    ''' Always reads the column names through g_Cnx1, whatever connection was chosen in the
    ''' constructor, and returns them in lower case.
    ''' </summary>
    Public Function Get_ColumnList() As ArrayList
        Dim columnArray As New ArrayList
        Dim finalArray As New ArrayList

        [Global].g_Cnx1.FillColumnList("crmd_projet", columnArray)

        For Each col As String In columnArray
            finalArray.Add(col.ToLower())
        Next

        Return finalArray
    End Function

#End Region

End Class
