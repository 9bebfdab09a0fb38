''' <summary>
''' Holds Excel's numeric codes for alignment, line style, border weight and border edge. It also
''' has shared helpers that turn an Excel version number into a display name or a column limit, and
''' that build A1-style range text from 1-based row and column numbers. GetRangeText relies on
''' ColumnNumber_2_Letter for both corners, and no state is kept.
''' </summary>
Public Class ExcelTools

    ''' <summary>
    ''' Values are the Excel enumeration numbers named in the trailing comments; horizontal and
    ''' vertical centering share -4108.
    ''' </summary>
    Public Const cHAlign_Left = -4131 'xlHAlignLeft
    Public Const cHAlign_Center = -4108 'xlHAlignCenter
    Public Const cHAlign_Right = -4152 'xlHAlignRight
    Public Const cVAlign_Top = -4160 'xlVAlignTop
    Public Const cVAlign_Center = -4108 'xlVAlignCenter
    Public Const cVAlign_Bottom = -4107 'xlVAlignBottom

    Public Const cLineStyle_Continuous = 1 'xlContinuous
    Public Const cBorderWeight_Hairline = 1 'xlHairline
    Public Const cBorderWeight_Thin = 2 'xlThin
    Public Const cBorderWeight_Medium = -4138 'xlMedium
    Public Const cBorderWeight_Thick = 4 'xlThick

    Public Const cBorderIndex_Left = 7 'xlEdgeLeft
    Public Const cBorderIndex_Top = 8 'xlEdgeTop
    Public Const cBorderIndex_Bottom = 9 'xlEdgeBottom
    Public Const cBorderIndex_Right = 10 'xlEdgeRight
    Public Const cBorderIndex_InsideVertical = 11 'xlInsideVertical
    Public Const cBorderIndex_InsideHorizontal = 12 'xlInsideHorizontal

    '====================================================================
    Public Shared Function GetVersionText(ByVal p_Excel_VersionNumber As Integer) As String
        Select Case p_Excel_VersionNumber
            Case 8 : Return "Excel 97"
            Case 9 : Return "Excel 2000"
            Case 10 : Return "Excel 2002"
            Case 11 : Return "Excel 2003"
            Case 12 : Return "Excel 2007"
            Case 14 : Return "Excel 2010"
            ' Numbers not listed, such as 13 or 15, fall through to a generic label like "Excel
            ' 15".
            Case Else : Return "Excel " & p_Excel_VersionNumber
        End Select
    End Function

    '====================================================================
    Public Shared Function GetMaxColumns(ByVal p_Excel_VersionNumber As Integer) As Integer
        Select Case p_Excel_VersionNumber
            ' Versions below 12 get the 256-column limit and 12 or later get 16384, so 11 returns
            ' 256 and 14 returns 16384.
            Case Is < cBorderIndex_InsideHorizontal : Return 256
            Case Else : Return 16384
        End Select
    End Function

    '====================================================================
    Public Shared Function GetRangeText(ByVal p_Cell1_Row As Integer, ByVal p_Cell1_Column As Integer, ByVal p_Cell2_Row As Integer, ByVal p_Cell2_Column As Integer) As String
        Return ColumnNumber_2_Letter(p_Cell1_Column) & _
                p_Cell1_Row.ToString & _
                ":" & _
                ColumnNumber_2_Letter(p_Cell2_Column) & _
                p_Cell2_Row.ToString
    End Function

    '====================================================================
    Public Shared Function ColumnNumber_2_Letter(ByVal p_ColumnNumber As Integer) As String
        Dim t_Reste As Integer
        Dim t_Letters As String

        t_Letters = ""
        Do While p_ColumnNumber <> 0
            ' Bijective base 26: subtracting 1 before Mod and integer division maps 1 to A and 26
            ' to Z with no zero digit. For 28, the first pass gives remainder 1 (B) and leaves 1,
            ' and the second gives remainder 0 (A), so letters build right to left into "AB"; 0
            ' returns an empty string.
            t_Reste = (p_ColumnNumber - 1) Mod 26
            p_ColumnNumber = (p_ColumnNumber - 1) \ 26

            t_Letters = Chr(65 + t_Reste) & t_Letters
        Loop

        Return t_Letters
    End Function

End Class
