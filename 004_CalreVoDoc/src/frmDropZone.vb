''' <summary>
''' Wraps pan_DropZone in a DragDropProcess and re-raises each dropped file's name and bytes as
''' DropEvent, and raises EscapeEvent when Escape is pressed. The label normally shows the text
''' stored by SetTexteAttente; SetTexteTemporaire replaces it for five seconds, after which the
''' timer puts that stored text back.
''' </summary>
Public Class frmDropZone
    Private WithEvents _oDropProcess As DragDropProcess
    Private _Texte_Attente As String

    Public Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    Private Sub Formulaire_Initialiser()
        _oDropProcess = New DragDropProcess(pan_DropZone)
        AddHandler _oDropProcess.DroppedByteArrayAvailable, AddressOf pnl_DropEvent
    End Sub

    Private Sub frmDropZone_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Docks the window in the bottom-right corner of the primary screen's working area, e.g.
        ' right edge 1920 and width 300 give Left 1620.
        Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Escape) Then
            RaiseEvent EscapeEvent(Me, New EventArgs)
        End If
    End Sub


    ''' <summary>
    ''' The forwarded sender is the DragDropProcess, not this form.
    ''' </summary>
    Public Sub pnl_DropEvent(ByVal sender As Object, ByVal filename As String, ByVal bytes() As Byte)
        RaiseEvent DropEvent(sender, filename, bytes)
    End Sub

    Public Event DropEvent As DroppedByteArrayAvailableHandler
    Public Event EscapeEvent As EventHandler

    Public Sub SetTexteAttente(ByVal p_Texte As String)
        _Texte_Attente = p_Texte
        lbl_DropZone.Text = _Texte_Attente
    End Sub

    Public Sub SetTexteTemporaire(ByVal p_Texte As String)
        ' Stopping first restarts the countdown, so each new message gets the full five seconds.
        If (Timer_DropZone.Enabled) Then
            Timer_DropZone.Stop()
        End If
        lbl_DropZone.Text = p_Texte
        Timer_DropZone.Interval = 5000
        Timer_DropZone.Start()
    End Sub

    Private Sub Timer_DropZone_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_DropZone.Tick
        ' Stopped so the tick fires only once per message.
        Timer_DropZone.Stop()
        lbl_DropZone.Text = _Texte_Attente
    End Sub
End Class
