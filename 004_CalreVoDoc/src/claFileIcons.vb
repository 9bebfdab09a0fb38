' Keeps a 16-pixel and a 32-pixel ImageList, filled at construction with embedded resource icons
' under short keys such as "pdf" or "zip". It turns a file extension into the index of its icon in
' either list. A lookup first folds related extensions onto one key, then asks the list for that
' key's index, and falls back to the "?" key. A private helper can also ask shell32 for the icon
' the system associates with a path, in small or large size.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Public Class claFileIcons

#Region "API Win32"

    ''' <summary>
    ''' Managed layout of the shell's file-info record; the two strings are marshaled as fixed
    ''' inline character buffers of 260 and 80, so Marshal.SizeOf accounts for them.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr ' : icon
        Public iIcon As Integer ' : icoIndex system ImageList
        Public dwAttributes As Integer ' SFGAO_ flags
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Fills the passed record for the given path according to uFlags; the icon handle comes back
    ''' in the hIcon field.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo _
    Lib "shell32.dll" _
    (ByVal pszPath As String, _
    ByVal dwFileAttributes As Integer, _
    ByRef psfi As SHFILEINFO, _
    ByVal cbFileInfo As Integer, _
    ByVal uFlags As Integer) _
    As IntPtr

    ' desired flag values : binary OR of the values :
    Private Const SH_ICON As Integer = &H100
    ''' <summary>
    ''' Size flags are ORed with SH_ICON: small gives &amp;H101, while large is zero, so SH_ICON
    ''' alone already asks for the large icon.
    ''' </summary>
    Private Const SH_SMALLICON As Integer = &H1
    Private Const SH_LARGEICON As Integer = &H0

#End Region

#Region "Field / property"

    ''' <summary>
    ''' Both lists are created with the instance and filled by the constructor; a list assigned
    ''' later through the setters is used as given, and if it has no "?" key the lookups can return
    ''' -1.
    ''' </summary>
    Private _SmallImageList As ImageList = New ImageList
    Private _LargeImageList As ImageList = New ImageList

    Public Property SmallImageList() As ImageList
        Get
            Return _SmallImageList
        End Get

        Set(ByVal value As ImageList)
            _SmallImageList = value
        End Set
    End Property

    Public Property LargeImageList() As ImageList
        Get
            Return _LargeImageList
        End Get

        Set(ByVal value As ImageList)
            _LargeImageList = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Image sizes are set before any image is added, so each resource icon is stored at 16 or 32
    ''' pixels.
    ''' </summary>
    Public Sub New()
        ' inits les listes d'image
        _SmallImageList.ImageSize = New Size(16, 16)
        _LargeImageList.ImageSize = New Size(32, 32)
        ' charge les images
        f_Fill_ImageList()
    End Sub

    ''' <summary>
    ''' Both lists receive the same thirteen keys in the same order, so a key has the same index in
    ''' each; "?" is index 0 and "png" is index 3.
    ''' </summary>
    Private Sub f_Fill_ImageList()
        Dim icoSmallImageList, icoLargeImageList As ImageList.ImageCollection

        icoSmallImageList = _SmallImageList.Images
        icoSmallImageList.Add("?", My.Resources.resImages.document_16)
        icoSmallImageList.Add("xls", My.Resources.resImages.excel_16)
        icoSmallImageList.Add("htm", My.Resources.resImages.html_16)
        icoSmallImageList.Add("png", My.Resources.resImages.image_16)
        icoSmallImageList.Add("msg", My.Resources.resImages.message_16)
        icoSmallImageList.Add("ods", My.Resources.resImages.openoffice_calc_16)
        icoSmallImageList.Add("odt", My.Resources.resImages.openoffice_write_16)
        icoSmallImageList.Add("pdf", My.Resources.resImages.pdf_16)
        icoSmallImageList.Add("ppt", My.Resources.resImages.powerpoint_16)
        icoSmallImageList.Add("txt", My.Resources.resImages.texte_16)
        icoSmallImageList.Add("doc", My.Resources.resImages.word_16)
        icoSmallImageList.Add("xml", My.Resources.resImages.xml_16)
        icoSmallImageList.Add("zip", My.Resources.resImages.zip_16)
        icoSmallImageList = Nothing

        icoLargeImageList = _LargeImageList.Images
        icoLargeImageList.Add("?", My.Resources.resImages.document_32)
        icoLargeImageList.Add("xls", My.Resources.resImages.Excel_32)
        icoLargeImageList.Add("htm", My.Resources.resImages.html_32)
        icoLargeImageList.Add("png", My.Resources.resImages.image_32)
        icoLargeImageList.Add("msg", My.Resources.resImages.message_32)
        icoLargeImageList.Add("ods", My.Resources.resImages.openoffice_calc_32)
        icoLargeImageList.Add("odt", My.Resources.resImages.openoffice_write_32)
        icoLargeImageList.Add("pdf", My.Resources.resImages.pdf_32)
        icoLargeImageList.Add("ppt", My.Resources.resImages.powerpoint_32)
        icoLargeImageList.Add("txt", My.Resources.resImages.texte_32)
        icoLargeImageList.Add("doc", My.Resources.resImages.word_32)
        icoLargeImageList.Add("xml", My.Resources.resImages.xml_32)
        icoLargeImageList.Add("zip", My.Resources.resImages.zip_32)
        icoLargeImageList = Nothing
    End Sub

    ''' <summary>ConvertExtension_To_Key</summary>
    Private Function f_Convert_Extension_To_Key(ByVal p_Extension As String) As String
        ' Extensions are expected without the leading dot: "jpeg" becomes "png", but ".jpeg" falls
        ' to "?". Several image, Word, web and archive extensions share one key, and anything
        ' unlisted maps to "?".
        Select Case p_Extension
            Case "msg"
                Return "msg"

            Case "png", "jpg", "jpeg", "bmp", "gif", "tiff"
                Return "png"

            Case "pdf"
                Return "pdf"

            Case "txt"
                Return "txt"

            Case "doc", "docx"
                Return "doc"

            Case "ods"
                Return "ods"

            Case "odt"
                Return "odt"

            Case "ppt"
                Return "ppt"

            Case "xls"
                Return "xls"

            Case "htm", "html"
                Return "htm"

            Case "xml"
                Return "xml"

            Case "zip", "gzip", "rar", "tar", "arj", "7z", "gz"
                Return "zip"

            Case Else
                Return "?"
        End Select
    End Function

    ''' <summary>Retourne l'index de l'image dans listiew associé à l'extension</summary>
    Public Function GetIndexOfSmallImage(ByVal p_Extension As String) As Integer
        Dim Key As String

        Key = f_Convert_Extension_To_Key(p_Extension)
        GetIndexOfSmallImage = _SmallImageList.Images.IndexOfKey(Key)
        If GetIndexOfSmallImage = -1 Then GetIndexOfSmallImage = _SmallImageList.Images.IndexOfKey("?")
    End Function

    ''' <summary>Retourne l'index de l'image dans listiew associé à l'extension</summary>
    Public Function GetIndexOfLargeImage(ByVal p_Extension As String) As Integer
        Dim Key As String

        Key = f_Convert_Extension_To_Key(p_Extension)
        GetIndexOfLargeImage = _LargeImageList.Images.IndexOfKey(Key)
        If GetIndexOfLargeImage = -1 Then GetIndexOfLargeImage = _LargeImageList.Images.IndexOfKey("?")
    End Function

    ''' <summary>
    ''' A size of 1 asks for the small icon and any other value for the large one; the result wraps
    ''' the handle the shell placed in res.hIcon.
    ''' </summary>
    Private Function f_Extract_Icon(ByVal p_Path As String, ByVal p_Size As Integer) As Icon
        Dim res As SHFILEINFO
        Dim H As IntPtr

        If p_Size = 1 Then
            H = SHGetFileInfo(p_Path, 0, res, Runtime.InteropServices.Marshal.SizeOf(res), SH_ICON Or SH_SMALLICON)
        Else
            H = SHGetFileInfo(p_Path, 0, res, Runtime.InteropServices.Marshal.SizeOf(res), SH_ICON)
        End If
        f_Extract_Icon = System.Drawing.Icon.FromHandle(res.hIcon)
    End Function

End Class
