Imports Calrevo.Data
Imports ReflexClient.StorageArea
Public Class claDataModif


    Private _DataObjectProvider As claDataObjectProvider
    ''' <summary>
    ''' Built once in the constructor and reused by every Update_Liste_Modif call.
    ''' </summary>
    Private _DataAdapter_Liste_Modif As claDataAdapter
    ''' <summary>
    ''' Shared by every GetId_Modif call; each call overwrites the three parameter values before
    ''' executing.
    ''' </summary>
    Private _DataCommand_GetId_Modif As claDataCommand
    Private _ErrorMsg As String = ""


    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Appends a phase line to the wrapper's message and keeps the result for ErrorMsg. It then
    ''' raises it as error vbObjectError + 513, with the phase as source, so execution leaves the
    ''' calling method.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataSynchro / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    Private Sub f_Raz_Result()
        _ErrorMsg = ""
    End Sub
    ''' <summary>
    ''' The provider must be created first, because both initialiser methods ask it for their
    ''' adapter or command.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '/ Initialisation + ouverture de la connexion
        '--------------------------------------------
        _DataObjectProvider = New claDataObjectProvider(g_Cnx1)

        '/ Initialisation
        '----------------

        ' Ajouter Modif 

        f_Initialiser_Adapter_Liste_Modif()

        ' Recupérer l'identifiant d'une modification si elle existe déja 

        f_initialiser_Command_GetId_Modif()

    End Sub
    ' La table crms_modif


    Private Sub f_Initialiser_Adapter_Liste_Modif()

        _DataAdapter_Liste_Modif = _DataObjectProvider.NewDataAdapter
        _DataAdapter_Liste_Modif.AddTableMappings("crms_Modif")

        With _DataAdapter_Liste_Modif  'crms_Modif

            .SelectText = "SELECT * FROM crms_modif"

            ' Each insert parameter binds a placeholder to the dataset column of the same name.
            ' This includes id_modif, so rows passed to Update_Liste_Modif must already carry that
            ' value.
            .AddInsertParameter("@id_modif", "id_modif", eDataType.Integer, False)


            .AddInsertParameter("@id_table", "id_table", eDataType.Tinyint, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddInsertParameter("@id_colonne", "id_colonne", eDataType.Tinyint, False)

            .AddInsertParameter("@val_entiere", "val_entiere", eDataType.Integer, False)
            .AddInsertParameter("@val_text", "val_text", eDataType.STRING, False)
            .AddInsertParameter("@val_datetime", "val_datetime", eDataType.Date, False)
            .AddInsertParameter("@date_modif", "date_modif", eDataType.Date, False)

            .BuildWriteCommands()
        End With

    End Sub

    Private Sub f_initialiser_Command_GetId_Modif()

        _DataCommand_GetId_Modif = _DataObjectProvider.NewDataCommand
        With _DataCommand_GetId_Modif   'crms_modif
            ' A stored row matches when its id_colonne equals the requested column or is 250, so a
            ' row with 250 is found whatever column is asked for.
            .CommandText = "SELECT id_modif " & _
                           "FROM crms_modif " & _
                           "WHERE id_table = @id_table " & _
                           "AND id_cle_table = @id_cle_table " & _
                           "AND (id_colonne = @id_colonne " & _
                           "or id_colonne = 250)"

            .AddParameter("@id_table", "id_table", eDataType.Tinyint, False)
            .AddParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddParameter("@id_colonne", "id_colonne", eDataType.Tinyint, False)


        End With

    End Sub

    ' La table crms_modif
    Public Function Update_Liste_Modif(ByVal ds As dsModif0) As Boolean
        '  à ce niveau l'applicaiton metier est déja prete exeuter
        With _DataAdapter_Liste_Modif    'crms_Modif
            ' Pushes the pending row changes in ds through the prepared adapter. A False result
            ' hands the adapter's message to f_Catch_Error.
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_Modif")
                Return False
            End If
        End With
        Return True
    End Function

    'Recherche de l'enregistrement  (pour le faire maj)
    Public Function GetId_Modif(ByVal p_id_table As Integer, ByVal p_id_cle_table As Integer, ByVal p_id_colonne As Integer) As Long

        With _DataCommand_GetId_Modif
            .Parameters("@id_table") = p_id_table
            .Parameters("@id_cle_table") = p_id_cle_table
            .Parameters("@id_colonne") = p_id_colonne
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "GetId_Modif")
                Return 0
            End If
            ' When no row matches, the result is 0; otherwise the first id returned is converted
            ' to Long.
            If .NotFound Then
                Return 0
            Else : Return CLng(.Result)
            End If
        End With

    End Function


    ' 17/05/05 Ajout du filtre par Identifiant
    ' 15/05/07    Ajout Modification type erp
    Public Function Fill_Liste_Modif(ByVal ds As dsModif2, ByVal p_id_table As Integer, ByVal p_id_colonne As Integer _
    , ByVal p_id_cle_table As Integer) As Boolean
        ' remplir ds.crms_modif_e et ensuite la table fille ds.crms_modif_d
        Dim strFilter As String = ""

        ' Set before loading, so each header row counts its detail rows through the dataset's
        ' child relation. The Child syntax needs ds to hold a relation from crms_modif_e to
        ' crms_modif_d.
        ds.crms_modif_e.Columns("nb_champs").Expression = "count(child.id_modif)"

        ' The filter is built only when a table is given. For example, table 3, column 250 and key
        ' 7 give " WHERE id_table = 3 AND id_colonne IN (250,251,252) AND id_cle_table = 7". A
        ' table of 0 loads every row, even if a column or key is passed.
        If p_id_table > 0 Then
            strFilter = " WHERE id_table = " & p_id_table
            If p_id_colonne = 250 Then
                strFilter &= " AND id_colonne IN (250,251,252)"
            ElseIf p_id_colonne > 0 Then
                strFilter = strFilter & " AND id_colonne = " & p_id_colonne
            End If
            If p_id_cle_table > 0 Then
                strFilter = strFilter & " AND id_cle_table = " & p_id_cle_table
            End If
        End If


        Dim da As claDataAdapter
        da = _DataObjectProvider.NewDataAdapter

        ' remplir ds.crms_modif_e 
        With da
            ' The header pass keeps each table and key pair once. It uses the same filter as the
            ' detail pass, so headers and details cover the same rows.
            .SelectText = "SELECT DISTINCT id_table, id_cle_table"
            .SelectText &= " FROM crms_modif"
            .SelectText &= strFilter
            .SelectText &= " ORDER BY id_table, id_cle_table"

            .AddTableMappings("crms_modif_e")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif_e")
                Return False
            End If
        End With

        'remplir ds.crms_modif_d
        da = _DataObjectProvider.NewDataAdapter
        With da
            ' Detail rows arrive in id_modif order, regardless of their table or key.
            .SelectText = "SELECT id_modif, id_table, "
            .SelectText &= "id_cle_table, id_colonne, date_modif,"
            .SelectText &= "val_entiere, val_text, val_datetime"
            .SelectText &= " FROM crms_modif"
            .SelectText &= strFilter
            .SelectText &= " ORDER BY id_modif"

            .AddTableMappings("crms_modif_d")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif_d")
                Return False
            End If
        End With

        Return True

    End Function


    ' 05/06/07    Ajout
    Public Function Fill_Liste_ReferenceERP(ByVal ds As dsReferenceERP1) As Boolean
        Dim daReferenceERP As claDataAdapter
        daReferenceERP = _DataObjectProvider.NewDataAdapter
        '/ remplir ReferenceERP 
        With daReferenceERP
            .SelectText = "SELECT id_table, "
            .SelectText &= "id_cle_table, id_colonne, id_session, id_modif"
            .SelectText &= " FROM crms_reference_erp"
            ' Loads the whole reference table without any filter, sorted by table, key and column.
            .SelectText &= " ORDER BY id_table, id_cle_table, id_colonne"
            .AddTableMappings("crms_reference_erp")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_ReferenceERP")
                Return False
            End If
        End With
        Return True
    End Function


    '/==============================================
    ' Chercher Enregistrement futur mise à jour
    '/==============================================
    Public Function Cherche_Enregistrement(ByVal p_idTable As Integer, ByVal p_idColonne As Integer, ByVal p_idIdentifiant As Integer) As Integer

        Dim cmd As claDataCommand
        cmd = _DataObjectProvider.NewDataCommand
        With cmd
            ' Unlike GetId_Modif, the column must match exactly, with no 250 alternative. Both a
            ' missing row and a failed query lead to -1 here rather than 0.
            .CommandText = "SELECT id_modif  " & _
                           " FROM crms_modif " & _
                           " WHERE id_table = " & p_idTable.ToString & _
                           " AND id_cle_table = " & p_idIdentifiant.ToString & _
                           " AND id_colonne = " & p_idColonne.ToString
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "Cherche_Enregistrement")
                Return -1
            ElseIf .NotFound Then
                Return -1
            Else
                Return CInt(.Result)
            End If
        End With

    End Function
End Class
