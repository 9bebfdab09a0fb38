Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports Xunit

' One test at a time: Mono's Windows Forms and its loading of assemblies are not safe across the
' threads of parallel tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class claClientVLSTests

    ''' <summary>
    ''' The licence server stand-in refuses: the client shows the server's error and gets no options.
    ''' </summary>
    <Fact>
    Public Sub Interroger_Serveur_Refuse_Affiche_Erreur_Sans_Options()
        Dim l_Serveur As New ServeurVLS.claServeurVLS(0)
        Dim l_Code As String = ""
        Dim l_Minuterie As New Timer()
        l_Minuterie.Interval = 200
        AddHandler l_Minuterie.Tick, Sub()
                                         Dim l_Erreur As Form = Application.OpenForms.OfType(Of frmErreurSimple)().FirstOrDefault()
                                         If l_Erreur Is Nothing Then Return
                                         l_Code = l_Erreur.Controls.Find("lbl_Code_Erreur", True)(0).Text
                                         l_Erreur.Close()
                                     End Sub
        l_Serveur.Demarrer()
        l_Minuterie.Start()
        Try
            ' As the program's application layer does before the licence check.
            Dim l_Local As New ClaLocalisation("calrevo.kernel")
            l_Local.ReadLanguage()
            Dim l_Client As New claClientVLS(l_Local, 1, 1)
            Assert.False(l_Client.Interroger_Serveur("127.0.0.1", l_Serveur.Port))
            Assert.EndsWith("-0604", l_Code)
            Assert.Null(l_Client.Options)
        Finally
            l_Minuterie.Stop()
            l_Serveur.Arreter()
        End Try
    End Sub

End Class
