Public Class frmSynchro


#Region "Declarations"
    ''' <summary>
    ''' The value -1 makes ModifieEtatProgression hide the form. Any other value is written straight
    ''' to the progress bar, so it must lie within the bar's range.
    ''' </summary>
    Public PourcentageProgression As Integer = 0
    Public ChaineCompteurProgressionSynchro As String = ""
    Public EtatProgression As String = ""
    Public TitreProgression As String = ""
    Public AfficherBoutonAnnuler As Boolean = False
    ''' <summary>
    ''' Set by the cancel button and cleared by Formulaire_Configurer. The form only records the
    ''' request; the running work must read this flag and stop itself.
    ''' </summary>
    Public ArretDemande As Boolean = False
    ''' <summary>
    ''' Only element 0 is used. It is signalled when the form loads, so a thread waiting on it knows
    ''' the form exists.
    ''' </summary>
    Public EventHandle() As System.Threading.EventWaitHandle
#End Region

#Region "fonctions Publiques"

    Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' Copies the public fields into the controls: 40 shows "40 %" and fills the bar to 40, while
    ''' -1 hides the form. Refresh and DoEvents repaint at once and let a cancel click be handled
    ''' during a long loop on the UI thread.
    ''' </summary>
    Public Sub ModifieEtatProgression()
        If PourcentageProgression = -1 Then
            Me.Hide()
        Else
            Me.lbl_TitreProgression.Text = TitreProgression
            Me.lbl_TexteEtatSynchro.Text = EtatProgression
            Me.txt_PourcentageProgressionSynchro.Text = PourcentageProgression & " %"
            Me.bar_ProgressionSynchro.Value = PourcentageProgression
            Me.txt_ChaineCompteurProgressionSynchro.Text = ChaineCompteurProgressionSynchro
            If Me.Visible = False Then
                Me.Show()
            End If

            Me.Refresh()
            Application.DoEvents()
        End If

    End Sub

#End Region

#Region "Fonctions Privees"

    Private Sub Formulaire_Initialiser()
        Formulaire_Localiser()
        ' These delegates let another thread call in through Invoke. Progression stores the text
        ' and percentage, then redraws; closing calls Close.
        Me.Delegate_Attente_Progression = New Delegate_Attente_2args(AddressOf f_Delegate_Progression)
        Me.Delegate_Attente_Fermer = New Delegate_Attente(AddressOf f_Delegate_Fermer)
    End Sub

#End Region

#Region "Gestion des delegates"

    Private Sub frmCubeAttente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If EventHandle Is Nothing = False Then
            EventHandle(0).Set()
        End If
    End Sub

    Private Sub f_Delegate_Fermer()
        Me.Close()
    End Sub

    Private Sub f_Delegate_Progression(ByVal p_Etat As String, ByVal p_Pourcentage As Integer)
        EtatProgression = p_Etat
        PourcentageProgression = p_Pourcentage
        ModifieEtatProgression()
    End Sub

#End Region

#Region "Gestion de la progression"

    Public Delegate Sub Delegate_Attente()
    Public Delegate Sub Delegate_Attente_2args(ByVal p_Etat As String, ByVal p_Pourcentage As Integer)
    Public Delegate_Attente_Progression As Delegate_Attente_2args
    Public Delegate_Attente_Fermer As Delegate_Attente

#End Region

#Region "Gestion du formulaire"

    ''' <summary>
    ''' Call this after setting the title, state and AfficherBoutonAnnuler, before a new run. When
    ''' the button is hidden, the form's height shrinks to the button's bottom edge.
    ''' </summary>
    Public Sub Formulaire_Configurer()
        Me.lbl_TitreProgression.Text = TitreProgression
        Me.lbl_TexteEtatSynchro.Text = EtatProgression
        Me.txt_PourcentageProgressionSynchro.Text = ""
        Me.bar_ProgressionSynchro.Value = 0
        Me.txt_ChaineCompteurProgressionSynchro.Text = ""
        Me.ArretDemande = False

        btn_Annuler.Enabled = True
        If AfficherBoutonAnnuler = False Then
            Me.Height = btn_Annuler.Bottom
            btn_Annuler.Visible = False
        End If

    End Sub

    Private Sub Formulaire_Localiser()
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

#End Region

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Disabling the button blocks repeated clicks, and the label changes at once while
        ' stopping waits for ArretDemande to be read.
        btn_Annuler.Enabled = False
        Me.EtatProgression = g_Local.GetText("_#0685", "Annulation en cours") & "..."
        Me.lbl_TexteEtatSynchro.Text = Me.EtatProgression
        Me.ArretDemande = True
    End Sub
End Class
