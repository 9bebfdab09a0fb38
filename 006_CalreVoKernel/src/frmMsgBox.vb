#Region "Import..."


#End Region

''' <summary>
''' Personalized dialog box.
''' This dialog box allows to show to the user an information window with customized buttons.
''' </summary>
''' <remarks></remarks>
Public Class frmMsgBox
#Region "Members"

	''' <summary>
	''' Records which button closed the dialog. Load resets it to Button3 each time the form is
	''' shown.
	''' </summary>
	Private _MsgBoxResult As eMsgBoxResult

#End Region

#Region "Constructor"

	''' <summary>
	''' Class constructor.
	''' </summary>
	''' <remarks></remarks>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Sub New()
		MyBase.New()

		Me.InitializeComponent()
	End Sub

#End Region

#Region "Properties"
	''' <summary>
	''' (Get/Set) The dialog box title.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Title() As String
		Get
			Return MyBase.Text
		End Get
		Set(ByVal value As String)
			MyBase.Text = value
		End Set
	End Property

	''' <summary>
	''' (Get) The result of the message box.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property MsgBoxResult() As eMsgBoxResult
		Get
			Return _MsgBoxResult
		End Get
	End Property

#End Region

#Region "Methods"

	''' <summary>
	''' Display a message box to the user.
	''' </summary>
	''' <param name="p_Message">The message to display.</param>
	''' <param name="p_Button1">The first button. If nothing, the first button is disabled.</param>
	''' <param name="p_Button2">The second button. If nothing, the second button is disabled.</param>
	''' <param name="p_Button3">The third button. If nothing, the third button is disabled.</param>
	''' <param name="p_Button4">The fourth button. If nothing, the fourth button is disabled.</param>
	''' <param name="p_Icon">The icon to display.</param>
	''' <param name="p_Title">The title of the window.</param>
	''' <returns>The button that user clicked.</returns>
	''' <remarks></remarks>
	Public Shared Function ShowMsg(ByVal p_Message As String, ByVal p_Button1 As String, _
																 ByVal p_Button2 As String, _
																 ByVal p_Button3 As String, _
																 ByVal p_Button4 As String, _
																 ByVal p_Icon As eMsgBoxIcon, _
																 ByVal p_Title As String) As eMsgBoxResult
		Dim msgBox As New frmMsgBox()
		Dim result As eMsgBoxResult
		Dim lineCount As Integer

		With msgBox
			If p_Icon = eMsgBoxIcon.None Then
				.Icon.Visible = False
			Else
				' The enum value minus one is the ImageList1 index, so value 1 picks image 0. Only
				' values 1 to 5 map to one of the five images.
				.Icon.Image = .ImageList1.Images(p_Icon - 1)
			End If

			' A null or empty label hides the button. The others keep their designer positions,
			' anchored bottom-right, so a hidden button leaves a gap.
			If String.IsNullOrEmpty(p_Button1) Then
				.Button1.Visible = False
			Else
				.Button1.Text = p_Button1
			End If

			If String.IsNullOrEmpty(p_Button2) Then
				.Button2.Visible = False
			Else
				.Button2.Text = p_Button2
			End If

			If String.IsNullOrEmpty(p_Button3) Then
				.Button3.Visible = False
			Else
				.Button3.Text = p_Button3
			End If

			If String.IsNullOrEmpty(p_Button4) Then
				.Button4.Visible = False
			Else
				.Button4.Text = p_Button4
			End If

			.Text = p_Title
			.Message.Text = p_Message

			' Beyond 4 line breaks, each extra one adds 16 pixels of height. For example, 7 breaks
			' give (7 - 4) * 16 = 48 more pixels. The bottom-anchored buttons move down with the
			' form.
			lineCount = StringTools.Compter_Occurences(p_Message, vbNewLine)
			If lineCount > 4 Then
				' Increase size
				.Height += (lineCount - 4) * 16
			End If

			.ShowDialog()

			' The result must be read before Dispose. A form shown with ShowDialog is not disposed
			' when it closes.
			result = .MsgBoxResult
			.Dispose()

		End With

		Return result
	End Function

	''' <summary>
	''' This method occurs when the form is loaded.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub frmMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' Escape or the title-bar close therefore reports Button3, even when Button3 is hidden.
		_MsgBoxResult = eMsgBoxResult.Button3
	End Sub

	''' <summary>
	''' This method occurs when a key is pressed.
	''' </summary>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
		' KeyPreview lets the form see Escape before the focused button. The result stays at its
		' Load default.
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If
	End Sub

#Region "Controls Behavior"

	''' <summary>
	''' Occurs when the user click on the first button.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
		Handles Button1.Click
		' The result is set before Close so ShowMsg can read it after ShowDialog returns. The
		' other three buttons follow the same order.
		_MsgBoxResult = eMsgBoxResult.Button1
		Me.Close()
	End Sub

	''' <summary>
	''' Occurs when the user click on the second button.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
		_MsgBoxResult = eMsgBoxResult.Button2
		Me.Close()
	End Sub

	''' <summary>
	''' Occurs when the user click on the third button.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		_MsgBoxResult = eMsgBoxResult.Button3
		Me.Close()
	End Sub

	''' <summary>
	''' Occurs when the user click on the fourth button.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		_MsgBoxResult = eMsgBoxResult.Button4
		Me.Close()
	End Sub

#End Region

#End Region
End Class
