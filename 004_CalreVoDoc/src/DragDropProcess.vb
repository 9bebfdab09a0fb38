Imports System.Windows.Forms
Imports Escape = System.Windows.Forms.Keys
Imports System
Imports COMIO = System.Runtime.InteropServices.ComTypes
Imports System.IO

''' <summary>
''' The whole file arrives as a byte array. frmDropZone re-raises it with this same signature.
''' </summary>
Public Delegate Sub DroppedByteArrayAvailableHandler(ByVal sender As Object, ByVal filename As String, ByVal bytes() As Byte)
Friend Delegate Sub FilenameDroppedHandler(ByVal sender As Object, ByVal filename As String)

Friend Interface IDropTargetControl
    Sub Activate()
    Sub DragEnter(ByVal filename As String)
    Sub DragLeave()
    Sub DragOver()
    Sub DragDrop()
    Sub DragDrop(ByVal p_chaine As String)
End Interface

''' <summary>
''' These handlers pass the dropped item as a COM storage or stream rather than as bytes.
''' </summary>
Friend Delegate Sub StorageDroppedHandler(ByVal sender As Object, ByVal filename As String, ByVal storage As NativeMethods.IStorage)
Friend Delegate Sub StreamDroppedHandler(ByVal sender As Object, ByVal filename As String, ByVal stream As NativeMethods.IStream)
