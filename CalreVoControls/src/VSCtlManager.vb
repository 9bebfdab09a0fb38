''' <summary>Works on all the boxes of a form: checks the entries, prints the boxes.</summary>
Public Class VSCtlManager

    ''' <summary>
    ''' Checks each visible, editable VSTextBox of the controls (and of their children): a
    ''' numeric box holds a number between its MinValue and MaxValue, an e-mail box an address.
    ''' The first wrong box is told to the user and gets the focus; the result is then False.
    ''' </summary>
    Public Function Valider_Saisie_VSTextBox(ByVal p_Controls As Control.ControlCollection) As Boolean
        For Each c As Control In p_Controls
            Dim t As VSTextBox = TryCast(c, VSTextBox)
            If t IsNot Nothing Then
                If t.Visible AndAlso t.Enabled AndAlso Not t.ReadOnly Then
                    Dim l_Msg As String = Nothing
                    If t.IsIncorrectValue() Then
                        l_Msg = VSTextBox.Msg_IncorrectValue
                    ElseIf Not t.IsValueInRange() Then
                        l_Msg = VSTextBox.Msg_MinMax.Replace("%1", t.MinValue.ToString).Replace("%2", t.MaxValue.ToString)
                    ElseIf TypeOf t Is VSEmailTextBox AndAlso Not CType(t, VSEmailTextBox).IsEmailValid() Then
                        l_Msg = VSEmailTextBox.Msg_IncorrectEmail
                    End If
                    If l_Msg IsNot Nothing Then
                        MsgBox(If(t.LabelText.Length > 0, t.LabelText & " : ", "") & l_Msg, MsgBoxStyle.Exclamation)
                        t.Focus()
                        Return False
                    End If
                End If
            ElseIf c.HasChildren Then
                If Not Valider_Saisie_VSTextBox(c.Controls) Then Return False
            End If
        Next
        Return True
    End Function

    Private Shared ReadOnly _Mono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' Graphics.DrawString on a page. Mono's printer (a page in hundredths of an inch, at a printer's
    ''' resolution) draws a string as on a page of pixels taken as points, and clips it at its box in
    ''' hundredths: there the string is drawn at 0.72 (points a hundredth) and clipped by the page's clip,
    ''' so the paper shows what the preview shows. Returns the characters of s that fit in r, measured as drawn.
    ''' </summary>
    Public Shared Function Imprimer_Chaine(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal b As Brush, ByVal r As RectangleF, Optional ByVal sf As StringFormat = Nothing) As Integer
        Dim chars As Integer, lines As Integer
        If Not _Mono OrElse g.PageUnit <> GraphicsUnit.Display OrElse g.DpiX = 96 Then
            g.MeasureString(s, f, r.Size, sf, chars, lines)
            g.DrawString(s, f, b, r, sf)
            Return chars
        End If
        Dim l_Etat As Drawing2D.GraphicsState = g.Save()
        g.IntersectClip(r)
        g.ScaleTransform(0.72F, 0.72F)
        sf = CType(If(sf, StringFormat.GenericDefault).Clone, StringFormat)
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
        g.MeasureString(s, f, r.Size, sf, chars, lines)
        g.DrawString(s, f, b, r, sf)
        g.Restore(l_Etat)
        Return chars
    End Function

    ''' <summary>
    ''' Prints the label and the text of each visible box of the controls (and of their
    ''' children) at its place on the form, moved by p_Offset.
    ''' </summary>
    Public Sub Imprimer_Controles_DataBox(ByVal e As Printing.PrintPageEventArgs, ByVal p_Controls As Control.ControlCollection, ByVal p_Offset As Point)
        Dim f As Font = New Font("Arial", 8)
        For Each c As Control In p_Controls
            If Not c.Visible Then Continue For
            Dim x As Integer = c.Left + p_Offset.X
            Dim y As Integer = c.Top + p_Offset.Y
            Dim l_Label As String = Nothing, l_Value As String = Nothing, l_BoxWidth As Integer = c.Width
            If TypeOf c Is VSBox Then
                Dim b As VSBox = CType(c, VSBox)
                l_Label = b.LabelText
                l_BoxWidth = b.BoxWidth
                If TypeOf c Is VSComboBox Then
                    l_Value = CType(c, VSComboBox).SelectedDisplayMember
                Else
                    l_Value = c.Text
                End If
            ElseIf TypeOf c Is VSCheckBox Then
                l_Label = c.Text
                l_Value = If(CType(c, VSCheckBox).Checked, "[X]", "[ ]")
                l_BoxWidth = 20
            ElseIf c.HasChildren AndAlso Not TypeOf c Is UserControl Then
                Imprimer_Controles_DataBox(e, c.Controls, New Point(x, y))
                Continue For
            Else
                Continue For
            End If
            Dim boxLeft As Integer = x + c.Width - l_BoxWidth
            Imprimer_Chaine(e.Graphics, l_Label, f, Brushes.Black, New RectangleF(x, y, Math.Max(0, boxLeft - x), c.Height))
            Imprimer_Chaine(e.Graphics, l_Value, f, Brushes.Black, New RectangleF(boxLeft, y, l_BoxWidth, c.Height))
        Next
    End Sub

End Class
