Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports System.Windows.Forms.ControlStyles


Partial Friend Class FileDropTarget
    Implements NativeMethods.IOleDropTarget

    ''' <summary>
    ''' Gets or set the owner of the drop target object.
    ''' </summary>
    ''' <value>A value of type IDropTargetControl.</value>
    ''' <remarks>
    ''' Represent the owner of the drop target object.
    ''' </remarks>
    Private owner As IDropTargetControl

    ''' <summary>
    ''' Represents the current allowed drop effect.
    ''' </summary>
    ''' <remarks>
    ''' Represent the current allowed drop effect.
    ''' </remarks>
    Private cachedEffect As DragDropEffects

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="owner">The owner of the current object.</param>
    ''' <remarks>
    ''' Perform the initialization of the component.
    ''' </remarks>
    Public Sub New(ByVal owner As IDropTargetControl)
        Try
            'set the owner of the drop target
            Me.owner = owner
            'set the current effect to none
            cachedEffect = DragDropEffects.None
        Catch ex As Exception
            ' Any failure is rethrown with a fixed message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DragDropProcess : Unable to initialise object.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Occurs during OLE drag-and-drop operations when the object 
    ''' being dragged enters our drop target.
    ''' </summary>
    ''' <param name="pDataObj">Pointer to the interface for the source data object.</param>
    ''' <param name="grfKeyState">Current state of the SHIFT, CTRL, and ALT keys.</param>
    ''' <param name="pt">Current cursor coordinates in the drop target.</param>
    ''' <param name="pdwEffect">Effect of the drop operation.</param>
    ''' <returns>The return value can be one of the standard OLE return values.</returns>
    Private Function OleDragEnter(ByVal pDataObj As Object, ByVal grfKeyState As Integer, ByVal pt As Long, ByRef pdwEffect As Integer) As Integer Implements NativeMethods.IOleDropTarget.OleDragEnter
        ' The effect is reset to None first, so a data object without a file group descriptor is
        ' refused. Only objects that offer the descriptor format are given Copy.
        Try
            ' Note: In all of the Drag events in the following the pdwEffect variable
            ' represents the allowed effect of the drop. Initially this is what is 
            ' passed into the method, but you can set this value to change the 
            ' allowed effect.

            ' init
            Me.cachedEffect = DragDropEffects.None

            'test to see if we are dragging from the shell (windows explorer)
            Dim dataObject As NativeMethods.IOleDataObject = CType(pDataObj, NativeMethods.IOleDataObject)
            Dim currentFilename As String

            ' before calling the GetData Method, check to see if the data type is available
            If QueryGetFileDescriptorArray(dataObject) Then
                Dim filesDescriptor() As NativeMethods.FILEDESCRIPTOR

                ' get a copy of the FileGroupDescriptor
                filesDescriptor = Me.GetFileDescriptorArray(dataObject)
                'is the array empty
                If Not filesDescriptor Is Nothing AndAlso filesDescriptor.Length <> 0 Then
                    'get the first filename
                    Dim file As NativeMethods.FILEDESCRIPTOR = filesDescriptor(0)
                    ' Only the first descriptor is used here, so the owner hears about one file
                    ' even when several are dragged.
                    currentFilename = file.cFileName   'get the current filename

                    ' set the effect for copy
                    Me.cachedEffect = DragDropEffects.Copy
                    Me.owner.DragEnter(currentFilename)     'invoke the drag event again
                Else
                    'set the effect for copy
                    Me.cachedEffect = DragDropEffects.Copy

                    'sometimes nothing was declared in the FileGroupDescriptor
                    ' But in reality this data can be retrieved by using the CFSTR_FILECONTENTS
                    'retrieving the first file from the stream
                    Dim listOfFiles As String = GetFilename(dataObject)
                    Me.owner.DragEnter(listOfFiles)
                End If
            End If

            'set the out object with the real effect
            pdwEffect = Me.cachedEffect
            ' The effect the source offered is always replaced by the cached one. That same value
            ' is returned again on every DragOver until the drag leaves.
            Return NativeMethods.S_OK
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Error in the OLE Drag Enter.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Occurs during OLE drag-and-drop operations as the object being dragged continues
    ''' to move over our drop target.
    ''' </summary>
    ''' <param name="grfKeyState">Current state of the SHIFT, CTRL, and ALT keys.</param>
    ''' <param name="pt">Current cursor coordinates in the drop target.</param>
    ''' <param name="pdwEffect">Effect of the drop operation.</param>
    ''' <returns>The return value can be one of the standard OLE return values.</returns>
    Private Function OleDragOver(ByVal grfKeyState As Integer, ByVal pt As Long, ByRef pdwEffect As Integer) As Integer Implements NativeMethods.IOleDropTarget.OleDragOver
        ' Key state and cursor position are ignored here. The effect decided in DragEnter is
        ' repeated, so pressing Ctrl or Shift mid-drag does not change it.
        Try
            'set the effect
            pdwEffect = Me.cachedEffect
            'raise an event
            Me.owner.DragOver()
            Return NativeMethods.S_OK
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Error in the OLE Drag Over.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Occurs during OLE drag-and-drop operations when the object being dragged leaves our drop target.
    ''' </summary>
    ''' <returns>The return value can be one of the standard OLE return values.</returns>
    Private Function OleDragLeave() As Integer Implements NativeMethods.IOleDropTarget.OleDragLeave
        Try
            'reset the effect to none
            Me.cachedEffect = DragDropEffects.None
            'raise the event
            Me.owner.DragLeave()
            Return NativeMethods.S_OK
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Error in the OLE Drag Leave.", ex)
        End Try
    End Function

    ''' <summary>
    ''' This methods copies the file contents to a temp file or directly to the specified location.
    ''' </summary>
    ''' <param name="dataObject"> The OLE Object containing the file names </param>
    ''' <param name="files"> Array of FILEDESCRIPTORs. Each descriptor describes one file in the dataObject.</param>
    ''' <returns>S_OK if transfer was successful, otherwise E_FAIL.</returns>
    Private Function CopyFileContents(ByVal dataObject As NativeMethods.IOleDataObject, ByVal files() As NativeMethods.FILEDESCRIPTOR) As Long
        ' Returns E_FAIL when the array is empty or every entry is a directory. The loop stops at
        ' the first failed file: earlier files stay saved, later ones are not tried, and the
        ' result is the last file's HRESULT.
        Try
            ' initially set the result to E_FAIL in case file is empty
            ' we won't change resultHR to S_OK until we copy at least one file
            Dim resultHR As Long = &H80004005L
            ' hold the FileContents stream
            Dim stg As New NativeMethods.STGMEDIUM

            ' A Nothing array throws here and reaches the caller as the wrapped exception below.
            If files.Length > 0 Then

                For i As Integer = 0 To files.Length - 1
                    ' The loop index is passed on as lindex, so the descriptor order must match
                    ' the order of the file contents in the data object.
                    Dim filename As String = files(i).cFileName

                    ' if it's a directory skip it; otherwise, we've got a filename 
                    If (files(i).dwFileAttributes And CType(NativeMethods.FILE_ATTRIBUTE.DIRECTORY, UInt32)) <> CType(NativeMethods.FILE_ATTRIBUTE.DIRECTORY, UInt32) Then
                        ' this is a file so save the file attribute data to file.  
                        ' Note that SaveToFile returns HRESULT.
                        resultHR = SaveToFile(dataObject, NativeMethods.ShellClipboardFormats.CFSTR_FILECONTENTS, i, filename)

                        ' something bad happend, abort.
                        If NativeMethods.Failed(resultHR) Then
                            Exit For
                        End If
                    End If
                Next i

                NativeMethods.ReleaseStgMedium(stg)
            End If
            Return resultHR
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Unable to Copy the file contents.", ex)
        End Try
    End Function

    ''' <summary>
    ''' This method retrieves data from an OLE Data Object and passes it on to be saved to disk
    ''' </summary>
    ''' <param name="pdata">The IOLEDataObject Object to retreive data from</param>
    ''' <param name="cfFormat">The clipboard format to read ( try CFSTR_FILECONTENTS, CFSTR_FILEDESCRIPTOR)</param>
    ''' <param name="index">The data index to read (index 0 is the first file)</param>
    ''' <param name="filename">The target file to write the byte stream to</param>
    ''' <returns>An HRESULT which can be used by the caller to determine if the ole operation succeeded.</returns>
    Private Function SaveToFile(ByVal pdata As NativeMethods.IOleDataObject, ByVal cfFormat As DataFormats.Format, ByVal index As Integer, ByVal filename As String) As Long
        ' Asks the source for one file's contents and raises StreamDropped or StorageDropped with
        ' it. A failed GetData is returned as its HRESULT. A handler that throws gives E_FAIL
        ' instead.
        Try
            Dim resultHR As Long

            ' the file descriptor structure used to fetch data from the drop source
            Dim fmtetc As New NativeMethods.FORMATETC

            ' this structure ends up being passed back to us from pdata.GetData
            Dim stg As New NativeMethods.STGMEDIUM

            ' Set up the FORMATETC structure
            fmtetc.cfFormat = CUShort(cfFormat.Id)
            ' CONTENT aspect together with lindex selects the data of file number index, e.g.
            ' index 2 is the third file.
            fmtetc.dwAspect = NativeMethods.DVASPECT.CONTENT
            fmtetc.lindex = index
            ' Three media are accepted, so the source chooses which one to fill. stg.tymed below
            ' tells which one it chose.
            fmtetc.tymed = NativeMethods.TYMED.HGLOBAL Or NativeMethods.TYMED.ISTORAGE Or NativeMethods.TYMED.ISTREAM

            'retrieve the data
            resultHR = pdata.OleGetData(fmtetc, stg)

            ' GetData failed, so nothing was filled in stg and there is nothing to release.
            If NativeMethods.Failed(resultHR) Then
                Return resultHR
            End If

            'save the data
            Try
                ' Only stream and storage media reach the owner. Every other medium is accepted
                ' without any action and then released below.
                Select Case stg.tymed
                    Case NativeMethods.TYMED.HGLOBAL
                    Case NativeMethods.TYMED.FILE
                        '(we do not handle file)
                    Case NativeMethods.TYMED.ISTREAM
                        'the file contents are saved to the HD using an IStream.
                        SaveStreamToStream(filename, CType(System.Runtime.InteropServices.Marshal.GetTypedObjectForIUnknown(stg.unionmember, GetType(NativeMethods.IStream)), NativeMethods.IStream))
                    Case NativeMethods.TYMED.ISTORAGE
                        'the file contents are saved to the HD using storage.
                        SaveStorageToStream(filename, CType(System.Runtime.InteropServices.Marshal.GetTypedObjectForIUnknown(stg.unionmember, GetType(NativeMethods.IStorage)), NativeMethods.IStorage))
                    Case NativeMethods.TYMED.GDI
                    Case NativeMethods.TYMED.MFPICT
                    Case NativeMethods.TYMED.ENHMF
                    Case NativeMethods.TYMED.NULL
                    Case Else

                End Select
            Catch
                ' Any exception from the handlers is turned into E_FAIL. This lets the medium
                ' still be released and CopyFileContents stop at this file.
                resultHR = &H80004005L
            End Try

            ' Handlers run before this release, so they should finish reading the stream or
            ' storage during the event.
            NativeMethods.ReleaseStgMedium(stg)
            Return resultHR
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Unable to save to file.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Event raised by the component when a file is dropped by the user
    ''' with some storage information.
    ''' </summary>
    ''' <param name="target">The current object instance of the drop.</param>
    ''' <param name="fileName">The name of the file dropped.</param>
    ''' <param name="storage">The type of storage used for the data.</param>
    ''' <remarks>
    '''  Event raised by the component when a file is dropped by the user
    '''  with some storage information.
    ''' </remarks>
    Public Event StorageDropped As StorageDroppedHandler

    ''' <summary>
    ''' Event raised by the component when a file is dropped by the user
    ''' with a stream information.
    ''' </summary>
    ''' <param name="target">The current object instance of the drop.</param>
    ''' <param name="fileName">The name of the file dropped.</param>
    ''' <param name="storage">The type of stream used for the data.</param>
    Public Event StreamDropped As StreamDroppedHandler

    ''' <summary>
    ''' Event raised by the component when the filename is dropped 
    ''' by the user.
    ''' </summary>
    ''' <param name="target">The current object instance of the drop.</param>
    ''' <param name="fileName">The name of the file dropped.</param>
    Public Event FilenameDropped As FilenameDroppedHandler


    ''' <summary>
    ''' Perfoms the operation of extracting the file from the stream 
    ''' and save it into the location specified (else the current location).
    ''' </summary>
    ''' <param name="filename">The name of the file that will write the stream.</param>
    Public Sub SaveFilename(ByVal filename As String)
        ' The event is raised synchronously, so this returns only after every handler has
        ' finished. A handler exception is rethrown wrapped.
        Try
            ' Trigger the event
            RaiseEvent FilenameDropped(Me, filename)
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Unable to Raise event FilenameDropped.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Perfoms the operation of extracting the file from the stream 
    ''' and save it into the location specified (else the current location).
    ''' </summary>
    ''' <param name="filename">The name of the file that will write the stream.</param>
    ''' <param name="stream">The stream that contains the file's datas</param>
    Public Sub SaveStreamToStream(ByVal filename As String, ByVal stream As NativeMethods.IStream)
        Try
            ' Trigger the event
            RaiseEvent StreamDropped(Me, filename, stream)
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Unable to Raise event StreamDropped.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Perfoms the operation of extracting the file from storage 
    ''' and save it into the location specified (else the current location).
    ''' </summary>
    ''' <param name="filename">The name of the file that will write the stream.</param>
    ''' <param name="storage">The storage that contains the file's datas</param>
    Public Sub SaveStorageToStream(ByVal filename As String, ByVal storage As NativeMethods.IStorage)
        Try
            ' Trigger the event 
            RaiseEvent StorageDropped(Me, filename, storage)
        Catch ex As Exception
            Throw New Exception("DragDropProcess : Unable to Raise event StorageDropped.", ex)
        End Try
    End Sub

End Class
