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

''' <summary>
''' Takes the files dropped on a control and raises each one as a byte array. Under Windows an OLE
''' drop target takes the files that the source hands as streams or storages (mail items,
''' attachments); elsewhere the control's own drag-and-drop events take the dropped file names.
''' </summary>
Public Class DragDropProcess
    Implements IDropTargetControl

    Private WithEvents _oControl As Control
    Private WithEvents _oDropTarget As FileDropTarget

    Public Event DroppedByteArrayAvailable As DroppedByteArrayAvailableHandler

    Public Sub New(ByVal p_Control As Control)
        _oControl = p_Control
        _oDropTarget = New FileDropTarget(Me)
        _oControl.AllowDrop = True
        If _oControl.IsHandleCreated Then f_Enregistrer_Cible_OLE()
    End Sub

#Region "Cible OLE (Windows)"

    ''' <summary>OLE (ole32) n'existe que sous Windows.</summary>
    Private Shared Function f_OLE_Disponible() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT
    End Function

    ''' <summary>Remplace la cible que Windows Forms enregistre pour AllowDrop.</summary>
    Private Sub f_Enregistrer_Cible_OLE()
        If Not f_OLE_Disponible() Then Return
        NativeMethods.RevokeDragDrop(_oControl.Handle)
        NativeMethods.RegisterDragDrop(_oControl.Handle, _oDropTarget)
    End Sub

    Private Sub _oControl_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles _oControl.HandleCreated
        f_Enregistrer_Cible_OLE()
    End Sub

    Private Sub _oControl_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles _oControl.HandleDestroyed
        If f_OLE_Disponible() Then NativeMethods.RevokeDragDrop(_oControl.Handle)
    End Sub

#End Region

#Region "Glisser-Déposer du contrôle (fichiers)"

    Private Sub _oControl_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles _oControl.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub _oControl_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles _oControl.DragDrop
        Dim fichiers() As String = TryCast(e.Data.GetData(DataFormats.FileDrop), String())

        If fichiers Is Nothing Then Return
        For Each fichier As String In fichiers
            f_DragDrop_Fichier(fichier)
        Next
        f_DragDrop()
    End Sub

#End Region

#Region "IDropTargetControl"

    ''' <summary>Active la fenêtre du contrôle.</summary>
    Private Sub f_Activate() Implements IDropTargetControl.Activate
        Dim frm As Form = _oControl.FindForm()

        If Not frm Is Nothing Then frm.Activate()
    End Sub

    Private Sub f_DragEnter(ByVal filename As String) Implements IDropTargetControl.DragEnter
        'rien à afficher pendant le glisser
    End Sub

    Private Sub f_DragLeave() Implements IDropTargetControl.DragLeave
    End Sub

    Private Sub f_DragOver() Implements IDropTargetControl.DragOver
    End Sub

    ''' <summary>Fin du dépôt : la fenêtre prend la main pour afficher le résultat.</summary>
    Private Sub f_DragDrop() Implements IDropTargetControl.DragDrop
        f_Activate()
    End Sub

    ''' <summary>Un fichier déposé par son chemin.</summary>
    Private Sub f_DragDrop_Fichier(ByVal p_chaine As String) Implements IDropTargetControl.DragDrop
        _oDropTarget.SaveFilename(p_chaine)
    End Sub

#End Region

#Region "Fichiers déposés"

    Private Sub _oDropTarget_FilenameDropped(ByVal sender As Object, ByVal filename As String) Handles _oDropTarget.FilenameDropped
        'comme CopyFileContents, les répertoires sont ignorés
        If Directory.Exists(filename) Then Return
        RaiseEvent DroppedByteArrayAvailable(Me, filename, File.ReadAllBytes(filename))
    End Sub

    Private Sub _oDropTarget_StreamDropped(ByVal sender As Object, ByVal filename As String, ByVal stream As NativeMethods.IStream) Handles _oDropTarget.StreamDropped
        Dim buffer(8191) As Byte
        Dim count As Integer

        Using stmDonnees As New MemoryStream
            Do
                count = 0
                stream.Read(buffer, buffer.Length, count)
                stmDonnees.Write(buffer, 0, count)
            Loop While count > 0
            RaiseEvent DroppedByteArrayAvailable(Me, filename, stmDonnees.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Un élément structuré (message Outlook) : copié dans un fichier composé temporaire dont les
    ''' octets sont remontés.
    ''' </summary>
    Private Sub _oDropTarget_StorageDropped(ByVal sender As Object, ByVal filename As String, ByVal storage As NativeMethods.IStorage) Handles _oDropTarget.StorageDropped
        Dim strFichier As String = Path.GetTempFileName()
        Dim stgFichier As NativeMethods.IStorage = Nothing

        Try
            System.Runtime.InteropServices.Marshal.ThrowExceptionForHR(NativeMethods.StgCreateDocfile(strFichier, NativeMethods.STGM_CREATE Or NativeMethods.STGM_READWRITE Or NativeMethods.STGM_SHARE_EXCLUSIVE, 0, stgFichier))
            storage.CopyTo(0, IntPtr.Zero, IntPtr.Zero, stgFichier)
            stgFichier.Commit(0)
            'libérer le fichier avant de le lire
            System.Runtime.InteropServices.Marshal.ReleaseComObject(stgFichier)
            stgFichier = Nothing
            RaiseEvent DroppedByteArrayAvailable(Me, filename, File.ReadAllBytes(strFichier))
        Finally
            If Not stgFichier Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(stgFichier)
            File.Delete(strFichier)
        End Try
    End Sub

#End Region

End Class
