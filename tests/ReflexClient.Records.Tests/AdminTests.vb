''' <summary>
''' Les réglages de la fenêtre principale : barres affichées ou masquées par le menu Affichage,
''' propriétés de la base et préférences par le menu Fichier.
''' </summary>
<Collection("Programme")>
Public Class AdminTests

    Private ReadOnly F As ProgrammeFixture

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
    End Sub

    ''' <summary>Chaque clic du menu masque puis rend sa barre, et la coche suit.</summary>
    <Fact>
    Public Sub Barres_Masquees_Puis_Affichees_Par_Le_Menu()
        ' Ce que Formulaire_Configurer (du Load, que la fixture ne branche pas) pose : les trois barres affichées
        For Each l_Drapeau As String In {"_AfficherBarreOutlook", "_AfficherBarreOutils", "_AfficherBarreStatut"}
            F.Main.GetType.GetField(l_Drapeau, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(F.Main, True)
        Next
        F.Main.GetType.GetMethod("Option_Afficher", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Main, Nothing)
        For Each l_Barre As String() In {New String() {"_mnu_BarreOutlook", "_Pan_bar_Outlook"}, New String() {"_mnu_BarreOutils", "_ts_Outils"}, New String() {"_mnu_BarreStatut", "_bar_Statut"}}
            Dim l_Menu As ToolStripMenuItem = CType(Champ(F.Main, l_Barre(0)), ToolStripMenuItem)
            Dim l_Control As Control = CType(Champ(F.Main, l_Barre(1)), Control)
            Dim l_Avant As Boolean = l_Control.Visible
            l_Menu.PerformClick()
            Assert.NotEqual(l_Avant, l_Control.Visible)
            Assert.Equal(l_Control.Visible, l_Menu.Checked)
            l_Menu.PerformClick()
            Assert.Equal(l_Avant, l_Control.Visible)
        Next
    End Sub

    ''' <summary>Les propriétés de la base nomment la base locale.</summary>
    <Fact>
    Public Sub Proprietes_De_La_Base()
        Dim l_Texte As String = Nothing
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_ProprietesBase"), ToolStripMenuItem).PerformClick(),
                       Function(p_Form)
                           l_Texte = CStr(Champ(p_Form, "msgbox_text"))
                           p_Form.Close()
                           Return True
                       End Function)
        Assert.Contains(F.AppLayer.Nom_BaseClient, l_Texte)
    End Sub

    ''' <summary>
    ''' Les préférences ouvertes du menu Fichier : le nombre de jours des actions terminées saisi et
    ''' le tableur choisi sont gardés pour l'utilisateur quand on valide par OK.
    ''' </summary>
    <Fact>
    Public Sub Preferences_Enregistrees()
        ' Les réglages globaux que le constructeur du sac crée, ceux du poste pour la base que la connexion charge
        If F.Bag.UserGlobalSettings Is Nothing Then F.Bag.UserGlobalSettings = New claUserGlobalSettings(F.Bag.GlobalInfo)
        F.AppLayer.UserBaseSettings.XmlManager = New claXmlIniManager
        F.AppLayer.UserBaseSettings.XmlManager.Load_UserFolder("reflexclient.preferences")
        Dim l_Tableur As eLogiciel = F.Bag.UserGlobalSettings.Tableur
        Dim l_Niveau As Short = F.AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level
        Dim l_Saisi As Boolean = False
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_Preferences"), ToolStripMenuItem).PerformClick(),
                       Function(p_Form)
                           If Not TypeOf p_Form Is ReflexClient.frmDialogPreferences Then Return False
                           If l_Saisi Then Return True
                           l_Saisi = True
                           p_Form.BeginInvoke(New MethodInvoker(Sub()
                                                                    Dim l_Box As CalreVo.Controls.VSTextBox = CType(Champ(p_Form, "_txt_Action_NbJoursListe"), CalreVo.Controls.VSTextBox)
                                                                    Dim l_Saisie As TextBox = l_Box.Controls.OfType(Of TextBox).First
                                                                    l_Saisie.Focus()
                                                                    l_Saisie.Text = "45"
                                                                    CType(Champ(p_Form, If(l_Tableur = eLogiciel.Excel, "_rad_OpenOffice", "_rad_Excel")), RadioButton).Checked = True
                                                                    CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
                                                                End Sub))
                           Return True
                       End Function)
        Assert.Empty(F.Messages)
        Assert.Equal("45", New claAppUser(F.Bag).LireRegistre("pref_action_nbjoursliste", "30"))
        Assert.NotEqual(l_Tableur, F.Bag.UserGlobalSettings.Tableur)
        ' Le niveau de synchronisation des pièces jointes, pas touché, reste le même
        Assert.Equal(l_Niveau, F.AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level)
    End Sub

End Class
