''' <summary>
''' A notification window, placed at the bottom-right of the screen's working area, slides up by
''' growing from a 1-pixel height, stays open for a while, then slides back down and closes.
''' MovePopup moves the window one step per call, so a caller must call it repeatedly. MoveUp and
''' MoveDown each run a whole rise or fall in a blocking loop. All three share _Position, _Step,
''' _Position_Start and _Position_Open, and each recomputes the height from the position so the
''' bottom edge stays fixed.
''' </summary>
Public Class frmPopUp

#Region "Propriétées"

    Public Property Texte() As String
        Get
            Texte = lbl_Texte.Text
        End Get
        Set(ByVal Value As String)
            lbl_Texte.Text = Value
        End Set
    End Property

    Public Property Titre() As String
        Get
            Titre = lbl_Titre.Text
        End Get
        Set(ByVal Value As String)
            lbl_Titre.Text = Value
        End Set
    End Property

    Public Property StepPixels() As Integer
        Get
            Return _StepPixels
        End Get
        Set(ByVal value As Integer)
            _StepPixels = value
            ' Negated because rising means a smaller Top: a StepPixels of 3 gives a step of -3.
            _Step = _StepPixels * -1
        End Set
    End Property

    Public Property OpenWait() As Integer
        Get
            Return _OpenWait
        End Get
        Set(ByVal value As Integer)
            _OpenWait = value
        End Set
    End Property

#End Region

#Region "Initialisation"

    Private _OriginHeight As Integer
    Private _Position As Integer
    Private _Position_Open As Integer
    Private _Position_Start As Integer
    Private _OpenWait As Integer
    Private _OpenCount As Integer
    Private _StepPixels As Integer
    Private _Step As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Me.lbl_Titre.Text = ""
        lbl_Titre.Text = ""
        _Position_Start = My.Computer.Screen.WorkingArea.Bottom
        ' Computed from the designer height before the height is reduced to 1 below.
        _Position_Open = My.Computer.Screen.WorkingArea.Bottom - Me.Height
        _StepPixels = 3
        _OpenWait = 300

        _Position = _Position_Start
        _Step = _StepPixels * -1
        _OpenCount = 0

        Me.Left = My.Computer.Screen.WorkingArea.Right - Me.Width
        Me.Top = _Position
        ' SetHeight later shrinks the group box by the difference from this original height.
        _OriginHeight = Me.Height
        Me.Height = 1
        'Set TopLevel Property to TRUE
        TopLevel = True
    End Sub

#End Region

#Region "Méthodes"

#Region "public"

    Private Sub Pic_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_Quitter.Click
        Me.Close()
    End Sub

    Public Sub SetHeight(ByVal p_Height As Integer)
        ' With an original height of 120 and a p_Height of 80, the group box shrinks by 40 and the
        ' window opens 80 pixels above the bottom.
        Me.grp_Texte.Height -= (_OriginHeight - p_Height)
        _Position_Open = My.Computer.Screen.WorkingArea.Bottom - p_Height
    End Sub

    Public Sub SetIconWarning()
        Me.pic_Info.Image = ImageList1.Images(0)
    End Sub

    Public Sub SetIconInternet()
        Me.pic_Info.Image = ImageList1.Images(1)
    End Sub

    Public Sub MovePopup()

        If _Position <= _Position_Open Then
            _Position = _Position_Open
            _OpenCount += 1
            ' After more than OpenWait calls at the top, moving one pixel below and reversing the
            ' step sends later calls into the Else branch, which descends.
            If _OpenCount > _OpenWait Then
                _Position = _Position_Open + 1
                _Step = _Step * -1
            End If
        ElseIf _Position > _Position_Start Then
            Me.Close()
        Else
            _Position += _Step
        End If
        Me.Top = _Position
        ' At position 500 with a start of 600, the height is 101.
        Me.Height = _Position_Start - _Position + 1
        Me.Refresh()

    End Sub
    Public Sub MoveUp()
        Do
            _Position += _Step
            System.Threading.Thread.Sleep(30)
            Me.Top = _Position
            Me.Height = _Position_Start - _Position + 1
            Me.Refresh()
        Loop Until _Position <= _Position_Open
    End Sub

    Public Sub MoveDown()
        Do
            ' Subtracting the negative step moves the window down.
            _Position -= _Step
            System.Threading.Thread.Sleep(30)
            Me.Top = _Position
            Me.Height = _Position_Start - _Position + 1
            Me.Refresh()
        Loop Until _Position > _Position_Start
        Me.Close()
    End Sub
#End Region

#Region "Private"

#End Region
#End Region
End Class
