''' <summary>
''' Ce que font les tests des fiches sur les formulaires du programme : lire un de leurs champs, y saisir,
''' cliquer un menu ou un bouton, répondre Oui à une confirmation, imprimer sur l'imprimante PDF et lire le PDF.
''' </summary>
Friend Module Saisie

    Friend Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
        Return p_Objet.GetType.GetField(p_Nom, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(p_Objet)
    End Function

    ''' <summary>Le champ a le focus et reçoit le texte ; il garde le focus, comme quand on clique ensuite un menu.</summary>
    Friend Function f_Saisir(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String) As CalreVo.Controls.VSTextBox
        Dim l_Box As CalreVo.Controls.VSTextBox = CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSTextBox)
        l_Box.Select()
        l_Box.BoxText = p_Texte
        Return l_Box
    End Function

    ''' <summary>Un clic sur le menu ou le bouton nommé.</summary>
    Friend Sub Cliquer(ByVal p_Objet As Object, ByVal p_Nom As String)
        Dim l_Objet As Object = Champ(p_Objet, "_" & p_Nom)
        If TypeOf l_Objet Is ToolStripItem Then CType(l_Objet, ToolStripItem).PerformClick() Else CType(l_Objet, Button).PerformClick()
    End Sub

    ''' <summary>Répond Oui à la confirmation demandée.</summary>
    Friend Function f_Oui(ByVal p_Form As Form) As Boolean
        Dim l_Oui As Button = p_Form.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text.Replace("&", "") = "Oui")
        If l_Oui Is Nothing Then Return False
        l_Oui.PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Avant une impression, ce que le démarrage pose derrière la licence : la couche Win de My.MyApplication et le
    ''' gestionnaire de licence que le pied de page lit (ici sans clé ni contrôle : pas d'évaluation), les réglages
    ''' que le constructeur du sac lit.
    ''' </summary>
    Friend Sub Poser_Impression(ByVal F As ProgrammeFixture)
        Dim l_Global As Type = GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global")
        If l_Global.GetField("g_WinLayer").GetValue(Nothing) Is Nothing Then
            Dim l_Win As New ReflexClient.ClaWin1Layer
            GetType(ReflexClient.ClaWin1Layer).GetField("_oBag", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(l_Win, F.Bag)
            Dim l_Licence As claLicenceManager = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claLicenceManager)), claLicenceManager)
            l_Licence.Eval = New ClaEvaluation(l_Licence)
            l_Win.LicenceManager = l_Licence
            l_Global.GetField("g_WinLayer").SetValue(Nothing, l_Win)
        End If
        If F.Bag.UserGlobalSettings Is Nothing Then F.Bag.UserGlobalSettings = New claUserGlobalSettings(F.Bag.GlobalInfo)
    End Sub

    ''' <summary>Un clic sur la ligne de la grille dont la colonne a la valeur donnée.</summary>
    Friend Sub Choisir_Ligne(ByVal p_Form As Object, ByVal p_Grille As String, ByVal p_Colonne As String, ByVal p_Valeur As Object)
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(p_Form, "_" & p_Grille), CalreVo.Controls.VSDataGrid)
        Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
        Application.DoEvents()
        l_Grille.UnSelectAllRows()
        l_Grille.CurrentRowIndex = Enumerable.Range(0, l_Vue.Count).Single(Function(i) l_Vue(i)(p_Colonne).Equals(p_Valeur))
        l_Grille.Select(l_Grille.CurrentRowIndex)
    End Sub

    ''' <summary>L'impression par le menu p_Menu de p_Form, la boîte d'impression validée ; rend le texte du PDF.</summary>
    Friend Function f_Imprimer(ByVal F As ProgrammeFixture, ByVal p_Form As Form, ByVal p_Menu As String) As String
        Dim l_Travaux As Integer = f_Travaux_PDF()
        F.Sans_Message(Sub() Cliquer(p_Form, p_Menu), Function(p_Dialogue)
                                                         If p_Dialogue.AcceptButton Is Nothing Then Return False
                                                         p_Dialogue.AcceptButton.PerformClick()
                                                         Return True
                                                     End Function)
        Assert.Empty(F.Messages)
        Return f_Texte_PDF(l_Travaux)
    End Function

    ''' <summary>
    ''' Le début des en-têtes des colonnes visibles de la grille p_Grille de p_Form qui commencent entre les marges de
    ''' la page : l'aperçu coupe ce que la colonne ne tient pas, et ce qui passe la page.
    ''' </summary>
    Friend Function f_Colonnes(ByVal p_Form As Form, ByVal p_Grille As String) As IEnumerable(Of String)
        Dim l_Page As Drawing.Printing.PageSettings = CType(Champ(p_Form, "_PrintDocument1"), Drawing.Printing.PrintDocument).DefaultPageSettings
        Dim l_Reste As Integer = l_Page.Bounds.Width - l_Page.Margins.Left - l_Page.Margins.Right
        Return CType(Champ(p_Form, p_Grille), CalreVo.Controls.VSDataGrid).TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).Where(Function(c) c.Width > 0) _
            .TakeWhile(Function(c)
                           l_Reste -= c.Width
                           Return l_Reste + c.Width > 0
                       End Function).Select(Function(c) Left(c.HeaderText, 4)).ToList
    End Function

End Module
