Imports CalreVo.Kernel

Public Class frmDialogPurge
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays today's date unless the caller sets Date_Purge.
    ''' </summary>
    Private _Date_Purge As Date = Today ' date de purge
    Private _Titre As String = "" ' titre de la boite de dialogue
    Private _Text_Purge As String = "" ' texte de la boite de dialogue
    Private _SaisieEnregistree As Boolean = False ' indique si la saisie de la boite de dialogue a été enregistrée
    Private _Btn_OK_clic As Boolean = False ' indique si le bouton OK ou ANNULER a été clique
    Private _Btn_Escape_clic As Boolean = False ' indique si la touche ESCape a été préssée pour fermer la boite de dialogue

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    Public Property Text_Purge() As String
        Get
            Return _Text_Purge
        End Get
        Set(ByVal Value As String)
            _Text_Purge = Value
        End Set
    End Property

    Public Property Titre As String
        Get
            Return _Titre
        End Get
        Set(ByVal Value As String)
            _Titre = Value
        End Set
    End Property

    Public Property Date_Purge As Date
        Get
            Return _Date_Purge
        End Get
        Set(ByVal Value As Date)
            _Date_Purge = Value
        End Set
    End Property

    ' intercepter la raccourci clavier ESCape pour fermer la boite de dialogue
    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Escape and Annuler give Abort, not Cancel, and skip saving the date. Every other close,
    ''' including OK and the close box, stores the entered date.
    ''' </summary>
    Protected Overloads Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' la touche escape a-t-elle été préssée ?
        If _Btn_Escape_clic Then
            Me.DialogResult = DialogResult.Abort
            Exit Sub
        End If

        If Base_Saisie_Enregistrer() Then
            ' _SaisieEnregistree was just set by Base_Saisie_Enregistrer, so the result here is
            ' OK.
            Me.DialogResult = IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Cancel)
        Else
            _Btn_OK_clic = False
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Set Titre, Text_Purge and Date_Purge before calling, because their values are copied into
    ''' the controls only here.
    ''' </summary>
    Public Sub Formulaire_Configurer()
        Me.Text = _Titre
        lbl_Purge.Text = _Text_Purge

        dat_Purge.BoxDate = _Date_Purge
        btn_OK.Text = g_Local.GetText("_#0123", "Valider")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")
    End Sub

    Private Function Base_Saisie_Enregistrer() As Boolean
        ' Date_Purge reflects the entered date only after a saving close. After Abort, it keeps
        ' the value it had before the dialog.
        _Date_Purge = dat_Purge.BoxDate
        _SaisieEnregistree = True
        Return True
    End Function

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' This reuses the Escape flag, so Annuler also returns Abort.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

End Class
