' Builds a plain-text report about the machine, operating system, application files and, in
' licence mode, the licence and activation keys, then shows it in the form's text box and can
' print it. Callers pick one of the two Formulaire_Configurer overloads: one takes a licence
' manager, the other an application name and an exception for an error report. Each overload runs
' a builder method that calls section methods in a fixed order. Each section appends to the shared
' _InfosText, and the builder's first call resets it. The print handler reuses that same text
' under a dated header.
Option Explicit On 
Option Strict On

Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports CalreVo.Kernel.KERNEL_Module

Public Class frmInfos

    '---------- ATTRIBUTS ----------

    'Booléen indiquant si l'affichage des infos de licence doit être ignoré
    ' (utile pour les applications evaluation et achats)
    Private _SansLicence As Boolean = False

    ''' <summary>
    ''' Localisation lookup for this form: every GetText call passes a key and a default text, and
    ''' may pass extra values for the %1, %2 markers in that text.
    ''' </summary>
    Private _oLocal As New ClaLocalisation("calrevo.kernel")
    ''' <summary>
    ''' Set only by the licence overload of Formulaire_Configurer; the error-report path leaves it
    ''' Nothing and never runs a section that reads it.
    ''' </summary>
    Private _oLicenceManager As claLicenceManager
    ''' <summary>
    ''' Application name inserted into the error-report header; set only by the error overload.
    ''' </summary>
    Private _AppName As String = ""
    ''' <summary>
    ''' Exception whose message and stack trace open the error report; it must be set before
    ''' Construire_Texte_Infos_Erreur runs.
    ''' </summary>
    Private _Exception As Exception
    ''' <summary>
    ''' Report text accumulated by the section methods and copied into Lis_Infos and the printout.
    ''' </summary>
    Private _InfosText As String

    ''' <summary>
    ''' Writable from outside, but either Formulaire_Configurer overload overwrites it with a
    ''' freshly built report.
    ''' </summary>
    Public Property InfosText() As String
        Get
            Return _InfosText
        End Get
        Set(ByVal Value As String)
            _InfosText = Value
        End Set
    End Property

#Region " Propiétés "
    ''' <summary>
    ''' When True, only the Licence section is skipped; the keys list from CA_Charger_Liste is still
    ''' written.
    ''' </summary>
    Public Property SansLicence() As Boolean
        Get
            Return _SansLicence
        End Get
        Set(ByVal Value As Boolean)
            _SansLicence = Value
        End Set
    End Property
#End Region 'Propiétés

#Region " Initialisations "
    Sub New()
        MyBase.New()

        'Cet appel est requis par Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        '---------- INITIALISATIONS ----------
        Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' The constructor runs this, so SansLicence has to be set after the form is created to take
    ''' effect.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        'Valeurs par défaut attributs
        _SansLicence = False

        ' ----- Appeler le localisateur pour ce form -----
        Formulaire_Localiser()

    End Sub


    ''' <summary>
    ''' Button and caption texts come from the localisation keys, with the shown defaults as
    ''' fallback text passed to GetText.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        ' Localise les composants du formulaire.
        Me.Text = _oLocal.GetText("_#0079", "Informations Système et Application")

        Btn_imprimer.Text = _oLocal.GetText("_#0126", "Imprimer") & "..."
        btn_Fermer.Text = _oLocal.GetText("_#0005", "Fermer")

    End Sub
#End Region 'Initialisations

    ''' <summary>
    ''' Puts focus on the Close button so that Enter closes the form.
    ''' </summary>
    Private Sub frmInfos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Donner le focus au bouton "Fermer"
        btn_Fermer.Focus()
    End Sub

    '---------- CONSTRUIRE TEXTE INFOS ----------
    Public Sub Formulaire_Configurer(ByRef p_LicenceManager As claLicenceManager)
        ' The manager must be stored before the build below, because the CP, Licence, keys and OCX
        ' sections all read it.
        _oLicenceManager = p_LicenceManager

        ' Keeps the form's default icon when the manager has none.
        If Not _oLicenceManager.Icon Is Nothing Then
            Me.Icon = _oLicenceManager.Icon
        End If

        Construire_Texte_Infos_Licence()
        ' The text box only shows the report as built at this moment; a later rebuild must be
        ' copied again.
        Me.Lis_Infos.Text = Me._InfosText
    End Sub

    ''' <summary>
    ''' Error-report entry point; the exception must not be Nothing, since the header reads its
    ''' Message and StackTrace.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_AppName As String, ByVal p_Exception As Exception)
        _AppName = p_AppName
        _Exception = p_Exception

        ' Builds a shorter report with no licence, keys, CP or OCX sections, none of which would
        ' work with _oLicenceManager unset.
        Construire_Texte_Infos_Erreur()
        Me.Lis_Infos.Text = Me._InfosText
    End Sub

    'Afficher toutes les informations sur le systeme
    Public Sub Construire_Texte_Infos_Licence()


        ' The header call comes first because it resets _InfosText; every later section only
        ' appends.
        fm_Afficher_Entete_infos_licence()

        fm_Afficher_Poste_travail()
        fm_Afficher_CP()

        fm_Afficher_OS()

        fm_Afficher_Application()
        fm_Afficher_Registre()
        fm_Afficher_Kernel_dat()
        fm_Afficher_App_ini()

        fm_Afficher_Licence()
        ' Lists each licence and its activation keys after the summary from fm_Afficher_Licence.
        CA_Charger_Liste()

        fm_Afficher_satellites()
        fm_Afficher_Ocx()

        fm_Afficher_trait()

    End Sub

    Public Sub Construire_Texte_Infos_Erreur()
        ' Assigns rather than appends, so repeated builds do not pile up old reports.
        fm_Afficher_Entete_rapport_erreur()

        fm_Afficher_Poste_travail()
        fm_Afficher_OS()
        fm_Afficher_Application()
        fm_Afficher_Registre()
        fm_Afficher_Kernel_dat()
        fm_Afficher_App_ini()

        fm_Afficher_satellites()

        fm_Afficher_trait()
    End Sub


    Private Sub fm_Afficher_Entete_infos_licence()
        ' The licence report has no title block; this call only empties the text.
        _InfosText = ""
    End Sub

    Private Sub fm_Afficher_Entete_rapport_erreur()
        ' The %1 marker in the header receives _AppName.
        _InfosText = _oLocal.GetText("_#0033", "--------------------- Rapport d'erreur %1 ---------------------", _AppName) & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0165", "Message") & " : " & _Exception.Message & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0034", "Pile d'appels : ") & vbCrLf

        ' A Nothing stack trace concatenates as an empty string, so the line is just blank.
        _InfosText = _InfosText & _Exception.StackTrace & vbCrLf & vbCrLf
    End Sub

    ' Afficher les informations sur le poste de travail
    Private Sub fm_Afficher_Poste_travail()
        ' Used only to decide whether the account is labelled administrator or limited.
        Dim registry As New ClaRegistryBase
        Dim utilisateur As String

        _InfosText = _InfosText & _oLocal.GetText("_#0036", "------------------------ Poste de travail ------------------------") & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0037", "Nom machine        : %1", Environment.MachineName) & vbCrLf

        ' If reading the domain name throws, the domain line is left out and the rest of the
        ' section continues.
        Try
            _InfosText = _InfosText & _oLocal.GetText("_#0038", "Nom domaine        : %1", Environment.UserDomainName) & vbCrLf
        Catch
        End Try

        _InfosText = _InfosText & _oLocal.GetText("_#0039", "Nom utilisateur    : %1", Environment.UserName) & vbCrLf

        ' When the SessionName variable is absent, the session line is still printed with an empty
        ' value.
        utilisateur = Environment.GetEnvironmentVariable("SessionName")
        If utilisateur Is Nothing Then
            utilisateur = ""
        End If
        _InfosText = _InfosText & _oLocal.GetText("_#0080", "Nom session        : %1", utilisateur) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0156", "Compte             : ")

        ' The account label depends only on whether ClaRegistryBase reports that it can write.
        If registry.CanWrite() Then
            _InfosText = _InfosText & _oLocal.GetText("_#0157", "Administrateur") & vbCrLf
        Else
            _InfosText = _InfosText & _oLocal.GetText("_#0158", "Limité") & vbCrLf
        End If

        _InfosText = _InfosText & _oLocal.GetText("_#0081", "Rép.Common AppData : %1", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0101", "Rép.User   AppData : %1", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0102", "Rép.Local  AppData : %1", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0103", "Rép.Temp           : %1", My.Computer.FileSystem.SpecialDirectories.Temp) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0104", "Rép.Documents      : %1", Environment.GetFolderPath(Environment.SpecialFolder.Personal)) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0105", "Rép.Program Files  : %1", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0106", "Rép.Common Program : %1", Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)) & vbCrLf

    End Sub

    Private Sub fm_Afficher_OS()
        _InfosText = _InfosText & _oLocal.GetText("_#0040", "--------------------- Système d'exploitation ---------------------") & vbCrLf

        ' The OS name line is built by fm_Get_Version_OS.
        _InfosText = _InfosText & fm_Get_Version_OS() & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0042", "CLR Version %1", System.Environment.Version.ToString()) & vbCrLf
    End Sub

    ''' <summary>
    ''' Maps the platform and version numbers to a display name and then appends the full version.
    ''' Example: Win32NT with version 6.1 gives "Windows 7 (6.1…)"; version 10.0 hits no named case
    ''' and gives "Windows 10.0 (10.0…)".
    ''' </summary>
    Private Function fm_Get_Version_OS() As String
        Dim osInfo As System.OperatingSystem

        osInfo = Environment.OSVersion
        With osInfo
            Select Case .Platform
                Case PlatformID.Win32Windows
                    'OS 9x
                    Select Case .Version.Minor
                        ' On the 9x branch the minor number alone tells the releases apart.
                        Case 0
                            fm_Get_Version_OS = "Windows 95"
                        Case 10
                            ' With minor 10, build 2222 selects the localised second-edition
                            ' label; any other build gives plain "Windows 98".
                            If .Version.Build = 2222 Then
                                fm_Get_Version_OS = _oLocal.GetText("_#0014", "Windows 98 Deuxieme Edition")
                            Else
                                fm_Get_Version_OS = "Windows 98"
                            End If
                        Case 90
                            fm_Get_Version_OS = "Windows Me"
                        Case Else
                            fm_Get_Version_OS = "Windows 9?"
                    End Select

                Case PlatformID.Win32NT
                    'OS Microsoft Windows NT
                    Select Case .Version.Major
                        Case 3
                            fm_Get_Version_OS = "Windows NT 3.51"
                        Case 4
                            fm_Get_Version_OS = "Windows NT 4.0"
                        Case 5
                            Select Case .Version.Minor
                                Case 0
                                    fm_Get_Version_OS = "Windows 2000"
                                Case 1
                                    fm_Get_Version_OS = "Windows XP"
                                Case 2
                                    fm_Get_Version_OS = "Windows Server 2003"
                                Case Else
                                    ' Unknown NT minor versions fall back to "Windows major.minor"
                                    ' rather than guessing a name.
                                    fm_Get_Version_OS = "Windows " & CStr(.Version.Major) & "." & CStr(.Version.Minor)
                            End Select

                        Case 6
                            Select Case .Version.Minor
                                Case 0
                                    fm_Get_Version_OS = "Windows Vista"
                                Case 1
                                    fm_Get_Version_OS = "Windows 7"
                                Case Else
                                    fm_Get_Version_OS = "Windows " & CStr(.Version.Major) & "." & CStr(.Version.Minor)
                            End Select

                        Case Else
                            fm_Get_Version_OS = "Windows " & CStr(.Version.Major) & "." & CStr(.Version.Minor)
                    End Select

                Case Else
                    fm_Get_Version_OS = _oLocal.GetText("_#0023", "Plate-forme inconnue")
            End Select
            ' Appends the full version to every branch's name, including the unknown-platform
            ' text.
            fm_Get_Version_OS = fm_Get_Version_OS & " (" & .Version.ToString & ")"

        End With

    End Function

    ''' <summary>
    ''' Runs only in the licence report, because it dereferences _oLicenceManager.
    ''' </summary>
    Private Sub fm_Afficher_CP()
        Dim lClaMachineInfo As New claMachineInfo1
        ' SerialDD from claMachineInfo1 is appended after the label; this default text has no %1
        ' marker.
        _InfosText = _InfosText & _oLocal.GetText("_#0210", "Identifiant        : ") & lClaMachineInfo.SerialDD & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0238", "Clé Poste          : %1", _oLicenceManager.ClePoste.CP) & vbCrLf
    End Sub

    ' FONCTION : fm_Afficher_Licence
    ' OBJET : Afficher toutes les informations sur la licence
    Private Sub fm_Afficher_Licence()

        ' Skips the whole Licence section when SansLicence is set.
        If _SansLicence = True Then Exit Sub
        '---------- AFFICHAGE DES INFORMATIONS "LICENCE" ----------

        _InfosText = _InfosText & _oLocal.GetText("_#0047", "---------------------------- Licence -----------------------------") & vbCrLf
        ' The numeric LIC_IL code goes in parentheses before the product name; the next line does
        ' the same with LIC_VL and the version name.
        _InfosText = _InfosText & _oLocal.GetText("_#0048", "Produit        : (%1) %2", CStr(_oLicenceManager.LIC_IL), _oLicenceManager.Nom_Produit) & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0049", "Version        : (%1) %2", CStr(_oLicenceManager.LIC_VL), _oLicenceManager.Nom_Version) & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0211", "Environnement  : %1", _oLicenceManager.LIC_CRCE) & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0011", "Statut         : %1", _oLicenceManager.Texte_Statut) & vbCrLf

        ' The server name and port line appears only for a VLS client.
        If _oLicenceManager.VLS_Client = True Then
            _InfosText = _InfosText & _oLocal.GetText("_#0212", "Poste client   : %1:%2", _oLicenceManager.VLS_NomServeur, _oLicenceManager.VLS_NumPortServeur) & vbCrLf
        End If

        _InfosText = _InfosText & _oLocal.GetText("_#0213", "Code erreur    : %1", _oLicenceManager.Code_Erreur) & vbCrLf
        _InfosText = _InfosText & _oLocal.GetText("_#0214", "Message        : %1", _oLicenceManager.Message_Erreur) & vbCrLf
        ' Skips the product-file date while it still holds the default value.
        If _oLicenceManager.Date_Fichier_Produits <> Nothing Then
            _InfosText = _InfosText & _oLocal.GetText("_#0215", "Fichier Produits   : %1", _oLicenceManager.Date_Fichier_Produits.ToShortDateString()) & vbCrLf
        End If


    End Sub

    ''' <summary>
    ''' Writes each licence with its status, then its activation keys indented by two spaces. A
    ''' "==&gt;" line follows any licence or key whose error code is not empty.
    ''' </summary>
    Private Sub CA_Charger_Liste()
        Dim lLic As ClaLicence
        Dim lCA As ClaCleActivation

        '---------- AFFICHAGE DES INFORMATIONS "ACTIVATION" ----------

        _InfosText = _InfosText & _oLocal.GetText("_#0216", "----------------------------- Clés -------------------------------") & vbCrLf

        ' Lines come out in whatever order DicLicences.Values yields.
        For Each lLic In _oLicenceManager.DicLicences.Values
            'Info licence
            _InfosText = _InfosText & _oLocal.GetText("_#0217", "Licence : [%1-%2-%3] %4", CStr(lLic.LIC_IL), CStr(lLic.LIC_VL), lLic.LIC_CRCE, lLic.Description) & " " & lLic.Texte_Statut & vbCrLf
            If lLic.Code_Erreur.Length > 0 Then
                _InfosText = _InfosText & "==>" & lLic.Message_Erreur & vbCrLf
            End If

            For Each lCA In lLic.Dic_CA.Values
                ' Only part 1 of a key carries a status and error message; the other parts print
                ' just their text and part number.
                If lCA.Partie = 1 Then
                    _InfosText = _InfosText & "  " & _oLocal.GetText("_#0218", "Clé d'Activation   : %1", lCA.CA) & " " & lCA.Texte_Statut & vbCrLf
                    If lCA.Code_Erreur.Length > 0 Then
                        _InfosText = _InfosText & "==>" & lCA.Message_Erreur & vbCrLf
                    End If
                Else
                    ' The default text puts %2 before %1, so the part number is shown ahead of the
                    ' key text.
                    _InfosText = _InfosText & "  " & _oLocal.GetText("_#0219", "Partie %2           : %1", lCA.CA, CStr(lCA.Partie)) & vbCrLf
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Shows the product name and the command line, wrapping the command line once.
    ''' </summary>
    Private Sub fm_Afficher_Application()
        Dim lngth As Integer
        Dim CLi As String
        _InfosText = _InfosText & _oLocal.GetText("_#0043", "-------------------------- Application ---------------------------") & vbCrLf

        _InfosText = _InfosText & _oLocal.GetText("_#0009", "Application    : %1", Application.ProductName) & vbCrLf


        ' Afficher La ligne de commande
        CLi = Environment.CommandLine
        lngth = CLi.Length
        ' Command lines over 60 characters are split once. For a 75-character line, the first 60
        ' follow the label and the last 15 go on the next line, indented by 17 spaces.
        If lngth > 60 Then
            _InfosText = _InfosText & _oLocal.GetText("_#0045", "Ligne commande : %1", CLi.Substring(0, 60)) & vbCrLf
            _InfosText = _InfosText & "                 " & CLi.Substring(60) & vbCrLf
        Else
            _InfosText = _InfosText & _oLocal.GetText("_#0045", "Ligne commande : %1", Environment.CommandLine) & vbCrLf
        End If

    End Sub

    ''' <summary>
    ''' Reads installation values from the local-machine hive and the language from the current-user
    ''' hive.
    ''' </summary>
    Private Sub fm_Afficher_Registre()
        Dim ver As String
        Dim lang As String
        Dim sp As String
        Dim emplacement As String

        Dim registryManager As New ClaRegistryManager
        ' S'interfacer avec HKEY_LOCAL_MACHINE
        With registryManager
            ' The hive flag must be set before each read; it is switched to current-user below
            ' before reading the language.
            .LocalMachine = True
            emplacement = .Read("", "Emplacement", "")

            ver = .Read("", "Version", "")
            ' A missing patch value defaults to "0", which the check below treats as "no SP".
            sp = .Read("", "Patch", "0")

            'S'interfacer avec HKEY _CURRENT_USER 
            .LocalMachine = False
            lang = .Read("Poste", "Language", "")
        End With


        'Ajouter les informations sur le système dans les info devant être envoyées.
        _InfosText = _InfosText & _oLocal.GetText("_#0030", "Emplacement") & "    : " & emplacement & vbCrLf

        ' Version "3.2" with patch "1" gives "Version        : 3.2 SP 1"; a blank version drops
        ' the whole line, SP included.
        If ver.Trim.Length > 0 Then
            _InfosText = _InfosText & _oLocal.GetText("_#0031", "Version") & "        : " & ver
            If sp.Trim.Length > 0 AndAlso sp <> "0" Then _InfosText = _InfosText & " SP " & sp

            _InfosText = _InfosText & vbCrLf
        End If
        If lang.Trim.Length > 0 Then _InfosText = _InfosText & _oLocal.GetText("_#0032", "Langage") & "        : " & lang & vbCrLf
    End Sub

    Private Sub fm_Afficher_Kernel_dat()
        ' Reads the Installation section of a .dat settings file in the application folder.
        Dim appIni As New claXmlIniManager("SelbeNix.dat", eXmlIniLocation.ApplicationFolder)
        Dim ver As String
        Dim sp As String
        ver = appIni.GetValue("Installation", "Version", "")
        sp = appIni.GetValue("Installation", "SP", "")

        ' The manager is released once both values are read.
        appIni = Nothing

        If ver.Trim.Length > 0 Then
            _InfosText = _InfosText & _oLocal.GetText("_#0031", "Version") & "(Kernel): " & ver

            ' Adds the build number of this assembly's version. Example: file version "5.0" and
            ' build 123 give "5.0.123".
            _InfosText = _InfosText & "." & My.Application.Info.Version.Build.ToString

            If sp.Trim.Length > 0 AndAlso sp <> "0" Then _InfosText = _InfosText & " SP " & sp

            _InfosText = _InfosText & vbCrLf
        End If

    End Sub

    Private Sub fm_Afficher_App_ini()

        Dim lLang As String
        Dim lXmlIniManager As New claXmlIniManager()

        ' The global user-folder settings must be loaded before GetValue can return the stored
        ' language.
        lXmlIniManager.Load_UserFolderGlobal()


        lLang = lXmlIniManager.GetValue("Preferences", "Language", "")
        lXmlIniManager = Nothing

        ' Unlike the registry language, this value is not trimmed, so whitespace alone still
        ' prints a line.
        If lLang.Length > 0 Then
            _InfosText = _InfosText & _oLocal.GetText("_#0032", "Langage") & "        : " & lLang & vbCrLf
        End If

    End Sub

    ''' <summary>
    ''' Lists exe and dll files at the startup folder root, then dll files in each direct subfolder,
    ''' one level deep.
    ''' </summary>
    Private Sub fm_Afficher_satellites()
        Dim lDossierApp As String
        Dim k As Short
        Dim m As String
        ' Starts as an empty array, so UBound is -1 and the loop below does nothing when no
        ' subfolder exists.
        Dim SousDossierApp(-1) As String

        _InfosText = _InfosText & _oLocal.GetText("_#0153", "---------------------------- Fichiers ----------------------------") & vbCrLf

        lDossierApp = Application.StartupPath

        '---------- AFFICHAGE DES FICHIERS EXE ET DLL A LA RACINE ----------
        fm_Afficher_rep_satellites(lDossierApp, "exe", False)

        fm_Afficher_rep_satellites(lDossierApp, "dll", False)

        '---------- AFFICHAGE DES FICHIERS DLL DANS LES SOUS REPERTOIRES ----------

        ' Lister les sous dossiers de la racine
        k = -1
        ' Subfolder names are collected first because fm_Afficher_rep_satellites starts its own
        ' Dir search, which would reset this one.
        m = Dir(lDossierApp & "\", FileAttribute.Directory)
        Do While m <> ""
            ' Dir with the Directory attribute also returns plain files, so GetAttr checks each
            ' entry, and "." and ".." are skipped.
            If m <> "." AndAlso m <> ".." AndAlso (GetAttr(lDossierApp & "\" & m) And vbDirectory) = vbDirectory Then
                k = CType(k + 1, Short)
                ReDim Preserve SousDossierApp(k)
                SousDossierApp(k) = m
            End If

            m = Dir()
        Loop
        ' Subfolder names are passed as relative names with the flag True, so the callee prefixes
        ' them with the startup path.
        For k = 0 To CType(UBound(SousDossierApp), Short)
            fm_Afficher_rep_satellites(SousDossierApp(k), "dll", True)
        Next k

    End Sub

    ''' <summary>
    ''' p_Rep is a full path when p_SousDossier is False, and a subfolder name under the startup
    ''' path when it is True.
    ''' </summary>
    Private Sub fm_Afficher_rep_satellites(ByVal p_Rep As String, ByVal p_Ext As String, ByVal p_SousDossier As Boolean)
        Dim lAssembly As Assembly
        Dim lFileInfo As FileVersionInfo
        Dim PAth As String
        Dim TPath As String
        Dim Name As String
        Dim lDossierApp As String

        If p_SousDossier Then
            lDossierApp = Application.StartupPath & "\" & p_Rep
        Else
            lDossierApp = p_Rep
        End If

        TPath = lDossierApp & "\" & "*." & p_Ext
        ' Dir keeps its search state between calls, so no other Dir search may start inside this
        ' loop.
        Name = Dir(TPath, FileAttribute.Normal)
        Do While Name <> ""

            '----Set directory and path---
            PAth = lDossierApp & "\" & Name
            lFileInfo = FileVersionInfo.GetVersionInfo(PAth)

            ' Entrer les informations
            If p_SousDossier Then _InfosText = _InfosText & p_Rep & "\"
            _InfosText = _InfosText & Name & " " & lFileInfo.FileMajorPart & "." & lFileInfo.FileMinorPart _
                & "." & lFileInfo.FileBuildPart & "." & lFileInfo.FilePrivatePart

            'Récupérer les informations sur les assemblies
            Try
                ' Files that are not .NET assemblies make this load throw; the exception is
                ' swallowed and the line simply has no "Assembly" part.
                lAssembly = System.Reflection.Assembly.ReflectionOnlyLoadFrom(PAth)
                _InfosText = _InfosText & " Assembly " & lAssembly.GetName().Version.ToString()
            Catch ex As Exception
                ' Ignorer les erreurs
            End Try
            _InfosText = _InfosText & vbCrLf


            ' Lire la chaine suivante
            Name = Dir()
        Loop
    End Sub

    Private Sub fm_Afficher_Ocx()
        Dim lFileInfo As FileVersionInfo
        Dim lFichier As String
        Dim lFch As String

        ' Récupérer la liste des OCX à analyser
        For Each lFch In _oLicenceManager.ListeOcxDll

            ' Each name from ListeOcxDll is resolved under the Windows system directory only.
            lFichier = System.Environment.SystemDirectory & "\" & lFch


            ' A missing file produces a "non trouvé" line instead of version parts.
            If Dir(lFichier, FileAttribute.Normal) = "" Then
                _InfosText = _InfosText & lFichier & " non trouvé" & vbCrLf
            Else

                lFileInfo = FileVersionInfo.GetVersionInfo(lFichier)
                ' Entrer les informations
                _InfosText = _InfosText & lFichier & " " & lFileInfo.FileMajorPart & "." & lFileInfo.FileMinorPart _
                  & "." & lFileInfo.FileBuildPart & "." & lFileInfo.FilePrivatePart & vbCrLf
            End If
        Next

    End Sub

    Private Sub fm_Afficher_trait()
        ' Closes every report with a rule and a blank line.
        _InfosText = _InfosText & "------------------------------------------------------------------" & vbCrLf & vbCrLf
    End Sub

    '---------- FERMER LE FORMULAIRE ----------
    Private Sub btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.Close()
    End Sub

    '---------- BOUTONS ET OPERATIONS ----------
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim TextFois As String

        ' The printout adds a dated title and a fixed contact line above the report text.
        TextFois = _oLocal.GetText("_#0055", "SOCIETE EXEMPLE  -  INFORMATIONS SYSTEME ET APPLICATION  -  Le %1", Today.ToShortDateString()) & vbCrLf & vbCrLf
        TextFois = TextFois & _oLocal.GetText("_#0007", "Numéro de FAX      : 01 23 45 67 89") & vbCrLf & vbCrLf

        TextFois = TextFois & Me._InfosText
        ' The font uses the text box's family at 9-point bold and is disposed right after drawing.
        Using lFont As New Font(Me.Lis_Infos.Font.Name, 9, FontStyle.Bold)
            ' The whole text is drawn in one call at offset 50,50, and HasMorePages is left false,
            ' so the job ends after this page.
            e.Graphics.DrawString(TextFois, lFont, Brushes.Black, 50, 50)
        End Using
        'texte, police, coloration, position
    End Sub

    Private Sub Btn_imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_imprimer.Click
        ' The dialog is bound to PrintDocument1 so the printer chosen in it applies; Print then
        ' raises PrintPage.
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub
End Class
