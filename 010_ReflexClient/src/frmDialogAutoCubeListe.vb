' Runs a dialog where the user picks a folder of models, chooses whether models are checked
' automatically at each connection, and then imports, just closes, or deletes all local models.
' Formulaire_Configurer must be called before the form is shown: it stores the bag, works out the
' default folder from the language, localises the texts and picks the starting folder. The OK
' button saves the settings, runs the synchronisation in Formulaire_Copier, raises a flag and
' closes. OnClosing turns that flag into the dialog result, so the caller gets OK only after an
' import.
Imports System.ComponentModel

Imports ReflexClient.StorageArea


Public Class frmDialogAutoCubeListe
    ''' <summary>
    ''' Set by Formulaire_Configurer; Formulaire_Copier reads its trace mode and trace writer, so an
    ''' import on an unconfigured form would fail on a null bag.
    ''' </summary>
    Private _oBag As claBag

    ''' <summary>
    ''' Raised only in btn_OK_Click after Formulaire_Copier has run, just before Close, so that
    ''' OnClosing can report DialogResult.OK.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Path_Fichier_Local As String = ""
    ''' <summary>
    ''' Language-dependent default models folder, used as the last fallback at start-up and by the
    ''' left button of the path box.
    ''' </summary>
    Private _Path_Fichier_Defaut As String = ""

    Private dt_ListeModeles As DataTable
    Private dt_ListeImport As DataTable
    Private _ExtensionFichier As String = ""

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Touches Clavier "
    ''' <summary>
    ''' Gère l'appui de la touche Echappe pour fermer la forme
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Goes through Close, so OnClosing runs and the result is Abort unless an import has
        ' already set the flag.
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Every way of closing (Escape, Fermer, the title bar, or OK after import) ends here, and only
    ''' the flag decides between OK and Abort.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        If _Btn_OK_clic = True Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Abort
        End If

    End Sub

    Private Sub frmDialogCopieCubeListe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.chk_Auto_Actif.Focus()
    End Sub

#Region " Init "
    ''' <summary>
    ''' Initialise les images utilisées dans les controles de la form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Charger_Images()
        ' Image 1 goes on the left button, which restores the default folder, and image 0 on the
        ' right button, which opens the folder browser.
        Me.txt_Chemin_Importer.LbtnImage = Me.iml_boutons.Images(1)
        Me.txt_Chemin_Importer.RbtnImage = Me.iml_boutons.Images(0)
    End Sub
    ''' <summary>
    ''' Configuration du formulaire
    ''' </summary>
    ''' <param name="p_Bag">Bag contenant les données à gérer dans le formulaire</param>
    ''' <remarks></remarks>
    Public Sub Formulaire_Configurer(ByVal p_Bag As claBag)
        _oBag = p_Bag

        ' For example, with language "fr" this gives StartupPath\DataInitServer\Defaut\Models, and
        ' with "en" it gives StartupPath\DataInitServer\Defaut_en\Models.
        If [Global].g_Local.Language = "fr" Then
            _Path_Fichier_Defaut = Application.StartupPath & "\DataInitServer\Defaut\Models"
        Else
            _Path_Fichier_Defaut = Application.StartupPath & "\DataInitServer\" & "Defaut_" & [Global].g_Local.Language & "\Models"
        End If

        Formulaire_Localiser()

        'On initialise la liste des fichiers à importer
        dt_ListeImport = New DataTable
        dt_ListeImport.Columns.Add("nom", Type.GetType("System.String"))      'Nom user ou srv
        dt_ListeImport.Columns.Add("fichier", Type.GetType("System.String"))      'Nom du fichier correspondant
        ' The key on "nom" makes the DataTable reject a second row with the same name.
        dt_ListeImport.PrimaryKey = New DataColumn() {dt_ListeImport.Columns(0)}

        'initialisation des images
        Formulaire_Charger_Images()

        Dim strDossierModeles As String
        'On met dans la textbox le dossier des modèles sauvegardé par l'utilisateur sauf si
        'celui ci n"existe pas. Dans ce cas, on utilise celui par défaut
        strDossierModeles = [Global].g_AppLayer.UserBaseSettings.Pref_Synchro_Dossier
        ' The fallback chain is the saved synchro folder, then the exchange folder, then the
        ' default folder. If none of them exists, the box is left empty, and OK and Fermer then
        ' refuse to go on until a valid folder is chosen.
        If String.IsNullOrEmpty(strDossierModeles) OrElse Not My.Computer.FileSystem.DirectoryExists(strDossierModeles) Then
            strDossierModeles = [Global].g_AppLayer.UserBaseSettings.Pref_Echange_Dossier
            If String.IsNullOrEmpty(strDossierModeles) OrElse Not My.Computer.FileSystem.DirectoryExists(strDossierModeles) Then
                strDossierModeles = _Path_Fichier_Defaut
                If Not My.Computer.FileSystem.DirectoryExists(strDossierModeles) Then
                    strDossierModeles = ""
                End If
            End If
        End If
        Me.txt_Chemin_Importer.BoxText = strDossierModeles


        Me.chk_Auto_Actif.Checked = [Global].g_AppLayer.UserBaseSettings.Pref_Synchro_Actif
    End Sub
    ''' <summary>
    ''' Localisation du formulaire
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Localiser()
        ' Each GetText call passes a key and the French text to use as fallback.
        Me.Text = [Global].g_Local.GetText("_#1039", "Importer cubes et listes de référence")
        Me.lbl_Chemin_Importer.Text = [Global].g_Local.GetText("_#1040", "Importer les nouveaux modèles et les modèles modifiés du répertoire") & " :"
        Me.lbl_MessageAttente.Text = [Global].g_Local.GetText("_#0732", "Import en cours, veuillez patienter...")
        Me.chk_Auto_Actif.Text = [Global].g_Local.GetText("_#1041", "Vérifier automatiquement les modifications dans les modèles à chaque connexion")
        Me.btn_OK.Text = [Global].g_Local.GetText("_#0731", "Importer les modèles")
        Me.btn_Fermer.Text = [Global].g_Local.GetText("_#0367", "Fermer")
        Me.btn_RAZ.Text = [Global].g_Local.GetText("_#1311", "Supprimer tous les modèles locaux")
    End Sub
    ''' <summary>
    ''' Réinitialisation
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_RAZ()
        Dim lngNb_Fichier As Int32 = 0
        Dim eTypeCube As eTypeCube

        Cursor.Current = Cursors.WaitCursor

        'Suppression des fichiers Listes AMS/Fonction/Entité, CRM
        lngNb_Fichier += g_WinLayer.Synchro_RAZ_Fichiers_Liste_CRM()
        For Each eTypeCube In g_WinUser.Liste_Cube_User
            lngNb_Fichier += g_WinLayer.Synchro_RAZ_Fichiers_Cube_Liste(eTypeCube)
        Next

        Cursor.Current = Cursors.Default

        ' With 0 the "none" message is shown, with 1 the singular message, and with for example 4
        ' the plural text, with the count passed as the argument for %1.
        If lngNb_Fichier = 0 Then
            MsgBox(g_Local.GetText("_#1312", "Aucun modèle n'a été supprimé."), MsgBoxStyle.Information, Me.Text)
        ElseIf lngNb_Fichier = 1 Then
            MsgBox(g_Local.GetText("_#1313", "1 modèle a été supprimé."), MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox(g_Local.GetText("_#1314", "%1 modèles ont été supprimés.", lngNb_Fichier), MsgBoxStyle.Information, Me.Text)
        End If

    End Sub
    ''' <summary>
    ''' Copie les fichiers
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Formulaire_Copier()
        Dim intCount As Int32 = 0
        ' The panel is shown and the form is repainted with Refresh and DoEvents so that the wait
        ' message appears before the synchronous synchronisation keeps the UI thread busy.
        Pan_MessageAttente.Visible = True
        Me.Refresh()
        Application.DoEvents()
        If _oBag.GlobalInfo.ModeTrace = True Then
            _oBag.Trace.AjouterInfo("Début Méthode : frmDialogAutoCubeListe.Formulaire_Copier()")
        End If

        'Moteur de synchronisation
        intCount += [Global].g_WinLayer.Synchro_Auto_Fichiers_Liste_CRM()
        For Each eTypeCube As eTypeCube In [Global].g_WinUser.Liste_Cube_User
            intCount += g_WinLayer.Synchro_Auto_Fichiers_Cube_Liste(eTypeCube)
        Next

        Pan_MessageAttente.Visible = False

        If _oBag.GlobalInfo.ModeTrace = True Then
            _oBag.Trace.AjouterInfo("Fin   Méthode : frmDialogAutoCubeListe.Formulaire_Copier() : " + CStr(intCount) + " modèles copiés")
        End If

        ' The message is chosen the same way as in Formulaire_RAZ: none, singular, or plural with
        ' the count in place of %1.
        If intCount = 0 Then
            MsgBox(g_Local.GetText("_#1042", "Aucun nouveau modèle n'a été importé ou mis à jour."), MsgBoxStyle.Information, Me.Text)
        ElseIf intCount = 1 Then
            MsgBox(g_Local.GetText("_#0743", "1 modèle a été importé."), MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox(g_Local.GetText("_#0744", "%1 modèles ont été importés.", intCount), MsgBoxStyle.Information, Me.Text)
        End If

    End Sub


#End Region

#Region " Evènements des boutons "

    ''' <summary>
    ''' Au clic sur le bouton gauche du chemin des modèles à importer, on remet le répertoire par défaut
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_Chemin_Importer_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Chemin_Importer.LeftButtonClick

        ' The path is put in the box even if the folder is missing, so the user sees it; the
        ' warning then sends focus back to the box.
        Me.txt_Chemin_Importer.BoxText = _Path_Fichier_Defaut

        If Not My.Computer.FileSystem.DirectoryExists(_Path_Fichier_Defaut) Then
            MsgBox(g_Local.GetText("_#0749", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation, Me.Text)
            Me.txt_Chemin_Importer.Focus()
        Else
            Me.chk_Auto_Actif.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Sélection d'un répertoire
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Ouverture Explorateur Windows</remarks>
    Private Sub txt_Chemin_xxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Chemin_Importer.RightButtonClick
        ' The browser opens on the current path. On OK it writes the chosen folder to the box and
        ' enables btn_OK again.
        FolderBrowserDialog1.SelectedPath = Me.txt_Chemin_Importer.BoxText
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Me.txt_Chemin_Importer.BoxText = FolderBrowserDialog1.SelectedPath
            Me.btn_OK.Enabled = True
            Me.chk_Auto_Actif.Focus()
        End If

    End Sub


    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Me.Select(True, True)

        ' A missing folder, including an empty box, stops here before anything is saved or
        ' imported, and the form stays open.
        If Not My.Computer.FileSystem.DirectoryExists(Me.txt_Chemin_Importer.BoxText) Then
            MsgBox(g_Local.GetText("_#0749", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        'Sauvegarde les paramétrages dans les préférences utilisateur
        [Global].g_AppLayer.UserBaseSettings.Save_SynchroDossier(Me.txt_Chemin_Importer.BoxText, Me.chk_Auto_Actif.Checked)

        'Copie les cubes et listes
        Formulaire_Copier()

        'Ferme le formulaire
        _Btn_OK_clic = True
        ' The flag was raised just before this, so OnClosing returns OK.
        Me.Close()

    End Sub

    Private Sub btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click

        Me.Select(True, True)

        ' Fermer applies the same folder check, so it cannot close the form while the path is
        ' invalid; Escape still can.
        If Not My.Computer.FileSystem.DirectoryExists(Me.txt_Chemin_Importer.BoxText) Then
            MsgBox(g_Local.GetText("_#0749", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        'Sauvegarde les paramétrages dans les préférences utilisateur
        [Global].g_AppLayer.UserBaseSettings.Save_SynchroDossier(Me.txt_Chemin_Importer.BoxText, Me.chk_Auto_Actif.Checked)

        'Ferme le formulaire sans copier
        Me.Close()

    End Sub

    Private Sub btn_RAZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RAZ.Click

        Me.Select(True, True)

        'RAZ Question
        If MsgBox(g_Local.GetText("_#1315", "Voulez-vous vraiment supprimer tous les modèles locaux ?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
            Formulaire_RAZ()
        End If

    End Sub

#End Region

End Class
