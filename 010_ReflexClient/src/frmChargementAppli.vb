Public Class frmChargementAppli
    ''' <summary>
    ''' Set both fields before calling ModifieEtatProgression; -1 hides the form.
    ''' </summary>
    Public PourcentageProgression As Int16 = 0
    Public EtatProgression As String = ""

    ''' <summary>
    ''' Constructeur
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
    End Sub


    ''' <summary>
    ''' L'état de la progression a été modifiée
    ''' </summary>
    Public Sub ModifieEtatProgression()

        ' pour VerrouillerForms
        If Me.IsDisposed = True Then Exit Sub

        ' Si le pourcentage est à -1 c'est un signal de CLOTURE du formulaire
        If Me.PourcentageProgression = -1 Then
            Me.Hide()
        Else
            Me.Show()
            Me.lbl_TexteEtatChargement.Text = EtatProgression
            Me.txt_PourcentageProgressionChargement.Text = CStr(PourcentageProgression) + " %"
            ' The bar keeps its default range of 0 to 100, so any other value except -1 throws
            ' here.
            Me.bar_ProgressionChargement.Value = PourcentageProgression
        End If
        ' Repaints at once, without waiting for the message loop.
        Me.Refresh()

    End Sub

    ''' <summary> Initialise le formulaire (fait une fois) </summary>
    Private Sub Formulaire_Initialiser()
        Formulaire_Localiser()
    End Sub

    ''' <summary> Localise le formulaire </summary>
    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#0328", "Chargement de %1", _
            New String() {"ReflexClient"})
    End Sub

End Class
