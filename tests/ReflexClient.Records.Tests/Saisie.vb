''' <summary>
''' Ce que font les tests des fiches sur les formulaires du programme : lire un de leurs champs, y saisir,
''' cliquer un menu ou un bouton, répondre Oui à une confirmation.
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

End Module
