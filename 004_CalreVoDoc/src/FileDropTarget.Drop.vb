Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Friend Class FileDropTarget

    ''' <summary>
    ''' Occurs when the object being dragged is dropped on our drop target.
    ''' </summary>
    ''' <param name="pDataObj">Pointer to the interface for the source data object.</param>
    ''' <param name="grfKeyState">Current state of the SHIFT, CTRL, and ALT keys.</param>
    ''' <param name="pt">Current cursor coordinates in the drop target.</param>
    ''' <param name="pdwEffect">Effect of the drop operation.</param>
    ''' <returns>The return value can be one of the standard OLE return values.</returns>
    Private Function OleDrop(ByVal pDataObj As Object, ByVal grfKeyState As Integer, ByVal pt As Long, ByRef pdwEffect As Integer) As Integer Implements NativeMethods.IOleDropTarget.OleDrop
        Try
            Dim dataObject As NativeMethods.IOleDataObject = CType(pDataObj, NativeMethods.IOleDataObject)
            Dim resultHR As Long = &H80004005L

            If QueryGetFileDescriptorArray(dataObject) Then
                Dim filesDescriptor() As NativeMethods.FILEDESCRIPTOR = Me.GetFileDescriptorArray(dataObject)

                If Not filesDescriptor Is Nothing AndAlso filesDescriptor.Length <> 0 Then
                    'each described file is handed on as a stream or a storage
                    resultHR = CopyFileContents(dataObject, filesDescriptor)
                Else
                    'nothing declared in the FileGroupDescriptor : the first file is in CFSTR_FILECONTENTS
                    resultHR = SaveToFile(dataObject, NativeMethods.ShellClipboardFormats.CFSTR_FILECONTENTS, 0, GetFilename(dataObject))
                End If
            End If

            If NativeMethods.Failed(resultHR) Then Me.cachedEffect = DragDropEffects.None
            pdwEffect = Me.cachedEffect
            Me.cachedEffect = DragDropEffects.None
            Me.owner.DragDrop()
            Return NativeMethods.S_OK
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Error in the OLE Drop.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Tells whether the data object offers a FileGroupDescriptor.
    ''' </summary>
    Private Function QueryGetFileDescriptorArray(ByVal dataObject As NativeMethods.IOleDataObject) As Boolean
        Dim fmtetc As NativeMethods.FORMATETC = GetFormatEtc(NativeMethods.ShellClipboardFormats.CFSTR_FILEDESCRIPTOR)

        Return dataObject.OleQueryGetData(fmtetc) = NativeMethods.S_OK
    End Function

    ''' <summary>
    ''' Reads the FileGroupDescriptor : a count followed by one FILEDESCRIPTOR for each file.
    ''' </summary>
    ''' <returns>The descriptors, or Nothing when the data object gives none.</returns>
    Private Function GetFileDescriptorArray(ByVal dataObject As NativeMethods.IOleDataObject) As NativeMethods.FILEDESCRIPTOR()
        Dim fmtetc As NativeMethods.FORMATETC = GetFormatEtc(NativeMethods.ShellClipboardFormats.CFSTR_FILEDESCRIPTOR)
        Dim stg As New NativeMethods.STGMEDIUM

        If NativeMethods.Failed(dataObject.OleGetData(fmtetc, stg)) Then Return Nothing

        Try
            Dim ptrGroup As IntPtr = NativeMethods.GlobalLock(stg.unionmember)
            Try
                Dim count As Integer = Marshal.ReadInt32(ptrGroup)
                Dim size As Integer = Marshal.SizeOf(GetType(NativeMethods.FILEDESCRIPTOR))
                Dim files(count - 1) As NativeMethods.FILEDESCRIPTOR

                For i As Integer = 0 To count - 1
                    files(i) = CType(Marshal.PtrToStructure(New IntPtr(ptrGroup.ToInt64 + 4 + i * size), GetType(NativeMethods.FILEDESCRIPTOR)), NativeMethods.FILEDESCRIPTOR)
                Next i
                Return files
            Finally
                NativeMethods.GlobalUnlock(stg.unionmember)
            End Try
        Finally
            NativeMethods.ReleaseStgMedium(stg)
        End Try
    End Function

    ''' <summary>
    ''' Reads the file name that the data object gives in CFSTR_FILENAME.
    ''' </summary>
    ''' <returns>The name, or an empty string when the data object gives none.</returns>
    Private Function GetFilename(ByVal dataObject As NativeMethods.IOleDataObject) As String
        Dim fmtetc As NativeMethods.FORMATETC = GetFormatEtc(NativeMethods.ShellClipboardFormats.CFSTR_FILENAME)
        Dim stg As New NativeMethods.STGMEDIUM

        If NativeMethods.Failed(dataObject.OleGetData(fmtetc, stg)) Then Return String.Empty

        Try
            Return Marshal.PtrToStringUni(NativeMethods.GlobalLock(stg.unionmember))
        Finally
            NativeMethods.GlobalUnlock(stg.unionmember)
            NativeMethods.ReleaseStgMedium(stg)
        End Try
    End Function

    ''' <summary>
    ''' FORMATETC asking for the whole content of a format in global memory.
    ''' </summary>
    Private Shared Function GetFormatEtc(ByVal cfFormat As DataFormats.Format) As NativeMethods.FORMATETC
        Dim fmtetc As New NativeMethods.FORMATETC

        fmtetc.cfFormat = CUShort(cfFormat.Id)
        fmtetc.dwAspect = NativeMethods.DVASPECT.CONTENT
        fmtetc.lindex = -1
        fmtetc.tymed = NativeMethods.TYMED.HGLOBAL
        Return fmtetc
    End Function

End Class
