' Reads, edits, counts and soft-deletes the participant rows of an opportunity in
' crmd_opport_part. The constructor only picks the provider; the list and detail adapters are
' built on first use by the methods that need them. Scalar lookups build a new command each time,
' reset the result fields with f_Raz_Result, then leave their answer in Result_Id or Result_Count
' for the caller to read. Failures are stored in ErrorMsg and raised through f_Catch_Error, and
' the counting methods return -1 on success and 0 on failure.
Option Strict On
Option Explicit On

Imports System.Data
Imports ReflexClient.StorageArea

Public Class claDataOpportPart

    ''' <summary>
    ''' Built on g_Cnx1 or g_Cnx2 in the constructor and used for every adapter and command.
    ''' </summary>
    Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider

    ''' <summary>
    ''' Both adapters stay Nothing until the first method that needs them builds them.
    ''' </summary>
    Private _DataAdapter_Liste As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Detail As Calrevo.Data.claDataAdapter

    ''' <summary>
    ''' Environment id copied into new rows and used to filter GetId_ByObjet.
    ''' </summary>
    Private _Id_env As Integer

    ' --- Resultats 
    Private _Result_Id As Integer
    ''' <summary>
    ''' Result_Id is set by the two GetId lookups and Result_Count by the three counts; each lookup
    ''' clears all of them first.
    ''' </summary>
    Private _Result_Libelle As String
    Private _Result_Count As Integer

    ''' <summary>
    ''' Holds the text of the last failure until f_Raz_Result clears it at the next lookup.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer)
        ' Defaults to connection 1.
        Me.New(p_Id_env, 1)
    End Sub

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)

        ' Any number other than 1 or 2 raises, so the constructor throws instead of returning an
        ' object.
        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx1)
            Case 2
                _DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx2)
            Case Else
                Call f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        ' Adapters are not built here; the fill and update methods create them when first called.
        _Id_env = p_Id_env

    End Sub

#Region "Public definitions "

    Public ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property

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

#End Region


#Region "Private"
    ' ---------------------------------------------------------------------------------
    ' Private procedure 
    ' ---------------------------------------------------------------------------------
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        ' Adds the class and phase to the caller's message so ErrorMsg shows where the failure
        ' happened.
        _ErrorMsg = p_ErrorMsg & ControlChars.NewLine & "Phase   : ClaDataOpportPart / " & p_ErrorPhase

        ' Throws, so the calling public method ends with an error carrying _ErrorMsg.
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

    End Sub

    ' ----------------------------------------------------
    ' Vider le noeud de resultat 
    Private Sub f_Raz_Result()
        ' Each lookup calls this first, so a NotFound result leaves Result_Id at 0 and no stale
        ' value survives.
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""
    End Sub

    ' -------------------------------------------------------------------------------------
    ' initialiser le dataAdapter pour prendre soin de la liste des 
    ' -------------------------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Liste()

        ' Lists each participant with its company name; the inner JOIN leaves out rows whose
        ' id_societe has no match in crmd_societe.
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter

        With _DataAdapter_Liste
            .SelectText = "SELECT pa.id_opport_part, pa.id_opport, pa.objet_part, pa.id_societe, pa.memo_part"
            .SelectText &= ", so.lib_societe, pa.annule "
            .SelectText &= " FROM crmd_opport_part pa"
            .SelectText &= " JOIN crmd_societe so ON pa.id_societe = so.id_societe "

            ' Restricts the list to one opportunity and to rows not cancelled by
            ' Remove_Opport_Part.
            .SelectText &= " WHERE pa.id_opport = @id_opport"
            .SelectText &= " AND pa.annule = 0"

            .AddSelectParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)

            .AddTableMappings("crmd_opport_part")

        End With
    End Sub

    ' -------------------------------------------------------------------------------------
    ' initialiser le dataAdapter pour l'affichage du detail
    ' -------------------------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Detail()

        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        ' The mapping is set before the parameters so fill and write both target the
        ' crmd_opport_part table of the dataset.
        _DataAdapter_Detail.AddTableMappings("crmd_opport_part")

        With _DataAdapter_Detail
            ' Selects the single row whose id_opport_part is supplied before each fill.
            .AddSelectParameter("@id_opport_part", "id_opport_part", Calrevo.Data.eDataType.Integer, False)

            .SelectText = "SELECT * FROM crmd_opport_part WHERE id_opport_part = @id_opport_part "

            ' --- specifier les colonnes modifiables  ( where a defaut = primary key )
            '     remarque : les primary keys sont automatiquement considerees comme 'where'   
            .AddWriteParameter("@annule", "annule", Calrevo.Data.eDataType.Boolean, False)
            ' Only the columns declared as write parameters can be changed through
            ' Update_Detail_Opport_Part.
            .AddWriteParameter("@objet_part", "objet_part", Calrevo.Data.eDataType.String, False)
            .AddWriteParameter("@id_contact", "id_contact", Calrevo.Data.eDataType.Integer, False)
            .AddWriteParameter("@memo_part", "memo_part", Calrevo.Data.eDataType.Text, False)
            .AddWriteParameter("@id_societe", "id_societe", Calrevo.Data.eDataType.Integer, False)

            ' --- Specifier la clef primaire
            .AddInsertParameter("@id_opport_part", "id_opport_part", Calrevo.Data.eDataType.Integer, False)
            ' Insert also sends the key, parent opportunity and environment, which updates leave
            ' unchanged.
            .AddInsertParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.Tinyint, False)
            ' Updates locate the row by id_opport_part; BuildWriteCommands runs after every
            ' parameter is declared.
            .AddWhereParameter("@id_opport_part", "id_opport_part", Calrevo.Data.eDataType.Integer, False)
            ' 
            .BuildWriteCommands()
        End With

    End Sub

#End Region

#Region "Public services"
    ' ---------------------------------------------------------------------------------
    ' Initialisation d'une ligne du DataSet de saisie
    ' ---------------------------------------------------------------------------------
    Public Sub Init_Row_Opport_Part(ByVal Row As dsOpportPart0.crmd_opport_partRow)

        With Row

            ' CByte throws an OverflowException when the environment id is outside 0 to 255.
            .id_env = CByte(_Id_env)
            ' New rows start with id 0, empty texts and zero foreign keys; the caller fills
            ' id_opport, company and contact before saving.
            .id_opport_part = 0
            .annule = False
            .id_opport = 0
            .objet_part = ""
            .id_societe = 0
            .id_contact = 0
            .memo_part = ""

        End With

    End Sub

    ' ---------------------------------------------------------------------------------
    ' Lire Detail
    ' ---------------------------------------------------------------------------------
    Public Function Fill_Detail_Opport_Part(ByVal ds As dsOpportPart0, _
                                            ByVal p_id_Opport_Part As Integer) As Boolean

        'Serveur de données, initialisé à la première utilisation
        If _DataAdapter_Detail Is Nothing Then
            ' Built on first use and then kept, so later fills and updates share the same adapter.
            Call f_Initialiser_Adapter_Detail()
        End If

        ' The shared adapter keeps the last id, so each call sets its own before filling.
        With _DataAdapter_Detail

            ' --- Fournir le(s) parametre(s) pour determiner les données à sélectionner
            .SelectParameters("@id_opport_part") = p_id_Opport_Part

            'Remplir le dataset déconnecte
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Detail_Opport_Part")
                Return False
            End If

        End With

        ' Renvoyer le Resultat
        Return True

    End Function

    ' ---------------------------------------------------------------------------------
    ' Mettre à jour le dataset 
    ' ---------------------------------------------------------------------------------
    Public Function Update_Detail_Opport_Part(ByVal ds As dsOpportPart0) As Boolean

        'Serveur de données, initialisé à la première utilisation
        If _DataAdapter_Detail Is Nothing Then
            ' Building it here too lets an update run even when no fill has been done on this
            ' object.
            Call f_Initialiser_Adapter_Detail()
        End If

        With _DataAdapter_Detail

            ' Sends the dataset's pending changes through the write commands built for the detail
            ' adapter.
            If Not .Update(ds) Then
                ' y'a une erreur 
                Call f_Catch_Error(.ErrorMsg, "Update_Detail_Opport_Part")
                Return False
            End If

        End With

        'tout c'est bien passe
        Return True

    End Function

    ' ---------------------------------------------------------------------------------
    ' Lire Liste
    ' ---------------------------------------------------------------------------------
    Public Function Fill_Liste_Opport_Part(ByVal ds As dsOpportPart1, ByVal p_id_opport As Integer) As Boolean

        If _DataAdapter_Liste Is Nothing Then
            ' Built on the first list fill and reused afterwards.
            f_Initialiser_Adapter_Liste()
        End If

        With _DataAdapter_Liste
            .SelectParameters("@id_opport") = p_id_opport

            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Opport_Part")
                Return False
            End If

        End With

        'Renvoyer le résultat
        Return True

    End Function

    ' -------------------------------------------------------------------------------------
    ' suppression d'une opportunite
    ' -------------------------------------------------------------------------------------
    Public Function Remove_Opport_Part(ByVal p_id_Opport_Part As Integer) As Boolean
        Dim cmd As Calrevo.Data.claDataCommand

        ' The row is only marked annule = 1, which hides it from the list and from every count
        ' below.
        cmd = _DataObjectProvider.NewDataCommand
        With cmd

            ' --- Requete SQL 
            .CommandText = "UPDATE crmd_opport_part SET annule = 1 WHERE id_opport_part = " & p_id_Opport_Part.ToString

            ' Nothing checks how many rows changed, so an unknown id still returns True.
            If Not .ExecuteNonQuery() Then
                Call f_Catch_Error(.ErrorMsg, "Remove_Opport_Part")
                Return False
            End If

        End With

        Return True

    End Function

    ' -----------------------------------------------------------------------------------
    ' Chercher un ID par objet
    ' ------------------------------------------------------------------------------------
    Public Function GetId_ByObjet(ByVal Objet As String) As Boolean

        Dim cmd As Calrevo.Data.claDataCommand
        ' A new command per call; the result fields are reset before the query runs.
        cmd = _DataObjectProvider.NewDataCommand

        ' --- Resultat vide 
        f_Raz_Result()

        With cmd
            ' The match ignores case, and doubling single quotes keeps the text inside the SQL
            ' literal, so "l'offre" becomes 'L''OFFRE'. Only rows of this environment count whose
            ' participant and opportunity are both not cancelled.
            .CommandText = "SELECT pa.id_opport_part" &
                           " FROM crmd_opport_part pa" &
                           " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport " &
                           " WHERE UPPER(pa.objet_part) = '" & Objet.ToUpper.Replace("'", "''") & "'" &
                           " AND pa.id_env = " & _Id_env.ToString &
                           " AND pa.annule = 0 AND op.annule = 0"

            ' A failing query raises; a query with no row is not a failure and is handled below.
            If Not .ExecuteScalar() Then
                Call f_Catch_Error(.ErrorMsg, "GetId_ByObjet")
                Return False
            End If

            ' -- En cas d'echec 
            If .NotFound Then
                ' With no match the method still returns True, and Result_Id stays 0 from
                ' f_Raz_Result, so callers test Result_Id.
                Return True
            End If

            ' When several rows match, the value is whatever single result ExecuteScalar returns.
            _Result_Id = CType(.Result, Integer)

        End With

        Return True
    End Function
    ' -----------------------------------------------------------------------------------
    ' Chercher un ID Societe
    ' ------------------------------------------------------------------------------------
    Public Function GetIdSociete_ByOpport(ByVal p_id_opport As Integer) As Boolean

        Dim cmd As Calrevo.Data.claDataCommand
        cmd = _DataObjectProvider.NewDataCommand

        ' --- Resultat vide 
        f_Raz_Result()

        With cmd
            ' Reads the company of the opportunity itself; unlike the other lookups it does not
            ' filter on annule or environment.
            .CommandText = "SELECT id_societe " &
                           " FROM crmd_opport_info " &
                           " WHERE id_opport = " & p_id_opport

            ' A failing query raises through f_Catch_Error.
            If Not .ExecuteScalar() Then
                Call f_Catch_Error(.ErrorMsg, "GetIdSociete_ByOpport")
                Return False
            End If

            ' -- En cas d'echec 
            If .NotFound Then
                ' An unknown opportunity leaves Result_Id at 0 and still returns True.
                Return True
            End If

            ' Result_Id holds the opportunity's id_societe after this.
            _Result_Id = CType(.Result, Integer)

        End With

        Return True
    End Function

    ' ---------------------------------------------------------------------------------
    ' compter les opportunités rattachées à une societe 
    ' ---------------------------------------------------------------------------------
    Public Function Count_BySociete(ByVal p_Id_Societe As Integer) As Integer
        ' Retour -1 ok, 0 en cas d'erreur

        Dim cmd As Calrevo.Data.claDataCommand
        ' The return value only reports success: -1 when the count was read, 0 on failure; the
        ' count itself is in Result_Count.
        cmd = _DataObjectProvider.NewDataCommand

        ' --- Resultat vide 
        f_Raz_Result()

        With cmd
            ' Counts live participant rows of a company whose opportunity is also not cancelled.
            .CommandText = "SELECT count(*)" &
                           " FROM crmd_opport_part pa" &
                           " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport " &
                           " WHERE pa.id_societe = " & p_Id_Societe.ToString &
                           " AND pa.annule = 0 AND op.annule = 0"

            If Not .ExecuteScalar() Then
                Call f_Catch_Error(.ErrorMsg, "Count_BySociete")
                Return 0
            End If

            ' count(*) always yields a row, so no NotFound check is needed; no match gives 0.
            _Result_Count = CType(.Result, Integer)

        End With

        ' -1 signals success, so callers must not read the return value as the count.
        Return -1
    End Function

    ' ---------------------------------------------------------------------------------
    ' compter les objet d'une societe pour une opportunité pour doublons 
    ' ---------------------------------------------------------------------------------
    Public Function Count_ByOpport_Societe(ByVal p_Id_Opport As Integer, ByVal p_Id_Societe As Integer,
                                           ByVal p_Id_Opport_part_exclu As Integer) As Integer
        ' Retour -1 ok, 0 en cas d'erreur

        Dim cmd As Calrevo.Data.claDataCommand
        cmd = _DataObjectProvider.NewDataCommand

        ' --- Resultat vide 
        f_Raz_Result()

        With cmd
            ' Counts other live rows of the same company on the same opportunity; editing row 12
            ' passes 12, so the row itself is not counted as its own duplicate.
            .CommandText = "SELECT count(*)" &
                           " FROM crmd_opport_part pa" &
                           " WHERE pa.id_societe = " & p_Id_Societe.ToString &
                           " AND pa.id_opport = " & p_Id_Opport.ToString &
                           " AND pa.id_opport_part <> " & p_Id_Opport_part_exclu.ToString &
                           " AND pa.annule = 0"

            If Not .ExecuteScalar() Then
                Call f_Catch_Error(.ErrorMsg, "Count_ByOpport_Societe")
                Return 0
            End If

            ' A value above 0 means the company already appears on this opportunity in another
            ' row.
            _Result_Count = CType(.Result, Integer)

        End With

        Return -1
    End Function

    ' ---------------------------------------------------------------------------------
    ' compter les opportunités rattachées à un contact
    ' ---------------------------------------------------------------------------------
    Public Function Count_ByContact(ByVal p_Id_Contact As Integer) As Integer
        ' Retour -1 ok, 0 en cas d'erreur

        Dim cmd As Calrevo.Data.claDataCommand
        cmd = _DataObjectProvider.NewDataCommand

        ' --- Resultat vide 
        f_Raz_Result()

        With cmd
            ' Counts live participant rows naming this contact, again only under opportunities not
            ' cancelled.
            .CommandText = "SELECT count(*)" &
                           " FROM crmd_opport_part pa" &
                           " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport " &
                           " WHERE pa.id_contact = " & p_Id_Contact.ToString &
                           " AND pa.annule = 0 AND op.annule = 0"

            If Not .ExecuteScalar() Then
                Call f_Catch_Error(.ErrorMsg, "Count_ByContact")
                Return 0
            End If

            ' The count is read from Result_Count after the call; no match gives 0.
            _Result_Count = CType(.Result, Integer)

        End With

        ' -1 signals success, the same convention as the other counting methods.
        Return -1
    End Function

#End Region

End Class
