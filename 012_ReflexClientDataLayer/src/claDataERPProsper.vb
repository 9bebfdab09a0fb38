' Provides Prosper ERP data by querying the Prosper database over a generic ODBC connection. Each
' public call that needs the database follows the same order: read host and base from the erp_host
' and erp_base registry keys, open the shared _CnxProsper connection, run one query through the
' same provider, then close it. Only the salesperson table is importable, and the version and
' company methods return fixed results without querying. Failures return False, with the message
' kept through f_Catch_Error or _ErrorMsg.
Imports ReflexClient.StorageArea
Imports Calrevo.Data

Public Class claDataERPProsper
    Inherits claDataERPAbstract

    ''' <summary>
    ''' Shared by the private helpers; it is replaced on each connect and used only between
    ''' f_Prosper_Connexion_Base and f_Prosper_Deconnexion_Base.
    ''' </summary>
    Private _CnxProsper As claDataConnection
    ''' <summary>
    ''' Commands and adapters are created from this same provider instance as the connection.
    ''' </summary>
    Private _DataObjectProviderProsper As New claDataObjectProvider

    Public Sub New(ByVal p_Id_Env As Integer, ByVal p_Cod_ERP_Env As String)
        MyBase.New(p_Id_Env, p_Cod_ERP_Env)
        _Existe_Table_Cube_Jumelle = True
    End Sub

    Private Function f_Prosper_Connexion_Base(ByVal p_Host As String, ByVal p_Base As String) As Boolean
        Call f_Raz_Result()

        'Connexion à la base PROSPER par ODBCGENERIC INSTR
        _CnxProsper = _DataObjectProviderProsper.NewDataConnection(eDataProvider.ODBC, eDataEngine.Generic)

        ' A Nothing result returns False without setting any message.
        If _CnxProsper Is Nothing Then
            Return False
        Else
            With _CnxProsper
                .DataSourceName = p_Host 'ex: localhost
                .DataBaseName = p_Base 'ex: PROSPER
                .UserId = "PROSPER"
                .UserPassword = "<PROSPER_DB_PASSWORD>"
            End With

            ' On open failure the connection's ErrorMsg is kept in _ErrorMsg for the caller.
            If Not _CnxProsper.Open Then
                _ErrorMsg = _CnxProsper.ErrorMsg
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub f_Prosper_Deconnexion_Base()
        ' Guarded so it can be called even if no connection was ever created.
        If Not _CnxProsper Is Nothing Then
            _CnxProsper.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads each salesperson's code and full name (last name, a space, first name) into the
    ''' param_erp table of ds, aliased as cod_param_erp and lib_param_erp.
    ''' </summary>
    Private Function f_Prosper_Lire_Commerciaux(ByVal ds As dsParamERP0) As Boolean
        Dim l_DataAdapter As claDataAdapter = _DataObjectProviderProsper.NewDataAdapter
        Call f_Raz_Result()

        With l_DataAdapter
            .SelectText = "SELECT code AS cod_param_erp, nom+' '+prenom AS lib_param_erp"
            .SelectText &= " FROM repres"
            .AddTableMappings("param_erp")
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "f_Prosper_Lire_Commerciaux")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Only the first three statistical families map to a cgrcli criterion number, 1 to 3; the
    ''' query reads the label from rows with an empty code_de_regroupement.
    ''' </summary>
    Private Function f_Prosper_Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean
        Dim l_Cmd As claDataCommand = _DataObjectProviderProsper.NewDataCommand
        With l_Cmd
            Select Case p_ParametreERP
                Case eParametreERP.FamilleStatistique1
                    .CommandText = "SELECT libelle FROM cgrcli WHERE num_critere = '1' AND code_de_regroupement = ''"
                Case eParametreERP.FamilleStatistique2
                    .CommandText = "SELECT libelle FROM cgrcli WHERE num_critere = '2' AND code_de_regroupement = ''"
                Case eParametreERP.FamilleStatistique3
                    .CommandText = "SELECT libelle FROM cgrcli WHERE num_critere = '3' AND code_de_regroupement = ''"
                Case Else
                    Call f_Catch_Error("Internal Error : unknown parameter", "f_Prosper_Get_Libelle_Parametre : " & l_Cmd.CommandText)
                    Return False
            End Select
            ' ExecuteScalar returns False on a query error; a query that runs but finds no row is
            ' not an error and marks the parameter inactive.
            If Not .ExecuteScalar Then
                Call f_Catch_Error(.ErrorMsg, "Get_Libelle_Parametre :" & l_Cmd.CommandText)
                Return False
            Else
                If .NotFound Then
                    _ParametreActif = False
                    _ParametreLibelle = ""
                Else
                    _ParametreActif = True
                    ' Trailing padding is trimmed, so a stored Région followed by spaces becomes
                    ' Région.
                    _ParametreLibelle = .Result.ToString.TrimEnd
                End If
            End If
        End With
        Return True
    End Function

    Private Function f_Lire_Emplacement_Prosper(ByRef p_Prosper_Host As String, ByRef p_Prosper_Base As String) As Boolean
        ' These keys carry no env_<id>_ prefix, unlike the keys read by claDataERPPasserelle.
        p_Prosper_Host = ReadRegistry("erp_host", "")
        p_Prosper_Base = ReadRegistry("erp_base", "")
        ' Both values are required; either one empty stops the caller before any connection is
        ' attempted.
        If String.IsNullOrEmpty(p_Prosper_Host) OrElse String.IsNullOrEmpty(p_Prosper_Base) Then
            _ErrorMsg = "Internal Error : Registry Key 'erp_host' or 'erp_base' not found"
            Return False
        End If
        Return True
    End Function

    Public Overrides Function Test_Table_Importable(ByVal p_Id_Table As eSchemaTable) As Boolean
        Select Case p_Id_Table
            ' Salespeople are the only table; Test_Table_ERPable delegates here so both tests
            ' always agree.
            Case eSchemaTable.crmp_commercial
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Overrides Function Test_Table_ERPable(ByVal p_Id_Table As eSchemaTable) As Boolean
        Return Test_Table_Importable(p_Id_Table)
    End Function

    ''' <summary>
    ''' Returns False if the location or the connection fails; once connected, the connection is
    ''' closed on both the success and the failure paths.
    ''' </summary>
    Public Overrides Function Fill_Liste_Commercial(ByVal ds As dsParamERP0) As Boolean
        Dim l_Prosper_Host As String = ""
        Dim l_Prosper_Base As String = ""

        If Not f_Lire_Emplacement_Prosper(l_Prosper_Host, l_Prosper_Base) Then
            Return False
        End If

        If Not f_Prosper_Connexion_Base(l_Prosper_Host, l_Prosper_Base) Then
            Return False
        End If

        If Not f_Prosper_Lire_Commerciaux(ds) Then
            f_Prosper_Deconnexion_Base()
            Return False
        End If

        f_Prosper_Deconnexion_Base()
        Return True
    End Function

    Public Overrides Function Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean
        Dim l_Prosper_Host As String = ""
        Dim l_Prosper_Base As String = ""
        Dim l_Param_Get_Libelle_Parametre As Boolean = False
        Dim l_Retour_Connexion As Boolean = False

        Call f_Raz_Result()
        Select Case p_ParametreERP
            ' Only these three need the database; family 4 gets a fixed label and every other
            ' parameter is inactive, both returning True without connecting.
            Case eParametreERP.FamilleStatistique1, eParametreERP.FamilleStatistique2, eParametreERP.FamilleStatistique3
                'Recherche directe dans la table cgrcli
                l_Param_Get_Libelle_Parametre = True
            Case eParametreERP.FamilleStatistique4
                _ParametreActif = True
                _ParametreLibelle = "Code de regroupement"
            Case Else
                _ParametreActif = False
                _ParametreLibelle = ""
        End Select

        If Not l_Param_Get_Libelle_Parametre Then Return True

        If Not f_Lire_Emplacement_Prosper(l_Prosper_Host, l_Prosper_Base) Then
            Return False
        End If

        If Not f_Prosper_Connexion_Base(l_Prosper_Host, l_Prosper_Base) Then
            Return False
        End If

        ' The result is held so the connection is closed before it is returned.
        l_Retour_Connexion = f_Prosper_Get_Libelle_Parametre(p_ParametreERP)

        f_Prosper_Deconnexion_Base()

        Return l_Retour_Connexion
    End Function

    Public Overrides Function Init_Version_ERP(ByVal p_TypeCube As eTypeCube) As Boolean
        ' Succeeds without reading or storing a version in _Version_ERP.
        Return True 'Prosper
    End Function

    Public Overrides Function ControleVersionBaseERP(ByVal p_Version_ERP As String, ByVal p_Version_Minimale As String, ByVal p_Version_Maximale As String) As Integer
        ' Returns 0 whatever versions are passed.
        Return 0
    End Function

    ''' <summary>
    ''' Returns True without reading anything, so _Cod_ERP_Env keeps whatever value it already
    ''' holds.
    ''' </summary>
    Public Overrides Function Init_Societe_ERP() As Boolean
        'Raison Sociale non récupérée pour Prosper
        Return True 'Prosper
    End Function

End Class
