''' <summary>
''' A progress window with a main bar and a secondary bar shown beneath it; callers set the title
''' and state text, then push percentages through ModifierProgression1 and ModifierProgression2.
''' Passing -1 hides a bar and clears its texts. Window height and gaps are fixed pixel values
''' multiplied by scale factors that SystemTools supplies once construction has finished. Each
''' main-bar update also resets the secondary bar, and each secondary update pauses the calling
''' thread for 100 ms.
''' </summary>
Public Class frmProgression
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' -1 marks a hidden bar, so visibility is switched on only when a bar moves from hidden to a
    ''' percentage.
    ''' </summary>
    Private _Pourcentage1 As Integer = -1
    Private _pourcentage2 As Integer = -1
    Private _XScaleFactor As Single = 1.0
    Private _YScaleFactor As Single = 1.0
    Private _ScaleOK As Boolean = False
    Private _FormulaireCharge As Boolean = False

#Region "Accesseurs"
    Public Property EtatText() As String
        Get
            Return lbl_Etat.Text
        End Get
        Set(ByVal Value As String)
            If Value.Length > 0 Then
                lbl_Etat.Text = Value & " :"
            Else
                lbl_Etat.Text = ""
            End If
        End Set
    End Property

    Public Property Titre() As String
        Get
            Return lbl_Titre.Text
        End Get
        Set(ByVal Value As String)
            lbl_Titre.Text = Value
        End Set
    End Property
#End Region

#Region "Evènements"
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        TopLevel = True

        '-- Initialisation des valeurs des contrôles
        lbl_Titre.Text = ""
        lbl_Etat.Text = ""
        Me.ModifierProgression1(-1)
        Me.ModifierProgression2(-1, "")

        ' Set last so the calls above skip scaling and leave _ScaleOK false, making the first
        ' later update fetch the real factors.
        _FormulaireCharge = True
    End Sub

    Private Sub f_Init_ScaleFactor()
        If _FormulaireCharge Then
            SystemTools.SetScaleFactor(Me, _XScaleFactor, _YScaleFactor)
            _ScaleOK = True
        End If
    End Sub
#End Region

#Region "Méthodes"
    Public Sub ConfigurerMinimum()
        f_Init_ScaleFactor()

        lbl_Etat.Visible = False
        lbl_TexteEtat1.Visible = False

        ' Single-bar layout: the bar sits 20 scaled pixels under the title, its percentage 3 under
        ' the bar, and the window ends 10 lower; with a factor of 1.25 the first gap is 25.
        bar_Progression1.Top = lbl_Titre.Bottom + Int(20 * _YScaleFactor)
        txt_PourcentageProgression1.Top = bar_Progression1.Bottom + Int(3 * _YScaleFactor)
        bar_Progression1.Value = 0
        lbl_TexteEtat1.Text = ""
        lbl_TexteEtat1.Text = ""

        bar_Progression2.Visible = False
        bar_Progression2.Value = 0
        lbl_TexteEtat2.Text = ""
        txt_PourcentageProgression2.Text = ""

        Me.Height = txt_PourcentageProgression1.Bottom + Int(10 * _YScaleFactor)
    End Sub

    Public Sub ModifierProgression1(ByVal p_Pourcentage As Short, Optional ByVal p_Etat As String = "")
        If p_Pourcentage = -1 Then
            bar_Progression1.Visible = False
            bar_Progression1.Value = 0
            lbl_TexteEtat1.Text = ""
            txt_PourcentageProgression1.Text = ""
        Else
            If _Pourcentage1 = -1 Then
                bar_Progression1.Visible = True
            End If
            lbl_TexteEtat1.Text = p_Etat
            bar_Progression1.Value = p_Pourcentage
            txt_PourcentageProgression1.Text = p_Pourcentage & " %"
        End If
        _Pourcentage1 = p_Pourcentage

        ' A shown secondary bar restarts at 0 while a hidden one stays hidden, so each main step
        ' begins its sub-progress afresh.
        If _pourcentage2 > -1 Then
            Me.ModifierProgression2(0, "")
        Else
            Me.ModifierProgression2(-1, "")
        End If
    End Sub
    Public Sub ModifierProgression2(ByVal p_Pourcentage As Short, ByVal p_Etat As String)
        If Not _ScaleOK Then : f_Init_ScaleFactor() : End If

        If p_Pourcentage = -1 Then
            bar_Progression2.Visible = False
            bar_Progression2.Value = 0
            lbl_TexteEtat2.Text = ""
            txt_PourcentageProgression2.Text = ""
            ' 117 and 192 are the one-bar and two-bar heights before scaling, e.g. 175 and 288 at
            ' a factor of 1.5.
            Height = Int(117 * _YScaleFactor)
        Else
            If _pourcentage2 = -1 Then
                Height = Int(192 * _YScaleFactor)
                bar_Progression2.Visible = True
            End If
            lbl_TexteEtat2.Text = p_Etat
            bar_Progression2.Value = p_Pourcentage
            txt_PourcentageProgression2.Text = p_Pourcentage & " %"
        End If
        _pourcentage2 = p_Pourcentage
        ' Runs on every secondary update, including the one each ModifierProgression1 call makes.
        System.Threading.Thread.Sleep(100)
    End Sub
#End Region

End Class
