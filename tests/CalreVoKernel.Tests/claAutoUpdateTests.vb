Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports Xunit

Public Class claAutoUpdateTests

    ''' <summary>
    ''' The client keeps its own address; the framework's proxy setting sends it to the update
    ''' server stand-in, which serves the version file of the product.
    ''' </summary>
    <Fact>
    Public Sub CheckUpdate_Lit_La_Derniere_Mise_A_Jour()
        ' The lowercased product name gives both the folder and the file name,
        ' download/<product>/<product>_update.xml.
        Dim l_Produit As String = Application.ProductName.ToLower()
        Dim l_Dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Path.Combine(l_Dossier, "download", l_Produit))
        ' Section "0.0" declares last update 3 and one update file entry.
        File.WriteAllText(Path.Combine(l_Dossier, "download", l_Produit, l_Produit & "_update.xml"),
            "<sections><section name=""0.0""><item key=""last_update"" value=""3""/><item key=""update_files"" value="""">" &
            "<data name=""0-2"" value=""maj_0.0.3.exe"" size=""1234""/></item></section></sections>")
        ' Port 0 lets the server pick a free port, which is read back through Port when the proxy
        ' is built.
        Dim l_Serveur As New ServeurMaj.claServeurMaj(l_Dossier, 0)
        ' DefaultWebProxy is process-wide, so it is saved here and restored in Finally.
        Dim l_Proxy As IWebProxy = WebRequest.DefaultWebProxy
        l_Serveur.Demarrer()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & l_Serveur.Port)
        Try
            Dim l_Maj As New claAutoUpdate
            ' Message becomes the failure text, so a failed check shows why.
            Assert.True(l_Maj.CheckUpdate(), l_Maj.Message)
            Assert.Equal(3, l_Maj.LastUpdateNumber)
            ' DownloadFileExists is True because update_files lists a file.
            Assert.True(l_Maj.DownloadFileExists)
        Finally
            WebRequest.DefaultWebProxy = l_Proxy
            l_Serveur.Arreter()
            Directory.Delete(l_Dossier, True)
        End Try
    End Sub

End Class
