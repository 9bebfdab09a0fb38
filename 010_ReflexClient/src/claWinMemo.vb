' Lists the notes attached to one record (a schema table plus a key) in a caller-supplied grid,
' with a rich-text preview, a list of attachments and category and user filter combos. The owner
' creates it with the grid constructor, then hands over the other controls through the Init_
' methods. Charger_Liste fills the typed dataset through claAppMemo, and Filtrer_Liste then
' filters and sorts the view and selects its first row. Painting the selected row's first cell
' pushes the note text into the preview and refills the attachments. Double-clicking an attachment
' fetches it from the server when needed, extracts it and opens it. Init_Combobox_Categorie must
' run before Filtrer_Liste, because the category combo is used there without a null check.
Imports System.IO
Imports CalreVo.Doc
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.VSglobal
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

''' <summary>
''' Owns no controls of its own: the grid, preview, list view and combos all belong to the owner
''' form. The single-argument constructor leaves the grid unset, so the list and edit methods need
''' the two-argument one.
''' </summary>
Public Class claWinMemo


#Region "Attributes and Properties"

    ''' <summary>
    ''' Shared context handed to claAppMemo, claAppSynchro and every note dialog opened from here.
    ''' </summary>
    Dim _oBag As claBag

    ''' <summary>
    ''' Declared WithEvents, but its progress event is attached by hand only for the length of one
    ''' attachment sync.
    ''' </summary>
    Dim WithEvents _AppSynchro As claAppSynchro

    Private _gri_ListeMemo As VSDataGrid
    Private _lvw_PJ As ListView
    Private _cbo_CategorieMemo As VSComboBox
    Private _cbo_UserCreation As VSComboBox

    ''' <summary>
    ''' Rebuilt on every load. Grid row indexes are positions in this view, after filter and sort,
    ''' and not in the underlying table.
    ''' </summary>
    Dim _dv_ListeMemo As DataView
    Dim _ds_ListeMemo As dsMemo1
    Dim _ds_ListeContact As dsContact1

    Dim _Id_Table As eSchemaTable
    ''' <summary>
    ''' Key of the record whose notes are listed. Init_Liste resets it to 0, and Charger_Liste sets
    ''' it.
    ''' </summary>
    Dim _Id_Cle As Integer
    ''' <summary>
    ''' Stays -1 until the owner sets it, and is only passed on to the note dialog.
    ''' </summary>
    Private _Id_Societe As Integer = -1

    Dim _App_Memo As claAppMemo
    Dim _oFileIcons As claFileIcons
    Dim _Txt_VisuMemo As RichTextBox
    ''' <summary>
    ''' Guards every use of _Txt_VisuMemo until Init_RichTextBox_Visu has supplied the box.
    ''' </summary>
    Dim _VisuOK As Boolean = False
    Dim _ImageList1 As New ImageList

    ''' <summary>
    ''' Id 0 means no category filter. It is the first row of the category combo table.
    ''' </summary>
    Private Const _iCategorieMemo_Tous As Int16 = 0
    Dim _dt_CategorieMemo As DataTable
    ''' <summary>
    ''' User code "0" means no user filter. Filtrer_Liste compares it as a Short.
    ''' </summary>
    Const _iUser_Tous As String = "0"
    Dim _dt_UserCreation As DataTable
    Dim _dt_UserModif As DataTable

    ''' <summary>
    ''' Lives only inside PJ_Synchro_Ponctuelle, which creates it and disposes it on every exit
    ''' path.
    ''' </summary>
    Dim _frmProg As frmProgression

#End Region


#Region "Constructors"

    ''' <summary>
    ''' Builds the memo and sync layers for this table type, then loads the row icons. The icons are
    ''' loaded here so they exist before the grid columns reference them.
    ''' </summary>
    Public Sub New(ByVal p_Bag As claBag, ByVal p_Id_Table As eSchemaTable)
        MyBase.New()
        _oBag = p_Bag
        _dv_ListeMemo = Nothing
        _ds_ListeMemo = New dsMemo1
        _Id_Table = p_Id_Table
        _Id_Cle = 0
        _App_Memo = New claAppMemo(_oBag, p_Id_Table)
        ' The super-user flag comes from the profile's privileges and must be set before any sync
        ' session starts.
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        _oFileIcons = New claFileIcons()
        f_Charger_Images()
    End Sub

    ''' <summary>
    ''' Chains to the base constructor first, so _ImageList1 is already filled when column 4
    ''' receives it.
    ''' </summary>
    Public Sub New(ByVal p_Bag As claBag, ByVal p_Grille As VSDataGrid, ByVal p_Id_Table As eSchemaTable)
        Me.New(p_Bag, p_Id_Table)
        _gri_ListeMemo = p_Grille
        f_Memo_Init_Grille()
    End Sub

#End Region

#Region "Proprietes"

    Public Property Id_Cle() As Integer
        Get
            Id_Cle = _Id_Cle
        End Get
        Set(ByVal Value As Integer)
            _Id_Cle = Value
        End Set
    End Property

    Public Property Id_Societe() As Integer
        Get
            Id_Societe = _Id_Societe
        End Get
        Set(ByVal Value As Integer)
            _Id_Societe = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 before any load, and otherwise the number of rows left after filtering.
    ''' </summary>
    ReadOnly Property Count() As Integer
        Get
            If _dv_ListeMemo Is Nothing Then
                Count = 0
            Else
                Count = _dv_ListeMemo.Count
            End If
        End Get
    End Property

    Public Property ds_ListeContact() As dsContact1
        Get
            ds_ListeContact = _ds_ListeContact
        End Get
        Set(ByVal Value As dsContact1)
            _ds_ListeContact = Value
        End Set
    End Property
#End Region

#Region "Initialisation"

    Private Sub f_Charger_Images()

        Dim oResMmanager As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        With _ImageList1
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                ' The keys "vide" and "trombone" are looked up by name in
                ' f_Memo_FormatterCellules, so renaming one here breaks the icon column.
                .Add("vide", resImages.vide)
                .Add("trombone", resImages.trombone)
            End With
        End With

    End Sub

    ''' <summary>
    ''' Builds one table style with eight columns. Their positions matter because the formatter
    ''' reads cells by index: 4 is the document count, 6 the colour and 7 the full text.
    ''' </summary>
    Private Sub f_Memo_Init_Grille()

        Dim ts As New DataGridTableStyle
        Dim iColumn As Integer

        Const NBCOLS As Integer = 8
        Dim TableColumns(NBCOLS - 1) As VSDataGridTextBoxColumn

        For iColumn = 0 To NBCOLS - 1
            TableColumns(iColumn) = New VSDataGridTextBoxColumn(iColumn)
            ' All eight columns raise CellFormat into the same handler, which tells them apart by
            ' e.Column.
            AddHandler TableColumns(iColumn).CellFormat, AddressOf f_Memo_FormatterCellules
        Next iColumn

        With _gri_ListeMemo
            .TableStyles.Clear()
            ' The style is added while still empty and configured afterwards. It is the same
            ' object, so the settings below still apply.
            .TableStyles.Add(ts)
            .RowHeaderWidth = 16
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowNavigation = False
        End With

        With ts

            .GridColumnStyles.AddRange(TableColumns)

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' A DataGrid applies a table style only when MappingName matches the bound list's
            ' table name, so this must stay equal to the crmd_memo table of the view.
            .MappingName = "crmd_memo"
            .ReadOnly = True
            .RowHeadersVisible = True
            .RowHeaderWidth = 16
            .ColumnHeadersVisible = True
            .AlternatingBackColor = System.Drawing.Color.LightYellow
            .AllowSorting = True
            .GridLineStyle = DataGridLineStyle.Solid

        End With

        With TableColumns(0)
            .HeaderText = g_Local.GetText("_#0274", "Créée le")
            .MappingName = "date_creation"
            .Width = 70
            .ReadOnly = True
            .Format = "d"
            .ColumnType = eTextBoxColumnType.DateTime
            .LineAlignment = StringAlignment.Near
        End With

        With TableColumns(1)
            .HeaderText = g_Local.GetText("_#0275", "Créée par")
            .MappingName = "lib_user_creation"
            .Width = 80
            .ReadOnly = True
            .LineAlignment = StringAlignment.Near
        End With

        With TableColumns(2)
            .HeaderText = g_Local.GetText("_#1089", "Modifiée le")
            .MappingName = "date_modif"
            .Width = 70
            .ReadOnly = True
            .Format = "d"
            .ColumnType = eTextBoxColumnType.DateTime
            .LineAlignment = StringAlignment.Near
        End With

        With TableColumns(3)
            .LineAlignment = StringAlignment.Near
            .HeaderText = g_Local.GetText("_#0276", "Note")
            .MappingName = "premiere_ligne"
            .Width = 300
            .Autosize = True
            .ReadOnly = True
            .Autosize = True
        End With

        ' Shows only an icon chosen from the attachment count. The number itself is hidden.
        With TableColumns(4)
            .HeaderText = ""
            .MappingName = "nb_doc"
            .Width = 20
            .ImageList = _ImageList1
            .ValueVisible = False
        End With

        With TableColumns(5)
            .HeaderText = g_Local.GetText("_#0277", "Catégorie")
            .MappingName = "lib_categorie_memo"
            .Width = 80
            .ReadOnly = True
        End With

        ' Zero width hides it, but the formatter reads this ARGB integer as each row's background
        ' colour.
        With TableColumns(6)
            .HeaderText = ""
            .MappingName = "code_couleur"
            .Width = 0
            .ReadOnly = True
        End With

        ' Hidden full note text, copied into the preview when the row is selected.
        With TableColumns(7)
            .HeaderText = ""
            .MappingName = "memo"
            .Width = 0
            .ReadOnly = True
        End With

        '**********
        ' Autosize
        '**********
        _gri_ListeMemo.CalcAutosize()


    End Sub

    ''' <summary>
    ''' Runs for every painted cell. The background comes from the row's code_couleur, and the text
    ''' is black when brightness is above 0.4, otherwise white. For example, yellow (255,255,0) has
    ''' brightness (1+0)/2 = 0.5 and gets black text, while navy (0,0,128) has about 0.25 and gets
    ''' white text.
    ''' </summary>
    Private Sub f_Memo_FormatterCellules( _
            ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        Dim iBackColor As Integer
        Dim iForeColor As Color

        ' The back and fore brushes assigned a few lines below replace whatever this call set for
        ' those two.
        _gri_ListeMemo.SetRowBrushes(e)

        iBackColor = _gri_ListeMemo.Item(e.Row, 6)
        iForeColor = IIf(Color.FromArgb(iBackColor).GetBrightness > 0.4, _
                           Color.Black, Color.White)

        With e
            .BackBrush = New SolidBrush(Color.FromArgb(iBackColor))
            .ForeBrush = New SolidBrush(iForeColor)
        End With

        ' The preview and attachment list are refreshed as a side effect of drawing column 0 of
        ' the selected row. That is why they follow the selection only once the preview box has
        ' been registered.
        Select Case e.Column
            Case 0
                If e.RowState = eDataGridRowState.Selected _
                    AndAlso _VisuOK Then
                    _Txt_VisuMemo.Text = _gri_ListeMemo.Item(e.Row, 7)
                    ' The preview takes on the same colours as its row.
                    _Txt_VisuMemo.BackColor = DirectCast(e.BackBrush, System.Drawing.SolidBrush).Color
                    _Txt_VisuMemo.ForeColor = DirectCast(e.ForeBrush, System.Drawing.SolidBrush).Color
                    PJ_Remplir_Listview(e.Row)
                End If
            Case 4
                ' A document count of 0 gives the blank icon, and any other value gives the
                ' paperclip.
                If _gri_ListeMemo.Item(e.Row, 4) = 0 Then
                    e.ImageIndex = _ImageList1.Images.IndexOfKey("vide")
                Else
                    e.ImageIndex = _ImageList1.Images.IndexOfKey("trombone")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Clears only the text, and does nothing until a preview box has been registered.
    ''' </summary>
    Private Sub f_RAZ_VisuMemo()

        If _VisuOK Then _Txt_VisuMemo.Text = ""

    End Sub


#End Region


#Region "Piece Jointe"

    ''' <summary>
    ''' p_RowIndex is a grid position, so it is resolved through _dv_ListeMemo, honouring the
    ''' current filter and sort. The attachments are that note's child rows in crmd_doc_header.
    ''' </summary>
    Private Sub PJ_Remplir_Listview(ByVal p_RowIndex As Integer)

        Dim NewItem As ListViewItem
        Dim iRowView As Integer
        Dim oDRM As dsMemo1.crmd_memoRow
        Dim oDRPJ As dsMemo1.crmd_doc_headerRow

        With _lvw_PJ

            'Vider la listview
            .BeginUpdate()
            .Clear()

            'Accéder à la note concernée
            iRowView = p_RowIndex
            oDRM = CType(_dv_ListeMemo(iRowView).Row, dsMemo1.crmd_memoRow)

            'Remplir la listview avec les documents de la note
            For Each oDRPJ In oDRM.Getcrmd_doc_headerRows
                NewItem = New ListViewItem( _
                    oDRPJ.nom_fichier, _
                    _oFileIcons.GetIndexOfLargeImage(oDRPJ.extension_doc))
                ' The document id kept in Tag lets PJ_Consulter find the header row again.
                NewItem.Tag = oDRPJ.id_doc
                .Items.Add(NewItem)
            Next

            'Affichage de la listview
            _lvw_PJ.Visible = _lvw_PJ.Items.Count > 0

            'Actualiser l'affichage
            .EndUpdate()

        End With

    End Sub

    Private Sub PJ_RAZ_Listview()

        With _lvw_PJ

            'Vider la listview
            .Clear()

            'Undisplay listview
            .Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Opens the focused attachment. It first downloads the body when the client copy is missing,
    ''' then extracts it to a temporary file and starts it with its associated application.
    ''' </summary>
    Private Sub PJ_Consulter()

        Dim sFileName As String = ""
        Dim oProcess As Process
        Dim oDRPJ As dsMemo1.crmd_doc_headerRow
        Dim sWinTitle As String = g_Local.GetText("_#1090", "Visualisation d'une pièce jointe")

        'Est-on bien sur un élément de la liste ou vide
        If _lvw_PJ.FocusedItem Is Nothing Then Exit Sub

        'Lecture de la ligne de données
        oDRPJ = _ds_ListeMemo.crmd_doc_header.FindByid_doc(Val(_lvw_PJ.FocusedItem.Tag))
        If oDRPJ Is Nothing Then Exit Sub

        'Recup fichier body
        Cursor.Current = Cursors.WaitCursor
        ' Pumps messages so the wait cursor is drawn before the work that may be slow.
        Application.DoEvents()

        'Fichier stocke sur le serveur et non encore dispo sur le client ?
        If oDRPJ.taille_zip_body = 0 Then
            If Not PJ_Synchro_Ponctuelle(oDRPJ.id_doc) Then Exit Sub
            oDRPJ.taille_zip_body = 1
        End If

        'Extract body file to a temp file
        If Not _App_Memo.Extract_PJ_To_TempFile(oDRPJ.id_doc, _
                                oDRPJ.nom_fichier, oDRPJ.extension_doc, sFileName) Then
            Cursor.Current = Cursors.Default
            MsgBox(_App_Memo.ErrorMsg, MsgBoxStyle.Exclamation, sWinTitle)
            Exit Sub
        End If

        'Start the file
        oProcess = New Process
        With oProcess
            .StartInfo.FileName = sFileName
            Try
                .Start()
            Catch
                MsgBox(g_Local.GetText("_#1091", "Le démarrage de l'application associée au fichier a échoué"), _
                        MsgBoxStyle.Exclamation, sWinTitle)
            Finally
                .Close()
            End Try
        End With

        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region "Proprietes Sync"
    ''' <summary>
    ''' Runs one sync session: open it, sync documents for a one-item id list, then close it. The
    ''' progress handler is removed and the progress form disposed on every path. The function
    ''' returns False through its default value whenever it leaves by Exit Function.
    ''' </summary>
    Private Function PJ_Synchro_Ponctuelle(ByVal p_id_doc As Integer) As Boolean

        Dim WinTitle As String = g_Local.GetText("_#1092", "Synchronisation ponctuelle d'une pièce jointe")
        Dim lPJToSearch As List(Of Integer)

        '*********************************
        ' Initialiser la fenetre de suivi
        '*********************************
        _frmProg = New frmProgression()
        _frmProg.Titre = g_Local.GetText("_#1093", "Récupération du document sur le serveur")
        _frmProg.ConfigurerMinimum()
        _frmProg.Show()
        ' Shows 10% before the session opens. The sync event moves the bar in between, and 90% is
        ' set once the documents are transferred.
        _frmProg.ModifierProgression1(10, "")

        'Attacher l'objet sync-serveur a cette fenetre
        AddHandler _AppSynchro.RafraichirFenetreProgression, _
                            AddressOf PJ_Synchro_Rafraichir_Fenetre_Progression
        Application.DoEvents()

        '**********************************
        ' Ouverture session de synchronisation
        '**********************************
        If Not _AppSynchro.Debute_Synchro_Client_Serveur_Ponctuelle() Then
            RemoveHandler _AppSynchro.RafraichirFenetreProgression, AddressOf PJ_Synchro_Rafraichir_Fenetre_Progression
            _frmProg.Close()
            _frmProg.Dispose()
            Cursor.Current = Cursors.Default
            MsgBox(_AppSynchro.CompteRendu_Session, MsgBoxStyle.Exclamation, WinTitle)
            Exit Function
        End If

        '*****************************
        ' Lancement de la synchronisation
        '*****************************
        lPJToSearch = New List(Of Integer)
        lPJToSearch.Add(p_id_doc)
        If Not _AppSynchro.Effectue_Session_Synchro_Documents_Ponctuelle(lPJToSearch) Then
            ' The session is already open at this point, so it is ended before leaving with the
            ' error report.
            _AppSynchro.Termine_Synchro_Client_Serveur(True)
            RemoveHandler _AppSynchro.RafraichirFenetreProgression, AddressOf PJ_Synchro_Rafraichir_Fenetre_Progression
            _frmProg.Close()
            _frmProg.Dispose()
            Cursor.Current = Cursors.Default
            MsgBox(_AppSynchro.CompteRendu_Session, MsgBoxStyle.Exclamation, WinTitle)
            Exit Function
        End If

        _frmProg.ModifierProgression1(90, "")

        '**********************************
        ' Clore la session de synchronisation
        '**********************************
        _AppSynchro.Termine_Synchro_Client_Serveur_Ponctuelle()
        RemoveHandler _AppSynchro.RafraichirFenetreProgression, AddressOf PJ_Synchro_Rafraichir_Fenetre_Progression
        _frmProg.Close()
        _frmProg.Dispose()
        Return True

    End Function


    ''' <summary>
    ''' Raised by _AppSynchro during the document transfer, and mirrors its percentage in the
    ''' progress form.
    ''' </summary>
    Private Sub PJ_Synchro_Rafraichir_Fenetre_Progression()

        _frmProg.ModifierProgression1(_AppSynchro.PourcentageProgression, "")
        _frmProg.BringToFront()

    End Sub
#End Region


#Region "Initialisation des combobox"

    ''' <summary>
    ''' Builds a local two-column table: an "all categories" row with id 0 first, then each cached
    ''' category. Index 0 is selected, so the initial filter takes every category.
    ''' </summary>
    Public Sub Init_Combobox_Categorie(ByRef p_cbo_CategorieMemo As VSComboBox)

        Dim drDefault As DataRow
        Dim drCat As dsCategorieMem0.crmp_categorie_memRow

        '  REMARQUE : Ne pas utiliser la proprieté Localisation système. 
        ' Question : Dans combobox utilisé en saisie. Ne peut pas mettre null car possibilité de créer une ligne spare
        _dt_CategorieMemo = New Data.DataTable()

        With _dt_CategorieMemo
            ' A Byte column, so category ids must fit 0–255. Filtrer_Liste reads the selected
            ' value back with CShort.
            .Columns.Add("id", GetType(Byte))
            .Columns.Add("libelle", GetType(String))

            drDefault = .NewRow()
            drDefault("id") = _iCategorieMemo_Tous
            drDefault("libelle") = g_Local.GetText("_#0278", "Toutes les catégories")
            .Rows.Add(drDefault)

            For Each drCat In g_AppCache.ds_CategorieMem.crmp_categorie_mem.Rows
                drDefault = .NewRow()
                drDefault("id") = drCat.id_categorie_memo
                drDefault("libelle") = drCat.lib_categorie_memo
                .Rows.Add(drDefault)
            Next

        End With

        'Comboselect
        With p_cbo_CategorieMemo

            .DataSource = _dt_CategorieMemo
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0

        End With

        'Stockage de la ref au combobox
        _cbo_CategorieMemo = p_cbo_CategorieMemo

    End Sub

    ''' <summary>
    ''' Copy gives the combo its own table, so binding and selection do not touch the cached one.
    ''' Index 0 selects the first cached row, and only a code equal to 0 leaves out the user filter.
    ''' </summary>
    Public Sub Init_Combobox_UserCreation(ByRef p_cbo_UserCreation As VSComboBox)

        _dt_UserCreation = g_AppCache.ds_User.Tables(0).Copy()

        'Comboselect
        With p_cbo_UserCreation
            .DataSource = _dt_UserCreation
            .DisplayMember = "libelle"
            .ValueMember = "code"
            .SelectedIndex = 0
        End With

        'Stockage de la ref au combobox 
        _cbo_UserCreation = p_cbo_UserCreation

    End Sub

#End Region

#Region "Initialisation"

    ''' <summary>
    ''' Registers the preview box. It sets _VisuOK before clearing, so the clear actually happens,
    ''' then hooks link clicks.
    ''' </summary>
    Public Sub Init_RichTextBox_Visu(ByRef p_richtextboxVisu As RichTextBox)

        _Txt_VisuMemo = p_richtextboxVisu
        _VisuOK = True
        f_RAZ_VisuMemo()

        'Evenements
        AddHandler _Txt_VisuMemo.LinkClicked, AddressOf Txt_VisuMemo_LinkClicked

    End Sub

    ''' <summary>
    ''' The list view uses the same icon list that PJ_Remplir_Listview indexes through
    ''' GetIndexOfLargeImage.
    ''' </summary>
    Public Sub Init_ListView_PJ(ByRef p_lvw_PJ As ListView)

        _lvw_PJ = p_lvw_PJ
        _lvw_PJ.LargeImageList = _oFileIcons.LargeImageList

        'Events
        AddHandler _lvw_PJ.DoubleClick, AddressOf lvw_PJ_DoubleClick

    End Sub

#End Region

#Region "Actions links"

    ''' <summary>
    ''' Opens the dialog in creation mode with note id 0. After OK it reloads and refilters, and it
    ''' disposes the dialog whatever the result.
    ''' </summary>
    Public Sub Memo_Nouveau()

        Dim oFrmDialogMemo As New frmDialogMemo

        With oFrmDialogMemo
            ._Id_Table = _Id_Table
            ._Id_Cle = _Id_Cle
            ._Id_Memo = 0
            ._Id_Societe = _Id_Societe
            .ds_ListeContact = _ds_ListeContact
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) Then
                If .ShowDialog() = DialogResult.OK Then
                    'Mise à jour de la liste
                    Charger_Liste(_Id_Cle)
                    Filtrer_Liste()
                End If
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Edits the selected note and then restores the row index. The view is re-sorted after the
    ''' reload, so the index lands on whichever note now sits at that position.
    ''' </summary>
    Public Sub Memo_Modifier()

        Dim iIndexLigneCourante As Integer
        Dim oRowView As DataRowView
        Dim oDRM As dsMemo1.crmd_memoRow
        Dim oFrmDialogMemo As New frmDialogMemo

        'Sélectionner une ligne
        If _gri_ListeMemo.CurrentRowIndex = -1 Then Exit Sub
        iIndexLigneCourante = _gri_ListeMemo.CurrentRowIndex

        'Accéder à la ligne de données
        oRowView = _dv_ListeMemo.Item(_gri_ListeMemo.CurrentRowIndex)
        oDRM = CType(oRowView.Row, dsMemo1.crmd_memoRow)

        'Ouvrir la boite de dialogue pour la modif
        With oFrmDialogMemo
            ._Id_Table = _Id_Table
            ._Id_Cle = _Id_Cle
            ._Id_Memo = oDRM.id_memo
            ._Id_Societe = _Id_Societe
            .ds_ListeContact = _ds_ListeContact
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) Then
                If .ShowDialog() = DialogResult.OK Then
                    'Mise à jour de la liste
                    Charger_Liste(_Id_Cle)
                    Filtrer_Liste()
                    _gri_ListeMemo.CurrentRowIndex = iIndexLigneCourante
                End If
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Asks for confirmation with a short quote of the note, deletes it through claAppMemo, then
    ''' reloads and refilters. If the delete fails, it shows the layer's error message.
    ''' </summary>
    Public Sub Memo_Supprimer()

        Dim oRowView As DataRowView
        Dim oDRM As dsMemo1.crmd_memoRow
        Dim sMsg, sQuestion, sDeb As String


        'Sélectionner une ligne
        If _gri_ListeMemo.CurrentRowIndex = -1 Then Exit Sub

        'Accéder à la ligne de données
        oRowView = _dv_ListeMemo.Item(_gri_ListeMemo.CurrentRowIndex)
        oDRM = CType(oRowView.Row, dsMemo1.crmd_memoRow)

        'Confirmation de l'utilisateur
        sDeb = """"
        If oDRM.memo.Length <= 20 Then
            sDeb = sDeb & oDRM.memo
        Else
            sDeb = sDeb & oDRM.memo.Substring(0, 20) & "..."
        End If
        sDeb = sDeb & """"

        sQuestion = g_Local.GetText("_#0279", "Suppression d'une note")
        sMsg = g_Local.GetText("_#0280", "La note %1 va être supprimée.", sDeb)
        sMsg = sMsg & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        ' Only an explicit No cancels the delete.
        If MsgBox(sMsg, MsgBoxStyle.Question Or MsgBoxStyle.Exclamation Or _
                            MsgBoxStyle.YesNo, sQuestion) = MsgBoxResult.No Then Exit Sub

        If _App_Memo.Remove_Memo(oDRM.id_memo) Then
            ' The deleted row is unselected while the grid still shows it, as Mono's grid keeps the selection of a list it no longer has.
            _gri_ListeMemo.UnSelectAllRows()
            Charger_Liste(_Id_Cle)
            Filtrer_Liste()
        Else
            sQuestion = g_Local.GetText("_#0279", "Suppression d'une note")
            sMsg = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Memo.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sQuestion)
        End If

    End Sub

#End Region

#Region "Liste"

    ''' <summary>
    ''' Detaches the grid before clearing the dataset, then rebinds it to a fresh, empty view and
    ''' resets the key to 0.
    ''' </summary>
    Public Sub Init_Liste()

        _gri_ListeMemo.DataSource = Nothing
        _gri_ListeMemo.DataMember = ""
        f_RAZ_VisuMemo()
        PJ_RAZ_Listview()
        _Id_Cle = 0
        _ds_ListeMemo.Clear()
        _dv_ListeMemo = New DataView
        _dv_ListeMemo.Table = _ds_ListeMemo.crmd_memo
        _gri_ListeMemo.DataSource = _dv_ListeMemo
        _gri_ListeMemo.DataMember = ""

    End Sub

    ''' <summary>
    ''' Same detach-and-rebind sequence, but filled for p_id_Cle. It sets no filter or sort, which
    ''' is why the callers follow it with Filtrer_Liste.
    ''' </summary>
    Public Sub Charger_Liste(ByVal p_id_Cle As Integer)

        _gri_ListeMemo.DataSource = Nothing
        _gri_ListeMemo.DataMember = ""
        f_RAZ_VisuMemo()
        PJ_RAZ_Listview()
        _Id_Cle = p_id_Cle

        _App_Memo.Fill_Liste_Memo(_ds_ListeMemo, p_id_Cle)

        _dv_ListeMemo = New DataView
        _dv_ListeMemo.Table = _ds_ListeMemo.crmd_memo
        _gri_ListeMemo.DataSource = _dv_ListeMemo
        _gri_ListeMemo.DataMember = ""

    End Sub

    ''' <summary>
    ''' Builds the RowFilter from the category combo and the optional user combo, joining the parts
    ''' with SqlTools.addAnd. It then sorts, selects the first row, and moves focus back to the
    ''' category combo.
    ''' </summary>
    Public Sub Filtrer_Liste()

        Dim sCriteria As String = ""
        Dim sCriteriaNotOwned As String = ""
        Dim iCodeUserSelectionne As Integer = 0

        _gri_ListeMemo.UnSelectAllRows()

        'Criteres Combobox Status
        If CShort(_cbo_CategorieMemo.SelectedValueMember) <> _iCategorieMemo_Tous Then
            SqlTools.addAnd(sCriteria, "id_categorie_memo = " & _cbo_CategorieMemo.SelectedValueMember)
        End If

        ' The user filter matches notes either created or last modified by the chosen user.
        If (_cbo_UserCreation Is Nothing) = False Then
            'User createur ou utilisateur courant ?
            If CShort(_cbo_UserCreation.SelectedValueMember) <> CShort(_iUser_Tous) Then
                iCodeUserSelectionne = CInt(_cbo_UserCreation.SelectedValueMember)
                SqlTools.addAnd(sCriteria, "id_user_creation = " & iCodeUserSelectionne _
                                 & " OR id_user_modif = " & _
                                 iCodeUserSelectionne)
            End If
        End If

        ' Added every time, so rows whose id_Memo is 0 or less are never listed.
        SqlTools.addAnd(sCriteria, " id_Memo > 0")

        'Filtrage proprement dit
        Try
            ' Makes string comparisons in the filter ignore case.
            _dv_ListeMemo.Table.CaseSensitive = False
            _dv_ListeMemo.RowFilter = sCriteria
            _dv_ListeMemo.Sort = "date_creation DESC"
            ' Mono's DataView does not always tell of a new filter (an empty list that fills again): the grid rereads it
            If _gri_ListeMemo.IsHandleCreated Then CType(_gri_ListeMemo.BindingContext(_dv_ListeMemo), CurrencyManager).Refresh()
        Catch
            ' An expression the view rejects falls back to no filter at all, showing every loaded
            ' note.
            _dv_ListeMemo.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try

        'Prosise la 1ere ligne
        If _dv_ListeMemo.Count > 0 Then
            _gri_ListeMemo.Select(0)
        Else
            f_RAZ_VisuMemo()
        End If
        _cbo_CategorieMemo.Focus()

    End Sub

#End Region

#Region "Impression"

    ''' <summary>
    ''' Walks the filtered, sorted view, so the printout matches what the grid shows. Each note gets
    ''' a dashed header line with its date, author and category, then its full text.
    ''' </summary>
    Public Sub Preparer_impression_Liste(ByVal p_Win_Print As claWinPrint)

        Dim oRowView As DataRowView
        Dim oDRM As dsMemo1.crmd_memoRow

        p_Win_Print.Nouveau_Texte("")

        For Each oRowView In _dv_ListeMemo
            oDRM = CType(oRowView.Row, dsMemo1.crmd_memoRow)
            p_Win_Print.Ajouter_Texte(New String("-"c, 150))
            p_Win_Print.Ajouter_Texte("Note créée le : " & oDRM.date_creation.ToShortDateString() & _
                                      "        par : " & oDRM.lib_user_creation & _
                                      "                   Catégorie : " & oDRM.lib_categorie_memo)
            p_Win_Print.Ajouter_Texte(New String("-"c, 150) & vbCrLf)
            p_Win_Print.Ajouter_Texte(oDRM.memo)
            p_Win_Print.Ajouter_Texte(vbCrLf)
        Next

    End Sub

#End Region

#Region "Events"

    'Formulaire
    Protected Sub Txt_VisuMemo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        Dim oUri As Uri = Nothing
        If String.IsNullOrEmpty(e.LinkText) Then Exit Sub
        If Not Uri.TryCreate(e.LinkText, UriKind.Absolute, oUri) Then
            If Not Uri.TryCreate("http://" & e.LinkText, UriKind.Absolute, oUri) Then Exit Sub
        End If
        If oUri.IsFile OrElse oUri.IsUnc Then Exit Sub
        Try
            System.Diagnostics.Process.Start(oUri.AbsoluteUri)
        Catch
        End Try
    End Sub


    'Liste de PJ
    Private Sub lvw_PJ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' PJ_Consulter works on FocusedItem, so a double-click on empty space does nothing.
        PJ_Consulter()

    End Sub

#End Region

End Class
