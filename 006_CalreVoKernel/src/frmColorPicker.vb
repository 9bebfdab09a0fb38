' Shows a modal colour picker that lays a palette out as a honeycomb of 127 hexagons in thirteen
' rows and returns the colour picked. The caller runs Formulaire_Configurer first, which copies
' the palette's colours into a 13 by 13 grid keyed by each colour's picker row and column and sets
' the hexagon size. Painting reads that grid, and a mouse click is mapped back through the same
' geometry to a grid cell whose colour is then asked of the palette. OK or a double click closes
' with DialogResult.OK, Escape or Annuler with Abort, and CouleurChoisie holds the result.
#Region "Imports"
Imports System.Drawing.Imaging
#End Region

Public Class frmColorPicker

#Region "Declaration des variables"
    Dim _Local As ClaLocalisation
    Dim _CouleurChoisie As Color
    ''' <summary>
    ''' Colour for each zero-based (row, column) cell; cells with no palette colour stay white, and
    ''' cells past a row's length are never drawn.
    ''' </summary>
    Dim _MatriceCouleurs(12, 12) As Color
    Dim _oPalette As claPalette
    ''' <summary>
    ''' Left indent of each row in half-hexagon steps; a row holds 13 minus its offset hexagons, so
    ''' rows run 7, 8 … 13 … 8, 7 wide, giving the hexagonal outline.
    ''' </summary>
    Dim _Decalage() As Integer = {6, 5, 4, 3, 2, 1, 0, 1, 2, 3, 4, 5, 6}
    ''' <summary>
    ''' Size unit in pixels; each hexagon is 6 units wide and 7 high. Zero until
    ''' Formulaire_Configurer runs.
    ''' </summary>
    Dim _UniteCalcul As Integer
#End Region

#Region "Accesseurs des proprietes"


    ''' <summary>
    ''' Read by the caller after the dialog returns OK; holds the starting colour until a hexagon is
    ''' clicked.
    ''' </summary>
    Public ReadOnly Property CouleurChoisie() As Color
        Get
            Return _CouleurChoisie
        End Get
    End Property
#End Region

#Region "Constructeur de la classe"
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque entre l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub
#End Region

#Region "Overrides"
    ''' <summary>
    ''' Escape gives Abort, the same result as Annuler, which closes the form when shown modally.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As  _
        System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Abort
        End If
    End Sub
#End Region

#Region "Methodes privees servant à la gestion du formulaire"
    ''' <summary>
    ''' Pulls the form left or up so it is not cut off by the right or bottom edge of the primary
    ''' screen's working area.
    ''' </summary>
    Private Sub frmColorPicker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.Left + Me.Width > Screen.PrimaryScreen.WorkingArea.Right Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        End If

        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Bottom Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        End If
    End Sub
    Private Sub Formulaire_Initialiser()

        ' Initialisation de la localisation
        _Local = New ClaLocalisation("calrevo.kernel")

        Call Formulaire_Localiser()
    End Sub
    ''' <summary>
    ''' Each text is fetched by key, with the French text passed as the second argument.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        With _Local
            Me.Text = .GetText("_#0015", "Choix d'une couleur")
            btn_OK.Text = .GetText("_#0160", "OK")
            btn_Annuler.Text = .GetText("_#0161", "Annuler")
            lbl_Nouvelle.Text = .GetText("_#0016", "Couleur choisie") & " :"
            lbl_Ancienne.Text = .GetText("_#0017", "Couleur courante") & " :"
        End With

    End Sub
    ''' <summary>
    ''' Must run before the form is shown, since painting and hit testing read the grid and unit set
    ''' here. A colour absent from the palette (looked up by ARGB key) is replaced by the palette's
    ''' nearest one, so it can be found on the grid and outlined. Both swatches start equal.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_Palette As claPalette, ByVal p_Color As Color)
        _oPalette = p_Palette

        Call f_Remplir_Matrice()

        If p_Palette.Couleurs.ContainsKey(p_Color.ToArgb) Then
            _CouleurChoisie = p_Color
        Else
            _CouleurChoisie = _oPalette.GetCouleurApprochante(p_Color).Color
        End If

        Me.pic_Ancienne.BackColor = _CouleurChoisie
        Me.pic_Nouvelle.BackColor = _CouleurChoisie
        ' Example: a 270-pixel-wide box gives 270 \ 90 + 1 = 4 pixels per unit.
        _UniteCalcul = pic_Dessin.Width \ 90 + 1

    End Sub
#End Region

#Region "Methodes privees servans à dessiner"
    Private Sub Pic_Dessin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic_Dessin.Paint
        Call f_Dessiner_Hexagones(e)
    End Sub
    Private Sub f_Dessiner_Hexagones(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim i_Current As Integer
        Dim j_Current As Integer
        Dim i_New As Integer
        Dim j_New As Integer
        Dim Limite As Integer

        i_Current = 0
        j_Current = 0
        i_New = 0
        j_New = 0

        ' Fills each hexagon row by row and remembers where the current and chosen colours sit; if
        ' a colour occurs in more than one cell, the last one scanned wins. Because of the ElseIf,
        ' when both swatches are equal only the current position is recorded.
        For i As Integer = 1 To 13
            Limite = 13 - _Decalage(i - 1)
            For j As Integer = 1 To Limite
                Call f_Dessiner_Un_Hexagone(i, j, e)

                'Stocker les couleurs courante et nouvelle pour les restituer apres
                If _MatriceCouleurs(i - 1, j - 1) = pic_Ancienne.BackColor Then
                    i_Current = i
                    j_Current = j
                ElseIf _MatriceCouleurs(i - 1, j - 1) = pic_Nouvelle.BackColor Then
                    i_New = i
                    j_New = j
                End If
            Next
        Next

        ' Outlines are drawn after all fills so no neighbour's fill covers them; the current
        ' colour's outline is drawn last, on top.
        If i_New > 0 Then
            Call f_Dessiner_Un_Contour(i_New, j_New, e)
        End If

        If i_Current > 0 Then
            Call f_Dessiner_Un_Contour(i_Current, j_Current, e)
        End If


    End Sub
    Private Sub f_Dessiner_Un_Hexagone(ByVal i As Short, ByVal j As Short, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Hexagone As New ClaHexagone(i, j, _UniteCalcul, _Decalage)
        Dim p() As Point
        Dim monBrush As SolidBrush

        p = {Hexagone.P1, Hexagone.P2, Hexagone.P3, Hexagone.P4, Hexagone.P5, Hexagone.P6}

        ' A brush is created and released per hexagon because each cell has its own colour.
        monBrush = New SolidBrush(_MatriceCouleurs(i - 1, j - 1))
        e.Graphics.FillPolygon(monBrush, p)
        monBrush.Dispose()

    End Sub
    Private Sub f_Dessiner_Un_Contour(ByVal i As Short, ByVal j As Short, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Hexagone As New ClaHexagone(i, j, _UniteCalcul, _Decalage)
        Dim p() As Point
        Dim monPen As Pen

        p = {Hexagone.P1, Hexagone.P2, Hexagone.P3, Hexagone.P4, Hexagone.P5, Hexagone.P6}

        monPen = New Pen(Color.Black)
        e.Graphics.DrawPolygon(monPen, p)
        monPen.Dispose()

    End Sub
    Private Sub PicDessin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Dessin.MouseDown
        Dim HexagoneSurligne As Point
        Dim i As Short, j As Short

        HexagoneSurligne = f_Chercher_HexagoneClique(e.X, e.Y)
        i = HexagoneSurligne.X
        j = HexagoneSurligne.Y

        ' Clicks between hexagons return -1 and are ignored. Refresh repaints so the outline moves
        ' to the new cell, and the second click of a double click also confirms as OK.
        If i > -1 Then

            'Selectionner la Couleur correspondante à cet hexagone.
            Call f_Selectionner_Couleur(i, j)
            pic_Dessin.Refresh()

            If e.Clicks = 2 Then
                btn_OK_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans cells in drawing order and returns the first whose centre is close enough, as
    ''' one-based (row, column), or (-1, -1) when none is.
    ''' </summary>
    Private Function f_Chercher_HexagoneClique(ByVal p_X As Integer, ByVal p_Y As Integer) As Point
        Dim i As Short, j As Short, Limite As Short

        'Cette fonction a pour but de determiner les coordonnees i et j de l hexagone courant.
        For i = 1 To 13
            Limite = 13 - _Decalage(i - 1)
            For j = 1 To Limite
                If f_Souris_DansHexagone(p_X, p_Y, i, j) Then
                    Return New Point(i, j)
                End If
            Next
        Next

        Return New Point(-1, -1)

    End Function

    ''' <summary>
    ''' Euclidean distance from the point to the hexagon's centre; the Double results are rounded
    ''' when stored as Integer.
    ''' </summary>
    Private Function f_Distance_Souris_Centre(ByVal p_x As Integer, ByVal p_y As Integer, ByVal p_i As Short, ByVal p_j As Short) As Integer

        Dim Dist As Integer, DiffX As Integer, DiffY As Integer, DiffXcarre As Integer, DiffYcarre As Integer
        Dim Hexa_de_Reference As New ClaHexagone(p_i, p_j, _UniteCalcul, _Decalage)
        Dim Sommecarres As Integer

        DiffX = p_x - Hexa_de_Reference.Centre.X
        DiffY = p_y - Hexa_de_Reference.Centre.Y
        DiffXcarre = DiffX ^ 2
        DiffYcarre = DiffY ^ 2

        Sommecarres = DiffXcarre + DiffYcarre

        Dist = Math.Sqrt(Sommecarres)
        Return Dist

    End Function

    Private Function f_Souris_DansHexagone(ByVal p_X As Integer, ByVal p_Y As Integer, ByVal p_i As Short, ByVal p_j As Short) As Boolean

        Dim Dist As Integer

        Dist = f_Distance_Souris_Centre(p_X, p_Y, p_i, p_j)

        ' The test uses a circle of radius 3 units, the hexagon's half-width, so the corners near
        ' neighbouring edges fall outside it; with 4-pixel units, a click 11 pixels from a centre
        ' counts and one 12 pixels away does not.
        If Dist < (3 * _UniteCalcul) Then
            Return True
        End If

        Return False
    End Function

    Private Sub f_Selectionner_Couleur(ByVal p_i As Short, ByVal p_j As Short)
        ' Converts back to zero-based picker coordinates, the same keys used to fill the grid.
        _CouleurChoisie = _oPalette.GetCouleurFromPicker(p_i - 1, p_j - 1).Color
        pic_Nouvelle.BackColor = _CouleurChoisie
    End Sub

    Private Sub f_Remplir_Matrice()


        For i As Integer = 0 To 12
            For j As Integer = 0 To 12
                _MatriceCouleurs(i, j) = Color.White
            Next
        Next

        For Each o_Coul As claCouleur In _oPalette.Couleurs.Values
            ' PickerX is the row and PickerY the column, matching the (i - 1, j - 1) lookups made
            ' when drawing.
            _MatriceCouleurs(o_Coul.PickerX, o_Coul.PickerY) = o_Coul.Color
        Next
    End Sub
#End Region

#Region "Methodes privees servant de gestion"

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

#End Region

    ''' <summary>
    ''' Computes the six corners and the centre of the hexagon at one-based row i and column j;
    ''' corners run clockwise on screen from the top point.
    ''' </summary>
    Friend Class ClaHexagone
        Public Origine As Point
        Public P1 As Point
        Public P2 As Point
        Public P3 As Point
        Public P4 As Point
        Public P5 As Point
        Public P6 As Point
        Public Centre As Point

        Public Sub New(ByVal i As Short, ByVal j As Short, ByVal p_UniteCalcul As Integer, ByVal p_Decalage() As Integer)

            f_GetOrigine(Origine.X, Origine.Y, p_UniteCalcul, p_Decalage, i, j)
            f_getCentre(Centre.X, Centre.Y, p_UniteCalcul, p_Decalage, Origine)

            ' With unit 4 and row 1 (offset 6), column 1: origin (84, 12), corners (96,12),
            ' (108,20), (108,32), (96,40), (84,32), (84,20).
            P1.X = Origine.X + (3 * p_UniteCalcul) : P1.Y = Origine.Y
            P2.X = Origine.X + (6 * p_UniteCalcul) : P2.Y = Origine.Y + (2 * p_UniteCalcul)
            P3.X = Origine.X + (6 * p_UniteCalcul) : P3.Y = Origine.Y + (5 * p_UniteCalcul)
            P4.X = Origine.X + (3 * p_UniteCalcul) : P4.Y = Origine.Y + (7 * p_UniteCalcul)
            P5.X = Origine.X : P5.Y = Origine.Y + (5 * p_UniteCalcul)
            P6.X = Origine.X : P6.Y = Origine.Y + (2 * p_UniteCalcul)
        End Sub
        Private Sub f_GetOrigine(ByRef X As Integer, ByRef Y As Integer, ByVal p_UniteCalcul As Short, ByVal p_Decalage() As Integer, ByVal i As Short, ByVal j As Short)
            'Cette fonction renvoie les coordonnees du point en haut à gauche de l hexagone.
            X = 3 * p_UniteCalcul + p_Decalage(i - 1) * (3 * p_UniteCalcul) + 6 * p_UniteCalcul * (j - 1)
            ' Rows step 5 units down while hexagons are 7 high, so each row's pointed tops fit
            ' between the bottoms of the row above; each offset step shifts a row by half a
            ' hexagon width.
            Y = 3 * p_UniteCalcul + 5 * p_UniteCalcul * (i - 1)
        End Sub
        Private Sub f_getCentre(ByRef X As Integer, ByRef Y As Integer, ByVal p_UniteCalcul As Short, ByVal p_Decalage() As Integer, ByVal p_Origine As Point)
            'Cette fonction renvoie les coordonnees du centre de l hexagone.
            X = p_Origine.X + 3 * p_UniteCalcul
            ' The half unit is rounded when stored as Integer: with unit 3, 10.5 becomes 10 under
            ' Visual Basic's round-half-to-even conversion.
            Y = p_Origine.Y + (7 * p_UniteCalcul / 2)
        End Sub
    End Class
End Class
