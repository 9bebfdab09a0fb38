Imports System.IO
Imports CalreVo.Doc
Imports Xunit

' One test at a time: Mono's Windows Forms and its loading of assemblies are not safe across the
' threads of parallel tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Les règles de claDocument sur lesquelles reposent l'ajout et l'extraction des pièces jointes.
''' </summary>
Public Class claDocumentTests

    ''' <summary>
    ''' Each test gets its own random folder under the temp path, which the test deletes itself when
    ''' it is done.
    ''' </summary>
    Private Shared Function NouveauDossier() As String
        Dim strDossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(strDossier)
        Return strDossier
    End Function

    <Fact>
    Public Sub Stocke_Puis_Relit_Le_Document()
        Dim strDossier As String = NouveauDossier()
        Dim strSource As String = Path.Combine(strDossier, "rapport.txt")
        ' 5000 repeated characters compress well, which is what lets the check at the size
        ' comparison hold.
        Dim bytOri() As Byte = System.Text.Encoding.UTF8.GetBytes(New String("a"c, 5000) & "fin du rapport")
        File.WriteAllBytes(strSource, bytOri)

        ' Ajout : lecture du fichier, MD5 d'origine, compression
        Dim oDoc As New claDocument(Path.GetFileName(strSource))
        ' The second argument False marks the bytes as not compressed; the extraction side passes
        ' True for zipped data.
        Assert.True(oDoc.ChargerDonnees(strSource, False))
        ' The MD5 is taken before compression and must match the one computed after decompression.
        Dim strCrcOri As String = oDoc.GetChaineMD5()
        Assert.True(oDoc.CompresserZIP())
        Dim bytZip() As Byte = oDoc.Donnees
        Assert.True(bytZip.Length < bytOri.Length)

        ' Extraction : décompression, contrôle du MD5, écriture
        Dim oExtrait As New claDocument("rapport.txt")
        oExtrait.ChargerDonnees(bytZip, True)
        Assert.True(oExtrait.DecompresserZIP())
        Assert.Equal(strCrcOri, oExtrait.GetChaineMD5())
        Dim strCible As String = Path.Combine(strDossier, "extrait.txt")
        Assert.True(oExtrait.EnregistrerFichier(strCible, False))
        Assert.Equal(bytOri, File.ReadAllBytes(strCible))

        ' Un fichier existant n'est remplacé que sur demande
        Assert.False(oExtrait.EnregistrerFichier(strCible, False))
        ' The refusal leaves this exact message in Message_Erreur, and a second call with True
        ' overwrites the file.
        Assert.Equal("Le fichier existe déjà", oExtrait.Message_Erreur)
        Assert.True(oExtrait.EnregistrerFichier(strCible, True))
        Directory.Delete(strDossier, True)
    End Sub

    <Fact>
    Public Sub Refuse_Un_Document_Au_Dela_De_2_Mo()
        Dim oDoc As New claDocument("gros.bin")
        ' In VB the array bound is inclusive, so this is 2097152 bytes (2 × 1024 × 1024), which is
        ' accepted; one byte more is refused with an exception.
        Assert.True(oDoc.ChargerDonnees(New Byte(2097151) {}, False))
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() oDoc.ChargerDonnees(New Byte(2097152) {}, False))
        Assert.Equal("La taille du fichier dépasse la limite autorisée", ex.Message)
    End Sub

    <Fact>
    Public Sub Un_Fichier_Refuse_Pour_Sa_Taille_Reste_Libre()
        Dim strDossier As String = NouveauDossier()
        Dim strSource As String = Path.Combine(strDossier, "gros.bin")
        File.WriteAllBytes(strSource, New Byte(2097152) {})
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() New claDocument("gros.bin").ChargerDonnees(strSource, False))
        Assert.Equal("La taille du fichier dépasse la limite autorisée", ex.Message)

        ' Rewriting the file after the refused load succeeds only if ChargerDonnees released its
        ' handle on the file.
        File.WriteAllBytes(strSource, New Byte(2047) {})
        Directory.Delete(strDossier, True)
    End Sub

    <Fact>
    Public Sub Donnees_Compressees_Illisibles_Echouent_Sans_Changer_Le_Document()
        Dim oDoc As New claDocument("corrompu.zip")
        Dim bytData() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
        ' Eight arbitrary bytes flagged as compressed: decompression must fail, set a message,
        ' keep EstCompresse and leave the bytes (and so the MD5) unchanged.
        oDoc.ChargerDonnees(bytData, True)
        Dim strCrc As String = oDoc.GetChaineMD5()

        Assert.False(oDoc.DecompresserZIP())
        Assert.NotEqual("", oDoc.Message_Erreur)
        Assert.True(oDoc.EstCompresse)
        Assert.Equal(strCrc, oDoc.GetChaineMD5())
    End Sub

    <Fact>
    Public Sub Refuse_Un_Nom_De_Fichier_Aux_Caracteres_Interdits()
        ' The constructor itself throws on a name containing a character that is not allowed in
        ' file names, such as "*".
        Assert.ThrowsAny(Of Exception)(Function() New claDocument("rap*port.pdf"))
    End Sub

End Class
