''' <summary>
''' Dialog offering to create a demonstration database from a model. The caller calls
''' Formulaire_Configurer first and shows the form only if it returns True. That call fills the
''' combo with the subfolder names found under DataInitServer. On OK the selected name is copied to
''' ModeleChoisi, and setting DialogResult ends a modal display of the form.
''' </summary>
Public Class frmDialogModele
    ''' <summary>
    ''' Stays empty unless OK is clicked, and then holds only the chosen subfolder name, not a full
    ''' path.
    ''' </summary>
    Public ModeleChoisi As String = ""

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub

    ' désigne le formulaire
    Private Sub Formulaire_Initialiser()
        Me.Text = g_Local.GetText("_#0188", "Base de démonstration")
        lbl_Message.Text = g_Local.GetText("_#0189", "Voulez-vous lancer la création automatique d'une base de Démonstration ?")
        lbl_Modele.Text = g_Local.GetText("_#0190", "Modèle") & " :"
        btn_OK.Text = g_Local.GetText("_#0191", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")
    End Sub

    Public Function Formulaire_Configurer() As Boolean
        Return Serveur_Charger_Combo_Modeles()
    End Function

    Private Function Serveur_Charger_Combo_Modeles() As Boolean
        Dim l_Fichier As String
        ' Model folders sit under the application's startup folder, for example
        ' StartupPath\DataInitServer\SomeModel.
        Dim l_Dossier_Serveur As String = Application.StartupPath & "\DataInitServer"
        Dim l_Dossier_Defaut As String = l_Dossier_Serveur & "\defaut"

        If Not My.Computer.FileSystem.DirectoryExists(l_Dossier_Serveur) Then
            MsgBox("Internal error : unable to find the '" & "\DataInitServer" & "' subdirectory.", MsgBoxStyle.Critical, "ReflexClient")
            Return False          ' <<-------
        End If

        ' The defaut subfolder must exist, but it is never offered as a model.
        If Not My.Computer.FileSystem.DirectoryExists(l_Dossier_Defaut) Then
            MsgBox("Internal error : unable to find the '" & "\defaut" & "' subdirectory.", MsgBoxStyle.Critical, "ReflexClient")
            Return False          ' <<-------
        End If

        With cbo_Serveur_Modeles
            .Items.Clear()
            ' Dir$ with FileAttribute.Directory also returns plain files, so each entry is checked
            ' again with GetAttr. Later Dir$() calls with no argument continue the same
            ' enumeration until it returns an empty string.
            l_Fichier = Dir$(l_Dossier_Serveur & "\", FileAttribute.Directory)
            Do While Not (l_Fichier = "")
                ' ajouter seulement si le fichier est un dossier et ne commence pas par 'defaut'
                If ((GetAttr(l_Dossier_Serveur & "\" & l_Fichier) And FileAttribute.Directory) = FileAttribute.Directory) And _
                    Not l_Fichier.ToLower.StartsWith("defaut") Then
                    ' Any name starting with "defaut" in any letter case is skipped, so "Defaut2"
                    ' is left out as well as "defaut".
                    .Items.Add(l_Fichier)
                End If
                l_Fichier = Dir$()
            Loop
            If .Items.Count > 0 Then
                ' Preselecting the first entry gives OK a model even if the user changes nothing.
                .SelectedIndex = 0
            Else
                MsgBox("Internal error : unable to find any model in the '" & "\DataInitServer" & "' subdirectory", MsgBoxStyle.Critical, "ReflexClient")
                ' False tells the caller the dialog has no model to offer.
                Return False          ' <<-------
            End If
        End With
        Return True
    End Function

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' SelectedItem is an Object holding one of the folder name strings added above, converted
        ' implicitly to String here.
        ModeleChoisi = cbo_Serveur_Modeles.SelectedItem
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
