''' <summary>Box of a VSDiagram1: Level 0 above the central box, 1 the central box, 2 below.</summary>
Public Class VSDiagramBox
    ''' <summary>
    ''' Lines of the box text by index; the Text setter may leave empty lines where it fills a gap.
    ''' </summary>
    Private _Lines As New List(Of String)

    Friend Sub New(ByVal p_Key As Object, ByVal p_Level As Integer, ByVal p_Relation As Integer)
        ' Key, level and relation are fixed at creation; AddBox compares all three to refuse a
        ' duplicate box.
        Key = p_Key : Level = p_Level : Relation = p_Relation
    End Sub

    Public ReadOnly Property Key() As Object
    Public ReadOnly Property Id_Box() As Integer
        Get
            ' CInt raises an exception when Key does not convert to Integer.
            Return CInt(Key)
        End Get
    End Property
    Public ReadOnly Property Level() As Integer
    ''' <summary>Relation of the stack the box is in (-1: none).</summary>
    Public ReadOnly Property Relation() As Integer
    ''' <summary>
    ''' Color.Empty makes Draw use the diagram's BoxBackColor.
    ''' </summary>
    Public Property BackColor() As Color = Color.Empty
    Public Property MaxLinksIn() As Integer
    Public Property MaxLinksOut() As Integer
    ''' <summary>
    ''' X, Y, Width and Height are overwritten by DoLayout each time it runs.
    ''' </summary>
    Public Property X() As Integer
    Public Property Y() As Integer
    Public Property Width() As Integer
    Public Property Height() As Integer
    Public Property Selected() As Boolean

    ''' <summary>Line p_Index of the text of the box.</summary>
    Public Property Text(ByVal p_Index As Integer) As String
        Get
            ' Reading past the last line gives "" rather than an error.
            Return If(p_Index < _Lines.Count, _Lines(p_Index), "")
        End Get
        Set(ByVal value As String)
            ' Pads with empty lines: setting Text(2) = "x" on an empty box gives "", "" and "x".
            While _Lines.Count <= p_Index
                _Lines.Add("")
            End While
            _Lines(p_Index) = value
        End Set
    End Property

    Friend ReadOnly Property AllText() As String
        Get
            ' Empty lines are dropped, so "", "" and "x" show "x" alone on the first line of the
            ' box.
            Return String.Join(vbCrLf, _Lines.FindAll(Function(s) s.Length > 0).ToArray)
        End Get
    End Property

    Friend ReadOnly Property Bounds() As Rectangle
        Get
            Return New Rectangle(X, Y, Width, Height)
        End Get
    End Property
End Class

''' <summary>Link between the central box and another box of a VSDiagram1.</summary>
Public Class VSDiagramLink
    Friend Sub New(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Top As Boolean)
        Id_Link = p_Id : Key = p_Key : IsTopLink = p_Top
    End Sub

    Public ReadOnly Property Id_Link() As Integer
    ''' <summary>Key of the box linked to the central box.</summary>
    Public ReadOnly Property Key() As Object
    Public ReadOnly Property IsTopLink() As Boolean
    ''' <summary>Upper end of the link.</summary>
    Public Property Anchor1() As Point
    ''' <summary>Lower end of the link.</summary>
    Public Property Anchor2() As Point
    Public Property LabelText() As String = ""
    Public Property LabelVisible() As Boolean = True
    ''' <summary>
    ''' A value above 0 fixes the label width in Draw; 0 lets Draw measure the text.
    ''' </summary>
    Public Property LabelWith() As Integer = 0
    ''' <summary>
    ''' -1 means the label has no image.
    ''' </summary>
    Public Property LabelImageIndex() As Integer = -1
    ''' <summary>
    ''' False makes HitLink pass over the link, so the mouse can neither click nor select it.
    ''' </summary>
    Public Property Selectable() As Boolean = True
    Public Property Selected() As Boolean

    Friend Function LabelBounds(ByVal p_Width As Integer, ByVal p_Height As Integer) As Rectangle
        ' The label is centred on the link's midpoint: anchors (100,50) and (200,150) with width
        ' 40 and height 20 give the rectangle (130,90,40,20).
        Dim mx As Integer = (Anchor1.X + Anchor2.X) \ 2
        Dim my As Integer = (Anchor1.Y + Anchor2.Y) \ 2
        Return New Rectangle(mx - p_Width \ 2, my - p_Height \ 2, p_Width, p_Height)
    End Function
End Class

Public Class VSDiagramBoxClicEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Box As VSDiagramBox, ByVal p_Button As MouseButtons, ByVal p_Location As Point)
        Box = p_Box : MouseButton = p_Button : Location = p_Location
    End Sub

    ''' <summary>Point of the click in the diagram.</summary>
    Public ReadOnly Property Location() As Point

    Public ReadOnly Property Box() As VSDiagramBox
    Public ReadOnly Property MouseButton() As MouseButtons
End Class

Public Class VSDiagramLinkClicEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Link As VSDiagramLink, ByVal p_Button As MouseButtons, ByVal p_Location As Point)
        Link = p_Link : MouseButton = p_Button : Location = p_Location
    End Sub

    ''' <summary>Point of the click in the diagram.</summary>
    Public ReadOnly Property Location() As Point

    Public ReadOnly Property Link() As VSDiagramLink
    Public ReadOnly Property MouseButton() As MouseButtons
End Class

''' <summary>
''' Diagram of the relations of one company: the central box, the boxes above (parents) and
''' below (subsidiaries), each joined to the central box by a link with a label; the boxes of
''' one relation are stacked side by side. Boxes and links can be clicked and selected.
''' </summary>
Public Class VSDiagram1
    Inherits Panel

    ''' <summary>
    ''' Order matters to HitBox: the first box holding the point wins.
    ''' </summary>
    Private _Boxes As New List(Of VSDiagramBox)
    Private _Links As New List(Of VSDiagramLink)
    ''' <summary>
    ''' Links need it: AddLink returns Nothing while it is Nothing, and DoLayout anchors every link
    ''' on it.
    ''' </summary>
    Private _Central As VSDiagramBox
    Private _MaxRelation As Integer

    Public Event BoxClick(ByVal sender As Object, ByVal e As VSDiagramBoxClicEventArgs)
    Public Event BoxDoubleClick(ByVal sender As Object, ByVal e As VSDiagramBoxClicEventArgs)
    Public Event LinkClick(ByVal sender As Object, ByVal e As VSDiagramLinkClicEventArgs)
    Public Event LinkDoubleClick(ByVal sender As Object, ByVal e As VSDiagramLinkClicEventArgs)
    Public Event DiagramClick(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        ' User-painted with double buffering, and repainted on each resize because the layout is
        ' centred on the width.
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        ' Scrolling uses the AutoScrollMinSize set by DoLayout; OnPaint and Hit both shift by
        ' AutoScrollPosition.
        Me.AutoScroll = True
    End Sub

#Region "Look"
    Public Property ArrowHeight() As Integer = 35
    Public Property BoxBackColor() As Color = Color.LightGoldenrodYellow
    Public Property BoxLines() As Integer = 1
    Public Property BoxTextAlignment() As StringAlignment = StringAlignment.Center
    Public Property BoxWidth() As Integer = 140
    Public Property CentralBoxLines() As Integer = 2
    Public Property HorizontalMargin() As Integer = 20
    Public Property ImageList() As ImageList
    Public Property LevelSpacing() As Integer = 60
    Public Property LinkLabelBackColor() As Color = Color.LightBlue
    Public Property LinkLabelBorderColor() As Color = Color.LightBlue
    Public Property LinkLabelOnArrow() As Boolean = True
    Public Property LinkLabelWidth() As Integer = 38
    ''' <summary>Space between the boxes of one relation.</summary>
    Public Property StackSpacing() As Integer = 4
    Public Property VerticalMargin() As Integer = 10
#End Region

#Region "Content"
    Public Sub Clear()
        _Boxes.Clear()
        _Links.Clear()
        _Central = Nothing
        Me.Invalidate()
    End Sub

    ''' <summary>Number of relation types, that is of possible stacks.</summary>
    Public Sub SetMaxRelation(ByVal p_Count As Integer)
        _MaxRelation = p_Count
    End Sub

    Private Function AddBox(ByVal p_Key As Object, ByVal p_Level As Integer, ByVal p_Relation As Integer) As VSDiagramBox
        For Each b As VSDiagramBox In _Boxes
            ' A box with the same level, relation and key is not added again; the caller gets
            ' Nothing.
            If b.Level = p_Level AndAlso b.Relation = p_Relation AndAlso Object.Equals(b.Key, p_Key) Then Return Nothing
        Next
        Dim box As New VSDiagramBox(p_Key, p_Level, p_Relation)
        _Boxes.Add(box)
        ' Each new box relays out the whole diagram.
        DoLayout()
        Return box
    End Function

    Public Function AddCentralBox(ByVal p_Key As Object) As VSDiagramBox
        ' _Central takes whatever AddBox returns, Nothing included, and links are anchored on it.
        _Central = AddBox(p_Key, 1, -1)
        Return _Central
    End Function

    Public Function AddTopBox(ByVal p_Key As Object) As VSDiagramBox
        Return AddBox(p_Key, 0, -1)
    End Function

    Public Function AddBottomBox(ByVal p_Key As Object) As VSDiagramBox
        Return AddBox(p_Key, 2, -1)
    End Function

    Public Function AddTopStackBox(ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramBox
        Return AddBox(p_Key, 0, p_Relation)
    End Function

    Public Function AddBottomStackBox(ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramBox
        Return AddBox(p_Key, 2, p_Relation)
    End Function

    Private Function AddLink(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Top As Boolean, ByVal p_Relation As Integer) As VSDiagramLink
        If _Central Is Nothing Then Return Nothing
        Dim level As Integer = If(p_Top, 0, 2)
        ' The link needs a box at the matching level with the same relation and key; the same key
        ' may still be linked more than once.
        If Not _Boxes.Exists(Function(b) b.Level = level AndAlso b.Relation = p_Relation AndAlso Object.Equals(b.Key, p_Key)) Then Return Nothing
        Dim l As New VSDiagramLink(p_Id, p_Key, p_Top)
        _Links.Add(l)
        DoLayout()
        Return l
    End Function

    Public Function AddTopLink(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramLink
        ' AddLink is given relation -1, so only a box with relation -1 at level 0, as AddTopBox
        ' makes, matches.
        Return AddLink(p_Id, p_Key, True, -1)
    End Function

    Public Function AddBottomLink(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramLink
        ' As in AddTopLink, relation -1 is passed, so only a box made by AddBottomBox matches.
        Return AddLink(p_Id, p_Key, False, -1)
    End Function

    Public Function AddTopStackLink(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramLink
        Return AddLink(p_Id, p_Key, True, p_Relation)
    End Function

    Public Function AddBottomStackLink(ByVal p_Id As Integer, ByVal p_Key As Object, ByVal p_Relation As Integer) As VSDiagramLink
        Return AddLink(p_Id, p_Key, False, p_Relation)
    End Function

    Public Function GetBoxSelected() As VSDiagramBox
        ' The first selected box; a single click in Hit clears all selections before setting one.
        Return _Boxes.Find(Function(b) b.Selected)
    End Function

    Public Function GetLinkSelected() As VSDiagramLink
        Return _Links.Find(Function(l) l.Selected)
    End Function

    ''' <summary>The link of the box with this key.</summary>
    Public Function GetLink(ByVal p_Key As Object) As VSDiagramLink
        ' The first link whose key equals p_Key, top or bottom.
        Return _Links.Find(Function(l) Object.Equals(l.Key, p_Key))
    End Function

    ''' <summary>Clears the selection, as a click on the background does.</summary>
    Public Sub ClickInDiagram()
        For Each b As VSDiagramBox In _Boxes
            b.Selected = False
        Next
        For Each l As VSDiagramLink In _Links
            l.Selected = False
        Next
        Me.Invalidate()
    End Sub
#End Region

#Region "Layout and drawing"
    Private Function BoxOf(ByVal l As VSDiagramLink) As VSDiagramBox
        ' The box is matched on level and key only, not relation; the first in _Boxes wins.
        Return _Boxes.Find(Function(b) b.Level = If(l.IsTopLink, 0, 2) AndAlso Object.Equals(b.Key, l.Key))
    End Function

    Private Sub DoLayout()
        ' With Font.Height 13: lineH 15, h = 1 * 15 + 6 = 21 and hc = 2 * 15 + 6 = 36 for the
        ' default line counts.
        Dim lineH As Integer = Me.Font.Height + 2
        Dim h As Integer = BoxLines * lineH + 6
        Dim hc As Integer = CentralBoxLines * lineH + 6
        For lvl As Integer = 0 To 2
            ' A copy of the loop variable for the lambda below.
            Dim level As Integer = lvl
            Dim row As List(Of VSDiagramBox) = _Boxes.FindAll(Function(b) b.Level = level)
            ' Sorting by relation keeps each relation's boxes together; List.Sort is not stable,
            ' so order within a relation may differ from order of addition.
            row.Sort(Function(a, b) a.Relation.CompareTo(b.Relation))
            Dim total As Integer = 0
            For k As Integer = 0 To row.Count - 1
                ' Relations -1, 2 and 2 with BoxWidth 140, margin 20 and spacing 4 give 140 + 160
                ' + 144 = 444.
                total += BoxWidth + If(k = 0, 0, If(row(k).Relation >= 0 AndAlso row(k).Relation = row(k - 1).Relation, StackSpacing, HorizontalMargin))
            Next
            ' The row is centred but starts no nearer than HorizontalMargin; AutoScrollMinSize has
            ' width 0, so a wider row runs past the right edge.
            Dim x As Integer = Math.Max(HorizontalMargin, (Me.ClientSize.Width - total) \ 2)
            ' With h 21, hc 36, LevelSpacing 60 and VerticalMargin 10, levels 0, 1 and 2 start at
            ' y 10, 91 and 187.
            Dim y As Integer = VerticalMargin + If(level = 0, 0, If(level = 1, h + LevelSpacing, h + hc + 2 * LevelSpacing))
            For k As Integer = 0 To row.Count - 1
                ' Only boxes with the same relation of 0 or more are packed by StackSpacing;
                ' neighbouring boxes of relation -1 keep HorizontalMargin.
                If k > 0 Then x += If(row(k).Relation >= 0 AndAlso row(k).Relation = row(k - 1).Relation, StackSpacing, HorizontalMargin)
                Dim b As VSDiagramBox = row(k)
                b.X = x : b.Y = y : b.Width = BoxWidth : b.Height = If(level = 1, hc, h)
                x += BoxWidth
            Next
        Next
        If _Central IsNot Nothing Then
            For Each l As VSDiagramLink In _Links
                Dim b As VSDiagramBox = BoxOf(l)
                If b Is Nothing Then Continue For
                If l.IsTopLink Then
                    ' Both kinds of link run from the upper box's bottom centre to the lower box's
                    ' top centre, so the arrow at Anchor2 always points down.
                    l.Anchor1 = New Point(b.X + b.Width \ 2, b.Y + b.Height)
                    l.Anchor2 = New Point(_Central.X + _Central.Width \ 2, _Central.Y)
                Else
                    l.Anchor1 = New Point(_Central.X + _Central.Width \ 2, _Central.Y + _Central.Height)
                    l.Anchor2 = New Point(b.X + b.Width \ 2, b.Y)
                End If
            Next
        End If
        ' Height of the three levels: 2 * 10 + 2 * 21 + 36 + 2 * 60 = 218 with the numbers above.
        Me.AutoScrollMinSize = New Size(0, 2 * VerticalMargin + 2 * h + hc + 2 * LevelSpacing)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Relayout keeps the rows centred in the new width.
        DoLayout()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Shifting by AutoScrollPosition, which is negative when scrolled, moves the content with
        ' the scroll bars.
        e.Graphics.TranslateTransform(Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)
        Draw(e.Graphics)
    End Sub

    ''' <summary>Draws the diagram (on the screen or on a printed page).</summary>
    Public Sub Print(ByVal g As Graphics)
        ' Draws with the caller's Graphics as it is, without the scroll shift of OnPaint.
        Draw(g)
    End Sub

    Private Sub Draw(ByVal g As Graphics)
        ' Links are drawn first so the boxes cover their ends.
        For Each l As VSDiagramLink In _Links
            Using p As New Pen(If(l.Selected, Color.Red, Color.DimGray), If(l.Selected, 2, 1))
                ' The arrow head is drawn at the line's end, Anchor2.
                p.CustomEndCap = New Drawing2D.AdjustableArrowCap(4, 4)
                g.DrawLine(p, l.Anchor1, l.Anchor2)
            End Using
            If l.LabelVisible AndAlso (l.LabelText.Length > 0 OrElse l.LabelImageIndex >= 0) Then
                ' Width is LabelWith when above 0, else the measured text plus 20 but at least
                ' LinkLabelWidth.
                Dim w As Integer = If(l.LabelWith > 0, l.LabelWith, Math.Max(LinkLabelWidth, CInt(g.MeasureString(l.LabelText, Me.Font).Width) + 20))
                Dim r As Rectangle = l.LabelBounds(w, Me.Font.Height + 4)
                Using br As New SolidBrush(LinkLabelBackColor), pn As New Pen(LinkLabelBorderColor)
                    g.FillRectangle(br, r)
                    g.DrawRectangle(pn, r)
                End Using
                Dim tx As Integer = r.X
                ' The image is a square of the label height less 2 at its left, and the text
                ' starts after it.
                If ImageList IsNot Nothing AndAlso l.LabelImageIndex >= 0 AndAlso l.LabelImageIndex < ImageList.Images.Count Then
                    g.DrawImage(ImageList.Images(l.LabelImageIndex), r.X + 1, r.Y + 1, r.Height - 2, r.Height - 2)
                    tx += r.Height
                End If
                g.DrawString(l.LabelText, Me.Font, Brushes.Black, New RectangleF(tx, r.Y + 2, r.Right - tx, r.Height))
            End If
        Next
        For Each b As VSDiagramBox In _Boxes
            Using br As New SolidBrush(If(b.BackColor.IsEmpty, BoxBackColor, b.BackColor)), pn As New Pen(If(b.Selected, Color.Red, Color.Black), If(b.Selected, 2, 1))
                g.FillRectangle(br, b.Bounds)
                g.DrawRectangle(pn, b.Bounds)
            End Using
            Using sf As New StringFormat
                sf.Alignment = BoxTextAlignment
                sf.LineAlignment = StringAlignment.Center
                sf.Trimming = StringTrimming.EllipsisCharacter
                ' AllText's lines are drawn in the box, cut with an ellipsis when they don't fit.
                g.DrawString(b.AllText, Me.Font, Brushes.Black, b.Bounds, sf)
            End Using
        Next
    End Sub
#End Region

#Region "Mouse"
    Private Function HitBox(ByVal p As Point) As VSDiagramBox
        Return _Boxes.Find(Function(b) b.Bounds.Contains(p))
    End Function

    Private Function HitLink(ByVal p As Point) As VSDiagramLink
        For Each l As VSDiagramLink In _Links
            If Not l.Selectable Then Continue For
            ' The label area is tested at width Max(LinkLabelWidth, 40) whether or not a label is
            ' drawn.
            If l.LabelBounds(Math.Max(LinkLabelWidth, 40), Me.Font.Height + 4).Contains(p) Then Return l
            ' near the segment
            Dim a As Point = l.Anchor1, b As Point = l.Anchor2
            Dim len2 As Double = (b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2
            ' A link whose two anchors coincide can only be hit through its label.
            If len2 = 0 Then Continue For
            ' t places the nearest point of the segment, clamped to its ends: a (0,0), b (0,100)
            ' and p (3,50) give t 0.5, nearest (0,50), distance 3, within 4, a hit.
            Dim t As Double = Math.Max(0, Math.Min(1, ((p.X - a.X) * (b.X - a.X) + (p.Y - a.Y) * (b.Y - a.Y)) / len2))
            If Math.Sqrt((a.X + t * (b.X - a.X) - p.X) ^ 2 + (a.Y + t * (b.Y - a.Y) - p.Y) ^ 2) <= 4 Then Return l
        Next
        Return Nothing
    End Function

    Private Sub Hit(ByVal e As MouseEventArgs, ByVal p_Double As Boolean)
        ' To content coordinates: scrolled 40 down, AutoScrollPosition.Y is -40 and a click at y
        ' 10 lands at y 50.
        Dim p As New Point(e.X - Me.AutoScrollPosition.X, e.Y - Me.AutoScrollPosition.Y)
        Dim box As VSDiagramBox = HitBox(p)
        ' A box takes priority over a link under the same point.
        Dim link As VSDiagramLink = If(box Is Nothing, HitLink(p), Nothing)
        If Not p_Double Then
            ' A single click clears the selection then selects what was hit; a double click keeps
            ' the selection of the click before it.
            ClickInDiagram()
            If box IsNot Nothing Then box.Selected = True
            If link IsNot Nothing Then link.Selected = True
        End If
        If box IsNot Nothing Then
            ' The event args carry e.Location, the point in the control without the scroll shift.
            If p_Double Then RaiseEvent BoxDoubleClick(Me, New VSDiagramBoxClicEventArgs(box, e.Button, e.Location)) Else RaiseEvent BoxClick(Me, New VSDiagramBoxClicEventArgs(box, e.Button, e.Location))
        ElseIf link IsNot Nothing Then
            If p_Double Then RaiseEvent LinkDoubleClick(Me, New VSDiagramLinkClicEventArgs(link, e.Button, e.Location)) Else RaiseEvent LinkClick(Me, New VSDiagramLinkClicEventArgs(link, e.Button, e.Location))
        ElseIf Not p_Double Then
            ' A double click on the background raises no event.
            RaiseEvent DiagramClick(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Hit(e, False)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Hit(e, True)
    End Sub
#End Region

End Class
