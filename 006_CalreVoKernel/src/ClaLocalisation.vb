Imports System.Globalization
Imports System.Reflection
Imports System.Resources

''' <summary>
''' Picks the display language and looks up texts. The French text passed by the caller is the
''' fallback.
''' </summary>
Public Class ClaLocalisation

    Private _RessourceManager As ResourceManager
    Private _Language As String = ""
    Private _CultureInfo As CultureInfo

    ''' <summary>
    ''' Le paramètre p_Namespace devant être passé à cette méthode dépend de plusieurs facteurs. Le namespace est :
    ''' 1) [Nom de la DLL] si vous ne vous y prenez pas très correctement, mais il y a un hic, votre DLL/exe doit nommer son
    '''    fichier ressources de la même façon et le champ [Propriétés\Ressources\Evements de caractères privés] doit être
    '''    décochée (private resources).
    '''    Bref, si vous avez plusieurs DLL/Exe, qu'elles ont une ressource lancée par la principale, et bien l'histoire
    '''    du namespace DLL FAIL.
    '''    Préférez donc la solution suivante :
    ''' 2) Si toute votre solution VS utilise la même DLL de ressources, et bien, renseignez le champ [Espace de noms par défaut]
    '''    du projet [Propriétés\Application] par exemple à CalreVo.Kernel ou autre et y associer le fichier de ressources.
    '''    Dans ce cas, le namespace s'appelle souvent "[Espace de noms par défaut]"."[Nom de la DLL]" soit ici : CalreVo.Kernel.CalreVo.Kernel
    '''    La deuxième solution est préférable, puisque dans ce cas, pas de changement exigé dans la première DLL.
    ''' Dans tous les cas, respectez bien votre hiérarchie pour votre dossier de ressources, sinon vous avez des erreurs assez sibullines.
    ''' </summary>
    ''' <param name="p_NameSpace"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal p_NameSpace As String)

        Dim w_Assembly As [Assembly]
        Dim w_BaseName As String

        ' The base name is p_NameSpace plus the calling assembly's name, so "calrevo.kernel"
        ' called from an assembly named X gives "calrevo.kernel.X". Resources are searched in
        ' that calling assembly.
        w_BaseName = [p_NameSpace] + "." + [Assembly].GetCallingAssembly().GetName().Name()
        w_Assembly = [Assembly].GetCallingAssembly()
        _RessourceManager = New ResourceManager(w_BaseName, w_Assembly)

    End Sub

    ''' <summary>
    ''' Retourne les paramètres de lecture et écriture de date et heure en fonction de la culture.
    ''' </summary>
    ''' <value></value>
    ''' <returns>DateTimeFormatInfo</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DateTimeInfo() As DateTimeFormatInfo
        Get
            ' _CultureInfo stays Nothing until ReadLanguage or ReadCommonLanguage has run
            ' once, so this property needs one of them first.
            Return _CultureInfo.DateTimeFormat
        End Get
    End Property

    ''' <summary>
    ''' Retourne le langage sélectionné.
    ''' </summary>
    ''' <value></value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Language() As String
        Get
            Return _Language
        End Get
    End Property

    ''' <summary>
    ''' Le texte français est celui visualisé à partir du formulaire, il devrait donc rester identique à l'original. S'il
    ''' est modifié, les autres textes doivent être modifié également. Ceci est voulu évidemment.
    ''' La condition sur le préfixe 'm#' a été ajoutée pour que les messages Msgbox sortent toujours en français.
    ''' Les ressources de ces messages commencent donc par 'm#'.
    ''' </summary>
    ''' <param name="p_ResourceKey">Référence du texte.</param>
    ''' <param name="p_DefautValue">Texte par défaut au cas où la référence ne serait pas répertoriée.</param>
    ''' <param name="p_ParamString">Paramètre texte du message à insérer (%1, %2 etc.).</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetText(ByVal p_ResourceKey As String, ByRef p_DefautValue As String, ByVal ParamArray p_ParamString() As String) As String

        Dim w_Index As Integer

        ' For "fr", the caller's default text is the translation and no resource lookup
        ' happens.
        If _Language = "fr" Then
            GetText = p_DefautValue
        ElseIf p_ResourceKey.StartsWith("m#", StringComparison.OrdinalIgnoreCase) Then
            'Un Msgbox doit rester en français
            GetText = p_DefautValue
        Else
            ' GetString resolves against _CultureInfo, or the thread's CurrentUICulture while
            ' it is still Nothing. This branch is also reached while _Language
            ' is still "".
            GetText = _RessourceManager.GetString(p_ResourceKey, _CultureInfo)
            If GetText Is Nothing Then GetText = p_DefautValue
        End If

        For w_Index = 0 To p_ParamString.GetUpperBound(0)
            ' With "a.ini" and "x", %1 becomes a.ini and %2 becomes x. With no parameters the
            ' text is unchanged.
            GetText = GetText.Replace("%" & (w_Index + 1).ToString, p_ParamString(w_Index))
        Next

        'NOTE : Ajout de l'utilisation des '%/' pour designer un 'vbcrlf'.
        GetText = GetText.Replace("%/", vbCrLf)


    End Function

    ''' <summary>
    ''' Retourne la string p_Date en fonction des paramètres de lecture et écriture de date en fonction
    ''' du pays précisé dans la login-window ou dans le registre.
    ''' </summary>
    ''' <param name="p_Date"></param>
    ''' <param name="p_Masque"></param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function Format(ByVal p_Date As Date, ByVal p_Masque As String) As String

        ' While _CultureInfo is still Nothing, the thread's current culture formats the date.
        Return p_Date.ToString(p_Masque, _CultureInfo)

    End Function

    ''' <summary>
    ''' Lit la valeur de langage dans le registre ou le fichier IniAppli.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReadLanguage() As String

        Dim w_isSourceRegistry As Boolean = False
        Dim w_ClaXmlIni As claXmlIniManager
        Dim w_ClaRegistre As ClaRegistryManager

        w_ClaXmlIni = New claXmlIniManager
        w_ClaXmlIni.Load_UserFolderGlobal()
        ' An empty result means there is no user preference yet.
        ReadLanguage = w_ClaXmlIni.GetValue("Preferences", "Language", "")

        If ReadLanguage.Length = 0 Then
            'Pas encore de fichier de préférences, on passe par la base de registre ?
            w_ClaRegistre = New ClaRegistryManager
            w_ClaRegistre.LocalMachine = True
            ' The registry fallback defaults to "fr" when the value is absent.
            ReadLanguage = w_ClaRegistre.Read("", "InstallLanguage", "fr")
            w_ClaRegistre = Nothing
            w_isSourceRegistry = True
        End If

        ' Anything that is not an exact culture name, such as "french", becomes "fr".
        If Not fm_Controler_Language(ReadLanguage) Then
            ReadLanguage = "fr"
        End If

        ' Only a value taken from the registry is saved, so later calls read it from the
        ' preference file.
        If w_isSourceRegistry Then
            w_ClaXmlIni.SetValue("Preferences", "Language", ReadLanguage)
            w_ClaXmlIni.Save()
        End If

        w_ClaXmlIni = Nothing

        ' Only the first read fixes _Language and the culture. Later calls return the value
        ' read without switching language.
        If _Language = "" Then
            _Language = ReadLanguage
            Call fm_Creer_CultureInfo()
            Return _Language
        Else
            Return ReadLanguage
        End If

    End Function
    ''' <summary>
    ''' Lit la valeur de langage dans le registre ou le fichier IniAppli.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReadCommonLanguage() As String

        Dim w_isSourceRegistry As Boolean = False
        Dim w_ClaXmlIni As claXmlIniManager
        Dim w_ClaRegistre As ClaRegistryBase
        Dim w_Key As String

        w_ClaXmlIni = New claXmlIniManager
        w_ClaXmlIni.Load_CommonFolder()
        ReadCommonLanguage = w_ClaXmlIni.GetValue("Preferences", "Language", "")

        If ReadCommonLanguage.Length = 0 Then
            'Pas encore de fichier de préférences commun, on passe par la base de registre ?
            w_ClaRegistre = New ClaRegistryBase
            ' The key sits under LocalMachine and is built from the product name. The value
            ' defaults to "fr" when absent.
            w_Key = "SOFTWARE\Volume Software\" & My.Application.Info.ProductName
            ReadCommonLanguage = w_ClaRegistre.ReadValue(Microsoft.Win32.Registry.LocalMachine, w_Key, "InstallLanguage", "fr")
            w_ClaRegistre = Nothing
            w_isSourceRegistry = True
        End If

        If Not fm_Controler_Language(ReadCommonLanguage) Then
            ReadCommonLanguage = "fr"
        End If

        If w_isSourceRegistry Then
            w_ClaXmlIni.SetValue("Preferences", "Language", ReadCommonLanguage)
            w_ClaXmlIni.Save()
        End If

        w_ClaXmlIni = Nothing

        ' The same rule applies: only the first of ReadLanguage or ReadCommonLanguage sets
        ' _Language.
        If _Language = "" Then
            _Language = ReadCommonLanguage
            Call fm_Creer_CultureInfo()
            Return _Language
        Else
            Return ReadCommonLanguage
        End If

    End Function


    ''' <summary>
    ''' Sauvegarde la valeur de langage dans le fichier IniAppli.
    ''' </summary>
    ''' <param name="p_value"></param>
    ''' <remarks></remarks>
    Public Sub WriteLanguage(ByVal p_value As String)

        Dim w_ClaXmlIni As claXmlIniManager

        w_ClaXmlIni = New claXmlIniManager
        w_ClaXmlIni.Load_UserFolderGlobal()
        w_ClaXmlIni.SetValue("Preferences", "Language", p_value)
        w_ClaXmlIni.Save()
        w_ClaXmlIni = Nothing

    End Sub
    ''' <summary>
    ''' Sauvegarde la valeur de langage dans le fichier IniAppli.
    ''' </summary>
    ''' <param name="p_value"></param>
    ''' <remarks></remarks>
    Public Sub WriteCommonLanguage(ByVal p_value As String)

        Dim w_ClaXmlIni As claXmlIniManager

        w_ClaXmlIni = New claXmlIniManager
        w_ClaXmlIni.Load_CommonFolder()
        w_ClaXmlIni.SetValue("Preferences", "Language", p_value)
        w_ClaXmlIni.Save()
        w_ClaXmlIni = Nothing

    End Sub

    Private Function fm_Controler_Language(ByVal p_Language As String) As Boolean

        Dim i As Integer
        Dim w_Valide As Boolean = False
        Dim w_Info() As CultureInfo

        ' Scans every culture linearly on each call.
        w_Info = CultureInfo.GetCultures(CultureTypes.AllCultures)
        For i = 0 To UBound(w_Info)
            If w_Info(i).Name = p_Language Then
                w_Valide = True
                Exit For
            End If
        Next

        Return w_Valide

    End Function

    Private Sub fm_Creer_CultureInfo()

        Dim w_s As String

        w_s = fm_Definir_LanguagePays()

        Try
            ' If construction fails, the fallback also resets _Language to "fr", so GetText
            ' returns the French defaults.
            _CultureInfo = New CultureInfo(w_s)
        Catch
            w_s = "fr-FR"
            _Language = "fr"
            _CultureInfo = New CultureInfo(w_s)
        End Try

    End Sub

    Private Function fm_Definir_LanguagePays() As String

        ' Names that already carry a region, such as "en-US", are used as they are.
        If _Language.IndexOf("-") > -1 Then
            Return _Language
        End If

        Select Case _Language
            Case "en"
                fm_Definir_LanguagePays = "en-GB"
            Case "es"
                fm_Definir_LanguagePays = "es-ES"
            Case "nl"
                fm_Definir_LanguagePays = "nl-NL"
            Case "de"
                fm_Definir_LanguagePays = "de-DE"
            Case "it"
                fm_Definir_LanguagePays = "it-IT"
            Case "pl"
                fm_Definir_LanguagePays = "pl-PL"
            ' Other neutral codes, such as "pt", get a French culture while _Language stays
            ' "pt" for GetText.
            Case Else
                fm_Definir_LanguagePays = "fr-FR"
        End Select

    End Function

End Class
