#Region "Composant"

'Module :       aucun
'Fichier :      frmDialogFichier.vb
'Objet :        Gestion d'une fenêtre de saisie pour la sélection d'un fichier

#End Region

Public Class frmDialogFichier
    Private _Btn_OK_clic As Boolean = False
    Private _Path_Fichier As String = ""

    'Taille maximal du fichier autorisée pour la sélection  
    Private _TailleMaxFichierEnKo As Integer = Integer.MaxValue
    ''' <summary>
    ''' Limit is in Ko; the default of Integer.MaxValue puts no practical cap on the size.
    ''' </summary>
    Public Property TailleMaxFichierEnKo() As Integer
        Get
            Return _TailleMaxFichierEnKo
        End Get
        Set(ByVal value As Integer)
            _TailleMaxFichierEnKo = value
        End Set
    End Property

    'Chemin du fichier sélectionnée pour la connexion
    Public ReadOnly Property Path_Fichier() As String
        Get
            ' Holds the default path until the user types or picks another, so callers should read
            ' it only after an OK result.
            Return _Path_Fichier
        End Get
    End Property

#Region "Méthodes"


    ' **********************************************************************
    ' *
    ' *  Objet ........ Constructeur de la classe
    ' *
    ' **********************************************************************
    Public Sub New()

        Me.InitializeComponent()

    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Traduit le Click utilisateur sur la touche ESC
    ' *                 par la fermeture de la fenêtre
    ' *
    ' **********************************************************************
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        ' Echappement -> fermeture
        If e.KeyCode = Keys.Escape Then
            ' KeyPreview is set on the form, so Escape reaches here even when a child control has
            ' focus.
            Me.Close()
        End If

    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Traduit la fermeture utilisateur en un DialogResult
    ' *                 selon la touche utilisée : Cancel / OK
    ' *
    ' **********************************************************************
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        'Annulation suite à un appui sur OK
        If _Btn_OK_clic Then
            ' Every other way of closing (Escape, Annuler, the close box) yields Abort, not
            ' Cancel, so callers must test for OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            'Annulation suite à un clic sur la croix de fermeture de la fenêtre
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If

    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Prépare le dialog à être affiché pour une boite de
    ' *                 dialog de sélection d'un fichier
    ' *
    ' **********************************************************************
    Public Sub Formulaire_Configurer(ByVal p_Titre As String, ByVal p_Desc As String, ByVal p_Path_Defaut As String)
        'Marquer le titre du form
        Me.Text = p_Titre
        Me.lbl_Chemin.Text = p_Desc
        Me.txt_Chemin.BoxText = p_Path_Defaut
        'Affecter le chemin de connexion par défaut
        _Path_Fichier = p_Path_Defaut

        'Charger les icones
        Formulaire_Charger_Images()
        ' OK stays disabled even with a default path until the user picks a file or leaves the
        ' text box with a non-empty value.
        Me.btn_OK.Enabled = False
    End Sub

    ' **********************************************************************
    ' *
    ' *  Objet ........ Charge les Images pour les boutons sélecteur de
    ' *                 fichier
    ' *
    ' **********************************************************************
    Private Sub Formulaire_Charger_Images()
        Me.txt_Chemin.RbtnImage = Me.iml_boutons.Images(0)
    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Valide la saisie de l'utilisateur à la fermeture
    ' *                 de la fenêtre
    ' *
    ' **********************************************************************
    Private Function Formulaire_Valider_Saisie(ByVal p_Chemin As String) As Boolean
        'Chaîne d'erreur
        Dim l_Erreur As String

        ' Length is read only in the branches after the existence test, since FileInfo.Length
        ' throws for a missing file.
        Dim l_FileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(p_Chemin)

        'Controle 
        '- d'existence du fichier
        '- taille du fichier
        If Not My.Computer.FileSystem.FileExists(Me.txt_Chemin.BoxText) Then
            l_Erreur = g_Local.GetText("_#1133", "Ce fichier n'existe pas.  Veuillez choisir un chemin valide.")
            MsgBox(l_Erreur, MsgBoxStyle.Critical, "")
            Return False
        ElseIf l_FileInfo.Length = 0 Then
            l_Erreur = g_Local.GetText("_#1134", "Le fichier ne peut pas être vide")
            MsgBox(l_Erreur, MsgBoxStyle.Critical, "")
            Return False
        ElseIf l_FileInfo.Length > CLng(Me._TailleMaxFichierEnKo) * 1024 Then
            ' Ko are divided by 1024 to show Mo as a floating value, so 2048 shows 2 and 1536
            ' shows 1.5.
            l_Erreur = g_Local.GetText("_#1135", "La taille du fichier dépasse la limite autorisée de %1 Mo", CStr(Me._TailleMaxFichierEnKo / 1024))
            MsgBox(l_Erreur, MsgBoxStyle.Critical, "")
            Return False
            'Validation OK
        Else
            Return True
        End If
    End Function


    ' **********************************************************************
    ' *
    ' *  Objet ........ Sélection du fichier pour la connexion 
    ' *
    ' **********************************************************************
    Private Sub txt_Chemin_xxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Chemin.RightButtonClick
        Dim l_Dialog As OpenFileDialog = New OpenFileDialog()
        Dim Filename As String = ""

        'Propriétés génériques de la boite de dialog
        With l_Dialog
            .InitialDirectory = If(My.Computer.FileSystem.FileExists(Me._Path_Fichier), System.IO.Path.GetDirectoryName(Me._Path_Fichier), Me._Path_Fichier)
            .Filter = "All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            .Multiselect = False
            'Marquer le titre du form
            .Title = Text

            ' A cancelled file dialog leaves the current path and the OK state unchanged.
            If .ShowDialog() = DialogResult.OK Then
                Me.txt_Chemin.BoxText = .FileName
                Me._Path_Fichier = .FileName
                Me.btn_OK.Enabled = True
            End If
        End With
        l_Dialog.Dispose()

    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Sélection du fichier pour la connexion 
    ' *
    ' **********************************************************************
    Private Sub txt_Chemin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_Chemin.Validating
        'Mise à jour du contenu du champ 
        ' - permet l'appel à la validation du bouton OK
        Me._Path_Fichier = Me.txt_Chemin.BoxText

        'Remettre le focus en place
        If Me.txt_Chemin.BoxText.Length = 0 Then
            ' An empty field keeps OK disabled and the focus in the box; the existence and size
            ' checks run only on OK.
            Me.btn_OK.Enabled = False
            Me.txt_Chemin.Focus()
        Else
            Me.btn_OK.Enabled = True
            Me.btn_OK.Focus()
        End If


    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Validation des données saisies
    ' *
    ' **********************************************************************
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        'Validation de la saisie avant la finition du formulaire
        If Formulaire_Valider_Saisie(Me.txt_Chemin.BoxText) = False Then
            ' After a failed check OK stays disabled until the field is validated again or a file
            ' is picked.
            Me.btn_OK.Enabled = False
            Me.txt_Chemin.Focus()
            Exit Sub
        Else
            ' The flag must be set before Close so that OnClosing turns this close into
            ' DialogResult.OK.
            Me._Btn_OK_clic = True
            Me.Close()
        End If

    End Sub


    ' **********************************************************************
    ' *
    ' *  Objet ........ Annulation de la saisie et suppression du formulaire
    ' *
    ' **********************************************************************
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        Me.Close()

    End Sub

#End Region

End Class
