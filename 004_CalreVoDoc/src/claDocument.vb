Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.IO
Imports Ionic.Zlib

''' <summary>
''' Keeps one document in memory with its MD5 and compressed flag. Loaders rethrow any error as
''' a new Exception that carries only the message. The other methods report failure through
''' their return value and Message_Erreur.
''' </summary>
Public Class claDocument

#Region "Const / Field / Property"

    ''' <summary>
    ''' Buffers declared with this value get 8193 elements, since VB takes the upper bound;
    ''' reads use the array length.
    ''' </summary>
    Private Const WORKING_BUFFER_SIZE_KO As Integer = 8192 ' buffer to hold uncompressed data in memory : WORKING_BUFFER_SIZE_KO et le traitement se fait par 8Ko
    ''' <summary>
    ''' The limit is 2048 * 1024 = 2,097,152 bytes, and a document of exactly that size is
    ''' accepted.
    ''' </summary>
    Private Const MAX_LENGTH_FILE_KO As Long = 2048 ' Taille maximal en Ko

    Private _strChemin As String
    ''' <summary>
    ''' Recomputed whenever _bytData is replaced, so it follows compression and decompression;
    ''' empty while the data are empty.
    ''' </summary>
    Private _bytCrc() As Byte
    Private _bytData() As Byte
    Private _blnEstCompresse As Boolean

    'Valeurs retournées par les fonctions
    Private _Code_Erreur As String = ""
    Private _Message_Erreur As String = ""

    'GET
    Public ReadOnly Property Chemin() As String
        Get
            Return _strChemin
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored array itself, so changing it alters the document without a new MD5.
    ''' </summary>
    Public ReadOnly Property Donnees() As Byte()
        Get
            Return _bytData
        End Get
    End Property
    Public ReadOnly Property MD5() As Byte()
        Get
            Return _bytCrc
        End Get
    End Property
    Public ReadOnly Property EstCompresse() As Boolean
        Get
            Return _blnEstCompresse
        End Get
    End Property
    Public ReadOnly Property Message_Erreur() As String
        Get
            Return _Message_Erreur
        End Get
    End Property

#End Region

#Region "Constructeur / Destructeur"

    Public Sub New()
        MyBase.New()
        'RAZ
        _strChemin = String.Empty
        _bytCrc = New Byte() {}
        _bytData = New Byte() {}
        _blnEstCompresse = False

        'RAZ variables erreurs 
        _Code_Erreur = ""
        _Message_Erreur = ""
    End Sub

    Public Sub New(ByVal p_strChemin As String)
        Me.New()
        'Appel du Setter
        SetCheminFichier(p_strChemin)
    End Sub

#End Region

#Region "Load \ Save"

    ''' <summary>Charge un document en mémoire</summary>
    Public Function ChargerDonnees(ByVal p_data() As Byte, ByVal p_blnEstCompresse As Boolean) As Boolean
        ' The array is kept by reference, not copied. An empty array is stored but returns
        ' False, since its MD5 is empty. A Nothing array fails on Length and is rethrown.
        Try
            'RAZ variables erreurs 
            _Code_Erreur = ""
            _Message_Erreur = ""

            If p_data.Length > (MAX_LENGTH_FILE_KO * 1024) Then
                _Message_Erreur = "La taille du fichier dépasse la limite autorisée"
                Throw New Exception(_Message_Erreur)
            End If

            'Copie les données
            _bytData = p_data

            'Calcul le crc
            _bytCrc = f_CalculerCrc(p_data)

            'Stock la valeur est compressée
            _blnEstCompresse = p_blnEstCompresse

            'Retourne vrai si le calcul du CRC c'est bien déroulré
            ChargerDonnees = (_bytCrc.Length > 0)

        Catch ex As Exception
            'Remonter l'erreur
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>Charge un document en mémoire</summary>
    Public Function ChargerDonnees(ByVal p_stmData As Stream, ByVal p_blnEstCompresse As Boolean) As Boolean
        ' The stream must support Length, so one that cannot seek fails here.
        Try
            'RAZ variables erreurs
            _Code_Erreur = ""
            _Message_Erreur = ""

            'Verifier que le fichier n'est pas trop gros 
            If p_stmData.Length > (MAX_LENGTH_FILE_KO * 1024) Then
                Throw New Exception("La taille du fichier dépasse la limite autorisée")
            End If

            'Lecture binaire du fichier
            Dim objBR As New BinaryReader(p_stmData)
            ' Reads from the current position, so a stream not at 0 yields fewer bytes. CInt
            ' cannot overflow since Length was capped above.
            _bytData = objBR.ReadBytes(CInt(p_stmData.Length))

            ' Closing the reader also closes p_stmData. The byte overload then repeats the
            ' size check and computes the MD5.
            objBR.Close()

            'Appel du overload pour lecture binaire
            ChargerDonnees = ChargerDonnees(_bytData, p_blnEstCompresse)

        Catch ex As Exception
            'Remonter l'erreur
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>Charge un document en mémoire à partir d'un chemin</summary>
    Public Function ChargerDonnees(ByVal p_strChemin As String, ByVal p_blnEstCompresse As Boolean) As Boolean
        ' Loads bytes only; Chemin is set only by SetCheminFichier. An oversized file is
        ' refused before any read.
        Try
            'RAZ variables erreurs 
            _Code_Erreur = ""
            _Message_Erreur = ""

            'Ouverture en lecture
            Dim stmReader As FileStream = New FileStream(p_strChemin, FileMode.Open, FileAccess.Read)

            If stmReader.Length > (MAX_LENGTH_FILE_KO * 1024) Then
                stmReader.Close()
                Throw New Exception("La taille du fichier dépasse la limite autorisée")
            End If

            ChargerDonnees = ChargerDonnees(stmReader, p_blnEstCompresse)

            'fermer le stream
            stmReader.Close()

        Catch ex As Exception
            'Remonter l'erreur
            Throw New Exception(ex.Message)
        End Try
    End Function

    'Enregistre le fichier 
    Public Function EnregistrerFichier(ByVal p_strChemin As String, ByVal blnEcrase As Boolean) As Boolean
        ' Never throws: failures return False with Message_Erreur set. Writes the bytes in
        ' their current form, compressed or not, and leaves Chemin unchanged.
        Try
            'RAZ variables erreurs
            _Code_Erreur = ""
            _Message_Erreur = ""

            ' Tester la présence
            If Dir(p_strChemin) <> "" Then
                ' The old file is deleted before writing, so a failed write leaves the old
                ' file gone.
                If blnEcrase = True Then
                    ' Supprimer le fichier
                    Kill(p_strChemin)
                Else
                    ' Fichier existant
                    _Message_Erreur = "Le fichier existe déjà"

                    ' Remonter une erreur
                    Return False
                End If
            End If

            'Ecriture du fichier
            Using stmWriter As FileStream = New FileStream(p_strChemin, FileMode.CreateNew)
                stmWriter.Write(_bytData, 0, _bytData.Length)

                'Fermer le stream
                stmWriter.Close()
            End Using

        Catch ex As Exception
            'Remonter l'erreur 
            _Message_Erreur = ex.Message
            Return False
        End Try

        ' Retourner la valeur TRUE
        Return True
    End Function

    ''' <summary>
    ''' The argument is converted with CStr. A full path with a drive and folders fails
    ''' TesterNomFichier, so this expects a bare file name. On failure it throws and keeps the
    ''' previous Chemin.
    ''' </summary>
    Public Sub SetCheminFichier(ByVal p_strChemin As Object)
        'RAZ variables erreurs 
        _Code_Erreur = ""
        _Message_Erreur = ""

        ' Tester que le nom de fichier est correct
        If Not TesterNomFichier(CStr(p_strChemin)) Then
            Throw New Exception("Les caractères (^/\:*)<>|?*) sont interdits dans les nom de fichiers")
        End If

        'Récupère le nom de fichier
        _strChemin = CStr(p_strChemin)
    End Sub

    'Tester si la chaine passée en argument possède des caractères interdits
    Public Shared Function TesterNomFichier(ByVal p_strNom As String) As Boolean
        'Vérifier si le texte contient des caractères interdits
        'Caractères interdits : ^/\:*).(<>|?"' 
        Dim cliVerifCaracteres As Regex = New Regex("^([^/\\\|*:\^\*\<\>\?]*.[^/\\\|*:\^\*\<\>\?]{3})$")

        'Stopper si le nom de fichier à des caractères interdits
        If Not cliVerifCaracteres.IsMatch(p_strNom) Then
            ' The pattern needs at least four characters, the last three not among / \ | * : ^
            ' < > ?. The same set is refused everywhere except the fourth character from the
            ' end. "rapport.pdf" and "notes.docx" pass; "a.b" fails. A Nothing name throws.
            Return False
        End If

        'Renvoyer une valeur de succès
        Return True
    End Function

    'Remplacer les caractères interdits
    Public Shared Function RemplacerNomFichier(ByVal p_strNom As String) As String
        'Caractères interdits : (^/\:*).(<>|?"' 
        Dim rgxReplace As Regex = New Regex("[/\\\|*:\\*\<\>\?]*")

        'Effectuer le remplacement des caractères
        Try
            ' Strips / \ | * : < > ? but keeps ^, so the result may still fail
            ' TesterNomFichier. "a<b>c.txt" gives "abc.txt". On error, such as a Nothing name,
            ' the result is the text "False".
            RemplacerNomFichier = rgxReplace.Replace(p_strNom, "")

        Catch ex As Exception
            'Quitter en cas d'erreur
            RemplacerNomFichier = CStr(False)
        End Try
    End Function

    'Renvoyer le nom de fichier MD5
    Public Function GetChaineMD5() As String
        'RAZ variables erreurs 
        _Code_Erreur = ""
        _Message_Erreur = ""

        Dim strMD5 As String = ""
        Dim strTmp As String

        For Each [cByte] As Byte In _bytCrc
            strTmp = Hex([cByte])

            ' Hex drops leading zeros, so byte 10 gives "A", padded to "0A". The 16 bytes thus
            ' give 32 uppercase characters, and an empty MD5 gives "".
            If strTmp.Length = 1 Then strTmp = "0" & strTmp

            strMD5 = strMD5 + strTmp
        Next

        'La chaine résultante
        Return strMD5
    End Function

#End Region

#Region "Zip \ CRC"

    ''' <summary>Compresse un document stocker en mémoire</summary>
    Public Function CompresserZIP() As Boolean
        'Déclarer une variable pour stocker la compression
        Dim bytData() As Byte

        'RAZ variables erreurs 
        _Code_Erreur = ""
        ' The MD5 is then that of the compressed bytes, so it identifies the stored form, not
        ' the content.
        _Message_Erreur = ""

        'Vérifier si les données sont déjà compresses 
        If _blnEstCompresse Then
            ' Trusts the flag set at load; data flagged compressed are never compressed again.
            Return True
        End If

        'Compresser les données
        bytData = f_CompresserZIP(_bytData)

        'Sortir si une erreur lors de la compression
        If bytData Is Nothing Then
            ' On failure the data, MD5 and flag stay unchanged and Message_Erreur holds the
            ' reason.
            Return False
        End If

        'Mettre à jour le tableau avec les données compresses
        _bytData = bytData

        'Mettre à jour le CRC
        _bytCrc = f_CalculerCrc()

        'Indiquer que les données sont compressées
        _blnEstCompresse = True

        'Indiquer que la compression s'est bien déroulée 
        Return True
    End Function

    ''' <summary>Décompresse un document stocker en mémoire</summary>
    Public Function DecompresserZIP() As Boolean
        'Déclarer une variable pour stocker la décompression
        Dim bytData() As Byte

        'RAZ variables erreurs 
        _Code_Erreur = ""
        _Message_Erreur = ""

        'Vérifier si les données sont déjà décompressées 
        If _blnEstCompresse = False Then
            ' Data loaded with the flag off are returned unchanged, even if they hold zlib
            ' bytes.
            Return True
        End If

        'Décompresser les données
        bytData = f_DecompresserZIP(_bytData)

        'Sortir si une erreur lors de la décompression
        If bytData Is Nothing Then
            ' Malformed zlib data end here with data, MD5 and flag unchanged.
            Return False
        End If

        'Mettre à jour le tableau avec les données décompressées
        _bytData = bytData

        'Mettre à jour le CRC
        _bytCrc = f_CalculerCrc()

        'Indiquer que les données ne sont plus compressées
        _blnEstCompresse = False

        'Indiquer que la décompression s'est bien déroulée 
        Return True
    End Function

#Region "Private"
    ''' <summary>Compresse array of byte passé en paramètre</summary>
    Private Function f_CompresserZIP(ByVal p_bytSource() As Byte) As Byte()
        ' Output is zlib format (header, deflate data, Adler-32 trailer), not a .zip archive;
        ' empty input still gives a non-empty result.
        Using stmMemoire As MemoryStream = New MemoryStream(p_bytSource)
            Using stmCompress As MemoryStream = New MemoryStream
                Dim stmZip As Stream = Nothing
                Try
                    'zip du fichier un bloc à la fois
                    stmZip = New ZlibStream(stmCompress, CompressionMode.Compress, True)

                    Dim bytTaille As Integer

                    'buffer de lecture du fichier à compresser
                    Dim workingBuffer(WORKING_BUFFER_SIZE_KO) As Byte

                    ' Starting at -1 makes the first pass only read; the loop stops when Read
                    ' returns 0.
                    bytTaille = -1

                    While bytTaille <> 0
                        'si au moins un octet (rien = fin de fichier)
                        If bytTaille > 0 Then
                            'zip du bloc de données
                            stmZip.Write(workingBuffer, 0, bytTaille)
                        End If

                        'lecture du bloc suivant à zipper
                        bytTaille = stmMemoire.Read(workingBuffer, 0, workingBuffer.Length)
                    End While

                Catch ex As Exception
                    'Stoquer le message d'erreur
                    _Message_Erreur = ex.Message

                    'Retourner rien
                    Return Nothing

                Finally
                    ' Disposing the zlib stream flushes the last block and the trailer, so it
                    ' must happen before stmCompress is copied. leaveOpen True keeps
                    ' stmCompress readable.
                    If Not stmZip Is Nothing Then
                        stmZip.Dispose()
                    End If
                End Try

                'Créer un tableau avec la bonne taille
                Dim bytCompress() As Byte = New Byte(CInt(stmCompress.Length - 1)) {}

                'Remettre le Stream à zéro pour pouvoir le lire 
                stmCompress.Position = 0

                'Charger les données compressées dans le tableau
                stmCompress.Read(bytCompress, 0, bytCompress.Length)

                'Libérer les ressources de la mémoire
                stmCompress.Dispose()

                'Renvoyer les données compressées
                Return bytCompress
            End Using
        End Using
    End Function

    ''' <summary>Décompresse array of byte passé en paramètre</summary>
    Private Function f_DecompresserZIP(ByVal p_bytSource() As Byte) As Byte()
        ' count starts at a value other than 0 and -1 so the loop runs; it ends when Read
        ' returns 0.
        Dim count As Integer
        Dim workingBuffer(WORKING_BUFFER_SIZE_KO) As Byte

        'valeur arbitraire
        count = -7

        Using stmMemoire As MemoryStream = New MemoryStream(p_bytSource)
            Dim stmInflate As Stream = Nothing
            Try
                ' leaveOpen True leaves stmMemoire to its Using. The 2,097,152-byte load limit
                ' does not bound the output.
                stmInflate = New ZlibStream(stmMemoire, CompressionMode.Decompress, True)

                'Créer un Stream mémoire pour ajouter au fur et à mesure les données décompressées
                Using stmDecompress As MemoryStream = New MemoryStream

                    'lecture du bloc suivant
                    While count <> 0 AndAlso count <> -1
                        'décompression du fichier
                        count = stmInflate.Read(workingBuffer, 0, workingBuffer.Length)

                        'si au moins une donnée
                        If count > 0 Then
                            'décompression de la donnée
                            stmDecompress.Write(workingBuffer, 0, count)
                        End If
                    End While

                    'Créer un tableau avec la bonne taille
                    Dim bytDecompress() As Byte = New Byte(CInt(stmDecompress.Length - 1)) {}

                    'Remettre le Stream à zéro pour pouvoir le lire 
                    stmDecompress.Position = 0

                    'Charger les données décompressées dans le tableau
                    stmDecompress.Read(bytDecompress, 0, bytDecompress.Length)

                    'Libérer les ressources de la mémoire
                    stmDecompress.Dispose()

                    'Renvoyer les données décompressées
                    Return bytDecompress
                End Using

            Catch ex As Exception
                'Stoquer le message d'erreur
                _Message_Erreur = ex.Message

                'Retourner rien
                Return Nothing

            Finally
                If Not stmInflate Is Nothing Then
                    stmInflate.Dispose()
                End If
            End Try
        End Using
    End Function

    ''' <summary>Calcul le MD5 des données stockées en mémoire</summary>
    Protected Function f_CalculerCrc() As Byte()
        ' Empty data give an empty array, not the MD5 of zero bytes; ChargerDonnees treats
        ' that as failure.
        Dim bytEmptyByte(-1) As Byte

        'MD5
        If Me._bytData.Length > 0 Then
            Return f_CalculerCrc(_bytData)
        End If

        'Retourner la valeur par défaut si rien à calculer.
        Return bytEmptyByte
    End Function

    ''' <summary>Calcul le MD5 de la chaine de caractère après avoir la transformé en tableau de byte</summary>
    Protected Function f_CalculerCrc(ByVal p_strData As String) As Byte()
        ' Hashes the UTF-8 bytes; an empty string or a caught Nothing both give an empty
        ' array.
        Dim bytEmptyByte(-1) As Byte

        Try
            'MD5
            If p_strData.Length > 0 Then
                bytEmptyByte = System.Text.Encoding.UTF8.GetBytes(p_strData)
                Return f_CalculerCrc(bytEmptyByte)
            End If

            'Retourner la valeur par défaut si rien à calculer.
            Return bytEmptyByte

        Catch
            bytEmptyByte = New Byte() {}

            'Retourner la valeur par défaut si rien à calculer.
            Return bytEmptyByte
        End Try
    End Function

    ''' <summary>Calcul le MD5 du tableau d'octets en 128 bit et retourne le résultat dans un tableau d'octet</summary>
    Protected Function f_CalculerCrc(ByVal p_Data() As Byte) As Byte()
        ' The MD5 is 16 bytes. Empty input gives an empty array instead of a hash, and any
        ' exception also gives an empty array.
        Dim bytEmptyByte(-1) As Byte

        Try
            Using objMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider

                'Hashage du tableau d'octets
                If p_Data.Length > 0 Then
                    bytEmptyByte = objMD5.ComputeHash(p_Data)
                End If
            End Using

            'Retourner la valeur ou un tableau vide si rien à calculer.
            Return bytEmptyByte

        Catch ex As Exception
            bytEmptyByte = New Byte() {}

            'Retourner la valeur par défaut si rien à calculer.
            Return bytEmptyByte
        End Try
    End Function

#End Region

#End Region

End Class
