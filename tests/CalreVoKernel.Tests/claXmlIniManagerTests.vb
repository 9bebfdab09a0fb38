Imports System.IO
Imports CalreVo.Kernel
Imports Xunit

Public Class claXmlIniManagerTests

    <Fact>
    Public Sub Save_Puis_Load_Relit_Valeurs_Et_Donnees()
        Dim l_Fichier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Try
            Dim l_Ini As New claXmlIniManager
            ' Init_ThisPath points the manager at the given file rather than a default location.
            l_Ini.Init_ThisPath(l_Fichier)
            l_Ini.SetValue("Preferences", "Language", "fr")
            ' SetData stores a whole dictionary under a section and key.
            l_Ini.SetData("Mail", "Adresses", New Dictionary(Of String, String) From {{"Maintenance", "maint@exemple.fr"}})
            l_Ini.Save()

            ' The second instance reads the file that Save wrote.
            Dim l_Relu As New claXmlIniManager(l_Fichier, eXmlIniLocation.ThisPath)
            ' Section, key and dictionary key are looked up in other casing than they were
            ' written, so these lookups must ignore case.
            Assert.Equal("fr", l_Relu.GetValue("PREFERENCES", "language"))
            Assert.Equal("maint@exemple.fr", l_Relu.GetData("mail", "adresses")("maintenance"))
        Finally
            File.Delete(l_Fichier)
        End Try
    End Sub

End Class
