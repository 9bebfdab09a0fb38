' A dialog that copies model files in either direction between a local save directory and an
' exchange directory the user picks. Formulaire_Configurer must run before the form is shown. It
' stores the context, localises the labels, gets the local directory, file extension and model
' table from a cube or list object, picks the exchange directory and fills the list of available
' models. The user moves names from lis_choix into lis_selectionnes. btn_OK then checks the
' directory and the selection, and Formulaire_Copier copies each chosen file, asking before it
' overwrites one. _Path_Fichier_Echange is shared state: the path boxes, the folder browser and
' the default button write it, and the copy reads it.
Imports System.IO.Path
Public Class frmDialogCopieCubeListe

#Region "Notes complémentaires"
    '__________________________________________________________________________________________
    ' Ce Formular est soit utilisé pour Exporter des Modeles ou pour Importer des Modèles
    '__________________________________________________________________________________________
#End Region

    Private _oBag As StorageArea.claBag
    Private _Contexte_Table As StorageArea.eSchemaTable
    Private _Contexte_TypeCube As StorageArea.eTypeCube
    ''' <summary>
    ''' Only matters when _Contexte_TypeCube is not NULL: True takes paths and models from a cube
    ''' object, False from a list object.
    ''' </summary>
    Private _Contexte_Cube As Boolean = False
    Private _Contexte_Import As Boolean = False
    ''' <summary>
    ''' Local save directory, filled by Formulaire_Lire_Path_Local_Cube or
    ''' Formulaire_Lire_Path_Local_Liste; it is the copy destination on import and the source on
    ''' export.
    ''' </summary>
    Private _Path_Fichier_Local As String = ""
    ''' <summary>
    ''' Exchange directory chosen by the user; an empty string means none is known yet, and the
    ''' import listing is then left empty.
    ''' </summary>
    Private _Path_Fichier_Echange As String = ""
    ''' <summary>
    ''' Fallback import directory under the startup path; its folder name depends on the interface
    ''' language.
    ''' </summary>
    Private _Path_Fichier_Defaut As String = ""
    Private _ExtensionFichier As String = ""
    Private _Titre_Fenetre As String = ""
    ''' <summary>
    ''' Supplied by the cube or list object. Export looks rows up with Rows.Find by the displayed
    ''' name, so this table needs a primary key holding the "nom" value and a "fichier" column.
    ''' </summary>
    Private dt_ListeModeles As System.Data.DataTable
    ''' <summary>
    ''' Created only in import mode; keyed on "nom", so files that share a name up to the first dot
    ''' give a single row.
    ''' </summary>
    Private dt_ListeImport As DataTable

    ''' <summary>
    ''' Escape closes the form; OnClosing then reports Abort because no copy has run.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Set only by btn_OK_Click after the copy, and read by OnClosing to choose the dialog result.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    '__________________________________________________________________________________________
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Every way of closing passes through here: OK only once the copy has run, Abort otherwise
        ' (Escape, Cancel or the title bar).
        If (_Btn_OK_clic) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub
    '__________________________________________________________________________________________
    Public Sub Formulaire_Configurer(ByVal p_Bag As StorageArea.claBag, _
    ByVal p_Contexte_Table As StorageArea.eSchemaTable, _
    ByVal p_Contexte_TypeCube As StorageArea.eTypeCube, _
    ByVal p_Contexte_Cube As Boolean, _
    ByVal p_Contexte_Import As Boolean)
        ' Order matters here: the import flag must be stored before the branch that builds
        ' dt_ListeImport, and the local extension must be read before the import list is filled,
        ' because the file filter uses it.
        Me._oBag = p_Bag

        Me._Contexte_Table = p_Contexte_Table
        Me._Contexte_TypeCube = p_Contexte_TypeCube
        Me._Contexte_Cube = p_Contexte_Cube
        Me._Contexte_Import = p_Contexte_Import

        Me._Path_Fichier_Defaut = Application.StartupPath & "\DataInitServer\Defaut\Models"
        If g_Local.Language <> "fr" Then
            ' For a language such as "en" this gives StartupPath\DataInitServer\Defaut_en\Models;
            ' French keeps the plain Defaut folder.
            Me._Path_Fichier_Defaut = Application.StartupPath & "\DataInitServer\Defaut_" & g_Local.Language & "\Models"
        End If

        Dim l_Texte1 As String

        If Me._Contexte_Import Then
            l_Texte1 = g_Local.GetText("_#0728", "Importer des modèles de") & " : "
            Me.lbl_Chemin_Importer.Text = g_Local.GetText("_#0729", "Importer les modèles du répertoire") & " :"
            Me.lbl_lis_selectionnes.Text = g_Local.GetText("_#0730", "Modèles à importer") & " :"
            Me.btn_OK.Text = g_Local.GetText("_#0731", "Importer les modèles")
            Me.lbl_MessageAttente.Text = g_Local.GetText("_#0732", "Import en cours, veuillez patienter...")
            Me.pan_Importer.Visible = True
            Me.pan_Exporter.Visible = False
            dt_ListeImport = New DataTable
            dt_ListeImport.Columns.Add("nom", System.Type.GetType("System.String"))
            dt_ListeImport.Columns.Add("fichier", System.Type.GetType("System.String"))
            ' The key on "nom" is what Rows.Contains and Rows.Find rely on when filling the list
            ' and copying.
            dt_ListeImport.PrimaryKey = New DataColumn() {dt_ListeImport.Columns(0)}
        Else
            l_Texte1 = g_Local.GetText("_#0733", "Exporter des modèles de") & " : "
            Me.lbl_Chemin_Exporter.Text = g_Local.GetText("_#0734", "Exporter les modèles vers le répertoire") & " :"
            Me.lbl_lis_selectionnes.Text = g_Local.GetText("_#0735", "Modèles à exporter") & " :"
            Me.btn_OK.Text = g_Local.GetText("_#0736", "Exporter les modèles")
            Me.lbl_MessageAttente.Text = g_Local.GetText("_#0737", "Export en cours, veuillez patienter...")
            Me.pan_Importer.Visible = False
            Me.pan_Exporter.Visible = True
        End If
        Me.lbl_lis_choix.Text = g_Local.GetText("_#0738", "Modèles disponibles") & " :"

        Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        ' The title is copied once here, so Titre_Fenetre must be set before this method is
        ' called.
        Me.Text = Me._Titre_Fenetre

        Me.Formulaire_Charger_Images()

        ' The saved preference is used if it still exists. Otherwise import falls back to the
        ' default models folder if that exists, and in every other case the path becomes empty.
        Me._Path_Fichier_Echange = g_AppLayer.UserBaseSettings.Pref_Echange_Dossier
        If (String.IsNullOrEmpty(Me._Path_Fichier_Echange) _
        OrElse My.Computer.FileSystem.DirectoryExists(Me._Path_Fichier_Echange) = False) Then
            If (Me._Contexte_Import _
            AndAlso My.Computer.FileSystem.DirectoryExists(Me._Path_Fichier_Defaut)) Then
                '#Tâche 3535
                Me._Path_Fichier_Echange = Me._Path_Fichier_Defaut
            Else
                Me._Path_Fichier_Echange = ""
            End If
        End If

        ' NULL type reads a list for the context table; a real type reads a cube when
        ' _Contexte_Cube is set, or else a list for that type.
        If Me._Contexte_TypeCube = StorageArea.eTypeCube.NULL Then
            Me.Formulaire_Lire_Path_Local_Liste()
        Else
            If Me._Contexte_Cube Then
                Me.Formulaire_Lire_Path_Local_Cube()
            Else
                Me.Formulaire_Lire_Path_Local_Liste()
            End If
        End If

        ' The lists are filled only now, because the import listing needs both the exchange path
        ' and the extension set above.
        If Me._Contexte_Import Then
            Me.Formulaire_Remplir_Liste_Choix_Import()
        Else
            Me.Formulaire_Remplir_Liste_Choix_Export()
        End If
        ' OK stays disabled until a path is validated in a text box or chosen with the folder
        ' browser.
        Me.btn_OK.Enabled = False
    End Sub
    '__________________________________________________________________________________________
    Private Sub frmDialogCopieCubeListe_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        '#Tâche 3535 : ces textbox diffèrent
        'selon s'il s'agit d'un Import ou d'un Export.
        If Me._Contexte_Import Then
            ' Activated fires each time the form regains focus, so the visible path box is
            ' re-synced with _Path_Fichier_Echange each time.
            Me.txt_Chemin_Importer.BoxText = Me._Path_Fichier_Echange
        Else
            Me.txt_Chemin_Exporter.BoxText = Me._Path_Fichier_Echange
        End If
        Me.lis_choix.Focus()
    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Charger_Images()

        ' Image 1 goes on the left button (reset to the default folder) and image 0 on the right
        ' one (browse); the export box gets only the browse button.
        Me.txt_Chemin_Importer.LbtnImage = Me.iml_boutons.Images.Item(1)
        Me.txt_Chemin_Importer.RbtnImage = Me.iml_boutons.Images.Item(0)
        Me.txt_Chemin_Exporter.RbtnImage = Me.iml_boutons.Images.Item(0)

    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Lire_Path_Local_Cube()

        Dim l_AppCube As AppLayer.claAppCubeAbstract
        ' If no cube object is returned, the path, extension and model table keep their earlier
        ' values, so the export list stays empty.
        l_AppCube = AppLayer.claAppCubeProvider.NewCube(Me._oBag, Me._Contexte_TypeCube, False, False)
        If l_AppCube Is Nothing Then Exit Sub
        ' The save directory is created if missing, so that an import always has a destination
        ' folder.
        If Not My.Computer.FileSystem.DirectoryExists(l_AppCube.RepertoireSauvegardeCube_TypeCube) Then
            My.Computer.FileSystem.CreateDirectory(l_AppCube.RepertoireSauvegardeCube_TypeCube)
        End If
        Me._Path_Fichier_Local = l_AppCube.RepertoireSauvegardeCube_TypeCube
        Me._ExtensionFichier = l_AppCube.ExtensionFichier
        Me.dt_ListeModeles = l_AppCube.dt_ListeModeles
    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Lire_Path_Local_Liste()

        Dim l_AppListe As claWinListe
        ' Without a cube type the list follows the context table; with one it uses the general
        ' schema together with the cube type.
        If Me._Contexte_TypeCube = StorageArea.eTypeCube.NULL Then
            l_AppListe = New claWinListe(Me._Contexte_Table, StorageArea.eTypeCube.NULL, False)
        Else
            l_AppListe = New claWinListe(StorageArea.eSchemaTable.general, Me._Contexte_TypeCube, False)
        End If
        ' Same as for cubes: the local directory is created up front so later copies have a
        ' target.
        If Not My.Computer.FileSystem.DirectoryExists(l_AppListe.RepertoireSauvegardeListe) Then
            My.Computer.FileSystem.CreateDirectory(l_AppListe.RepertoireSauvegardeListe)
        End If
        Me._Path_Fichier_Local = l_AppListe.RepertoireSauvegardeListe
        Me._ExtensionFichier = l_AppListe.ExtensionFichier
        Me.dt_ListeModeles = l_AppListe.dt_ListeModeles
    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Remplir_Liste_Choix_Import()

        Dim l_Chemin_fichier As String
        Dim l_FichierInfo As System.IO.FileInfo
        Dim l_Ligne_Modele As System.Data.DataRow

        ' Both lists and the import table are reset, because their contents belong to the
        ' previously chosen directory.
        Me.lis_choix.Items.Clear()
        Me.lis_selectionnes.Items.Clear()
        dt_ListeImport.Clear()

        If Me._Path_Fichier_Echange.Length > 0 Then
            'Dir$ accepte les wildcards *, ? qui facilitent grandement la tâche
            l_Chemin_fichier = Dir(Me._Path_Fichier_Echange & "\*" & Me._ExtensionFichier, 0)
            Do While l_Chemin_fichier <> ""
                l_FichierInfo = New System.IO.FileInfo(Me._Path_Fichier_Echange & "\" & l_Chemin_fichier)

                ' Files whose names begin with "Defaut" are never offered for import.
                If Not l_FichierInfo.Name.StartsWith("Defaut") Then
                    l_Ligne_Modele = dt_ListeImport.NewRow

                    ' The model name is the file name cut at its first dot: "Ventes.2020.ext"
                    ' gives "Ventes".
                    l_Ligne_Modele.Item("nom") = l_FichierInfo.Name.Substring(0, l_FichierInfo.Name.IndexOf("."))
                    l_Ligne_Modele.Item("fichier") = l_FichierInfo.Name

                    ' On a duplicate name the file that Dir returned first wins, and later ones
                    ' are ignored.
                    If Not dt_ListeImport.Rows.Contains(l_Ligne_Modele.Item("nom")) Then
                        dt_ListeImport.Rows.Add(l_Ligne_Modele)
                        Me.lis_choix.Items.Add(l_Ligne_Modele.Item("nom"))
                    End If
                End If

                l_Chemin_fichier = Dir()
            Loop
        End If

        ' Nothing is preselected, so the add button acts only on an explicit user choice.
        Me.lis_choix.SelectedIndex = -1
    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Remplir_Liste_Choix_Export()

        Dim l_Ligne_Modele_Existant As System.Data.DataRow

        Me.lis_choix.Items.Clear()
        Me.lis_selectionnes.Items.Clear()

        ' With no model table the available list stays empty.
        If Me.dt_ListeModeles IsNot Nothing Then
            For Each l_Ligne_Modele_Existant In Me.dt_ListeModeles.Rows
                Me.lis_choix.Items.Add(l_Ligne_Modele_Existant.Item("nom"))
            Next
        End If

        Me.lis_choix.SelectedIndex = -1
    End Sub
    '__________________________________________________________________________________________
    Private Sub Formulaire_Copier()

        ' Copies each selected model between the exchange and local directories and counts
        ' successes. It then saves the exchange directory and reports the count.
        Dim l_NbCopie As Integer
        Dim l_nvPath_Fichier_Exporter_Modele As String = ""
        Dim l_nvPath_Fichier_Local_Modele As String = ""
        Dim l_nvPath_Fichier_Source As String = ""
        Dim l_nvPath_Fichier_Destination As String = ""
        Dim l_Ligne_Modele As System.Data.DataRow
        Dim l_MsgConfirmer As String
        Dim l_frmDialogConfirmer As frmDialogConfirmer
        Dim l_Answer As Windows.Forms.DialogResult
        ' The selection is snapshotted into an array so that the loop works on a fixed list of
        ' names.
        Dim l_ListeSelectionnes_Array(Me.lis_selectionnes.Items.Count - 1) As Object
        Dim l_Identifiant As Object

        ' l_Answer carries over between files and starts at No, so the first existing destination
        ' triggers a prompt. Ignore means overwrite the rest without asking, No skips this file,
        ' and Cancel stops the whole loop.
        l_Answer = Windows.Forms.DialogResult.No
        l_NbCopie = 0

        Me.Pan_MessageAttente.Visible = True

        Me.lis_selectionnes.Items.CopyTo(l_ListeSelectionnes_Array, 0)
        For Each l_Identifiant In l_ListeSelectionnes_Array

            If Me._Contexte_Import Then     'Import : l'objet copié provient du répertoire
                l_Ligne_Modele = Me.dt_ListeImport.Rows.Find(l_Identifiant.ToString)
            Else                           'Export : l'objet copié provient de la table
                l_Ligne_Modele = Me.dt_ListeModeles.Rows.Find(l_Identifiant.ToString)
            End If
            ' A selected name with no matching row is skipped silently and not counted.
            If l_Ligne_Modele Is Nothing Then Continue For

            ' Both paths use the same "fichier" name. For an import from C:\Ech with fichier
            ' "A.ext", the source is C:\Ech\A.ext and the destination is the local folder's A.ext;
            ' export just swaps them.
            l_nvPath_Fichier_Exporter_Modele = Me._Path_Fichier_Echange & "\" & l_Ligne_Modele.Item("fichier")
            l_nvPath_Fichier_Local_Modele = Me._Path_Fichier_Local & "\" & l_Ligne_Modele.Item("fichier")

            If Me._Contexte_Import Then
                l_nvPath_Fichier_Source = l_nvPath_Fichier_Exporter_Modele
                l_nvPath_Fichier_Destination = l_nvPath_Fichier_Local_Modele
            Else
                l_nvPath_Fichier_Source = l_nvPath_Fichier_Local_Modele
                l_nvPath_Fichier_Destination = l_nvPath_Fichier_Exporter_Modele
            End If

            If My.Computer.FileSystem.FileExists(l_nvPath_Fichier_Destination) = True Then
                If l_Answer <> Windows.Forms.DialogResult.Ignore Then
                    ' The wait panel is hidden while the confirmation dialog is open and shown
                    ' again after it.
                    Me.Pan_MessageAttente.Visible = False

                    l_frmDialogConfirmer = New frmDialogConfirmer
                    l_MsgConfirmer = g_Local.GetText("_#0741", "Le modèle '%1' existe déjà.%/" _
                             & "Voulez-vous le remplacer ?", _
                             GetFileNameWithoutExtension(l_nvPath_Fichier_Destination))
                    l_frmDialogConfirmer.Formulaire_Configurer(Me._oBag, _
                         g_Local.GetText("_#1043", "Confirmer le remplacement du modèle"), _
                         l_MsgConfirmer)
                    l_Answer = l_frmDialogConfirmer.ShowDialog()
                    l_frmDialogConfirmer.Dispose()

                    Me.Pan_MessageAttente.Visible = True

                    If l_Answer = Windows.Forms.DialogResult.No Then Continue For
                    If l_Answer = Windows.Forms.DialogResult.Cancel Then Exit For
                End If
            End If

            Try
                ' Overwrite is passed as True because consent was already obtained above. A
                ' failure is reported for that file only, is not counted, and the loop goes on.
                My.Computer.FileSystem.CopyFile(l_nvPath_Fichier_Source, _
                               l_nvPath_Fichier_Destination, True)
                l_NbCopie += 1
            Catch ex As Exception
                MsgBox(g_Local.GetText("_#1044", "Une erreur a été rencontrée pendant la copie du modèle : %/ %1. %/ %2", _
                     GetFileNameWithoutExtension(l_nvPath_Fichier_Destination), ex.Message), _
                     MsgBoxStyle.Critical, Me.Text)
            End Try
        Next
        Me.Pan_MessageAttente.Visible = False

        ' The exchange directory is saved even when nothing was copied or the loop was cancelled.
        g_AppLayer.UserBaseSettings.Save_EchangeDossier(Me._Path_Fichier_Echange)

        If Me._Contexte_Import Then
            ' The summary message depends on the direction and on whether 0, 1 or more files were
            ' copied.
            If l_NbCopie = 0 Then
                MsgBox(g_Local.GetText("_#0742", "Aucun modèle n'a été importé."), MsgBoxStyle.Exclamation, Me.Text)
            ElseIf l_NbCopie = 1 Then
                MsgBox(g_Local.GetText("_#0743", "1 modèle a été importé."), MsgBoxStyle.Information, Me.Text)
            Else
                MsgBox(g_Local.GetText("_#0744", "%1 modèles ont été importés.", _
                    l_NbCopie), MsgBoxStyle.Information, Me.Text)
            End If
        Else
            If l_NbCopie = 0 Then
                MsgBox(g_Local.GetText("_#0745", "Aucun modèle n'a été exporté."), MsgBoxStyle.Exclamation, Me.Text)
            ElseIf l_NbCopie = 1 Then
                MsgBox(g_Local.GetText("_#0746", "1 modèle a été exporté."), MsgBoxStyle.Information, Me.Text)
            Else
                MsgBox(g_Local.GetText("_#0747", "%1 modèles ont été exportés.", _
                             l_NbCopie), MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub
    '__________________________________________________________________________________________
    Private Sub txt_Chemin_Importer_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Chemin_Importer.LeftButtonClick
        ' The default-folder button always switches the exchange path to the default folder. If
        ' that folder is missing, the lists are emptied and a warning is shown, and the OK button
        ' keeps its current state.
        Me._Path_Fichier_Echange = Me._Path_Fichier_Defaut
        Me.txt_Chemin_Importer.BoxText = Me._Path_Fichier_Defaut
        If Not My.Computer.FileSystem.DirectoryExists(Me._Path_Fichier_Defaut) Then
            Me.lis_choix.Items.Clear()
            Me.lis_selectionnes.Items.Clear()
            MsgBox(g_Local.GetText("_#0749", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation _
             , Me.Text)
            Return
        End If
        Me.Formulaire_Remplir_Liste_Choix_Import()

    End Sub
    '__________________________________________________________________________________________
    Private Sub txt_Chemin_xxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Chemin_Importer.RightButtonClick, txt_Chemin_Exporter.RightButtonClick

        ' The browser opens at the current exchange path. On OK, import re-reads the file list,
        ' while export only stores the new path because its list comes from local models.
        Me.FolderBrowserDialog1.SelectedPath = Me._Path_Fichier_Echange
        If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If Me._Contexte_Import Then
                Me.txt_Chemin_Importer.BoxText = Me.FolderBrowserDialog1.SelectedPath
                Me._Path_Fichier_Echange = Me.txt_Chemin_Importer.BoxText
                Me.Formulaire_Remplir_Liste_Choix_Import()
            Else
                Me.txt_Chemin_Exporter.BoxText = Me.FolderBrowserDialog1.SelectedPath
                Me._Path_Fichier_Echange = Me.txt_Chemin_Exporter.BoxText
            End If

            Me.btn_OK.Enabled = True
            Me.lis_choix.Focus()
        End If

    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ajouter.Click

        ' Work is done in two passes because removing items from lis_choix while enumerating its
        ' SelectedItems would change the collection being iterated.
        Dim l_itemList As New Collection
        Dim l_item As Object

        For Each l_item In Me.lis_choix.SelectedItems
            Me.lis_selectionnes.Items.Add(l_item)
            l_itemList.Add(l_item)
        Next

        For Each l_item In l_itemList
            Me.lis_choix.Items.Remove(l_item)
        Next
    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Retirer.Click

        ' Same two-pass move, in the other direction.
        Dim l_itemList As New Collection
        Dim l_item As Object

        For Each l_item In Me.lis_selectionnes.SelectedItems
            Me.lis_choix.Items.Add(l_item)
            l_itemList.Add(l_item)
        Next

        For Each l_item In l_itemList
            Me.lis_selectionnes.Items.Remove(l_item)
        Next
    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_toutAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToutAjouter.Click

        ' All items are added first and the source is cleared afterwards, because changing
        ' lis_choix.Items during the For Each would break the enumeration.
        Dim l_item As Object
        For Each l_item In Me.lis_choix.Items
            Me.lis_selectionnes.Items.Add(l_item)
        Next

        Me.lis_choix.Items.Clear()
    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_toutRetirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToutRetirer.Click

        Dim l_item As Object

        ' Mirror of the add-all button.
        For Each l_item In Me.lis_selectionnes.Items
            Me.lis_choix.Items.Add(l_item)
        Next

        Me.lis_selectionnes.Items.Clear()
    End Sub
    '__________________________________________________________________________________________
    Private Sub lis_choix_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lis_choix.DoubleClick
        Dim l_item As Object

        ' A double-click that lands on no item has no selected index and is ignored.
        If Me.lis_choix.SelectedIndex < 0 Then Exit Sub
        l_item = Me.lis_choix.Items.Item(Me.lis_choix.SelectedIndex)

        Me.lis_selectionnes.Items.Add(l_item)
        Me.lis_choix.Items.Remove(l_item)
    End Sub
    '__________________________________________________________________________________________
    Private Sub lis_selectionnes_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lis_selectionnes.DoubleClick
        Dim l_item As Object

        ' Same guard for the selected list.
        If Me.lis_selectionnes.SelectedIndex < 0 Then Exit Sub
        l_item = Me.lis_selectionnes.Items.Item(Me.lis_selectionnes.SelectedIndex)

        Me.lis_choix.Items.Add(l_item)
        Me.lis_selectionnes.Items.Remove(l_item)
    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Moving focus to the next control lets a pending Validating of the path box run before
        ' the path is read.
        Me.Select(True, True)

        If Me._Contexte_Import Then
            ' The path is re-read from the visible box, so text typed but never validated is still
            ' used.
            Me._Path_Fichier_Echange = Me.txt_Chemin_Importer.BoxText
        Else
            Me._Path_Fichier_Echange = Me.txt_Chemin_Exporter.BoxText
        End If

        ' On a failed check the method returns early and the dialog stays open for correction.
        If Not My.Computer.FileSystem.DirectoryExists(Me._Path_Fichier_Echange) Then
            MsgBox(g_Local.GetText("_#0749", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation _
               , Me.Text)
            Exit Sub
        End If

        If Me.lis_selectionnes.Items.Count = 0 Then
            MsgBox(g_Local.GetText("_#0748", "Veuillez sélectionner au moins un modèle."), MsgBoxStyle.Exclamation _
              , Me.Text)
            Exit Sub
        End If
        Me.Formulaire_Copier()

        ' The flag is set even when no file was copied, so the caller gets OK whenever the copy
        ' step ran.
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub
    '__________________________________________________________________________________________
    Private Sub txt_Chemin_Importer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_Chemin_Importer.Validating
        ' A new import path invalidates both lists. A non-empty path that does not exist still
        ' enables OK, and btn_OK_Click then rejects it.
        Me.lis_choix.Items.Clear()
        Me.lis_selectionnes.Items.Clear()

        Me._Path_Fichier_Echange = Me.txt_Chemin_Importer.BoxText

        If Me.txt_Chemin_Importer.BoxText.Length = 0 Then
            Me.btn_OK.Enabled = False
            Return
        End If
        If My.Computer.FileSystem.DirectoryExists(Me.txt_Chemin_Importer.BoxText) Then
            Me.Formulaire_Remplir_Liste_Choix_Import()
            Me.lis_choix.Focus()
        End If
        Me.btn_OK.Enabled = True
    End Sub
    '__________________________________________________________________________________________
    Private Sub txt_Chemin_Exporter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_Chemin_Exporter.Validating
        ' Export needs no list refresh here, since the available models come from the local table
        ' and not from this directory.
        Me._Path_Fichier_Echange = Me.txt_Chemin_Exporter.BoxText

        If Me.txt_Chemin_Exporter.BoxText.Length = 0 Then
            Me.btn_OK.Enabled = False
            Return
        End If
        If My.Computer.FileSystem.DirectoryExists(Me.txt_Chemin_Exporter.BoxText) Then
            Me.lis_choix.Focus()
        End If
        Me.btn_OK.Enabled = True
    End Sub
    '__________________________________________________________________________________________
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Cancel just closes; OnClosing turns that into Abort.
        Me.Close()
    End Sub
    '__________________________________________________________________________________________
    Public Property Titre_Fenetre() As String
        Get
            ' Must be set before Formulaire_Configurer, which copies it into the window caption.
            Return Me._Titre_Fenetre
        End Get
        Set(ByVal Value As String)
            Me._Titre_Fenetre = Value
        End Set
    End Property

    '#Fin de classe
End Class
