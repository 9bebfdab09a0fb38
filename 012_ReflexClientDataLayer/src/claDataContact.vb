Imports System.Text.RegularExpressions

Public Class claDataContact
    ''' <summary>
    ''' Environment id fixed at construction. Most queries are scoped with "id_env = ..." from it,
    ''' and Init_Row_Contact writes it into new rows. It must therefore fit in a byte (0 to 255), or
    ''' CByte raises an OverflowException.
    ''' </summary>
    Private _Id_env As Integer
    ''' <summary>
    ''' The constructor binds this provider to the global connection g_Cnx1 or g_Cnx2. Every
    ''' adapter, command and reader in this class is created from it.
    ''' </summary>
    Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider
    ''' <summary>
    ''' Rebuilt from scratch on each Fill_Liste_Contacts call, so the list query text and mappings
    ''' never accumulate across calls.
    ''' </summary>
    Private _DataAdapter_Liste As Calrevo.Data.claDataAdapter
    ''' <summary>
    ''' Built once in the constructor and reused by Fill_Detail_Contact and Update_Detail_Contact,
    ''' so both work on the same crmd_contact mapping and parameter set.
    ''' </summary>
    Private _DataAdapter_Detail As Calrevo.Data.claDataAdapter
    ''' <summary>
    ''' Field selection for the configurable list. Fill_Liste_Parametrable_Contacts and
    ''' ListeParam_ConstruireChampsSimples call FieldChecked on it, so it must be assigned before
    ''' either runs or a NullReferenceException follows.
    ''' </summary>
    Private _dt_Champs As StorageArea.dsListeConfig.dtListeChampDataTable

    ''' <summary>
    ''' When False, the configurable list adds "co.annule = 0" so that cancelled contacts are left
    ''' out.
    ''' </summary>
    Private _ListeParam_InclureAnnules As Boolean = False
    ''' <summary>
    ''' Raw SQL condition appended after " AND " in the configurable list's WHERE clause. It may
    ''' only use aliases present in that query: co and so always, and et only when an establishment
    ''' field is selected.
    ''' </summary>
    Private _ListeParam_Filtre As String = ""

    ''' <summary>
    ''' Output fields filled by the lookup and count methods. f_Raz_Result clears them at the start
    ''' of each such call, so they only reflect the most recent one.
    ''' </summary>
    Private _Result_Id As Integer
    Private _Result_Nom_prenom As String
    Private _Result_Count As Integer
    ''' <summary>
    ''' Holds the SQL of the last configurable-list query. Callers can read it back, and
    ''' f_Catch_Error appends it to the error text when it is not empty.
    ''' </summary>
    Private _Result_Request As String = ""
    ''' <summary>
    ''' Set by f_Catch_Error just before it raises, so after a caught error it holds the composed
    ''' message.
    ''' </summary>
    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' Sub New
    ''' </summary>
    ''' <param name="p_Id_env">Entity identifier</param>
    Public Sub New(ByVal p_Id_env As Integer)
        ' Defaults to connection 1, that is g_Cnx1.
        Me.New(p_Id_env, 1)
    End Sub

    ''' <summary>
    ''' Sub New
    ''' </summary>
    ''' <param name="p_Id_env">Entity identifier</param>
    ''' <param name="p_num_connexion">Connection number</param>
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)
        ' Only 1 and 2 are accepted. Any other number goes to f_Catch_Error, which raises, so
        ' construction stops there.
        Select Case p_num_connexion
            Case 1
                Me._DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx1)
            Case 2
                Me._DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        Me._Id_env = p_Id_env
        ' Must follow the Select Case, because the detail adapter is created from
        ' _DataObjectProvider.
        f_Initialiser_Adapter_Detail()
    End Sub

    Public ReadOnly Property Result_Id() As Integer
        Get
            Return Me._Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_Nom_Prenom() As String
        Get
            Return Me._Result_Nom_prenom
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Integer
        Get
            Return Me._Result_Count
        End Get
    End Property

    Public ReadOnly Property Result_Request() As String
        Get
            Return Me._Result_Request
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property

    Public Property ListeParam_InclureAnnules() As Boolean
        Get
            Return _ListeParam_InclureAnnules
        End Get
        Set(ByVal value As Boolean)
            _ListeParam_InclureAnnules = value
        End Set
    End Property

    Public Property ListeParam_Filtre() As String
        Get
            Return _ListeParam_Filtre
        End Get
        Set(ByVal value As String)
            _ListeParam_Filtre = value
        End Set
    End Property

    Public Property dt_Champs() As StorageArea.dsListeConfig.dtListeChampDataTable
        Get
            Return Me._dt_Champs
        End Get
        Set(ByVal Value As StorageArea.dsListeConfig.dtListeChampDataTable)
            Me._dt_Champs = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a message from the given text, the phase name and, when present, the last recorded
    ''' SQL. It stores the message in ErrorMsg and raises it as a Visual Basic error, so callers
    ''' receive an exception carrying that text. Example: phase "GetNom_ByIdContact" gives a second
    ''' line "Phase   : ClaDataContact / GetNom_ByIdContact".
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        Me._ErrorMsg = p_ErrorMsg
        Me._ErrorMsg &= vbCrLf & "Phase   : ClaDataContact / " & p_ErrorPhase
        If Not String.IsNullOrEmpty(Me._Result_Request) Then
            Me._ErrorMsg &= vbCrLf & "Request : " & Me._Result_Request
        End If
        ' The error number is vbObjectError plus 513, which is in the user-defined range. The
        ' phase becomes the error source and the full message the description.
        Err.Raise(vbObjectError + 513, p_ErrorPhase, Me._ErrorMsg)
    End Sub

    ''' <summary>
    ''' Resets all result fields and the error text. Lookup and count methods call it first, so a
    ''' lookup that finds nothing leaves 0 or "" instead of a previous answer.
    ''' </summary>
    Private Sub f_Raz_Result()
        Me._Result_Id = 0
        Me._Result_Nom_prenom = ""
        Me._Result_Count = 0
        Me._Result_Request = ""
        Me._ErrorMsg = ""
    End Sub

    Private Sub f_Initialiser_Adapter_Detail()
        Me._DataAdapter_Detail = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Detail
            ' Rows read and written by this adapter go to the crmd_contact table of the dataset
            ' passed in.
            .AddTableMappings("crmd_contact")

            ' Fill
            .SelectText = "SELECT * FROM crmd_contact WHERE id_contact = @id_contact "
            ' The @id_contact select parameter is the value Fill_Detail_Contact sets before each
            ' fill.
            .AddSelectParameter("@id_contact", "id_contact", Calrevo.Data.eDataType.Integer)

            ' Update & Append 
            .AddWriteParameter("@annule", "annule", Calrevo.Data.eDataType.Boolean)
            ' Per the section comments, these write parameters serve both update and insert. Each
            ' one ties an SQL parameter to the same-named column of the row.
            .AddWriteParameter("@nom", "nom", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@prenom ", "prenom", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@soundex", "soundex", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@id_societe", "id_societe", Calrevo.Data.eDataType.Integer)
            .AddWriteParameter("@id_etablissement", "id_etablissement", Calrevo.Data.eDataType.Integer)
            .AddWriteParameter("@id_civilite", "id_civilite", Calrevo.Data.eDataType.Integer)
            .AddWriteParameter("@id_titre", "id_titre", Calrevo.Data.eDataType.Integer)
            .AddWriteParameter("@id_service", "id_service", Calrevo.Data.eDataType.Integer)
            .AddWriteParameter("@telephone_1", "telephone_1", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@telephone_2", "telephone_2", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@telephone_perso", "telephone_perso", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@portable_pro", "portable_pro", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@portable_perso", "portable_perso", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@fax", "fax", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@email_pro", "email_pro", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@email_perso", "email_perso", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@pager", "pager", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@date_naissance", "date_naissance", Calrevo.Data.eDataType.Date)
            .AddWriteParameter("@id_nationalite", "id_nationalite", Calrevo.Data.eDataType.Smallint)
            .AddWriteParameter("@nom_assistant", "nom_assistant", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@prenom_assistant", "prenom_assistant", Calrevo.Data.eDataType.String)
            .AddWriteParameter("@principal", "principal", Calrevo.Data.eDataType.Boolean)
            .AddWriteParameter("@principal_etablis", "principal_etablis", Calrevo.Data.eDataType.Boolean)
            .AddWriteParameter("@decideur", "decideur", Calrevo.Data.eDataType.Boolean)
            .AddWriteParameter("@signataire", "signataire", Calrevo.Data.eDataType.Boolean)
            ' memo_titre is declared with the Text type, unlike the other string columns.
            .AddWriteParameter("@memo_titre", "memo_titre", Calrevo.Data.eDataType.Text)

            ' Append only
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.Tinyint)
            ' id_env and id_contact are registered for insert only, so an update rewrites neither.
            ' id_contact is also the where parameter that picks the row to update. The write
            ' commands are then built from all these registrations.
            .AddInsertParameter("@id_contact", "id_contact", Calrevo.Data.eDataType.Integer)

            ' Update only
            .AddWhereParameter("@id_contact", "id_contact", Calrevo.Data.eDataType.Integer)

            ' Build 
            .BuildWriteCommands()
        End With
    End Sub

    ''' <summary>
    ''' Gives a crmd_contact row a full set of defaults: environment from this instance, id 0, empty
    ''' strings, zero ids and False flags. date_naissance is the one mapped column it leaves
    ''' untouched.
    ''' </summary>
    Public Sub Init_Row_Contact(ByVal Row As StorageArea.dsContact0.crmd_contactRow)
        With Row
            ' CByte raises an OverflowException if _Id_env lies outside 0 to 255.
            .id_env = CByte(Me._Id_env)
            ' Since id_contact is an insert parameter, the row is inserted with whatever id it
            ' holds when Update_Detail_Contact runs.
            .id_contact = 0
            .annule = False
            .nom = ""
            .prenom = ""
            .soundex = ""
            .id_societe = 0
            .id_etablissement = 0
            .id_civilite = 0
            .id_titre = 0
            .id_service = 0
            .telephone_1 = ""
            .telephone_2 = ""
            .telephone_perso = ""
            .portable_pro = ""
            .portable_perso = ""
            .fax = ""
            .email_pro = ""
            .email_perso = ""
            .pager = ""
            .id_nationalite = 0
            .nom_assistant = ""
            .prenom_assistant = ""
            .principal = False
            .principal_etablis = False
            .decideur = False
            .signataire = False
            .memo_titre = ""
        End With
    End Sub

    ' Attention : cette table étant accédée simultanément par les entités commerciales
    '             et les modules satellites, c'est celle des entités commerciales qui gère le fill
    Public Function Fill_Liste_Contacts(ByVal ds As StorageArea.dsContact1) As Boolean
        ' A fresh adapter per call, so the select text built below starts empty each time.
        Me._DataAdapter_Liste = Me._DataObjectProvider.NewDataAdapter

        With Me._DataAdapter_Liste
            ' nom and prenom are joined as "nom, prenom", so "Doe" and "Jane" become "Doe, Jane".
            ' Each SelectText line appends to the previous one, so the leading comma or space on
            ' every fragment is required.
            .SelectText = "SELECT co.id_contact, co.nom + ', ' + co.prenom AS nom_prenom_contact, co.soundex"
            .SelectText &= ", so.id_type_relation, co.id_titre, co.telephone_1"
            .SelectText &= ", ti.lib_titre, cv.lib_civilite, so.id_commercial, so.id_commercial_2, so.id_commercial_3"
            .SelectText &= ", co.id_societe, so.lib_societe, so.id_groupe, so.id_suivi_affaire"
            .SelectText &= ", co.id_etablissement, et.lib_etablis"
            .SelectText &= ", co.principal, co.principal_etablis, co.decideur, co.signataire, co.annule, co.email_pro"
            .SelectText &= " FROM crmd_contact co "
            ' Plain JOINs on company and establishment mean a contact is listed only when both its
            ' id_societe and id_etablissement match rows. Title and civility use LEFT OUTER JOINs,
            ' so a missing value gives a null label instead of dropping the contact.
            .SelectText &= " JOIN crmd_societe so ON co.id_societe = so.id_societe "
            .SelectText &= " JOIN crmd_etablissement et ON co.id_etablissement = et.id_etablissement "
            .SelectText &= " LEFT OUTER JOIN crmp_titre ti ON co.id_titre = ti.id_titre "
            .SelectText &= " LEFT OUTER JOIN crmp_civilite cv ON co.id_civilite = cv.id_civilite "
            ' filtre sur l'id_env
            .SelectText &= " WHERE co.id_contact = 0 or (co.id_env = " & _Id_env.ToString & ")"

            ' The where clause keeps the row with id 0 from any environment, plus every contact of
            ' this environment. annule is not filtered, so cancelled contacts are included.
            ' Results land in the crmd_contact table of ds.
            .AddTableMappings("crmd_contact")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Contacts")
                Return False
            End If

            Return True
        End With
    End Function

    Public Function Fill_Detail_Contact(ByVal ds As StorageArea.dsContact0, ByVal p_id_Contact As Integer) As Boolean
        With Me._DataAdapter_Detail
            ' Sets the single select parameter, then fills ds with the rows having that id.
            .SelectParameters("@id_Contact") = p_id_Contact
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Contact")
                Return False
            End If

            Return True
        End With
    End Function

    Public Function Update_Detail_Contact(ByVal ds As StorageArea.dsContact0) As Boolean
        With Me._DataAdapter_Detail
            ' Pushes the pending changes of ds through the write commands built in
            ' f_Initialiser_Adapter_Detail.
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Contact")
                Return False
            End If

            Return True
        End With
    End Function

    Public Function Remove_Contact(ByVal p_id_Contact As Integer) As Boolean
        ' Soft delete: the row stays in crmd_contact and is flagged annule = 1.
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()

        ' On remet également à 0 l'identifiant société qui n'a plus lieu d'être
        With cmd
            ' Ticket 2:15002   modif modèle de données    28/08/2014
            .CommandText = "UPDATE crmd_contact SET annule = 1, id_societe = 0, id_etablissement = 0, principal = 0, principal_etablis = 0 WHERE id_contact = " & p_id_Contact.ToString()
            ' Besides cancelling, the update detaches the contact from its company and
            ' establishment and clears both principal flags. Get_Contact_Principal,
            ' Get_Contact_Principal_Etablis and the two Count methods therefore no longer see it.
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Remove_Contact")
                Return False
            End If

            Return True
        End With
    End Function


    Public Function UnRemove_Contact(ByVal p_id_Contact As Integer) As Boolean
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()

        With cmd
            ' Only annule is reset. The company, establishment and principal flags cleared by
            ' Remove_Contact are not restored, so the contact comes back unattached.
            .CommandText = "UPDATE crmd_contact SET annule = 0  WHERE id_contact = " & p_id_Contact.ToString()
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "UnRemove_Contact")
                Return False
            End If

            Return True
        End With
    End Function


    ''' <summary>
    ''' Sets one Boolean column of one contact. The column name is pasted into the SQL text, so it
    ''' is checked first, and the value is rendered by SQLvalue_Boolean.
    ''' </summary>
    Public Function Update_Column_ByIdContact(ByVal p_id_Contact As Integer, ByVal p_column As String, ByVal p_value As Boolean) As Boolean
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()

        With cmd
            ' Nothing is refused through f_Catch_Error, as is any name that is not letters, digits
            ' and underscores starting with a letter or underscore, such as "principal etablis" or
            ' "co.principal".
            If p_column Is Nothing OrElse Not Regex.IsMatch(p_column, "^[A-Za-z_][A-Za-z0-9_]*$") Then
                f_Catch_Error("Invalid column name", "Update_Colum_ByIdContact " & p_column)
                Return False
            End If
            ' For p_column "decideur", p_value True and id 42, the text reads "UPDATE crmd_contact
            ' SET decideur = ", then SQLvalue_Boolean(True), then " WHERE id_contact = 42".
            .CommandText = "UPDATE crmd_contact SET " & p_column & " = " _
                           & Me._DataObjectProvider.SQLvalue_Boolean(p_value) _
                           & " WHERE id_contact = " & p_id_Contact.ToString
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Update_Colum_ByIdContact " & p_column)
                Return False
            End If

            Return True
        End With
    End Function

    ''' <summary>
    ''' Finds the principal, non-cancelled contact of a company. True means the query ran, whether
    ''' or not a contact was found. When none exists, Result_Id is 0 and the name is empty.
    ''' </summary>
    Public Function Get_Contact_Principal(ByVal id_Societe As Integer) As Boolean
        Dim Res As Boolean = False
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataReader = Me._DataObjectProvider.NewDataReader()
        With cmd
            .CommandText = "SELECT id_contact, nom + ', ' + prenom AS nom_prenom_contact" _
                           & " FROM crmd_contact" _
                           & " WHERE id_societe = " & id_Societe.ToString _
                           & " AND principal = 1 AND annule = 0"
            If Not .ExecuteReader() Then
                f_Catch_Error(.ErrorMsg, "Get_Contact_Principal")
            Else
                ' If several contacts match, only the first row read is kept.
                If .HasRows Then
                    .Read()
                    Me._Result_Id = .GetInt32(0)
                    Me._Result_Nom_prenom = .GetString(1)
                    Res = True
                Else
                    Me._Result_Id = 0
                    Me._Result_Nom_prenom = ""
                    Res = True
                End If
            End If
            ' Close runs after both the found and the not-found branches.
            .Close()
        End With
        Return Res
    End Function

    ''' <summary>
    ''' Same pattern as Get_Contact_Principal, keyed on the establishment and the principal_etablis
    ''' flag instead.
    ''' </summary>
    Public Function Get_Contact_Principal_Etablis(ByVal id_Etablissement As Integer) As Boolean
        Dim Res As Boolean = False
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataReader = Me._DataObjectProvider.NewDataReader()
        With cmd
            .CommandText = "SELECT id_contact, nom + ', ' + prenom AS nom_prenom_contact" _
                           & " FROM crmd_contact" _
                           & " WHERE id_etablissement = " & id_Etablissement.ToString _
                           & " AND principal_etablis = 1 AND annule = 0"
            If Not .ExecuteReader() Then
                f_Catch_Error(.ErrorMsg, "Get_Contact_Principal_Etablis")
            Else
                If .HasRows Then
                    .Read()
                    Me._Result_Id = .GetInt32(0)
                    Me._Result_Nom_prenom = .GetString(1)
                    Res = True
                Else
                    Me._Result_Id = 0
                    Me._Result_Nom_prenom = ""
                    Res = True
                End If
            End If
            .Close()
        End With
        Return Res
    End Function


    ''' <summary>
    ''' Looks up "nom, prenom" for one contact regardless of environment or cancellation. An unknown
    ''' id returns True, with Result_Nom_Prenom left empty by f_Raz_Result.
    ''' </summary>
    Public Function GetNom_ByIdContact(ByVal id_Contact As Integer) As Boolean
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()
        With cmd
            'ATTENTION : champ devant prendre en compte le principal pour suivre "soc (nom_prenom_contact)" en langage naturel.
            .CommandText = "SELECT nom + ', ' + prenom AS nom_prenom_contact FROM crmd_contact WHERE id_contact = " & id_Contact.ToString()
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "GetNom_ByIdContact")
                Return False
            End If
            ' A missing row still counts as success; the empty name from f_Raz_Result is the only
            ' sign of it.
            If .NotFound = True Then Return True
            Me._Result_Nom_prenom = CType(.Result, String)
            Return True
        End With
    End Function

    ''' <summary>
    ''' Matches on the last name alone, within this environment and among non-cancelled contacts.
    ''' Both sides are upper-cased, so "smith" matches "SMITH". Nom must not be Nothing, since
    ''' ToUpper is called on it.
    ''' </summary>
    Public Function GetId_ByNom(ByVal Nom As String) As Boolean
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()
        With cmd
            'ATTENTION : Req unique, OK pour l'import ?
            .CommandText = "SELECT id_contact FROM crmd_contact WHERE UPPER(nom) = " & _DataObjectProvider.SQLvalue_String(Nom.ToUpper) & " AND id_env = " & _Id_env.ToString() & " AND annule = 0"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "GetId_ByNom")
                Return False
            End If
            ' No match returns True with Result_Id still 0.
            If .NotFound = True Then Return True
            ' Only one id is kept, so contacts sharing a name in the same environment come down to
            ' the single value the command returns.
            Me._Result_Id = CType(.Result, Integer)
            Return True
        End With
    End Function

    ''' <summary>
    ''' Counts the non-cancelled contacts of a company into Result_Count. count(*) always yields one
    ''' row, so no NotFound check is made.
    ''' </summary>
    Public Function Count_ByIdSociete(ByVal id_Societe As Integer) As Boolean
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()
        With cmd
            .CommandText = "SELECT count(*) FROM crmd_contact WHERE id_societe = " & id_Societe.ToString() & " AND annule = 0"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_ByIdSociete")
                Return False
            End If
            Me._Result_Count = CType(.Result, Integer)
            Return True
        End With
    End Function

    ''' <summary>
    ''' Same as Count_ByIdSociete, keyed on the establishment.
    ''' </summary>
    Public Function Count_ByIdEtablissement(ByVal id_Etablissement As Integer) As Boolean
        f_Raz_Result()
        Dim cmd As Calrevo.Data.claDataCommand = Me._DataObjectProvider.NewDataCommand()
        With cmd
            .CommandText = "SELECT count(*) FROM crmd_contact WHERE id_etablissement = " & id_Etablissement.ToString() & " AND annule = 0"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_ByIdEtablissement")
                Return False
            End If
            Me._Result_Count = CType(.Result, Integer)
            Return True
        End With
    End Function


    ' Ticket 2:2750  Uniformisation
    ''' <summary>
    ''' Retourne la liste des colonnes de la table crmd_contact
    ''' </summary>
    ''' <returns>ColumnList</returns>
    Public Function Get_ColumnList() As ArrayList
        ' al receives the raw column names and ColumnList their lower-case copies. The read always
        ' goes through g_Cnx1, whichever connection the instance was built on.
        Dim al As New ArrayList
        Dim ColumnList As New ArrayList
        g_Cnx1.FillColumnList("crmd_contact", al)

        Dim Column As String
        ' Each name is lower-cased, so "Id_Contact" becomes "id_contact", matching the lower-case
        ' names used throughout this class.
        For Each Column In al
            ColumnList.Add(Column.ToLower)
        Next

        Return ColumnList
    End Function


#Region "Liste paramétrable"
    ''' <summary>
    ''' For every column of p_dt that dt_Champs reports as checked and that is not yet in
    ''' p_lis_tabou, appends one select item and one group-by item. p_lis_tabou is shared across
    ''' calls. Calling this first for the contact table and then for the company table lets a
    ''' contact column win over a same-named company column.
    ''' </summary>
    Private Sub ListeParam_ConstruireChampsSimples(ByRef p_dt As DataTable, _
                                                   ByRef p_lis_tabou As Generic.List(Of String), _
                                                   ByRef p_sql_select As String, _
                                                   ByRef p_sql_groupby As String, _
                                                   ByVal p_alias As String)

        Dim ChampGroupBy As String = ""

        ' Construction graduelle des champs sélectionnés, après élimination des doublons
        Dim col_tempo As DataColumn
        ' Columns are visited in the DataTable's column order, which also sets their order in the
        ' select list.
        For Each col_tempo In p_dt.Columns
            If Me._dt_Champs.FieldChecked(col_tempo.ColumnName) Then
                ' Example: with "fax" checked, the contact pass adds "co.fax," and records "fax".
                ' The later company pass then skips so.fax, which stays reachable only through the
                ' separate fax_soc field.
                If Not p_lis_tabou.Contains(col_tempo.ColumnName) Then
                    ' Memo columns, recognised by the prefix memo_ or mem_, are cast to
                    ' varchar(max) so the same expression can serve in both select and group-by.
                    If col_tempo.ColumnName.StartsWith("memo_") OrElse _
                       col_tempo.ColumnName.StartsWith("mem_") Then
                        ' La conversion des champs mémos en string devrait devenir caduque en principe
                        ChampGroupBy = "CAST(" & p_alias & "." & col_tempo.ColumnName & " AS varchar(max))"
                        ' With alias "co" and memo_titre, select gains "CAST(co.memo_titre AS
                        ' varchar(max)) AS memo_titre," and group-by gains the same expression
                        ' without the AS part.
                        p_sql_select &= ChampGroupBy & " AS " & col_tempo.ColumnName & ","
                        p_sql_groupby &= ChampGroupBy & ","
                    Else
                        ChampGroupBy = p_alias & "." & col_tempo.ColumnName
                        ' Plain columns keep their own name, so "co.nom," needs no AS.
                        p_sql_select &= ChampGroupBy & ","
                        p_sql_groupby &= ChampGroupBy & ","
                    End If
                    ' Recording the name here is what makes the duplicate check work for later
                    ' columns and later calls.
                    p_lis_tabou.Add(col_tempo.ColumnName)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fill de la liste paramétrable de la gestion des contacts
    ''' </summary>
    ''' <param name="p_Demande_Requete">Pour savoir si le Count(*) ou le Fill est demandé</param>
    ''' <returns>True si OK</returns>
    ''' <remarks>Il y a un Count(*) pour le fill de la DataTable et un autre pour récupérer le nombre d'enregistrement</remarks>
    Public Function Fill_Liste_Parametrable_Contacts(ByVal ds As DataSet, ByVal p_Demande_Requete As StorageArea.eDemandeRequeteSQL) As Boolean
        ' Builds the configurable contact list from the fields checked in dt_Champs. Depending on
        ' p_Demande_Requete, it counts the matching rows, fills ds, or only records the SQL.
        ' Result_Request holds the SQL text in every mode.
        Dim cmd As Calrevo.Data.claDataCommand
        Dim da As Calrevo.Data.claDataAdapter
        ' These typed tables are empty instances, used only for their column lists, which
        ' ListeParam_ConstruireChampsSimples walks.
        Dim dsContactRow As New ReflexClient.StorageArea.dsContact0.crmd_contactDataTable
        Dim dsSocieteRow As New ReflexClient.StorageArea.dsSociete0.crmd_societeDataTable
        Dim dsEtablissementRow As New ReflexClient.StorageArea.dsEtablissement0.crmd_etablissementDataTable
        Dim sql_champ As String = ""
        Dim sql_select As String = ""
        Dim sql_join As String = ""
        Dim sql_where As String = ""
        Dim sql_groupby As String = ""
        ' Names already placed in the select list, shared by both
        ' ListeParam_ConstruireChampsSimples calls.
        Dim lis_tabou As New Generic.List(Of String)

        ' Champs spécifiques, essentiellement les zones de l'adresse / établissement      
        Dim FieldList_Etabs_Texte() As String = {"lib_etablis", _
                                                 "cod_etablis_erp", _
                                                 "id_type_etablis"}

        ' Establishment address fields are checked and selected under their name plus "_etablis",
        ' since the company part of the query has fields of the same names. For example,
        ' code_postal is offered as code_postal_etablis.
        Dim FieldList_Etabs_Adresse() As String = {"adresse_1", _
                                                   "adresse_2", _
                                                   "adresse_3", _
                                                   "code_postal", _
                                                   "code_departem_fr", _
                                                   "code_region_fr", _
                                                   "ville", _
                                                   "etat_province", _
                                                   "cod_pays", _
                                                   "id_sect_geo", _
                                                   "teleph_princip", _
                                                   "teleph_second", _
                                                   "fax", _
                                                   "email"}

        ' Set by any selected establishment field. The et join is added only when this is True, so
        ' a list without establishment fields carries no such join.
        Dim blnJOIN_ETABS As Boolean = False
        ' Joins that reference alias et are gathered here and appended only after the et join
        ' itself, since they depend on it.
        Dim sql_join_etablis As String = ""
        ' Decides whether sql_groupby is appended as a GROUP BY clause; it is set to False just
        ' below.
        Dim nom_champ_groupe As Boolean

        Dim i, j As Integer

        ' Flag permettant de savoir si on doit appliquer un ORDER By sur les champd enregistrés dans groupby donnés par le contexte appelant
        nom_champ_groupe = False

#Region "Construction du SQL - colonnes contacts"
        ' on effectue d'abor le traitement des champs simples venant de la table crmd_contact
        ' afin de voir si l'utilisateur a choisi des colonnes ayant des doublons
        ' dans ce cas là le premier champ selectionné écrase les autres
        ' les 2 champs com et com_2 sont dans le même cas mais leur double est automatiquement rajouté par la procedure _ConstruireChampsSimples
        Me.ListeParam_ConstruireChampsSimples(dsContactRow, lis_tabou, sql_select, sql_groupby, "co")

        ' nom_prenom is a computed expression, not a column, so the helper cannot produce it. The
        ' expression itself is added to group-by, because a select alias cannot be used there.
        If Me._dt_Champs.FieldChecked("nom_prenom") Then
            sql_champ = "co.nom + ', ' + co.prenom"
            sql_select = sql_select & sql_champ & " AS nom_prenom,"
            sql_groupby = sql_groupby & sql_champ & ","
        End If

        ' Each lookup label follows the same steps. The label goes to select and group-by, and a
        ' LEFT OUTER JOIN on its reference table is added, so contacts without a value stay in the
        ' list with a null label.
        If Me._dt_Champs.FieldChecked("lib_civilite") Then
            sql_champ = "civ.lib_civilite,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_civilite civ ON co.id_civilite = civ.id_civilite "
        End If

        If Me._dt_Champs.FieldChecked("lib_titre") Then
            sql_champ = "ti.lib_titre,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_titre ti ON co.id_titre = ti.id_titre "
        End If

        If Me._dt_Champs.FieldChecked("lib_service") Then
            sql_champ = "svc.lib_service,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_service svc ON co.id_service = svc.id_service "
        End If

        If Me._dt_Champs.FieldChecked("lib_nationalite") Then
            sql_champ = "na.lib_nationalite,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_nationalite na ON co.id_nationalite = na.id_nationalite "
        End If

        ' on ajoute tous les autres critères de recherche qui sont propres aux contacts
        claDataMeta.Construire_SQL_Liste_Parametrable(Me._dt_Champs, sql_select, sql_groupby, sql_join, 2, "co.id_contact")
#End Region

#Region "Construction du SQL - colonnes sociétés"
        ' Ajout du join avec la table des sociétés
        ' Etant donné qu'il y a informations à extraire de la table des sociétés
        sql_join &= "LEFT OUTER JOIN crmd_societe so ON (co.id_societe = so.id_societe AND so.annule = 0) "

        ' si l'utilisateur a choisi les mêmes colonnes que la liste qui à servié à créer l'écran 
        ' il y aura des champs Dupliqués, donc on utilise les champs d'écrans pour créer un array
        ' et on teste la présence des champs.
        ' si on trouve des champs dupliqués, on rajoute un préfixe pour les différencier
        ' exemple : lib commercial qui est un champ d'écran va donner lib_commercial_1
        '                           qui est un champ sélectionable va donner lib_commercial_2
        '           si lib commercial n'est pas un champ d'écran on donne juste lib_commercial

        ' on effectue d'abor le traitement des champs simples venant de la table crmd_societe
        ' afin de voir si l'utilisateur a choisi des colonnes ayant des doublons
        ' dans ce cas là le premier champ selectionné écrase les autres
        ' les 2 champs com et com_2 sont dans le même cas mais leur double est automatiquement rajouté par la procedure _ConstruireChampsSimples
        Me.ListeParam_ConstruireChampsSimples(dsSocieteRow, lis_tabou, sql_select, sql_groupby, "so")

        ' From here on, the columns come from the company, under alias so, which is always joined.
        ' That join puts so.annule = 0 inside ON, so a cancelled company yields null company
        ' columns but keeps the contact row.
        If Me._dt_Champs.FieldChecked("lib_groupe") Then
            sql_champ = "gr.lib_groupe,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
        End If


        If Me._dt_Champs.FieldChecked("lib_dern_etat") Then
            sql_champ = "de.lib_dern_etat,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
        End If

        If Me._dt_Champs.FieldChecked("lib_suivi_affaire") Then
            sql_champ = "af.lib_suivi_affaire,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_suivi_affaire af ON so.id_suivi_affaire = af.id_suivi_affaire "
        End If

        If Me._dt_Champs.FieldChecked("lib_categorie") Then
            sql_champ = "ca.lib_categorie,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_categorie ca ON so.id_categorie = ca.id_categorie "
        End If

        If Me._dt_Champs.FieldChecked("lib_forme_juridi") Then
            sql_champ = "ju.lib_forme_juridi,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_forme_juridi ju ON so.id_forme_juridique = ju.id_forme_juridique "
        End If

        If Me._dt_Champs.FieldChecked("lib_ambiance") Then
            sql_champ = "am.lib_ambiance,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_ambiance am ON so.id_ambiance = am.id_ambiance "
        End If

        If Me._dt_Champs.FieldChecked("lib_validite") Then
            sql_champ = "va.lib_validite,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_validite va ON so.id_validite = va.id_validite "
        End If

        ' The commercial table can be joined up to three times, as cm1, cm2 and cm3, one per
        ' id_commercial column. The second and third are renamed lib_commercial_2 and
        ' lib_commercial_3 in select, while group-by uses the unrenamed expressions.
        If Me._dt_Champs.FieldChecked("lib_commercial") Then
            sql_champ = "cm1.lib_commercial,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_commercial cm1 ON so.id_commercial = cm1.id_commercial "
        End If

        If Me._dt_Champs.FieldChecked("lib_commercial_2") Then
            sql_select = sql_select & "cm2.lib_commercial AS lib_commercial_2,"
            sql_groupby = sql_groupby & "cm2.lib_commercial,"
            sql_join &= "LEFT OUTER JOIN crmp_commercial cm2 ON so.id_commercial_2 = cm2.id_commercial "
        End If

        If Me._dt_Champs.FieldChecked("lib_commercial_3") Then
            sql_select = sql_select & "cm3.lib_commercial AS lib_commercial_3,"
            sql_groupby = sql_groupby & "cm3.lib_commercial,"
            sql_join &= "LEFT OUTER JOIN crmp_commercial cm3 ON so.id_commercial_3 = cm3.id_commercial "
        End If
        ' The sector of activity follows the same triple pattern, with aliases sa1, sa2 and sa3.
        If Me._dt_Champs.FieldChecked("lib_sect_activite") Then
            sql_champ = "sa1.lib_sect_activite,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_sect_activite sa1 ON so.id_sect_activite = sa1.id_sect_activite "
        End If

        If Me._dt_Champs.FieldChecked("lib_sect_activite_2") Then
            sql_select = sql_select & "sa2.lib_sect_activite AS lib_sect_activite_2,"
            sql_groupby = sql_groupby & "sa2.lib_sect_activite,"
            sql_join &= "LEFT OUTER JOIN crmp_sect_activite sa2 ON so.id_sect_activite_2 = sa2.id_sect_activite "
        End If

        If Me._dt_Champs.FieldChecked("lib_sect_activite_3") Then
            sql_select = sql_select & "sa3.lib_sect_activite AS lib_sect_activite_3,"
            sql_groupby = sql_groupby & "sa3.lib_sect_activite,"
            sql_join &= "LEFT OUTER JOIN crmp_sect_activite sa3 ON so.id_sect_activite_3 = sa3.id_sect_activite "
        End If

        ' Department and region are joined on codes rather than ids: code_departem_fr to
        ' code_departement, and code_region_fr to code_region.
        If Me._dt_Champs.FieldChecked("lib_departement") Then
            sql_champ = "dep.lib_departement,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_departem_fr dep ON so.code_departem_fr = dep.code_departement "
        End If

        If Me._dt_Champs.FieldChecked("lib_region") Then
            sql_champ = "reg.lib_region,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_region_fr reg ON so.code_region_fr = reg.code_region "
        End If

        If Me._dt_Champs.FieldChecked("lib_pays") Then
            sql_champ = "pa.lib_pays,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_pays pa ON so.cod_pays = pa.cod_pays "
        End If

        If Me._dt_Champs.FieldChecked("lib_sect_geo") Then
            sql_champ = "sg.lib_sect_geo,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join &= "LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
        End If

        ' Exemple pour un texte venant d'un champ mémo : CAST(so.memo_adresse AS varchar(max))

        If Me._dt_Champs.FieldChecked("fax_soc") Then
            ' Company fax and email are renamed with _soc so they stay distinct from the contact's
            ' own fax column and from other columns named email.
            sql_champ = "so.fax AS fax_soc,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
        End If

        If Me._dt_Champs.FieldChecked("email_soc") Then
            sql_champ = "so.email AS email_soc,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
        End If

        ' on ajoute tous les autres critères de recherche qui sont propres aux sociétés
        claDataMeta.Construire_SQL_Liste_Parametrable(Me._dt_Champs, sql_select, sql_groupby, sql_join, 1, "co.id_societe")

#End Region

#Region "Construction du SQL - colonnes établissements"

        ' on va rajouter les différents champs venant de crmd_etablissement
        ' mais pour les champs venant de l'adresse, on rajoute au prealable le test _etablis car certains sont en double avec la table soc
        ' exemple : libellé établissement
        '           le champ adreese code postal 

        ' 1°) Champs de type texte simples
        '     lib_etablis
        '     cod_etablis_erp
        '     id_type_etablis

        ' test sur tous les champs de type texte propre a etablissement

        For i = 0 To FieldList_Etabs_Texte.Length - 1
            ' Text fields are checked and selected under their own names, so lib_etablis gives
            ' "et.lib_etablis,".
            If Me._dt_Champs.FieldChecked(FieldList_Etabs_Texte(i)) Then
                sql_champ = "et." & FieldList_Etabs_Texte(i) & ","
                sql_select = sql_select & sql_champ
                sql_groupby = sql_groupby & sql_champ
                blnJOIN_ETABS = True
            End If
        Next


        ' 2°) Champs Adresse 

        ' test sur tous les champs de l'adresse 
        For j = 0 To FieldList_Etabs_Adresse.Length - 1
            ' The checked name carries the _etablis suffix, while the column read does not.
            ' "code_postal_etablis" checked yields "et.code_postal AS code_postal_etablis," in
            ' select and "et.code_postal," in group-by.
            If Me._dt_Champs.FieldChecked(FieldList_Etabs_Adresse(j) & "_etablis") Then
                sql_champ = "et." & FieldList_Etabs_Adresse(j)
                sql_select = sql_select & sql_champ & " AS " & FieldList_Etabs_Adresse(j) & "_etablis,"
                sql_groupby = sql_groupby & sql_champ & ","
                blnJOIN_ETABS = True
            End If
        Next

#End Region

#Region " Ajoutes des Lib pour correspondre au différents Id "
        ' lib_type_etablis
        If Me._dt_Champs.FieldChecked("lib_type_etablis") Then
            ' Labels for establishment ids go to sql_join_etablis, not sql_join. Where a reference
            ' table is also used for the company, it gets a second alias such as dep2, reg2, pa2
            ' or sg2.
            sql_champ = "tet.lib_type_etablis,"
            sql_select = sql_select & sql_champ
            sql_groupby = sql_groupby & sql_champ
            sql_join_etablis &= "LEFT OUTER JOIN crmp_type_etablis tet ON et.id_type_etablis = tet.id_type_etablis "
            blnJOIN_ETABS = True
        End If

        ' lib_departement_etablis
        If Me._dt_Champs.FieldChecked("lib_departement_etablis") Then
            sql_champ = "dep2.lib_departement"
            sql_select = sql_select & sql_champ & " AS lib_departement_etablis,"
            sql_groupby = sql_groupby & sql_champ & ","
            sql_join_etablis &= "LEFT OUTER JOIN crmp_departem_fr dep2 ON et.code_departem_fr = dep2.code_departement "
            blnJOIN_ETABS = True
        End If

        ' lib_region_etablis
        If Me._dt_Champs.FieldChecked("lib_region_etablis") Then
            sql_champ = "reg2.lib_region"
            sql_select = sql_select & sql_champ & " AS lib_region_etablis,"
            sql_groupby = sql_groupby & sql_champ & ","
            sql_join_etablis &= "LEFT OUTER JOIN crmp_region_fr reg2 ON et.code_region_fr = reg2.code_region "
            blnJOIN_ETABS = True
        End If

        ' lib_pays_etablis
        If Me._dt_Champs.FieldChecked("lib_pays_etablis") Then
            sql_champ = "pa2.lib_pays"
            sql_select = sql_select & sql_champ & " AS lib_pays_etablis,"
            sql_groupby = sql_groupby & sql_champ & ","
            sql_join_etablis &= "LEFT OUTER JOIN crmp_pays pa2 ON et.cod_pays = pa2.cod_pays "
            blnJOIN_ETABS = True
        End If

        ' lib_sect_geo_etablis
        If Me._dt_Champs.FieldChecked("lib_sect_geo_etablis") Then
            sql_champ = "sg2.lib_sect_geo"
            sql_select = sql_select & sql_champ & " AS lib_sect_geo_etablis,"
            sql_groupby = sql_groupby & sql_champ & ","
            sql_join_etablis &= "LEFT OUTER JOIN crmp_sect_geo sg2 ON et.id_sect_geo = sg2.id_sect_geo "
            blnJOIN_ETABS = True
        End If

        ' Les zones etablissements ont-elles été sélectionnées ? 
        If blnJOIN_ETABS Then
            ' Like the company join, this one keeps cancelled establishments out through its ON
            ' clause. It is placed before sql_join_etablis so those joins can reference et.
            sql_join &= "LEFT OUTER JOIN crmd_etablissement et ON (co.id_etablissement = et.id_etablissement AND et.annule = 0) "
            sql_join &= sql_join_etablis
        End If
#End Region

        ' Clause WHERE : valable quelle que soit la date
        sql_where = "co.id_env = " & Me._Id_env.ToString
        ' For environment 3, with InclureAnnules False and no filter, the clause is "co.id_env = 3
        ' AND co.annule = 0 ".
        If Not Me._ListeParam_InclureAnnules Then
            sql_where &= " AND co.annule = 0 "
        End If
        If Me._ListeParam_Filtre.Length > 0 Then
            ' The filter is appended verbatim after AND and is not wrapped in parentheses. A
            ' filter containing OR must therefore bring its own parentheses to keep the conditions
            ' above in force.
            sql_where &= " AND " & Me._ListeParam_Filtre
        End If

#Region "Définition du fill"

        ' Every fragment ends with a comma, so the last one is trimmed: "co.nom,ti.lib_titre,"
        ' becomes "co.nom,ti.lib_titre".
        sql_select = sql_select.TrimEnd(" "c, ","c)
        sql_groupby = sql_groupby.TrimEnd(" "c, ","c)

        ' Cleared after the SQL is built, so Result_Request and Result_Count describe only this
        ' call.
        Me.f_Raz_Result()

        ' Count mode ignores the select list and runs count(*) over the same joins and where
        ' clause. The count therefore matches the rows an ungrouped fill returns.
        If p_Demande_Requete = StorageArea.eDemandeRequeteSQL.renvoyer_Count Then
            ' Requêter le Count, et seulement celui-ci
            cmd = Me._DataObjectProvider.NewDataCommand()

            With cmd
                .CommandText = "SELECT count(*) FROM crmd_contact co "
                .CommandText &= sql_join
                .CommandText &= " WHERE " & sql_where
                ' Recorded before execution, so a failure message from f_Catch_Error includes the
                ' SQL.
                Me._Result_Request = .CommandText

                If Not .ExecuteScalar() Then
                    ' The phase is an empty string here, so the message shows only "ClaDataContact
                    ' / " as its phase.
                    f_Catch_Error(.ErrorMsg, "")
                    Return False
                Else
                    ' Callers read the count from Result_Count afterwards.
                    Me._Result_Count = CInt(.Result)
                    Return True
                End If
            End With
        Else
            ' Requêter le Fill'
            da = Me._DataObjectProvider.NewDataAdapter()

            With da
                ' The query always reads crmd_contact as co; every other table comes from
                ' sql_join.
                .SelectText = " SELECT " & sql_select & " FROM crmd_contact co "
                .SelectText &= sql_join
                .SelectText &= " WHERE " & sql_where
                ' Le group by est facultatif
                If nom_champ_groupe Then
                    ' Without it, rows are returned ungrouped and sql_groupby is not part of the
                    ' query.
                    .SelectText &= " GROUP BY " & sql_groupby
                End If
                ' Rows go to the dt_liste table of ds.
                .AddTableMappings("dt_liste")
                Me._Result_Request = .SelectText


                ' Any other request value is treated as a preview. The SQL is available in
                ' Result_Request, but nothing is executed.
                If p_Demande_Requete = StorageArea.eDemandeRequeteSQL.renvoyer_Enregistrements Then
                    If Not .Fill(ds) Then
                        f_Catch_Error(.ErrorMsg, "Fill_Liste_Parametrable_Contacts")
                        Return False
                    Else
                        Return True
                    End If
                Else
                    ' Demande de simple prévisualisation : ne rien faire
                    Return True
                End If
            End With
        End If
#End Region

    End Function

    ' Liste code ==> libellé
    Public Function Fill_Liste_CodeLibelle(ByVal ds As DataSet) As Boolean
        ' Code and label pairs for every contact with a positive id, in any environment and
        ' including cancelled ones, sorted by last name, then first name. id_contact > 0 excludes
        ' the row with id 0.
        Dim da As Calrevo.Data.claDataAdapter = Me._DataObjectProvider.NewDataAdapter
        With da
            .SelectText = "SELECT id_contact AS code, nom + ', ' + prenom AS libelle"
            .SelectText &= " FROM crmd_contact WHERE id_contact > 0 ORDER BY nom, prenom"

            ' Rows go to the crmd_contact table of ds, with columns named code and libelle.
            .AddTableMappings("crmd_contact")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle")
                Return False
            Else
                Return True
            End If
        End With
    End Function
#End Region
End Class
