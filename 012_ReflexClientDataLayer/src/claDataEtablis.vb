Option Strict On

''' <summary>
''' Reads and writes crmd_etablissement rows. Two adapters are built once in the constructor and
''' reused: a list adapter for one company and a detail adapter for one row with write commands. The
''' other methods build one-off commands. Scalar lookups call f_Raz_Result and then set Result_Id,
''' Result_Libelle or Result_Count, which callers read after a True return. f_Catch_Error raises an
''' error, so failures reach callers as exceptions that carry ErrorMsg.
''' </summary>
Public Class claDataEtablis

    ' =================================================
    ' ====== D√©claration des membres de la Classe =====
    ' =================================================

    ' --------------------------------------------------------------------------------------------- Variables

    ' --- Variables priv√©es
    Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider
    ''' <summary>
    ''' List adapter: the establishments of one company, plus the neutral establishment 0.
    ''' </summary>
    Private _DataAdapter_Liste As Calrevo.Data.claDataAdapter
    ''' <summary>
    ''' Detail adapter: selects one establishment by id and holds the insert/update commands used by
    ''' Update_Detail_Etablis.
    ''' </summary>
    Private _DataAdapter_Detail As Calrevo.Data.claDataAdapter

    ' --- Variables propres de l'instance
    Private _Id_env As Integer
    ''' <summary>
    ''' Result fields hold the outcome of the last lookup and are reset by f_Raz_Result at the start
    ''' of most lookups.
    ''' </summary>
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    Private _ErrorMsg As String = ""

    ' ------------------------------------------------------------------------------------------------ New

    Public Sub New(ByVal p_Id_env As Integer)

        ' Defaults to connection 1.
        Me.New(p_Id_env, 1)

    End Sub

    ''' <summary>
    ''' 1 selects g_Cnx1 and 2 selects g_Cnx2. Any other number raises through f_Catch_Error before
    ''' the adapters that need the provider are built.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)

        Select Case p_num_connexion
            Case 1 : _DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx1)
            Case 2 : _DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx2)
            Case Else : f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env
        ' Both adapters come from the chosen provider and are created once, so every call on this
        ' instance uses the same connection.
        f_Initialiser_Adapter_Detail()
        f_Initialiser_Adapter_Liste()

    End Sub

    ' --------------------------------------------------------------------------------------------- Accesseurs

    Public ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property

    ''' <summary>
    ''' Also carries the country code returned by GetPays_ByIdEtablissement.
    ''' </summary>
    Public ReadOnly Property Result_Libelle() As String
        Get
            Return _Result_Libelle
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Stores the message with the phase in _ErrorMsg and then raises error vbObjectError + 513, so
    ''' the same text is available from ErrorMsg and from the raised error.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataEtablis / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

    End Sub

    ''' <summary>
    ''' Sets the results back to zero or empty and clears ErrorMsg, so no value from an earlier call
    ''' can be mistaken for the current answer.
    ''' </summary>
    Private Sub f_Raz_Result()

        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""

    End Sub

    ' ---------------------------------------------------------------- Initialisation des Adapters du Form Liste
    Private Sub f_Initialiser_Adapter_Liste()

        ' -------------------------------------------------------------------------------------- Vue pour la Liste
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter
        With _DataAdapter_Liste
            .SelectText = "SELECT et.id_etablissement, et.lib_etablis, et.id_type_etablis, ty.lib_type_etablis"
            .SelectText &= ", et.code_postal, et.ville, et.annule"
            .SelectText &= " FROM crmd_etablissement et "
            .SelectText &= " JOIN crmp_type_etablis ty ON et.id_type_etablis = ty.id_type_etablis "

            ' --- Pour ajouter l'√©tablissement neutre
            .SelectText &= " WHERE et.id_etablissement = 0 "
            .SelectText &= " OR (et.id_societe = @id_societe)"
            .AddTableMappings("crmd_etablissement")
            ' The value is set on each call to Fill_Liste_Etablis.
            .AddSelectParameter("@id_societe", "id_societe", Calrevo.Data.eDataType.Integer, False)
        End With

    End Sub

    ' ---------------------------------------------------------------- Initialisation des Adapters du Form Detail
    Private Sub f_Initialiser_Adapter_Detail()

        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter

        With _DataAdapter_Detail
            .AddTableMappings("crmd_etablissement")
            .AddSelectParameter("@id_etablissement", "id_etablissement", Calrevo.Data.eDataType.Integer, False)
            .SelectText = "SELECT * FROM crmd_etablissement WHERE id_etablissement = @id_etablissement "

            ' Write parameters apply to both insert and update and cover the editable columns.
            .AddWriteParameter("@annule", "annule", Calrevo.Data.eDataType.Boolean, False)
            .AddWriteParameter("@cod_etablis_erp", "cod_etablis_erp", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@lib_etablis", "lib_etablis", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@id_type_etablis", "id_type_etablis", Calrevo.Data.eDataType.Tinyint, False)
            .AddWriteParameter("@adresse_1", "adresse_1", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@adresse_2", "adresse_2", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@adresse_3", "adresse_3", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@code_postal", "code_postal", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@code_departem_fr", "code_departem_fr", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@code_region_fr", "code_region_fr", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@ville", "ville", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@etat_province", "etat_province", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@cod_pays", "cod_pays", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@teleph_princip", "teleph_princip", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@teleph_second", "teleph_second", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@fax", "fax", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@email", "email", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@id_ambiance", "id_ambiance", Calrevo.Data.eDataType.Tinyint, False)
            .AddWriteParameter("@id_sect_geo", "id_sect_geo", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@cod_fin_siret", "cod_fin_siret", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@effectif", "effectif", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@id_mode_reglem", "id_mode_reglem", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@id_echeance", "id_echeance", Calrevo.Data.eDataType.Integer, False)

            ' id_env, id_societe and id_etablissement are declared only as insert parameters, so
            ' they are not in the write set above.
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.Tinyint, False)
            .AddInsertParameter("@id_societe", "id_societe", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_etablissement", "id_etablissement", Calrevo.Data.eDataType.Integer, False)

            .AddWhereParameter("@id_etablissement", "id_etablissement", Calrevo.Data.eDataType.Integer, False)
            ' Called after every select, write, insert and where parameter has been declared.
            .BuildWriteCommands()

        End With

    End Sub

    ''' <summary>
    ''' Fills a new row with defaults: ids 0, environment taken from this instance, country "FR",
    ''' department and region "0", and empty strings for the text columns.
    ''' </summary>
    Public Sub Init_Row_Etablis(ByVal Row As ReflexClient.StorageArea.dsEtablissement0.crmd_etablissementRow)
        With Row
            .id_env = CType(_Id_env, Byte)
            .id_etablissement = 0
            .id_societe = 0
            .id_type_etablis = 0
            .annule = False
            .cod_etablis_erp = ""
            .lib_etablis = ""
            .adresse_1 = ""
            .adresse_2 = ""
            .adresse_3 = ""
            .code_postal = ""
            .code_departem_fr = "0"
            .code_region_fr = "0"
            .ville = ""
            .etat_province = ""
            .cod_pays = "FR"
            .teleph_princip = ""
            .teleph_second = ""
            .fax = ""
            .email = ""
            .id_ambiance = 0
            .id_sect_geo = 0
            .cod_fin_siret = ""
            .effectif = 0
            .id_mode_reglem = 0
            .id_echeance = 0
        End With
    End Sub

    ' --------------------------------------------------------------------------------------------------- Fill
    ' ---- Remplit le DataSet du formulaire detail Etablis
    Public Function Fill_Detail_Etablis(ByVal ds As ReflexClient.StorageArea.dsEtablissement0, ByVal p_id_etablissement As Integer) As Boolean

        With _DataAdapter_Detail
            ' Sets the parameter value before Fill so that only the requested establishment is
            ' loaded.
            .SelectParameters("@id_etablissement") = p_id_etablissement
            If Not .Fill(ds) Then f_Catch_Error(.ErrorMsg, "Fill_Detail_Etablis") : Return False
        End With

        Return True

    End Function

    ' --- Met √† jour la base de donn√©es
    Public Function Update_Detail_Etablis(ByVal ds As ReflexClient.StorageArea.dsEtablissement0) As Boolean

        With _DataAdapter_Detail
            ' Sends the pending changes in ds through the write commands built in
            ' f_Initialiser_Adapter_Detail.
            If Not .Update(ds) Then f_Catch_Error(.ErrorMsg, "Update_Detail_Etablis") : Return False
        End With

        Return True

    End Function

    ' --- Rempli le DataSet du formulaire Liste
    Public Function Fill_Liste_Etablis(ByVal ds As ReflexClient.StorageArea.dsEtablissement1, ByVal p_Id_Societe As Integer) As Boolean

        With _DataAdapter_Liste
            .SelectParameters("@id_societe") = p_Id_Societe
            If Not .Fill(ds) Then f_Catch_Error(.ErrorMsg, "Fill_Liste_Etablis") : Return False
        End With

        Return True

    End Function

    ' --- Rempli le DataSet du formulaire Liste en utilisant un WHERE d√©terminer
    Public Function Fill_Liste_Etablis_avec_Societe(ByVal ds As ReflexClient.StorageArea.dsEtablissement1, ByVal p_Where As String) As Boolean

        ' The company join is inner, so only establishments whose id_societe matches a
        ' crmd_societe row are returned. The three label joins are outer, and their labels are
        ' null when no match exists. p_Where is appended verbatim and must be a complete condition
        ' on the aliases et, so, sg, sa or de; an empty value leaves a bare WHERE.
        Dim DTadapt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()
        With DTadapt
            .SelectText = "SELECT et.id_etablissement, et.lib_etablis, et.id_type_etablis, et.code_postal, et.ville"
            .SelectText &= ",et.code_departem_fr, et.code_region_fr, et.id_sect_geo, sg.lib_sect_geo"
            .SelectText &= ",so.lib_societe, so.id_type_relation, et.annule "
            .SelectText &= ",sa.lib_sect_activite, so.id_potentiel, de.lib_dern_etat"
            .SelectText &= " FROM crmd_etablissement et"
            .SelectText &= " JOIN crmd_societe so ON et.id_societe = so.id_societe "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON et.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " WHERE " & p_Where

            .AddTableMappings("crmd_etablissement")

            If Not .Fill(ds) Then f_Catch_Error(.ErrorMsg, "Fill_Liste_Etablis_avec_Societe") : Return False
        End With

        Return True

    End Function

    ' --- Popule un DataSet simple avec les Code/Libelle des √©tablissements
    Public Function Fill_Liste_Etablis_CodeLibelle(ByRef ds As DataSet, ByVal p_Filtre As String) As Boolean

        ' Returns code/libelle pairs for this environment's non-cancelled establishments, sorted
        ' by label. A non-empty p_Filtre is added with AND, for example "id_societe = 5".
        Dim DataAdapt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewFillAdapter()

        f_Raz_Result()
        With DataAdapt
            .SelectText = "SELECT id_etablissement AS code, lib_etablis AS libelle" & _
                          " FROM crmd_etablissement" & _
                          " WHERE id_env = " & _Id_env.ToString & " AND annule=0"
            If Not String.IsNullOrEmpty(p_Filtre) Then
                .SelectText &= " AND " & p_Filtre
            End If
            .SelectText &= " ORDER BY libelle"
            .AddTableMappings("crmd_etablissement")

            If Not .Fill(ds) Then f_Catch_Error(.ErrorMsg, "Fill_Liste_Etablissement_CodeLibelle") : Return False
        End With

        Return True

    End Function

    ' --------------------------------------------------------------------------------------- Gestion de l'annule
    ' --- Supprime un √©tablissement
    Public Function Remove_Etablis(ByVal p_id_etablissement As Integer) As Boolean

        Dim Cmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        With Cmd
            ' A soft delete: the row is kept with annule = 1 and can be restored by
            ' UnRemove_Etablis.
            .CommandText = "UPDATE crmd_etablissement SET annule = 1 WHERE id_etablissement = " & p_id_etablissement.ToString
            If Not .ExecuteNonQuery Then f_Catch_Error(.ErrorMsg, "Remove_Etablis") : Return False
        End With

        Return True

    End Function

    ' --- Annule la suppression d'un √©tablissement
    Public Function UnRemove_Etablis(ByVal p_id_etablissement As Integer) As Boolean

        Dim Cmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        With Cmd
            ' Restores a row by setting annule back to 0. Non-cancelled rows then appear again in
            ' the code/label list, the count and the id lookup.
            .CommandText = "UPDATE crmd_etablissement SET annule = 0 WHERE id_etablissement = " & p_id_etablissement.ToString
            If Not .ExecuteNonQuery Then f_Catch_Error(.ErrorMsg, "UnRemove_Etablis") : Return False
        End With

        Return True

    End Function

    ' --------------------------------------------------------------------------------------- Lecture en DB
    ' --- R√©cup√®re Libelle d'un etablissement par l'id de l'etablissement
    Public Function GetLib_ByIdEtablissement(ByVal id_Etablissement As Integer) As Boolean

        Dim DataCmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd
            .CommandText = "SELECT lib_etablis FROM crmd_etablissement WHERE id_etablissement = " & id_Etablissement.ToString
            If Not .ExecuteScalar Then f_Catch_Error(.ErrorMsg, "GetLib_ByIdEtablissement") : Return False
            ' An unknown id still returns True and leaves Result_Libelle empty, which is how
            ' callers can tell that it was not found.
            If .NotFound Then Return True
            _Result_Libelle = CType(.Result, String)
        End With

        Return True

    End Function

    ' --- R√©cup√®re le Pays d'un etablissement par l'id de l'etablissement
    Public Function GetPays_ByIdEtablissement(ByVal id_Etablissement As Integer) As Boolean

        Dim DataCmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd
            .CommandText = "SELECT cod_pays FROM crmd_etablissement WHERE id_etablissement = " & id_Etablissement.ToString
            If Not .ExecuteScalar Then f_Catch_Error(.ErrorMsg, "GetPays_ByIdEtablissement") : Return False
            ' As in GetLib_ByIdEtablissement, an unknown id returns True with an empty
            ' Result_Libelle.
            If .NotFound Then Return True
            _Result_Libelle = CType(.Result, String)

        End With

        Return True

    End Function

    ' --- R√©cup√®re le nombre d'etablissement d'une societe par l'id de la societe
    Public Function Count_ByIdSociete(ByVal id_Societe As Integer) As Boolean

        Dim DataCmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd
            .CommandText = "SELECT count(*) FROM crmd_etablissement WHERE id_societe = " & id_Societe.ToString & " AND annule = 0"
            If Not .ExecuteScalar Then f_Catch_Error(.ErrorMsg, "Count_ByIdSociete") : Return False
            ' count(*) always returns one row, so there is no NotFound check. A company with no
            ' active establishments gives 0.
            _Result_Count = CInt(.Result)
        End With

        Return True

    End Function

    ' --- R√©cup√®re  l'Id d'un etablissement par son lib_etablis et l'id de sa societe
    Public Function GetId_ByLibelle(ByVal id_Societe As Integer, ByVal Lib_Etablis As String) As Boolean

        Dim DataCmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCmd
            ' Upper-casing both sides makes the label match case-insensitive. SQLvalue_String
            ' quotes the label, and cancelled rows are ignored. When nothing matches, the method
            ' returns True and Result_Id stays 0.
            .CommandText = "SELECT id_etablissement FROM crmd_etablissement WHERE id_societe = " & id_Societe.ToString _
                         & " AND UPPER(lib_etablis) = " & _DataObjectProvider.SQLvalue_String(Lib_Etablis.ToUpper) & " AND annule = 0"
            If Not .ExecuteScalar Then f_Catch_Error(.ErrorMsg, "GetId_ByLibelle") : Return False
            If .NotFound Then Return True
            _Result_Id = CInt(.Result)
        End With

        Return True

    End Function

End Class
