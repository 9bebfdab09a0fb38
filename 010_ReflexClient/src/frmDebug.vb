' Debug console form that clears the selection whenever it is activated and adds Ctrl+A and Ctrl+C
' to its text box.
Option Explicit On
Option Strict On
Public Class frmDebug


    Private Sub frmDebug_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Each activation puts the caret at the start with nothing selected.
        txt_Console.SelectionStart = 0
        txt_Console.SelectionLength = 0

    End Sub

    Private Sub txt_Console_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Console.KeyDown

        If e.Control AndAlso (e.KeyCode = Keys.A) Then
            txt_Console.SelectAll()
            Return
        End If

        If e.Control AndAlso (e.KeyCode = Keys.C) Then
            ' Copies only when text is selected, so an empty selection leaves the clipboard
            ' unchanged.
            If txt_Console.SelectionLength > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(txt_Console.SelectedText)
            End If
            Return
        End If

    End Sub
End Class
