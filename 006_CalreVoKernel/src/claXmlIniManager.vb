' Stores application settings as an XML document whose root <sections> holds <section name>
' elements, each with <item key value> children and, for structured entries, nested <data name
' value> elements. A load or init method first picks the file path (an explicit path, the per-user
' or common AppData folder, or the startup folder) and fills _XmlDoc. Only a successful load or
' init sets _Initialized, and every public reader and writer throws until then. Section, key and
' data names are lowered before lookup or storage, so lookups ignore case while values keep
' theirs. The _Sections list mirrors the section names and is refreshed when sections are deleted,
' renamed, loaded or decrypted; Save writes the document back, INI text can be imported, and whole
' sections can be encrypted in place with Triple DES and decrypted later.
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Text

''' <summary>
''' One instance wraps one settings document. The load methods can be called again on the same
''' instance; each resets _Initialized first, so a failed reload leaves the instance unusable until
''' a later load succeeds.
''' </summary>
Public Class claXmlIniManager

#Region "Enumérations"
    ''' <summary>
    ''' Selects what f_GetItemsInSection collects for each &lt;item&gt;: the key, the value
    ''' attribute, "key=value" text, or the dictionary of its &lt;data&gt; children.
    ''' </summary>
    Private Enum eXmlIniItemType
        Keys
        Values
        KeysAndValues
        Data
    End Enum
#End Region

#Region "Constantes"
    ''' <summary>
    ''' Folder name placed between the AppData root and the product folder by the path helpers
    ''' below.
    ''' </summary>
    Private Const _NOM_SOCIETE As String = "Contoso Studio"

    ''' <summary>
    ''' Suffixes appended to the caller's file name: "Layout" gives "Layout.settings.xml" for plain
    ''' settings or "Layout.file.settings.xml" for per-file settings, and the product name plus the
    ''' global suffix names the shared global file.
    ''' </summary>
    Private Const EXTENSION_XML As String = ".settings.xml"
    Private Const EXTENSION_XML_FILE As String = ".file.settings.xml"
    Private Const EXTENSION_XML_GLOBAL As String = ".global.settings.xml"
#End Region

#Region "Variables statiques"
#End Region

#Region "Variables d'instance"
    Private _FilePath As String = ""
    Private _XmlDoc As XmlDocument
    ''' <summary>
    ''' Cache of section names in document order. f_CreateSection appends to it, and
    ''' f_UpdateSections rebuilds it from the document after deletes, renames, loads and decryption.
    ''' RenameSection uses it for its duplicate check, and Sections hands out this same list object.
    ''' </summary>
    Private _Sections As New ArrayList
    ''' <summary>
    ''' Gate for every public reader and writer. It is False after construction, at the start of
    ''' each load or init, and after a failed load or import.
    ''' </summary>
    Private _Initialized As Boolean = False
    Private _Extension_XML As String = ""
#End Region


#Region "Evènements"
#End Region

#Region "Constructeurs"
    ''' <summary>
    ''' Leaves the instance uninitialized with no document; a load or init method must run before
    ''' any read or write.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Sub New(ByVal p_Filename As String, ByVal p_Location As eXmlIniLocation)
        ' A null, empty or blank name leaves the instance uninitialized instead of throwing.
        If p_Filename Is Nothing OrElse _
              String.IsNullOrEmpty(p_Filename.Trim) Then Exit Sub

        Select Case p_Location
            Case eXmlIniLocation.ThisPath
                Me.Load_ThisPath(p_Filename)

            Case eXmlIniLocation.ApplicationFolder
                Me.Load_ApplicationFolder(p_Filename)

            Case eXmlIniLocation.UserFolder
                Me.Load_UserFolder(p_Filename)

        End Select
    End Sub
#End Region

#Region "Interface publique"

#Region "Propriétés publiques"
    Public ReadOnly Property FilePath() As String
        Get
            Return _FilePath
        End Get
    End Property
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return _Initialized
        End Get
    End Property
    Public ReadOnly Property Sections() As ArrayList
        Get
            Return _Sections
        End Get
    End Property
    Public ReadOnly Property XmlDoc() As XmlDocument
        Get
            Return _XmlDoc
        End Get
    End Property
#End Region

#Region "Méthodes publiques"

#Region "Chargement / création"
    ''' <summary>
    ''' Starts a fresh empty document for the given path without reading the file. Nothing is
    ''' written until Save, which then replaces any file already there.
    ''' </summary>
    Public Sub Init_ThisPath(ByVal p_FilePath As String)
        ' Creation d'un nouveau fichier
        _Initialized = False
        _FilePath = p_FilePath
        f_LoadFile(True)
    End Sub
    ''' <summary>
    ''' Reads the file at the exact path given. A missing file yields an empty but initialized
    ''' document, while unreadable XML leaves the instance uninitialized after a message box.
    ''' </summary>
    Public Sub Load_ThisPath(ByVal p_FilePath As String)
        ' Chargement d'un fichier existant
        _Initialized = False
        _FilePath = p_FilePath
        f_LoadFile(False)
    End Sub

    ''' <summary>
    ''' Same as Init_ThisPath but in the per-user product folder with ".settings.xml" appended;
    ''' Load_UserFolder below reads the same path.
    ''' </summary>
    Public Sub Init_UserFolder(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML

        ' Creation d'un nouveau fichier
        _FilePath = IO.Path.Combine(Get_UserAppData_Path, p_FileName & EXTENSION_XML)
        f_LoadFile(True)
    End Sub
    Public Sub Load_UserFolder(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML

        ' Chargement d'un fichier existant
        _FilePath = IO.Path.Combine(Get_UserAppData_Path, p_FileName & EXTENSION_XML)
        f_LoadFile(False)
    End Sub
    ''' <summary>
    ''' Deletes the per-user settings file for this name, ignoring any failure to delete. The
    ''' instance is left uninitialized, so a load or init is needed before further use.
    ''' </summary>
    Public Sub KillFile_UserFolder(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML

        _FilePath = IO.Path.Combine(Get_UserAppData_Path, p_FileName & EXTENSION_XML)
        If My.Computer.FileSystem.FileExists(_FilePath) = True Then
            ' Suppression
            Try
                My.Computer.FileSystem.DeleteFile(_FilePath)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The ".file.settings.xml" suffix keeps these files apart from the plain ".settings.xml" ones
    ''' of the same name in the same folder.
    ''' </summary>
    Public Sub Init_UserFolderFile(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML_FILE

        ' Creation d'un nouveau fichier
        _FilePath = IO.Path.Combine(Get_UserAppData_Path, p_FileName & EXTENSION_XML_FILE)
        f_LoadFile(True)
    End Sub
    Public Sub Load_UserFolderFile(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML_FILE

        ' Chargement d'un fichier existant
        _FilePath = IO.Path.Combine(Get_UserAppData_Path, p_FileName & EXTENSION_XML_FILE)
        f_LoadFile(False)
    End Sub

    ''' <summary>
    ''' Uses the product name instead of a caller name, so every caller in the product shares one
    ''' global file in the per-user folder.
    ''' </summary>
    Public Sub Load_UserFolderGlobal()
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML_GLOBAL

        ' Chargement d'un fichier existant
        _FilePath = IO.Path.Combine(Get_UserAppData_Path, Application.ProductName & EXTENSION_XML_GLOBAL)
        f_LoadFile(False)
    End Sub

    ''' <summary>
    ''' Reads the machine-wide file named after the product in the common AppData folder.
    ''' </summary>
    Public Sub Load_CommonFolder()
        ' Reinitialisation
        _Initialized = False

        ' Extension
        _Extension_XML = EXTENSION_XML

        ' Chargement d'un fichier existant
        _FilePath = IO.Path.Combine(Get_CommonAppData_Path, Application.ProductName & EXTENSION_XML)
        f_LoadFile(False)
    End Sub

    ''' <summary>
    ''' The name is combined with the startup folder as it stands, with no suffix added.
    ''' </summary>
    Public Sub Load_ApplicationFolder(ByVal p_FileName As String)
        ' Reinitialisation
        _Initialized = False

        ' Chargement d'un fichier existant
        _FilePath = IO.Path.Combine(Application.StartupPath, p_FileName)
        f_LoadFile(False)
    End Sub

    ''' <summary>
    ''' Builds AppData\&lt;company folder&gt;\&lt;product name&gt; for the current user. It creates
    ''' the folder when Dir finds no directory there, so callers can write into it directly.
    ''' </summary>
    Public Shared Function Get_UserAppData_Path() As String
        Dim w_path As String
        w_path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _NOM_SOCIETE)
        w_path = IO.Path.Combine(w_path, Application.ProductName)
        If Dir(w_path, FileAttribute.Directory) = "" Then
            MkDir(w_path)
        End If
        Return w_path
    End Function
    ''' <summary>
    ''' Like Get_CommonAppData_Path, but stops at the company level of the machine-wide AppData
    ''' folder.
    ''' </summary>
    Public Shared Function Get_CommonAppData_Company_Path() As String
        Dim w_path As String
        w_path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), _NOM_SOCIETE)
        If Dir(w_path, FileAttribute.Directory) = "" Then
            MkDir(w_path)
        End If
        Return w_path
    End Function
    Public Shared Function Get_CommonAppData_Path() As String
        Dim w_path As String
        w_path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), _NOM_SOCIETE)
        w_path = IO.Path.Combine(w_path, Application.ProductName)
        If Dir(w_path, FileAttribute.Directory) = "" Then
            MkDir(w_path)
        End If
        Return w_path
    End Function

#End Region

#Region "Sauvegarde"
    ''' <summary>
    ''' The existing file is deleted before writing, so the write never merges with old content. If
    ''' the delete succeeds and the write then fails, the file is gone.
    ''' </summary>
    Public Sub Save()
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Suppression de l'ancien fichier
        Dim file As New IO.FileInfo(_FilePath)
        If file.Exists Then file.Delete()

        ' Enregistrement du XmlDocument
        _XmlDoc.Save(_FilePath)
    End Sub
    ''' <summary>
    ''' Writes the same document to another path. _FilePath is unchanged, so a later Save still
    ''' targets the original file.
    ''' </summary>
    Public Sub SaveTo(ByVal p_Path As String)
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Suppression de l'ancien fichier
        Dim file As New IO.FileInfo(p_Path)
        If file.Exists Then file.Delete()

        ' Enregistrement sous le nouveau format
        _XmlDoc.Save(p_Path)
    End Sub
#End Region

#Region "Import ini de Windows"

    ''' <summary>
    ''' Discards the current document, rebuilds it line by line from the INI text, and saves it to
    ''' the current _FilePath, which an earlier load or init must therefore have set. A missing INI
    ''' file leaves an empty, initialized document that is not saved.
    ''' </summary>
    Public Sub ImportIniFile(ByVal p_IniFilePath As String)
        f_CreateXmlDoc()
        Dim FILE As IO.FileInfo
        Dim TR As IO.TextReader = Nothing
        Dim LIGNE As String
        Try
            FILE = New IO.FileInfo(p_IniFilePath)
            If FILE.Exists Then
                TR = FILE.OpenText
                LIGNE = TR.ReadLine
                Do Until LIGNE Is Nothing
                    ' Lines must arrive in file order, because f_ParseLineXml files each key under
                    ' the last header it saw.
                    f_ParseLineXml(LIGNE)
                    LIGNE = TR.ReadLine
                Loop
                TR.Close()
                TR = Nothing

                _XmlDoc.Save(_FilePath)
            End If
            ' In the Catch path this line is skipped and _Initialized is set to False, since
            ' the document has already been replaced.
            _Initialized = True
        Catch ex As Exception
            _Initialized = False
            If TR IsNot Nothing Then
                TR.Close()
            End If
            MessageBox.Show("SelbeNix.XmlIniManager.ImportIniFile() : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Ecriture"
    ''' <summary>
    ''' Creates the section and item as needed. A null key only ensures the section exists and
    ''' returns True. A null new value removes an existing item, but gives False when the item is
    ''' missing. Example: SetValue("Main","Width","800") on an empty document adds &lt;section
    ''' name="main"&gt;&lt;item key="width" value="800"/&gt;.
    ''' </summary>
    Public Function SetValue(ByVal p_SectionName As String, ByVal p_KeyName As String, ByVal p_newValue As String) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Dim w_XmlSection As XmlElement
        Dim w_XmlItem As XmlElement

        ' Creation de la section si elle n'existe pas
        w_XmlSection = f_GetOrCreateSection(p_SectionName)
        ' Reached when the section name is null or empty, or when creating the section failed.
        If w_XmlSection Is Nothing Then Return False

        ' Si la clé est inexistante, on ajoute la clé-value
        If p_KeyName Is Nothing Then Return True
        w_XmlItem = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlItem Is Nothing Then
            ' f_CreateItem returns Nothing for a null value, so the result tells whether the item
            ' was added.
            w_XmlItem = f_CreateItem(w_XmlSection, p_KeyName, p_newValue)
            Return (w_XmlItem IsNot Nothing)
        End If

        ' Sauvegarde avec une nouvelle valeur
        If p_newValue Is Nothing Then
            ' Suppression du paramètre si nouvelle valeur egale à "Nothing"
            f_DeleteItem(p_SectionName, p_KeyName)
            Return True
        Else
            ' On change la valeur
            w_XmlItem.SetAttribute("value", p_newValue)
            Return True
        End If
    End Function
    ''' <summary>
    ''' Replaces the whole section: the old one is removed and a new one is appended at the end of
    ''' the document. Each string then becomes an item keyed by its position, "0", "1", "2" and so
    ''' on. A null string stops the loop with False and keeps the items made so far.
    ''' </summary>
    Public Function SetValuesInSection(ByVal p_SectionName As String, ByVal p_newValues As List(Of String)) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Dim w_XmlSection As XmlElement
        Dim w_XmlItem As XmlElement

        ' Suppression de la section si elle existe
        f_DeleteSection(p_SectionName)

        ' Creation de la section si elle n'existe pas
        w_XmlSection = f_CreateSection(p_SectionName)
        If w_XmlSection Is Nothing Then Return False

        ' Rien à ajouter ?
        If p_newValues.Count = 0 Then Return True

        ' Creation des clés
        Dim w_index As Integer = -1
        For Each w_val As String In p_newValues
            w_index += 1
            ' The Integer index converts implicitly to the String key parameter, so the first item
            ' gets key "0".
            w_XmlItem = f_CreateItem(w_XmlSection, w_index, w_val)
            If w_XmlItem Is Nothing Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Stores a dictionary under one key as &lt;data&gt; children of an item whose own value is "".
    ''' An existing item is removed first and the new one is appended at the end of the section, so
    ''' its position changes. A null key only ensures the section exists.
    ''' </summary>
    Public Function SetData(ByVal p_SectionName As String, ByVal p_KeyName As String, ByVal p_newData As Dictionary(Of String, String)) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Dim w_XmlSection As XmlElement
        Dim w_XmlItem As XmlElement

        ' Creation de la section si elle n'existe pas
        w_XmlSection = f_GetOrCreateSection(p_SectionName)
        If w_XmlSection Is Nothing Then Return False

        ' Si la clé est inexistante, on supprime la branche
        If p_KeyName Is Nothing Then Return True
        w_XmlItem = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlItem IsNot Nothing Then f_DeleteItem(p_SectionName, p_KeyName)

        ' Creation
        w_XmlItem = f_CreateItem(w_XmlSection, p_KeyName, p_newData)
        Return (w_XmlItem IsNot Nothing)
    End Function
    ''' <summary>
    ''' Every element must be a Dictionary(Of String, String), or the For Each cast throws. Index
    ''' keys and whole-section replacement work as in SetValuesInSection.
    ''' </summary>
    Public Function SetDataInSection(ByVal p_SectionName As String, ByVal p_newDataList As ArrayList) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Dim w_XmlSection As XmlElement
        Dim w_XmlItem As XmlElement

        ' Suppression de la section si elle existe
        f_DeleteSection(p_SectionName)

        ' Creation de la section si elle n'existe pas
        w_XmlSection = f_CreateSection(p_SectionName)
        If w_XmlSection Is Nothing Then Return False

        ' Rien à ajouter ?
        If p_newDataList.Count = 0 Then Return True

        ' Creation des clés
        Dim w_index As Integer = -1
        For Each w_vals As Dictionary(Of String, String) In p_newDataList
            w_index += 1
            w_XmlItem = f_CreateItem(w_XmlSection, w_index, w_vals)
            If w_XmlItem Is Nothing Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Typed-list overload that behaves like the ArrayList one.
    ''' </summary>
    Public Function SetDataInSection(ByVal p_SectionName As String, ByVal p_newDataList As List(Of Dictionary(Of String, String))) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Dim w_XmlSection As XmlElement
        Dim w_XmlItem As XmlElement

        ' Suppression de la section si elle existe
        f_DeleteSection(p_SectionName)

        ' Creation de la section si elle n'existe pas
        w_XmlSection = f_CreateSection(p_SectionName)
        If w_XmlSection Is Nothing Then Return False

        ' Rien à ajouter ?
        If p_newDataList.Count = 0 Then Return True

        ' Creation des clés
        Dim w_index As Integer = -1
        For Each w_vals As Dictionary(Of String, String) In p_newDataList
            w_index += 1
            w_XmlItem = f_CreateItem(w_XmlSection, w_index, w_vals)
            If w_XmlItem Is Nothing Then Return False
        Next
        Return True
    End Function
#End Region

#Region "Lecture"
    ''' <summary>
    ''' The lookup ignores case because f_GetItem lowers both names; a null or empty key gives
    ''' False.
    ''' </summary>
    Public Function KeyExists(ByVal p_SectionName As String, ByVal p_KeyName As String) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Lecture
        Dim w_XmlNode As XmlNode
        w_XmlNode = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlNode IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns p_DefaultValue when the section or key is missing. An item that exists with value ""
    ''' returns "", not the default.
    ''' </summary>
    Public Function GetValue(ByVal p_SectionName As String, ByVal p_KeyName As String, Optional ByVal p_DefaultValue As String = "") As String
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Lecture
        Dim w_XmlNode As XmlNode
        w_XmlNode = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlNode IsNot Nothing Then
            Return w_XmlNode.Attributes.GetNamedItem("value").Value
        Else
            Return p_DefaultValue
        End If
    End Function
    ''' <summary>
    ''' A missing item and an item without &lt;data&gt; children both give an empty dictionary. Data
    ''' names that collide once lowered, such as "A" and "a" written through SetData, make the
    ''' dictionary build throw on the duplicate key.
    ''' </summary>
    Public Function GetData(ByVal p_SectionName As String, ByVal p_KeyName As String) As Dictionary(Of String, String)
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Lecture
        Dim w_XmlNode As XmlNode
        w_XmlNode = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlNode IsNot Nothing Then
            Return f_GetDataList(w_XmlNode)
        Else
            Return New Dictionary(Of String, String)
        End If
    End Function
    ''' <summary>
    ''' Reads any attribute of the item, returning "" when the item or the attribute is absent.
    ''' </summary>
    Public Function GetItemAttribute(ByVal p_SectionName As String, ByVal p_KeyName As String, ByVal p_AttributeName As String) As String
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Lecture
        Dim w_XmlNode As XmlNode
        w_XmlNode = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlNode IsNot Nothing Then
            Return f_GetAttribute(w_XmlNode, p_AttributeName)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Looks up the item, then its &lt;data name&gt; child, both ignoring case; a missing level at
    ''' either step gives "".
    ''' </summary>
    Public Function GetDataAttribute(ByVal p_SectionName As String, ByVal p_KeyName As String, ByVal p_DataName As String, ByVal p_AttributeName As String) As String
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Lecture
        Dim w_XmlNode As XmlNode
        Dim w_XmlData As XmlNode
        w_XmlNode = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlNode IsNot Nothing Then
            w_XmlData = f_GetData(w_XmlNode, p_DataName)
            If w_XmlData IsNot Nothing Then
                Return f_GetAttribute(w_XmlData, p_AttributeName)
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Keys follow the document order of the items; a missing section gives an empty list.
    ''' </summary>
    Public Function GetKeysInSection(ByVal p_SectionName As String) As ArrayList
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Return f_GetItemsInSection(p_SectionName, claXmlIniManager.eXmlIniItemType.Keys)
    End Function
    Public Function GetValuesInSection(ByVal p_SectionName As String) As ArrayList
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Return f_GetItemsInSection(p_SectionName, claXmlIniManager.eXmlIniItemType.Values)
    End Function
    ''' <summary>
    ''' Each entry is "key=value", for example "width=800".
    ''' </summary>
    Public Function GetItemsInSection(ByVal p_SectionName As String) As ArrayList
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Return f_GetItemsInSection(p_SectionName, claXmlIniManager.eXmlIniItemType.KeysAndValues)
    End Function
    ''' <summary>
    ''' Built with Dictionary.Add, so two items with the same key in one section, which an INI
    ''' import can produce, make this throw.
    ''' </summary>
    Public Function GetDictionaryOfItemsInSection(ByVal p_SectionName As String) As Dictionary(Of String, String)
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Return f_GetItemsInSection_AsDictionary(p_SectionName)

    End Function
    ''' <summary>
    ''' Each list entry is the Dictionary built from one item's &lt;data&gt; children.
    ''' </summary>
    Public Function GetDataInSection(ByVal p_SectionName As String) As ArrayList
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        Return f_GetItemsInSection(p_SectionName, claXmlIniManager.eXmlIniItemType.Data)
    End Function
#End Region

#Region "Renommage / suppression de section"
    ''' <summary>
    ''' Returns False for an empty new name, for a new name already in _Sections (including the old
    ''' name itself), or when the old section is missing. The new name is stored lowered and
    ''' _Sections is rebuilt.
    ''' </summary>
    Public Function RenameSection(ByVal p_oldSection As String, ByVal p_newSection As String) As Boolean
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        If p_newSection Is Nothing OrElse
              p_newSection = "" Then
            Return False
        End If

        ' Interdiction des doublons
        If _Sections.Contains(f_SetNameCase(p_newSection)) Then Return False

        Dim w_XmlElement As XmlElement
        w_XmlElement = f_GetSection(p_oldSection)
        If w_XmlElement IsNot Nothing Then
            w_XmlElement.SetAttribute("name", f_SetNameCase(p_newSection))
            f_UpdateSections()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Removes the section if it is present; a missing section is ignored without error.
    ''' </summary>
    Public Sub DeleteSection(ByVal p_SectionName As String)
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Suppression de la section
        f_DeleteSection(p_SectionName)
    End Sub
#End Region

#Region "Debug"
    ''' <summary>
    ''' Pretty-prints the document with an indentation of three characters per level; an
    ''' uninitialized instance gives "".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Not Me.Initialized Then Return ""
        Dim Output As New StringBuilder
        Dim fs_sw As New IO.StringWriter(Output)
        Dim xmlTW As New XmlTextWriter(fs_sw)
        xmlTW.Indentation = 3
        xmlTW.Formatting = System.Xml.Formatting.Indented
        _XmlDoc.WriteContentTo(xmlTW)
        xmlTW.Close()
        fs_sw.Close()
        Return Output.ToString
    End Function
#End Region

#Region "Cryptographie"
    ''' <summary>
    ''' Encrypts the whole section element, tags included (the content flag is False), and swaps it
    ''' for an &lt;EncryptedData&gt; element that holds only the cipher value. A missing section
    ''' does nothing. _Sections is not refreshed, so the name stays listed while lookups no longer
    ''' find the section until DecrypteDoc restores it.
    ''' </summary>
    Public Sub EncrypteSection( _
                 ByVal p_SectionName As String, _
                 ByVal p_TDES_SP As TripleDESCryptoServiceProvider)
        ' XmlIniManager initialisée ?
        If Not _Initialized Then
            Throw New XmlIniManagerNotInitializedException
        End If

        ' Recuperation de la Section
        Dim w_XmlElt As XmlElement
        w_XmlElt = f_GetSection(p_SectionName)

        ' Cryptage
        If w_XmlElt IsNot Nothing Then
            ' Cryptage de la section
            Dim xmlEncrypt As New EncryptedXml(_XmlDoc)
            Dim encryptedElement As Byte()
            ' The same key object must be passed to DecrypteDoc later.
            encryptedElement = xmlEncrypt.EncryptData(w_XmlElt, p_TDES_SP, False)

            ' Construction d'un element cipherData
            Dim w_edElt As New EncryptedData
            w_edElt.CipherData = New CipherData
            w_edElt.CipherData.CipherValue = encryptedElement

            ' Remplacement du DOM de la section par un element EncryptedType
            EncryptedXml.ReplaceElement(w_XmlElt, w_edElt, False)
        End If
    End Sub
    ''' <summary>
    ''' Decrypts every &lt;EncryptedData&gt; element in the document with the given key, puts each
    ''' plain section back in its place, then rebuilds _Sections. It does not check _Initialized,
    ''' unlike the other public methods.
    ''' </summary>
    Public Sub DecrypteDoc( _
                 ByVal p_TDES_SP As TripleDESCryptoServiceProvider)
        ' Recuperation des elements EncryptedData
        Dim w_xnlist As XmlNodeList
        Dim w_XmlEncrypt As EncryptedData
        Dim w_XmlCrypto As EncryptedXml
        Dim w_decryptedElement As Byte()
        ' GetElementsByTagName returns a live list. Each ReplaceData removes one entry, so the
        ' loop works on index 0 each time and ends when the list is empty.
        w_xnlist = _XmlDoc.GetElementsByTagName("EncryptedData")

        ' Decryptage
        Do While w_xnlist.Count > 0
            ' Recuperation du Element
            w_XmlEncrypt = New EncryptedData
            w_XmlEncrypt.LoadXml(w_xnlist(0))

            ' Construction d'un element EncrypteData pour Decryptage
            w_XmlCrypto = New EncryptedXml
            ' The element written by EncrypteSection carries neither a type nor an encryption
            ' method. Setting them marks the payload as a whole element and tells DecryptData
            ' which algorithm produced the cipher value, which it requires.
            w_XmlEncrypt.Type = "http://www.w3.org/2001/04/xmlenc#Element"
            w_XmlEncrypt.EncryptionMethod = New EncryptionMethod("http://www.w3.org/2001/04/xmlenc#tripledes-cbc")

            ' Decrypte
            w_decryptedElement = w_XmlCrypto.DecryptData(w_XmlEncrypt, p_TDES_SP)

            ' Remplacement de l'element EncrypteData par le DOM decrypte
            w_XmlCrypto.ReplaceData(w_xnlist(0), w_decryptedElement)
        Loop

        ' Mise à jour de la collection des sections
        f_UpdateSections()
    End Sub
#End Region

#End Region

#End Region

#Region "Interface privée"

#Region "Méthodes privées"

#Region "Chargement"
    ''' <summary>
    ''' With p_NewFile True the disk is never read; otherwise a missing file also yields an empty
    ''' document. Only a successful parse or a fresh document sets _Initialized.
    ''' </summary>
    Private Sub f_LoadFile(ByVal p_NewFile As Boolean)
        ' Creation d'un nouveau fichier
        If p_NewFile Then
            f_CreateXmlDoc()
            _Initialized = True
            Exit Sub
        End If

        ' Creation du fichier s'il n'existe pas
        If Not My.Computer.FileSystem.FileExists(_FilePath) Then
            f_CreateXmlDoc()
            _Initialized = True
        Else
            ' Creation du document XML
            _XmlDoc = New XmlDocument

            ' Lecture
            Try
                _XmlDoc.Load(_FilePath)
                ' Rebuilt from the parsed file so that _Sections matches what was loaded.
                f_UpdateSections()
                _Initialized = True
            Catch ex As Exception
                MessageBox.Show("SelbeNix.XmlIniManager.LoadFile() : " & ex.Message & ControlChars.NewLine & _FilePath)
            End Try

        End If
    End Sub

#End Region

#Region "Creation de section / item / data"
    ''' <summary>
    ''' Every new document gets the root &lt;sections&gt;, which f_CreateSection appends to and
    ''' f_UpdateSections reads from; the section cache is emptied to match.
    ''' </summary>
    Private Sub f_CreateXmlDoc()
        _XmlDoc = New XmlDocument
        _XmlDoc.LoadXml("<?xml version=""1.0"" encoding=""UTF-8""?><sections></sections>")
        _Sections = New ArrayList
    End Sub
    ''' <summary>
    ''' Appends a new section without checking for an existing one of that name, so callers call
    ''' f_GetSection or f_DeleteSection first to avoid duplicates. Returns Nothing for an empty
    ''' name, or after a message box when appending fails, for instance when there is no root
    ''' element.
    ''' </summary>
    Private Function f_CreateSection(ByVal p_SectionName As String) As XmlElement
        If p_SectionName Is Nothing OrElse
              p_SectionName = "" Then
            Return Nothing
        End If
        p_SectionName = f_SetNameCase(p_SectionName)

        Try
            Dim w_XmlSection As XmlElement
            Dim w_XmlAttr As XmlAttribute
            w_XmlSection = _XmlDoc.CreateElement("section")
            w_XmlAttr = _XmlDoc.CreateAttribute("name")
            w_XmlAttr.Value = f_SetNameCase(p_SectionName)
            w_XmlSection.Attributes.SetNamedItem(w_XmlAttr)
            _XmlDoc.DocumentElement.AppendChild(w_XmlSection)

            ' Ajout dans la collection des sections
            _Sections.Add(w_XmlAttr.Value)

            Return w_XmlSection

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The key is lowered and the value kept as given. An empty or null key, or a null value,
    ''' returns Nothing without touching the section.
    ''' </summary>
    Private Function f_CreateItem(ByRef p_XmlSection As XmlElement, ByVal p_KeyName As String, ByVal p_newValue As String) As XmlElement
        ' Parametres obligatoires
        If p_KeyName = "" OrElse p_newValue Is Nothing Then Return Nothing

        ' Creation du XmlElement <item>
        Dim w_XmlItem As XmlElement
        w_XmlItem = _XmlDoc.CreateElement("item")
        w_XmlItem.SetAttribute("key", f_SetNameCase(p_KeyName))
        w_XmlItem.SetAttribute("value", p_newValue)
        p_XmlSection.AppendChild(w_XmlItem)
        Return w_XmlItem
    End Function
    ''' <summary>
    ''' Creates the item with value "" and adds one &lt;data&gt; child per dictionary entry in
    ''' enumeration order; f_CreateData skips entries with an empty name or a null value.
    ''' </summary>
    Private Function f_CreateItem(ByRef p_XmlSection As XmlElement, ByVal p_KeyName As String, ByVal p_newData As Dictionary(Of String, String)) As XmlElement
        ' Parametres obligatoires
        If p_KeyName = "" OrElse p_newData Is Nothing Then Return Nothing

        ' Creation du XmlElement <item>
        Dim w_XmlItem As XmlElement
        w_XmlItem = _XmlDoc.CreateElement("item")
        w_XmlItem.SetAttribute("key", f_SetNameCase(p_KeyName))
        w_XmlItem.SetAttribute("value", "")
        p_XmlSection.AppendChild(w_XmlItem)

        ' Creation des elements <data>
        Dim w_kv As KeyValuePair(Of String, String)
        For Each w_kv In p_newData
            f_CreateData(w_XmlItem, w_kv.Key, w_kv.Value)
        Next

        Return w_XmlItem
    End Function
    ''' <summary>
    ''' Same rules as for items: the name is lowered and the value kept, and an empty name or null
    ''' value gives Nothing with nothing added.
    ''' </summary>
    Private Function f_CreateData(ByRef p_XmlItem As XmlElement, ByVal p_KeyName As String, ByVal p_newData As String) As XmlElement
        ' Parametres obligatoires
        If p_KeyName = "" OrElse p_newData Is Nothing Then Return Nothing

        ' Creation du XmlElement <data>
        Dim w_XmlItem As XmlElement
        w_XmlItem = _XmlDoc.CreateElement("data")
        w_XmlItem.SetAttribute("name", f_SetNameCase(p_KeyName))
        w_XmlItem.SetAttribute("value", p_newData)
        p_XmlItem.AppendChild(w_XmlItem)
        Return w_XmlItem
    End Function

#End Region

#Region "Recherche de section / item"
    ''' <summary>
    ''' Returns the first section with that lowered name, or appends a new one; a null or empty name
    ''' gives Nothing.
    ''' </summary>
    Private Function f_GetOrCreateSection(ByVal p_SectionName As String) As XmlElement
        Dim w_XmlElt As XmlElement
        w_XmlElt = f_GetSection(p_SectionName)
        If w_XmlElt IsNot Nothing Then
            Return w_XmlElt
        Else
            Return f_CreateSection(p_SectionName)
        End If
    End Function
    Private Function f_GetSection(ByVal p_SectionName As String) As XmlElement
        If p_SectionName Is Nothing OrElse
              p_SectionName = "" Then
            Return Nothing
        End If
        p_SectionName = f_SetNameCase(p_SectionName)
        ' The "//" search matches <section> elements at any depth, and the first one in document
        ' order wins.
        Return _XmlDoc.SelectSingleNode("//section[@name=" & f_XPathLiteral(p_SectionName) & "]")
    End Function
    ''' <summary>
    ''' Returns Nothing when the key is null or empty or the section is missing; otherwise returns
    ''' the first direct &lt;item&gt; child with the lowered key.
    ''' </summary>
    Private Function f_GetItem(ByVal p_SectionName As String, ByVal p_KeyName As String) As XmlElement
        If p_KeyName Is Nothing OrElse
              p_KeyName = "" Then
            Return Nothing
        End If
        p_KeyName = f_SetNameCase(p_KeyName)
        Dim w_section As XmlElement
        w_section = f_GetSection(p_SectionName)
        If w_section IsNot Nothing Then
            Return w_section.SelectSingleNode("item[@key=" & f_XPathLiteral(p_KeyName) & "]")
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Wraps a value as an XPath string literal. With no apostrophe it uses single quotes; with an
    ''' apostrophe but no double quote it uses double quotes; with both, concat splits the text at
    ''' each apostrophe. Example: a'b"c becomes concat('a',"'",'b"c'). Callers reject null before
    ''' calling.
    ''' </summary>
    Private Function f_XPathLiteral(ByVal p_Value As String) As String
        ' Litteral XPath sur, quelles que soient les apostrophes du texte
        If Not p_Value.Contains("'") Then Return "'" & p_Value & "'"
        If Not p_Value.Contains("""") Then Return """" & p_Value & """"
        Return "concat('" & p_Value.Replace("'", "',""'"",'") & "')"
    End Function
#End Region

#Region "Suppression"
    ''' <summary>
    ''' Removes only the first matching section, then rebuilds _Sections.
    ''' </summary>
    Private Sub f_DeleteSection(ByVal p_SectionName As String)
        Dim w_XmlElement As XmlElement
        w_XmlElement = f_GetSection(p_SectionName)
        If w_XmlElement IsNot Nothing Then
            w_XmlElement.ParentNode.RemoveChild(w_XmlElement)
            f_UpdateSections()
        End If
    End Sub
    ''' <summary>
    ''' Removing an item leaves the section list unchanged, so no refresh is needed.
    ''' </summary>
    Private Sub f_DeleteItem(ByVal p_SectionName As String, ByVal p_KeyName As String)
        Dim w_XmlElement As XmlElement
        w_XmlElement = f_GetItem(p_SectionName, p_KeyName)
        If w_XmlElement IsNot Nothing Then
            w_XmlElement.ParentNode.RemoveChild(w_XmlElement)
        End If
    End Sub
#End Region

#Region "Lecture des valeurs de item"
    ''' <summary>
    ''' The function name serves as the result variable. It is set to an empty list before the
    ''' section check, so a missing section returns an empty list rather than Nothing.
    ''' </summary>
    Private Function f_GetItemsInSection(ByVal p_SectionName As String, ByVal itemType As eXmlIniItemType) As ArrayList
        Dim p_Node As XmlNode
        Dim p_NodeList As System.Xml.XmlNodeList
        Dim p_NodeItem As XmlNode

        p_Node = f_GetSection(p_SectionName)
        f_GetItemsInSection = New ArrayList()

        ' Section introuvable ?
        If p_Node Is Nothing Then Exit Function

        ' Lecture des items
        p_NodeList = p_Node.SelectNodes("item")
        If p_NodeList.Count > 0 Then
            For Each p_NodeItem In p_NodeList
                Select Case itemType
                    Case eXmlIniItemType.Keys
                        f_GetItemsInSection.Add(p_NodeItem.Attributes.GetNamedItem("key").Value)
                    Case eXmlIniItemType.Values
                        f_GetItemsInSection.Add(p_NodeItem.Attributes.GetNamedItem("value").Value)
                    Case eXmlIniItemType.KeysAndValues
                        f_GetItemsInSection.Add(p_NodeItem.Attributes.GetNamedItem("key").Value & "=" & p_NodeItem.Attributes.GetNamedItem("value").Value)
                    Case eXmlIniItemType.Data
                        f_GetItemsInSection.Add(f_GetDataList(p_NodeItem))
                End Select
            Next
        End If

    End Function
    ''' <summary>
    ''' Same walk as f_GetItemsInSection, but fills a dictionary keyed by each item's key.
    ''' </summary>
    Private Function f_GetItemsInSection_AsDictionary(ByVal p_SectionName As String) As Dictionary(Of String, String)
        Dim p_Node As XmlNode
        Dim p_NodeList As System.Xml.XmlNodeList
        Dim p_NodeItem As XmlNode

        p_Node = f_GetSection(p_SectionName)
        f_GetItemsInSection_AsDictionary = New Dictionary(Of String, String)

        ' Section introuvable ?
        If p_Node Is Nothing Then Exit Function

        ' Lecture des items
        p_NodeList = p_Node.SelectNodes("item")
        If p_NodeList.Count > 0 Then
            For Each p_NodeItem In p_NodeList
                f_GetItemsInSection_AsDictionary.Add(p_NodeItem.Attributes.GetNamedItem("key").Value, p_NodeItem.Attributes.GetNamedItem("value").Value)
            Next
        End If

    End Function

    ''' <summary>
    ''' Maps each &lt;data&gt; child's name to its value; Dictionary.Add throws if two children
    ''' share a name.
    ''' </summary>
    Private Function f_GetDataList(ByVal p_NodeItem As XmlNode) As Dictionary(Of String, String)
        Dim w_NodeList As System.Xml.XmlNodeList
        Dim w_NodeData As XmlNode
        Dim w_list As New Dictionary(Of String, String)

        ' Recuperation des elements <data>
        If p_NodeItem Is Nothing Then Return w_list
        w_NodeList = p_NodeItem.SelectNodes("data")
        If w_NodeList.Count > 0 Then
            For Each w_NodeData In w_NodeList
                w_list.Add(w_NodeData.Attributes.GetNamedItem("name").Value, w_NodeData.Attributes.GetNamedItem("value").Value)
            Next
        End If
        Return w_list
    End Function
    ''' <summary>
    ''' A null or empty data name gives Nothing. The name is lowered to match how f_CreateData
    ''' stored it.
    ''' </summary>
    Private Function f_GetData(ByVal p_NodeItem As XmlNode, ByVal p_DataName As String) As XmlElement
        If p_NodeItem Is Nothing OrElse p_DataName = "" Then Return Nothing
        p_DataName = f_SetNameCase(p_DataName)
        Return p_NodeItem.SelectSingleNode("data[@name=" & f_XPathLiteral(p_DataName) & "]")
    End Function
    ''' <summary>
    ''' Returns "" both for a missing node and for a missing attribute.
    ''' </summary>
    Private Function f_GetAttribute(ByVal p_Node As XmlNode, ByVal p_AttributeName As String) As String
        If p_Node Is Nothing Then Return ""
        Dim w_XmlAttr As XmlAttribute
        w_XmlAttr = p_Node.Attributes.GetNamedItem(p_AttributeName)
        If w_XmlAttr Is Nothing Then Return ""
        Return w_XmlAttr.Value
    End Function

#End Region

#Region "Sections"
    ''' <summary>
    ''' Rebuilds the cache in document order from the direct &lt;section&gt; children of the root
    ''' only. Encrypted sections, which are now &lt;EncryptedData&gt; elements, are not listed.
    ''' Names are taken from the file as they stand, so a hand-edited mixed-case name is cached
    ''' unlowered.
    ''' </summary>
    Private Sub f_UpdateSections()
        Dim w_element As XmlElement
        _Sections = New ArrayList
        For Each w_element In _XmlDoc.SelectNodes("sections/section")
            _Sections.Add(w_element.GetAttribute("name"))
        Next
    End Sub
    ''' <summary>
    ''' All section, key and data names are normalized here: "MySection" becomes "mysection". It
    ''' uses the current culture's lowercasing and throws on a null name.
    ''' </summary>
    Private Function f_SetNameCase(ByVal p_Name As String) As String
        Return p_Name.ToLower
    End Function

#End Region

#Region "Import ligne INI"
    Private Sub f_ParseLineXml(ByVal w_LigneIni As String)
        ' Static keeps the current section between calls on this instance, so each key line
        ' goes under the last "[" header read. Key lines read while it is still Nothing are
        ' dropped. It is cleared when it belongs to an earlier document.
        Static w_XmlElementCurrentSection As XmlElement = Nothing
        If w_XmlElementCurrentSection IsNot Nothing AndAlso w_XmlElementCurrentSection.OwnerDocument IsNot _XmlDoc Then w_XmlElementCurrentSection = Nothing

        ' Only the start of the line is trimmed. A header with spaces after "]" keeps them in the
        ' section name, and a key line without "=" keeps its trailing spaces in the key.
        w_LigneIni = w_LigneIni.TrimStart()
        If w_LigneIni.Length = 0 Then
        Else
            Select Case w_LigneIni.Substring(0, 1)
                ' Lines starting with ";" are comments and produce nothing.
                Case ";"
                Case "["
                    ' Strips every leading "[" and trailing "]", so "[[Main]]" gives "Main".
                    ' The name is lowered to "main". A header repeated in the file reuses
                    ' the existing section element.
                    w_LigneIni = w_LigneIni.TrimStart("[").TrimEnd("]")
                    w_XmlElementCurrentSection = f_GetOrCreateSection(w_LigneIni)
                Case Else
                    Dim w_Key As String
                    Dim w_Value As String
                    Dim w_values() As String
                    Dim w_XmlItem As XmlElement
                    ' Only an "=" after the first character splits the line. A line starting
                    ' with "=" or with no "=" becomes a key with an empty value. With "a=b=c"
                    ' the value is "b=c", because the split stops after the first "=".
                    If w_LigneIni.IndexOf("=") > 0 Then
                        w_values = w_LigneIni.Split(New Char() {"="c}, 2)
                        w_Key = w_values(0).Trim
                        w_Value = w_values(1).Trim
                    Else
                        w_Key = w_LigneIni
                        w_Value = ""
                    End If
                    ' A repeated key in one section is appended as a separate item, and later
                    ' lookups by that key return the first one.
                    If w_XmlElementCurrentSection IsNot Nothing Then
                        ' Creation du XmlElement <item>
                        w_XmlItem = _XmlDoc.CreateElement("item")
                        Dim w_XmlAttr As XmlAttribute
                        w_XmlAttr = _XmlDoc.CreateAttribute("key")
                        w_XmlAttr.Value = f_SetNameCase(w_Key)
                        w_XmlItem.Attributes.SetNamedItem(w_XmlAttr)
                        w_XmlAttr = _XmlDoc.CreateAttribute("value")
                        w_XmlAttr.Value = w_Value
                        w_XmlItem.Attributes.SetNamedItem(w_XmlAttr)
                        w_XmlElementCurrentSection.AppendChild(w_XmlItem)
                    End If

            End Select
        End If
    End Sub
#End Region

#End Region

#End Region

#Region "Bindable Interface members"
#End Region

End Class
