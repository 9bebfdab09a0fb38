Imports System
Imports System.IO
Imports System.Diagnostics
Imports CalreVo.Kernel.DateTimeTools

''' <summary>
''' Writes a log file. With p_Permanent False, one writer stays open for the object's life. With
''' True, the file is reopened in append mode and closed around each write.
''' </summary>
Public Class claJournal : Implements IDisposable

    Private _SW As StreamWriter
    Private _Fichier As String
    Private _Permanent As Boolean
    Private _Chrono As Stopwatch
    Private _ChronoElapsed As TimeSpan
    Private _ChronoLog As String
    Private _Warning As Boolean

    ''' <summary>
    ''' Crée un journal écrit dans le fichier Fichier.
    ''' </summary>
    ''' <param name="p_Fichier">Nom du fichier de log. Si son nom d'inclut pas votre dossier user du produit, p_Fichier est considéré comme chemin complet.</param>
    ''' <param name="p_Permanent">Détermine si le fichier est ouvert en permamence ou non. Passez 'true' pour optimiser les applications.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal p_Fichier As String, Optional ByVal p_Permanent As Boolean = False)
        ' A name with no root, such as "trace.log" or "sub\trace.log", goes under the user
        ' AppData product folder. A rooted name such as "C:\..." or "\..." is used as given.
        If String.IsNullOrEmpty(System.IO.Path.GetPathRoot(p_Fichier)) Then
            _Fichier = Path.Combine(f_Get_UserAppData_Path, p_Fichier)
        Else
            _Fichier = p_Fichier
        End If
        _Permanent = p_Permanent
        _Warning = False
        If Not _Permanent Then
            Try
                ' Append is _Permanent, which is always False here, so an existing file is
                ' overwritten when the object is created.
                _SW = New StreamWriter(_Fichier, _Permanent)
                _SW.AutoFlush = True
            Catch
                _SW = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Indique si un Warning a été généré.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Warning() As Boolean
        Get
            Return _Warning
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        If _SW IsNot Nothing Then
            _SW.Close()
            _SW.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Ajoute une entrée de type 'Info'.
    ''' </summary>
    ''' <param name="p_texte">Texte du journal à ajouter.</param>
    ''' <remarks></remarks>
    Public Sub AjouterInfo(ByVal p_texte As String)
        f_AjouterTexte(p_texte, True)
    End Sub
    ''' <summary>
    ''' Ajoute une entrée de type 'Warning'.
    ''' </summary>
    ''' <param name="p_texte">Texte du journal à ajouter.</param>
    ''' <remarks></remarks>
    Public Sub AjouterWarning(ByVal p_texte As String)
        ' The entry is written exactly like an Info entry. Only the Warning flag tells them
        ' apart.
        f_AjouterTexte(p_texte, True)
        _Warning = True
    End Sub

    ''' <summary>
    ''' Retourne l'ensemble du contenu du journal, avec sauts de ligne entre chaque entrée.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        If Not My.Computer.FileSystem.FileExists(_Fichier) Then Return ""
        Using w_fs As New FileStream(_Fichier, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using w_sr As New StreamReader(w_fs)
                Return w_sr.ReadToEnd()
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Afficher le journal dans le Bloc-notes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AfficherJournal()
        Dim w_cmd As String
        If Not My.Computer.FileSystem.FileExists(_Fichier) Then Exit Sub
        ' The path is quoted so that folders with spaces reach Notepad as one argument.
        w_cmd = "notepad.exe """ & _Fichier & """"
        Shell(w_cmd, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Purger le journal en ne gardant que les p_Nb_Lignes dernières lignes.
    ''' </summary>
    ''' <param name="p_Nb_Lignes">Nombre de lignes à conserver.</param>
    ''' <remarks></remarks>
    Public Sub PurgerJournal(ByVal p_Nb_Lignes As Integer)
        Dim w_lignes() As String, w_index As Integer, w_firstIndex As Integer

        ' Runs only in reopen-per-write mode, where no writer holds the file between entries.
        If Not _Permanent Then
            Exit Sub
        End If

        If Not My.Computer.FileSystem.FileExists(_Fichier) Then Exit Sub

        w_lignes = File.ReadAllLines(_Fichier)
        If w_lignes.Length > p_Nb_Lignes Then
            Try
                My.Computer.FileSystem.DeleteFile(_Fichier)
            Catch
                Exit Sub    'on n'a pas pu supprimer le fichier (ouvert par une autre appli???)
            End Try

            Try
                _SW = New StreamWriter(_Fichier, _Permanent)
                _SW.AutoFlush = True
            Catch
                Exit Sub
            End Try

            w_firstIndex = w_lignes.Length - p_Nb_Lignes
            For w_index = w_firstIndex To w_lignes.Length - 1
                _SW.WriteLine(w_lignes(w_index))
            Next
            _SW.Close()
            ' Cleared so the next entry reopens the file, as reopen-per-write mode expects.
            _SW = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Démarre et initialise le chronomètre.
    ''' </summary>
    ''' <param name="p_texte">Texte du journal à écrire au début de celui-ci.</param>
    ''' <remarks></remarks>
    Public Sub StartChrono(ByVal p_texte As String)
        ' Timing is available only when the writer stays open.
        If _Permanent Then
            Exit Sub
        End If
        If _Chrono Is Nothing Then
            _Chrono = New Stopwatch
        End If
        ' Zeroed so the first delta after this start equals the total. A stopwatch left
        ' stopped by StopChrono resumes from its previous total unless ResetChrono runs first.
        _ChronoElapsed = TimeSpan.Zero
        ' Overwrites any buffered chrono lines that were not yet written.
        _ChronoLog = f_getChronoTime() & p_texte
        If Not _Chrono.IsRunning Then
            _Chrono.Start()
        End If
    End Sub

    ''' <summary>
    ''' Reinitialise le chronomètre. Le prochain StartChrono redémarre à zéro.
    ''' </summary>
    Public Sub ResetChrono()
        If _Chrono IsNot Nothing Then
            _Chrono.Reset()
        End If
    End Sub

    ''' <summary>
    ''' Ajoute une entrée de type 'Chrono' si le chronomètre est déjà lancé, de type 'Info' dans le cas contraire.
    ''' La différence est notifiée avec le dernier StartChrono ou ajouterChrono (temps total) et avec le dernier des deux (temps intermédiaire).
    ''' </summary>
    ''' <param name="p_texte">Texte du journal à ajouter.</param>
    ''' <remarks></remarks>
    Public Sub AjouterChrono(ByVal p_texte As String)

        If _Chrono Is Nothing Then
            Exit Sub
        End If

        If _Chrono.IsRunning Then
            ' While the stopwatch runs, entries are buffered in _ChronoLog. The next Info,
            ' Warning or StopChrono writes them.
            _ChronoLog &= vbCrLf & f_getChronoTime() & p_texte
        Else
            f_AjouterTexte(p_texte, True)
        End If

    End Sub

    ''' <summary>
    ''' Arrête le chronomètre et enregistre la différence de temps depuis le dernier StartChrono ou ajouterChrono.
    ''' </summary>
    ''' <param name="p_texte">Texte du journal à écrire en fin de journal.</param>
    ''' <remarks></remarks>
    Public Sub StopChrono(ByVal p_texte As String)

        If _Chrono Is Nothing Then
            Exit Sub
        End If

        _ChronoLog &= vbCrLf & f_getChronoTime() & p_texte
        ' The stopwatch is stopped before f_AjouterTexte so that method does not flush
        ' _ChronoLog itself. Otherwise the buffer would be written twice.
        If _Chrono.IsRunning Then
            _Chrono.Stop()
        End If

        f_AjouterTexte(_ChronoLog, False)
        _ChronoLog = ""

    End Sub

    Private Function f_Get_UserAppData_Path() As String

        f_Get_UserAppData_Path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.CompanyName)
        f_Get_UserAppData_Path = System.IO.Path.Combine(f_Get_UserAppData_Path, Application.ProductName)
        If Dir(f_Get_UserAppData_Path, FileAttribute.Directory) = "" Then MkDir(f_Get_UserAppData_Path)

    End Function

    Private Sub f_AjouterTexte(ByVal p_texte As String, ByVal p_ecrireHeure As Boolean)
        Dim w_temp As String

        w_temp = ""

        If _Permanent Then
            Try
                _SW = New StreamWriter(_Fichier, _Permanent)
                _SW.AutoFlush = True
            Catch
                _SW = Nothing
                Exit Sub
            End Try
        End If

        If _SW Is Nothing Then Exit Sub

        If _Chrono IsNot Nothing Then
            If _Chrono.IsRunning Then
                _SW.WriteLine("{0}", _ChronoLog)
                _ChronoLog = ""
            End If
        End If

        If p_ecrireHeure Then
            ' StopChrono passes False, since each buffered line already starts with its chrono
            ' time.
            w_temp = DateTimeTools.NowInSeconds & " : "
        End If
        w_temp &= p_texte

        _SW.WriteLine("{0}", w_temp)
        If _Permanent Then
            _SW.Close()
            _SW = Nothing
        End If

    End Sub

    Private Function f_getChronoTime() As String
        'Pour avoir à la fois le temps total et le temps passé depuis le dernier appel,
        'nous devons mémoriser le temps écoulé lors du dernier appel à _Chrono.Elapsed.
        'Nous enregistrons donc le temps écoulé à la sortie de f_getChrono().
        Dim w_temp As String
        Dim w_elapsed As TimeSpan
        Dim w_deltaTime As TimeSpan

        If _Chrono.IsRunning Then
            w_elapsed = _Chrono.Elapsed 'Ne pas appeler autant de fois _Chrono.Elapsed, car la durée peut évoluer entre ces appels!
            w_deltaTime = w_elapsed - _ChronoElapsed
            _ChronoElapsed = w_elapsed
            ' Hours is the 0 to 23 component, so days are dropped and 25 hours show as 01. An
            ' elapsed 62.5 s after a previous 45 s gives "00:01:02.500 (00:00:17.500) ".
            w_temp = [String].Format("{0:00}:{1:00}:{2:00}.{3:000}", w_elapsed.Hours, w_elapsed.Minutes, w_elapsed.Seconds, w_elapsed.Milliseconds)
            w_temp &= " (" & [String].Format("{0:00}:{1:00}:{2:00}.{3:000}", w_deltaTime.Hours, w_deltaTime.Minutes, w_deltaTime.Seconds, w_deltaTime.Milliseconds) & ") "
        Else
            ' Before Start the time shows as zero, which is what the opening line from
            ' StartChrono gets.
            w_temp = "00:00:00.000 (00:00:00.000) "
        End If

        Return w_temp

    End Function

End Class
