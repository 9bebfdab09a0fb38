Imports System.Reflection

''' <summary>
''' La disposition des fenêtres localisables : leur code de conception place chaque
''' contrôle par resources.ApplyResources, la position, la taille et le libellé viennent donc de
''' leur .resx. Chaque fenêtre, construite comme le programme la construit (New), a pour chaque
''' contrôle de sa conception une taille non vide dans la zone cliente de son parent, et un libellé
''' là où le contrôle en montre un.
''' </summary>
<Collection("Programme")>
Public Class DispositionTests

    Private ReadOnly F As ProgrammeFixture

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
    End Sub

    <Theory>
    <InlineData("frmDetailSociete")>
    <InlineData("frmDetailOpport")>
    <InlineData("frmDetailGroupe")>
    <InlineData("frmDetailEtablis")>
    <InlineData("frmListe")>
    <InlineData("frmDetailContact")>
    <InlineData("frmCube")>
    <InlineData("frmDetailAction")>
    <InlineData("frmCubeMAJ")>
    <InlineData("frmCubeConfig")>
    <InlineData("frmAdminUserSaisie")>
    Public Sub Fenetre_Disposee_Par_Ses_Ressources(ByVal p_Nom As String)
        Dim l_Type As Type = GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient." & p_Nom, True, True)
        Dim frm As Form = Nothing
        F.Sans_Message(Sub()
                           frm = CType(Activator.CreateInstance(l_Type), Form)
                           frm.Show() ' mise en page faite, comme à l'ouverture
                       End Sub)
        Try
            Dim l_Fautes As New List(Of String)
            If frm.Text = "" Then l_Fautes.Add("$this : pas de titre")
            f_Verifier(frm, l_Type, l_Fautes)
            Assert.True(l_Fautes.Count = 0, p_Nom & " : " & String.Join(Environment.NewLine, l_Fautes))
        Finally
            frm.Dispose()
        End Try
    End Sub

    ' Parcourt les contrôles de la conception (ceux que la classe de la fenêtre déclare) sous p_Parent.
    Private Shared Sub f_Verifier(ByVal p_Parent As Control, ByVal p_Type As Type, ByVal p_Fautes As List(Of String))
        Const l_Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase
        For Each c As Control In p_Parent.Controls
            If c.Name <> "" AndAlso (p_Type.GetProperty(c.Name, l_Flags) IsNot Nothing OrElse p_Type.GetField(c.Name, l_Flags) IsNot Nothing) Then
                Dim l_Zone As Drawing.Rectangle = p_Parent.ClientRectangle
                If c.Width <= 0 OrElse c.Height <= 0 Then
                    p_Fautes.Add(c.Name & " : taille vide " & c.Size.ToString)
                ElseIf Not l_Zone.Contains(c.Bounds) AndAlso Not (TypeOf p_Parent Is ScrollableControl AndAlso CType(p_Parent, ScrollableControl).AutoScroll) Then
                    p_Fautes.Add(c.Name & " : " & c.Bounds.ToString & " hors de " & p_Parent.Name & " " & l_Zone.ToString)
                End If
                Dim l_Libelle As Boolean = (TypeOf c Is Label AndAlso Not TypeOf c Is CalreVo.Controls.VSLine) OrElse TypeOf c Is ButtonBase _
                                           OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabPage
                If l_Libelle AndAlso c.Text.Trim = "" Then p_Fautes.Add(c.Name & " : pas de libellé")
                ' Une case à cocher montre son libellé entier : son texte et 15 px de case et d'écart (sous Mono, moins coupe le mot)
                If TypeOf c Is CheckBox AndAlso TextRenderer.MeasureText(c.Text, c.Font).Width + 15 > c.Width Then p_Fautes.Add(c.Name & " : « " & c.Text & " » coupé à " & c.Width)
                ' Les parties d'une boîte libellée (libellé, boîte, boutons) restent dans sa largeur, flèche de liste comprise,
                ' côte à côte : un bouton visible a sa place à côté de la boîte, et son contour quelle que soit son image
                If TypeOf c Is CalreVo.Controls.VSBox Then
                    Dim l_Parties As List(Of Control) = c.Controls.Cast(Of Control).Where(Function(p) p.Visible).ToList
                    For Each l_Partie As Control In l_Parties
                        If l_Partie.Left < 0 OrElse l_Partie.Right > c.ClientSize.Width Then p_Fautes.Add(c.Name & " : " & l_Partie.GetType.Name & " " & l_Partie.Bounds.ToString & " dépasse la largeur " & c.ClientSize.Width)
                        If l_Parties.Any(Function(p) p IsNot l_Partie AndAlso p.Bounds.IntersectsWith(l_Partie.Bounds)) Then p_Fautes.Add(c.Name & " : " & l_Partie.GetType.Name & " " & l_Partie.Bounds.ToString & " chevauche une autre partie")
                        If TypeOf l_Partie Is Button AndAlso CType(l_Partie, Button).FlatStyle = FlatStyle.Flat AndAlso CType(l_Partie, Button).FlatAppearance.BorderSize = 0 Then p_Fautes.Add(c.Name & " : bouton sans contour")
                    Next
                End If
            End If
            f_Verifier(c, p_Type, p_Fautes)
        Next
    End Sub

End Class
