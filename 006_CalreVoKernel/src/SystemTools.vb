Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing

Public Class SystemTools

    ''' <summary>
    ''' A SessionName starting with RDP- or ICA- marks a remote session. A console session or an
    ''' unset variable gives False.
    ''' </summary>
    Public Shared Function MultiSession() As Boolean
        Dim Env As String
        Env = System.Environment.GetEnvironmentVariable("SessionName")
        If Not Env Is Nothing Then
            If Env.StartsWith("RDP-") OrElse Env.StartsWith("ICA-") Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Besides letters and digits from the top row and the keypad, space, Backspace, Delete and the
    ''' keypad minus and decimal keys also return True.
    ''' </summary>
    Public Shared Function Key_IsDigitOrLetter(ByVal KeyValue As Integer) As Boolean
        Select Case KeyValue
            Case Keys.Space, Keys.Back, Keys.Delete, Keys.Subtract, Keys.Decimal
                Return True
        End Select
        If KeyValue >= Keys.D0 AndAlso KeyValue <= Keys.D9 Then Return True
        If KeyValue >= Keys.A AndAlso KeyValue <= Keys.Z Then Return True
        If KeyValue >= Keys.NumPad0 AndAlso KeyValue <= Keys.NumPad9 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Both factors are 1 when the form is Nothing, has empty current dimensions, or uses another
    ''' scale mode.
    ''' </summary>
    Public Shared Sub SetScaleFactor(ByRef p_Form As Form, ByRef p_XScaleFactor As Single, ByRef p_YScaleFactor As Single)

        If p_Form Is Nothing OrElse p_Form.CurrentAutoScaleDimensions.IsEmpty Then
            p_XScaleFactor = 1.0F
            p_YScaleFactor = 1.0F
            Exit Sub
        End If

        ' Font mode compares against a 6x13 base size, so dimensions of 7x15 give about 1.17 by
        ' 1.15. Dpi mode compares against 96, so 144 gives 1.5.
        If p_Form.AutoScaleMode = AutoScaleMode.Font Then

            ' Si la autoscalemode est Font, il faut autoscaler selon le facteur des fonts
            p_XScaleFactor = p_Form.CurrentAutoScaleDimensions.Width / 6.0F
            p_YScaleFactor = p_Form.CurrentAutoScaleDimensions.Height / 13.0F

        ElseIf p_Form.AutoScaleMode = AutoScaleMode.Dpi Then

            ' Si la autoscalemode est Dpi , il faut autoscaler selon le facteur des dpi
            p_XScaleFactor = p_Form.CurrentAutoScaleDimensions.Width / 96.0F
            p_YScaleFactor = p_Form.CurrentAutoScaleDimensions.Height / 96.0F

        Else

            ' Pour les autres modes d'autoscale, il ne faut pas autoscaler
            p_XScaleFactor = 1.0F
            p_YScaleFactor = 1.0F

        End If

    End Sub

    ''' <summary>
    ''' Code 99 also passes, so unlisted 6.x minors count as Vista or later.
    ''' </summary>
    Public Shared Function WindowsVersion_IsVistaOrLater() As Boolean
        Return SupportedWindowsVersion() >= 6
    End Function

    ''' <summary>
    ''' Returns 0 for non-NT platforms and for NT before 5.1. It returns 5 for 5.1 and 5.2, 6 for
    ''' 6.0 and 7 for 6.1. Any other minor of major 5 or 6, and any later major, gives 99.
    ''' </summary>
    Public Shared Function SupportedWindowsVersion() As Short
        Dim osInfo As System.OperatingSystem
        osInfo = System.Environment.OSVersion
        '   6 = Vista, 7 = Windows 7
        '   5.2 = Windows Server 2003
        '   5.1 = Windows XP
        '   5.0 = Windows 2000
        Select Case osInfo.Platform
            Case PlatformID.Win32NT
                Select Case osInfo.Version.Major
                    Case Is < 5
                        Return 0
                    Case 5
                        Select Case osInfo.Version.Minor
                            Case 0
                                Return 0
                            Case 1
                                Return 5
                            Case 2
                                Return 5
                            Case Else
                                Return 99
                        End Select
                    Case 6
                        Select Case osInfo.Version.Minor
                            Case 0
                                Return 6
                            Case 1
                                Return 7
                            Case Else
                                Return 99
                        End Select
                    Case Else
                        Return 99
                End Select
            Case Else
                Return 0
        End Select
    End Function

End Class
