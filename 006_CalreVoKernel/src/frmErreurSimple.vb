''' <summary>
''' Shows an error in a modal dialog. Each shared afficherErreur overload puts a claException and a
''' title into a new form. The exception is either passed in or built from software, domain, code
''' and message. The overload then calls Formulaire_Configurer to fill the labels, shows the form
''' modally and disposes it once closed. Formulaire_Configurer reads the exception's members
''' directly, so _oException must be set before it runs.
''' </summary>
Public Class frmErreurSimple

    Private _oException As claException
    Private _titre As String
    Private _code_erreur As String
    Private _isDetailVisible As Boolean

    ''' <summary>
    ''' The setter stores value into the claException field, so it needs a value that converts to
    ''' claException.
    ''' </summary>
    Public Property exception() As Object
        Get
            Return _oException
        End Get
        Set(ByVal value As Object)
            _oException = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        '
        'rehausse le flag detail_VISIBLE
        '
        Me._isDetailVisible = False

    End Sub

    '************************************************************************
    'Fonction de Initialisation du Formulaire
    '************************************************************************
    Private Function Formulaire_Initialiser() As Boolean
    End Function

    '************************************************************************
    'Fonction de Configuration Controles Schema pour supports
    '************************************************************************
    Public Function Formulaire_Configurer() As Boolean

        lbl_Message.Text = Me._oException.message
        Me.Text = Me._titre
        ' An empty error code hides its label rather than showing a blank one.
        If Me._oException.Code_Erreur.Length > 0 Then
            Me.lbl_Code_Erreur.Text = Me._oException.Code_Erreur
        Else
            Me.lbl_Code_Erreur.Visible = False
        End If

        ' The details start with the function name; the stack trace is added on a new line only
        ' when there is one.
        Me.lbl_details.Text = Me._oException.nomFonction

        '
        'insert le stack trace dans le memo
        '
        If Me._oException.StackTrace.Length > 0 Then
            Me.lbl_details.Text &= vbCrLf & Me._oException.StackTrace
        End If

        ' With neither a function name nor a stack trace there is nothing to expand, so the
        ' details button is hidden.
        If Me.lbl_details.Text.Length = 0 Then
            Me.btn_Details.Visible = False
        End If

        Return True

    End Function

    Public Shared Sub afficherErreur(ByRef p_exception As claException, ByVal p_titre As String)
        Dim frm As New frmErreurSimple()

        frm._oException = p_exception
        frm._titre = p_titre

        frm.Formulaire_Configurer()

        ' ShowDialog does not dispose the form when it closes, so Dispose is called once the
        ' dialog returns.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Shared Sub afficherErreur(ByRef p_Logiciel As Integer, ByVal p_Domaine As Integer, ByVal p_code_erreur As String, _
                                     ByVal p_message As String, ByVal p_titre As String)
        Dim frm As New frmErreurSimple()

        frm._oException = New claException(p_Logiciel, p_Domaine, p_code_erreur, p_message)
        frm._titre = p_titre

        frm.Formulaire_Configurer()

        frm.ShowDialog()
        frm.Dispose()

    End Sub


    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.Close()

    End Sub

    Private Sub btn_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Details.Click

        ' With GrowAndShrink autosizing, showing or hiding lbl_details makes the dialog grow or
        ' shrink to fit.
        Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoSize = True

        If Me._isDetailVisible Then

        End If
        Me.lbl_details.Visible = Not (Me.lbl_details.Visible)

    End Sub
End Class
