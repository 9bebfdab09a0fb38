''' <summary>
''' A modal dialog that shows the body of an outgoing email and lets the user add a comment before
''' sending. The constructor localizes the captions and builds the ClaLocalisation instance that
''' every later caption lookup uses. The caller then calls Formulaire_Configurer_Erreur with the
''' body, the recipient and the copy list, shows the form, and checks DialogResult. OK stores the
''' comment box text in Comment and returns DialogResult.OK. Annuler returns DialogResult.Abort and
''' leaves Comment at its earlier value.
''' </summary>
Public Class frmMailPreview
	''' <summary>
	''' Starts empty, so Comment returns "" unless OK was clicked or the property was set by the
	''' caller.
	''' </summary>
	Private _Comment As String = ""
	Private _Local As ClaLocalisation

#Region "Membres d'instance"
	'**********************************************************************************************************
	'Procedure  : Comment (Commentaires)
	'Tache      : Permet de r‚cuperer ou d'enregistrer le commentaire utilisateur
	'**********************************************************************************************************
	Public Property Comment() As String
		Get
			Return _Comment
		End Get

		Set(ByVal Value As String)
			_Comment = Value
		End Set
	End Property
#End Region

#Region "Constructeur"
	'**********************************************************************************************************
	'Procedure  : New()
	'Tache      : Constructeur par d‚faut de la classe
	'**********************************************************************************************************
	Public Sub New()
		'Cet appel est exig par le Concepteur Windows Form.
		InitializeComponent()

		'Ajoutez une initialisation quelconque apres l'appel InitializeComponent()
		Formulaire_Initialiser()
	End Sub
#End Region

#Region "Routines"
	'**********************************************************************************************************
	'Procedure : Formulaire_Initialiser
	'Tache		: Initialise la fenetre de saisie
	'**********************************************************************************************************
	Private Sub Formulaire_Initialiser()
		' Must come before Formulaire_Localiser, because every GetText call in this form goes
		' through this instance.
		_Local = New ClaLocalisation("calrevo.kernel")

		Me.Formulaire_Localiser()

		Me.Txt_Comment.Focus()
	End Sub

	'**********************************************************************************************************
	'Procedure  : Formulaire_Localiser 
	'Tache      : Permet la localisation de labels du formulaire
	'**********************************************************************************************************
	Private Sub Formulaire_Localiser()
		Me.Text = _Local.GetText("_#0159", "Envoi d'un email")
		Me.btn_OK.Text = _Local.GetText("_#0160", "OK")
		Me.btn_Annuler.Text = _Local.GetText("_#0161", "Annuler")
	End Sub

	'**********************************************************************************************************
	'Procedure  : Formulaire_Configurer_Erreur()
	'Tache      : Configure la fenetre en mode erreur
	'**********************************************************************************************************
	Public Sub Formulaire_Configurer_Erreur(ByVal p_Body As String, ByVal p_destinataire As String, ByVal p_copie As String)
		' GetText receives a key, a French default text and the recipient, which is meant for the
		' %1 placeholder.
		Me.lbl_Titre.Text = _Local.GetText("_#0162", "Un email va être envoyé à : %1.", p_destinataire) & vbNewLine
		' A copy list of three characters or fewer, for example "" or "a@b", counts as no copies.
		' Both branches end with two line breaks, so the prompt sits at the same distance either
		' way.
		If p_copie.Length > 3 Then
			Me.lbl_Titre.Text &= _Local.GetText("_#0163", "Les adresses suivantes recevront une copie : %1", p_copie) & vbNewLine & vbNewLine
		Else
			Me.lbl_Titre.Text &= vbNewLine & vbNewLine
		End If
		Me.lbl_Titre.Text &= _Local.GetText("_#0164", "Vous pouvez ajouter un commentaire décrivant votre activité au moment de l'anomalie") & " :"

		' Clears any earlier comment when the form is configured again.
		Me.Txt_Comment.Text = ""
		Me.txt_Body.Text = p_Body
	End Sub
#End Region

#Region "Gestion des évènements"
	'**********************************************************************************************************
	'Procedure   : btn_OK_Click
	'Tache		: Validation saisie
	'**********************************************************************************************************
	Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
		' Comment changes only here, so callers should read it only after an OK result.
		_Comment = Me.Txt_Comment.Text
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	'**********************************************************************************************************
	'Procedure   : btn_Annuler_Click
	'Tache		: Annuler saisie
	'**********************************************************************************************************
	Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
		' Callers testing for Cancel will not match this result, because the dialog returns Abort
		' instead.
		Me.DialogResult = Windows.Forms.DialogResult.Abort
	End Sub
#End Region
End Class
