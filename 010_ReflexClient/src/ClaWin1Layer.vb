Option Explicit On 

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer


Public Class ClaWin1Layer

#Region "Déclarations"
  ''' <summary>
  ''' Created only in f_Controler_Licence when the licence manager reports a VLS client, and
  ''' otherwise left Nothing, so Terminer and OnApplicationError test it for Nothing before stopping
  ''' the session.
  ''' </summary>
  Private _oClientVLS As claClientVLS
  ''' <summary>
  ''' Built in f_Controler_Licence and read afterwards by f_Initialiser_Application_Interactive
  ''' (VLS_Client), f_Demarrer_Session_VLS, f_Definir_Options_Licence and the About window, so
  ''' licence checking must run before any of them.
  ''' </summary>
  Private _oLicenceManager As claLicenceManager
  ''' <summary>
  ''' Shared context set first in Initialiser_Application; almost every member reads its GlobalInfo,
  ''' Trace or Batch, so no other public method can be called before Initialiser_Application.
  ''' </summary>
  Private _oBag As claBag
  Private _oUserSettings As claUserGlobalSettings

  ''' <summary>
  ''' These three flags are written while loading the base list or connecting, and read right after
  ''' by f_Initialiser_couche_applicative_Interactive. Proposer_MAJ becomes True when a config line
  ''' has no version fields, when a version comparison returns 1, or when the application layer asks
  ''' for a base update.
  ''' </summary>
  Private _Flag_choixbase_Proposer_MAJ As Boolean = False                 'Flag lancer l'interface de mise à jour de la Base
  ''' <summary>
  ''' Set to True at the start of f_Saisie_Choix_Base and cleared for every line read from the
  ''' config file, so it stays True only for an empty file; it then makes the admin program start
  ''' with /basedemo.
  ''' </summary>
  Private _Flag_choixbase_Proposer_Base_demo As Boolean = False
  ''' <summary>
  ''' Set when a config line names a Windows user that does not match the current one; with an empty
  ''' list it selects the "base assigned to another user" message instead of starting the admin
  ''' program.
  ''' </summary>
  Private _Flag_choixbase_Autre_User As Boolean = False

  Private _Ini_Config As ClaIniFile
  ''' <summary>
  ''' Empty unless a /d: argument was given; then it holds the fixed name prefix followed by the
  ''' lower-cased text after "/d:". A non-empty value makes the interactive path connect directly
  ''' instead of showing the base choice.
  ''' </summary>
  Private _Argument_Nom_BaseClient As String = ""
#End Region

#Region "Initialisation / Arrêt Applications"
  ''' <summary>
  ''' Order matters: command-line arguments are read before the licence check because
  ''' f_Controler_Licence branches on ModeBatch, which /b sets, and batch mode also needs the
  ''' claBatch object the parser creates. Any failing step returns False and stops start-up.
  ''' </summary>
  Public Function Initialiser_Application(ByVal p_oBag As claBag, _
                                          ByRef p_frmDemarrage As frmDemarrage _
                                          ) As Boolean

    ' Stored first because every helper called below reads _oBag.
    _oBag = p_oBag
    _oUserSettings = p_oBag.UserGlobalSettings

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Début Méthode : claWinLayer.Initialiser_Application()")
    End If

    'Textes récurant
    f_Init_Textes_recurents()

    'Charger couche applicative
    'Lancement des applications
    g_AppLayer = New AppLayer.ClaAppLayer(_oBag)


    'Lecture des arguments passés par la ligne de commande
    f_Lire_ArgumentLigneCommande()

    'Initialiser les licences / valider les jetons / poser les options
    If Not f_Controler_Licence() Then Return False
    ' The start-up form is hidden only after licensing succeeded; when f_Controler_Licence fails,
    ' the method returns before this line and the form is left as it was.
    If p_frmDemarrage IsNot Nothing Then p_frmDemarrage.Hide()


    'Initialisation en Mode Batch
    'Initialisation en Mode Interactif
    If _oBag.GlobalInfo.ModeBatch Then
      ' ModeBatch may have been switched on by a /b argument in f_Lire_ArgumentLigneCommande;
      ' batch start-up never opens dialogs and reports through the batch journal instead.
      Return f_Initialiser_Application_Batch()
    Else
      Return f_Initialiser_Application_Interactive()
    End If

  End Function

  ''' <summary>
  ''' The interactive sequence is: connect to a base, create g_WinUser, ask for login, set options
  ''' either through a VLS session or locally, then load the user preferences. Each step depends on
  ''' the one before it, and any failure returns False.
  ''' </summary>
  Private Function f_Initialiser_Application_Interactive() As Boolean

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Initialiser_Application_Interactive()")
    End If

    ' Everything below needs g_AppLayer connected to a base, so a failure here ends start-up
    ' before any login window appears.
    If Not f_Initialiser_couche_applicative_Interactive() Then Return False

    'Charger Win_User
    g_WinUser = New claWinUser(_oBag)

    ' Returns False after three invalid logins or when the user cancels the login window.
    If Not f_Saisie_LoginPassword() Then Return False

    'Session VLS / Definir Options / Demarrage Session VLS
    '------------------------------------------------------
    If _oLicenceManager.VLS_Client Then
      ' In VLS mode the licence, cube and user options are set inside f_Demarrer_Session_VLS, so
      ' both branches end with the same option steps done.
      If Not f_Demarrer_Session_VLS() Then Return False
    Else
      'Options définis par défault / options spécifiques pour le user
      g_AppLayer.Definir_Options_Cube()
      ' User-specific options are applied after the cube defaults so that they can change them.
      g_WinUser.Definir_Options()
    End If
    'Chargement des user-preferences
    g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)
    Return True

  End Function

  ''' <summary>
  ''' The batch arguments are checked in order /d, /u, /o. Each missing one writes a journal entry
  ''' and returns False before any database connection is opened.
  ''' </summary>
  Private Function f_Initialiser_Application_Batch() As Boolean
    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Initialiser_Application_Batch()")
    End If
    '--------------------------------------------------------------------
    '-Initialisation du programme en mode BATCH
    '--------------------------------------------------------------------

    'Vérifier base-client en ligne de commande
    If String.IsNullOrEmpty(_Argument_Nom_BaseClient) Then
      ' _Argument_Nom_BaseClient stays empty only when no /d: argument was given at all.
      _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0206", "Le numéro de base client n'existe pas en argument de ligne de commande (/d)"))
      Return False
    End If

    'Vérifier user-login en ligne de commande
    If String.IsNullOrEmpty(_oBag.Batch.Login) Then
      ' Batch.Login is empty when /u: was absent, because a bare "/u:" is ignored by the parser.
      _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0503", "Le login n'existe pas en argument de ligne de commande (/u)"))
      Return False
    End If

    '--> Lecture des options de ligne de commande
    If (Not _oBag.Batch.Synchronisation_CRM AndAlso Not _oBag.Batch.Synchronisation_CUBE) Then
      ' Only the CRM and cube flags count here, so "/o:raz-cube" given alone is rejected.
      _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0596", "Aucune option de synchronisation n'est précisée en argument de ligne de commande (/o)"))
      Return False
    End If

    'Charger couche applicative
    If Not f_Initialiser_couche_applicative_Batch() Then Return False

    'Charger et vérifier l'utilisateur fourni en ligne de commande
    g_WinUser = New claWinUser(_oBag)
    ' No login window in batch mode; the user is loaded from the login that the argument parser
    ' stored in _oBag.Batch.Login.
    If Not g_WinUser.ChargerUser_Batch() Then Return False

    'Chargement des user-preferences
    g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)

    ' Preferences are loaded the same way as in the interactive path once the user is known.
    Return True

  End Function

  ''' <summary>
  ''' Shutdown order: the VLS session is released if one exists, then the application layer is
  ''' closed, the disconnection is journalled in batch mode, and finally the temporary folder is
  ''' emptied.
  ''' </summary>
  Public Sub Terminer()
    If Not _oClientVLS Is Nothing Then
      _oClientVLS.Arreter_Session()
    End If

    g_AppLayer.Terminer()

    If _oBag.GlobalInfo.ModeBatch Then
      _oBag.Batch.Journal.AjouterInfo("Déconnexion base " & g_AppLayer.Nom_BaseClient)
    End If

    ' Runs last, so files created during the session by the closed layers can also be removed.
    f_Purger_Dossier_Temp()

  End Sub

  ''' <summary>
  ''' Extracts the numeric part of the /d: argument. For example "/d:12" gives the prefix followed
  ''' by "12", which returns 12. An empty argument, a missing prefix or a non-integer suffix leaves
  ''' iNumBase at 0.
  ''' </summary>
  Public ReadOnly Property Argument_NumBaseCliente() As Integer
    Get
      Dim iNumBase As Integer = 0
      If _Argument_Nom_BaseClient.StartsWith("reflexclient") Then
        Integer.TryParse(_Argument_Nom_BaseClient.Substring("reflexclient".Length), iNumBase)
      End If
      Return iNumBase
    End Get
  End Property

  ''' <summary>
  ''' Exposes the manager created during licence checking; it is Nothing before
  ''' Initialiser_Application has run.
  ''' </summary>
  Public Property LicenceManager() As claLicenceManager
    Get
      Return _oLicenceManager
    End Get
    Set(ByVal value As claLicenceManager)
      _oLicenceManager = value
    End Set
  End Property


  ''' <summary>
  ''' Attached to the VLS client's Evt_Arret_Application in f_Demarrer_Session_VLS, so a stop
  ''' request from the session closes the main form.
  ''' </summary>
  Private Sub Evt_Arret_Application()
    frmMain.DefInstance.Close()
  End Sub


#End Region

#Region "Erreur"
  '***********************************************************************
  'Routine d'erreurs globale de l'application.
  '***********************************************************************
  Public Sub OnApplicationError(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

    'Tentative d'arrêt de la session VLS
    Dim f_Bypassing_Error As Boolean = False
    ' The VLS session is released first, and any exception is swallowed so that a failing release
    ' does not prevent the error from being reported.
    Try
      If Not _oClientVLS Is Nothing Then
        _oClientVLS.Arreter_Session()
      End If
    Catch

    End Try

    Try
      ' In batch mode the error is only journalled. Return still runs the outer Finally, which
      ' ends the process because f_Bypassing_Error is True.
      If _oBag.GlobalInfo.ModeBatch Then
        _oBag.Batch.Journal.AjouterWarning("Application Fatal error : " & e.Exception.ToString)
        f_Bypassing_Error = True
        Return
      End If

      ' Interactive error window, filled with the application layer's contact and SMTP settings so
      ' it can identify the administrator.
      Dim frmErrorBox As New frmErreur

      With frmErrorBox
        .AppName = "ReflexClient"
        .Organisation = g_AppLayer.Registry_Srv_Organisation
        .SmtpServer = g_AppLayer.SmtpServer
        .AdminName = g_AppLayer.AdminName
        .AdminEmail = g_AppLayer.AdminEmail
        ' g_WinUser is Nothing when the error happens before login, so empty user details are sent
        ' instead.
        If g_WinUser Is Nothing Then
          .UserName = ""
          .UserEmail = ""
        Else
          .UserName = g_WinUser.Nom & " " & g_WinUser.Prenom
          .UserEmail = g_WinUser.Email
        End If

        .Formulaire_Configurer(e.Exception)
        ' Only an Abort result ends the process; any other result returns from the handler and the
        ' application keeps running.
        If .ShowDialog() = DialogResult.Abort Then
          f_Bypassing_Error = True
        End If
      End With

    Catch ex As Exception
      ' If building or showing the error form itself throws, a plain message box is used instead,
      ' and the process is always ended through the Finally.
      Try
        If Not _oBag.GlobalInfo.ModeBatch Then
          MessageBox.Show("Application Fatal error : " & e.Exception.ToString, "Fatal error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
      Finally
        f_Bypassing_Error = True
      End Try
    Finally
      ' The End statement stops the process at once, without running any further form closing
      ' code.
      If f_Bypassing_Error Then
        End
      End If
    End Try

  End Sub
#End Region

#Region " Informations sur l'Assembly "
  Public Function GetVersion(Optional ByVal p_Courte As Boolean = False) As String
    Dim Res As String
    Dim uneVersion As System.Diagnostics.FileVersionInfo
    uneVersion = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
    Dim RetourVersionCourte As Boolean = True
    If p_Courte And RetourVersionCourte Then
      Res = CStr(uneVersion.FileMajorPart) & "." & CStr(uneVersion.FileMinorPart)
    Else
      Res = CStr(uneVersion.FileMajorPart) & "." & CStr(uneVersion.FileMinorPart) & "." & CStr(uneVersion.FileBuildPart) & "." _
                                          & CStr(uneVersion.FilePrivatePart)
    End If
    Return Res
  End Function
#End Region

#Region "Chargement Couche Applicative"
  ''' <summary>
  ''' Looks for databases.cfg in the common application data folder and starts the admin program
  ''' when it is missing. It then connects either through the base choice or directly from the /d
  ''' argument. If that fails with Proposer_MAJ set, it offers one automatic update of all bases and
  ''' retries the same connection once.
  ''' </summary>
  Private Function f_Initialiser_couche_applicative_Interactive() As Boolean

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Initialiser_Couche_Applicative_Interactive()")
    End If

    Dim sFichierConfig As String
    Dim sRepApplicationData As String

    sRepApplicationData = ClaIniFile.Get_CommonAppData_Path()
    sFichierConfig = IO.Path.Combine(sRepApplicationData, "databases.cfg")

    'Vérifier la présence du fichier de configuration sinon afficher admin
    If Dir(sFichierConfig) = "" Then
      Dim sTitre, sMessage As String

      sTitre = g_Local.GetText("_#0202", "Connexion")
      sMessage = g_Local.GetText("_#0269", "Avant d'utiliser %1 vous devez au préalable configurer votre base de données.", System.Windows.Forms.Application.ProductName) & vbCrLf & _
                 g_Local.GetText("_#0270", "%1 va maintenant démarrer le programme d'administration.", System.Windows.Forms.Application.ProductName)

      MsgBox(sMessage, MsgBoxStyle.Information, sTitre)
      ' True adds /basedemo, because with no configuration at all a demo base is offered.
      f_Lance_Programme_Admin(True)
      Return False
    End If

    'Saisie du choix de la base
    If String.IsNullOrEmpty(_Argument_Nom_BaseClient) Then
      ' f_Saisie_Choix_Base resets the three flags itself, so the Proposer_MAJ value read below
      ' comes from this attempt only.
      If Me.f_Saisie_Choix_Base(sFichierConfig) Then
        Return True
      Else
        If Me._Flag_choixbase_Proposer_MAJ Then
          ' The update returns True only if at least one client base was updated and the config
          ' file rewritten; only then is the choice repeated.
          If Me.f_MAJ_Auto_Toutes_Bases(sFichierConfig) Then
            If Me.f_Saisie_Choix_Base(sFichierConfig) Then
              Return True
            End If
          End If
        End If
        Return False
      End If
    Else
      'Connexion Directe à partir du nom de la base
      If Me.f_Connexion_Directe_Base(_Argument_Nom_BaseClient) Then
        Return True
      Else
        If Me._Flag_choixbase_Proposer_MAJ Then
          If Me.f_MAJ_Auto_Toutes_Bases(sFichierConfig) Then
            If Me.f_Connexion_Directe_Base(_Argument_Nom_BaseClient) Then
              Return True
            End If
          End If
        End If
        Return False
      End If
    End If

  End Function

  ''' <summary>
  ''' The batch connection has no base choice and no update offer. The outcome and
  ''' g_AppLayer.ErrorMsg go to the batch journal.
  ''' </summary>
  Private Function f_Initialiser_couche_applicative_Batch() As Boolean
    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Initialiser_Couche_Applicative_Batch()")
    End If
    'Phase 1 : Identifier et Vérifier la base de données
    If Not g_AppLayer.Initialize(_Argument_Nom_BaseClient) Then
      _oBag.Batch.Journal.AjouterWarning("Echec Connexion base " & g_AppLayer.Nom_BaseClient)
      _oBag.Batch.Journal.AjouterWarning(g_AppLayer.ErrorMsg)
      Return False
    End If
    ' Success is also journalled through AjouterWarning, the same call used for failures.
    _oBag.Batch.Journal.AjouterWarning("Connexion base " & g_AppLayer.Nom_BaseClient & " réussie")
    Return True
  End Function

  ''' <summary>
  ''' Loops on the login window. Each invalid entry increments the counter and the third one ends
  ''' the loop with False, while cancelling ends it at once with False. For example invalid,
  ''' invalid, valid returns True, and three invalid entries return False.
  ''' </summary>
  Private Function f_Saisie_LoginPassword() As Boolean
    Dim f_Recommencer As Boolean = True
    Dim f_Compteur As Int16 = 0
    Dim f_LoginPasswordValide As Boolean = False

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Saisie_LoginPassword()")
    End If

    ' Lets pending window messages be handled before the modal login window opens.
    Application.DoEvents()

    While f_Recommencer
      With g_WinUser
        'Page Login
        If .Ouvir_Fenetre_Login() Then
          'Valider la saisie du code et du mot de passe
          If Not .LoginPasswordValide Then
            f_Compteur += 1
            ' Equality with 3 is enough because the counter only grows by one per failed attempt.
            If f_Compteur = 3 Then
              f_Recommencer = False
            End If
          Else
            f_LoginPasswordValide = True
            f_Recommencer = False
          End If
        Else
          'Abandon par l'utilisateur 
          f_Recommencer = False
        End If
      End With
    End While

    Return f_LoginPasswordValide

  End Function
#End Region

#Region "Choix Base"
  ''' <summary>
  ''' Loads the permitted bases from the config file. An empty list leads to a message or the admin
  ''' program. One base is used directly, and several open a choice window that preselects the last
  ''' base used. Default settings are copied if needed before g_AppLayer connects.
  ''' </summary>
  Private Function f_Saisie_Choix_Base(ByVal p_fichier_cfg As String) As Boolean
    Dim dt_Base As New DataTable
    Dim sBaseClient As String

    Dim sTitre As String = g_Local.GetText("_#0202", "Connexion")


    ' Base_demo starts True and f_Charger_Liste_Base clears it for every line it reads, so it
    ' survives only for an empty file.
    Me._Flag_choixbase_Proposer_MAJ = False
    Me._Flag_choixbase_Proposer_Base_demo = True
    Me._Flag_choixbase_Autre_User = False

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Saisie_Choix_Base()")
    End If
    If Not Me.f_Charger_Liste_Base(p_fichier_cfg, dt_Base) Then Return False

    ' An empty list has three outcomes. Bases of another user give a message with no update. No
    ' update needed starts the admin program. Update needed returns False quietly, so that the
    ' caller can offer the update.
    If dt_Base.Rows.Count = 0 Then
      If Me._Flag_choixbase_Autre_User Then
        Dim sMessage As String
        sMessage = g_Local.GetText("_#1321", "Aucune base de données n'a été trouvée.") & vbCrLf & _
                   g_Local.GetText("_#1328", "Cependant il existe au moins une base attribuée à un autre utilisateur.")
        MsgBox(sMessage, MsgBoxStyle.Information, sTitre)
        ' Clearing the flag here stops the caller from offering an update, even if some lines were
        ' also outdated.
        Me._Flag_choixbase_Proposer_MAJ = False
        Return False
      Else
        If Not Me._Flag_choixbase_Proposer_MAJ Then
          Dim sMessage As String
          sMessage = g_Local.GetText("_#1321", "Aucune base de données n'a été trouvée.") & vbCrLf & _
                     g_Local.GetText("_#0270", "%1 va maintenant démarrer le programme d'administration.", System.Windows.Forms.Application.ProductName)
          MsgBox(sMessage, MsgBoxStyle.Information, sTitre)
          f_Lance_Programme_Admin(Me._Flag_choixbase_Proposer_Base_demo)
          Return False
        Else
          Return False
        End If
      End If
    End If

    If dt_Base.Rows.Count = 1 Then
      Me._Flag_choixbase_Proposer_MAJ = False
      ' With a single base no window is shown and Lastbase is not saved. For example
      ' num_base_client 5 rebuilds the prefix followed by "5".
      sBaseClient = "reflexclient" & dt_Base.Rows(0).Item("num_base_client").ToString()
    Else

      ' Contrôle de l'existence du dernier "Nom_lBaseClient" accedé par l'utilsateur
      Me._Flag_choixbase_Proposer_MAJ = False
      Dim frmChoixBase As New frmLoginBase
      With frmChoixBase
        .dt_Base = dt_Base
        ' The window receives the last base name as its initial selection and returns the chosen
        ' name in the same _Nom_base field.
        ._Nom_base = _oBag.UserGlobalSettings.Lastbase
        .Formulaire_Configurer()

        If .ShowDialog() <> DialogResult.OK Then
          'Annuler
          .Dispose()
          ' Gives the closed window time to repaint away before the connection starts.
          Application.DoEvents()
          Return False
        Else
          ' Writes the user setting only when the choice differs from the stored one.
          If ._Nom_base <> _oBag.UserGlobalSettings.Lastbase Then
            _oBag.UserGlobalSettings.Save_LastBase(._Nom_base)
          End If
        End If

        sBaseClient = ._Nom_base

        .Dispose()
        Application.DoEvents()
      End With
    End If

    'Si Synchro auto settings
    f_Synchro_Auto_Fichiers_Settings(sBaseClient)
    'Connexion vers la base client
    If Not g_AppLayer.Initialize(sBaseClient) Then
      ' Connection errors are shown but never lead to an update offer, because Proposer_MAJ was
      ' cleared above.
      MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, sTitre)
      Return False
    End If

    Return True

  End Function

  ''' <summary>
  ''' Fills dt_Base with the permitted, up-to-date bases from the semicolon-separated config file.
  ''' Fields 0 and 2–8 are read as base name, server, instance, organisation, description, Windows
  ''' user, base version and cube version. A file with the wrong shape stops the load with a
  ''' message, while rejected lines only set flags for the caller.
  ''' </summary>
  Private Function f_Charger_Liste_Base(ByVal p_fichier_cfg As String, ByRef dt_Base As DataTable) As Boolean
    Dim sTitre As String = g_Local.GetText("_#0202", "Connexion")
    Dim sMessage As String

    ' The column is typed Byte, so the text after the name prefix in field 0 must convert to a
    ' value from 0 to 255 when the row is filled.
    dt_Base.Columns.Add("num_base_client", Type.GetType("System.Byte"))
    dt_Base.Columns.Add("organisation", Type.GetType("System.String"))
    dt_Base.Columns.Add("desc", Type.GetType("System.String"))
    dt_Base.Columns.Add("serveur", Type.GetType("System.String"))

    If Not My.Computer.FileSystem.FileExists(p_fichier_cfg) Then
      sMessage = g_Local.GetText("_#0269", "Avant d'utiliser %1 vous devez au préalable configurer votre base de données.", System.Windows.Forms.Application.ProductName) & vbCrLf & _
                 g_Local.GetText("_#0270", "%1 va maintenant démarrer le programme d'administration.", System.Windows.Forms.Application.ProductName)
      MsgBox(sMessage, MsgBoxStyle.Information, sTitre)
      f_Lance_Programme_Admin(True)
      Return False
    End If

    Dim bUserBaseAuthorized As Boolean
    Dim f_Nombre_Param As SByte
    Dim f_Versionbase_Compare As SByte
    Dim f_Version_Basecube_Compare As SByte


    ' File number 1 is used by every config-file routine in this class, so they must not run at
    ' the same time.
    FileOpen(1, p_fichier_cfg, OpenMode.Input)
    Dim sLigne As String
    Dim dr_Base As DataRow
    Dim s_Param As String()
    Dim Nb_Param As Integer

    Do While Not EOF(1)
      sLigne = LineInput(1)

      s_Param = sLigne.Split(";"c)

      Nb_Param = s_Param.Length

      ' Fewer than six fields, or exactly eight, marks the whole file as non-conforming, and
      ' loading stops with no rows kept.
      If Nb_Param < 6 OrElse Nb_Param = 8 Then

        FileClose(1)
        sMessage = g_Local.GetText("_#0406", "Le fichier '%1' n'est pas conforme.", p_fichier_cfg)
        MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
        Return False

      ElseIf Nb_Param >= 9 Then

        ' Field 6 holds the permitted Windows user, with trailing spaces removed; see
        ' f_Autoriser_Base_User_Windows for the matching rules.
        bUserBaseAuthorized = f_Autoriser_Base_User_Windows(s_Param(6).TrimEnd())

        If bUserBaseAuthorized Then
          ' Both base and cube versions must compare equal to the program's current versions. A
          ' result of 1 also asks for an update, while any other non-zero result only hides the
          ' line.
          f_Versionbase_Compare = StringTools.Comparer_Versions(s_Param(7), claDataBaseScripts.VersionBaseActuelle)
          f_Version_Basecube_Compare = StringTools.Comparer_Versions(s_Param(8), claDataBaseScripts.VersionBaseCubeActuelle)
          If f_Versionbase_Compare <> 0 Then
            bUserBaseAuthorized = False
            If f_Versionbase_Compare = 1 Then
              Me._Flag_choixbase_Proposer_MAJ = True
            End If
          ElseIf f_Version_Basecube_Compare <> 0 Then
            bUserBaseAuthorized = False
            If f_Version_Basecube_Compare = 1 Then
              Me._Flag_choixbase_Proposer_MAJ = True
            End If
          End If
        Else
          Me._Flag_choixbase_Autre_User = True
        End If

      Else 'Nb_Param >= 6
        ' Lines with six or seven fields carry no version, so they are hidden and an update is
        ' requested.
        bUserBaseAuthorized = False
        Me._Flag_choixbase_Proposer_MAJ = True
      End If


      If bUserBaseAuthorized Then
        dr_Base = dt_Base.NewRow()
        ' Only the part after the fixed name prefix is stored; for example field 0 ending in "7"
        ' stores 7.
        dr_Base("num_base_client") = s_Param(0).Substring("reflexclient".Length)
        dr_Base("organisation") = s_Param(4)
        dr_Base("desc") = s_Param(5)
        ' The display text is the server name followed by the suffix of field 3 after its fixed
        ' prefix, in brackets.
        dr_Base("serveur") = s_Param(2) & " [" & s_Param(3).Substring("srv_reflexclient".Length) & "]"
        dt_Base.Rows.Add(dr_Base)
      End If
      ' Cleared for every line, whether kept or not, so only an empty file keeps the demo offer.
      Me._Flag_choixbase_Proposer_Base_demo = False
    Loop

    FileClose(1)
    Return True

  End Function

  ''' <summary>
  ''' Connects straight to a named base. Default settings are copied first if absent. If Initialize
  ''' fails and the application layer suggests an update, the flag is set without a message. A base
  ''' restricted to its owner is refused when the current Windows user does not match.
  ''' </summary>
  Private Function f_Connexion_Directe_Base(ByVal p_Nom_Base As String) As Boolean

    Dim sTitre As String = g_Local.GetText("_#0202", "Connexion")

    ' Reset so that a stale value from an earlier attempt cannot trigger the update offer.
    Me._Flag_choixbase_Proposer_MAJ = False

    'Si Synchro auto settings
    f_Synchro_Auto_Fichiers_Settings(p_Nom_Base)

    If Not g_AppLayer.Initialize(p_Nom_Base) Then
      If g_AppLayer.Proposer_MAJ_base Then
        Me._Flag_choixbase_Proposer_MAJ = True
      Else
        MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, sTitre)
      End If
      Return False
    End If

    If g_AppLayer.Registry_Cli_OwnerOnly Then
      If Not f_Autoriser_Base_User_Windows(g_AppLayer.Registry_Cli_Owner) Then
        ' The connection just opened is closed before refusing, so no session stays open on a base
        ' that belongs to someone else.
        g_AppLayer.Terminer()
        Dim sMessage As String
        sMessage = g_Local.GetText("_#1324", "La connexion à la base de données %1 a échoué.", p_Nom_Base) & vbCrLf & _
                   g_Local.GetText("_#1325", "Cette base est attribuée à un autre utilisateur.")
        MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
        Return False
      End If
    End If

    Return True
  End Function

#Region "MAJ Automatique"

  ''' <summary>
  ''' Asks for confirmation, opens the progress window, and updates server bases first (progress
  ''' 10–50%) and then client bases from the config file (50–100%). The result depends only on the
  ''' client pass; server bases are updated without reporting a result.
  ''' </summary>
  Private Function f_MAJ_Auto_Toutes_Bases(ByVal p_fichier_cfg As String) As Boolean

    Dim sMessage As String

    sMessage = g_Local.GetText("_#1049", "Avant d'utiliser %1 vous devez au préalable mettre à jour votre base de données.", System.Windows.Forms.Application.ProductName) & vbCrLf & _
               g_Local.GetText("_#1225", "Cette opération peut prendre quelques minutes.") & vbCrLf & _
               g_Local.GetText("_#1226", "Souhaitez-vous mettre à jour votre base immédiatement ?")

    If MsgBox(sMessage, MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "ReflexClient") <> MsgBoxResult.Ok Then
      sMessage = g_Local.GetText("_#1236", "Une mise à jour de votre base de données est nécessaire avant d'utiliser %1.", System.Windows.Forms.Application.ProductName) & vbCrLf & _
                 g_Local.GetText("_#1227", "Merci de la relancer ultérieurement à votre convenance.")
      MsgBox(sMessage, MsgBoxStyle.Information, "ReflexClient")
      Return False
    End If

    Dim frm_Progression As New frmProgression

    frmMain.DefInstance.frmProg_Ouvrir(g_Local.GetText("_#1237", "Mise à jour de la base de données"))
    ' The server pass reports its errors by message box and returns nothing, so its failures do
    ' not change the result.
    Me.f_MAJ_Auto_Toutes_Bases_Serveur(p_fichier_cfg)

    Dim bMAJ_Cobases As Boolean = Me.f_MAJ_Auto_Toutes_Bases_Client(p_fichier_cfg)
    frmMain.DefInstance.frmProg_Fermer()
    If bMAJ_Cobases Then
      sMessage = g_Local.GetText("_#1228", "La mise à jour de votre base de données a été réalisée avec succès.")
      MsgBox(sMessage, MsgBoxStyle.Information, "ReflexClient")
      Return True
    Else
      sMessage = g_Local.GetText("_#1229", "La mise à jour de votre base de données n'a pu être effectuée.")
      MsgBox(sMessage, MsgBoxStyle.Critical, "ReflexClient")
      Return False
    End If

  End Function

  ''' <summary>
  ''' Connects to "master" to list the server's databases. The list is copied before Terminer,
  ''' because each per-base update below reconnects g_AppLayer. Each base is then handed to
  ''' f_MAJ_Auto_Base_Serveur.
  ''' </summary>
  Private Sub f_MAJ_Auto_Toutes_Bases_Serveur(ByVal p_fichier_cfg As String)
    Dim iPourcentage As Integer
    Dim lst_Bases As New List(Of String)
    Dim sTitre As String = g_Local.GetText("_#1230", "Mise à jour d'une base")
    Dim iI, iJ As Integer

    If Not g_AppLayer.Connexion_User_ReflexClient("master") Then Exit Sub

    If Not g_AppLayer.Fill_Liste_SQLServer_Bases() Then Exit Sub

    For iI = 0 To g_AppLayer.ListeBasesServeur.Count - 1
      lst_Bases.Add(g_AppLayer.ListeBasesServeur(iI))
    Next
    g_AppLayer.Terminer()

    For iJ = 0 To lst_Bases.Count - 1
      ' Spreads this pass over 10–50%; for example with 4 bases the steps are 10, 20, 30 and 40.
      iPourcentage = CInt(10 + Int((40 * iJ) / lst_Bases.Count))
      frmMain.frmProg_ModifierProgression1(iPourcentage, g_Local.GetText("_#1231", "Mise à jour de la base : %1", lst_Bases.Item(iJ)))
      Me.f_MAJ_Auto_Base_Serveur(lst_Bases.Item(iJ))
    Next
  End Sub

  ''' <summary>
  ''' Reads the whole config file into memory and updates each permitted base that needs it. Lines
  ''' with nine or more fields need a matching user and a comparison result of 1. Lines with seven
  ''' or eight fields need only a matching user, and shorter lines are skipped. The file is
  ''' rewritten only when at least one update succeeded.
  ''' </summary>
  Private Function f_MAJ_Auto_Toutes_Bases_Client(ByVal p_fichier_cfg As String) As Boolean

    Dim f_Versionbase_Compare As SByte
    Dim f_Version_Basecube_Compare As SByte
    Dim s_Param As String()
    Dim Nb_Param As Integer
    Dim bUserBaseAuthorized As Boolean = False
    Dim bUserBaseMajFaite As Boolean = False

    FileOpen(1, p_fichier_cfg, OpenMode.Input)
    Dim sLigne As String
    Dim lstLigneConfig As New List(Of String)

    Do While Not EOF(1)
      sLigne = LineInput(1)
      lstLigneConfig.Add(sLigne)
    Loop
    FileClose(1)

    For I As Integer = 0 To lstLigneConfig.Count - 1

      sLigne = lstLigneConfig(I)
      s_Param = sLigne.Split(";"c)
      Nb_Param = s_Param.Length

      ' Reset for each line so that a previous line's decision cannot carry over.
      bUserBaseAuthorized = False

      If Nb_Param >= 9 Then
        bUserBaseAuthorized = f_Autoriser_Base_User_Windows(s_Param(6).TrimEnd())
        If bUserBaseAuthorized Then
          f_Versionbase_Compare = StringTools.Comparer_Versions(s_Param(7), claDataBaseScripts.VersionBaseActuelle)
          f_Version_Basecube_Compare = StringTools.Comparer_Versions(s_Param(8), claDataBaseScripts.VersionBaseCubeActuelle)
          ' A line is updated when either its base or its cube version compares with result 1.
          bUserBaseAuthorized = (f_Versionbase_Compare = 1 OrElse f_Version_Basecube_Compare = 1)
        End If
      ElseIf Nb_Param >= 7 Then
        bUserBaseAuthorized = f_Autoriser_Base_User_Windows(s_Param(6).TrimEnd())
      Else
        bUserBaseAuthorized = False
      End If

      If bUserBaseAuthorized Then
        ' Spreads this pass over 50–90%; for example with 5 lines, line index 2 gives 50 +
        ' Int(80/5) = 66.
        Dim iPourcentage As Integer = CInt(50 + Int((40 * I) / lstLigneConfig.Count))
        frmMain.frmProg_ModifierProgression1(iPourcentage, g_Local.GetText("_#1231", "Mise à jour de la base : %1", s_Param(0)))

        If f_MAJ_Auto_Base_Client(s_Param(0)) Then
          bUserBaseMajFaite = True
          ' On success the stored versions become the current ones. A seven-field line gains two
          ' fields (nine in all), so the next load compares versions on it.
          If Nb_Param >= 9 Then
            s_Param(7) = claDataBaseScripts.VersionBaseActuelle
            s_Param(8) = claDataBaseScripts.VersionBaseCubeActuelle
            lstLigneConfig.Item(I) = String.Join(";", s_Param)
          Else
            lstLigneConfig.Item(I) = String.Join(";", s_Param)
            lstLigneConfig.Item(I) &= ";" & claDataBaseScripts.VersionBaseActuelle & ";" & claDataBaseScripts.VersionBaseCubeActuelle
          End If
        End If
      End If
    Next
    frmMain.frmProg_ModifierProgression1(100, g_Local.GetText("_#1326", "Mise à jour terminée"))

    If bUserBaseMajFaite Then
      ' Writability is checked first so that a missing write right produces a clear message
      ' instead of an exception from the Output open below, which would replace the file.
      If Not f_MAJ_Auto_Controler_Droits_Acces(p_fichier_cfg) Then Return False
      FileOpen(1, p_fichier_cfg, OpenMode.Output)
      For J As Integer = 0 To lstLigneConfig.Count - 1
        PrintLine(1, lstLigneConfig(J))
      Next
      FileClose(1)
      Return True
    Else
      Return False
    End If

  End Function

  ''' <summary>
  ''' Connects as client to one base, checks server consistency through claAppSynchro, runs the
  ''' database update and shows any post-update alerts. Every failure after connecting calls
  ''' Terminer, so no connection is left open.
  ''' </summary>
  Private Function f_MAJ_Auto_Base_Client(ByVal p_nom_base As String) As Boolean
    '----------------------------------------------------------------------------------
    'Mettre à jour une base Client
    'Exclusivement en ReflexClient
    '----------------------------------------------------------------------------------

    Dim oAppSynchro As claAppSynchro
    Dim sTitre As String = g_Local.GetText("_#1230", "Mise à jour d'une base")
    Dim sMessage As String

    '----------------------------------------------------------
    'Connexion à la base Client
    If Not g_AppLayer.Connexion_User_ReflexClient(p_nom_base) Then
      sMessage = g_Local.GetText("_#1232", "Erreur dans la connexion sur la base : %1", p_nom_base)
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return False
    End If

    '----------------------------------------------------------
    'Instanciation et initialisation du moteur de synchronisation
    oAppSynchro = New claAppSynchro(_oBag, True)


    'Contrôler la cohérence du serveur
    If Not oAppSynchro.Controle_Version_Serveur() Then
      g_AppLayer.Terminer()
      sMessage = g_Local.GetText("_#1233", "La base %1 ne peut pas être mise à jour", p_nom_base) & " : " & vbCrLf & oAppSynchro.ErrorMsg
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return False
    End If

    'Mise à jour de la base de données si necessaire
    If Not g_AppLayer.MiseAJourDataBase() Then
      g_AppLayer.Terminer()
      sMessage = g_Local.GetText("_#1234", "La mise à jour de la base %1 a échoué.", p_nom_base) & " : " & vbCrLf & g_AppLayer.ErrorMsg
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return False
    End If

    ' A non-empty ErrorMsg after a successful update holds warnings rather than an error.
    If g_AppLayer.ErrorMsg.Length > 0 Then
      'Afficher les messages d'alerte post mise à jour
      MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, sTitre)
    End If

    g_AppLayer.Terminer()
    Return True

  End Function

  ''' <summary>
  ''' Opens the base as a local server to read its version and list of bases. It goes on only when
  ''' the version comparison returns 1. Unless the base is the demo base, it stops silently when
  ''' another computer has an active entry. It then updates through g_AppLayer.
  ''' </summary>
  Private Sub f_MAJ_Auto_Base_Serveur(ByVal p_nom_base As String)
    '----------------------------------------------------------------------------------
    'Mettre à jour une base serveur
    'Exclusivement en ReflexClient
    '----------------------------------------------------------------------------------

    Dim d As New ReflexClient.StorageArea.dsBase0
    Dim serveur As claAppServeur
    Dim sTitre As String = g_Local.GetText("_#1230", "Mise à jour d'une base")
    Dim sMessage As String


    '-------------------------------------------
    'Connexion à la base Serveur
    serveur = New claAppServeur(Me._oBag)
    If Not serveur.Initialize_ServeurLocal(p_nom_base) Then
      sMessage = g_Local.GetText("_#1232", "Erreur dans la connexion sur la base : %1", p_nom_base)
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return
    End If

    'Contrôler la cohérence du serveur
    If StringTools.Comparer_Versions(serveur.Version_Base, claDataBaseScripts.VersionBaseActuelle) < 1 Then
      serveur.Terminate()
      Return
    End If

    ' The base list is read into d before the server connection closes, because the check below
    ' uses it after reconnecting as client.
    serveur.Fill_Liste_Base(d)
    serveur.Terminate()


    '-------------------------------------------
    'Connexion à la base Client
    If Not g_AppLayer.Connexion_User_ReflexClient(p_nom_base) Then
      sMessage = g_Local.GetText("_#1232", "Erreur dans la connexion sur la base : %1", p_nom_base)
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return
    End If


    '-------------------------------------------
    'Contrôler s'il est possible de mettre à jour la base serveur
    If Not g_AppLayer.Base_DEMO_GRC Then
      For Each laBaseActive As dsBase0.crmx_baseRow In d.crmx_base.Rows
        ' Machine names are compared in lower case; an active row for any other computer stops the
        ' update, so a shared base is left to be updated elsewhere.
        If laBaseActive.actif AndAlso laBaseActive.nom_machine.ToLower() <> My.Computer.Name.ToLower() Then
          g_AppLayer.Terminer()
          Return
        End If
      Next
    End If

    '----------------------------------------------------------
    'Mise à jour de la base de données si necessaire
    If Not g_AppLayer.MiseAJourDataBase() Then
      g_AppLayer.Terminer()
      sMessage = g_Local.GetText("_#1234", "La mise à jour de la base %1 a échoué.", p_nom_base) & vbCrLf & g_AppLayer.ErrorMsg
      MsgBox(sMessage, MsgBoxStyle.Critical, sTitre)
      Return
    End If

    If g_AppLayer.ErrorMsg.Length > 0 Then
      'Afficher les messages d'alerte post mise à jour
      MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, sTitre)
    End If

    g_AppLayer.Terminer()

  End Sub

  ''' <summary>
  ''' Opening in Append mode and closing at once leaves the content unchanged but throws when the
  ''' file cannot be written, which turns into a message and False.
  ''' </summary>
  Private Function f_MAJ_Auto_Controler_Droits_Acces(ByVal p_fichier_cfg As String) As Boolean
    Try
      FileOpen(1, p_fichier_cfg, OpenMode.Append)
      FileClose(1)
    Catch
      Dim sMessage As String

      sMessage = g_Local.GetText("_#1329", "Vous ne disposez pas des droits suffisants pour modifier le fichier de configuration :%/%1", p_fichier_cfg) & vbCrLf & _
                 g_Local.GetText("_#1322", "La procédure de mise à jour automatique n'a pas pu s'achever complètement.") & vbCrLf & _
                 g_Local.GetText("_#1238", "Merci de contacter votre administrateur pour qu'il puisse terminer cette mise à jour.")

      MsgBox(sMessage, MsgBoxStyle.Critical, "ReflexClient")
      Return False
    End Try
    Return True

  End Function
#End Region

#Region "Fonction Gestion Utilisateurs Windows autorisés"
  ''' <summary>
  ''' A base is permitted when the field is "*" or blank, equals the Windows user name, or matches
  ''' after adding "." to either side. For example field "abc.x" with user "abc" returns True, field
  ''' "abc" with user "abc.y" returns True, and "abcd" with user "abc" returns False.
  ''' </summary>
  Private Function f_Autoriser_Base_User_Windows(ByVal p_UserName As String) As Boolean

    If p_UserName = "*" OrElse p_UserName.Trim = "" Then
      Return True
    End If


    If p_UserName = Environment.UserName Then
      Return True
    End If

    If p_UserName.StartsWith(Environment.UserName & ".") Then
      Return True
    End If

    If Environment.UserName.StartsWith(p_UserName & ".") Then
      Return True
    End If

    Return False
  End Function


  ''' <summary>
  ''' The admin program is expected next to the executable. /basedemo is added when requested, and
  ''' nothing starts if the file is absent. Shell returns without waiting for the program to finish.
  ''' </summary>
  Private Sub f_Lance_Programme_Admin(ByVal p_proposer_base_demo As Boolean)
    Dim sFileName As String = System.Windows.Forms.Application.StartupPath + "\AdminReflexClient.exe"
    Dim sCommand As String

    If p_proposer_base_demo Then
      sCommand = sFileName & " /basedemo"
    Else
      sCommand = sFileName
    End If

    If Dir(sFileName) <> "" Then
      Shell(sCommand, AppWinStyle.NormalFocus)
    End If

  End Sub

#End Region


#End Region

#Region "Licence"

  '------------------------------------------------------------------------------------------
  'Cette fonction donc aussi d'initier la session VLS Cliente + Definir les options Cube
  Private Function f_Controler_Licence() As Boolean

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Controler_Licence()")
    End If

    ' The manager is rebuilt on each call with fixed identification values; Nom_Version keeps only
    ' the first two parts of the application version.
    _oLicenceManager = New claLicenceManager
    With _oLicenceManager
      .LIC_IL = 1
      .LIC_VL = 0
      .LIC_CLV = "YOUR_LICENCE_CLV"
      .LIC_NbParties = 1
      .LIC_AvecCRCE = False
      .Nom_Produit = System.Windows.Forms.Application.ProductName
      .Nom_Version = My.Application.Info.Version.ToString(2)
      .LIC_CEV = "Knuq"
      .Texte_Application = "ReflexClient"
      .Texte_Copyright = "2005-2010"
    End With

    'La licence est déjà validée en mode Batch puisque le client VLS ne gère pas ce mode
    'On définit des options évaluation pour laisser passer les commandes de ligne
    If _oBag.GlobalInfo.ModeBatch Then
      ' Batch runs skip validation and receive every option, so the command-line synchronisation
      ' options are not blocked.
      Me.f_Definir_Options_Licence_Evaluation()
      Return True
    End If

    ' A failed validation shows the About window, which carries the licence details, and ends
    ' start-up.
    If Not _oLicenceManager.Valider_Licence_Monoposte("0000") Then
      Me.f_Afficher_Fenetre_Apropos()
      Return False
    End If

    ' During evaluation the About window is shown at each start. If the licence was changed in it,
    ' validation runs again and a second failure ends start-up.
    If _oLicenceManager.Eval.Activee Then
      Me.f_Afficher_Fenetre_Apropos()
      If _oLicenceManager.LicenceModifiee Then
        If Not _oLicenceManager.Valider_Licence_Monoposte("0000") Then
          Me.f_Afficher_Fenetre_Apropos()
          Return False
        End If
      End If
    End If

    'Si VLS en cours
    If _oLicenceManager.VLS_Client Then
      ' Only the VLS server is queried here; the session itself starts after login in
      ' f_Demarrer_Session_VLS, which needs the user's token string.
      _oClientVLS = New claClientVLS(g_Local, _oLicenceManager.LIC_IL, _oLicenceManager.LIC_VL, "0000")
      If Not _oClientVLS.Interroger_Serveur(_oLicenceManager.VLS_NomServeur, _oLicenceManager.VLS_NumPortServeur) Then
        Me.f_Afficher_Fenetre_Apropos()
        Return False
      End If
    Else
      ' Without VLS, options come either from evaluation (everything enabled) or from the
      ' validated licence tokens.
      If _oLicenceManager.Eval.Activee Then
        'La licence est en cours d'évaluation : on peut tout faire
        Me.f_Definir_Options_Licence_Evaluation()
      Else
        'La licence est confirmée : nous avons les droits associés aux jetons valides
        Me.f_Definir_Options_Licence()
      End If
    End If

    Return True

  End Function

#Region "Session VLS"
  ''' <summary>
  ''' Takes the option tokens from the VLS client into the licence manager, derives licence, cube
  ''' and user options, and builds the user's token string. It then sets the session identity and
  ''' starts the session. It must run after login because it reads g_WinUser and the login from
  ''' UserBaseSettings.
  ''' </summary>
  Private Function f_Demarrer_Session_VLS() As Boolean

    Dim sChaineJetonsUser As String

    ' Must come first so that f_Definir_Options_Licence reads the options supplied by the VLS
    ' server.
    _oLicenceManager.Options = _oClientVLS.Options

    'Options Propres à la licence
    Me.f_Definir_Options_Licence()

    'Les options Cube sont propres à chaque application
    g_AppLayer.Definir_Options_Cube()

    'Les options Cube peuvent être affectées ensuite par utilisateur
    g_WinUser.Definir_Options()
    sChaineJetonsUser = g_WinUser.Construire_Chaine_Jetons()

    With Me._oClientVLS
      .MachineName = Environment.MachineName
      .SystemUserName = Environment.UserName
      .AppUserName = g_AppLayer.UserBaseSettings.Login
      .Nom_Produit = "ReflexClient"
      .AppVersion = _oLicenceManager.Nom_Version
      ' The handler is added on each call; start-up calls this method once.
      AddHandler .Evt_Arret_Application, AddressOf Evt_Arret_Application
      If Not .Demarrer_Session(sChaineJetonsUser) Then
        Me.f_Afficher_Fenetre_Apropos()
        Return False
      End If
    End With
    Return True
  End Function

#End Region


#Region "Option Cube : Autre"

  ''' <summary>
  ''' Evaluation mode turns on GRC and every cube option, whatever the tokens say.
  ''' </summary>
  Private Sub f_Definir_Options_Licence_Evaluation()
    'Les options sont définitivement propres à la licence
    g_Option_GRC = True

    'Les options sont définitivement propres à l'application
    AppLayer.claAppCubeProvider.Autoriser_Toutes_Options_Cube(_oBag)
  End Sub

  ''' <summary>
  ''' GRC is enabled when the token counter at index 3 is positive. The cube options come from the
  ''' same token string.
  ''' </summary>
  Private Sub f_Definir_Options_Licence()
    Dim oOptions As claChaineOptions = _oLicenceManager.Options

    'Les options sont définitivement propres à la licence
    g_Option_GRC = oOptions.GetOptionJeton(3) > 0

    'Les options sont définitivement propres à l'application
    AppLayer.claAppCubeProvider.Definir_Options_Cube(_oBag, _oLicenceManager.Options)

  End Sub
#End Region

  ''' <summary>
  ''' Modal About window on the licence manager; f_Controler_Licence checks LicenceModifiee
  ''' afterwards, since the window may change the licence.
  ''' </summary>
  Private Sub f_Afficher_Fenetre_Apropos()
    Dim frmAPropos As New CalreVo.Kernel.frmAPropos(Me._oLicenceManager, True)
    frmAPropos.ShowDialog()
    frmAPropos.Dispose()
  End Sub

#End Region

#Region "Argument de Ligne de commande"

  ''' <summary>
  ''' Loads localised texts into shared fields used later by lists and input controls.
  ''' g_Texte_Statut holds the none, one and several forms of the item-found status.
  ''' </summary>
  Private Sub f_Init_Textes_recurents()
    g_Texte_Statut(0) = g_Local.GetText("_#0271", "Aucun élément trouvé")
    g_Texte_Statut(1) = g_Local.GetText("_#0272", "élément trouvé")
    g_Texte_Statut(2) = g_Local.GetText("_#0273", "éléments trouvés")

    VSTextBox.Msg_IncorrectValue = g_Local.GetText("_#0517", "Valeur incorrecte.")
    VSTextBox.Msg_MinMax = g_Local.GetText("_#0518", "La valeur doit être comprise entre %1 et %2.")
    VSTextBox.Msg_Copy = g_Local.GetText("_#1401", "Copier")

    VSEmailTextBox.Msg_IncorrectEmail = g_Local.GetText("_#0519", "Adresse email incorrecte.")

    VSDateTimeBox.Msg_IncorrectValue = g_Local.GetText("_#0520", "Date incorrecte.")
    VSDateTimeBox.Msg_MinMax = g_Local.GetText("_#0521", "La date doit être comprise entre le %1 et le %2.")

    VSPhoneTextBox.Txt_Indicatifs = g_Local.GetText("_#1235", "Indicatifs")

  End Sub

  '------------------------------------------------------------------------------------------------
  'Permet de récupérer les arguments passés en ligne de commande
  '------------------------------------------------------------------------------------------------
  Private Sub f_Lire_ArgumentLigneCommande()
    Dim sToken() As String
    Dim al_Argument_Option As New ArrayList
    Dim i As Integer
    Dim sOption As String
    Dim sGLogin As String = ""
    Dim sGOption As String

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("  Fonction : claWinLayer.f_Lire_ArgumentLigneCommande()")
    End If

    'Boucler pour identifier chaque argument 
    For Each sArg As String In My.Application.CommandLineArgs
      ' Arguments are lower-cased, so "/D:3" and "/d:3" behave the same and the stored base name
      ' is lower case. A later /d or /u replaces an earlier one, /o values accumulate, and unknown
      ' arguments are ignored.
      sOption = sArg.ToLower()

      'Numéro de base client
      If sOption.StartsWith("/d:") Then
        ' No length check here, so a bare "/d:" gives the prefix alone, for which
        ' Argument_NumBaseCliente returns 0.
        _Argument_Nom_BaseClient = "reflexclient" & sOption.Substring(3)

        'Mode batch
      ElseIf sOption = "/b" Then
        _oBag.GlobalInfo.ModeBatch = True

        'Login
      ElseIf sOption.StartsWith("/u:") AndAlso sOption.Length > 3 Then
        sGLogin = sOption.Substring(3)

        'Les options
      ElseIf sOption.StartsWith("/o:") AndAlso sOption.Length > 3 Then
        ' Comma-separated values become separate options; for example "/o:sync-crm-1,sync-cube"
        ' adds two entries.
        sGOption = sOption.Substring(3)

        'Cas où une option existe
        If sGOption.IndexOf(","c) = -1 Then
          'Une seule option
          al_Argument_Option.Add(sGOption)
        Else
          'Plusieurs options
          sToken = sGOption.Split(","c)
          For i = 0 To sToken.Length - 1
            al_Argument_Option.Add(sToken(i))
          Next
        End If

      End If
    Next

    ' Created after the loop so /b counts wherever it appears. Synchronisation_CRM_Level stays -1
    ' unless a sync-crm-N option sets it.
    If _oBag.GlobalInfo.ModeBatch Then
      _oBag.Batch = New claBatch()
      _oBag.Batch.Login = sGLogin
      _oBag.Batch.Synchronisation_CRM_Level = -1
    End If

    ' Options take effect only in batch mode and unknown values are ignored. Level options
    ' override each other in order; for example "sync-crm-0,sync-crm-2" leaves level 2.
    For Each sArg As String In al_Argument_Option
      Select Case sArg
        Case Is = "sync-crm"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CRM = True
          End If
        Case Is = "sync-crm-0"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CRM = True
            _oBag.Batch.Synchronisation_CRM_Level = 0
          End If
        Case Is = "sync-crm-1"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CRM = True
            _oBag.Batch.Synchronisation_CRM_Level = 1
          End If
        Case Is = "sync-crm-2"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CRM = True
            _oBag.Batch.Synchronisation_CRM_Level = 2
          End If
        Case Is = "sync-crm-erp"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CRM = True
            _oBag.Batch.Synchronisation_CRM_ERP = True
          End If
        Case Is = "sync-cube"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Synchronisation_CUBE = True
          End If
        Case Is = "raz-cube"
          If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.RAZ_Synchro_CUBE = True
          End If
      End Select
    Next

  End Sub

  ''' <summary>
  ''' Deletes every file under the temporary subfolder, subfolders included, but keeps the folders.
  ''' Files that cannot be deleted, such as ones still open, are skipped.
  ''' </summary>
  Sub f_Purger_Dossier_Temp()
    Dim sDirectoryTemp As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\ReflexClient"
    If Not My.Computer.FileSystem.DirectoryExists(sDirectoryTemp) Then Return

    For Each sFichier As String In My.Computer.FileSystem.GetFiles(sDirectoryTemp, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
      Try
        My.Computer.FileSystem.DeleteFile(sFichier)
      Catch
      End Try
    Next

  End Sub

#End Region

#Region "Synchronisation plateforme VLS / FileServer"
  ''' <summary>
  ''' Returns the total number of saved list files deleted for the four CRM tables.
  ''' </summary>
  Public Function Synchro_RAZ_Fichiers_Liste_CRM() As Integer
    Dim iSynchro_fichiers_crees As Integer = 0

    iSynchro_fichiers_crees += Me.f_Synchro_RAZ_Fichiers_Table(eSchemaTable.crmd_societe)           'liste des sociétés
    iSynchro_fichiers_crees += Me.f_Synchro_RAZ_Fichiers_Table(eSchemaTable.crmd_action)     'liste des actions
    iSynchro_fichiers_crees += Me.f_Synchro_RAZ_Fichiers_Table(eSchemaTable.crmd_contact)           'liste des contacts
    iSynchro_fichiers_crees += Me.f_Synchro_RAZ_Fichiers_Table(eSchemaTable.crmd_opport_info)           'liste des opportunités

    Return iSynchro_fichiers_crees

  End Function

  ''' <summary>
  ''' Deletes the top-level files that carry the list extension in the table's list folder. Only
  ''' successful deletions are counted, and a missing folder gives 0.
  ''' </summary>
  Private Function f_Synchro_RAZ_Fichiers_Table(ByVal p_IdTable As eSchemaTable) As Integer
    Dim f_fichier_supprime As Integer
    Dim claListes As claWinListe
    Dim sFichier As String

    claListes = New claWinListe(p_IdTable, eTypeCube.NULL, False)

    f_fichier_supprime = 0

    If My.Computer.FileSystem.DirectoryExists(claListes.RepertoireSauvegardeListe) Then
      For Each sFichier In My.Computer.FileSystem.GetFiles(claListes.RepertoireSauvegardeListe, FileIO.SearchOption.SearchTopLevelOnly, "*" & claListes.ExtensionFichier)
        Try
          My.Computer.FileSystem.DeleteFile(sFichier)
          f_fichier_supprime += 1
        Catch
        End Try
      Next
    End If

    Return f_fichier_supprime

  End Function

  ''' <summary>
  ''' Deletes the cube's saved files and then the list files of the cube's table, adding both counts
  ''' in the function's return variable. An unknown cube type, for which NewCube returns Nothing,
  ''' gives 0.
  ''' </summary>
  Public Function Synchro_RAZ_Fichiers_Cube_Liste(ByVal p_TypeCube As eTypeCube) As Integer

    Dim claCubeAbstract As AppLayer.claAppCubeAbstract = AppLayer.claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)
    Dim claListes As claWinListe
    Dim sFichier As String

    Synchro_RAZ_Fichiers_Cube_Liste = 0
    If claCubeAbstract Is Nothing Then Return 0

    claListes = New claWinListe(claCubeAbstract.IdTableCube, p_TypeCube, False)

    If My.Computer.FileSystem.DirectoryExists(claCubeAbstract.RepertoireSauvegardeCube_TypeCube) Then
      For Each sFichier In My.Computer.FileSystem.GetFiles(claCubeAbstract.RepertoireSauvegardeCube_TypeCube, FileIO.SearchOption.SearchTopLevelOnly, "*" & claCubeAbstract.ExtensionFichier)
        Try
          My.Computer.FileSystem.DeleteFile(sFichier)
          Synchro_RAZ_Fichiers_Cube_Liste += 1
        Catch
        End Try
      Next
    End If

    If My.Computer.FileSystem.DirectoryExists(claListes.RepertoireSauvegardeListe) Then
      For Each sFichier In My.Computer.FileSystem.GetFiles(claListes.RepertoireSauvegardeListe, FileIO.SearchOption.SearchTopLevelOnly, "*" & claListes.ExtensionFichier)
        Try
          My.Computer.FileSystem.DeleteFile(sFichier)
          Synchro_RAZ_Fichiers_Cube_Liste += 1
        Catch
        End Try
      Next
    End If

  End Function

  ''' <summary>
  ''' Copies newer cube files and cube list files from the shared folder into the local folders,
  ''' creating those folders when needed. The source is Pref_Synchro_Dossier, or
  ''' Pref_Echange_Dossier when that one is empty or missing. When neither exists, 0 is returned.
  ''' </summary>
  Public Function Synchro_Auto_Fichiers_Cube_Liste(ByVal p_TypeCube As eTypeCube) As Integer
    '-------------------------------------------------------------------------------------------
    'Synchroniser un Cube
    '-------------------------------------------------------------------------------------------

    Dim claCubeAbstract As AppLayer.claAppCubeAbstract = AppLayer.claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)
    Dim claListes As claWinListe
    Dim sPath_Synchro_Source As String

    Synchro_Auto_Fichiers_Cube_Liste = 0
    If claCubeAbstract Is Nothing Then Return 0

    claListes = New claWinListe(claCubeAbstract.IdTableCube, p_TypeCube, False)
    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Début Méthode : claWin1Layer.Synchro_Auto_Fichiers_Cube_Liste() : Cube " & claCubeAbstract.Info.NomCube)
    End If

    '----------------------------------------------------------------------------------------------
    'Contrôler le chemin source de synchronisation
    sPath_Synchro_Source = g_AppLayer.UserBaseSettings.Pref_Synchro_Dossier

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Path Source = " & sPath_Synchro_Source)
    End If

    ' The exchange folder is used only as a fallback; the synchronisation folder wins whenever it
    ' exists.
    If String.IsNullOrEmpty(sPath_Synchro_Source) OrElse Not My.Computer.FileSystem.DirectoryExists(sPath_Synchro_Source) Then
      sPath_Synchro_Source = g_AppLayer.UserBaseSettings.Pref_Echange_Dossier

      If _oBag.GlobalInfo.ModeTrace Then
        _oBag.Trace.AjouterInfo("Path Source = " & sPath_Synchro_Source)
      End If

      If String.IsNullOrEmpty(sPath_Synchro_Source) OrElse Not My.Computer.FileSystem.DirectoryExists(sPath_Synchro_Source) Then
        Return 0
      End If
    End If

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Path Cible = " & claCubeAbstract.RepertoireSauvegardeCube_TypeCube)
    End If

    If Not My.Computer.FileSystem.DirectoryExists(claCubeAbstract.RepertoireSauvegardeCube_TypeCube) Then
      My.Computer.FileSystem.CreateDirectory(claCubeAbstract.RepertoireSauvegardeCube_TypeCube)
    End If
    ' The function name serves as the running total; the list copy count below is added to this
    ' cube file count.
    Synchro_Auto_Fichiers_Cube_Liste = Me.f_Synchro_Auto_Fichiers(sPath_Synchro_Source, claCubeAbstract.RepertoireSauvegardeCube_TypeCube, "*" & claCubeAbstract.ExtensionFichier)

    If Not My.Computer.FileSystem.DirectoryExists(claListes.RepertoireSauvegardeListe) Then
      My.Computer.FileSystem.CreateDirectory(claListes.RepertoireSauvegardeListe)
    End If
    Synchro_Auto_Fichiers_Cube_Liste += Me.f_Synchro_Auto_Fichiers(sPath_Synchro_Source, claListes.RepertoireSauvegardeListe, "*" & claListes.ExtensionFichier)

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Fin   Méthode : claWin1Layer.Synchro_Auto_Fichiers_Cube_Liste() : Compteur modèle = " & Synchro_Auto_Fichiers_Cube_Liste)
    End If

  End Function

  ''' <summary>
  ''' Sums the files copied for the four CRM tables, each through f_Synchro_Auto_Fichiers_Table.
  ''' </summary>
  Public Function Synchro_Auto_Fichiers_Liste_CRM() As Integer
    '-------------------------------------------------------------------------------------------
    'Synchroniser la liste des sociétés
    '-------------------------------------------------------------------------------------------

    Synchro_Auto_Fichiers_Liste_CRM = 0

    Synchro_Auto_Fichiers_Liste_CRM += Me.f_Synchro_Auto_Fichiers_Table(eSchemaTable.crmd_societe, g_Local.GetText("_#0013", "Liste des sociétés"))              'liste des sociétés
    Synchro_Auto_Fichiers_Liste_CRM += Me.f_Synchro_Auto_Fichiers_Table(eSchemaTable.crmd_action, g_Local.GetText("_#0336", "Liste des actions"))        'liste des actions
    Synchro_Auto_Fichiers_Liste_CRM += Me.f_Synchro_Auto_Fichiers_Table(eSchemaTable.crmd_contact, g_Local.GetText("_#0024", "Liste des contacts"))              'liste des contacts
    Synchro_Auto_Fichiers_Liste_CRM += Me.f_Synchro_Auto_Fichiers_Table(eSchemaTable.crmd_opport_info, g_Local.GetText("_#0142", "Liste des opportunités"))           'liste des opportunités

  End Function

  ''' <summary>
  ''' Same source-folder fallback as the cube variant, but for the list files of a single table.
  ''' Returns the number of files copied.
  ''' </summary>
  Private Function f_Synchro_Auto_Fichiers_Table(ByVal p_IdTable As eSchemaTable, ByVal p_Titre As String) As Integer
    Dim claListes As claWinListe
    Dim sPath_Synchro_Source As String

    claListes = New claWinListe(p_IdTable, eTypeCube.NULL, False)

    f_Synchro_Auto_Fichiers_Table = 0

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Début Méthode : claWin1Layer.Synchro_Auto_Fichiers_Liste_CRM() : " & p_Titre)
    End If

    '----------------------------------------------------------------------------------------------
    'Contrôler le chemin source de synchronisation
    sPath_Synchro_Source = g_AppLayer.UserBaseSettings.Pref_Synchro_Dossier

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Path Source = " & sPath_Synchro_Source)
    End If

    If String.IsNullOrEmpty(sPath_Synchro_Source) OrElse Not My.Computer.FileSystem.DirectoryExists(sPath_Synchro_Source) Then
      sPath_Synchro_Source = g_AppLayer.UserBaseSettings.Pref_Echange_Dossier

      If _oBag.GlobalInfo.ModeTrace Then
        _oBag.Trace.AjouterInfo("Path Source = " & sPath_Synchro_Source)
      End If

      If String.IsNullOrEmpty(sPath_Synchro_Source) OrElse Not My.Computer.FileSystem.DirectoryExists(sPath_Synchro_Source) Then
        Return 0
      End If
    End If


    If Not My.Computer.FileSystem.DirectoryExists(claListes.RepertoireSauvegardeListe) Then
      My.Computer.FileSystem.CreateDirectory(claListes.RepertoireSauvegardeListe)
    End If
    f_Synchro_Auto_Fichiers_Table += Me.f_Synchro_Auto_Fichiers(sPath_Synchro_Source, claListes.RepertoireSauvegardeListe, "*" & claListes.ExtensionFichier)

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("Fin   Méthode : claWin1Layer.Synchro_Auto_Fichiers_Liste_CRM() : Compteur modèle = " & f_Synchro_Auto_Fichiers_Table)
    End If
  End Function

  ''' <summary>
  ''' Runs before every connection. When the user settings file for the base is missing, the default
  ''' configuration files are copied into the user's application data folder, without overwriting
  ''' files already there.
  ''' </summary>
  Private Sub f_Synchro_Auto_Fichiers_Settings(ByVal p_Nom_Base As String)
    Dim sPath_user As String

    'Vérifier si le fichier de config existe
    sPath_user = claUserBaseSettings.Get_FilePath(p_Nom_Base)
    If My.Computer.FileSystem.FileExists(sPath_user) Then Return

    'Copier le fichier depuis XP config
    Dim sPath_XP_config, sPath_user_temp As String
    sPath_XP_config = IO.Path.Combine(claXmlIniManager.Get_CommonAppData_Path(), "DefaultUserConfig")
    sPath_user_temp = claXmlIniManager.Get_UserAppData_Path()

    f_Copie_Auto_Fichiers(sPath_XP_config, sPath_user_temp)
  End Sub

  Private Function f_Synchro_Auto_Fichiers(ByVal p_Repertoire_Source As String, ByVal p_Repertoire_Destination As String) As Integer
    ' Synchronisation variant over all files: an existing destination file is replaced when the
    ' source is newer.
    Return Me.f_Synchro_ou_Copie_Fichiers(p_Repertoire_Source, p_Repertoire_Destination, "*.*", True)
  End Function

  Private Function f_Synchro_Auto_Fichiers(ByVal p_Repertoire_Source As String, ByVal p_Repertoire_Destination As String, ByVal p_Filtre As String) As Integer
    Return Me.f_Synchro_ou_Copie_Fichiers(p_Repertoire_Source, p_Repertoire_Destination, p_Filtre, True)
  End Function

  ''' <summary>
  ''' Copy variant: existing destination files are never replaced.
  ''' </summary>
  Private Function f_Copie_Auto_Fichiers(ByVal p_Repertoire_Source As String, ByVal p_Repertoire_Destination As String) As Integer
    Return Me.f_Synchro_ou_Copie_Fichiers(p_Repertoire_Source, p_Repertoire_Destination, "*.*", False)
  End Function

  ''' <summary>
  ''' Copies top-level source files that match the pattern, and returns how many were copied. An
  ''' empty or missing folder gives 0. A missing destination file is always copied. An existing one
  ''' is replaced only in overwrite mode and only when the source is strictly newer; for example
  ''' source 10:05 over destination 10:00 is copied, equal times are not.
  ''' </summary>
  Private Function f_Synchro_ou_Copie_Fichiers(ByVal p_Repertoire_Source As String, _
                                               ByVal p_Repertoire_Destination As String, _
                                               ByVal p_Fichier As String, _
                                               ByVal p_Ecraser_si_plus_recent As Boolean _
                                               ) As Integer
    '----------------------------------------------------------------------------------------------
    'Féature générique
    '----------------------------------------------------------------------------------------------

    Dim sFichierSource As String = ""
    Dim sFichierDestination As String = ""
    Dim sFichierDestination_Nom As String = ""
    Dim f_Copier As Boolean = False

    f_Synchro_ou_Copie_Fichiers = 0

    '----------------------------------------
    'Contrôler les répertoires
    If String.IsNullOrEmpty(p_Repertoire_Source) OrElse String.IsNullOrEmpty(p_Repertoire_Destination) Then Return 0
    If Not My.Computer.FileSystem.DirectoryExists(p_Repertoire_Source) Then Return 0
    If Not My.Computer.FileSystem.DirectoryExists(p_Repertoire_Destination) Then Return 0

    ' The pattern applies to the top folder only; for example "*.lst" would match files directly
    ' in the source folder.
    Dim s_fichier_list As String() = System.IO.Directory.GetFiles(p_Repertoire_Source, p_Fichier, IO.SearchOption.TopDirectoryOnly)

    If _oBag.GlobalInfo.ModeTrace Then
      _oBag.Trace.AjouterInfo("ClaWin1Layer.f_Synchro_Auto_Fichiers : Recherche des fichiers : " & p_Fichier)
      _oBag.Trace.AjouterInfo("ClaWin1Layer.f_Synchro_Auto_Fichiers : Le dossier source contient " & s_fichier_list.Length & " fichiers")
    End If


    For Each sFichierSource In s_fichier_list
      f_Copier = False
      '----------------------------------------
      'Lire chaque fichier
      sFichierDestination_Nom = IO.Path.GetFileName(sFichierSource)

      '----------------------------------------
      'Controler s'il faut supprimer le fichier destination

      sFichierDestination = IO.Path.Combine(p_Repertoire_Destination, sFichierDestination_Nom)
      If My.Computer.FileSystem.FileExists(sFichierDestination) Then
        'Le fichier light existe déjà, vérifier s'il est plus récent que le fichier de synchro sur le serveur
        If p_Ecraser_si_plus_recent Then
          '-Récuperer les dates de modification
          Dim f_FileServer_date As Date = FileDateTime(sFichierSource)
          Dim f_FileClient_date As Date = FileDateTime(sFichierDestination)
          '-Comparer la date du modèle du serveur et du client
          If f_FileServer_date > f_FileClient_date Then
            f_Copier = True
            Try
              ' The old file is deleted first; if it cannot be deleted, the copy is skipped and
              ' the old content stays.
              Kill(sFichierDestination)
            Catch ex As Exception
              f_Copier = False
            End Try
          End If
        End If
      Else
        f_Copier = True
      End If


      '----------------------------------------
      'Copier
      If f_Copier Then
        '----------------------------------------
        'Contrôler l'existence du fichier source et copier
        Try
          ' A copy failure is only traced and not counted, so the return value counts successful
          ' copies only.
          FileCopy(sFichierSource, sFichierDestination)
          f_Synchro_ou_Copie_Fichiers += 1
          If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("ClaWin1Layer.f_Synchro_Auto_Fichiers : Fichier copié : ")
          End If
        Catch ex As Exception
          If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("ClaWin1Layer.f_Synchro_Auto_Fichiers : Erreur copie : " & ex.Message)
          End If
        Finally
          If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("    De   : " & sFichierSource)
            _oBag.Trace.AjouterInfo("    Vers : " & sFichierDestination)
          End If
        End Try
      End If

    Next

  End Function
#End Region
End Class
