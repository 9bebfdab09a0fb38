''' <summary>
''' Gives numeric values for UNO cell alignment, font weight and font slant. Its shared helpers look
''' up or create number format ids in a document, build A1-style range text from 1-based or 0-based
''' coordinates, and turn colors into an integer RGB value. GetFormatId keeps a one-entry cache in
''' Static locals, and both range helpers go through ColumnNumber_to_Letter.
''' </summary>
Public Class OoCalcTools

    Public Const cHAlign_Left = 1 'com.sun.star.table.CellHoriJustify.LEFT
    Public Const cHAlign_Center = 2 'com.sun.star.table.CellHoriJustify.CENTER
    Public Const cHAlign_Right = 3 'com.sun.star.table.CellHoriJustify.RIGHT

    Public Const cVAlign_Top = 1 'com.sun.star.table.CellVertJustify.TOP
    Public Const cVAlign_Center = 2 'com.sun.star.table.CellVertJustify.CENTER
    Public Const cVAlign_Bottom = 3 'com.sun.star.table.CellVertJustify.BOTTOM

    Public Const cFontWeight_Thin = 50 'com.sun.star.awt.FontWeight.THIN
    Public Const cFontWeight_Normal = 100 'com.sun.star.awt.FontWeight.NORMAL
    Public Const cFontWeight_Bold = 150 'com.sun.star.awt.FontWeight.BOLD
    Public Const cFontWeight_Black = 200 'com.sun.star.awt.FontWeight.BLACK

    Public Const cFontSlant_None = 0 'com.sun.star.awt.FontSlant.NONE
    Public Const cFontSlant_Italic = 2 'com.sun.star.awt.FontSlant.ITALIC

    '=========================================================================
	Public Shared Function GetFormatId(ByRef p_oDoc As Object, ByVal p_NumberFormat As String) As Integer
		' Only the last format string, its document and its id are kept, shared by every caller.
		' Repeating the same string for the same document returns the cached id without asking p_oDoc.
		Static t_LastFormatId As Integer = 0
		Static t_LastFormat As String = ""
		Static t_LastDoc As Object = Nothing

		' The document match is by reference identity, so a different document object with the
		' same format string triggers a fresh lookup.
		If p_NumberFormat = t_LastFormat AndAlso p_oDoc Is t_LastDoc Then Return t_LastFormatId

		t_LastFormat = p_NumberFormat
		t_LastDoc = p_oDoc
		' queryKey returns -1 when the format string is not yet defined for the document's
		' CharLocale, which the next step checks for.
		t_LastFormatId = p_oDoc.getNumberFormats.queryKey(p_NumberFormat, p_oDoc.CharLocale, True)

		' si le format n'est pas defini alors le creer
		If t_LastFormatId = -1 Then
			Try
				t_LastFormatId = p_oDoc.getNumberFormats.addNew(p_NumberFormat, p_oDoc.CharLocale)
			Catch
				' If creation fails, 0 is cached for this string and document, so repeated calls
				' return 0 without trying addNew again.
				t_LastFormatId = 0
			End Try
		End If

		Return t_LastFormatId
	End Function

    '====================================================================
    Public Shared Function GetRangeText(ByVal p_Cell1_Row As Integer, ByVal p_Cell1_Column As Integer, ByVal p_Cell2_Row As Integer, ByVal p_Cell2_Column As Integer) As String
        ' Columns go through ColumnNumber_to_Letter, so columns past 256 yield no letters; row 1
        ' column 1 to row 3 column 28 gives "A1:AB3".
        Return ColumnNumber_to_Letter(p_Cell1_Column) & _
                p_Cell1_Row.ToString & _
                ":" & _
                ColumnNumber_to_Letter(p_Cell2_Column) & _
                p_Cell2_Row.ToString
    End Function

    '====================================================================
    Public Shared Function GetRangeTextBase0(ByVal p_Cell1_Row As Integer, ByVal p_Cell1_Column As Integer, ByVal p_Cell2_Row As Integer, ByVal p_Cell2_Column As Integer) As String
        ' Shifts 0-based coordinates to 1-based, so (0, 0, 2, 27) also gives "A1:AB3".
        Dim t_Cell1_Row As Integer = p_Cell1_Row + 1
        Dim t_Cell1_Column As Integer = p_Cell1_Column + 1
        Dim t_Cell2_Row As Integer = p_Cell2_Row + 1
        Dim t_Cell2_Column As Integer = p_Cell2_Column + 1

        Return ColumnNumber_to_Letter(t_Cell1_Column) & _
                t_Cell1_Row.ToString & _
                ":" & _
                ColumnNumber_to_Letter(t_Cell2_Column) & _
                t_Cell2_Row.ToString
    End Function

    '====================================================================
    Public Shared Function ColumnNumber_to_Letter(ByVal p_ColumnNumber As Integer) As String
        If p_ColumnNumber < 1 OrElse p_ColumnNumber > 256 Then Return ""
        If p_ColumnNumber <= 26 Then Return Chr(64 + p_ColumnNumber).ToString

        ' The first letter counts completed blocks of 26 and the second gives the place within the
        ' block, so 27 gives "AA" and 256 gives "IV"; anything outside 1 to 256 returns an empty
        ' string.
        Return Chr(64 + (p_ColumnNumber - 1) \ 26) & Chr(65 + (p_ColumnNumber - 1) Mod 26)
    End Function

    '=========================================================================
    Public Shared Function Color_to_Integer(ByVal Color As Color) As Integer
        ' Only red, green and blue are used; the alpha channel is dropped.
        Return RGB_to_Integer(Color.R, Color.G, Color.B)
    End Function

    '=========================================================================
    Public Shared Function RGB_to_Integer(ByVal R As Integer, ByVal G As Integer, ByVal B As Integer) As Integer
        Dim t_R, t_G, t_B As String
        Dim t_Color As String

        t_R = IIf(R <> 0, R.ToString("x"), "00")
        t_G = IIf(G <> 0, G.ToString("x"), "00")
        t_B = IIf(B <> 0, B.ToString("x"), "00")
        ' Builds "&HRRGGBB" with red in the high byte, and CInt then parses it: (255, 128, 0)
        ' gives &Hff8000 = 16744448.
        t_Color = "&H" & t_R.PadLeft(2, "0"c) & t_G.PadLeft(2, "0"c) & t_B.PadLeft(2, "0"c)

        Return CInt(t_Color)
    End Function

End Class
