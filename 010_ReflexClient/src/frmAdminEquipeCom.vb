Imports CalreVo.Kernel

''' <summary>
''' Dialog that edits the team tree and the assignment of commercials. Tree nodes carry ids in Tag
''' and are typed by ImageIndex; nothing reaches the datasets until EquipeCom_Saisie_Enregistrer
''' runs while the form is closing.
''' </summary>
Public Class frmAdminEquipeCom
    Inherits System.Windows.Forms.Form

#Region "Déclaration des propriétés et variables internes à la classe"

    ''' <summary>
    ''' Set this before Formulaire_Configurer. It is passed to claAppGenerique there and written
    ''' into every new team row.
    ''' </summary>
    Private _Id_Env As Integer = 0

#Region "Déclaration des données en mémoire"
    Private ds_ListeEquipeCom As StorageArea.dsEquipeCom0
    Private ds_ListeCommercial As StorageArea.dsCommercial0
    Private ds_ListeUser As StorageArea.dsUser0
    ''' <summary>
    ''' -1 means no id has been fetched from GetNextId yet. After the first fetch the ids are
    ''' counted up locally.
    ''' </summary>
    Private _NextId_EquipeCom As Integer = -1
#End Region

    Private _App_Generique As AppLayer.claAppGenerique

#Region "Gestion des modes Lecture/Edition du formulaire"
    Private _FormulaireCharge As Boolean = False
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Set by OK so that closing saves without asking. Closing by the window box leaves it False,
    ''' so the save asks for confirmation first.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Set by Annuler. Closing then skips the save entirely.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False
#End Region

    Private _oVSCtlManager As CalreVo.Controls.VSCtlManager = New CalreVo.Controls.VSCtlManager

#Region "Déclaration des Propriétés"
    Public Property Id_Env() As Integer
        Get
            Return Me._Id_Env
        End Get
        Set(ByVal Value As Integer)
            Me._Id_Env = Value
        End Set
    End Property
#End Region

    'Constantes de gestion des images dans le TreeView
    '-------------------------------------------------
    Private Const _cIndex_EquipeReduite As Integer = 0
    ''' <summary>
    ''' ImageIndex also tells node kinds apart: 2 marks a commercial, 0 and 1 a collapsed or
    ''' expanded team. Changing these values or the image order changes every type test in this
    ''' form. lvw_Commercial shares the same image list, so 2 is also the commercial icon there.
    ''' </summary>
    Private Const _cIndex_EquipeDeployee As Integer = 1
    Private Const _cIndex_Commercial As Integer = 2

#End Region


#Region "Constructeur de la classe"
    '=========================
    Public Sub New()
        '=========================

        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()
        'Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub
#End Region

#Region "Appels Systèmes automatiques"
    '=======================================================================================
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        '=======================================================================================
        ' Retourne dialogResult.Cancel si anulation
        '-------------------------------------------------------------------------------------

        ' Si la CloseBox (la croix) est préalablement transformée en commande non modale 
        ' (par exemple Me.Hide()) on peut avoir une erreur à la fermeture du formulaire.
        ' On utilisera alors le code suivant pour terminer proprement l'application par X
        If _Btn_Escape_clic Then
            ' Annuler: nothing is written and the caller gets Abort.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If

        ' Confirmation is skipped only when OK was clicked. The result is OK only if a save
        ' actually ran, so "No" or "nothing changed" also gives Abort.
        If Me.EquipeCom_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            'Le formulaire est fermable
            Me.DialogResult = CType(IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort), Windows.Forms.DialogResult)
        Else
            'Le formulaire n'est pas fermable dans l'état actuel
            _Btn_OK_clic = False
            ' The save failed, so the form stays open. The flag is cleared so a later close by the
            ' window box asks before saving again.
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Manipulation du formulaire (initialisations, ...)"
#Region "Gestion de la saisie du formulaire : Initialisation, configuration, enregistrement, ..."
    '======================================================================================================================
    Private Sub Formulaire_Initialiser()
        '======================================================================================================================
        ' Objectif        : Procédure d'initialisation du formulaire
        '                   Cette procédure a normalement un rapport direct avec le designer
        '----------------------------------------------------------------------------------------------------------------------

        Me.Formulaire_Initialiser_Menus()
        Me.Formulaire_Localiser()

        ds_ListeEquipeCom = New StorageArea.dsEquipeCom0
        ds_ListeCommercial = New StorageArea.dsCommercial0
        ds_ListeUser = New StorageArea.dsUser0

        ' The tree has Sorted set to True, so nodes are reordered by this comparer as they are
        ' added or renamed.
        tvw_EquipeCom.TreeViewNodeSorter = New NodeSorter

    End Sub

    '=======================================================================================================================
    Private Sub Formulaire_Initialiser_Menus()
            '=======================================================================================================================
            ' Objectif        : Initialiser les menus spécifiquement pour le formulaire
            '                   : Icone (Images), libellés, ...
            '-----------------------------------------------------------------------------------------------------------------------

            ' Icones
            pop_ts_nouveauEquipe.Image = resImages.creer
            pop_ts_ModifierEquipe.Image = resImages.modifier
            pop_ts_SupprimerEquipe.Image = resImages.supprimer

        End Sub

    '=======================================================================================================================
    Private Sub Formulaire_Localiser()
        '=======================================================================================================================
        ' Objectif        : Procédure gérant la localisation automatique du formulaire (normalement les chaînes de caractères)
        '-----------------------------------------------------------------------------------------------------------------------

        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        lbl_ts_EquipeCom_Titre.Text = g_Local.GetText("_#0466", "Organisation des équipes commerciales") & " :"
        lbl_ts_Commercial_Titre.Text = g_Local.GetText("_#0467", "Commerciaux sans affectation") & " :"

        'Info-Bulles et texte du menu
        btn_ts_EquipeCom_Nouveau.ToolTipText = g_Local.GetText("_#0468", "Nouvelle équipe commerciale")
        btn_ts_EquipeCom_Modifier.ToolTipText = g_Local.GetText("_#0469", "Modifier le nom de l'équipe commerciale")
        btn_ts_EquipeCom_Supprimer.ToolTipText = g_Local.GetText("_#0470", "Supprimer l'équipe commerciale")

        ' The "&" makes the first letter of each tooltip text the menu mnemonic.
        pop_ts_nouveauEquipe.Text = "&" & btn_ts_EquipeCom_Nouveau.ToolTipText
        pop_ts_ModifierEquipe.Text = "&" & btn_ts_EquipeCom_Modifier.ToolTipText
        pop_ts_SupprimerEquipe.Text = "&" & btn_ts_EquipeCom_Supprimer.ToolTipText
    End Sub

    '============================================================
    Public Function Formulaire_Configurer() As Boolean
        '============================================================
        ' Objectif    : Sélection des données (configuration du programme)
        '------------------------------------------------------------
        ' Sortie      : True si réussi
        '------------------------------------------------------------
        ' Les actions effectuées :
        '   - Création d'objets internes utiles au formulaire 
        '------------------------------------------------------------

        ' Objet de sélection des données
        ' NB : Le filtre des objets se fera dans AppLayer 
        _App_Generique = New AppLayer.claAppGenerique(Me._Id_Env, g_WinUser.ID_User)

        ' Récupérer les données et les afficher
        Call EquipeCom_Saisie_Charger()

        ' Récupérer les données et les afficher
        Call Commercial_Saisie_Charger()

        ' La saisie n'est pas enregistrée
        '--------------------------------
        _SaisieEnregistree = False

        ' Always True. Teams must be loaded before commercials, because placing a commercial in
        ' the tree needs its team node to exist already.
        Return True

    End Function

#Region "Gestion de la saisie du formulaire : Equipe Commerciale"
    '===========================================================================
    Private Function EquipeCom_Saisie_Charger() As Boolean
        '===========================================================================

        ' Récupérer les données en mémoire
        _App_Generique.Fill_Liste_Generique_Triee(ds_ListeUser, "id_user")

        ' Récupérer toutes les équipes commerciales
        _App_Generique.Fill_Liste_Generique_Triee(ds_ListeEquipeCom, "lib_EquipeCom")

        ' Charger l'arbre avec les équipes commerciales
        EquipeCom_Data_Charger_TreeView()

        Return True

    End Function

    '=================================================
    Private Function EquipeCom_Saisie_Valider() As Boolean
        '=================================================

        ' Tester si les données saisies sur l'écran sont valides
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        End If

        Return True

    End Function

    '=====================================================================================================
    Private Function EquipeCom_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        '=====================================================================================================

        Dim msgbody As String
        Dim msgtitle As String
        ' The dataset is rebuilt from the tree before anything is compared. First every commercial
        ' is cleared to 0 (unassigned), then the walk writes back the team of each commercial
        ' found in the tree. Commercials left in the list therefore stay at 0.
        Dim OK As Boolean = True

        ' Détruire les id_EquipeCom dans la liste des commerciaux
        Commercial_RAZ_id_EquipeCom()

        ' Récupérer les données saisies
        EquipeCom_Data_Enregistrer_Nodes(tvw_EquipeCom.Nodes)

        ' The change test runs after the rebuild, so tree edits count as changes even though the
        ' datasets were never touched directly.
        If Not (DatasetTools.HasChanges(ds_ListeEquipeCom)) AndAlso Not (DatasetTools.HasChanges(ds_ListeCommercial)) Then
            ' Rien à faire !
            '---------------
            Return True
        End If


        ' When p_Confirmer is False (OK button) the save goes ahead without a prompt.
        If p_Confirmer Then
            ' Demander la confirmation de la sauvegarde
            msgtitle = g_Local.GetText("_#0473", "Modification des groupes commerciaux")
            msgbody = g_Local.GetText("_#0474", "Voulez-vous enregistrer les modifications apportées à la liste des groupes commerciaux ?")

            ' "No" still returns True, so the form closes without saving.
            If MsgBox(msgbody, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, msgtitle) = MsgBoxResult.No Then
                ' Ne pas enregistrer
                '-------------------
                Return True
            End If
        End If

        ' Sauvegarder les données en base de données: Table crmp_equipecom
        If DatasetTools.HasChanges(ds_ListeEquipeCom) Then
            ' Teams are written before commercials, so team ids given to commercials in this pass
            ' are saved first.
            OK = _App_Generique.Update_Liste_Generique(ds_ListeEquipeCom)
        End If

        ' Sauvegarder les données en base de données: Table crmp_commercial
        If DatasetTools.HasChanges(ds_ListeCommercial) And OK Then
            ' Commercials are written only if the team update succeeded.
            OK = _App_Generique.Update_Liste_Generique(ds_ListeCommercial)
        End If

        ' Sauvegarde des données effectuée
        If OK Then _SaisieEnregistree = True

        ' A False result makes OnClosing cancel the close.
        Return OK

    End Function

    '===============================================
    Private Sub EquipeCom_Saisie_Nouveau()
        '===============================================

        Dim node As TreeNode
        Dim NodeList As TreeNodeCollection

        ' Avant de créer une nouvelle équipe ;
        ' si une équipe est en cours de modification : Abandonner la saisie courante
        EquipeCom_Saisie_Abandonner()

        ' Si aucun node d'équipe n'est sélectionné ajout à la racine
        ' Si un node d'équipe est sélectionné ajout à l'équipe sélectionné
        ' Le node de commercial n'est pas considéré pour l'ajout
        If tvw_EquipeCom.SelectedNode Is Nothing Then
            NodeList = tvw_EquipeCom.Nodes
        Else
            ' A team cannot be created under a commercial node.
            If tvw_EquipeCom.SelectedNode.ImageIndex = _cIndex_Commercial Then
                Exit Sub
            End If
            NodeList = tvw_EquipeCom.SelectedNode.Nodes
        End If

        ' Ajout à la racine ou en dessous d'une équipe
        node = NodeList.Add(g_Local.GetText("_#0475", "Nouvelle équipe"))
        ' -1 marks a team with no row yet. EquipeCom_Data_Enregistrer_Nodes creates the row and
        ' replaces the Tag with the allocated id.
        node.Tag = -1
        node.ImageIndex = _cIndex_EquipeReduite
        node.SelectedImageIndex = _cIndex_EquipeReduite
        ' Selecting the new node lets the rename below and later actions act on it.
        tvw_EquipeCom.SelectedNode = node
        tvw_EquipeCom.SelectedNode.EnsureVisible()

        ' Lancer la saisie du nom 
        tvw_EquipeCom.LabelEdit = True
        ' LabelEdit stays on only during an edit. AfterLabelEdit or EquipeCom_Saisie_Abandonner
        ' turns it off again.
        tvw_EquipeCom.SelectedNode.BeginEdit()

    End Sub

    '=======================================================================================================================
    Private Sub EquipeCom_Saisie_Modifier()
        '=======================================================================================================================

        ' Avant de créer une nouvelle équipe ;
        ' si une équipe est en cours de modification : Abandonner la saisie courante
        EquipeCom_Saisie_Abandonner()

        If tvw_EquipeCom.SelectedNode Is Nothing Then
            Exit Sub
        Else
            If tvw_EquipeCom.SelectedNode.ImageIndex = _cIndex_Commercial Then
                Exit Sub
            End If
            ' Lancer la saisie du nom 
            tvw_EquipeCom.LabelEdit = True
            tvw_EquipeCom.SelectedNode.BeginEdit()
        End If

    End Sub

    '=======================================================================================================================
    Private Sub EquipeCom_Saisie_Supprimer()
        '=======================================================================================================================

        Dim msgbody As String
        Dim msgtitle As String

        ' Abandonner la saisie courante
        EquipeCom_Saisie_Abandonner()

        ' Aucun libellé d'équipe n'est sélectionné
        If tvw_EquipeCom.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' On ne supprime pas un commerical
        If tvw_EquipeCom.SelectedNode.ImageIndex = _cIndex_Commercial Then
            Exit Sub
        End If

        ' Controler la suppression
        If Not EquipeCom_Data_Controler_Reference_User(tvw_EquipeCom.SelectedNode) Then
            ' Tenter une demande de suppression de ce node
            Exit Sub
        End If

        ' Demander la confirmation de la suppression
        msgtitle = g_Local.GetText("_#0476", "Suppression d'une équipe commerciale")
        ' The user check runs before this prompt, so the prompt is never shown for a team that is
        ' refused.
        msgbody = g_Local.GetText("_#0477", "L'équipe '%1' et tout ce qu'elle contient va être supprimée.", tvw_EquipeCom.SelectedNode.Text) & vbCrLf & _
                  g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(msgbody, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, msgtitle) = MsgBoxResult.No Then
            ' Ne pas enregistrer
            '-------------------
            Exit Sub
        End If

        ' Supprimer réellement
        EquipeCom_Data_Supprimer_Node(tvw_EquipeCom.SelectedNode)
        ' Rows are marked and commercials moved back to the list before the node is removed, while
        ' the subtree is still walked from it.
        tvw_EquipeCom.SelectedNode.Remove()
        ' Cleared so the next "new team" goes to the root unless the user selects another team.
        tvw_EquipeCom.SelectedNode = Nothing

    End Sub

    '=======================================================================================================================
    Private Sub EquipeCom_Data_Charger_TreeView()
        '=======================================================================================================================

        Dim tvNode As TreeNode
        Dim dr As StorageArea.dsEquipeCom0.crmp_equipecomRow

        Cursor.Current = Cursors.WaitCursor

        ' Optimisation d'affichage
        tvw_EquipeCom.BeginUpdate()

        ' Effacer la liste
        tvw_EquipeCom.Nodes.Clear()

        ' Roots are rows with id_equipecom_rat = -1 and a positive id. Each root then pulls in its
        ' descendants. Example: rows (5,-1), (8,5), (9,8) give 5 at the root, 8 under 5 and 9
        ' under 8. A row whose parent is never added does not appear.
        For Each dr In ds_ListeEquipeCom.crmp_equipecom.Rows

            If dr.id_equipecom_rat = -1 AndAlso dr.id_equipecom > 0 Then

                ' Ajout d'une équipe de type racine
                tvNode = tvw_EquipeCom.Nodes.Add(dr.lib_equipecom)
                tvNode.Tag = dr.id_equipecom
                tvNode.ImageIndex = _cIndex_EquipeReduite
                tvNode.SelectedImageIndex = _cIndex_EquipeReduite

                ' Ajouter les filles
                EquipeCom_Data_Charger_Node(tvNode, dr.id_equipecom)

            End If

        Next

        ' On déploie pour afficher. Pour ne pas ouvrir la première fois (?), re-cliquer sur la case à cocher
        tvw_EquipeCom.ExpandAll()

        ' Terminer l'optimisation d'affichage
        tvw_EquipeCom.EndUpdate()

        Cursor.Current = Cursors.Default

    End Sub

    '=============================================================================================================================================
    Private Sub EquipeCom_Data_Charger_Node(ByRef p_node As TreeNode, ByVal p_id_rat As Integer)
        '=============================================================================================================================================

        Dim tvNode As TreeNode
        Dim dr As StorageArea.dsEquipeCom0.crmp_equipecomRow

        ' Scans the whole table once per node. The rat links must form a tree, because a row that
        ' leads back to itself would recurse without end.
        For Each dr In ds_ListeEquipeCom.crmp_equipecom.Rows

            If dr.id_equipecom_rat = p_id_rat Then

                ' Ajout d'une équipe en parcourant la liste
                tvNode = p_node.Nodes.Add(dr.lib_equipecom)
                tvNode.Tag = dr.id_equipecom
                tvNode.ImageIndex = _cIndex_EquipeReduite
                tvNode.SelectedImageIndex = _cIndex_EquipeReduite

                ' Ajouter les filles
                EquipeCom_Data_Charger_Node(tvNode, dr.id_equipecom)

            End If

        Next

    End Sub

    '=======================================================================================================================
    Private Sub EquipeCom_Saisie_Abandonner()
        '=======================================================================================================================

        If Not tvw_EquipeCom.SelectedNode Is Nothing Then
            If tvw_EquipeCom.SelectedNode.IsEditing Then
                ' True discards the typed text, so an abandoned rename keeps the old label.
                tvw_EquipeCom.SelectedNode.EndEdit(True)
                tvw_EquipeCom.LabelEdit = False
            End If
        End If

    End Sub

    '=======================================================================================================================
    Private Sub EquipeCom_Data_Enregistrer_Nodes(ByVal p_Nodes As TreeNodeCollection)
        '=======================================================================================================================

        Dim tvNode As TreeNode
        Dim dr_Commercial As StorageArea.dsCommercial0.crmp_commercialRow
        Dim dr_EquipeCom As StorageArea.dsEquipeCom0.crmp_equipecomRow

        ' Parents are written before their children are visited. By the time a child reads
        ' Parent.Tag, a new parent's -1 has already been replaced by its real id.
        For Each tvNode In p_Nodes

            ' Le node est un node de commercial
            If tvNode.ImageIndex = _cIndex_Commercial Then

                ' Recherche dans les données, le commercial
                dr_Commercial = ds_ListeCommercial.crmp_commercial.FindByid_commercial(tvNode.Tag)

                ' Attribuer son id d'équipe
                dr_Commercial.id_equipecom = tvNode.Parent.Tag

            Else
                '1. Trouver ou créer le global row associé au node
                ' Node associé à une nouvelle équipe
                If tvNode.Tag = -1 Then

                    ' Créer un nouveau record
                    dr_EquipeCom = EquipeCom_Data_Creer_Row()
                    ' The node now carries the real id. Saving again does not create a second row
                    ' for it.
                    tvNode.Tag = dr_EquipeCom.id_equipecom

                Else

                    ' Retrouver un record existant
                    dr_EquipeCom = ds_ListeEquipeCom.crmp_equipecom.FindByid_equipecom(tvNode.Tag)

                End If

                '2. Renseigner le global row associé au node

                ' Controler le parent. Pas de parent -> racine
                If tvNode.Parent Is Nothing Then
                    ' -1 is the same root marker the loader looks for.
                    dr_EquipeCom.id_equipecom_rat = -1
                Else
                    ' A commercial's Parent.Tag is also read in the branch above. Commercial nodes
                    ' are never at the root, because the drop handlers refuse that.
                    dr_EquipeCom.id_equipecom_rat = tvNode.Parent.Tag
                End If
                ' Libelle
                dr_EquipeCom.lib_equipecom = tvNode.Text

                '3. Gérer les filles du node en cours

                EquipeCom_Data_Enregistrer_Nodes(tvNode.Nodes)

            End If

        Next

    End Sub

    '=======================================================================================================================
    Private Function EquipeCom_Data_Controler_Reference_User(ByVal p_Node As TreeNode) As Boolean
        '=======================================================================================================================

        Dim dr_User As StorageArea.dsUser0.crmp_userRow
        Dim ChildNode As TreeNode
        Dim msgbody As String
        Dim msgtitle As String

        ' On ne controle par les commerciaux
        If p_Node.ImageIndex = _cIndex_Commercial Then
            Return True
        End If

        ' A team with Tag -1 has no row yet, so no user can refer to it. Only its children are
        ' checked.
        If p_Node.Tag > -1 Then
            For Each dr_User In ds_ListeUser.crmp_user.Rows
                ' Est-ce que le groupe est référencé comme encadrant un utilisateur ?
                If dr_User.id_equipecom_encad = p_Node.Tag Then
                    ' Afficher un message et sortir sans suppression possible
                    msgtitle = g_Local.GetText("_#0476", "Suppression d'une équipe commerciale")
                    msgbody = g_Local.GetText("_#0051", "Suppression impossible") & " : " & vbCrLf & _
                              g_Local.GetText("_#0478", "L'utilisateur '%1' est rattaché à cette équipe commerciale.", dr_User.login)

                    MsgBox(msgbody, MsgBoxStyle.Critical, msgtitle)

                    Return False

                End If
            Next
        End If


        ' Tester la possibilité de supprimer les nodes enfants
        For Each ChildNode In p_Node.Nodes
            ' A user tied to any descendant team also blocks the deletion. The message names the
            ' first such user found.
            If Not EquipeCom_Data_Controler_Reference_User(ChildNode) Then
                ' Pas de suppression possible
                Return False
            End If
        Next

        Return True

    End Function

    '=============================================================================================================
    Private Sub EquipeCom_Data_Supprimer_Node(ByVal p_Node As TreeNode)
        '=============================================================================================================

        Dim dr_equipe As StorageArea.dsEquipeCom0.crmp_equipecomRow
        Dim ChildNode As TreeNode
        Dim lvItem As ListViewItem

        ' Cas d'un commercial.	 Le node doit être déplacé dans le listView
        '-------------------------------------------------------------------
        If p_Node.ImageIndex = _cIndex_Commercial Then
            ' The Tag (id_commercial) is kept, so the next save reads the commercial back as
            ' unassigned.
            lvItem = New ListViewItem(p_Node.Text)
            lvItem.Tag = p_Node.Tag
            lvItem.ImageIndex = p_Node.ImageIndex

            lvw_Commercial.Items.Add(lvItem)
        Else

            ' On détruit l'équipe et ses équipes filles
            ' avec tous les commerciaux rattachés
            '------------------------------------------

            ' Mettre à jour l'état du record
            If p_Node.Tag > -1 Then
                dr_equipe = ds_ListeEquipeCom.crmp_equipecom.FindByid_equipecom(p_Node.Tag)
                ' Teams are only flagged annule, not deleted from the dataset, so the update
                ' writes the flag.
                dr_equipe.annule = True
            End If

            ' Mettre à jour les nodes enfants
            For Each ChildNode In p_Node.Nodes
                EquipeCom_Data_Supprimer_Node(ChildNode)
            Next

        End If

    End Sub

    '===================================================================================
    Private Function EquipeCom_Data_Creer_Row() As StorageArea.dsEquipeCom0.crmp_equipecomRow
        '===================================================================================

        Dim dr As StorageArea.dsEquipeCom0.crmp_equipecomRow

        ' Créer un nouveau Row
        dr = ds_ListeEquipeCom.crmp_equipecom.Newcrmp_equipecomRow

        ' Valorisation de l'id_equipecom en attendant l'implémentation de la clé naturelle
        If _NextId_EquipeCom = -1 Then
            ' Example: GetNextId returns 120. The first new team gets 120, the next 121, and so
            ' on, without asking the database again during this dialog.
            _NextId_EquipeCom = _App_Generique.GetNextId(StorageArea.eSchemaTable.crmp_equipecom)
        Else
            _NextId_EquipeCom += 1
        End If

        ' The parent and label set below are placeholders. EquipeCom_Data_Enregistrer_Nodes
        ' overwrites them from the node.
        dr.id_equipecom = _NextId_EquipeCom

        ' Id_env
        dr.id_env = Me._Id_Env
        ' Libelle
        dr.lib_equipecom = ""

        ' Id_Rattachement
        dr.id_equipecom_rat = -1

        ' Annulation
        dr.annule = False

        ' Ajout du nouveau record à la liste
        ds_ListeEquipeCom.crmp_equipecom.Addcrmp_equipecomRow(dr)

        Return dr

    End Function

    '=================================================================================================================================================================
    Private Function EquipeCom_Find_Node_Equipe(ByVal p_Nodes As TreeNodeCollection, ByVal p_id_equipecom As Integer) As TreeNode
        '=================================================================================================================================================================

        Dim tvNode As TreeNode
        Dim tvNodeFound As TreeNode
        For Each tvNode In p_Nodes

            ' Commercial nodes are skipped because their Tag is a commercial id, which could equal
            ' the team id being looked for.
            If tvNode.ImageIndex <> _cIndex_Commercial Then

                If tvNode.Tag = p_id_equipecom Then
                    Return tvNode
                Else
                    tvNodeFound = EquipeCom_Find_Node_Equipe(tvNode.Nodes, p_id_equipecom)
                    If Not tvNodeFound Is Nothing Then
                        Return tvNodeFound
                    End If
                End If

            End If

        Next

        Return Nothing

    End Function

#End Region

#Region "Gestion de la saisie du formulaire : Commerciaux"
    '===========================================================================
    Private Function Commercial_Saisie_Charger() As Boolean
        '===========================================================================

        ' Récupérer tous les commerciaux
        ' Les trier par ordre croissant sur le libellé du commercial
        _App_Generique.Fill_Liste_Generique_Triee(ds_ListeCommercial, "lib_Commercial")

        ' Charger la ListView avec les commerciaux
        Commercial_Data_Charger_ListView()

        Return True

    End Function

    '===========================================================================
    Private Sub Commercial_Data_Charger_ListView()
        '===========================================================================

        Dim tvNodeEquipeCom As TreeNode
        Dim tvNodeCommercial As TreeNode
        Dim lvItem As ListViewItem
        Dim dr As StorageArea.dsCommercial0.crmp_commercialRow

        Cursor.Current = Cursors.WaitCursor

        ' Optimisation d'affichage
        lvw_Commercial.BeginUpdate()

        ' Effacer la liste
        lvw_Commercial.Items.Clear()

        ' Parcourir le dataset
        For Each dr In ds_ListeCommercial.crmp_commercial.Rows

            ' Si c'est un record à toujours afficher
            If dr.id_commercial > 0 Then

                ' On cherche l'équipe d'affectation
                If dr.id_equipecom > 0 Then
                    ' A positive id_equipecom places the commercial under its team node. The tree
                    ' must already be loaded for this lookup.
                    tvNodeEquipeCom = EquipeCom_Find_Node_Equipe(tvw_EquipeCom.Nodes, dr.id_equipecom)

                    ' Ajout du commercial uniquement si on a trouvé l'équipe
                    '-------------------------------------------------------
                    tvNodeCommercial = New TreeNode(dr.lib_commercial)
                    tvNodeCommercial.Tag = dr.id_commercial
                    tvNodeCommercial.ImageIndex = _cIndex_Commercial
                    tvNodeCommercial.SelectedImageIndex = _cIndex_Commercial
                    ' Any id_equipecom of 0 or less puts the commercial in the unassigned list
                    ' instead.
                    If tvNodeEquipeCom Is Nothing Then
                        lvItem = New ListViewItem(dr.lib_commercial)
                        lvItem.Tag = dr.id_commercial
                        lvItem.ImageIndex = _cIndex_Commercial
                        lvw_Commercial.Items.Add(lvItem)
                    Else
                        tvNodeEquipeCom.Nodes.Add(tvNodeCommercial)
                    End If

                Else

                    ' Ajout du commercial uniquement si on a trouvé l'équipe
                    '-------------------------------------------------------
                    lvItem = New ListViewItem(dr.lib_commercial)
                    lvItem.Tag = dr.id_commercial
                    lvItem.ImageIndex = _cIndex_Commercial
                    lvw_Commercial.Items.Add(lvItem)

                End If

            End If

        Next

        ' Terminer l'optimisation d'affichage
        lvw_Commercial.EndUpdate()

        Cursor.Current = Cursors.Default

    End Sub

    '====================================================================================================
    Private Sub Commercial_Saisie_Ajouter()
        '====================================================================================================
        Dim I As Integer
        Dim lvItem As ListViewItem
        Dim tvNodeCommercial As TreeNode

        'Aucun commercial est sélectionné
        If lvw_Commercial.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Aucune équipe n'est sélectionnée
        If tvw_EquipeCom.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' On ne peut pas ajouter un commercial dans un commercial ...
        If tvw_EquipeCom.SelectedNode.ImageIndex = _cIndex_Commercial Then
            Exit Sub
        End If

        ' Sauver l'index de la sélection dans la listView des commerciaux
        I = lvw_Commercial.SelectedItems(0).Index

        ' Déplacer le commercial de la listView des commerciaux vers un node de l'equipe
        lvItem = lvw_Commercial.SelectedItems(0)
        ' Keeps a selection near the removed item so repeated clicks keep moving commercials.
        ' Example: 3 items with the last one (index 2) selected. After removal Count is 2, so
        ' index 1 is selected. If the list becomes empty, nothing is selected.
        lvItem.Remove()

        ' Sélectionner la ligne de position identique ou du dessus si on est est à la fin de la liste
        If I < lvw_Commercial.Items.Count Then
            ' Tester cette ligne pour la sélectionner
            lvw_Commercial.Items(I).Selected = True
        ElseIf I > 0 Then
            ' Sélectionner la ligne au dessus
            I -= 1
            lvw_Commercial.Items(I).Selected = True
        End If

        ' Créer un node de commercial
        tvNodeCommercial = New TreeNode(lvItem.Text)
        tvNodeCommercial.Tag = lvItem.Tag
        tvNodeCommercial.ImageIndex = _cIndex_Commercial
        tvNodeCommercial.SelectedImageIndex = _cIndex_Commercial

        ' Ajouter dans le node de l'équipe
        tvw_EquipeCom.SelectedNode.Nodes.Add(tvNodeCommercial)
        tvNodeCommercial.EnsureVisible()

    End Sub

    ' ====================================================================================================
    Private Sub Commercial_Saisie_Retirer()
        '====================================================================================================
        Dim tvNodeCommercial As TreeNode
        Dim lvItem As ListViewItem

        ' Aucune équipe n'est sélectionnée
        If tvw_EquipeCom.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' On ne peut retirer que des commerciaux ...
        If tvw_EquipeCom.SelectedNode.ImageIndex <> _cIndex_Commercial Then
            Exit Sub
        End If

        ' Retirer le node de commercial sélectionné
        tvNodeCommercial = tvw_EquipeCom.SelectedNode
        ' Only a commercial node gets this far, so no team subtree is lost.
        tvNodeCommercial.Remove()

        ' Créer l'élément de commercial
        lvItem = New ListViewItem(tvNodeCommercial.Text)
        ' The id is carried over so the next save marks this commercial as unassigned.
        lvItem.Tag = tvNodeCommercial.Tag
        lvItem.ImageIndex = tvNodeCommercial.ImageIndex

        ' Ajouter l'élément dans le ListView
        lvw_Commercial.Items.Add(lvItem)

    End Sub

    '================================================
    Private Sub Commercial_RAZ_id_EquipeCom()
        '================================================
        ' Remettre les commerciaux à 0 dans le dataSet
        '------------------------------------------

        Dim dr_Commercial As StorageArea.dsCommercial0.crmp_commercialRow

        For Each dr_Commercial In ds_ListeCommercial.crmp_commercial.Rows
            ' 0 is the unassigned value. The tree walk that follows in
            ' EquipeCom_Saisie_Enregistrer reassigns every commercial still in the tree.
            dr_Commercial.id_equipecom = 0
        Next

    End Sub

#End Region

#End Region

#End Region

#Region "Gestion du TreeView"
    Private Sub tvw_EquipeCom_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tvw_EquipeCom.ControlAdded

    End Sub

    Public Sub tvw_EquipeCom_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvw_EquipeCom.ItemDrag

        If MouseButtons = MouseButtons.Left Then

            ' Abandonner la saisie courante
            EquipeCom_Saisie_Abandonner()

            ' A pending rename is abandoned above before the drag starts. The node is wrapped
            ' under its type name, which is the format string the drag handlers test for.
            Me.DoDragDrop(e.Item, DragDropEffects.Move)

        End If

    End Sub

    Public Sub tvw_EquipeCom_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_EquipeCom.DragEnter

        ' Accepts tree nodes and list items alike. DragOver decides the actual target.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Or _
           e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Public Sub tvw_EquipeCom_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_EquipeCom.DragOver

        Dim treeview As TreeView
        Dim location As Point
        Dim hoverNode As TreeNode
        ' Read only when the drag comes from the tree.
        Dim draggedNode As TreeNode = New TreeNode
        Dim fromTreeView As Boolean

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            draggedNode = e.Data.GetData("System.Windows.Forms.TreeNode")
            fromTreeView = True
        ElseIf e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", True) Then
            fromTreeView = False
        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        treeview = DirectCast(sender, TreeView)

        location = treeview.PointToClient(New Point(e.X, e.Y))
        ' DragDrop does not recompute the target. It uses SelectedNode as set here.
        hoverNode = tvw_EquipeCom.GetNodeAt(location)

        If hoverNode Is Nothing Then
            ' on autorise le drag & drop pour la racine seulement si on vient du treeview
            If fromTreeView Then
                ' si on vient du treeview, on ne veut pas d'un commercial à la racine
                If draggedNode.ImageIndex = _cIndex_Commercial Then
                    e.Effect = DragDropEffects.None
                Else
                    ' Dans cette mise en place, il n'y a aucune racine de commercial
                    tvw_EquipeCom.SelectedNode = Nothing
                    ' Empty area: a team dragged from the tree becomes a root team. Commercials,
                    ' from either side, are refused here.
                    e.Effect = DragDropEffects.Move
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Else

            ' The hover node is selected even when the drop is refused, and the effect decides
            ' whether DragDrop fires.
            tvw_EquipeCom.SelectedNode = hoverNode

            If hoverNode.ImageIndex = _cIndex_Commercial Then
                e.Effect = DragDropEffects.None
            Else

                If fromTreeView Then
                    ' Walks from the target up to the root. If the dragged team is the target or
                    ' one of its ancestors, the drop is refused, since it would move a team into
                    ' its own subtree.
                    While Not hoverNode Is Nothing

                        If hoverNode Is draggedNode Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If

                        hoverNode = hoverNode.Parent

                    End While
                End If

                e.Effect = DragDropEffects.Move

            End If

        End If

    End Sub

    Public Sub tvw_EquipeCom_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_EquipeCom.DragDrop

        Dim draggedNode As TreeNode
        Dim draggedItem As ListViewItem

        Dim destinationNode As TreeNode

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            draggedNode = e.Data.GetData("System.Windows.Forms.TreeNode")
            ' The node is detached first. A TreeNode can belong to only one collection.
            draggedNode.Remove()

        ElseIf e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", True) Then

            draggedItem = e.Data.GetData("System.Windows.Forms.ListViewItem")
            ' Retirer de la liste
            draggedItem.Remove()
            ' Créer un node
            draggedNode = New TreeNode(draggedItem.Text)
            draggedNode.Tag = draggedItem.Tag
            draggedNode.ImageIndex = _cIndex_Commercial
            draggedNode.SelectedImageIndex = _cIndex_Commercial

        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' Ajouter le node au node sélectionné

        destinationNode = tvw_EquipeCom.SelectedNode
        ' No selection means the drop was over empty space, which DragOver allows only for teams.
        If destinationNode Is Nothing Then
            tvw_EquipeCom.Nodes.Add(draggedNode)
        Else
            destinationNode.Nodes.Add(draggedNode)
        End If

        draggedNode.EnsureVisible()

        ' Sélectionner le node déplacé
        tvw_EquipeCom.SelectedNode = draggedNode

    End Sub

    Private Sub tvw_EquipeCom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvw_EquipeCom.MouseDown

        Dim node As TreeNode

        node = tvw_EquipeCom.GetNodeAt(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Right-click on empty space clears the selection so that "new" creates a root team.
            If node Is Nothing Then

                ' Dans cette application il n'y a aucune racine de commercial
                tvw_EquipeCom.SelectedNode = Nothing
                pop_ts_nouveauEquipe.Enabled = True
                pop_ts_ModifierEquipe.Enabled = False
                pop_ts_SupprimerEquipe.Enabled = False

            Else

                If node.ImageIndex = _cIndex_Commercial Then
                    pop_ts_nouveauEquipe.Enabled = False
                    pop_ts_ModifierEquipe.Enabled = False
                    pop_ts_SupprimerEquipe.Enabled = False
                Else
                    pop_ts_nouveauEquipe.Enabled = True
                    pop_ts_ModifierEquipe.Enabled = True
                    pop_ts_SupprimerEquipe.Enabled = True
                End If

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            If e.Clicks = 2 Then
                ' Double click : Modifier le libellé
                If Not node Is Nothing Then
                    If node.ImageIndex <> _cIndex_Commercial Then
                        EquipeCom_Saisie_Modifier()
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub tvw_EquipeCom_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_EquipeCom.AfterCollapse
        ' Only team icons swap. Commercial nodes (index 2) are left as they are.
        If e.Node.ImageIndex = _cIndex_EquipeDeployee Then
            e.Node.ImageIndex = _cIndex_EquipeReduite
            e.Node.SelectedImageIndex = _cIndex_EquipeReduite
        End If
    End Sub

    Private Sub tvw_EquipeCom_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_EquipeCom.AfterExpand
        If e.Node.ImageIndex = _cIndex_EquipeReduite Then
            e.Node.ImageIndex = _cIndex_EquipeDeployee
            e.Node.SelectedImageIndex = _cIndex_EquipeDeployee
        End If
    End Sub

    Private Sub tvw_EquipeCom_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvw_EquipeCom.AfterLabelEdit

        ' Nothing means the edit was cancelled or left unchanged, so the old label stays.
        If e.Label Is Nothing Then

            ' Désactiver la saisie du libellé
            tvw_EquipeCom.LabelEdit = False

        Else
            If e.Label.Length > 0 Then

                e.Node.EndEdit(False)
                tvw_EquipeCom.LabelEdit = False

            Else

                ' An empty name is refused and editing restarts. LabelEdit stays on until a
                ' non-empty name is given or the edit is abandoned.
                e.CancelEdit = True
                MessageBox.Show(g_Local.GetText("_#0479", "Le nom d'une équipe ne peut pas être à blanc"))
                e.Node.BeginEdit()

            End If
        End If

    End Sub

    Private Sub tvw_EquipeCom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvw_EquipeCom.KeyDown

        If e.KeyCode = Keys.Escape Then

            EquipeCom_Saisie_Abandonner()

        ElseIf e.KeyCode = Keys.Delete Then
            EquipeCom_Saisie_Supprimer()
        End If

    End Sub

#End Region

#Region "Gestion du ListView"

    Public Sub lvw_Commercial_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvw_Commercial.ItemDrag

        If MouseButtons = MouseButtons.Left Then

            Me.DoDragDrop(e.Item, DragDropEffects.Move)

        End If

    End Sub

    Public Sub lvw_Commercial_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvw_Commercial.DragEnter

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Public Sub lvw_Commercial_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvw_Commercial.DragOver

        Dim draggedNode As TreeNode

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            draggedNode = e.Data.GetData("System.Windows.Forms.TreeNode")
            ' Only commercials can go back to the unassigned list, never teams.
            If draggedNode.ImageIndex <> _cIndex_Commercial Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        e.Effect = DragDropEffects.Move

    End Sub

    Public Sub lvw_Commercial_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvw_Commercial.DragDrop

        Dim draggedNode As TreeNode
        Dim draggedItem As ListViewItem

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            draggedNode = e.Data.GetData("System.Windows.Forms.TreeNode")
            draggedNode.Remove()

            ' Créer un node
            draggedItem = New ListViewItem(draggedNode.Text)
            ' The Tag keeps the commercial id, so the next save reads it back as unassigned.
            draggedItem.Tag = draggedNode.Tag
            draggedItem.ImageIndex = draggedNode.ImageIndex
            ' Ajouter à la liste
            lvw_Commercial.Items.Add(draggedItem)

        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

    End Sub

#End Region

#Region "Gestion des boutons"

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Closing goes through OnClosing, which saves without asking because of this flag.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' OnClosing sees this flag and skips saving.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub btn_ts_EquipeCom_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_EquipeCom_Nouveau.Click
        EquipeCom_Saisie_Nouveau()
    End Sub

    Private Sub btn_ts_EquipeCom_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_EquipeCom_Modifier.Click
        EquipeCom_Saisie_Modifier()
    End Sub

    Private Sub btn_ts_EquipeCom_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_EquipeCom_Supprimer.Click
        EquipeCom_Saisie_Supprimer()
    End Sub

    Private Sub btn_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ajouter.Click
        Commercial_Saisie_Ajouter()
    End Sub

    Private Sub btn_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Retirer.Click
        Commercial_Saisie_Retirer()
    End Sub

    Private Sub pop_ts_NouveauEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_nouveauEquipe.Click
        EquipeCom_Saisie_Nouveau()
    End Sub


    Private Sub pop_ts_ModifierEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierEquipe.Click
        EquipeCom_Saisie_Modifier()
    End Sub

    Private Sub pop_ts_SupprimerEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerEquipe.Click
        EquipeCom_Saisie_Supprimer()
    End Sub

#End Region


    '=====================================================================================
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    '=====================================================================================
        ' Objectif      : Gérer l'appui sur une touche du clavier
        '=====================================================================================
        Dim toucheAppuyee As Keys = e.KeyCode

    End Sub

#Region "méthodes partagées / publiques"

#End Region

#Region "méthodes privées"

#End Region

End Class
