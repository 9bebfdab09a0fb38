Imports CalreVo.Doc
Imports Xunit

Public Class claFileIconsTests

    <Fact>
    Public Sub Donne_L_Icone_Du_Type_De_Fichier()
        Dim oIcons As New claFileIcons()

        ' The small list holds 16×16 images and the large list 32×32 images.
        Assert.Equal(New System.Drawing.Size(16, 16), oIcons.SmallImageList.Images(0).Size)
        Assert.Equal(New System.Drawing.Size(32, 32), oIcons.LargeImageList.Images(0).Size)
        ' les extensions voisines partagent une icône ; une inconnue prend le document générique
        Assert.Equal(oIcons.SmallImageList.Images.IndexOfKey("doc"), oIcons.GetIndexOfSmallImage("docx"))
        Assert.Equal(oIcons.LargeImageList.Images.IndexOfKey("zip"), oIcons.GetIndexOfLargeImage("7z"))
        Assert.Equal(0, oIcons.GetIndexOfSmallImage("xyz"))
    End Sub

End Class
