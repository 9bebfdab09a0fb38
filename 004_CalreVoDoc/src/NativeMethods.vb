Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>
''' Déclarations OLE et Shell utilisées par FileDropTarget et DragDropProcess (Windows seulement).
''' Les interfaces COM ne déclarent que les méthodes de leur table jusqu'à la dernière appelée.
''' </summary>
Friend NotInheritable Class NativeMethods

#Region "Const / HRESULT"

    ''' <summary>
    ''' Success value: OleDrop returns it, and QueryGetFileDescriptorArray treats only an exact
    ''' match from OleQueryGetData as the format being offered.
    ''' </summary>
    Public Const S_OK As Integer = 0

    ' Modes de StgCreateDocfile
    Public Const STGM_READWRITE As Integer = &H2
    ''' <summary>
    ''' These STGM flags are combined with Or for StgCreateDocfile; READWRITE Or SHARE_EXCLUSIVE Or
    ''' CREATE gives &amp;H1012, which creates the docfile or overwrites an existing one and opens
    ''' it for exclusive read and write.
    ''' </summary>
    Public Const STGM_SHARE_EXCLUSIVE As Integer = &H10
    Public Const STGM_CREATE As Integer = &H1000

    ''' <summary>
    ''' Vrai si le bit de sévérité est levé : vaut pour un HRESULT négatif comme pour &amp;H80004005L.
    ''' </summary>
    Public Shared Function Failed(ByVal p_hr As Long) As Boolean
        ' Tests bit 31 of a Long. &H80004005L is the positive Long 2147500037, yet it has bit 31
        ' set and so counts as a failure. A negative Integer HRESULT widened to Long is
        ' sign-extended and also keeps bit 31. S_OK (0) gives False.
        Return (p_hr And &H80000000L) <> 0
    End Function

#End Region

#Region "Enum / Structure"

    ''' <summary>
    ''' The values are bit flags, so a FORMATETC can accept several media Or-ed together.
    ''' GetFormatEtc asks only for HGLOBAL, which makes unionmember a global memory handle that the
    ''' drop code locks.
    ''' </summary>
    Public Enum TYMED As Integer
        NULL = 0
        HGLOBAL = 1
        FILE = 2
        ISTREAM = 4
        ISTORAGE = 8
        GDI = 16
        MFPICT = 32
        ENHMF = 64
    End Enum

    Public Enum DVASPECT As Integer
        CONTENT = 1
    End Enum

    Public Enum FILE_ATTRIBUTE As UInteger
        DIRECTORY = &H10UI
    End Enum

    ''' <summary>
    ''' Passed ByRef to native code, so the field order must stay as it is. Sequential layout aligns
    ''' ptd after the two-byte cfFormat.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure FORMATETC
        Public cfFormat As UShort
        Public ptd As IntPtr
        Public dwAspect As DVASPECT
        ''' <summary>
        ''' -1 asks for all of the data, which is the value GetFormatEtc sets.
        ''' </summary>
        Public lindex As Integer
        Public tymed As TYMED
    End Structure

    ''' <summary>
    ''' unionmember holds whichever handle or interface tymed names. ReleaseStgMedium frees it
    ''' according to tymed, or releases pUnkForRelease when that is set.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure STGMEDIUM
        Public tymed As TYMED
        Public unionmember As IntPtr
        Public pUnkForRelease As IntPtr
    End Structure

    ''' <summary>FILEDESCRIPTORW, un élément de CFSTR_FILEDESCRIPTOR.</summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure FILEDESCRIPTOR
        ''' <summary>
        ''' GetFileDescriptorArray reads element i at offset 4 + i * Marshal.SizeOf. These fields
        ''' marshal to 592 bytes, so the third descriptor starts at 4 + 2 * 592 = 1188, and any
        ''' change in layout shifts every element after the first.
        ''' </summary>
        Public dwFlags As UInt32
        Public clsid As Guid
        Public sizelcx As Integer
        Public sizelcy As Integer
        Public pointlx As Integer
        Public pointly As Integer
        Public dwFileAttributes As UInt32
        Public ftCreationTime As ComTypes.FILETIME
        Public ftLastAccessTime As ComTypes.FILETIME
        Public ftLastWriteTime As ComTypes.FILETIME
        ''' <summary>
        ''' The size is split into two halves: High * 2^32 + Low. For example, High 1 and Low 16
        ''' give 4294967312 bytes.
        ''' </summary>
        Public nFileSizeHigh As UInt32
        Public nFileSizeLow As UInt32
        ''' <summary>
        ''' With the Unicode charset, 260 characters reserve 520 bytes inline, and the string is
        ''' read up to its first null.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public cFileName As String
    End Structure

    ''' <summary>Formats du presse-papiers du Shell pour les fichiers virtuels (pièces jointes, messages).</summary>
    Public NotInheritable Class ShellClipboardFormats
        ''' <summary>
        ''' GetFormat registers the name on first use and returns its id, which GetFormatEtc narrows
        ''' to UShort. The W names are the Unicode variants that match FILEDESCRIPTOR's layout.
        ''' </summary>
        Public Shared ReadOnly CFSTR_FILEDESCRIPTOR As DataFormats.Format = DataFormats.GetFormat("FileGroupDescriptorW")
        Public Shared ReadOnly CFSTR_FILECONTENTS As DataFormats.Format = DataFormats.GetFormat("FileContents")
        Public Shared ReadOnly CFSTR_FILENAME As DataFormats.Format = DataFormats.GetFormat("FileNameW")
    End Class

#End Region

#Region "Interfaces COM"

    ''' <summary>
    ''' The methods must stay in vtable order. PreserveSig hands back raw HRESULTs instead of
    ''' raising exceptions.
    ''' </summary>
    <ComImport(), Guid("00000122-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IOleDropTarget
        <PreserveSig()> Function OleDragEnter(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pDataObj As Object, <[In]()> ByVal grfKeyState As Integer, <[In]()> ByVal pt As Long, <[In](), Out()> ByRef pdwEffect As Integer) As Integer
        <PreserveSig()> Function OleDragOver(<[In]()> ByVal grfKeyState As Integer, <[In]()> ByVal pt As Long, <[In](), Out()> ByRef pdwEffect As Integer) As Integer
        <PreserveSig()> Function OleDragLeave() As Integer
        <PreserveSig()> Function OleDrop(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pDataObj As Object, <[In]()> ByVal grfKeyState As Integer, <[In]()> ByVal pt As Long, <[In](), Out()> ByRef pdwEffect As Integer) As Integer
    End Interface

    ''' <summary>
    ''' With PreserveSig, a failure comes back as an Integer, which is what lets Failed and the S_OK
    ''' comparison test the results.
    ''' </summary>
    <ComImport(), Guid("0000010E-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IOleDataObject
        <PreserveSig()> Function OleGetData(<[In]()> ByRef pFormatetc As FORMATETC, <Out()> ByRef pMedium As STGMEDIUM) As Integer
        <PreserveSig()> Function OleGetDataHere(<[In]()> ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As Integer
        <PreserveSig()> Function OleQueryGetData(<[In]()> ByRef pFormatetc As FORMATETC) As Integer
    End Interface

    <ComImport(), Guid("0000000C-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IStream
        ''' <summary>
        ''' SizeParamIndex 1 tells the marshaller that cb is the number of bytes copied back into
        ''' pv.
        ''' </summary>
        <PreserveSig()> Function Read(<Out(), MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal pv() As Byte, ByVal cb As Integer, ByRef pcbRead As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Without PreserveSig, any failing HRESULT from these methods is raised as a COMException.
    ''' </summary>
    <ComImport(), Guid("0000000B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IStorage
        Sub CreateStream(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal grfMode As Integer, ByVal reserved1 As Integer, ByVal reserved2 As Integer, ByRef ppstm As IStream)
        Sub OpenStream(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal reserved1 As IntPtr, ByVal grfMode As Integer, ByVal reserved2 As Integer, ByRef ppstm As IStream)
        Sub CreateStorage(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal grfMode As Integer, ByVal reserved1 As Integer, ByVal reserved2 As Integer, ByRef ppstg As IStorage)
        Sub OpenStorage(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal pstgPriority As IStorage, ByVal grfMode As Integer, ByVal snbExclude As IntPtr, ByVal reserved As Integer, ByRef ppstg As IStorage)
        Sub CopyTo(ByVal ciidExclude As Integer, ByVal rgiidExclude As IntPtr, ByVal snbExclude As IntPtr, ByVal pstgDest As IStorage)
        Sub MoveElementTo(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal pstgDest As IStorage, <MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsNewName As String, ByVal grfFlags As Integer)
        Sub Commit(ByVal grfCommitFlags As Integer)
    End Interface

#End Region

#Region "API Win32"

    <DllImport("ole32.dll")> _
    Public Shared Sub ReleaseStgMedium(ByRef pmedium As STGMEDIUM)
    End Sub

    ''' <summary>
    ''' Registration needs OLE initialised on an STA thread; RevokeDragDrop undoes it for the same
    ''' window.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Public Shared Function RegisterDragDrop(ByVal hwnd As IntPtr, ByVal pDropTarget As IOleDropTarget) As Integer
    End Function

    <DllImport("ole32.dll")> _
    Public Shared Function RevokeDragDrop(ByVal hwnd As IntPtr) As Integer
    End Function

    <DllImport("ole32.dll", CharSet:=CharSet.Unicode)> _
    Public Shared Function StgCreateDocfile(ByVal pwcsName As String, ByVal grfMode As Integer, ByVal reserved As Integer, ByRef ppstgOpen As IStorage) As Integer
    End Function

    ''' <summary>
    ''' The returned pointer stays valid until GlobalUnlock. The drop code pairs each lock with an
    ''' unlock in a Finally block before releasing the medium.
    ''' </summary>
    <DllImport("kernel32.dll")> _
    Public Shared Function GlobalLock(ByVal hMem As IntPtr) As IntPtr
    End Function

    <DllImport("kernel32.dll")> _
    Public Shared Function GlobalUnlock(ByVal hMem As IntPtr) As Boolean
    End Function

#End Region

End Class
