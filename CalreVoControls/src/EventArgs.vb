''' <summary>Cell of a grid under the mouse (Row -1: no row).</summary>
Public Class VSCellPositionEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Row As Integer, ByVal p_Column As Integer, ByVal p_X As Integer, ByVal p_Y As Integer, ByVal p_Button As MouseButtons)
        Row = p_Row : Column = p_Column : X = p_X : Y = p_Y : MouseButton = p_Button
    End Sub

    Public ReadOnly Property Row() As Integer
    Public ReadOnly Property Column() As Integer
    Public ReadOnly Property X() As Integer
    Public ReadOnly Property Y() As Integer
    Public ReadOnly Property MouseButton() As MouseButtons
End Class

''' <summary>
''' Given to the CellFormat handlers of a column before a cell is drawn: they may change the
''' brushes, the font and the image of the cell.
''' </summary>
Public Class VSFormatCellEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Row As Integer, ByVal p_Column As Integer, ByVal p_RowState As eDataGridRowState, _
                   ByVal p_ForeBrush As Brush, ByVal p_BackBrush As Brush, ByVal p_Font As Font)
        Row = p_Row : Column = p_Column : RowState = p_RowState
        ForeBrush = p_ForeBrush : BackBrush = p_BackBrush : TextFont = p_Font
        ImageIndex = -1
    End Sub

    Public ReadOnly Property Row() As Integer
    ''' <summary>Index of the column given to its constructor.</summary>
    Public ReadOnly Property Column() As Integer
    Public ReadOnly Property RowState() As eDataGridRowState
    Public Property ForeBrush() As Brush
    Public Property BackBrush() As Brush
    Public Property TextFont() As Font
    Public Property ImageIndex() As Integer
End Class

Public Delegate Sub VSFormatCellEventHandler(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

''' <summary>One end of a drag and drop between grids.</summary>
Public Class VSGridDragEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Grid As VSDataGrid, ByVal p_HitType As DataGrid.HitTestType, ByVal p_Row As Integer)
        Grid = p_Grid : HitType = p_HitType : Row = p_Row
    End Sub

    Public ReadOnly Property Grid() As VSDataGrid
    Public ReadOnly Property HitType() As DataGrid.HitTestType
    Public ReadOnly Property Row() As Integer
End Class

''' <summary>Progress of a long work (export, cube build); Cancel stops it.</summary>
Public Class VSProcessingStepEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_StepText As String, ByVal p_StepPourcent As Integer)
        StepText = p_StepText : StepPourcent = p_StepPourcent
    End Sub

    Public ReadOnly Property StepText() As String
    Public ReadOnly Property StepPourcent() As Integer
    Public Property Cancel() As Boolean
End Class
