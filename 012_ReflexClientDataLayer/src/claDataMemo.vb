' Reads and writes memo (note) records for one environment and one owning table, using adapters on
' a connection picked at construction. The constructor builds the list and detail adapters at
' once. The extra adapters needed by Fill_Liste_Notes are built on its first call. Environment and
' table ids are joined as literals into the SQL text when an adapter is built, while per-call
' values travel as adapter parameters. Each failure goes through f_Catch_Error, which stores the
' message in ErrorMsg and raises it as an error for the caller.
Imports ReflexClient.StorageArea

Imports Calrevo.Data

Public Class claDataMemo

    '------------------------------------------------
    '-----------  Declaration des variables  --------

    Private _DataObjectProvider As claDataObjectProvider

    ''' <summary>
    ''' Lists the memos of one record of the owning table, with creator name and category label;
    ''' built in the constructor.
    ''' </summary>
    Private _DataAdapter_Liste As claDataAdapter
    ''' <summary>
    ''' This adapter and the four below it stay Nothing until the first Fill_Liste_Notes call builds
    ''' them together.
    ''' </summary>
    Private _DataAdapter_Liste_Memo2 As claDataAdapter
    Private _DataAdapter_Categorie As claDataAdapter
    Private _DataAdapter_Etablissement As claDataAdapter
    Private _DataAdapter_User_Modif As claDataAdapter
    Private _DataAdapter_User_Crea As claDataAdapter
    Private _DataAdapter_Detail As claDataAdapter
    ''' <summary>
    ''' Captured into SQL text when each adapter is built, so it must be set before any
    ''' f_Initialiser_ call.
    ''' </summary>
    Private _Id_env As Integer
    Private _Id_Table As eSchemaTable
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    Private _ErrorMsg As String = ""

    '----------------------------------------
    '-----------  Constructeur  --------

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable)
        ' Without a connection number, the first connection (g_Cnx1) is used.
        Me.New(p_Id_env, p_Id_Table, CByte(1))
    End Sub

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable, ByVal p_num_connexion As Byte)

        ' Any number other than 1 or 2 raises through f_Catch_Error before the ids are stored or
        ' adapters built, so construction fails.
        Select Case p_num_connexion
            Case 1 : _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2 : _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else : f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env
        _Id_Table = p_Id_Table

        ' Runs after _Id_env and _Id_Table are assigned, because the list query text embeds both
        ' values.
        f_Initialiser_Adapter_Liste()
        f_Initialiser_Adapter_Detail()

    End Sub

    '-----------------------------------------------------
    '-----------  Implementation des fonctions  -----------------------

    '-----  proprietes  ----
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

    '-----  internal functions  -----
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        ' The phase is appended to the message, e.g. phase "Remove_Memo" adds a line reading
        ' "Phase   : ClaDataMemo / Remove_Memo".
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataMemo / " & p_ErrorPhase
        ' Raises error number vbObjectError + 513 with the phase as source, so execution leaves
        ' the calling method here and the caller must handle the error.
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' Clears the result properties and the last error message.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""
    End Sub
    Private Sub f_Initialiser_Adapter_Liste()

        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter

        With _DataAdapter_Liste
            .SelectText = "SELECT mo.id_memo, mo.id_categorie_memo, mo.code_couleur, mo.memo"
            .SelectText &= ", mo.date_creation, mo.id_user_creation, mo.date_modif, mo.id_user_modif"
            ' Builds the creator label as "nom, prenom"; the LEFT OUTER JOIN keeps memos whose
            ' creator has no matching user row.
            .SelectText &= ", us1.nom + ', ' + us1.prenom AS lib_user_creation"
            .SelectText &= ", ca.lib_categorie_memo"
            .SelectText &= " FROM crmd_memo mo"
            .SelectText &= " LEFT OUTER JOIN crmp_user us1 ON mo.id_user_creation = us1.id_user "
            ' A plain inner JOIN, so a memo whose category id matches no category row is dropped
            ' from the list.
            .SelectText &= " JOIN crmp_categorie_mem ca ON mo.id_categorie_memo = ca.id_categorie_memo"
            ' Environment and table are literals, and only the key and date vary per call; annule
            ' = 0 hides memos cancelled by Remove_Memo.
            .SelectText &= " WHERE mo.id_env = " & _Id_env.ToString & " AND mo.annule = 0"
            .SelectText &= " AND mo.id_table = " & CInt(_Id_Table) & " AND mo.id_cle_table = @id_cle"
            ' Strict less-than, so a memo created exactly at the given date is not returned.
            .SelectText &= " AND mo.date_creation < @date_creation"
            .AddSelectParameter("@id_cle", "id_cle_table", eDataType.Integer, False)
            .AddSelectParameter("@date_creation", "date_creation", eDataType.Date, False)
            .AddTableMappings("crmd_memo")
        End With

    End Sub
    Private Sub f_Initialiser_Adapter_Liste_Memo2()

        _DataAdapter_Liste_Memo2 = _DataObjectProvider.NewFillAdapter

        With _DataAdapter_Liste_Memo2

            ' OUTER APPLY with TOP 1 ordered by id_doc takes the lowest non-cancelled document of
            ' each memo, and ISNULL turns "no document" into 0, so a memo without attachments
            ' still appears with premier_id_doc = 0. Unlike the list adapter, this covers every
            ' table and key of the environment.
            .SelectText = "SELECT mo.id_memo, mo.id_table, mo.id_cle_table, mo.id_categorie_memo, mo.code_couleur, mo.memo, mo.date_creation, mo.id_user_creation, mo.date_modif, mo.id_user_modif, ISNULL(dh.id_doc,0) AS premier_id_doc " _
                        & "FROM crmd_memo mo  " _
                        & "OUTER APPLY (  SELECT TOP 1 id_doc " _
                        & " FROM crmd_doc_header dh " _
                        & " WHERE mo.id_memo = dh.id_memo AND dh.annule = 0 " _
                        & "ORDER BY id_doc) dh " _
                        & " WHERE mo.id_env = " & _Id_env.ToString & " AND mo.annule = 0"

            .AddTableMappings("crmd_memo")
        End With

        _DataAdapter_Categorie = _DataObjectProvider.NewFillAdapter
        With _DataAdapter_Categorie
            ' Category lookup for the same environment, excluding cancelled categories.
            .SelectText = " SELECT id_categorie_memo, lib_categorie_memo FROM crmp_categorie_mem WHERE id_env = " & _Id_env.ToString & " AND annule = 0"
            .AddTableMappings("crmp_categorie_mem")
        End With

        _DataAdapter_Etablissement = _DataObjectProvider.NewFillAdapter
        With _DataAdapter_Etablissement
            .SelectText = " SELECT id_etablissement, lib_etablis, annule, id_societe " _
                            & " FROM crmd_etablissement " _
                            & " WHERE id_env = " & _Id_env.ToString & " AND annule = 0"
            .AddTableMappings("crmd_etablissement")
        End With

        _DataAdapter_User_Modif = _DataObjectProvider.NewFillAdapter
        With _DataAdapter_User_Modif
            ' Same user query as the next adapter but mapped to another table name, so the dataset
            ' keeps separate lookup tables for modifier and creator; neither is filtered by
            ' environment.
            .SelectText = " SELECT id_user,nom + ', ' + prenom AS nom_prenom_user FROM crmp_user"
            .AddTableMappings("crmp_user_modif")
        End With

        _DataAdapter_User_Crea = _DataObjectProvider.NewFillAdapter
        With _DataAdapter_User_Crea
            .SelectText = " SELECT id_user,nom + ', ' + prenom AS nom_prenom_user FROM crmp_user"
            .AddTableMappings("crmp_user_crea")
        End With
    End Sub

    Private Sub f_Initialiser_Adapter_Detail()

        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        ' Rows from the single-memo query land in the crmd_memo table of the target dataset.
        _DataAdapter_Detail.AddTableMappings("crmd_memo")


        With _DataAdapter_Detail

            'declaration des parametres pour les ordres sql

            .AddSelectParameter("@id_memo", "id_memo", eDataType.Integer, False)
            ' Loads one memo by id with all columns; there is no annule filter, so a cancelled
            ' memo can still be loaded.
            .SelectText = "SELECT * FROM crmd_memo WHERE id_memo = @id_memo "

            ' The write, insert and where parameters are all declared before BuildWriteCommands
            ' runs, so the generated commands can use them.
            .AddWriteParameter("@annule", "annule", eDataType.Boolean, False)
            .AddWriteParameter("@id_categorie_memo", "id_categorie_memo", eDataType.Integer, False)
            .AddWriteParameter("@code_couleur", "code_couleur", eDataType.Integer, False)
            .AddWriteParameter("@memo", "memo", eDataType.Text, False)
            .AddWriteParameter("@date_modif", "date_modif", eDataType.Date, False)
            .AddWriteParameter("@id_user_modif", "id_user_modif", eDataType.Bigint, False)

            .AddInsertParameter("@id_env", "id_env", eDataType.SmallInt, False)
            .AddInsertParameter("@id_memo", "id_memo", eDataType.Integer, False)
            .AddInsertParameter("@id_table", "id_table", eDataType.SmallInt, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddInsertParameter("@date_creation", "date_creation", eDataType.Date, False)
            .AddInsertParameter("@id_user_creation", "id_user_creation", eDataType.Bigint, False)

            .AddWhereParameter("@id_memo", "id_memo", eDataType.Integer, False)

            ' Must stay last in this block; parameters added after this call would not be part of
            ' the commands it builds.
            .BuildWriteCommands()

        End With
    End Sub

    '-------------------------------------------------------
    '-----  fonctions utilisees par d'autres couches  -----

    ' Nouvelle note, non enregistrée, de la table et de l'environnement de l'objet.
    Public Sub Init_Row_Memo(ByVal Row As dsMemo0.crmd_memoRow)
        ' Fills a new row with defaults: id_memo and id_cle_table are 0 and both dates are Now.
        ' The caller sets the key, category, text and users before saving.
        With Row
            .id_memo = 0
            .id_env = _Id_env
            .id_table = _Id_Table
            .id_cle_table = 0
            .annule = False
            .id_categorie_memo = 0
            .code_couleur = 0
            .memo = ""
            .date_creation = Now
            .id_user_creation = 0
            .date_modif = Now
            .id_user_modif = 0
        End With
    End Sub

    ''' <summary>
    ''' Sets the id parameter and fills ds with that memo; on failure the adapter's message is
    ''' raised through f_Catch_Error.
    ''' </summary>
    Public Function Fill_Detail_Memo(ByVal ds As dsMemo0, ByVal p_id_memo As Integer) As Boolean

        With _DataAdapter_Detail

            .SelectParameters("@id_memo") = p_id_memo

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Memo")
                Return False
            End If

        End With

        Return True

    End Function
    ''' <summary>
    ''' Saves the changed rows of ds through the commands built in f_Initialiser_Adapter_Detail.
    ''' </summary>
    Public Function Update_Detail_Memo(ByVal ds As dsMemo0) As Boolean

        With _DataAdapter_Detail
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Memo")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' For p_id_cle = 42 and a date D, fills ds with the non-cancelled memos of this environment
    ''' and table whose key is 42 and that were created before D.
    ''' </summary>
    Public Function Fill_Liste_Memo(ByVal ds As dsMemo1, ByVal p_id_cle As Integer, ByVal p_date_creation As Date) As Boolean

        With _DataAdapter_Liste

            .SelectParameters("@id_cle") = p_id_cle
            .SelectParameters("@date_creation") = p_date_creation

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Memo")
                Return False
            End If

        End With

        Return True

    End Function

    'Alimentation du dataset des memos pour la nouvelle version du module
    '----------------
    ' Version 2.5
    '----------------
    Public Function Fill_Liste_Notes(ByVal p_ds As dsMemo2, _
                                     ByRef p_dsSociete As dsSociete1, ByRef p_dsOpport As dsOpport1, ByRef p_dsAction As dsAction1, _
                                     ByRef p_dsContact As dsContact1, ByRef p_dsGroupe As dsGroupe1) As Boolean


        ' Builds the memo, category, establishment and user adapters once per instance; later
        ' calls reuse them.
        If _DataAdapter_Liste_Memo2 Is Nothing Then
            f_Initialiser_Adapter_Liste_Memo2()
        End If

        'Alimentation des servants dans le DS
        '-----------------------------------------------------------------
        '----------------- Liste des notes et pieces jointes -------------
        '-----------------------------------------------------------------

        With _DataAdapter_Liste_Memo2

            ' The fills run in a fixed order (memos, categories, establishments, modifier and
            ' creator users), and the first failure stops the method.
            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : memos")
                Return False
            End If

        End With

        With _DataAdapter_Categorie

            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : categories")
                Return False
            End If

        End With

        With _DataAdapter_Etablissement

            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : Etablissements")
                Return False
            End If

        End With

        With _DataAdapter_User_Modif

            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : User Modif")
                Return False
            End If

        End With

        With _DataAdapter_User_Crea

            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : User Crea")
                Return False
            End If

        End With

        ' Each of the five reference tables below follows one rule: if the caller passed no
        ' dataset, the table is read from the database for this environment; otherwise the
        ' caller's table is copied in.
        If p_dsSociete Is Nothing Then

            Dim da As claDataAdapter
            ' A fresh adapter is created on each call that needs the query, since it is not kept
            ' in a field.
            da = _DataObjectProvider.NewFillAdapter
            With da
                .SelectText = " SELECT id_societe,annule,lib_societe,id_commercial,id_commercial_2,id_commercial_3, id_suivi_affaire,id_groupe" _
                            & " FROM crmd_societe" _
                            & " where id_env = " & _Id_env.ToString & " AND annule = 0"

                .AddTableMappings("crmd_societe")

                If Not .Fill(p_ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : societe")
                    Return False
                End If

            End With

        Else

            ' Cleared first so rows from a previous call do not mix with the merged ones;
            ' MissingSchemaAction.Ignore drops source columns that the crmd_societe table of
            ' dsMemo2 lacks.
            p_ds.crmd_societe.Clear()
            p_ds.crmd_societe.Merge(p_dsSociete.crmd_societe, False, System.Data.MissingSchemaAction.Ignore)

        End If

        ' Groups: read from the database when p_dsGroupe is Nothing, otherwise copied from it.
        If p_dsGroupe Is Nothing Then

            Dim da As claDataAdapter
            da = _DataObjectProvider.NewFillAdapter
            With da
                .SelectText = " SELECT id_groupe,lib_groupe,annule " _
                            & " FROM crmd_groupe" _
                            & " where id_env = " & _Id_env.ToString & " AND Annule = 0"

                .AddTableMappings("crmd_groupe")

                If Not .Fill(p_ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : Groupes")
                    Return False
                End If

            End With
        Else

            ' Clear then merge, with the same column rule as for companies.
            p_ds.crmd_groupe.Clear()
            p_ds.crmd_groupe.Merge(p_dsGroupe.crmd_groupe, False, System.Data.MissingSchemaAction.Ignore)

        End If

        ' Contacts, with the contact name built as "nom, prenom" in the query.
        If p_dsContact Is Nothing Then

            Dim da As claDataAdapter
            da = _DataObjectProvider.NewFillAdapter
            With da
                .SelectText = " SELECT id_contact, nom + ', ' + prenom AS nom_prenom_contact,annule,id_societe " _
                                & " FROM crmd_contact" _
                                & " where  id_env = " & _Id_env.ToString & " AND Annule = 0"


                .AddTableMappings("crmd_contact")

                If Not .Fill(p_ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : Contacts")
                    Return False
                End If

            End With

        Else

            p_ds.crmd_contact.Clear()
            p_ds.crmd_contact.Merge(p_dsContact.crmd_contact, False, System.Data.MissingSchemaAction.Ignore)

        End If

        ' Opportunities: read for this environment or copied from p_dsOpport.
        If p_dsOpport Is Nothing Then

            Dim da As claDataAdapter
            da = _DataObjectProvider.NewFillAdapter
            With da
                .SelectText = " SELECT id_opport,annule,objet,id_societe,id_commercial " _
                            & " FROM crmd_opport_info" _
                            & " where id_env = " & _Id_env.ToString & " AND annule = 0"

                .AddTableMappings("crmd_opport_info")

                If Not .Fill(p_ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : opportunites")
                    Return False
                End If

            End With

        Else

            p_ds.crmd_opport_info.Clear()
            p_ds.crmd_opport_info.Merge(p_dsOpport.crmd_opport_info, False, System.Data.MissingSchemaAction.Ignore)

        End If

        ' Actions: read for this environment or copied from p_dsAction.
        If p_dsAction Is Nothing Then

            Dim da As claDataAdapter
            da = _DataObjectProvider.NewFillAdapter
            With da
                .SelectText = " SELECT id_action,annule,objet,id_societe,id_user_creation,id_user_action,id_user_cloture " _
                            & " FROM crmd_action" _
                            & " where id_env = " & _Id_env.ToString & " AND annule = 0 "

                .AddTableMappings("crmd_action")

                If Not .Fill(p_ds) Then
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Notes : actions")
                    Return False
                End If

            End With

        Else

            p_ds.crmd_action.Clear()
            p_ds.crmd_action.Merge(p_dsAction.crmd_action, False, System.Data.MissingSchemaAction.Ignore)

        End If

        Return True

    End Function
    ''' <summary>
    ''' Soft delete: sets annule = 1 instead of removing the row, so the memo drops out of the list
    ''' queries that filter on annule = 0.
    ''' </summary>
    Public Function Remove_Memo(ByVal p_id_Memo As Integer) As Boolean

        Dim da As claDataCommand

        da = _DataObjectProvider.NewDataCommand
        With da

            ' The id is an Integer turned into text, so only digits and a sign can enter the SQL.
            .CommandText = "UPDATE crmd_memo SET annule = 1 WHERE id_memo = " & p_id_Memo.ToString

            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Remove_Memo")
                Return False
            End If

        End With

        Return True

    End Function
    ''' <summary>
    ''' Writes only the modifier and modification date of one memo, without loading it through the
    ''' detail adapter.
    ''' </summary>
    Public Function Actualiser_Modif_Memo(ByVal p_id_Memo As Integer, ByVal p_id_User_Modif As Integer, ByVal p_Date_Modif As Date) As Boolean

        Dim CMD As claDataCommand

        CMD = _DataObjectProvider.NewDataCommand
        With CMD

            ' The date goes through SQLvalue_DateTime to get its SQL literal form, while both ids
            ' are joined as integers.
            .CommandText = "UPDATE crmd_memo SET " & _
                           "  id_user_modif = " & p_id_User_Modif & _
                           "         ,date_modif = " & _DataObjectProvider.SQLvalue_DateTime(p_Date_Modif) & _
                           " WHERE id_memo = " & p_id_Memo

            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Actualiser_Modif_Memo")
                Return False
            End If

        End With

        Return True

    End Function

End Class
