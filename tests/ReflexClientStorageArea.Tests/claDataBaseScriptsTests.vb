Imports Xunit
Imports ReflexClient.StorageArea

''' <summary>
''' These tests check the SQL statements that claDataBaseScripts collects in al_Script, without
''' running any of them.
''' </summary>
Public Class claDataBaseScriptsTests

    <Fact>
    Public Sub CreationBase_CreeLaBasePuisLesTablesDansLaBase()
        Dim l_Scripts As New claDataBaseScripts
        ' The data file path is built from the folder, the base name and "_Data.MDF". For example,
        ' C:\Data\ and reflexclient_test give C:\Data\reflexclient_test_Data.MDF.
        l_Scripts.LoadScript_CreateTables("reflexclient_test", "C:\Data\")

        Dim l_Liste As ArrayList = l_Scripts.al_Script
        Assert.StartsWith("CREATE DATABASE [reflexclient_test]", CStr(l_Liste(0)))
        Assert.Contains("FILENAME = 'C:\Data\reflexclient_test_Data.MDF'", CStr(l_Liste(0)))
        Assert.Contains("SIZE = 50MB", CStr(l_Liste(0)))
        ' Entry 2 switches to the new base, so the later CREATE TABLE statements land in it. Entry
        ' 1 is not checked.
        Assert.Equal("USE [reflexclient_test]", CStr(l_Liste(2)))
        Assert.Contains(l_Liste.Cast(Of String), Function(s) s.StartsWith("CREATE TABLE [dbo].[crmd_societe]"))
        Assert.Contains(l_Liste.Cast(Of String), Function(s) s.Contains("CREATE TABLE crmk_devis"))
    End Sub

    <Fact>
    Public Sub ChangementVersion_EnchaineLesEtapesJusquALaVersionActuelle()
        Dim l_Scripts As New claDataBaseScripts
        ' Each call replaces the list. A start at the current version leaves it empty even after
        ' the earlier loads, which shows the chaining from 2.5.0 yields more steps than 2.5.1.
        l_Scripts.LoadScript_ChangementVersion("reflexclient_test", "2.5.1")
        Dim l_DepuisDerniere As Integer = l_Scripts.al_Script.Count

        l_Scripts.LoadScript_ChangementVersion("reflexclient_test", "2.5.0")
        Dim l_DepuisAvantDerniere As Integer = l_Scripts.al_Script.Count

        l_Scripts.LoadScript_ChangementVersion("reflexclient_test", claDataBaseScripts.VersionBaseActuelle)

        Assert.True(l_DepuisDerniere > 0)
        Assert.True(l_DepuisAvantDerniere > l_DepuisDerniere)
        Assert.Empty(l_Scripts.al_Script)
    End Sub

    <Fact>
    Public Sub ChangementVersionCubes_AjouteALaListeDejaChargee()
        Dim l_Scripts As New claDataBaseScripts
        l_Scripts.LoadScript_ChangementVersion("reflexclient_test", "2.5.1")
        Dim l_Base As Integer = l_Scripts.al_Script.Count

        ' Unlike LoadScript_ChangementVersion, the cube variant appends to the list that is
        ' already loaded.
        l_Scripts.LoadScript_Cubes_ChangementVersion("reflexclient_test", "2.5.1")

        Assert.True(l_Scripts.al_Script.Count > l_Base)
    End Sub

    ' Les codes élargis par les étapes cubes depuis 2.2.0 restent NOT NULL (SQL Server les rendrait sinon nullables).
    <Fact>
    Public Sub ChangementVersionCubes_ElargitLesCodesSansLesRendreNullables()
        Dim l_Scripts As New claDataBaseScripts
        ' Loading from the current version empties the list first, so only the cube steps since
        ' 2.2.0 are left to inspect.
        l_Scripts.LoadScript_ChangementVersion("reflexclient_test", claDataBaseScripts.VersionBaseActuelle)
        l_Scripts.LoadScript_Cubes_ChangementVersion("reflexclient_test", "2.2.0")

        Dim l_Alter = l_Scripts.al_Script.Cast(Of String).Where(Function(s) s.Contains("ALTER COLUMN")).ToList
        Assert.NotEmpty(l_Alter)
        Assert.All(l_Alter, Sub(s) Assert.Contains("NOT NULL", s))
    End Sub

End Class
