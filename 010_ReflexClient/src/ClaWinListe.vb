' Manages the saved list-layout files for one kind of list. It builds a folder for each user and
' database under My Documents, then lists, deletes or clears the files there that carry a
' list-specific extension. The constructor takes the list name from the cube type, or from the
' schema table when the cube is NULL. f_Init_Common uses that name for both the subfolder and the
' extension, then fills dt_ListeModeles. Both delete methods rerun Refresh_Liste_Listes themselves
' so the table matches the disk. Two Select Case mappings turn a field style into an editor column
' type or a filter column type.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.IO
Imports CalreVo.Kernel
Imports CalreVo.Controls
#End Region

Public Class claWinListe

#Region "Declaration des variables"

    ''' <summary>
    ''' One row per saved list, keyed on "nom" (the file name up to its first dot), with "fichier"
    ''' holding the full file name; Refresh_Liste_Listes rebuilds it from scratch.
    ''' </summary>
    Public dt_ListeModeles As DataTable

    ''' <summary>
    ''' Chooses the flag a file must contain to be listed: aff_detail_societe=True when set,
    ''' aff_general=True otherwise.
    ''' </summary>
    Private _DepuisFicheSociete As Boolean

    Private _ExtensionFichier As String = ""
    Private _RepertoireSauvegardeListe As String = ""
    Const _ctSousRepertoireSauvegardeListe As String = "\Listes"

    'LE nom du fichier par défaut
    Const _ctFichierDefaut As String = "Defaut"

    Private _Id_Table As StorageArea.eSchemaTable

#End Region

#Region "Constructor"

    Public Sub New(ByVal p_Id_Table As StorageArea.eSchemaTable, _
                    ByVal p_TypeCube As StorageArea.eTypeCube, _
                    ByVal p_DepuisFicheSociete As Boolean)

        _DepuisFicheSociete = p_DepuisFicheSociete

        Dim l_nom_liste As String
        ' The cube type wins over the table whenever it is not NULL; the enum member name becomes
        ' the list name, giving folder ...\Listes\<name> and extension .liste<name>.
        If p_TypeCube <> StorageArea.eTypeCube.NULL Then
            l_nom_liste = [Enum].GetName(GetType(StorageArea.eTypeCube), p_TypeCube)
        Else
            l_nom_liste = [Enum].GetName(GetType(StorageArea.eSchemaTable), p_Id_Table)
        End If

        f_Init_Common(l_nom_liste, p_DepuisFicheSociete)

    End Sub

    Private Sub f_Init_Common(ByVal p_nom_liste As String, ByVal p_DepuisFicheSociete As Boolean)

        ' With base client "Base" and ID_Env 2 the path is MyDocuments\<localized
        ' folder>\ReflexClient\Base_2\Listes\<name>; ID_Env of 1 or less adds no suffix.
        _RepertoireSauvegardeListe = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & [Global].g_Local.GetText("_#0616", "Mes Programmes")
        _RepertoireSauvegardeListe += "\ReflexClient\" & [Global].g_AppLayer.Nom_BaseClient
        If [Global].g_WinUser.ID_Env > 1 Then
            _RepertoireSauvegardeListe += "_" & [Global].g_WinUser.ID_Env
        End If
        _RepertoireSauvegardeListe += "\Listes\" & p_nom_liste
        ' The folder is created up front so later saves and searches find it; CreateDirectory also
        ' creates any missing parent folders.
        If Not My.Computer.FileSystem.DirectoryExists(_RepertoireSauvegardeListe) Then
            My.Computer.FileSystem.CreateDirectory(_RepertoireSauvegardeListe)
        End If

        _ExtensionFichier = ".liste" & p_nom_liste

        'Création du dataTable servant à identifier l'intitulé des fichiers
        dt_ListeModeles = New DataTable
        dt_ListeModeles.Columns.Add("nom", Type.GetType("System.String"))
        dt_ListeModeles.Columns.Add("fichier", Type.GetType("System.String"))

        'Définition de la clé primaire du DataTable (champ "Nom")
        Dim PK(0) As DataColumn

        ' The primary key on "nom" is what lets Rows.Contains detect duplicates in
        ' Refresh_Liste_Listes; DataTable comparisons ignore case by default, so "Modele" and
        ' "modele" count as one entry.
        PK(0) = dt_ListeModeles.Columns(0)
        dt_ListeModeles.PrimaryKey = PK

        Refresh_Liste_Listes()

    End Sub

#End Region

#Region "Encapsulation"

    ' Extension du fichier par défaut
    Public Property ExtensionFichier() As String
        Get
            Return _ExtensionFichier
        End Get
        Set(ByVal Value As String)
            _ExtensionFichier = Value
        End Set
    End Property

    Public ReadOnly Property FichierDefaut() As String
        Get
            Return _ctFichierDefaut
        End Get

    End Property

    Public Property RepertoireSauvegardeListe() As String
        Get
            Return _RepertoireSauvegardeListe
        End Get
        Set(ByVal Value As String)
            _RepertoireSauvegardeListe = Value
        End Set

    End Property

#End Region

#Region "Traitements"

    Public Sub Refresh_Liste_Listes()

        ' Clearing first ensures files deleted on disk vanish from the table; if the folder is
        ' missing the table simply stays empty.
        dt_ListeModeles.Clear()

        If Not My.Computer.FileSystem.DirectoryExists(_RepertoireSauvegardeListe) Then Exit Sub
        Dim l_champ As String
        If _DepuisFicheSociete Then
            l_champ = "aff_detail_societe"
        Else
            l_champ = "aff_general"
        End If
        l_champ += "=True"
        ' FindInFiles returns only files whose text contains the flag (case ignored), so a file
        ' holding aff_general=False is skipped. The extension is checked afterwards, with a
        ' case-sensitive EndsWith.
        For Each l_fichier As String In My.Computer.FileSystem.FindInFiles(_RepertoireSauvegardeListe, l_champ, True, FileIO.SearchOption.SearchTopLevelOnly)
            If Not l_fichier.EndsWith(_ExtensionFichier) Then Continue For

            ' nom du fichier
            Dim l_nom_fichier As String = My.Computer.FileSystem.GetName(l_fichier)

            ' traitement du nom : borner la partie nom
            Dim l_i As Integer = l_nom_fichier.IndexOf(".")
            ' A dot at position 0 would give an empty name, so such files are skipped;
            ' "Mon.modele.liste<name>" yields the name "Mon".
            If l_i <= 0 Then Continue For

            Dim l_nom As String = l_nom_fichier.Substring(0, l_i)
            ' The default layout file, matched in any case, is kept out of the table so it is
            ' never offered as a named list.
            If String.Compare(l_nom, _ctFichierDefaut, True) <> 0 Then
                ' When two files share a name part, only the first one found is kept.
                If dt_ListeModeles.Rows.Contains(l_nom) = False Then
                    Dim rowtheme As DataRow = dt_ListeModeles.NewRow
                    rowtheme("nom") = l_nom
                    rowtheme("fichier") = l_nom_fichier
                    dt_ListeModeles.Rows.Add(rowtheme)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' p_NomFichier is a file name relative to the save folder. Returns False when the user answers
    ''' No; otherwise deletes the file if present, refreshes the table and returns True, even if the
    ''' file was already gone.
    ''' </summary>
    Public Function Supprimer_Fichier_Liste(ByVal p_NomFichier As String) As Boolean

        Dim l_nom_liste As String
        ' The name shown in the message stops at the first dot, matching how Refresh_Liste_Listes
        ' names entries.
        If p_NomFichier.IndexOf(".") > -1 Then
            l_nom_liste = p_NomFichier.Substring(0, p_NomFichier.IndexOf("."))
        Else
            l_nom_liste = p_NomFichier
        End If

        Dim l_titre As String = [Global].g_Local.GetText("_#0617", "Suppression d'un fichier Liste")
        Dim l_message As String = [Global].g_Local.GetText("_#0618", "La Liste %1 va être supprimée.", l_nom_liste) & vbCrLf & _
                  [Global].g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(l_message, _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, _
                  l_titre) = MsgBoxResult.No Then

            Supprimer_Fichier_Liste = False

        Else

            Dim l_FichierFull_A_Supprimer As String = _RepertoireSauvegardeListe & "\" & p_NomFichier
            If My.Computer.FileSystem.FileExists(l_FichierFull_A_Supprimer) Then
                My.Computer.FileSystem.DeleteFile(l_FichierFull_A_Supprimer)
            End If
            Refresh_Liste_Listes()
            Supprimer_Fichier_Liste = True

        End If

    End Function

    ''' <summary>
    ''' p_NomListe only fills the dialog title. After confirmation every file with this list's
    ''' extension is removed, including the default file and files not flagged for the current
    ''' context, unlike what the table shows.
    ''' </summary>
    Public Function RAZ_Fichiers_Liste(ByVal p_NomListe As String) As Boolean

        Dim l_titre As String = [Global].g_Local.GetText("_#1297", "Suppression de toutes les listes %1", p_NomListe)
        Dim l_message As String = [Global].g_Local.GetText("_#1319", "Tous les fichiers vont être supprimés.") & vbCrLf & [Global].g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(l_message, _
                   MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, _
                   l_titre) = MsgBoxResult.No Then
            RAZ_Fichiers_Liste = False
            Exit Function
        End If

        'Suppression de tous les fichiers de sauvegarde des listes
        If My.Computer.FileSystem.DirectoryExists(_RepertoireSauvegardeListe) Then
            ' The pattern is "*.liste<name>", searched in the top level only.
            For Each l_fichier As String In My.Computer.FileSystem.GetFiles(_RepertoireSauvegardeListe, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*" & _ExtensionFichier})

                ' A file that cannot be deleted is silently skipped so the rest are still removed;
                ' the function still returns True.
                Try
                    My.Computer.FileSystem.DeleteFile(l_fichier)
                Catch
                End Try

            Next
        End If

        Refresh_Liste_Listes()
        RAZ_Fichiers_Liste = True

    End Function

    ''' <summary>
    ''' Maps a field style to the editor column type. A style with no Case here, such as
    ''' Repere_Couleur, reaches End Function and returns the enum's zero value.
    ''' </summary>
    Public Function Convert_IdStyle_to_ColumnType(ByVal p_Id_Style As StorageArea.eSchemaStyleChampListe) As eTextBoxColumnType

        Select Case p_Id_Style

            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Entier, StorageArea.eSchemaStyleChampListe.seChampListe_Num_Monetaire
                Return eTextBoxColumnType.Numeric
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Calend
                Return eTextBoxColumnType.DateOnly
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Heure
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.Monetaire_Large
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Montant
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Pourcentage
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Duree
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Texte
                Return eTextBoxColumnType.Text
            ' Primary-key styles are edited as integers, unlike the money and amount styles, which
            ' fall back to plain text.
            Case StorageArea.eSchemaStyleChampListe.IDPK
                Return eTextBoxColumnType.[Integer]
            ' Combo fields get a drop-down in the editor but plain text in the filter mapping
            ' below.
            Case StorageArea.eSchemaStyleChampListe.Combo
                Return eTextBoxColumnType.DropDownList
            Case StorageArea.eSchemaStyleChampListe.Booleen
                Return eTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_DateHeure
                Return eTextBoxColumnType.DateOnly
        End Select

    End Function

    ''' <summary>
    ''' Same mapping for filter boxes, except that Combo becomes Text and Repere_Couleur gets Color.
    ''' Unlisted styles again return the enum's zero value.
    ''' </summary>
    Public Function Convert_IdStyle_to_FilterColumnType(ByVal p_Id_Style As StorageArea.eSchemaStyleChampListe) As eFilterTextBoxColumnType

        Select Case p_Id_Style

            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Entier, StorageArea.eSchemaStyleChampListe.seChampListe_Num_Monetaire
                Return eFilterTextBoxColumnType.Numeric
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Calend
                Return eFilterTextBoxColumnType.DateOnly
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Heure
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.Monetaire_Large
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Montant
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Pourcentage
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Num_Duree
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_Texte
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.IDPK
                Return eFilterTextBoxColumnType.[Integer]
            Case StorageArea.eSchemaStyleChampListe.Combo
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.Repere_Couleur
                Return eFilterTextBoxColumnType.Color
            Case StorageArea.eSchemaStyleChampListe.Booleen
                Return eFilterTextBoxColumnType.Text
            Case StorageArea.eSchemaStyleChampListe.seChampListe_DateHeure
                Return eFilterTextBoxColumnType.DateOnly
        End Select

    End Function

#End Region

End Class
