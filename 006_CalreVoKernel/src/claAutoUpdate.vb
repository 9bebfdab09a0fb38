#Region " Commentaires "
'##########################################
' CLASS claAutoUpdate
'##########################################
' Fonctions : Méthodes de gestion de la mise à jour automatique d'un produit
'             via téléchargement par Internet
'##########################################
#End Region
#Region " Imports "
Imports System.Security.Permissions
Imports System.IO
Imports System.Xml
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Threading


Imports CalreVo.Kernel.StringTools

Imports System.Runtime.InteropServices

#End Region
''' <summary>
''' Runs a check, download and launch cycle for the product's installer and keeps its state in an
''' XML file under the user's application data, so that the next start can tell whether a launched
''' installer raised the update number; results are Boolean, with user-facing text in Message.
''' </summary>
Public Class claAutoUpdate

#Region " Attributs "

    Private _oClientWeb As claWebClient
    Private _Distant_UpdateDir As String
    Private _Local_UpdateDir As String

    ''' <summary>
    ''' Set only by CheckUpdate when an update range covers the installed update number;
    ''' DownloadUpdateFile refuses to run while it is False.
    ''' </summary>
    Private _DownloadFileExists As Boolean
    Private _DownloadFileName As String ' Nom du fichier de mise à jour
    ''' <summary>
    ''' Expected size read from the remote list's size attribute; saved in the state file so
    ''' LaunchUpdate can compare it with the file on disk.
    ''' </summary>
    Private _DownloadFileSize As Int64 ' Taille du fichier de mise à jour
    Private _ActualVersion As String
    Private _ActualUpdateNumber As Int32
    Private _LastUpdateNumber As Int32
    ''' <summary>
    ''' Non-empty means a downloaded installer is waiting to be launched; loaded from the state file
    ''' at construction, set by DownloadUpdateFile and emptied by f_RAZ_Fichier_XML_Update_Auto.
    ''' </summary>
    Private _WaitingUpdate_FilePath As String
    '--
    Private _Message As String
    ''' <summary>
    ''' Falls back to the application's product name the first time a popup is shown while it is
    ''' empty, and keeps that value afterwards.
    ''' </summary>
    Private _Nom_Produit_Etendu As String
    '--
    Private _Log_FilePath As String ' Chemin du fichier log de mises à jour
    Private _Auto_FilePath As String ' Chemin du fichier de gestion de mises à jour

    Private _PopupTimer As System.Windows.Forms.Timer
    Private _frmPopup As frmPopUp

    Private _oXmlManager As claXmlIniManager
    Private _oLocal As ClaLocalisation

    Private Const CFG_AUTOUPDATE_SECTION As String = "AutoUpdate"
    Private Const KEY_UPDATE_WAITING As String = "update_waiting"
    Private Const KEY_UPDATE_LAUNCHED As String = "update_launched"
    Private Const KEY_UPDATE_FILESIZE As String = "update_filesize"
    Private Const KEY_LAST_VERSION As String = "last_version"
    Private Const KEY_LAST_UPDATE_NUMBER As String = "last_update"
    Private Const KEY_UPDATE_FILES As String = "update_files"

    Private Const ATTRIBUTE_FILESIZE As String = "size"

    Private Const DIR_INSTALLER As String = "Installer cache"
    Private Const UPDATE_FILENAME As String = "_update.xml"
    Private Const LOG_FILENAME As String = "_update_log.txt"
    Private Const AUTO_FILENAME As String = "_update_auto.xml"

#End Region

#Region " Creation "

    ''' <summary>
    ''' File names derive from the lower-cased product name, e.g. product Abc gives
    ''' abc_update_auto.xml and abc_update_log.txt in the user app-data folder and the remote folder
    ''' download/abc/; the installed version and update number are read last, through ClaLicence.
    ''' </summary>
    Sub New()

        _oLocal = New ClaLocalisation("calrevo.kernel")

        _DownloadFileName = ""
        _DownloadFileSize = 0
        _DownloadFileExists = False
        _WaitingUpdate_FilePath = ""
        _ActualVersion = ""
        _ActualUpdateNumber = 0
        _LastUpdateNumber = 0
        _Message = ""
        _Nom_Produit_Etendu = ""

        ' Gestion client web
        _oClientWeb = New claWebClient

        ' Fichier de gestion de mises à jour
        _Auto_FilePath = System.IO.Path.Combine(claXmlIniManager.Get_UserAppData_Path, System.Windows.Forms.Application.ProductName.ToLower & AUTO_FILENAME)

        ' Contrôle fichiers d'automatisation de la mise à jour
        _oXmlManager = New claXmlIniManager
        ' Read now so that Run can skip checking when an installer is already waiting from an
        ' earlier session.
        _oXmlManager.Load_ThisPath(_Auto_FilePath)
        _WaitingUpdate_FilePath = _oXmlManager.GetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_WAITING, "")

        ' Fichier de log des mises à jour
        _Log_FilePath = System.IO.Path.Combine(claXmlIniManager.Get_UserAppData_Path, System.Windows.Forms.Application.ProductName.ToLower & LOG_FILENAME)

        ' Nom des répertoires servant aux mises à jour
        _Distant_UpdateDir = "download/" & System.Windows.Forms.Application.ProductName.ToLower & "/"
        _Local_UpdateDir = System.IO.Path.Combine(claXmlIniManager.Get_UserAppData_Path, DIR_INSTALLER)

        ' Création du répertoire local si nécessaire
        If Not System.IO.Directory.Exists(_Local_UpdateDir) Then
            System.IO.Directory.CreateDirectory(_Local_UpdateDir)
        End If

        ' Version actuelle
        ClaLicence.Read_Version_From_Kernel_dat(_ActualVersion, _ActualUpdateNumber)

    End Sub

#End Region

#Region " Propriétés "

    Public ReadOnly Property ActualUpdateNumber() As Int32
        Get
            Return _ActualUpdateNumber
        End Get
    End Property

    Public ReadOnly Property LastUpdateNumber() As Int32
        Get
            Return _LastUpdateNumber
        End Get
    End Property

    Public ReadOnly Property DownloadFileExists() As Boolean
        Get
            Return _DownloadFileExists
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return _Message
        End Get
    End Property

    Public Property Nom_Produit_Etendu() As String
        Set(ByVal value As String)
            _Nom_Produit_Etendu = value
        End Set
        Get
            Return _Nom_Produit_Etendu
        End Get
    End Property

#End Region

#Region " Méthodes "

    ' Exécution complète de la mise à jour :
    ' -"p_CheckUpdate" =  Vérification puis téléchargement si nécessaire (True)
    '                     OU Lancement d'une mise à jour en cours (False)
    '
    Public Function Run(ByVal p_CheckUpdate As Boolean) As Boolean

        ' Handles the outcome of an installer launched in an earlier session first; if that
        ' installer failed, the whole run stops here.
        If Not Control_Update_Launched() Then Return False
        ' Checks and downloads only when asked and nothing is waiting; with p_CheckUpdate False
        ' and nothing waiting, LaunchUpdate below returns False at once.
        If (p_CheckUpdate AndAlso (_WaitingUpdate_FilePath.Length = 0)) Then
            If Not CheckUpdate() Then Return False
            If Not DownloadUpdateFile() Then Return False
        End If
        ' Always launched silently from here, whether the installer was just downloaded or left
        ' waiting from before.
        If Not LaunchUpdate(True) Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Downloads the remote list to a temporary file, then reads the section named after the
    ''' installed version: last_update must exceed the installed update number, and the first
    ''' update_files entry whose key range contains that number names the file to fetch.
    ''' </summary>
    Public Function CheckUpdate() As Boolean

        Dim _lToken1, _lUpdatesFiles, _lToken2 As String
        Dim _iToken, _iUpdateNumber1, _iUpdateNumber2 As Int32
        Dim lDict As Dictionary(Of String, String)
        Dim oXmlIniMgr As claXmlIniManager
        Dim sFileName As String

        Dim sFile As String
        sFile = _Distant_UpdateDir & System.Windows.Forms.Application.ProductName.ToLower & UPDATE_FILENAME

        sFileName = My.Computer.FileSystem.GetTempFileName
        _DownloadFileExists = False
        _DownloadFileName = ""
        _DownloadFileSize = 0
        _Message = ""

        If Not _oClientWeb.DownloadFile(sFile, sFileName) Then
            If Not _oClientWeb.CheckInternet Then
                _Message = _oLocal.GetText("_#0132", "Connexion Internet impossible.")
            Else
                _Message = _oLocal.GetText("_#0133", "Impossible de télécharger la liste des mises à jour disponibles.")
            End If
            Return False
        End If

        ' Load XML config
        oXmlIniMgr = New claXmlIniManager(sFileName, eXmlIniLocation.ThisPath)
        File.Delete(sFileName)

        ' Lecture Updates
        _LastUpdateNumber = Val(oXmlIniMgr.GetValue(_ActualVersion, KEY_LAST_UPDATE_NUMBER, "0"))
        ' The default "0" used when the version is absent from the list does not exceed a
        ' non-negative installed number, so such a list ends here with no update.
        If _LastUpdateNumber <= _ActualUpdateNumber Then
            _Message = _oLocal.GetText("_#0134", "Aucune mise à jour n'est disponible pour ce programme.")
            Return False
        End If

        lDict = oXmlIniMgr.GetData(_ActualVersion, KEY_UPDATE_FILES)
        For Each myKeyVal As KeyValuePair(Of String, String) In lDict

            _lUpdatesFiles = myKeyVal.Key
            _iToken = _lUpdatesFiles.IndexOf("-")
            ' Keys must read "first-last", e.g. "6-9"; a dash at the start or end, or no dash at
            ' all (IndexOf gives -1), skips the entry.
            If _iToken <= 0 Or _iToken >= _lUpdatesFiles.Length - 1 Then Continue For
            _lToken1 = _lUpdatesFiles.Substring(0, _iToken)
            _lToken2 = _lUpdatesFiles.Substring(_iToken + 1)

            ' Implicit string-to-Int32 conversions; both sides of the dash are expected to be
            ' whole numbers.
            _iUpdateNumber1 = _lToken1
            _iUpdateNumber2 = _lToken2

            ' Inclusive range: with installed update 7, key "1-5" is skipped and "6-9" is chosen,
            ' and the loop stops at the first match, so overlapping ranges resolve in dictionary
            ' order.
            If _iUpdateNumber1 <= _ActualUpdateNumber AndAlso _ActualUpdateNumber <= _iUpdateNumber2 Then
                ' Une update est disponible
                _DownloadFileName = myKeyVal.Value
                _DownloadFileExists = True
                _DownloadFileSize = Val(oXmlIniMgr.GetDataAttribute(_ActualVersion, KEY_UPDATE_FILES, myKeyVal.Key, ATTRIBUTE_FILESIZE))
                Exit For
            End If

        Next

        If _DownloadFileExists Then
            _Message = _oLocal.GetText("_#0135", "Une mise à jour est disponible pour ce programme.")
        Else
            _Message = _oLocal.GetText("_#0134", "Aucune mise à jour n'est disponible pour ce programme.")
        End If
        Return _DownloadFileExists

    End Function

    ''' <summary>
    ''' Needs a prior successful CheckUpdate; fetches the chosen file into the local installer
    ''' folder, logs start and end, and on success records the waiting state so a later session can
    ''' launch it.
    ''' </summary>
    Public Function DownloadUpdateFile() As Boolean

        Dim oJournal1 As claJournal
        Dim lMessage As String
        Dim sUrlFile As String
        sUrlFile = _Distant_UpdateDir & _DownloadFileName

        _Message = ""
        If Not _DownloadFileExists Then
            _Message = _oLocal.GetText("_#0134", "Aucune mise à jour n'est disponible pour ce programme.")
            Return False
        End If

        ' The name comes from the remote list, so names that resolve outside the local folder,
        ' e.g. "..\x.exe" or a rooted path, are rejected before anything is written.
        If Not f_Est_Dans_Repertoire_Local(_DownloadFileName) Then
            _Message = _oLocal.GetText("_#0139", "Impossible de télécharger le fichier de mise à jour.")
            Return False
        End If

        f_ShowDownloadPopup()

        ' Assigned before the download starts but saved to the state file only after it succeeds.
        _WaitingUpdate_FilePath = System.IO.Path.Combine(_Local_UpdateDir, _DownloadFileName)

        oJournal1 = New claJournal(_Log_FilePath, True)
        oJournal1.AjouterInfo(" Début téléchargement de " & _DownloadFileName)

        If Not _oClientWeb.DownloadFile(sUrlFile, _WaitingUpdate_FilePath) Then

            lMessage = _oClientWeb.Message

            If Not _oClientWeb.CheckInternet Then
                _Message = _oLocal.GetText("_#0136", "Connexion Internet indisponible.")
            Else
                _Message = _oLocal.GetText("_#0139", "Impossible de télécharger le fichier de mise à jour.") & vbNewLine & lMessage
            End If

            f_HideDownloadPopup()
            oJournal1.Dispose()
            Return False

        End If

        oJournal1.AjouterInfo(" fin   téléchargement de " & _DownloadFileName)

        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_WAITING, _WaitingUpdate_FilePath)
        ' Records the version and update number from before installation; Control_Update_Launched
        ' compares them with the values at the next start to judge the installer.
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_VERSION, _ActualVersion)
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_UPDATE_NUMBER, _ActualUpdateNumber)
        ' Stays False until LaunchUpdate actually starts the installer.
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_LAUNCHED, False.ToString)
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_FILESIZE, _DownloadFileSize)
        _oXmlManager.Save()

        _Message = _oLocal.GetText("_#0141", "Une mise à jour pour ce programme a été téléchargée.")
        f_HideDownloadPopup()
        oJournal1.Dispose()
        Return True

    End Function

    ''' <summary>
    ''' Launches the waiting installer after checking it exists and is at least the expected size; a
    ''' failed check logs the reason, clears all waiting state and shows the launch-failure popup.
    ''' </summary>
    Public Function LaunchUpdate(ByVal p_Silent As Boolean) As Boolean

        Dim lFileName As String
        Dim oJournal1 As claJournal
        Dim oFic As System.IO.FileInfo
        Dim lFileSize_Attendue As Long

        _Message = ""

        If _WaitingUpdate_FilePath.Length = 0 Then
            Return False
        End If

        ' Fichier à lancer
        lFileName = System.IO.Path.GetFileName(_WaitingUpdate_FilePath)

        ' Vérif fichier
        oJournal1 = New claJournal(_Log_FilePath, True)
        If Not File.Exists(_WaitingUpdate_FilePath) Then
            _Message = _oLocal.GetText("_#0180", "Echec lancement de %1 : fichier introuvable.", lFileName)
            oJournal1.AjouterInfo(_Message)
            oJournal1.AjouterInfo(" Chemin : " & _WaitingUpdate_FilePath)
            f_RAZ_Fichier_XML_Update_Auto()
            f_ShowFailedLaunchPopup()
            oJournal1.Dispose()
            Return False
        End If
        oFic = New System.IO.FileInfo(_WaitingUpdate_FilePath)
        lFileSize_Attendue = Val(_oXmlManager.GetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_FILESIZE, "0"))
        ' Only a smaller file fails: with expected size 0, e.g. when the size attribute was
        ' missing, any file passes, and a larger file also passes.
        If oFic.Length < lFileSize_Attendue Then
            _Message = _oLocal.GetText("_#0182", "Echec lancement de %1 : taille de fichier incorrecte.", lFileName)
            oJournal1.AjouterInfo(_Message)
            oJournal1.AjouterInfo(" Taille attendue : " & lFileSize_Attendue & " - Taille téléchargée : " & oFic.Length)
            f_RAZ_Fichier_XML_Update_Auto()
            f_ShowFailedLaunchPopup()
            oJournal1.Dispose()
            Return False
        End If

        ' Lancement avec MAJ du Log
        oJournal1.AjouterInfo(" Lancement de " & lFileName)

        ' MAJ du fichier XML d'automatisation
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_LAUNCHED, True.ToString)
        ' Saved before starting the process so that the flag is on disk even if the application
        ' closes while the installer runs.
        _oXmlManager.Save()

        ' Lancement du .exe
        If p_Silent Then
            ' p_Silent passes switches asking the installer to run unattended without message
            ' boxes; exceptions from Process.Start are not caught here.
            Process.Start(_WaitingUpdate_FilePath, "/SP /VERYSILENT /SUPPRESSMSGBOXES")
        Else
            Process.Start(_WaitingUpdate_FilePath)
        End If
        oJournal1.Dispose()

        Return True

    End Function

    ''' <summary>
    ''' Returns True when no launch was recorded. Otherwise it compares state saved before the
    ''' launch: same version but update number not raised (e.g. saved 7, still 7) counts as failure
    ''' and returns False, a raised number counts as success, and a changed version is only logged;
    ''' the state is cleared in each of these cases.
    ''' </summary>
    Public Function Control_Update_Launched() As Boolean

        Dim lLastVersion As String
        Dim iLastUpdateNumber As Int32
        Dim oJournal1 As claJournal

        Control_Update_Launched = True

        ' Si update lancée auparavant
        If Not CBool(_oXmlManager.GetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_LAUNCHED, False.ToString)) Then
            Exit Function
        End If

        ' Journal
        oJournal1 = New claJournal(_Log_FilePath, True)

        ' Vérification continuité de version
        lLastVersion = _oXmlManager.GetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_VERSION, "0.0")
        iLastUpdateNumber = Val(_oXmlManager.GetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_UPDATE_NUMBER, "0"))
        If _ActualVersion <> lLastVersion Then
            oJournal1.AjouterInfo(" Version changée (maintenant " & _ActualVersion & ") depuis lancement mise à jour : " & System.IO.Path.GetFileName(_WaitingUpdate_FilePath))

        Else

            ' Si l'update a échouée
            If _ActualUpdateNumber <= iLastUpdateNumber Then
                oJournal1.AjouterInfo(" ECHEC de la mise à jour de " & System.IO.Path.GetFileName(_WaitingUpdate_FilePath))
                f_ShowFailedUpdatePopup()
                Control_Update_Launched = False
            Else
                ' Si l'update a réussie
                oJournal1.AjouterInfo(" Mise à jour réussie de " & System.IO.Path.GetFileName(_WaitingUpdate_FilePath))
                ShowUpdatePopup()
            End If

        End If

        f_RAZ_Fichier_XML_Update_Auto()
        oJournal1.Dispose()

    End Function

    ''' <summary>
    ''' Shows the installed-update notice and starts a 30 ms timer whose ticks move the popup until
    ''' it is no longer visible; each popup method replaces _frmPopup and _PopupTimer with new
    ''' instances.
    ''' </summary>
    Public Sub ShowUpdatePopup()

        _frmPopup = New frmPopUp
        If _Nom_Produit_Etendu.Length = 0 Then
            _Nom_Produit_Etendu = System.Windows.Forms.Application.ProductName
        End If
        _frmPopup.Titre = _Nom_Produit_Etendu
        _frmPopup.Texte = _oLocal.GetText("_#0183", "Une mise à jour de %1 a été installée.", _Nom_Produit_Etendu)
        _frmPopup.Show()

        _PopupTimer = New System.Windows.Forms.Timer
        AddHandler _PopupTimer.Tick, AddressOf Me.f_PopupTimer_Tick
        _PopupTimer.Interval = 30
        _PopupTimer.Start()

    End Sub

    ''' <summary>
    ''' Opens the update log written by the download, launch and control steps.
    ''' </summary>
    Public Sub ShowLog()
        Dim oJournal1 As claJournal
        oJournal1 = New claJournal(_Log_FilePath, True)
        oJournal1.AfficherJournal()
    End Sub

    Public Sub f_ShowFailedUpdatePopup()

        _frmPopup = New frmPopUp
        If _Nom_Produit_Etendu.Length = 0 Then
            _Nom_Produit_Etendu = System.Windows.Forms.Application.ProductName
        End If
        _frmPopup.Titre = _Nom_Produit_Etendu
        _frmPopup.Texte = _oLocal.GetText("_#0184", "Une mise à jour de %1 a échoué.", _Nom_Produit_Etendu)
        _frmPopup.BackColor = Color.Orange
        _frmPopup.SetIconWarning()
        _frmPopup.Show()

        _PopupTimer = New System.Windows.Forms.Timer
        AddHandler _PopupTimer.Tick, AddressOf Me.f_PopupTimer_Tick
        _PopupTimer.Interval = 30
        _PopupTimer.Start()

    End Sub

    Public Sub f_ShowFailedLaunchPopup()

        _frmPopup = New frmPopUp
        If _Nom_Produit_Etendu.Length = 0 Then
            _Nom_Produit_Etendu = System.Windows.Forms.Application.ProductName
        End If
        _frmPopup.Titre = _Nom_Produit_Etendu
        _frmPopup.Texte = _oLocal.GetText("_#0185", "Le lancement d'une mise à jour de %1 a échoué.", _Nom_Produit_Etendu)
        _frmPopup.BackColor = Color.Orange
        _frmPopup.SetIconWarning()
        _frmPopup.Show()

        _PopupTimer = New System.Windows.Forms.Timer
        AddHandler _PopupTimer.Tick, AddressOf Me.f_PopupTimer_Tick
        _PopupTimer.Interval = 30
        _PopupTimer.Start()

    End Sub

    ''' <summary>
    ''' Unlike the other popups, no timer drives this one; it slides up and stays until
    ''' f_HideDownloadPopup moves it down and disposes it.
    ''' </summary>
    Private Sub f_ShowDownloadPopup()

        _frmPopup = New frmPopUp
        If _Nom_Produit_Etendu.Length = 0 Then
            _Nom_Produit_Etendu = System.Windows.Forms.Application.ProductName
        End If
        _frmPopup.Titre = _Nom_Produit_Etendu
        _frmPopup.Texte = _oLocal.GetText("_#0186", "Téléchargement en cours...", _Nom_Produit_Etendu)
        _frmPopup.SetIconInternet()
        _frmPopup.SetHeight(60)
        _frmPopup.Show()
        _frmPopup.MoveUp()

    End Sub

    Private Sub f_HideDownloadPopup()

        If Not _frmPopup Is Nothing Then
            _frmPopup.MoveDown()
        End If
        _frmPopup.Dispose()

    End Sub

    ''' <summary>
    ''' Shared by all timed popups; it acts on whatever _frmPopup and _PopupTimer currently hold,
    ''' stopping and disposing the timer once the form is hidden.
    ''' </summary>
    Public Sub f_PopupTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If _frmPopup Is Nothing OrElse Not _frmPopup.Visible Then
            _PopupTimer.Stop()
            _PopupTimer.Dispose()
        Else
            _frmPopup.MovePopup()
        End If

    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and requires the file path to start with the folder path
    ''' plus a separator; the added separator keeps a sibling such as "Installer cache2" from
    ''' matching, and GetFullPath errors, e.g. invalid characters, give False. The comparison
    ''' ignores case, as Windows paths do.
    ''' </summary>
    Private Function f_Est_Dans_Repertoire_Local(ByVal p_FileName As String) As Boolean

        Dim sBase As String
        Dim sChemin As String

        If String.IsNullOrEmpty(p_FileName) Then Return False
        Try
            sBase = System.IO.Path.GetFullPath(_Local_UpdateDir).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
            sChemin = System.IO.Path.GetFullPath(System.IO.Path.Combine(_Local_UpdateDir, p_FileName))
        Catch
            Return False
        End Try
        Return sChemin.StartsWith(sBase, StringComparison.OrdinalIgnoreCase)

    End Function

    ''' <summary>
    ''' Empties the waiting path in memory and resets every state key to its default before saving,
    ''' so the next Run starts with a fresh check.
    ''' </summary>
    Private Sub f_RAZ_Fichier_XML_Update_Auto()

        _WaitingUpdate_FilePath = ""
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_WAITING, "")
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_LAUNCHED, False.ToString)
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_UPDATE_FILESIZE, "0")
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_VERSION, "")
        _oXmlManager.SetValue(CFG_AUTOUPDATE_SECTION, KEY_LAST_UPDATE_NUMBER, "0")
        _oXmlManager.Save()

    End Sub

#End Region

End Class
