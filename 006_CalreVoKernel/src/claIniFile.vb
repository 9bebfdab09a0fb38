Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Reads a settings file line by line through VB file numbers, for whole sections and
''' single-line content, and through the Win32 profile API for single keys (read and written here
''' in the same layout where Kernel32 is missing, as under Mono). FilePath must be set
''' first. While it is empty, every public reader or writer does nothing, or returns "" or
''' False.
''' </summary>
Public Class ClaIniFile

    Private v_Section() As String
    Private v_SectionLine As Short
    Private v_Zone() As String
    Private v_NumZone As Short
    Private v_Tampon As String
    Private v_Separator As String
    ''' <summary>
    ''' This is the buffer size passed to GetPrivateProfileString. The API copies at most 255
    ''' characters plus the terminator, so longer values come back cut.
    ''' </summary>
    Private v_TailleValeur As Integer = 256

    Private v_Local As New ClaLocalisation("calrevo.kernel")

    Public FilePath As String = ""

    Private FileNumber As Integer = 0
    Private FileEnreg As Integer = 0
    Private FileError As Integer = 0
    Private FileDescription As String = ""

    ''' <summary>
    ''' The "A" entry points take ANSI strings, so keys and values pass through the system code
    ''' page. The API fills ReturnedString in place, which is why ReadKey hands it a pre-sized
    ''' buffer.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "Kernel32" _
    Alias "GetPrivateProfileStringA" (ByVal AppName As String, _
                                      ByVal KeyName As String, _
                                      ByVal KeyDefault As String, _
                                      ByVal ReturnedString As String, _
                                      ByVal Size As Integer, _
                                      ByVal FileName As String) As Integer

    Public Declare Function WritePrivateProfileString Lib "Kernel32" _
    Alias "WritePrivateProfileStringA" (ByVal AppName As String, _
                                        ByVal KeyName As String, _
                                        ByVal keydefault As String, _
                                        ByVal FileName As String) As Integer

    Public Sub New()
        ' The arrays start empty rather than Nothing, so UBound gives -1 and SectionCount
        ' gives 0 before any load.
        ReDim v_Section(-1)
        v_SectionLine = -1
        ReDim v_Zone(-1)
        v_NumZone = -1
        v_Tampon = ""
        v_Separator = "|"
    End Sub

    ''' <summary>
    ''' Définit le chemin du fichier à traiter.
    ''' </summary>
    ''' <param name="p_Path">Chemin du fichier.</param>
    ''' <remarks></remarks>
    Public Sub SetFilePath(ByRef p_Path As String)

        ' Paths starting with ".", such as ".\x.ini" or "..\x.ini", are ignored and FilePath
        ' keeps its previous value.
        If p_Path.StartsWith(".") Then Return

        FilePath = p_Path
        ' A missing file is created with one empty line, so later reads find an existing file.
        If Dir(FilePath) = "" Then
            FileNumber = FreeFile()
            FileOpen(FileNumber, FilePath, OpenMode.Output)
            PrintLine(FileNumber)
            FileClose(FileNumber)
        End If

    End Sub

    ''' <summary>
    ''' Définit le nom du fichier à traiter. Ce nom doit être sans la notion de chemin d'accès.
    ''' Le chemin utilisé est le répertoire de l'application.
    ''' </summary>
    ''' <param name="p_Name">Nom du fichier.</param>
    ''' <remarks></remarks>
    Public Sub SetFileName(ByRef p_Name As String)
        SetFilePath(Application.StartupPath & "\" & p_Name)
    End Sub

    ''' <summary>
    ''' Définit le fichier à traiter comme étant celui de l'application (%chemin de l'application%\%nom de l'applcation%.ini).
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetFileApplication()
        SetFileName(Application.ProductName & ".ini")
    End Sub


    ''' <summary>
    ''' Retourne le path du dossier %Application-Data%\%Company%\%Product%.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function Get_UserAppData_Path() As String

        Get_UserAppData_Path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.CompanyName)
        Get_UserAppData_Path = System.IO.Path.Combine(Get_UserAppData_Path, Application.ProductName)
        If Dir(Get_UserAppData_Path, FileAttribute.Directory) = "" Then MkDir(Get_UserAppData_Path)

    End Function
    ''' <summary>
    ''' Définit le nom du fichier à traiter. Ce nom doit être sans la notion de chemin d'accès.
    ''' Le chemin utilisé est le répertoire %Application-Data%\%Company%\%Product%.
    ''' </summary>
    ''' <param name="p_FileName">Nom du fichier.</param>
    ''' <remarks></remarks>
    Public Sub Set_UserAppData_FileName(ByRef p_FileName As String)

        Dim w_Path As String
        w_Path = Get_UserAppData_Path()
        w_Path = System.IO.Path.Combine(w_Path, p_FileName)
        SetFilePath(w_Path)

    End Sub
    ''' <summary>
    ''' Définit le fichier de configuration de l'application pour %Application-Data%\%Company%\%Product%.
    ''' Le fichier est %Application-Data%\%Company%\%Product%\%Product%.cfg
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Set_UserAppData_Application()
        Set_UserAppData_FileName(Application.ProductName & ".cfg")
    End Sub

    ''' <summary>
    ''' Retourne le path du dossier %Common-Application-Data%\%Company%\%Product%.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function Get_CommonAppData_Path() As String

        Get_CommonAppData_Path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), Application.CompanyName)
        Get_CommonAppData_Path = System.IO.Path.Combine(Get_CommonAppData_Path, Application.ProductName)
        If Dir(Get_CommonAppData_Path, FileAttribute.Directory) = "" Then MkDir(Get_CommonAppData_Path)

    End Function

    ''' <summary>
    ''' Charge l'ensemble du contenu d'une section de fichier dans un buffer.
    ''' </summary>
    ''' <param name="p_Section">Nom de la section à charger.</param>
    ''' <returns>True si la section a pu être chargée.</returns>
    ''' <remarks></remarks>
    Public Function LoadSection(ByRef p_Section As String) As Boolean

        Dim w_Mess As String
        Dim w_Line As String
        Dim w_Index As Short

        If FilePath = "" Then Return False

        ' The trimmed line must equal "[name]" exactly. "[ name ]" does not match.
        w_Line = "[" & p_Section & "]"
        w_Index = -1
        ReDim v_Section(-1)
        v_Tampon = ""
        FileError = 0
        FileDescription = ""

        Try
            '--- Chercher la ligne de la section
            FileNumber = FreeFile()
            FileOpen(FileNumber, FilePath, OpenMode.Input)
            FileEnreg = 0
            Do While Not (EOF(FileNumber) Or v_Tampon = w_Line)
                fm_Lire_1_ligne()
            Loop
            ' If the header is the last line, EOF is true but v_Tampon equals the header. That
            ' case falls to the Else branch and returns True with an empty section.
            If EOF(FileNumber) AndAlso v_Tampon <> w_Line Then

                FileClose(FileNumber)
                Return False

            Else

                '--- Charger les lignes de données de cette section
                Do While Not EOF(FileNumber)
                    fm_Lire_1_ligne()
                    ' Loading stops at the next line starting with "[". Blank lines are
                    ' skipped, but lines starting with ";" are kept as data.
                    If v_Tampon.StartsWith("[") Then
                        Exit Do
                    ElseIf v_Tampon.Length > 0 Then
                        ' w_Index is a Short, so a section holds at most 32767 lines.
                        w_Index = w_Index + 1
                        ReDim Preserve v_Section(w_Index)
                        v_Section(w_Index) = v_Tampon
                    End If
                Loop
                FileClose(FileNumber)

                Return True

            End If

        Catch
            ' FileError is cleared at the start of each load, so the message shows the error
            ' of this load.
            If FileError = 0 Then
                FileError = Err.Number
                FileDescription = Err.Description
            End If
            FileClose(FileNumber)
            w_Mess = v_Local.GetText("_#0122", "Impossible de lire %1", FilePath & vbCrLf)
            ' FileEnreg is the number of lines read when the failure occurred.
            If FileEnreg > 0 Then w_Mess &= v_Local.GetText("_#0123", "Enregistrement %1", FileEnreg & vbCrLf)
            w_Mess &= "[" & FileError & "] " & FileDescription
            MsgBox(w_Mess, MsgBoxStyle.Exclamation, v_Local.GetText("_#0124", "Erreur fichier %1", FilePath))
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Calcule l'index de la première ligne de la section chargée, dont les zones sont également décomposées.
    ''' Les valeurs des zones sont accessibles par la propriété Zone(Index As Short)
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetFirstSectionLine() As Boolean

        ReDim v_Zone(-1)
        v_SectionLine = -1

        ' UBound is checked first, so an empty section returns False with v_Zone empty and
        ' Zone returning "".
        Return (UBound(v_Section) > -1 AndAlso GetNextSectionLine())

    End Function
    ''' <summary>
    ''' Calcule l'index de la ligne suivante de la section chargée, dont les zones sont également décomposées.
    ''' Les valeurs des zones sont accessibles par la propriété Zone(Index As Short)
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetNextSectionLine() As Boolean

        If v_SectionLine < UBound(v_Section) Then
            v_SectionLine = v_SectionLine + 1
            ' Splits on the single separator character. "A|B||C" gives zones 0 to 3 as "A",
            ' "B", "", "C".
            v_Zone = v_Section(v_SectionLine).Split(CChar(v_Separator))
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Charge dans le buffer Tampon, et retourne la première ligne du fichier, correspondant logiquement
    ''' au contenu d'un cookies.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReadOneShot() As String

        If FilePath = "" Then Return ""

        Try
            FileNumber = FreeFile()
            FileOpen(FileNumber, FilePath, OpenMode.Input)
            FileEnreg = 0
            ' An empty or missing file makes FileOpen or LineInput throw, and the Catch turns
            ' that into "".
            fm_Lire_1_ligne()
        Catch
            v_Tampon = ""
        Finally
            FileClose(FileNumber)
        End Try

        ' Removes double quotes at both ends, so a quoted abc returns abc.
        Return v_Tampon.Trim(Chr(34))

    End Function

    ''' <summary>
    ''' Ecrit p_String dans le fichier
    ''' </summary>
    ''' <param name="p_Chaine">Chaine de caractères à inscrire dans le fichier.</param>
    ''' <remarks>Attention, toutes les données du fichier sont supprimées avant l'inscription de la chaine.</remarks>
    Public Sub WriteOneShot(ByRef p_Chaine As String)

        Dim w_Mess As String

        If FilePath = "" Then Exit Sub

        Try
            FileNumber = FreeFile()
            ' Output mode truncates the file, so afterwards it holds only p_Chaine.
            FileOpen(FileNumber, FilePath, OpenMode.Output)
            FileEnreg = 0
            v_Tampon = p_Chaine
            fm_Ecrire_1_ligne()
        Catch
            FileError = Err.Number
            FileDescription = Err.Description
            w_Mess = v_Local.GetText("_#0125", "Impossible d'écrire dans %1", FilePath & vbCrLf)
            w_Mess &= "[" & FileError & "] " & FileDescription
            MsgBox(w_Mess, MsgBoxStyle.Exclamation, v_Local.GetText("_#0124", "Erreur fichier %1", FilePath))
        Finally
            FileClose(FileNumber)
        End Try

    End Sub

    ''' <summary>
    ''' Lire dans le fichier la valeur de la clé p_Key de l'Api p_section
    ''' </summary>
    ''' <param name="p_Section">Nom de la section correspondant à lire.</param>
    ''' <param name="p_Key">Nom de la clé ou la variable à lire.</param>
    ''' <param name="p_ValeurDefaut">Valeur à retourner s'il n'y a aucune valeur dans la variable concernée.</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReadKey(ByRef p_Section As String, ByRef p_Key As String, Optional ByVal p_ValeurDefaut As String = "") As String

        Dim w_Api As String = ""
        Dim w_KeyValue As String
        Dim w_KeyLength As Integer = 0

        If FilePath = "" Then Return ""

        ' The buffer is pre-filled with spaces so the API has room to write. Only the first
        ' w_KeyLength characters are kept.
        w_KeyValue = Space(v_TailleValeur)
        Try
            w_KeyLength = GetPrivateProfileString(p_Section, p_Key, w_Api, w_KeyValue, v_TailleValeur, FilePath)
        Catch ex As DllNotFoundException
            w_KeyValue = fm_Profil(p_Section, p_Key, Nothing, False)
            w_KeyLength = w_KeyValue.Length
        End Try
        ' A missing key and a key with an empty value both return 0 and yield p_ValeurDefaut.
        If w_KeyLength = 0 Then
            Return p_ValeurDefaut
        Else
            Return w_KeyValue.Substring(0, w_KeyLength)
        End If

    End Function

    ''' <summary>
    ''' Ecrire dans le fichier la valeur de la clé p_Key de l'Api p_section
    ''' </summary>
    ''' <param name="p_Section">Nom de la section à modifier ou de créer dans le fichier.</param>
    ''' <param name="p_Key">Nom de la clé où inscrire la valeur p_Valeur.</param>
    ''' <param name="p_Valeur">Valeur à inscrire dans la clé.</param>
    ''' <remarks></remarks>
    Public Sub WriteKey(ByRef p_Section As String, ByRef p_Key As String, ByRef p_Valeur As String)

        Dim w_Ret As Integer

        If FilePath = "" Then Exit Sub

        ' The API return code is not checked, so a failed write is silent.
        Try
            w_Ret = WritePrivateProfileString(p_Section, p_Key, p_Valeur, FilePath)
        Catch ex As DllNotFoundException
            fm_Profil(p_Section, p_Key, p_Valeur, True)
        End Try

    End Sub

    ''' <summary>
    ''' Supprime la clé dans le fichier
    ''' </summary>
    ''' <param name="p_Section">Nom de la section à contenant la clé p_Key.</param>
    ''' <param name="p_Key">Nom de la clé devant êrte supprimée.</param>
    ''' <remarks></remarks>
    Public Sub DeleteKey(ByRef p_Section As String, ByRef p_Key As String)

        Dim w_Ret As Integer

        If FilePath = "" Then Exit Sub

        ' A Nothing value makes the profile API remove the key.
        Try
            w_Ret = WritePrivateProfileString(p_Section, p_Key, Nothing, FilePath)
        Catch ex As DllNotFoundException
            fm_Profil(p_Section, p_Key, Nothing, True)
        End Try

    End Sub

    ''' <summary>
    ''' Supprime la section dans le fichier
    ''' </summary>
    ''' <param name="p_Section">Nom de la section à supprimer.</param>
    ''' <remarks></remarks>
    Public Sub DeleteSection(ByRef p_Section As String)

        Dim w_Ret As Integer

        If FilePath = "" Then Exit Sub

        ' A Nothing key makes the profile API remove the whole section with all its keys.
        Try
            w_Ret = WritePrivateProfileString(p_Section, Nothing, Nothing, FilePath)
        Catch ex As DllNotFoundException
            fm_Profil(p_Section, Nothing, Nothing, True)
        End Try

    End Sub

    ''' <summary>
    ''' The profile API's work where Kernel32 is missing: "[section]" lines followed by their
    ''' "key=value" lines, names compared without case. Reading returns the value or "";
    ''' writing a Nothing value removes the key, a Nothing key the whole section.
    ''' </summary>
    Private Function fm_Profil(ByVal p_Section As String, ByVal p_Key As String, ByVal p_Valeur As String, ByVal p_Ecrire As Boolean) As String
        Dim w_Lignes As New List(Of String)
        ' Removing from a file that does not exist leaves it missing.
        If p_Ecrire AndAlso (p_Key Is Nothing OrElse p_Valeur Is Nothing) AndAlso Not File.Exists(FilePath) Then Return ""
        If File.Exists(FilePath) Then w_Lignes.AddRange(File.ReadAllLines(FilePath, System.Text.Encoding.Default))
        Dim w_Debut As Integer = w_Lignes.FindIndex(Function(l) String.Compare(l.Trim, "[" & p_Section & "]", True) = 0)
        Dim w_Fin As Integer = If(w_Debut >= 0, w_Lignes.FindIndex(w_Debut + 1, Function(l) l.Trim.StartsWith("[")), -1)
        If w_Fin < 0 Then w_Fin = w_Lignes.Count
        Dim w_Ligne As Integer = -1
        If w_Debut >= 0 AndAlso p_Key IsNot Nothing Then w_Ligne = w_Lignes.FindIndex(w_Debut + 1, w_Fin - w_Debut - 1, Function(l) l.Contains("=") AndAlso String.Compare(l.Substring(0, l.IndexOf("=")).Trim, p_Key, True) = 0)
        If Not p_Ecrire Then Return If(w_Ligne < 0, "", w_Lignes(w_Ligne).Substring(w_Lignes(w_Ligne).IndexOf("=") + 1).Trim)

        If p_Key Is Nothing Then
            If w_Debut >= 0 Then w_Lignes.RemoveRange(w_Debut, w_Fin - w_Debut)
        ElseIf p_Valeur Is Nothing Then
            If w_Ligne >= 0 Then w_Lignes.RemoveAt(w_Ligne)
        ElseIf w_Ligne >= 0 Then
            w_Lignes(w_Ligne) = p_Key & "=" & p_Valeur
        ElseIf w_Debut >= 0 Then
            w_Lignes.Insert(w_Fin, p_Key & "=" & p_Valeur)
        Else
            w_Lignes.Add("[" & p_Section & "]")
            w_Lignes.Add(p_Key & "=" & p_Valeur)
        End If
        File.WriteAllLines(FilePath, w_Lignes, System.Text.Encoding.Default)
        Return ""
    End Function

    Private Sub fm_Lire_1_ligne()
        FileEnreg = FileEnreg + 1
        ' Lines are trimmed, and the "[" test and the header comparison in LoadSection rely on
        ' that.
        v_Tampon = LineInput(FileNumber)
        v_Tampon = v_Tampon.Trim
    End Sub

    Private Sub fm_Ecrire_1_ligne()
        FileEnreg = FileEnreg + 1
        PrintLine(FileNumber, v_Tampon)
    End Sub

    ''' <summary>
    ''' Valeur de la zone de la ligne de la section d'index Index.
    ''' </summary>
    ''' <param name="Index">Index de la zone du tableau v_Zone().</param>
    ''' <value></value>
    ''' <returns>String</returns>
    Default Public ReadOnly Property Zone(ByVal Index As Short) As String
        Get
            ' Indexes past the last zone give "" instead of throwing, so lines with fewer
            ' zones can be read with fixed indexes.
            If Index <= UBound(v_Zone) Then
                Return v_Zone(Index)
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Définit un caractère pour séparer les zones du tableau v_Zone().
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Property Separator() As String
        Get
            Return v_Separator
        End Get
        Set(ByVal value As String)
            ' Only the first character is kept, so "||" becomes "|". An empty or Nothing value
            ' throws.
            v_Separator = value(0)
        End Set
    End Property
    ''' <summary>
    ''' Nombre de ligne dans la section chargée.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Short</returns>
    Public ReadOnly Property SectionCount() As Short
        Get
            SectionCount = UBound(v_Section) + 1
        End Get
    End Property

End Class
