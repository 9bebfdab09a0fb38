' Hosts the cube form's shared default instance, its keyboard shortcuts, scroll preservation
' across activation and saving of the window placement. DefInstance hands out the shared instance
' only while it is alive, and UnloadDefInstance disposes and clears it. Escape sets a flag that
' OnClosing turns into an Abort dialog result. Deactivate saves the panel's scroll offset and
' Activated negates it before restoring it.
Partial Class frmCube
    Inherits System.Windows.Forms.Form

    Public Shared Sub UnloadDefInstance()
        If Not (s_DefInstance Is Nothing) Then
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub

    Public Shared ReadOnly Property DefInstance() As frmCube
        Get
            ' A disposed instance still held in the field is reported as Nothing, so callers never
            ' get a dead form.
            If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then
                Return Nothing
            Else
                Return s_DefInstance
            End If
        End Get
    End Property

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' The base call runs first, so KeyDown event handlers see the key before the shortcuts
        ' act.
        MyBase.OnKeyDown(e)

        Select Case e.KeyCode

            Case Keys.Escape
                ' OnClosing reads this flag to set DialogResult to Abort.
                _Btn_Escape_clic = True
                e.Handled = True
                Me.Close()

            Case Keys.F5
                btn_Construction_Calculer.Select()
                Cube_MiseAJour()

            Case Keys.F10
                ' F10, F11 and F12 act only with Ctrl held.
                If e.Control = True Then
                    Dim l_frm_Popup As New frmDebug()
                    l_frm_Popup.txt_Console.Text = vs_Cube.GetDebugInfos
                    l_frm_Popup.Show()
                End If

            Case Keys.F11
                If e.Control = True Then
                    Dim l_frm_Popup As New frmTableViewer()
                    l_frm_Popup.Formulaire_Configurer(vs_Cube.ReportTable)
                    l_frm_Popup.Show()
                End If

                'Copie dans le presse papier de la commande SQL généré par la dernière demande de chargement applicatif.
            Case Keys.F12
                If e.Control = True Then
                    ' Clipboard errors are swallowed, and the message box is then skipped too.
                    Try
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetText(_App_Cube.LastRequest)
                        MsgBox(_App_Cube.LastRequest)
                    Catch

                    End Try
                End If

        End Select
    End Sub

#Region " FORMULAIRE "

    Private Sub frmCube_Activated(ByVal sender As Object, ByVal e As System.EventArgs)

        ' AutoScrollPosition reads back negative offsets but takes positive ones, so a saved
        ' (0,-120) is restored as (0,120).
        _Cube_ScrollPosition.X *= -1
        _Cube_ScrollPosition.Y *= -1
        Me.pan_Cube.AutoScrollPosition = _Cube_ScrollPosition
    End Sub
    Private Sub frmCube_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)

        _Cube_ScrollPosition = Me.pan_Cube.AutoScrollPosition
    End Sub
    Private Sub frmListe_LocationChanged_OR_ReSizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Moves and resizes raised before loading completes are not saved.
        If _FormulaireCharge = True Then
            ' Minimized bounds are skipped, and maximized ones too, so that reopening restores the
            ' last state over the last normal placement.
            If Me.WindowState <> FormWindowState.Minimized Then
                g_AppLayer.UserBaseSettings.frmCube_State = Me.WindowState
                If Me.WindowState = FormWindowState.Normal Then g_AppLayer.UserBaseSettings.frmCube_Location = New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height)
            End If
        End If
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If _Btn_Escape_clic = True Then
            ' Without Escape, DialogResult is left unchanged.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
        MyBase.OnClosing(e)
    End Sub
#End Region


End Class
