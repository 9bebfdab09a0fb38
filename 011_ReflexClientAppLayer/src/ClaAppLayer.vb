Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer

''' <summary>
''' Couche applicative des deux programmes (g_AppLayer) : connexion au serveur SQL local (user
''' reflexclient ou sa), à une base cliente ou ERP, création, mise à jour et destruction des bases,
''' registre de la base (crms_registre) et préférences synchronisées, options des cubes.
''' Chaque connexion crée g_DataLayer, que toutes les classes applicatives utilisent.
''' </summary>
Public Class ClaAppLayer

#Region "Déclarations"
    Private _oBag As claBag
    Private _UserBaseSettings As New claUserBaseSettings
    Private _SQLServer_Instance As String = ""

    Private _Nom_BaseClient As String = ""
    Private _Nom_BaseLocale As String = ""
    Private _ListeBases, _ListeBasesServeur As ArrayList ' gardées d'une connexion à l'autre
    Private _Base_ERP_Connectee As Boolean = False
    Private _Proposer_MAJ_base As Boolean = False
    Private _ErrorMsg As String = ""

    Private _Registry_Id_base As Integer = -1
    Private _Registry_Version_Base As String = "-1"
    Private _Registry_Version_Base_Cube As String = "-1"
    Private _Registry_Cli_Owner As String = ""
    Private _Registry_Cli_OwnerOnly As Boolean = False
    Private _Registry_Cli_Base_Description As String = ""
    Private _Registry_Cli_Type As String = ctClientStandard
    Private _Registry_Cli_Sync_ERP As Boolean = False
    Private _Registry_Srv_Host As String = ""
    Private _Registry_Srv_Base As String = ""
    Private _Registry_Srv_Base_Description As String = ""
    Private _Registry_Srv_Organisation As String = ""
    Private _Registry_Srv_Option_GRC As Boolean = False

    Private _Symb_Devise As String = "€"
    Private _Pref_Nb_Jours_Warning_Password As Integer = 0
    Private _Opport_Indic_Lib As String = ""
    Private _Opport_Indic_Unite As eCubeStyleMesure
    Private _Opport_Indic_Calcule_Lib As String = ""
    Private _SmtpServer As String = ""
    Private _AdminName As String = ""
    Private _AdminEmail As String = ""

    Private _PourcentageProgression As Integer = 0
    Private _EtatProgression As String = ""

    Public Delegate Sub RafraichirFenetreProgressionEventHandler()
    Public Event RafraichirFenetreProgression As RafraichirFenetreProgressionEventHandler
#End Region

#Region "Newandinit"
    Public Sub New(ByVal p_oBag As claBag)
        Dim l_Registre As New ClaRegistryManager
        Dim l_Instance As String

        _oBag = p_oBag
        g_Local.ReadLanguage()

        ' Même règle que claAppServeur : l'instance nommée dans le registre, sinon celle du
        ' produit, sur ce poste.
        l_Registre.LocalMachine = True
        l_Instance = l_Registre.Read("", CleWinReg_SQLServer_Instance, "")
        If String.IsNullOrEmpty(l_Instance) Then
            _SQLServer_Instance = My.Computer.Name & ctInstanceBase
        Else
            _SQLServer_Instance = My.Computer.Name & "\" & l_Instance
        End If
    End Sub
#End Region

#Region "Propriétés"
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public ReadOnly Property SQLServer_Instance() As String
        Get
            Return _SQLServer_Instance
        End Get
    End Property
    Public ReadOnly Property UserBaseSettings() As claUserBaseSettings
        Get
            Return _UserBaseSettings
        End Get
    End Property
    Public ReadOnly Property Nom_BaseClient() As String
        Get
            Return _Nom_BaseClient
        End Get
    End Property
    Public ReadOnly Property Nom_BaseCree() As String
        Get
            Return g_DataLayer.NomBaseCree
        End Get
    End Property
    Public ReadOnly Property Base_Initialisee() As Boolean
        Get
            Return g_DataLayer.Base_Initialisee
        End Get
    End Property
    Public ReadOnly Property Base_ERP_Connectee() As Boolean
        Get
            Return _Base_ERP_Connectee
        End Get
    End Property
    ''' <summary>
    ''' Vrai quand Initialize a refusé une base plus ancienne que le programme.
    ''' </summary>
    Public ReadOnly Property Proposer_MAJ_base() As Boolean
        Get
            Return _Proposer_MAJ_base
        End Get
    End Property
    ''' <summary>
    ''' Aucune base n'est reconnue comme base de démonstration : les options restent celles de la
    ''' licence.
    ''' </summary>
    Public ReadOnly Property Base_DEMO_GRC() As Boolean
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property Base_DEMO_CUBE() As Boolean
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property Stats_Dispo() As Boolean
        Get
            Return g_DataLayer.DetermineStatsDispo()
        End Get
    End Property
    Public ReadOnly Property ListeBases() As ArrayList
        Get
            Return _ListeBases
        End Get
    End Property
    Public ReadOnly Property ListeBasesServeur() As ArrayList
        Get
            Return _ListeBasesServeur
        End Get
    End Property
    Public ReadOnly Property PourcentageProgression() As Integer
        Get
            Return _PourcentageProgression
        End Get
    End Property
    Public ReadOnly Property EtatProgression() As String
        Get
            Return _EtatProgression
        End Get
    End Property

    Public ReadOnly Property Registry_Id_base() As Integer
        Get
            Return _Registry_Id_base
        End Get
    End Property
    Public ReadOnly Property Registry_Version_Base() As String
        Get
            Return _Registry_Version_Base
        End Get
    End Property
    Public ReadOnly Property Registry_Version_Base_Cube() As String
        Get
            Return _Registry_Version_Base_Cube
        End Get
    End Property
    Public ReadOnly Property Registry_Cli_Owner() As String
        Get
            Return _Registry_Cli_Owner
        End Get
    End Property
    Public ReadOnly Property Registry_Cli_OwnerOnly() As Boolean
        Get
            Return _Registry_Cli_OwnerOnly
        End Get
    End Property
    Public ReadOnly Property Registry_Cli_Base_Description() As String
        Get
            Return _Registry_Cli_Base_Description
        End Get
    End Property
    Public ReadOnly Property Registry_Cli_Type() As String
        Get
            Return _Registry_Cli_Type
        End Get
    End Property
    Public ReadOnly Property Registry_Cli_Sync_ERP() As Boolean
        Get
            Return _Registry_Cli_Sync_ERP
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Host() As String
        Get
            Return _Registry_Srv_Host
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Base() As String
        Get
            Return _Registry_Srv_Base
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Base_Description() As String
        Get
            Return _Registry_Srv_Base_Description
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Organisation() As String
        Get
            Return _Registry_Srv_Organisation
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Option_GRC() As Boolean
        Get
            Return _Registry_Srv_Option_GRC
        End Get
    End Property
    Public ReadOnly Property Symb_Devise() As String
        Get
            Return _Symb_Devise
        End Get
    End Property
    Public ReadOnly Property Pref_Nb_Jours_Warning_Password() As Integer
        Get
            Return _Pref_Nb_Jours_Warning_Password
        End Get
    End Property
    Public ReadOnly Property Opport_Indic_Lib() As String
        Get
            Return _Opport_Indic_Lib
        End Get
    End Property
    Public ReadOnly Property Opport_Indic_Unite() As eCubeStyleMesure
        Get
            Return _Opport_Indic_Unite
        End Get
    End Property
    Public ReadOnly Property Opport_Indic_Calcule_Lib() As String
        Get
            Return _Opport_Indic_Calcule_Lib
        End Get
    End Property
    Public ReadOnly Property SmtpServer() As String
        Get
            Return _SmtpServer
        End Get
    End Property
    Public ReadOnly Property AdminName() As String
        Get
            Return _AdminName
        End Get
    End Property
    Public ReadOnly Property AdminEmail() As String
        Get
            Return _AdminEmail
        End Get
    End Property
#End Region

#Region "Connexions"
    ''' <summary>
    ''' Ouvre g_DataLayer sur une base du serveur SQL local. Hors master, le registre de la base
    ''' est relu et la base devient la base locale que les reconnexions rouvrent.
    ''' </summary>
    Private Function f_Connexion(ByVal p_NomBase As String, ByVal p_Login As String, ByVal p_Password As String) As Boolean
        Dim l_ds As New dsBase0
        Dim l_row As dsBase0.crmx_baseRow = l_ds.crmx_base.Newcrmx_baseRow

        l_row.type_moteur = ctMoteurSQLServer
        l_row.datasourcename = _SQLServer_Instance
        l_row.databasename = p_NomBase
        l_row.login = p_Login
        l_row.password = p_Password

        Terminer()
        _ErrorMsg = ""
        Dim l_Precedente As ClaDataLayer = g_DataLayer
        g_DataLayer = New ClaDataLayer
        ' Les plus hauts indices des bases, lus avant un drop, passent à la nouvelle couche : un nom détruit n'est pas redonné
        If l_Precedente IsNot Nothing Then g_DataLayer.MaxIndiceBase_Client = l_Precedente.MaxIndiceBase_Client : g_DataLayer.MaxIndiceBase_Serveur = l_Precedente.MaxIndiceBase_Serveur
        Try
            If Not g_DataLayer.InitializeAdmin(l_row) Then
                _ErrorMsg = g_DataLayer.ErrorMsg
                Return False
            End If
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

        _Nom_BaseClient = p_NomBase
        _Base_ERP_Connectee = False
        If p_NomBase <> "master" Then
            _Nom_BaseLocale = p_NomBase
            f_Charger_Registre()
        End If
        Return True
    End Function

    Public Function Connexion_User_ReflexClient(ByVal p_NomBase As String) As Boolean
        ' Le second mot de passe est essayé une fois, comme pour le serveur local.
        If f_Connexion(p_NomBase, ctUserCRM, ctPasswordCRM) Then Return True
        Return f_Connexion(p_NomBase, ctUserCRM, ctPasswordCRM_New)
    End Function

    Public Function Connexion_User_SA(ByVal p_Password As String) As Boolean
        Return f_Connexion("master", ctUserSA, p_Password)
    End Function

    Public Function Create_UserReflexClient() As Boolean
        _ErrorMsg = ""
        If Not g_DataLayer.CreateUserReflexClient() Then
            _ErrorMsg = g_DataLayer.ErrorMsg
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Rouvre la dernière base locale ouverte (après master, une base ERP ou une synchro).
    ''' </summary>
    Public Function ReConnexion_Base_Locale() As Boolean
        If _Nom_BaseLocale = "" Then
            _ErrorMsg = g_Local.GetText("_#0406", "Aucune base locale n'a été ouverte.")
            Return False
        End If
        Return Connexion_User_ReflexClient(_Nom_BaseLocale)
    End Function

    Public Function ReConnexion_User_ReflexClient() As Boolean
        Return ReConnexion_Base_Locale()
    End Function

    ''' <summary>
    ''' Connexion du programme client : la base doit être initialisée et à la version du
    ''' programme ; une base plus ancienne est refusée avec Proposer_MAJ_base.
    ''' </summary>
    Public Function Initialize(ByVal p_Nom_Base As String) As Boolean
        Dim l_Comparaison As Integer

        _Proposer_MAJ_base = False
        If Not Connexion_User_ReflexClient(p_Nom_Base) Then
            _ErrorMsg = g_Local.GetText("_#1324", "La connexion à la base de données %1 a échoué.", p_Nom_Base) & vbCrLf & _ErrorMsg
            Return False
        End If

        If Not g_DataLayer.Base_Initialisee Then
            Terminer()
            _ErrorMsg = g_Local.GetText("_#0407", "La base %1 n'est pas initialisée.", p_Nom_Base)
            Return False
        End If

        l_Comparaison = StringTools.Comparer_Versions(_Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle)
        If l_Comparaison = 0 Then
            l_Comparaison = StringTools.Comparer_Versions(_Registry_Version_Base_Cube, claDataBaseScripts.VersionBaseCubeActuelle)
        End If
        ' Comparer_Versions rend 1 quand la base est plus ancienne que le programme : la mise à
        ' jour est alors proposée ; -1 quand le programme est trop ancien.
        If l_Comparaison <> 0 Then
            Terminer()
            _ErrorMsg = g_Local.GetText("_#0444", "Le programme nécessite une base en version %1 et la base est en version %2.", claDataBaseScripts.VersionBaseActuelle, _Registry_Version_Base)
            _Proposer_MAJ_base = (l_Comparaison = 1)
            Return False
        End If

        _UserBaseSettings.Load_File_Of_Base(p_Nom_Base)
        Return True
    End Function

    ''' <summary>
    ''' Ouvre g_DataLayer sur une base ERP décrite par sa ligne crmx_base. Une base en création
    ''' n'a pas encore de registre.
    ''' </summary>
    Public Function Connexion_Base_ERP(ByVal p_row As dsBase0.crmx_baseRow, ByVal p_Creation As Boolean, ByVal p_Mode_Test As Boolean) As Boolean
        Terminer()
        _ErrorMsg = ""
        g_DataLayer = New ClaDataLayer
        Try
            If Not g_DataLayer.Initialize(p_row) Then
                _ErrorMsg = g_Local.GetText("_#0118", "La connexion avec la base ERP n'a pas pu être réalisée !") & vbCrLf & g_DataLayer.ErrorMsg
                Return False
            End If
            If Not p_Creation Then
                If Not g_DataLayer.Lire_Id_Base() Then
                    _ErrorMsg = g_Local.GetText("_#0115", "Echec de lecture de l'identifiant de la base lors de la connexion.")
                    Return False
                End If
                f_Charger_Registre()
            End If
        Catch ex As Exception
            _ErrorMsg = g_Local.GetText("_#0118", "La connexion avec la base ERP n'a pas pu être réalisée !") & vbCrLf & ex.Message
            Return False
        End Try
        _Nom_BaseClient = p_row.databasename
        _Base_ERP_Connectee = True
        Return True
    End Function

    ''' <summary>
    ''' Essaie la connexion à la base ERP puis rouvre la base locale.
    ''' </summary>
    Public Function Tester_connexion_ERP(ByVal p_row As dsBase0.crmx_baseRow, ByVal p_Creation As Boolean, ByVal p_Mode_Test As Boolean) As Boolean
        Dim l_Ok As Boolean = Connexion_Base_ERP(p_row, p_Creation, p_Mode_Test)
        Dim l_Msg As String = _ErrorMsg

        If _Nom_BaseLocale <> "" AndAlso Not ReConnexion_Base_Locale() Then Return False
        _ErrorMsg = l_Msg
        Return l_Ok
    End Function

    Public Sub Terminer()
        If g_DataLayer IsNot Nothing Then g_DataLayer.Terminate()
    End Sub
#End Region

#Region "Registre de la base"
    Private Sub f_Charger_Registre()
        With g_DataLayer
            _Registry_Id_base = CInt(Val(.ReadRegistry(CleReg_id_base, "-1")))
            _Registry_Version_Base = .ReadRegistry(CleReg_Version_Base, "-1")
            _Registry_Version_Base_Cube = .ReadRegistry(CleReg_Version_Base_Cube, "-1")
            _Registry_Cli_Owner = .ReadRegistry(CleReg_Cli_Owner, "")
            _Registry_Cli_OwnerOnly = CBool(.ReadRegistry(CleReg_Cli_OwnerOnly, "False"))
            _Registry_Cli_Base_Description = .ReadRegistry(CleReg_Cli_Base_Description, "")
            _Registry_Cli_Type = .ReadRegistry(CleReg_Cli_Type, ctClientStandard)
            _Registry_Cli_Sync_ERP = CBool(.ReadRegistry(CleReg_Cli_Sync_ERP, "False"))
            _Registry_Srv_Host = .ReadRegistry(CleReg_Srv_Host, "")
            _Registry_Srv_Base = .ReadRegistry(CleReg_Srv_Base, "")
            _Registry_Srv_Base_Description = .ReadRegistry(CleReg_Srv_Base_Description, "")
            _Registry_Srv_Organisation = .ReadRegistry(CleReg_Srv_Organisation, "")
            _Registry_Srv_Option_GRC = CBool(.ReadRegistry(CleReg_Srv_Option_GRC, "False"))
        End With
        Recharger_AutoSync_Preferences()
    End Sub

    ''' <summary>
    ''' Préférences que la synchronisation recopie du serveur dans le registre de la base.
    ''' </summary>
    Public Sub Recharger_AutoSync_Preferences()
        With g_DataLayer
            _Symb_Devise = .ReadRegistry(CleReg_AutoSync_Pref_Symb_Devise, "€")
            _Pref_Nb_Jours_Warning_Password = CInt(Val(.ReadRegistry(CleReg_AutoSync_Pref_Nb_Jours_Warning_Password, "0")))
            _Opport_Indic_Lib = .ReadRegistry(CleReg_AutoSync_Pref_Opport_Indic_Lib, "")
            _Opport_Indic_Unite = CType(Val(.ReadRegistry(CleReg_AutoSync_Pref_Opport_Indic_Unite, "2")), eCubeStyleMesure)
            _Opport_Indic_Calcule_Lib = .ReadRegistry(CleReg_AutoSync_Pref_Opport_Indic_Calcule_Lib, "")
            _SmtpServer = .ReadRegistry(CleReg_AutoSync_Pref_SmtpServer, "")
            _AdminName = .ReadRegistry(CleReg_AutoSync_Pref_AdminName, "")
            _AdminEmail = .ReadRegistry(CleReg_AutoSync_Pref_AdminEmail, "")
        End With
    End Sub

    Public Sub SauvegarderInfoBase(ByVal p_Srv_Host As String, ByVal p_Srv_Base As String, ByVal p_Cli_Owner As String, _
                                   ByVal p_Cli_OwnerOnly As Boolean, ByVal p_Cli_Base_Description As String, ByVal p_Cli_Sync_ERP As Boolean)
        With g_DataLayer
            .WriteRegistry(CleReg_Srv_Host, p_Srv_Host)
            .WriteRegistry(CleReg_Srv_Base, p_Srv_Base)
            .WriteRegistry(CleReg_Cli_Owner, p_Cli_Owner)
            .WriteRegistry(CleReg_Cli_OwnerOnly, CStr(p_Cli_OwnerOnly))
            .WriteRegistry(CleReg_Cli_Base_Description, p_Cli_Base_Description)
            .WriteRegistry(CleReg_Cli_Sync_ERP, CStr(p_Cli_Sync_ERP))
        End With
        f_Charger_Registre()
    End Sub
    Public Sub SauvegarderBaseDescription(ByVal p_Srv_Base_Description As String)
        g_DataLayer.WriteRegistry(CleReg_Srv_Base_Description, p_Srv_Base_Description)
        _Registry_Srv_Base_Description = p_Srv_Base_Description
    End Sub
    Public Sub SauvegarderOrganisation(ByVal p_Srv_Organisation As String)
        g_DataLayer.WriteRegistry(CleReg_Srv_Organisation, p_Srv_Organisation)
        _Registry_Srv_Organisation = p_Srv_Organisation
    End Sub
    ''' <summary>
    ''' L'identifiant sert aussi au calcul des clés (GetNextId) : il est relu dans la connexion.
    ''' </summary>
    Public Sub SauvegarderIDBase(ByVal p_Id_Base As Integer)
        g_DataLayer.WriteRegistry(CleReg_id_base, CStr(p_Id_Base))
        g_DataLayer.Lire_Id_Base()
        _Registry_Id_base = p_Id_Base
    End Sub
    Public Sub SauvegarderTypeClient(ByVal p_Type_Client As String)
        g_DataLayer.WriteRegistry(CleReg_Cli_Type, p_Type_Client)
        _Registry_Cli_Type = p_Type_Client
    End Sub
    Public Sub SauvegarderOptionGRC(ByVal p_Option_GRC As Boolean)
        g_DataLayer.WriteRegistry(CleReg_Srv_Option_GRC, CStr(p_Option_GRC))
        _Registry_Srv_Option_GRC = p_Option_GRC
    End Sub

    ''' <summary>
    ''' Efface les clés de configuration d'un cube, dans les deux tables du registre.
    ''' </summary>
    Public Sub Registre_DeleteKeysLike(ByVal p_Racine As String)
        g_DataLayer.DeleteRegistryLike(p_Racine)
        g_DataLayer.DeleteRegistryTextLike(p_Racine)
    End Sub

    Public Sub Update_Dataset_Generique(ByVal ds As DataSet)
        g_DataLayer.Update_Dataset_Generique(ds)
    End Sub
#End Region

#Region "Cubes"
    ''' <summary>
    ''' Cubes que le serveur propose à la base : option de synchro autosync_option_cube + nom.
    ''' </summary>
    Public ReadOnly Property Liste_Cube_Serveur() As List(Of eTypeCube)
        Get
            Dim l_Liste As New List(Of eTypeCube)
            claAppCubeProvider.f_Charger_Cube_Dispo()
            For Each l_Cube As eTypeCube In claAppCubeProvider.Liste_Cube_Dispo
                If CBool(g_DataLayer.ReadRegistry(CleReg_AutoSync_Option_Cube & l_Cube.ToString, "False")) Then
                    l_Liste.Add(l_Cube)
                End If
            Next
            Return l_Liste
        End Get
    End Property

    Public Sub Sauvegarder_AutoSync_Options_Cube(ByVal p_TypeCube As eTypeCube, ByVal p_Valeur As Boolean)
        g_DataLayer.WriteRegistry(CleReg_AutoSync_Option_Cube & p_TypeCube.ToString, CStr(p_Valeur))
    End Sub

    ''' <summary>
    ''' Les cubes accessibles sont ceux des options de la licence.
    ''' </summary>
    Public Sub Definir_Options_Cube()
        claAppCubeProvider.Definir_Options_Cube(_oBag, _oBag.LicenceManager.Options)
    End Sub
#End Region

#Region "Bases"
    Public Function Fill_Liste_SQLServer_Bases() As Boolean
        _ErrorMsg = ""
        Try
            If g_DataLayer.Fill_Liste_SQLServer_Bases() Then _ListeBases = g_DataLayer.ListeBases : _ListeBasesServeur = g_DataLayer.ListeBasesServeur : Return True
        Catch ex As Exception
        End Try
        _ErrorMsg = g_DataLayer.ErrorMsg
        Return False
    End Function

    Public Function ExisteDataBase(ByVal p_NomBase As String) As Boolean
        Return g_DataLayer.ExisteDataBase(p_NomBase)
    End Function

    ''' <summary>
    ''' Crée une base cliente ou serveur, et sa base de documents (doc_ et son nom, où la
    ''' synchronisation et l'export XML du serveur lisent les pièces jointes), sous le nom suivant
    ''' libre ; le nom est ensuite dans Nom_BaseCree.
    ''' </summary>
    Public Function CreateDataBase(ByVal p_Connexion As eConnexion) As Boolean
        _ErrorMsg = ""
        Try
            If g_DataLayer.DetermineNomBase(p_Connexion) AndAlso g_DataLayer.CreateDataBase() Then
                If g_DataLayer.CreateDataBase_Doc(g_DataLayer.NomBaseCree) Then Return True
            End If
        Catch ex As Exception
        End Try
        _ErrorMsg = g_DataLayer.ErrorMsg
        Return False
    End Function

    ''' <summary>
    ''' Registre d'une base tout juste créée : pas encore d'identifiant serveur, versions du
    ''' programme, client standard.
    ''' </summary>
    Public Sub CreateDataBaseWriteRegistry()
        With g_DataLayer
            .WriteRegistry(CleReg_id_base, "-1")
            .WriteRegistry(CleReg_Version_Base, claDataBaseScripts.VersionBaseActuelle)
            .WriteRegistry(CleReg_Version_Base_Cube, claDataBaseScripts.VersionBaseCubeActuelle)
            .WriteRegistry(CleReg_Cli_Type, ctClientStandard)
            .Lire_Id_Base()
        End With
        f_Charger_Registre()
    End Sub

    ''' <summary>
    ''' Passe la base ouverte à la version du programme, depuis les versions de son registre.
    ''' </summary>
    Public Function MiseAJourDataBase() As Boolean
        _ErrorMsg = ""
        Try
            g_DataLayer.BeginTransaction()
            If Not g_DataLayer.MiseAJourDataBase(_Nom_BaseClient, _Registry_Version_Base, _Registry_Version_Base_Cube) Then
                g_DataLayer.Rollback()
                _ErrorMsg = g_DataLayer.ErrorMsg
                Return False
            End If
            g_DataLayer.WriteRegistry(CleReg_Version_Base, claDataBaseScripts.VersionBaseActuelle)
            g_DataLayer.WriteRegistry(CleReg_Version_Base_Cube, claDataBaseScripts.VersionBaseCubeActuelle)
            If Not g_DataLayer.Commit() Then
                _ErrorMsg = g_DataLayer.ErrorMsg
                Return False
            End If
            If Not g_DataLayer.MiseAJourDataBase_HorsTransaction(_Nom_BaseClient) Then
                _ErrorMsg = g_DataLayer.ErrorMsg
                Return False
            End If
        Catch ex As Exception
            g_DataLayer.Rollback()
            _ErrorMsg = ex.Message
            Return False
        End Try
        f_Charger_Registre()
        Return True
    End Function

    ''' <summary>
    ''' Détruit la base et, pour une base cliente, sa base de documents.
    ''' </summary>
    Public Function DropDataBase(ByVal p_NomBase As String) As Boolean
        _ErrorMsg = ""
        Try
            If g_DataLayer.DropDataBase(p_NomBase) Then
                If Not g_DataLayer.ExisteDataBase(ctRadicalNomBaseDoc & p_NomBase) Then Return True
                If g_DataLayer.DropDataBase(ctRadicalNomBaseDoc & p_NomBase) Then Return True
            End If
        Catch ex As Exception
        End Try
        _ErrorMsg = g_DataLayer.ErrorMsg
        Return False
    End Function

    ''' <summary>
    ''' Compression puis réorganisation des index ; le message est laissé à l'appelant.
    ''' </summary>
    Public Function ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(ByVal p_NomBase As String) As Boolean
        _ErrorMsg = ""
        Try
            If g_DataLayer.ShrinkBase(p_NomBase) AndAlso g_DataLayer.Reorganize_Or_rebuild_All_Indexes(p_NomBase) Then Return True
        Catch ex As Exception
        End Try
        _ErrorMsg = g_Local.GetText("_#0219", "La compression de la base %1 a rencontré une erreur !", p_NomBase) & vbCrLf & g_DataLayer.ErrorMsg
        Return False
    End Function

    Public Function Fill_Liste_Table(ByRef ds As DataSet) As Boolean
        Return g_DataLayer.Fill_Liste_Table(ds)
    End Function
    Public Function Fill_Infos_Base(ByRef ds As DataSet) As Boolean
        Return g_DataLayer.Fill_Infos_Base(ds)
    End Function
    Public Function Fill_Liste_Fichier(ByRef ds As DataSet) As Boolean
        Return g_DataLayer.Fill_Liste_Fichier(ds)
    End Function

    ''' <summary>
    ''' Remplit les tables d'une base serveur neuve avec les fichiers XML du modèle choisi, nommés
    ''' init_&lt;table&gt;.xml comme l'export XML du serveur les écrit, dans une transaction : les
    ''' tables dans l'ordre de claTables (paramètres, données, puis tables système) ; celles dont le
    ''' modèle n'a pas de fichier restent vides.
    ''' </summary>
    Public Function InitDataTablesServer(ByVal p_SousRepertoire As String, ByVal p_Modele As String, ByVal p_Option_GRC As Boolean) As Boolean
        Dim l_Tables As New ReflexClient.StorageArea.claTables
        Dim l_Fichiers As New List(Of String)
        Dim l_Repertoire As String = System.Windows.Forms.Application.StartupPath & p_SousRepertoire & "\" & p_Modele

        _ErrorMsg = ""
        If Not IO.Directory.Exists(l_Repertoire) Then
            _ErrorMsg = g_Local.GetText("_#0408", "Le dossier %1 est introuvable.", l_Repertoire)
            Return False
        End If
        l_Tables.InitTablesSysteme()
        For Each l_Table As String In l_Tables.Tables.Skip(1).Concat(l_Tables.TablesSysteme.Skip(1))
            If IO.File.Exists(l_Repertoire & "\init_" & l_Table & ".xml") Then l_Fichiers.Add(l_Table)
        Next
        Try
            g_DataLayer.BeginTransaction()
            For i As Integer = 0 To l_Fichiers.Count - 1
                f_Progression(CInt(100 * i / l_Fichiers.Count), l_Fichiers(i))
                If Not g_DataLayer.InitDataTable_viaXML(l_Fichiers(i), l_Repertoire & "\init_" & l_Fichiers(i) & ".xml") Then
                    g_DataLayer.Rollback()
                    _ErrorMsg = g_DataLayer.ErrorMsg
                    Return False
                End If
            Next
            f_Progression(100, "")
            Return g_DataLayer.Commit()
        Catch ex As Exception
            g_DataLayer.Rollback()
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    Private Sub f_Progression(ByVal p_Pourcentage As Integer, ByVal p_Etat As String)
        _PourcentageProgression = p_Pourcentage
        _EtatProgression = p_Etat
        RaiseEvent RafraichirFenetreProgression()
    End Sub

    ''' <summary>
    ''' Ecrit databases.cfg, que le programme client lit pour proposer ses bases : une ligne par
    ''' base cliente, nom;id;hôte serveur;base serveur;organisation;description;propriétaire;
    ''' version base;version cube. Se reconnecte à chaque base puis la referme.
    ''' </summary>
    Public Sub CreerFichierListeBases()
        Dim l_Lignes As New List(Of String)
        Dim l_Bases As New ArrayList
        Dim l_Owner As String

        If g_DataLayer Is Nothing OrElse Not Fill_Liste_SQLServer_Bases() Then Exit Sub
        l_Bases.AddRange(g_DataLayer.ListeBases)
        For Each l_Base As String In l_Bases
            If Connexion_User_ReflexClient(l_Base) Then
                l_Owner = CStr(IIf(_Registry_Cli_OwnerOnly, _Registry_Cli_Owner, "*"))
                l_Lignes.Add(String.Join(";", New String() {l_Base, CStr(_Registry_Id_base), _Registry_Srv_Host, _Registry_Srv_Base, _
                                                           _Registry_Srv_Organisation, _Registry_Cli_Base_Description, l_Owner, _
                                                           _Registry_Version_Base, _Registry_Version_Base_Cube}))
            End If
        Next
        Terminer()
        IO.Directory.CreateDirectory(ClaIniFile.Get_CommonAppData_Path())
        IO.File.WriteAllLines(IO.Path.Combine(ClaIniFile.Get_CommonAppData_Path(), "databases.cfg"), l_Lignes.ToArray)
    End Sub

    ''' <summary>
    ''' Supprime les dossiers Listes et Cubes de la base sous Mes Documents.
    ''' </summary>
    Public Sub SupprimerDossiersMesDocuments(ByVal p_NomBase As String)
        Dim l_Dossier As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") & "\ReflexClient\" & p_NomBase
        If IO.Directory.Exists(l_Dossier) Then IO.Directory.Delete(l_Dossier, True)
    End Sub
#End Region

End Class
