Imports Xunit
Imports ReflexClient.StorageArea

' One test at a time: Mono's Windows Forms and its loading of assemblies are not safe across the
' threads of parallel tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test writes settings through one object, then reads them back through a fresh object that
''' loads the same stored data, so the asserts check what was persisted rather than what is held in
''' memory.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub UserBaseSettings_DossierSynchroRelu_ParEnvironnement()
        ' The user-folder file is created by Load_UserFolder, and the Finally block deletes it
        ' again so later runs start from an empty file.
        Dim l_Fichier As String = "reflexclient._tests_sa"
        Dim l_Xml As New CalreVo.Kernel.claXmlIniManager
        l_Xml.Load_UserFolder(l_Fichier)
        Try
            Dim l_Settings As New claUserBaseSettings
            l_Settings.XmlManager = l_Xml
            ' Environment 1 is loaded before saving, so the synchro folder and its active flag are
            ' stored under that environment.
            l_Settings.Load_User(1, True)
            l_Settings.Save_SynchroDossier("/tmp/synchro", True)

            Dim l_Relu As New claUserBaseSettings
            ' A new XML manager rereads the file from disk instead of sharing the first one's
            ' loaded content.
            l_Relu.XmlManager = New CalreVo.Kernel.claXmlIniManager
            l_Relu.XmlManager.Load_UserFolder(l_Fichier)
            l_Relu.Load_User(1, True)
            Assert.Equal("/tmp/synchro", l_Relu.Pref_Synchro_Dossier)
            Assert.True(l_Relu.Pref_Synchro_Actif)

            ' Each other environment keeps its own folder.
            l_Relu.Load_User(2, True)
            Assert.Equal("", l_Relu.Pref_Synchro_Dossier)
        Finally
            l_Xml.KillFile_UserFolder(l_Fichier)
        End Try
    End Sub

    <Fact>
    Public Sub UserGlobalSettings_TableurEtDerniereBaseRelus()
        Dim l_Settings As New claUserGlobalSettings(New claGlobalInfo)
        ' The current spreadsheet choice and last base are kept here, because these settings are
        ' global to the user. The Finally block writes them back.
        Dim l_Tableur As eLogiciel = l_Settings.Tableur
        Dim l_Lastbase As String = l_Settings.Lastbase
        Try
            l_Settings.Tableur = eLogiciel.OpenOfficeCalc
            l_Settings.Save_Preferences()
            l_Settings.Save_LastBase("reflexclient_tests_sa")

            Dim l_Relu As New claUserGlobalSettings(New claGlobalInfo)
            Assert.Equal(eLogiciel.OpenOfficeCalc, l_Relu.Tableur)
            ' NomTableur is derived from Tableur, so it changes to match the saved OpenOfficeCalc
            ' value without being set itself.
            Assert.Equal("OpenOffice", l_Relu.NomTableur)
            Assert.Equal("reflexclient_tests_sa", l_Relu.Lastbase)
        Finally
            l_Settings.Tableur = l_Tableur
            l_Settings.Save_Preferences()
            l_Settings.Save_LastBase(l_Lastbase)
        End Try
    End Sub

End Class
