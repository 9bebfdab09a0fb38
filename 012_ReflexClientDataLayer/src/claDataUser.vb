Option Strict Off
Option Explicit On 

Imports Calrevo.Data

Imports ReflexClient.StorageArea

''' <summary>
''' Data access for the crmp_user table. Each instance owns one provider, bound in the constructor
''' to one of the two global connections. The detail adapter is built once and shared by
''' Fill_Detail_User and Update_Detail_User. The scalar lookups leave their answer in Result_Id or
''' Result_String. Every failure is raised through f_Catch_Error.
''' </summary>
Public Class claDataUser

#Region " Private Fields "

    ''' <summary>
    ''' Every adapter and command in this class is created from this provider, so all queries of one
    ''' instance run on the connection chosen in the constructor.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider
    ''' <summary>
    ''' Built once in the constructor and reused, so Update_Detail_User writes back through the same
    ''' table mapping and parameters that Fill_Detail_User used to read.
    ''' </summary>
    Private _DataAdapter_Detail_User As claDataAdapter
    ''' <summary>
    ''' Replaced by a new adapter on each Fill_Liste_User or Fill_Liste_User_ByIdEnv call, so it
    ''' only ever holds the last list query.
    ''' </summary>
    Private _DataAdapter_Liste_User As claDataAdapter

    ''' <summary>
    ''' Filled by GetId_ByLogin; it stays 0 when the login is not found.
    ''' </summary>
    Private _Result_Id As Integer
    ''' <summary>
    ''' Filled by GetPassword_ById and GetLib_EquipeCom_ById; it stays empty when no row is found.
    ''' </summary>
    Private _Result_String As String
    ''' <summary>
    ''' Set by f_Catch_Error just before the error is raised, so it holds the text of the last
    ''' failure.
    ''' </summary>
    Private _ErrorMsg As String = ""

#End Region

#Region " Constructeurs "
    ''' <summary>
    ''' Without an argument, connection 1 (g_Cnx1) is used.
    ''' </summary>
    Public Sub New()
        MyClass.New(1)
    End Sub

    ''' <summary>
    ''' 1 selects g_Cnx1 and 2 selects g_Cnx2. Any other value, for example 3, raises through
    ''' f_Catch_Error, so construction stops before the adapter is initialised.
    ''' </summary>
    Public Sub New(ByVal p_num_connexion As Byte)

        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        ' Must come after the Select, because building the adapter needs _DataObjectProvider.
        f_Initialiser_Adapter_Detail_User()

    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_String() As String
        Get
            Return _Result_String
        End Get
    End Property
#End Region

#Region " Méthodes privées"
    '###################################################################
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        '###################################################################
        ' Elabore un message d'erreur (_ErrorMsg) et lance une erreur avec Raise
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataUser / " & p_ErrorPhase

        ' Raises the error with number vbObjectError + 513, the phase name as source, and a
        ' description made of the message plus "Phase   : ClaDataUser / <phase>". Callers
        ' therefore see a failure as a raised error carrying the underlying ErrorMsg.
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

    End Sub


    '###################################################################
    Private Sub f_Raz_Result()
        '###################################################################
        _Result_Id = 0
        ' The scalar lookups call this first, so a not-found result cannot leave the value from an
        ' earlier call in Result_Id or Result_String.
        _Result_String = ""

    End Sub

    '###################################################################
    Private Sub f_Initialiser_Adapter_Detail_User()
        '###################################################################
        ' ADAPTER de Chargement en une seule fois
        '  de toutes les données nécessaires à un écran de gestion des Users
        '
        ' Lecture : table crmp_user
        ' Mise à jour : table crmp_user
        '
        _DataAdapter_Detail_User = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Detail_User

            ' The mapping name "crmp_user" ties the results to the crmp_user table of the dsUser0
            ' dataset filled later.
            .AddTableMappings("crmp_user")

            '  PARTIE   READ
            .SelectText = "SELECT * FROM crmp_user "
            ' Matches login exactly as given, whereas GetId_ByLogin compares upper-cased values.
            .SelectText &= " WHERE login = @login "
            ' The value of this parameter is assigned in Fill_Detail_User before each Fill.
            .AddSelectParameter("@login", "login", eDataType.String, False)

            '  PARTIE   WRITE
            .AddInsertParameter("@id_user", "id_user", eDataType.Integer, False)
            '  Table crmp_user
            .AddWriteParameter("@login", "login", eDataType.String, False)
            ' Each write parameter pairs a parameter name with its source column and a type. Note
            ' that id_env is Tinyint, the three role columns are Bigint, and actif is Integer even
            ' though the row field is set to a Boolean.
            .AddWriteParameter("@password", "password", eDataType.String, False)
            .AddWriteParameter("@nom", "nom", eDataType.String, False)
            .AddWriteParameter("@prenom", "prenom", eDataType.String, False)
            .AddWriteParameter("@id_env", "id_env", eDataType.Tinyint, False)
            .AddWriteParameter("@roles", "roles", eDataType.Bigint, False)
            .AddWriteParameter("@roles_cube", "roles_cube", eDataType.Bigint, False)
            .AddWriteParameter("@roles_confidentiel", "roles_confidentiel", eDataType.Bigint, False)
            .AddWriteParameter("@id_commercial", "id_commercial", eDataType.Integer, False)
            .AddWriteParameter("@id_suivi_affaire", "id_suivi_affaire", eDataType.Integer, False)
            .AddWriteParameter("@id_equipecom_encad", "id_equipecom_encad", eDataType.Integer, False)
            .AddWriteParameter("@email", "email", eDataType.String, False)
            .AddWriteParameter("@actif", "actif", eDataType.Integer, False)
            .AddWriteParameter("@id_profil", "id_profil", eDataType.Integer, False)
            ' id_user is the key of the row to write. It is registered separately from the data
            ' columns, both as an insert parameter and as a where parameter.
            .AddWhereParameter("@id_user", "id_user", eDataType.Integer, False)

            ' Called last, so that the generated write commands include every parameter added
            ' above.
            .BuildWriteCommands()

        End With

    End Sub
#End Region

#Region " Méthodes publiques : écran Consultation utilisateurs"

    '###################################################################
    Public Sub Init_Row_User(ByVal Row As dsUser0.crmp_userRow)
        '###################################################################
        ' --- initialise Row avec les valeurs par défaut
        '###################################################################
        With Row

            ' -1 is a value none of the other queries select: the lists take id_user > 0, and
            ' SuperAdminExiste looks for id_user = 0.
            .id_user = -1
            .login = ""
            .password = ""
            .nom = ""
            .prenom = ""
            .email = ""
            .roles = 0
            .roles_cube = 0
            .roles_confidentiel = 0
            .id_env = 0
            .id_commercial = 0
            .id_suivi_affaire = 0
            .id_equipecom_encad = 0
            ' A new user starts active, while every numeric reference and role field starts at 0.
            .actif = True
            .id_profil = 0

        End With
    End Sub

    '###################################################################
    Public Function Fill_Detail_User(ByVal ds As dsUser0, ByVal p_login As String) As Boolean
        '###################################################################
        ' Lit les données nécessaires à l'écran Détail
        '
        With _DataAdapter_Detail_User

            ' The adapter is shared, so this assignment replaces the login from any earlier call
            ' before the Fill runs.
            .SelectParameters("@login") = p_login

            ' Loads the matching crmp_user rows into ds through the table mapping set at
            ' construction.
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_User")
                Return False
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function Update_Detail_User(ByVal ds As dsUser0) As Boolean
        '###################################################################
        ' Exécute le traitement retournant les enregistrements modifiés
        ' via SqlCommand générés par le DataAdapter
        '
        With _DataAdapter_Detail_User

            ' Sends the changed rows of ds through the write commands built in
            ' f_Initialiser_Adapter_Detail_User.
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_User")
                Return False
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function Update_Password(ByVal p_Id_User As Int32, _
                               ByVal p_Password As String) As Boolean
        '###################################################################
        With _DataObjectProvider.NewDataCommand()

            ' One statement sets both the password and date_maj_password, the latter to the
            ' current local time from Now. Both values are formatted by the provider helpers, and
            ' the id is inserted as text.
            .CommandText = "UPDATE crmp_user" & _
                    " SET password = " & _DataObjectProvider.SQLvalue_String(p_Password) & _
                    " , date_maj_password = " & _DataObjectProvider.SQLvalue_DateTime(Now) & _
                    " WHERE id_user = " & p_Id_User.ToString

            ' ExecuteNonQuery on claDataCommand is used as a success flag; when it reports
            ' failure, its ErrorMsg is raised.
            If Not .ExecuteNonQuery() Then
                f_Catch_Error(.ErrorMsg, "Update_Password")
                Return False
            End If
        End With

        Return True

    End Function

#End Region


#Region " Global DataSet SYS"
    '###################################################################
    Public Function Fill_Liste_CodeLibelle(ByVal ds As DataSet) As Boolean
        '###################################################################

        With _DataObjectProvider.NewFillAdapter()

            ' The filter id_user > 0 leaves out id 0. The libelle joins nom and prenom, so nom "A"
            ' with prenom "B" becomes "A, B"; rows come back ordered by nom only.
            .SelectText = "SELECT id_user AS code, nom + ', ' + prenom AS libelle FROM crmp_user WHERE id_user > 0 ORDER BY nom"
            .AddTableMappings("crmp_user")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill Liste CodeLibelle")
                Return False
            End If

        End With

        Return True

    End Function
#End Region

#Region " Liste Users (tous Env)"
    '###################################################################
    Public Function Fill_Liste_User(ByVal ds As dsUser1) As Boolean
        '###################################################################
        ' remplit les arguments avec les  données lues
        '
        _DataAdapter_Liste_User = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Liste_User

            ' us.id_env is qualified because both joined tables have an id_env column.
            .SelectText() = "SELECT id_user, lib_env, login, nom, prenom, nom + ', ' + prenom AS nom_prenom_user, email, actif, us.id_env "
            .SelectText &= " FROM crmp_user us "
            ' The LEFT OUTER JOIN keeps users whose id_env has no crmp_env row; lib_env is then
            ' null for them.
            .SelectText &= " LEFT OUTER JOIN crmp_env en ON us.id_env =  en.id_env "
            ' actif desc puts active users first, then sorts by environment label and login.
            .SelectText &= " ORDER BY actif desc, lib_env, login "

            .AddTableMappings("crmp_user")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_User")
                Return False
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function Fill_Liste_User_ByIdEnv(ByVal ds As dsUser1, ByVal p_Id_env As Integer) As Boolean
        '###################################################################
        ' remplit les arguments avec les  données lues
        '

        _DataAdapter_Liste_User = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Liste_User

            .SelectText = "SELECT id_user, nom + ', ' + prenom AS nom_prenom_user, actif, id_env"
            .SelectText &= " FROM crmp_user"
            ' Only active users other than id 0 in the given environment are listed; p_Id_env is
            ' concatenated into the text as a number.
            .SelectText &= " WHERE actif = 1 AND id_user > 0 AND id_env = " & p_Id_env
            .SelectText &= " ORDER BY nom, prenom"

            .AddTableMappings("crmp_user")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_User_ByIdEnv")
                Return False
            End If

        End With

        Return True

    End Function

#End Region

#Region " Lectures User"
    ' -----------------------------------------------------------------
    Public Function GetId_ByLogin(ByVal p_login As String) As Boolean
        '   Note     :  pas erreur si pas trouvé
        ' -----------------------------------------------------------------
        Dim cd As claDataCommand = _DataObjectProvider.NewDataCommand()

        ' Resetting here means a not-found login reports Result_Id = 0.
        f_Raz_Result()

        With cd

            ' Both sides are upper-cased, so "Admin" and "ADMIN" find the same row.
            .CommandText = "SELECT id_user " & _
            " FROM crmp_user " & _
            " WHERE UPPER(login) = " & _DataObjectProvider.SQLvalue_String(p_login.ToUpper)

            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "GetId_ByLogin")
                Return False
            End If

            ' Not found still counts as success: the method returns True and Result_Id stays 0.
            If .NotFound() Then
                Return True
            Else
                ' When several logins match ignoring case, ExecuteScalar's single value decides
                ' which id is returned.
                _Result_Id = CInt(.Result)
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function GetPassword_ById(ByVal p_Id_User As Integer) As Boolean
        ' -----------------------------------------------------------------
        '   Note     :  pas erreur si pas trouvé
        ' -----------------------------------------------------------------
        Dim cd As claDataCommand = _DataObjectProvider.NewDataCommand()

        f_Raz_Result()

        With cd

            .CommandText = "SELECT password " & _
            "FROM crmp_user " & _
            " WHERE id_user = " & p_Id_User.ToString

            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "GetPassword_ById")
                Return False
            End If

            ' When no user has this id, Result_String stays "" and the method returns True.
            If .NotFound() Then
                Return True
            Else
                _Result_String = CStr(.Result)
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function GetLib_EquipeCom_ById(ByVal p_Id_EquipeCom As Integer) As Boolean
        '###################################################################
        Dim cd As claDataCommand = _DataObjectProvider.NewDataCommand()

        f_Raz_Result()

        With cd

            ' Reads the crmp_equipecom table rather than crmp_user, keyed by id_equipecom.
            .CommandText = "SELECT lib_equipecom " & _
             " FROM crmp_equipecom " & _
             " WHERE id_equipecom = " & p_Id_EquipeCom

            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "GetLib_EquipeCom_ById")
                Return False
            End If

            If .NotFound() Then
                Return True
            Else
                _Result_String = CStr(.Result)
            End If

        End With

        Return True

    End Function

    '###################################################################
    Public Function SuperAdminExiste() As Boolean
        '###################################################################
        Dim cd As claDataCommand = _DataObjectProvider.NewDataCommand()

        ' Only the reset matters here; the answer is the returned Boolean, not Result_Id or
        ' Result_String.
        f_Raz_Result()

        With cd

            .CommandText = "SELECT count(*) " & _
             " FROM crmp_user " & _
             " WHERE id_user = 0 "

            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "SuperAdminExiste")
                Return False
            End If

            ' Result is compared late-bound under Option Strict Off. The method returns True only
            ' when the count is exactly 1; a count of 0 falls through to False.
            If .Result = 1 Then
                Return True
            End If
        End With

        Return False

    End Function

    '###################################################################
    Public Function User_Env_1_Existe() As Boolean
        '###################################################################
        Dim cd As claDataCommand = _DataObjectProvider.NewDataCommand()

        f_Raz_Result()

        With cd

        ' Counts every user with id_user > 0 in any environment, so one such user is enough to
        ' return True.
        .CommandText = "SELECT count(*) " & _
                    " FROM crmp_user " & _
                    " WHERE id_user > 0"

            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "User_Env_1_Existe")
                Return False
            End If

            ' With a count of 0, execution falls through to Return False.
            If .Result >= 1 Then
                Return True
            End If
        End With

        Return False

    End Function
#End Region


End Class

''' <summary>
''' Holds the two connections the constructor picks from; they must be assigned before a claDataUser
''' is created with the matching number.
''' </summary>
Friend Module [Global]

    Public g_Cnx1 As claDataConnection
    Public g_Cnx2 As claDataConnection

End Module
