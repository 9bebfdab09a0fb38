' Lets the user pick a GDI+ hatch style from a grid of swatches, with a full-width "no pattern"
' bar above the grid, and returns the pick through MotifChoisi. The caller must call
' Formulaire_Configurer with the current style before showing the form. That call fills the style
' table, records the style as both the old and the chosen value, and computes the layout that
' painting and hit-testing share. Clicks on pic_Dessin are mapped back to a table cell, which
' updates the chosen value and repaints the previews. A double-click or OK closes with OK, while
' Escape or Annuler closes with Abort, and throughout, -1 stands for "no pattern".
Imports System.Drawing.Drawing2D.HatchStyle

Public Class frmHatchPicker
    '''<summary>Objet permettant la localisation de toute partie de texte du formulaire</summary>
    Private _Local As ClaLocalisation

    ''' <summary>
    ''' Chosen style as an integer HatchStyle value, or -1 when the "no pattern" bar is selected; it
    ''' gets a dark blue frame and is shown in pic_Nouveau.
    ''' </summary>
    Private _MotifChoisi As Integer
    ''' <summary>
    ''' Style passed to Formulaire_Configurer, or -1 if it is not in the table; it gets a lighter
    ''' blue frame and is shown in pic_Ancien so the user can compare.
    ''' </summary>
    Private _MotifAncien As Integer

    '''<summary>Liste des motifs</summary>
    Private _MatriceMotif(6, 5) As Integer

    '''<summary>Largeur des carrés de motif</summary>
    Private _LargeurCarre As Integer

    '''<summary>Espacement entre deux carrés de motif</summary>
    Private _EspacementCarres As Integer

    '''<summary>Distance entre la gauche du PictureBox 
    ''' et l'abscisse du premier carré</summary>
    Private _X_Depart As Integer
    '''<summary>Distance entre le sommet du PictureBox 
    ''' et l'ordonnée du premier carré</summary>
    Private _Y_Depart As Integer

    Private _Text_Sans_Motif As String
    ''' <summary>
    ''' Centred, single-line, ellipsis-trimmed format used to write the "no pattern" label inside
    ''' its bar.
    ''' </summary>
    Private _TextFormat As Drawing.StringFormat

    Private Const MAX_MOTIF As Integer = 52

    ''' <summary>
    ''' Casts the chosen value to HatchStyle; when "no pattern" was picked the result is -1, which
    ''' is not a named HatchStyle member, so callers must test for it.
    ''' </summary>
    Public ReadOnly Property MotifChoisi() As Drawing.Drawing2D.HatchStyle
        Get
            Return CType(_MotifChoisi, Drawing.Drawing2D.HatchStyle)
        End Get
    End Property

    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' Escape ends the dialog the same way as Annuler, by setting DialogResult to Abort, which
    ''' closes a modal form.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

    ''' <summary>
    ''' Pulls the form back inside the primary screen's working area if it overflows to the right or
    ''' bottom; e.g. Left 1800, Width 300 and a working-area right of 1920 give Left 1620. Only the
    ''' right and bottom edges are checked.
    ''' </summary>
    Private Sub frmColorPicker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Me.Left + Me.Width > Screen.PrimaryScreen.WorkingArea.Right Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        End If
        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Bottom Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        End If
    End Sub

    Private Sub Formulaire_Initialiser()
        Me._Local = New ClaLocalisation("calrevo.kernel")

        Me.Formulaire_Localiser()

        Me._TextFormat = New Drawing.StringFormat()
        With Me._TextFormat
            .Alignment = Drawing.StringAlignment.Center
            .LineAlignment = Drawing.StringAlignment.Center
            .Trimming = Drawing.StringTrimming.EllipsisCharacter
            .FormatFlags = Drawing.StringFormatFlags.NoWrap
        End With
    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = Me._Local.GetText("_#0018", "Choix d'un motif de hachurage")
        Me.btn_OK.Text = Me._Local.GetText("_#0160", "OK")
        Me.btn_Annuler.Text = Me._Local.GetText("_#0161", "Annuler")

        Me.lbl_Nouvelle.Text = Me._Local.GetText("_#0019", "Motif choisi") & " :"
        Me.lbl_Ancienne.Text = Me._Local.GetText("_#0020", "Motif courant") & " :"

        Me._Text_Sans_Motif = Me._Local.GetText("_#0021", "Sans motif")
    End Sub

    ''' <summary>
    ''' Must run before the form is shown: f_Remplir_Matrice fills the table that the lookup and all
    ''' drawing read, and the layout fields stay zero until the end of this method.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_Motif As Drawing.Drawing2D.HatchStyle)
        Me.f_Remplir_Matrice()

        ' A style not present in the table is treated as "no pattern", so the preview and the
        ' highlighted frame always match a drawable item.
        If Me.f_Existe_dans_Matrice(p_Motif) Then
            Me._MotifAncien = CInt(p_Motif)
        Else
            Me._MotifAncien = -1
        End If
        Me._MotifChoisi = Me._MotifAncien
        ' Only the two previews are repainted here; they depend on the style values but not on the
        ' layout computed below.
        Me.pic_Ancien.Refresh()
        Me.pic_Nouveau.Refresh()

        ' Centres the block on pic_Dessin: six 20 px columns with five 6 px gaps make 150 px wide,
        ' and eight rows (the bar plus seven pattern rows) with seven gaps make 202 px high; a 200
        ' px wide box gives _X_Depart = (200 - 150) \ 2 = 25.
        Me._LargeurCarre = 20
        Me._EspacementCarres = 6
        Me._X_Depart = (Me.pic_Dessin.Width - _
                           (Me._LargeurCarre * 6 + _
                            Me._EspacementCarres * 5)) \ 2
        Me._Y_Depart = (Me.pic_Dessin.Height - _
                           (Me._LargeurCarre * 8 + _
                            Me._EspacementCarres * 7)) \ 2
    End Sub

    ''' <summary>
    ''' Fixed 7 x 6 table of HatchStyle values, 42 in all, laid out as on screen: the first index is
    ''' the row, the second the column.
    ''' </summary>
    Private Sub f_Remplir_Matrice()
        Me._MatriceMotif(0, 0) = 6
        Me._MatriceMotif(0, 1) = 7
        Me._MatriceMotif(0, 2) = 8
        Me._MatriceMotif(0, 3) = 9
        Me._MatriceMotif(0, 4) = 10
        Me._MatriceMotif(0, 5) = 11
        Me._MatriceMotif(1, 0) = 34
        Me._MatriceMotif(1, 1) = 35
        Me._MatriceMotif(1, 2) = 32
        Me._MatriceMotif(1, 3) = 33
        Me._MatriceMotif(1, 4) = 31
        Me._MatriceMotif(1, 5) = 30
        Me._MatriceMotif(2, 0) = 0
        Me._MatriceMotif(2, 1) = 25
        Me._MatriceMotif(2, 2) = 29
        Me._MatriceMotif(2, 3) = 1
        Me._MatriceMotif(2, 4) = 24
        Me._MatriceMotif(2, 5) = 28
        Me._MatriceMotif(3, 0) = 19
        Me._MatriceMotif(3, 1) = 3
        Me._MatriceMotif(3, 2) = 23
        Me._MatriceMotif(3, 3) = 18
        Me._MatriceMotif(3, 4) = 2
        Me._MatriceMotif(3, 5) = 22
        Me._MatriceMotif(4, 0) = 43
        Me._MatriceMotif(4, 1) = 4
        Me._MatriceMotif(4, 2) = 48
        Me._MatriceMotif(4, 3) = 49
        Me._MatriceMotif(4, 4) = 50
        Me._MatriceMotif(4, 5) = 41
        Me._MatriceMotif(5, 0) = 44
        Me._MatriceMotif(5, 1) = 51
        Me._MatriceMotif(5, 2) = 5
        Me._MatriceMotif(5, 3) = 52
        Me._MatriceMotif(5, 4) = 42
        Me._MatriceMotif(5, 5) = 47
        Me._MatriceMotif(6, 0) = 39
        Me._MatriceMotif(6, 1) = 38
        Me._MatriceMotif(6, 2) = 45
        Me._MatriceMotif(6, 3) = 40
        Me._MatriceMotif(6, 4) = 37
        Me._MatriceMotif(6, 5) = 36
    End Sub

    ''' <summary>
    ''' Tells whether a style can be shown as selected, and -1 counts as present. Exit For leaves
    ''' only the inner loop, so the outer loop keeps scanning, but once set the result stays True.
    ''' </summary>
    Private Function f_Existe_dans_Matrice(ByVal p_Motif As Integer) As Boolean
        Dim l_Existe As Boolean = False

        If p_Motif = -1 Then
            l_Existe = True
        Else

            For i As Integer = 0 To Me._MatriceMotif.GetUpperBound(0)
                For j As Integer = 0 To Me._MatriceMotif.GetUpperBound(1)
                    If Me._MatriceMotif(i, j) = p_Motif Then
                        l_Existe = True
                        Exit For
                    End If
                Next j
            Next i

        End If
        Return l_Existe
    End Function

    ''' <summary>
    ''' The table's row index i gives the vertical position and column index j the horizontal one,
    ''' hence the swapped arguments to f_Dessiner_Un_Motif.
    ''' </summary>
    Private Sub f_Dessiner_Motifs(ByVal e As PaintEventArgs)

        Me.f_Dessiner_Rectangle_Sans_Motif(e.Graphics)

        For i As Integer = 0 To Me._MatriceMotif.GetUpperBound(0)
            For j As Integer = 0 To Me._MatriceMotif.GetUpperBound(1)
                Me.f_Dessiner_Un_Motif(CShort(j), CShort(i), _
                                       Me._MatriceMotif(i, j), e.Graphics)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Draws the full-width bar in the first layout row with the same frame rule as the swatches:
    ''' dark blue if "no pattern" is chosen, otherwise blue if it was the old value, otherwise
    ''' black.
    ''' </summary>
    Private Sub f_Dessiner_Rectangle_Sans_Motif(ByVal g As Drawing.Graphics)
        Dim l_Rectangle As New Drawing.Rectangle
        With l_Rectangle
            .X = Me._X_Depart
            .Y = Me._Y_Depart
            .Width = Me._LargeurCarre * 6 + Me._EspacementCarres * 5
            .Height = Me._LargeurCarre
        End With
        g.DrawRectangle(Pens.Black, l_Rectangle)

        If Me._MotifChoisi = -1 Then
            Using l_Pen As New Drawing.Pen(Color.DarkBlue, 3)
                g.DrawRectangle(l_Pen, l_Rectangle)
            End Using
        ElseIf Me._MotifAncien = -1 Then
            Using l_Pen As New Drawing.Pen(Color.Blue, 3)
                g.DrawRectangle(l_Pen, l_Rectangle)
            End Using
        Else
            g.DrawRectangle(Pens.Black, l_Rectangle)
        End If

        g.DrawString(Me._Text_Sans_Motif, Me.Font, _
                     Brushes.Black, l_Rectangle, Me._TextFormat)
    End Sub

    ''' <summary>
    ''' Here i is the screen column and j the table row; the row is shifted by one because the bar
    ''' takes the first line. For table row 2, column 3 the square sits at X = _X_Depart + 26 * 3 =
    ''' _X_Depart + 78 and Y = _Y_Depart + 26 * 3.
    ''' </summary>
    Private Sub f_Dessiner_Un_Motif(ByVal i As Short, ByVal j As Short, _
                                    ByVal p_Motif As Integer, _
                                    ByVal g As Drawing.Graphics)
        Dim l_Hatch As New Drawing.Drawing2D.HatchBrush( _
            CType(p_Motif, Drawing.Drawing2D.HatchStyle), _
            Color.Black, Color.White)

        Dim l_Rectangle As New Drawing.Rectangle
        With l_Rectangle
            .X = Me._X_Depart + (Me._LargeurCarre + Me._EspacementCarres) * i
            .Y = Me._Y_Depart + (Me._LargeurCarre + Me._EspacementCarres) * (j + 1)
            .Width = Me._LargeurCarre
            .Height = Me._LargeurCarre
        End With

        g.FillRectangle(l_Hatch, l_Rectangle)
        ' A brush is created per square on every paint, so it is released right after the fill.
        l_Hatch.Dispose()

        ' The chosen style is tested before the old one, so when both are the same that square
        ' shows the dark blue frame.
        If p_Motif = Me._MotifChoisi Then
            Using l_Pen As New Drawing.Pen(Color.DarkBlue, 3)
                g.DrawRectangle(l_Pen, l_Rectangle)
            End Using
        ElseIf p_Motif = Me._MotifAncien Then
            Using l_Pen As New Drawing.Pen(Color.Blue, 3)
                g.DrawRectangle(l_Pen, l_Rectangle)
            End Using
        Else
            g.DrawRectangle(Pens.Black, l_Rectangle)
        End If
    End Sub

    ''' <summary>
    ''' Returns (row, column) of the clicked square, (-1, -1) for the bar, or (-2, -2) when the
    ''' point hits neither, including the gaps between squares. The bar is tested first, and the
    ''' rectangles reuse the drawing geometry so clicks and swatches line up.
    ''' </summary>
    Private Function f_Chercher_MotifClique(ByVal p_X As Integer, _
                                            ByVal p_Y As Integer) As Point
        Dim i As Integer
        Dim j As Integer

        If Me.f_Souris_Dans_Sans_Motif(p_X, p_Y) Then
            Return New Point(-1, -1)
        End If

        For i = 0 To Me._MatriceMotif.GetUpperBound(0)
            For j = 0 To Me._MatriceMotif.GetUpperBound(1)
                If Me.f_Souris_Dans_Motif(p_X, p_Y, CShort(j), CShort(i)) Then
                    Return New Point(i, j)
                End If
            Next j
        Next i

        Return New Point(-2, -2)
    End Function

    ''' <summary>
    ''' This rectangle must stay identical to the one in f_Dessiner_Rectangle_Sans_Motif, or clicks
    ''' near the bar's edges will not match what is drawn.
    ''' </summary>
    Private Function f_Souris_Dans_Sans_Motif(ByVal p_X As Integer, _
                                              ByVal p_Y As Integer) As Boolean
        Dim l_Rectangle As New Drawing.Rectangle
        With l_Rectangle
            .X = Me._X_Depart
            .Y = Me._Y_Depart
            .Width = Me._LargeurCarre * 6 + Me._EspacementCarres * 5
            .Height = Me._LargeurCarre
        End With
        If l_Rectangle.Contains(p_X, p_Y) Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' Same geometry as f_Dessiner_Un_Motif, argument order included: i is the column and j the
    ''' table row.
    ''' </summary>
    Private Function f_Souris_Dans_Motif(ByVal p_X As Integer, ByVal p_Y As Integer, _
                                         ByVal i As Short, ByVal j As Short) As Boolean
        Dim l_Rectangle As New Drawing.Rectangle
        With l_Rectangle
            .X = Me._X_Depart + (Me._LargeurCarre + Me._EspacementCarres) * i
            .Y = Me._Y_Depart + (Me._LargeurCarre + Me._EspacementCarres) * (j + 1)
            .Width = Me._LargeurCarre
            .Height = Me._LargeurCarre
        End With
        If l_Rectangle.Contains(p_X, p_Y) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' i = -1 selects "no pattern" and j is then ignored. pic_Dessin is repainted so the dark blue
    ''' frame moves to the new pick.
    ''' </summary>
    Private Sub f_Selectionner_Motif(ByVal i As Integer, ByVal j As Integer)
        If i = -1 Then
            Me._MotifChoisi = -1
        Else
            Me._MotifChoisi = Me._MatriceMotif(i, j)
        End If
        Me.pic_Nouveau.Refresh()
        Me.pic_Dessin.Refresh()
    End Sub

    Private Sub PicDessin_MouseDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles pic_Dessin.MouseDown
        Dim l_Point As Point = Me.f_Chercher_MotifClique(e.X, e.Y)
        Dim i As Short = CShort(l_Point.X)
        Dim j As Short = CShort(l_Point.Y)

        ' Any value above -2 means the bar or a swatch was hit, while clicks in gaps or margins
        ' change nothing. A double-click first selects the item, then closes as OK.
        If i > -2 Then
            Me.f_Selectionner_Motif(i, j)

            If e.Clicks = 2 Then
                Me.btn_OK_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub pic_ancien_Paint(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.PaintEventArgs) _
                                     Handles pic_Ancien.Paint
        Dim f As Drawing.Brush

        ' Old-value preview: plain white for "no pattern", otherwise the hatch in black on white
        ' over the whole box.
        If Me._MotifAncien = -1 Then
            f = New Drawing.SolidBrush(Color.White)
        Else
            f = New Drawing.Drawing2D.HatchBrush( _
                CType(Me._MotifAncien, Drawing.Drawing2D.HatchStyle), _
                Color.Black, Color.White)
        End If
        e.Graphics.FillRectangle(f, Me.pic_Ancien.ClientRectangle)
        f.Dispose()
    End Sub

    Private Sub pic_nouveau_Paint(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.PaintEventArgs) _
                                     Handles pic_Nouveau.Paint
        Dim f As Drawing.Brush

        ' Same rule as the old preview, applied to the current pick.
        If Me._MotifChoisi = -1 Then
            f = New Drawing.SolidBrush(Color.White)
        Else
            f = New Drawing.Drawing2D.HatchBrush( _
                CType(Me._MotifChoisi, Drawing.Drawing2D.HatchStyle), _
                Color.Black, Color.White)
        End If
        e.Graphics.FillRectangle(f, Me.pic_Nouveau.ClientRectangle)
        f.Dispose()
    End Sub

    Private Sub Pic_Dessin_Paint(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.PaintEventArgs) _
                                     Handles pic_Dessin.Paint
        f_Dessiner_Motifs(e)
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Setting DialogResult closes a modal form, after which the caller reads MotifChoisi.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Cancelling reports Abort, the same result as Escape.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub
End Class
