' Reads and writes document records split into a header table and a body table, with the body
' table looked up in a companion database whose name is the client base name prefixed with doc_.
' The constructor picks a numbered connection, stores the environment and parent table, and builds
' the header detail adapter and both list adapters straight away; the body adapter is built only
' on first use. Each data method first clears the result fields and error message, then runs one
' adapter or command. A reported failure goes through f_Catch_Error, which records the message and
' raises, so it reaches the caller as an exception. Headers are never deleted here: the annule and
' body_epure flags decide which documents the list queries return and which bodies may be removed.
Imports Calrevo.Data   '  codes peunts dans DLL VSdata7
Imports ReflexClient.StorageArea

Public Class claDataDoc

    ''' <summary>
    ''' Created in the constructor from the chosen connection; every adapter and command below is
    ''' obtained from it, so all of them run on that one connection.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider

    ''' <summary>
    ''' Both detail adapters select by id_doc; the body adapter stays Nothing until
    ''' Fill_Detail_Doc_Body or Update_Detail_Doc_Body first needs it.
    ''' </summary>
    Private _DataAdapter_Detail_Header As claDataAdapter
    Private _DataAdapter_Detail_Body As claDataAdapter

    ''' <summary>
    ''' The SQL text of these two list adapters is fixed once in the constructor, so only their
    ''' select parameters change between calls.
    ''' </summary>
    Private _DataAdapter_Liste_Header_ByIdMemo As claDataAdapter
    Private _DataAdapter_Liste_Header_ByCleTable As claDataAdapter

    ''' <summary>
    ''' Database name of the chosen connection; it qualifies the header table in
    ''' Delete_Doc_Bodys_Annules and is the stem of _BaseDOC_Name.
    ''' </summary>
    Private _BaseCRM_Name As String
    ''' <summary>
    ''' Qualifies crmd_doc_body wherever a query joins headers to bodies across the two databases.
    ''' </summary>
    Private _BaseDOC_Name As String


    ''' <summary>
    ''' Read only while the ByCleTable list adapter is built, where both values are written into the
    ''' SQL text as literals.
    ''' </summary>
    Private _Id_env As Integer
    Private _Id_Table As eSchemaTable

    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    ''' <summary>
    ''' Holds the last composed error text; f_Raz_Result empties it at the start of each data
    ''' method.
    ''' </summary>
    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' Connection a document object is built on: NORMAL is the client base (connection 1).
    ''' </summary>
    Public Enum eModeAffectation As Byte
        NORMAL = 1
    End Enum

    ''' <summary>
    ''' Defaults to connection 1.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable)
        Me.New(p_Id_env, p_Id_Table, 1)
    End Sub

    ' ************************************************************************
    ' * Méthode     : New                                                    *
    ' *                                                                      *
    ' * Description : New - Construction                                     *
    ' *                                                                      *
    ' * Création    : 01/06/2007                                             *
    ' ************************************************************************
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable, ByVal p_num_connexion As Byte)

        ' Only 1 and 2 are accepted; any other number raises from f_Catch_Error before the fields
        ' below are set.
        Select Case p_num_connexion
            Case 1
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx1)
                _BaseCRM_Name = g_Cnx1.DataBaseName
            Case 2
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx2)
                _BaseCRM_Name = g_Cnx2.DataBaseName
            Case Else
                Me.f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        ' These must be stored before f_Initialiser_Adapter_Liste_Header runs, because that method
        ' copies them into the ByCleTable query.
        _Id_env = p_Id_env
        _Id_Table = p_Id_Table

        ' For a connection whose database is crm, this gives doc_crm; it must be set before the
        ' list adapters are built because their joins embed it.
        _BaseDOC_Name = "doc_" & _BaseCRM_Name

        ' Header and list adapters are ready after construction; the body adapter is created on
        ' demand.
        f_Initialiser_Adapter_Detail_Header()
        f_Initialiser_Adapter_Liste_Header()

    End Sub

    ' ************************************************************************
    ' * Méthode     : Propriétiés                                            *
    ' *                                                                      *
    ' * Création    : 21/05/2007                                             *
    ' ************************************************************************
    Public ReadOnly Property Result_Id() As Integer
        Get
            Result_Id = _Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_Libelle() As String
        Get
            Result_Libelle = _Result_Libelle
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Integer
        Get
            Result_Count = _Result_Count
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = _ErrorMsg
        End Get
    End Property

    ' ************************************************************************
    ' * Méthode     : f_Catch_Error                                          *
    ' *                                                                      *
    ' * Description : Traitement des erreurs                                 *
    ' *                                                                      *
    ' * Création    : 28/05/2007                                             *
    ' ************************************************************************
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

        ' For example, a message "Timeout" raised from Fill_Detail_Doc_Header becomes "Timeout", a
        ' line break, then "Phase   : ClaDataDoc / Fill_Detail_Doc_Header".
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataDoc / " & p_ErrorPhase
        ' Err.Raise throws with a fixed error number, the phase as source and the composed text as
        ' description; the same text stays readable through ErrorMsg afterwards.
        Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)

    End Sub

    ' ************************************************************************
    ' * Méthode     : f_Raz_Result                                           *
    ' *                                                                      *
    ' * Création    : 28/05/2007                                             *
    ' ************************************************************************
    Private Sub f_Raz_Result()

        ' Called at the start of every data method so values left by an earlier call do not show
        ' through a later one.
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""

    End Sub

    ' ************************************************************************
    ' * Méthode     : f_Initialiser_Adapter_Detail_Header                   *
    ' *                                                                      *
    ' * Création    : 07/06/2007                                             *
    ' ************************************************************************
    Private Sub f_Initialiser_Adapter_Detail_Header()

        ' Built once in the constructor and reused by Fill_Detail_Doc_Header and
        ' Update_Detail_Doc_Header.
        _DataAdapter_Detail_Header = _DataObjectProvider.NewDataAdapter

        '  la table mapping doit avoit  exactement le nom de la source
        _DataAdapter_Detail_Header.AddTableMappings("crmd_doc_Header")

        With _DataAdapter_Detail_Header

            '-------------------------------------------------------------------------------
            ' Definition de la selection de données
            .AddSelectParameter("@id_doc", "id_doc", eDataType.Integer, False)
            ' Selects every header column for the id_doc passed through @id_doc;
            ' Fill_Detail_Doc_Header sets that parameter before each fill.
            .SelectText = "SELECT * FROM crmd_doc_Header WHERE id_doc = @id_doc "

            '------------------------------------------------------------------------------
            ' Définition des commandes de mise à jour
            .AddWriteParameter("@annule", "annule", eDataType.Boolean, False)

            ' The insert list names id_doc explicitly along with the other header columns, so a
            ' new row must carry its id_doc, date_consultation and body_epure before Update;
            ' Update_Detail_Doc_Header fills the last two for added rows.
            .AddInsertParameter("@id_env", "id_env", eDataType.SmallInt, False)
            .AddInsertParameter("@id_doc", "id_doc", eDataType.Integer, False)
            .AddInsertParameter("@id_memo", "id_memo", eDataType.Integer, False)
            .AddInsertParameter("@id_table", "id_table", eDataType.Tinyint, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddInsertParameter("@extension_doc", "extension_doc", eDataType.String, False)
            .AddInsertParameter("@nom_fichier", "nom_fichier", eDataType.String, False)
            .AddInsertParameter("@taille_ori", "taille_ori", eDataType.Integer, False)
            .AddInsertParameter("@date_creation", "date_creation", eDataType.Date, False)
            .AddInsertParameter("@id_user_creation", "id_user_creation", eDataType.Smallint, False)
            .AddInsertParameter("@date_consultation", "date_consultation", eDataType.Date, False)
            .AddInsertParameter("@body_epure", "body_epure", eDataType.Boolean, False)
            ' Si l'adaptateur calcule la commande Insert comme d'habitude, il va considérer que le champ ID_Doc
            ' est un auto incrément et ne prendra pas sa valeur en compte dans le Insert 
            ' Par contre, si l'Id_Doc a déjà une valeur, il fera un Update en se fiant sur l'Id_Doc du where
            ' Dans ce cas, l'id_Doc du Select et Update sont identiques
            ' Mais attention, cela veut dire que si on change l'Id_Doc, l'update ne se fera pas correctement !
            .AddWhereParameter("@id_doc", "id_doc", eDataType.Integer, False)

            ' Runs last, after the select, write, insert and where parameters are all registered
            ' on the adapter.
            .BuildWriteCommands()
        End With

    End Sub

    ' ************************************************************************
    ' * Méthode     : f_Initialiser_Adapter_Detail_Body                     *
    ' *                                                                      *
    ' * Création    : 07/06/2007                                             *
    ' ************************************************************************
    Private Sub f_Initialiser_Adapter_Detail_Body()

        ' Reached only from the lazy-initialisation checks in the two body methods.
        _DataAdapter_Detail_Body = _DataObjectProvider.NewDataAdapter

        '  la table mapping doit avoit  exactement le nom de la source
        _DataAdapter_Detail_Body.AddTableMappings("crmd_doc_body")

        With _DataAdapter_Detail_Body

            '-------------------------------------------------------------------------------
            ' Definition de la selection de données
            .AddSelectParameter("@id_doc", "id_doc", eDataType.Integer, False)
            ' crmd_doc_body is unqualified here, so it is resolved in the connection's own
            ' database, unlike the list joins that prefix it with _BaseDOC_Name.
            .SelectText = "SELECT * FROM crmd_doc_body WHERE id_doc = @id_doc "

            '------------------------------------------------------------------------------
            ' Définition des commandes de mise à jour
            .AddInsertParameter("@id_doc", "id_doc", eDataType.Integer, False)
            .AddInsertParameter("@data_bin", "data_bin", eDataType.Binary, False)
            .AddInsertParameter("@crc_ori", "crc_ori", eDataType.String, False)
            .AddInsertParameter("@crc_zip", "crc_zip", eDataType.String, False)
            .AddInsertParameter("@taille_ori", "taille_ori", eDataType.Integer, False)
            .AddInsertParameter("@taille_zip", "taille_zip", eDataType.Integer, False)

            .BuildWriteCommands()
        End With

    End Sub

    ' ************************************************************************
    ' * Méthode     : f_Initialiser_Adapter_Liste_Header                    *
    ' *                                                                      *
    ' * Création    : 27/10/2007                                             *
    ' ************************************************************************
    Private Sub f_Initialiser_Adapter_Liste_Header()

        ' Lists the non-cancelled documents of one parent record, for the environment and parent
        ' table fixed in the constructor.
        _DataAdapter_Liste_Header_ByCleTable = _DataObjectProvider.NewDataAdapter

        '--------------------------------------------------------------------------------------------------------
        '  pour récupérer la liste des documents par leur clé dans table parent
        _DataAdapter_Liste_Header_ByCleTable.SelectText = _
         "SELECT hd.id_doc, hd.id_memo, hd.extension_doc, hd.nom_fichier,"

        ' LEFT JOIN plus ISNULL gives 0 when a header has no body row yet, so a document whose
        ' body is absent still appears, with size 0.
        _DataAdapter_Liste_Header_ByCleTable.SelectText &= "ISNULL(bo.taille_zip,0) AS taille_zip_body"

        _DataAdapter_Liste_Header_ByCleTable.SelectText &= " FROM crmd_doc_header hd"

        ' The body table is reached across databases as doc_<base>.dbo.crmd_doc_body, while
        ' crmd_doc_header is read from the connection's own database.
        _DataAdapter_Liste_Header_ByCleTable.SelectText &= _
        " LEFT OUTER JOIN " & _BaseDOC_Name & ".dbo.crmd_doc_body bo ON hd.id_doc = bo.id_doc "

        ' Literals, not parameters: with _Id_env 3 the text gains " WHERE hd.id_env = 3 AND
        ' hd.annule = 0", and the parent table value follows on the next line.
        _DataAdapter_Liste_Header_ByCleTable.SelectText &= _
         " WHERE hd.id_env = " & _Id_env.ToString & " AND hd.annule = 0"

        ' Only the parent record key stays a parameter, so one adapter serves every record of the
        ' same parent table.
        _DataAdapter_Liste_Header_ByCleTable.SelectText &= _
         " AND hd.id_table = " & _Id_Table & " AND hd.id_cle_table = @id_cle"

        ' Oldest documents come first.
        _DataAdapter_Liste_Header_ByCleTable.SelectText &= " ORDER BY hd.date_creation"

        ' Binds @id_cle to the id_cle_table column, and Fill_Liste_Doc_Header_ByCleTable sets its
        ' value before each fill.
        _DataAdapter_Liste_Header_ByCleTable.AddSelectParameter("@id_cle", "id_cle_table", eDataType.Integer, False)
        _DataAdapter_Liste_Header_ByCleTable.AddTableMappings("crmd_doc_header")

        '--------------------------------------------------------------------------------------------------------
        '  pour récupérer la liste des documents prévus 
        _DataAdapter_Liste_Header_ByIdMemo = _DataObjectProvider.NewDataAdapter

        '--------------------------------------------------
        '  liste des documents pour un mémo donné
        _DataAdapter_Liste_Header_ByIdMemo.SelectText = _
                      "SELECT hd.id_doc, hd.id_memo, hd.extension_doc, hd.extension_doc AS icone_doc, hd.nom_fichier,"

        ' Rounds the original size up to whole kilobytes: 1500 bytes gives 1500/1024 ≈ 1.46, then
        ' 2; exactly 1024 gives 1; 0 gives 0. The cast to FLOAT keeps SQL Server from doing
        ' integer division before CEILING.
        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
        "CEILING(CAST(hd.taille_ori AS FLOAT)/1024) AS taille_ori_ko,"

        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
         "hd.date_creation, hd.id_user_creation, ISNULL(bo.taille_zip,0) AS taille_zip_body,"

        ' Under SQL Server's default null handling, a missing user row or a null name part makes
        ' the whole label NULL.
        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
        "us.nom + ', ' + us.prenom AS lib_user_creation"

        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= " FROM crmd_doc_header hd"

        ' LEFT JOIN keeps documents whose creating user has no matching row in crmp_user.
        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
        " LEFT OUTER JOIN crmp_user us ON hd.id_user_creation = us.id_user "
        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
        " LEFT OUTER JOIN " & _BaseDOC_Name & ".dbo.crmd_doc_body bo ON hd.id_doc = bo.id_doc "

        ' Cancelled documents (annule = 1) are excluded, so Remove_Doc_Header hides a document
        ' from this list.
        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= _
         " WHERE hd.id_memo = @id_memo AND hd.annule = 0"

        _DataAdapter_Liste_Header_ByIdMemo.SelectText &= " ORDER BY hd.date_creation"

        _DataAdapter_Liste_Header_ByIdMemo.AddSelectParameter("@id_memo", "id_memo", eDataType.Integer, False)
        _DataAdapter_Liste_Header_ByIdMemo.AddTableMappings("crmd_doc_header")

    End Sub

    ' ************************************************************************
    ' * Méthode     : Fill_Liste_Doc_Header_ByCleTable                       *
    ' *                                                                      *
    ' * Création    : 04/06/2007                                             *
    ' ************************************************************************
    Public Function Fill_Liste_Doc_Header_ByCleTable(ByVal ds As ReflexClient.StorageArea.dsMemo1, ByVal p_id_cle As Integer) As Boolean

        ' Fills the dsMemo1 set with the ByCleTable list for one parent record key.
        f_Raz_Result()

        With _DataAdapter_Liste_Header_ByCleTable

            ' The key is the only value that changes between calls; environment and table are
            ' already in the SQL text.
            .SelectParameters("@id_cle") = p_id_cle

            ' On failure f_Catch_Error raises with the adapter's own message, so control leaves
            ' the method there.
            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Doc_Header_ByCleTable")
                Return False
            End If

            Return True
        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Fill_Liste_Doc_Header_ByIdMemo                         *
    ' *                                                                      *
    ' * Création    : 04/06/2007                                             *
    ' ************************************************************************
    Public Function Fill_Liste_Doc_Header_ByIdMemo(ByVal ds As ReflexClient.StorageArea.dsDocHeader1, ByVal p_Id_Memo As Integer) As Boolean

        f_Raz_Result()

        With _DataAdapter_Liste_Header_ByIdMemo

            ' Sets the memo whose documents are listed; the rows land in the crmd_doc_header table
            ' mapping of dsDocHeader1.
            .SelectParameters("@id_memo") = p_Id_Memo

            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Doc_Header_ByIdMemo")
                Return False
            End If

            Return True
        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Fill_Detail_Doc_Header                                 *
    ' *                                                                      *
    ' * Création    : 07/06/2007                                             *
    ' ************************************************************************
    Public Function Fill_Detail_Doc_Header(ByRef ds As ReflexClient.StorageArea.dsDocHeader0, ByVal p_id_doc As Integer) As Boolean

        f_Raz_Result()

        With _DataAdapter_Detail_Header

            ' Fills the caller's data set with the header row or rows matching p_id_doc.
            .SelectParameters("@id_doc") = p_id_doc

            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Detail_Doc_Header")
                Return False
            End If

            Return True
        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Update_Detail_Doc_Header                               *
    ' *                                                                      *
    ' * Création    : 07/06/2007                                             *
    ' ************************************************************************
    Public Function Update_Detail_Doc_Header(ByVal ds As ReflexClient.StorageArea.dsDocHeader0) As Boolean

        f_Raz_Result()

        ' Ajouter une date de consultation la première fois  
        For Each Row_Doc As ReflexClient.StorageArea.dsDocHeader0.crmd_doc_headerRow In ds.crmd_doc_header
            ' Only rows still pending insertion get these defaults; modified rows keep the values
            ' they already hold.
            If Row_Doc.RowState = DataRowState.Added Then

                ' A new document counts as consulted when it is created, e.g. created at 10:00
                ' gives date_consultation 10:00, and its body starts as not purged.
                Row_Doc.date_consultation = Row_Doc.date_creation
                Row_Doc.body_epure = False

            End If
        Next

        With _DataAdapter_Detail_Header

            ' The adapter applies the pending changes in ds through the commands built in
            ' f_Initialiser_Adapter_Detail_Header.
            If .Update(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Update_Detail_Doc_Header")
                Return False
            End If

            Return True

        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Fill_Detail_Doc_Body                                   *
    ' *                                                                      *
    ' * Création    : 21/05/2007                                             *
    ' ************************************************************************
    Public Function Fill_Detail_Doc_Body(ByRef ds As ReflexClient.StorageArea.dsDocBody0, ByVal p_id_doc As Integer) As Boolean

        f_Raz_Result()

        ' Both body methods run this same check, so whichever is called first builds the adapter
        ' and later calls reuse it.
        If _DataAdapter_Detail_Body Is Nothing Then
            f_Initialiser_Adapter_Detail_Body()
        End If

        With _DataAdapter_Detail_Body

            ' Selects the body row of one document, including its binary content.
            .SelectParameters("@id_doc") = p_id_doc

            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Detail_Doc_Body")
                Return False
            End If

            Return True
        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Update_Detail_Doc_Body                                 *
    ' *                                                                      *
    ' * Création    : 21/05/2007                                             *
    ' ************************************************************************
    Public Function Update_Detail_Doc_Body(ByVal ds As ReflexClient.StorageArea.dsDocBody0) As Boolean

        f_Raz_Result()

        If _DataAdapter_Detail_Body Is Nothing Then
            f_Initialiser_Adapter_Detail_Body()
        End If

        With _DataAdapter_Detail_Body

            ' Sends pending body rows through the insert command built in
            ' f_Initialiser_Adapter_Detail_Body.
            If .Update(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Update_Detail_Doc_Body")
                Return False
            End If

            Return True

        End With

    End Function

    ''' <summary>
    ''' Records a new consultation date on one header, using a one-off command rather than the
    ''' detail adapter.
    ''' </summary>
    Public Function Actualiser_Date_Consultation_Doc(ByVal p_id_Doc As Integer, ByVal p_Date As Date) As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataCommand
            ' The date is turned into SQL text by the provider's SQLvalue_DateTime, and the id is
            ' appended as a number.
            .CommandText = "UPDATE crmd_doc_header SET date_consultation = " & _
                                                       _DataObjectProvider.SQLvalue_DateTime(p_Date) & _
                                              " WHERE id_doc = " & p_id_Doc

            If .ExecuteNonQuery = False Then
                Me.f_Catch_Error(.ErrorMsg, "Actualiser_Consultation_Doc")
                Return False
            End If

            Return True

        End With

    End Function
    ''' <summary>
    ''' Marks a document as cancelled without deleting the header row.
    ''' </summary>
    Public Function Remove_Doc_Header(ByVal p_id_Doc As Integer) As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataCommand

            ' annule = 1 removes the document from both list queries and the missing-body lists,
            ' and makes its body eligible for Delete_Doc_Bodys_Annules; body_epure is reset to 0
            ' at the same time.
            .CommandText = "UPDATE crmd_doc_header SET annule = 1, body_epure = 0 WHERE id_doc = " & p_id_Doc.ToString

            If .ExecuteNonQuery = False Then
                Me.f_Catch_Error(.ErrorMsg, "Remove_Doc_Header")
                Return False
            End If

            Return True

        End With

    End Function
    ''' <summary>
    ''' Flags a header as purged, which keeps it out of both missing-body lists even though its body
    ''' row may be gone.
    ''' </summary>
    Public Function Epurer_Doc_Header(ByVal p_id_Doc As Integer) As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataCommand

            ' Only the body_epure flag changes; annule keeps its current value, so the document
            ' stays in the ordinary lists.
            .CommandText = "UPDATE crmd_doc_header SET body_epure = 1 WHERE id_doc = " & p_id_Doc.ToString

            If .ExecuteNonQuery = False Then
                Me.f_Catch_Error(.ErrorMsg, "Epurer_Doc_Header")
                Return False
            End If

            Return True

        End With

    End Function
    ''' <summary>
    ''' Deletes one document's body row and leaves its header untouched.
    ''' </summary>
    Public Function Delete_Doc_Body(ByVal p_id_Doc As Integer) As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataCommand

            ' With the header still present, not cancelled and body_epure = 0, this document then
            ' shows up in the missing-body lists.
            .CommandText = "DELETE FROM crmd_doc_body WHERE id_doc = " & p_id_Doc.ToString

            If .ExecuteNonQuery = False Then
                Me.f_Catch_Error(.ErrorMsg, "Remove_Doc_Body")
                Return False
            End If

            Return True

        End With

    End Function
    ''' <summary>
    ''' Deletes the bodies of every cancelled document in one statement.
    ''' </summary>
    Public Function Delete_Doc_Bodys_Annules() As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataCommand

            ' The header table is qualified with _BaseCRM_Name while crmd_doc_body is not, so the
            ' statement deletes from the body table of the connection's own database and reads
            ' cancellation flags from the client base.
            .CommandText = "DELETE FROM crmd_doc_body WHERE id_doc IN " & _
                            " (SELECT hd.id_doc FROM " & _BaseCRM_Name & ".dbo.crmd_doc_header hd,crmd_doc_body bo " & _
                             " WHERE hd.id_doc = bo.id_doc AND hd.annule = 1)"
            If .ExecuteNonQuery = False Then
                Me.f_Catch_Error(.ErrorMsg, "Delete_Doc_Bodys_Annules")
                Return False
            End If

            Return True

        End With

    End Function
    ' ************************************************************************
    ' * Méthode     : Fill_Liste_Id_Body_Manquant_Serveur
    ' *                                                              *
    ' * Création    : 12/07/2007                                             *
    ' ************************************************************************
    Public Function Fill_Liste_Id_Body_Manquant_Serveur(ByVal ds As System.Data.DataSet) As Boolean

        f_Raz_Result()

        ' Uses a fresh adapter built for this call only; nothing is kept between calls.
        With _DataObjectProvider.NewDataAdapter

            .AddTableMappings("crmd_doc_header")
            .SelectText = "SELECT hd.id_doc, hd.id_table, hd.id_cle_table"

            .SelectText &= " FROM crmd_doc_header hd "
            .SelectText &= " LEFT OUTER JOIN " & _BaseDOC_Name & ".dbo.crmd_doc_body bo ON hd.id_doc = bo.id_doc "

            ' Anti-join: the LEFT JOIN leaves bo.id_doc NULL exactly when no body row exists, so
            ' the result is every non-cancelled, non-purged header lacking a body, across all
            ' environments and tables.
            .SelectText &= " WHERE hd.annule = 0 AND hd.body_epure = 0 AND bo.id_doc IS NULL "

            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Id_Body_Manquant_Serveur")
                Return False
            End If

            Return True

        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Fill_Liste_Id_Body_Manquant_Client
    ' *                                                              *
    ' * Création    : 12/07/2007                                             *
    ' ************************************************************************
    Public Function Fill_Liste_Id_Body_Manquant_Client(ByVal p_Id_Table As eSchemaTable, ByRef ds As ReflexClient.StorageArea.dsDocHeader2) As Boolean
        ' Stays empty only if the table value is unsupported, and in that case the Case Else
        ' raises before the text is used.
        Dim SelectParent_Text As String = ""
        f_Raz_Result()

        ' Each branch below supplies the SELECT and parent joins; the body join, filters and
        ' ordering are appended afterwards in one place.
        With _DataObjectProvider.NewFillAdapter

            Select Case p_Id_Table

                ' For the general table only header columns are returned, with no owner columns.
                Case eSchemaTable.general

                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table " & _
                    " FROM crmd_doc_header hd "

                Case eSchemaTable.crmd_groupe

                    ' LEFT JOIN on id_groupe keeps documents whose group has no société, with
                    ' ISNULL turning the owner columns into 0; a group with several sociétés
                    ' yields one row per société for the same id_doc.
                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, ISNULL(so.id_societe,0) AS id_societe, " & _
                                                                            " ISNULL(so.id_commercial,0)   AS id_commercial,  " & _
                                                                            " ISNULL(so.id_commercial_2,0)  AS id_commercial_2, " & _
                                                                            " ISNULL(so.id_commercial_3,0) AS id_commercial_3," & _
                                                                            " ISNULL(so.id_suivi_affaire,0) AS id_suivi_affaire " & _
                   " FROM crmd_doc_header hd " & _
                   " LEFT OUTER JOIN crmd_societe so ON hd.id_cle_table = so.id_groupe "

                Case eSchemaTable.crmd_societe

                    ' Inner JOIN: a document whose id_cle_table has no matching société is left
                    ' out of the result.
                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, so.id_societe, " & _
                                                           " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire " & _
                    " FROM crmd_doc_header hd " & _
                    " JOIN crmd_societe so ON hd.id_cle_table = so.id_societe "

                Case eSchemaTable.crmd_etablissement

                    ' Reaches the société through the établissement; documents whose établissement
                    ' or société row is missing are left out.
                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, so.id_societe, " & _
                                       " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire " & _
                    " FROM crmd_doc_header hd " & _
                    " JOIN crmd_etablissement et ON hd.id_cle_table = et.id_etablissement " & _
                    " JOIN crmd_societe       so ON et.id_societe   = so.id_societe "

                Case eSchemaTable.crmd_contact

                    ' The contact must exist, but its société is optional: with no société,
                    ' id_societe becomes 0 and the other owner columns come back NULL.
                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, ISNULL(so.id_societe,0) AS id_societe, " & _
                                       " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire " & _
                    " FROM crmd_doc_header hd " & _
                    " JOIN crmd_contact co ON hd.id_cle_table = co.id_contact " & _
                    " LEFT OUTER JOIN crmd_societe so ON co.id_societe   = so.id_societe "

                Case eSchemaTable.crmd_opport_info

                    ' Adds the opportunity's own commercial as id_commercial_table next to the
                    ' société's owners; the opportunity and its société must both exist.
                    SelectParent_Text = _
                    "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, so.id_societe, " & _
                                       " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire, op.id_commercial AS id_commercial_table" & _
                    " FROM crmd_doc_header hd " & _
                    " JOIN crmd_opport_info op ON hd.id_cle_table = op.id_opport " & _
                    " JOIN crmd_societe     so ON op.id_societe   = so.id_societe "

                ' Adds the action's creating, assigned and closing users under *_table aliases;
                ' the société is optional as for contacts.
                Case eSchemaTable.crmd_action
                    'INC nr 20765
                    SelectParent_Text = "SELECT hd.id_doc, hd.id_user_creation, hd.id_cle_table, ISNULL(so.id_societe,0) AS id_societe, " & _
                                                                                                  " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire," & _
                                                         " ac.id_user_creation AS id_user_creation_table," & _
                                                         " ac.id_user_action   AS id_user_action_table," & _
                                                         " ac.id_user_cloture  AS id_user_cloture_table" & _
                        " FROM crmd_doc_header hd " & _
                        " JOIN crmd_action  ac ON hd.id_cle_table = ac.id_action " & _
                        " LEFT OUTER JOIN crmd_societe so ON ac.id_societe = so.id_societe "

                ' Any other table value raises here, so Fill never runs with an incomplete query.
                Case Else
                    Me.f_Catch_Error("Internal Error : Invalid Id Table", "Fill_Liste_Id_Body_Manquant_Client")
            End Select

            .AddTableMappings("crmd_doc_header")
            ' The body join is appended after the parent joins; for the value of crmd_societe the
            ' text ends with WHERE hd.id_table = <that value> AND hd.annule = 0 AND hd.body_epure
            ' = 0 AND bo.id_doc IS NULL ORDER BY hd.id_doc.
            .SelectText = SelectParent_Text & " LEFT OUTER JOIN " & _BaseDOC_Name & ".dbo.crmd_doc_body bo ON hd.id_doc = bo.id_doc " & _
                                  " WHERE hd.id_table = " & p_Id_Table & _
                                  " AND hd.annule = 0 AND hd.body_epure = 0 AND bo.id_doc IS NULL " & _
                                  " ORDER BY hd.id_doc"

            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Id_Body_Manquant_Client")
                Return False
            End If

            Return True

        End With

    End Function

    ' ************************************************************************
    ' * Méthode     : Fill_Liste_Id_Body_Taille                              *
    ' *                                                                      *
    ' * Création    : 02/07/2007                                             *
    ' ************************************************************************
    Public Function Fill_Liste_Id_Body_Taille(ByVal ds As System.Data.DataSet) As Boolean

        f_Raz_Result()

        With _DataObjectProvider.NewDataAdapter

            ' The comma join keeps only documents that have a body row, cancelled ones included,
            ' ordered so that the least recently consulted come first.
            .SelectText = "SELECT hd.id_doc, bo.taille_zip " & _
                          "FROM " & _BaseDOC_Name & ".dbo.crmd_doc_body bo, crmd_doc_header hd " & _
                          "WHERE hd.id_doc = bo.id_doc " & _
                          "ORDER BY hd.date_consultation"

            ' The phase text passed on failure is Fill_Liste_Id_Body_Par_Date.
            If .Fill(ds) = False Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Id_Body_Par_Date")
                Return False
            End If

            Return True

        End With

    End Function

End Class
