Public Class frmCubeMajAvanceColonne
    ''' <summary>
    ''' Kept from Formulaire_Configurer and handed on unchanged to the query-entry dialog and the
    ''' group-picker dialog.
    ''' </summary>
    Private _oBag As StorageArea.claBag
    ''' <summary>
    ''' Supplies every cube-level lookup used here: group paths, duplicate-name checks, default
    ''' decimal digits and the search for calculated measures that use this column.
    ''' </summary>
    Private _App_cube As AppLayer.claAppCubeAbstract
    Private _TypeCube As StorageArea.eTypeCube
    ''' <summary>
    ''' The measure row being edited. Formulaire_Saisie_Charger reads it into the controls.
    ''' Formulaire_Saisie_Enregistrer writes back into it only after every check has passed, so a
    ''' refused or cancelled save leaves the row as it was.
    ''' </summary>
    Private _RowMesure As StorageArea.dsMesureConfig.dtMesureRow
    ''' <summary>
    ''' Read only when an ERP measure (type 2) is created. Rows.Contains looks the new FieldName up
    ''' by primary key, so the caller must pass a table keyed on FieldName.
    ''' </summary>
    Private _dt_MesuERP As StorageArea.dsMesureConfig.dtMesureDataTable
    Public Property dt_MesuERP() As StorageArea.dsMesureConfig.dtMesureDataTable
        Get
            Return _dt_MesuERP
        End Get
        Set(ByVal v As StorageArea.dsMesureConfig.dtMesureDataTable)
            _dt_MesuERP = v
        End Set
    End Property
    Public Property RowMesure() As StorageArea.dsMesureConfig.dtMesureRow
        Get
            Return _RowMesure
        End Get
        Set(ByVal v As StorageArea.dsMesureConfig.dtMesureRow)
            _RowMesure = v
        End Set
    End Property
    ''' <summary>
    ''' _IndexCol, _NomCol and _LibCol are set by the caller before Formulaire_Configurer, which
    ''' uses them for the window title, the index box and the query dialogs.
    ''' </summary>
    Private _IndexCol As Integer = 0
    Private _NomCol As String = ""
    Private _LibCol As String = ""
    ''' <summary>
    ''' Raw group name that is saved back into the row. The text box only shows the path built from
    ''' it by Get_Chemin_Groupe, so edits must go through this field and not through txt_GroupName.
    ''' </summary>
    Private _GroupName As String
    ''' <summary>
    ''' Stays False until Formulaire_Configurer has finished. Otherwise the CheckedChanged and
    ''' SelectedIndexChanged events raised while loading would relayout the form and overwrite the
    ''' decimal digits just read from the row with style defaults.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Creation when the row's LongName is empty on load, Modification otherwise.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Set only at the very end of a successful save, and read by OnClosing to choose between
    ''' DialogResult OK and Abort.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' 1 shows the measure properties and the query list, 2 shows the measure properties only, and
    ''' any other value shows the query list only. The query grid is bound only for 0 and 1.
    ''' </summary>
    Private _TypeSaisie As Byte = 0
    ''' <summary>
    ''' Separates a close started by btn_OK, which must validate and save, from every other close,
    ''' which is treated as a cancellation.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
#Region "Déclaration des objets liés à la saisie de requêtes"
    ''' <summary>
    ''' Data source of cbo_Style. Its Int32 Id column holds the numeric value of each style, so
    ''' SelectedValue matches the row's id_Style.
    ''' </summary>
    Private _dt_Style As New DataTable
    ''' <summary>
    ''' Query rows supplied by the caller through dt_Req and edited in place. The code uses the
    ''' columns val, cond, l1_val, l1_cond and num_ordre. The table must be set before
    ''' Formulaire_Configurer when the type is 0 or 1, because its row count is read during loading.
    ''' </summary>
    Private _dtReq As DataTable
    ''' <summary>
    ''' Sorted view over _dtReq that the grid shows. Grid row indexes are positions in this view,
    ''' not in the table, so every action resolves the selected row through _dvReq.
    ''' </summary>
    Private _dvReq As DataView
    Private _NbReq_Origine As Integer
    ''' <summary>
    ''' _NomColonne_Origine is the name at load time. _NomColonne_Efface is the name present when
    ''' the delete button was pressed. Either one is put back into txt_LongName when a deletion is
    ''' refused or declined.
    ''' </summary>
    Private _NomColonne_Origine As String
    Private _NomColonne_Efface As String
#End Region
    Public Property dt_Req() As DataTable
        Get
            Return _dtReq
        End Get
        Set(ByVal v As DataTable)
            _dtReq = v
        End Set
    End Property
    Public Property LibCol() As String
        Get
            Return _LibCol
        End Get
        Set(ByVal v As String)
            _LibCol = v
        End Set
    End Property
    Public Property NomCol() As String
        Get
            Return _NomCol
        End Get
        Set(ByVal v As String)
            _NomCol = v
        End Set
    End Property
    Public Property IndexCol() As Integer
        Get
            Return _IndexCol
        End Get
        Set(ByVal v As Integer)
            _IndexCol = v
        End Set
    End Property
    Public Property TypeSaisie() As Byte
        Get
            Return _TypeSaisie
        End Get
        Set(ByVal v As Byte)
            _TypeSaisie = v
        End Set
    End Property
#Region "OnKeyEvents"
    ''' <summary>
    ''' Escape closes the form just as Annuler does. Because _Btn_OK_clic is still False, OnClosing
    ''' then returns Abort without saving.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Every way of closing passes through here. Only an OK-triggered close tries to save. If
    ''' validation fails, the close is cancelled and the OK flag is reset, so that a later close by
    ''' Escape or the title bar counts as a cancellation rather than another save attempt.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_OK_clic Then
            If Formulaire_Saisie_Enregistrer() Then
                ' Formulaire_Saisie_Enregistrer sets _SaisieEnregistree just before it returns
                ' True, so this branch ends with OK.
                Me.DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort)
            Else
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub
#End Region
#Region "Formulaire"
    Public Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub
    ''' <summary>
    ''' Each caption is requested from g_Local with a key and a French default text. The two
    ''' decimal-digit labels share the same key.
    ''' </summary>
    Private Sub Formulaire_Localiser()
        grp_Cube.Text = g_Local.GetText("_#0996", "Cubes")
        grp_Liste.Text = g_Local.GetText("_#0997", "Listes paramètrables")
        txt_IndexCol.LabelText = g_Local.GetText("_#0998", "Numéro de la colonne")
        txt_LongName.LabelText = g_Local.GetText("_#0908", "Nom de la colonne")
        txt_ShortName.LabelText = g_Local.GetText("_#0999", "Nom court")
        txt_GroupName.LabelText = g_Local.GetText("_#0016", "Groupe")
        chk_CubeEnabled.Text = g_Local.GetText("_#1000", "Disponible dans les cubes")
        chk_Listes.Text = g_Local.GetText("_#1001", "Disponible dans les listes")
        chk_List_SumVisible.Text = g_Local.GetText("_#1002", "Affichage du total en bas de la liste")
        lbl_Cube_DecimalDigits.Text = g_Local.GetText("_#0425", "Nombre de décimales")
        lbl_List_DecimalDigits.Text = g_Local.GetText("_#0425", "Nombre de décimales")
        txt_List_Width.LabelText = g_Local.GetText("_#1003", "Largeur de la colonne")
        chk_Confidentiel.Text = g_Local.GetText("_#1352", "Confidentiel")
        cbo_Style.LabelText = g_Local.GetText("_#0900", "Type de donnée")
        rad_NoColor.Text = g_Local.GetText("_#0901", "Sans colorisation")
        rad_ColorNormal.Text = g_Local.GetText("_#0902", "Colorisation normale (valeurs négatives en ROUGE, positives en VERT)")
        rad_ColorInverted.Text = g_Local.GetText("_#0903", "Colorisation inversée (valeurs négatives en VERT, positives en ROUGE)")
        lbl_ts_Requete_Titre.Text = g_Local.GetText("_#0904", "Liste des requêtes")
        btn_ts_Requete_Nouveau.Text = g_Local.GetText("_#0905", "Nouvelle")
        btn_ts_Requete_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_Requete_Dupliquer.Text = g_Local.GetText("_#0906", "Dupliquer")
        btn_ts_Requete_Supprimer.Text = g_Local.GetText("_#0948", "Supprimer")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub
    Private Sub Formulaire_Initialiser()

    End Sub
    ''' <summary>
    ''' Call order matters. IndexCol, LibCol, TypeSaisie and RowMesure, plus dt_Req for types 0 and
    ''' 1 and dt_MesuERP for type 2, must be set beforehand. Grid styles are built before the data
    ''' is bound, the style combo is filled before Formulaire_Saisie_Charger sets its SelectedValue,
    ''' layout follows the loaded values, and _FormulaireCharge is raised last so that events start
    ''' reacting only then.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_oBag As StorageArea.claBag, ByRef p_AppCube As AppLayer.claAppCubeAbstract)
        Dim v_Cancel As Boolean = True
        _oBag = p_oBag
        _App_cube = p_AppCube
        _TypeCube = p_AppCube.Info.TypeCube
        Formulaire_Localiser()
        ' %1, %2 and %3 are replaced by the column label, the column index turned into text, and
        ' the cube name.
        Me.Text = g_Local.GetText("_#0907", "Configuration de la colonne %1 numéro %2 du cube %3", New String() {_LibCol, _IndexCol, _App_cube.Info.NomCube})
        Requete_InitGrille()
        Select Case _TypeSaisie
            Case 1
                grp_Proprietes.Text = g_Local.GetText("_#1004", "Propriétés de la mesure simple")
                txt_GroupName.Visible = True
                cbo_Style.Visible = True
                Formulaire_Charger_Combo_Styles()
                Pan_Mesure.Visible = True
                pan_Requetes.Visible = True
            Case 2
                grp_Proprietes.Text = g_Local.GetText("_#1005", "Propriétés de la mesure ERP")
                txt_GroupName.Visible = True
                cbo_Style.Visible = True
                Formulaire_Charger_Combo_Styles()
                Pan_Mesure.Visible = True
                pan_Requetes.Visible = False
                ' The form shrinks by the height of the hidden panel so that no empty band
                ' remains. For example, a 200-pixel query panel makes an ERP form 200 pixels
                ' shorter.
                Me.Height -= pan_Requetes.Height
            Case Else
                grp_Proprietes.Text = g_Local.GetText("_#1006", "Propriétés de l'axe configurable")
                txt_GroupName.Visible = False
                cbo_Style.Visible = False
                Pan_Mesure.Visible = False
                pan_Requetes.Visible = True
                Me.Height -= Pan_Mesure.Height
        End Select
        Formulaire_Saisie_Charger()
        ' Type 2 has no queries, so its grid stays unbound and _dtReq is not needed.
        If _TypeSaisie = 0 OrElse _TypeSaisie = 1 Then Requete_Charger_Grille()
        Formulaire_Agencer()
        _FormulaireCharge = True
    End Sub
    ''' <summary>
    ''' The index can be typed only when creating an ERP measure, because on save that index
    ''' produces the FieldName checked for duplicates. Cube options follow chk_CubeEnabled and list
    ''' options follow chk_Listes.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        If _TypeSaisie = 2 AndAlso _ModeSaisie = eModeSaisie.Creation Then
            txt_IndexCol.ReadOnly = False
        Else
            txt_IndexCol.ReadOnly = True
        End If
        If chk_CubeEnabled.Checked Then
            lbl_Cube_DecimalDigits.Enabled = True
            upd_Cube_DecimalDigits.Enabled = True
            rad_ColorInverted.Enabled = True
            rad_ColorNormal.Enabled = True
            rad_NoColor.Enabled = True
        Else
            lbl_Cube_DecimalDigits.Enabled = False
            upd_Cube_DecimalDigits.Enabled = False
            rad_ColorInverted.Enabled = False
            rad_ColorNormal.Enabled = False
            rad_NoColor.Enabled = False
        End If
        If chk_Listes.Checked Then
            lbl_List_DecimalDigits.Enabled = True
            upd_List_DecimalDigits.Enabled = True
            chk_List_SumVisible.Enabled = True
            txt_List_Width.Enabled = True
        Else
            lbl_List_DecimalDigits.Enabled = False
            upd_List_DecimalDigits.Enabled = False
            chk_List_SumVisible.Enabled = False
            txt_List_Width.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' [Enum].Format with "d" gives the numeric value as a string, which the Int32 Id column
    ''' converts back to an integer. The combo therefore displays Libelle and returns the style
    ''' number.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Styles()
        Dim v_NewRow As DataRow
        _dt_Style.Columns.Add("Id", System.Type.GetType("System.Int32"))
        _dt_Style.Columns.Add("Libelle", System.Type.GetType("System.String"))

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_montant, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0165", "Montant")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_quantite, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0909", "Quantité")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_poids_kg, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#1007", "Poids (en Kg)")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_poids_tonnes, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0910", "Poids (en Tonnes)")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_surface, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0911", "Surface")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_grammage, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0923", "Grammage")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_pourcentage, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0551", "Pourcentage")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_heures, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0413", "Heures")
        _dt_Style.Rows.Add(v_NewRow)

        v_NewRow = _dt_Style.NewRow
        v_NewRow("Id") = [Enum].Format(GetType(StorageArea.eCubeStyleMesure), StorageArea.eCubeStyleMesure.mesure_jours, "d")
        v_NewRow("Libelle") = g_Local.GetText("_#0792", "Jours")
        _dt_Style.Rows.Add(v_NewRow)

        cbo_Style.DataSource = _dt_Style
        cbo_Style.ValueMember = "Id"
        cbo_Style.DisplayMember = "Libelle"
    End Sub
    ''' <summary>
    ''' The mode is chosen from the stored LongName: an empty name means a new column. Name, index,
    ''' group and confidentiality are loaded for every type. Style, cube, list and colour settings
    ''' are loaded only for measure types 1 and 2.
    ''' </summary>
    Private Sub Formulaire_Saisie_Charger()
        Dim v_id_Style As Integer = 0
        Dim v_Lg As Boolean = True

        With _RowMesure
            txt_LongName.BoxText = .LongName
            If String.IsNullOrEmpty(txt_LongName.BoxText) Then
                _ModeSaisie = eModeSaisie.Creation
            Else
                _ModeSaisie = eModeSaisie.Modification
            End If
            _NomColonne_Origine = txt_LongName.BoxText
            _NomColonne_Efface = ""
            txt_IndexCol.Text = _IndexCol
            txt_ShortName.BoxText = .ShortName
            _GroupName = .GroupName
            ' The raw name stays in _GroupName while the box displays the group path computed from
            ' it.
            txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
            chk_Confidentiel.Checked = .Confidentiel
            If _TypeSaisie = 1 OrElse _TypeSaisie = 2 Then
                cbo_Style.SelectedValue = .id_Style
                chk_CubeEnabled.Checked = .Cube_Field
                chk_Listes.Checked = .List_Field
                ' 0 means no colour, -1 inverted and 1 normal. Any other stored value leaves the
                ' radio buttons in their designer state.
                Select Case .Colorization
                    Case 0
                        rad_NoColor.Checked = True
                    Case -1
                        rad_ColorInverted.Checked = True
                    Case 1
                        rad_ColorNormal.Checked = True
                End Select
                ' -1 marks cube digits as unset, as written when the cube option was off. In that
                ' case both spinners take the defaults of the selected style, and the stored
                ' List_DecimalDigits is not used. For example, a measure saved with cube unchecked
                ' reopens with both spinners at its style's defaults.
                If .Cube_DecimalDigits = -1 Then
                    Formulaire_Changer_Style()
                Else
                    upd_Cube_DecimalDigits.Value = .Cube_DecimalDigits
                    upd_List_DecimalDigits.Value = .List_DecimalDigits
                End If
                chk_List_SumVisible.Checked = .List_SumVisible
                txt_List_Width.BoxText = .List_Width
            End If
        End With
        If _TypeSaisie = 0 OrElse _TypeSaisie = 1 Then _NbReq_Origine = _dtReq.Rows.Count
    End Sub
    ''' <summary>
    ''' Validates the entry and then copies the controls into _RowMesure. It returns False without
    ''' touching the row when a check fails or the user declines. There are three paths: creation,
    ''' deletion (an existing column whose name box has been emptied), and an ordinary save.
    ''' </summary>
    Public Function Formulaire_Saisie_Enregistrer() As Boolean
        Dim v_Titre As String = ""
        Dim v_Msg As String = ""
        Dim v_FieldName As String = ""
        Dim v_MesureCalcule As String = ""
        Dim v_Efface As Boolean = False

        If _ModeSaisie = eModeSaisie.Creation Then
            v_Titre = g_Local.GetText("_#1009", "Création d'une colonne")
            If _TypeSaisie = 2 Then
                ' Val reads the leading number of the box text, so "12abc" gives 12 and a
                ' non-numeric text gives 0. SetFieldName_Mesure_ERP then derives FieldName from
                ' that index before the duplicate lookup.
                _RowMesure.Index = Val(txt_IndexCol.BoxText)
                _RowMesure.SetFieldName_Mesure_ERP()
                If dt_MesuERP.Rows.Contains(_RowMesure.FieldName) Then
                    txt_IndexCol.Focus()
                    v_Msg = g_Local.GetText("_#1038", "Une mesure ERP avec ce numéro existe déjà.")
                    MsgBox(v_Msg, MsgBoxStyle.Critical, v_Titre)
                    Return False
                End If
            End If
        Else
            ' An empty name on an existing column means deletion. It is reached either through the
            ' delete button, which clears the box, or by the user clearing it. In creation mode an
            ' empty name instead fails the "name required" check below.
            If String.IsNullOrEmpty(txt_LongName.BoxText) Then ' Suppression
                v_Efface = True
                v_Titre = g_Local.GetText("_#0913", "Suppression d'une colonne")
                ' A non-Nothing result names a calculated measure that uses this column as an
                ' operand, which blocks the deletion.
                v_MesureCalcule = _App_cube.Mesure_Chercher_Operande(_RowMesure.FieldName)
                If v_MesureCalcule IsNot Nothing Then
                    v_Msg = g_Local.GetText("_#1255", "Cette mesure est utilisée comme opérande de la mesure calculée '%1'.", New String() {v_MesureCalcule})
                    v_Msg &= vbCrLf & g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
                    MsgBox(v_Msg, MsgBoxStyle.Critical, v_Titre)
                    ' Puts a name back so the form is not left in deletion state. This is the name
                    ' present at the delete click if there was one, else the name from load time.
                    If String.IsNullOrEmpty(_NomColonne_Efface) Then
                        txt_LongName.BoxText = _NomColonne_Origine
                    Else
                        txt_LongName.BoxText = _NomColonne_Efface
                    End If
                    Return False
                End If
                If _TypeSaisie = 2 Then
                    v_Msg = g_Local.GetText("_#0624", "Cette colonne va être supprimée.")
                    v_Msg &= vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
                Else
                    v_Msg = g_Local.GetText("_#0912", "Cette colonne va être supprimée ainsi que toutes ses requêtes.")
                    v_Msg &= vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
                End If

                If MsgBox(v_Msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, v_Titre) = MsgBoxResult.No Then
                    If String.IsNullOrEmpty(_NomColonne_Efface) Then
                        txt_LongName.BoxText = _NomColonne_Origine
                    Else
                        txt_LongName.BoxText = _NomColonne_Efface
                    End If
                    Return False
                End If
            Else
                v_Titre = g_Local.GetText("_#1010", "Sauvegarde d'une colonne")
            End If
        End If
        ' Deletion skips the name checks. The row is still written below, with its LongName
        ' becoming empty.
        If Not v_Efface Then
            If String.IsNullOrEmpty(txt_LongName.BoxText) Then
                txt_LongName.Focus()
                v_Msg = g_Local.GetText("_#1008", "Le nom de la colonne doit être renseigné.")
                MsgBox(v_Msg, MsgBoxStyle.Critical, v_Titre)
                Return False
            Else
                ' An empty short name defaults to the long name before the duplicate checks run.
                If String.IsNullOrEmpty(txt_ShortName.BoxText) Then txt_ShortName.BoxText = txt_LongName.BoxText
                v_FieldName = _RowMesure.FieldName
                ' Both checks receive the row's own FieldName. The error message shows v_FieldName
                ' as it stands after the call.
                If Not _App_cube.Controle_Doublon_LongName(txt_LongName.BoxText, v_FieldName) Then
                    txt_LongName.Focus()
                    v_Msg = g_Local.GetText("_#0914", "Le nom de cette colonne existe déjà (%1).", New String() {v_FieldName})
                    MsgBox(v_Msg, MsgBoxStyle.Critical, v_Titre)
                    Return False
                End If
                If Not _App_cube.Controle_Doublon_ShortName(txt_ShortName.BoxText, v_FieldName) Then
                    txt_ShortName.Focus()
                    v_Msg = g_Local.GetText("_#1085", "Le nom court de cette colonne existe déjà (%1).", New String() {v_FieldName})
                    MsgBox(v_Msg, MsgBoxStyle.Critical, v_Titre)
                    Return False
                End If
            End If
        End If
        With _RowMesure
            .LongName = txt_LongName.BoxText
            .ShortName = txt_ShortName.BoxText
            .GroupName = _GroupName
            .GroupPath = _App_cube.Get_Chemin_Groupe("", _GroupName)
            .Confidentiel = chk_Confidentiel.Checked
            If _TypeSaisie = 1 OrElse _TypeSaisie = 2 Then
                ' SelectedValue is the numeric Id from _dt_Style.
                .id_Style = cbo_Style.SelectedValue
                .Cube_Field = chk_CubeEnabled.Checked
                .List_Field = chk_Listes.Checked
                If chk_CubeEnabled.Checked Then
                    .Cube_DecimalDigits = upd_Cube_DecimalDigits.Value
                    If rad_ColorNormal.Checked Then
                        .Colorization = 1
                    ElseIf rad_ColorInverted.Checked Then
                        .Colorization = -1
                    Else
                        .Colorization = 0
                    End If
                Else
                    ' With the cube option off, -1 records "unset" so the next load falls back to
                    ' style defaults, and colour is reset to normal (1).
                    .Cube_DecimalDigits = -1
                    .Colorization = 1
                End If
                If chk_Listes.Checked Then
                    .List_DecimalDigits = upd_List_DecimalDigits.Value
                    .List_SumVisible = chk_List_SumVisible.Checked
                    ' Val turns a non-numeric width into 0.
                    .List_Width = Val(txt_List_Width.BoxText)
                Else
                    .List_DecimalDigits = 0
                    .List_SumVisible = False
                    ' With the list option off, list settings go back to 0 digits, no total and a
                    ' width of 75.
                    .List_Width = 75
                End If
            End If
        End With
        _SaisieEnregistree = True
        Return True
    End Function
    ''' <summary>
    ''' Loads the style's default digits, cube with False and list with True. After loading this
    ''' runs on every style change, replacing whatever the user had typed in both spinners.
    ''' </summary>
    Private Sub Formulaire_Changer_Style()
        upd_Cube_DecimalDigits.Value = _App_cube.Get_Default_DecimalDigits(cbo_Style.SelectedValue, False)
        upd_List_DecimalDigits.Value = _App_cube.Get_Default_DecimalDigits(cbo_Style.SelectedValue, True)
    End Sub
#End Region
#Region "Grille de requêtes"
    ''' <summary>
    ''' Builds two read-only columns bound to l1_val and l1_cond. These hold the first line of each
    ''' value and condition, while the full texts stay in val and cond.
    ''' </summary>
    Public Sub Requete_InitGrille()
        Dim v_TableStyle As New DataGridTableStyle
        Dim v_ColStyle(1) As CalreVo.Controls.VSDataGridTextBoxColumn
        For i As Integer = 0 To 1
            v_ColStyle(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            ' Each cell format event lets gri_Req paint the row through SetRowBrushes.
            AddHandler v_ColStyle(i).CellFormat, AddressOf Me.Requete_FormatterCellules
        Next
        With Me.gri_Req
            .AllowSorting = False
            .RowSelectionEnabled = False
            .TableStyles.Add(v_TableStyle)
        End With
        With v_TableStyle
            .GridColumnStyles.AddRange(v_ColStyle)
            .GridLineColor = Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = ""
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With
        With v_ColStyle(0)
            .HeaderText = g_Local.GetText("_#0619", "Valeur")
            .MappingName = "l1_val"
            .Width = 50
            .ReadOnly = True
            .Autosize = True
        End With
        With v_ColStyle(1)
            .HeaderText = g_Local.GetText("_#0915", "Condition")
            .MappingName = "l1_cond"
            .Width = 50
            .ReadOnly = True
            .Autosize = True
        End With
        Me.gri_Req.CalcAutosize()
    End Sub
    Private Sub Requete_Charger_Grille()
        ' Sorting by num_ordre makes the grid order follow the stored order, which
        ' Action_Echanger_Ordre changes by swapping num_ordre values.
        _dvReq = New DataView(_dtReq)
        _dvReq.Sort = "num_ordre"
        Me.gri_Req.DataSource = _dvReq
        Me.gri_Req.DataMember = ""
    End Sub
    Private Sub Requete_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        Me.gri_Req.SetRowBrushes(e)
    End Sub
#End Region
#Region "Saisie de requêtes"
    ''' <summary>
    ''' Opens the entry dialog empty. If its Formulaire_Configurer returns False, the dialog is
    ''' disposed without being shown. On OK the full texts and their first-line copies for the grid
    ''' are stored in a new row.
    ''' </summary>
    Private Sub Action_Creer_Requete()
        Dim v_Formulaire As New frmCubeMajAvanceSaisie
        Dim v_NewRow As DataRow
        v_Formulaire.txt_Condition.Text = ""
        v_Formulaire.txt_Valeur.Text = ""
        If Not v_Formulaire.Formulaire_Configurer(_oBag, _TypeCube, _NomCol) Then v_Formulaire.Dispose() : Exit Sub
        If v_Formulaire.ShowDialog = Windows.Forms.DialogResult.OK Then
            v_NewRow = _dtReq.NewRow
            v_NewRow("val") = v_Formulaire.txt_Valeur.Text
            v_NewRow("cond") = v_Formulaire.txt_Condition.Text
            v_NewRow("l1_val") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_NewRow("val")))
            v_NewRow("l1_cond") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_NewRow("cond")))
            _dtReq.Rows.Add(v_NewRow)
        End If
        v_Formulaire.Dispose()
    End Sub
    ''' <summary>
    ''' The grid index is a position in the sorted view, so the row is fetched through _dvReq and
    ''' edited in place, including its first-line copies.
    ''' </summary>
    Private Sub Action_Modifier_Requete()
        Dim v_RowRequete As DataRow

        If gri_Req.CurrentRowIndex = -1 Then Exit Sub
        Dim v_Formulaire As New frmCubeMajAvanceSaisie
        v_RowRequete = _dvReq(gri_Req.CurrentRowIndex).Row
        v_Formulaire.txt_Valeur.Text = v_RowRequete("val")
        v_Formulaire.txt_Condition.Text = v_RowRequete("cond")
        If Not v_Formulaire.Formulaire_Configurer(_oBag, _TypeCube, _NomCol) Then v_Formulaire.Dispose() : Exit Sub
        If v_Formulaire.ShowDialog = Windows.Forms.DialogResult.OK Then
            v_RowRequete("val") = v_Formulaire.txt_Valeur.Text
            v_RowRequete("cond") = v_Formulaire.txt_Condition.Text
            v_RowRequete("l1_val") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_RowRequete("val")))
            v_RowRequete("l1_cond") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_RowRequete("cond")))
        End If
        v_Formulaire.Dispose()
    End Sub
    ''' <summary>
    ''' The dialog is prefilled from the selected row, but on OK a new row is added. The original
    ''' stays unchanged.
    ''' </summary>
    Private Sub Action_Dupliquer_Requete()
        Dim v_RowRequete As DataRow

        If gri_Req.CurrentRowIndex = -1 Then Exit Sub
        Dim v_Formulaire As New frmCubeMajAvanceSaisie
        v_RowRequete = _dvReq(gri_Req.CurrentRowIndex).Row
        v_Formulaire.txt_Valeur.Text = v_RowRequete("val")
        v_Formulaire.txt_Condition.Text = v_RowRequete("cond")
        If Not v_Formulaire.Formulaire_Configurer(_oBag, _TypeCube, _NomCol) Then v_Formulaire.Dispose() : Exit Sub
        If v_Formulaire.ShowDialog = Windows.Forms.DialogResult.OK Then
            v_RowRequete = _dtReq.NewRow
            v_RowRequete("val") = v_Formulaire.txt_Valeur.Text
            v_RowRequete("cond") = v_Formulaire.txt_Condition.Text
            v_RowRequete("l1_val") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_RowRequete("val")))
            v_RowRequete("l1_cond") = CalreVo.Kernel.StringTools.Get_1stLine(CStr(v_RowRequete("cond")))
            _dtReq.Rows.Add(v_RowRequete)
        End If
        v_Formulaire.Dispose()
    End Sub
    Private Sub Action_Supprimer_Requete()
        Dim v_RowRequete As DataRow
        If gri_Req.CurrentRowIndex = -1 Then Exit Sub
        v_RowRequete = _dvReq(gri_Req.CurrentRowIndex).Row
        ' Rows.Remove takes the row out of the table at once rather than marking it deleted.
        _dtReq.Rows.Remove(v_RowRequete)
    End Sub
    ''' <summary>
    ''' Only empties the name box. The actual deletion, with its checks and confirmation, happens in
    ''' Formulaire_Saisie_Enregistrer when OK is pressed.
    ''' </summary>
    Private Sub Action_Supprimer_Colonne()
        _NomColonne_Efface = txt_LongName.BoxText
        txt_LongName.BoxText = ""
    End Sub
#End Region
#Region "Saisie de groupes"
    ''' <summary>
    ''' The picker opens on the current group. Only an OK with a non-empty picked name replaces
    ''' _GroupName and the displayed path.
    ''' </summary>
    Private Sub Action_Ouvrir_Fenetre_Groupe()
        Dim v_Groupe As New frmCubeMajAvanceGroupe
        v_Groupe.Picker_Generique = False
        v_Groupe.Picker_GroupName = _GroupName
        v_Groupe.Formulaire_Configurer(_oBag, _App_cube, True)
        If v_Groupe.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(v_Groupe.Picker_GroupName) Then
            _GroupName = v_Groupe.Picker_GroupName
            txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
        End If
        v_Groupe.Dispose()
    End Sub
#End Region
#Region "Actions génériques"
    ''' <summary>
    ''' Swaps the num_ordre values of the selected row and its neighbour in the view, and the sorted
    ''' view then swaps their places. For example, moving down the row at view position 1 (num_ordre
    ''' 20) with position 2 (30): they become 30 and 20, and the selection moves to position 2.
    ''' </summary>
    Public Sub Action_Echanger_Ordre(ByVal p_Descendre As Boolean)
        Dim v_RowIndex As Integer
        Dim v_RowOrig, v_RowDest As DataRow
        Dim v_Temp As Integer

        If gri_Req.CurrentRowIndex = -1 Then Exit Sub
        ' The first row cannot move up and the last row cannot move down.
        If gri_Req.CurrentRowIndex = 0 And Not p_Descendre Then Exit Sub
        ' Compares against the table's row count, which equals the view's count because the view
        ' has no filter.
        If gri_Req.CurrentRowIndex = dt_Req.Rows.Count - 1 And p_Descendre Then Exit Sub

        With gri_Req
            v_RowOrig = _dvReq(.CurrentRowIndex).Row
            v_RowIndex = IIf(p_Descendre, .CurrentRowIndex + 1, .CurrentRowIndex - 1)
            v_RowDest = _dvReq(v_RowIndex).Row

            v_Temp = v_RowOrig("num_ordre")
            v_RowOrig("num_ordre") = v_RowDest("num_ordre")
            v_RowDest("num_ordre") = v_Temp

            ' The selection follows the moved row to its new position.
            gri_Req.Select(v_RowIndex)
        End With
    End Sub
#End Region
#Region "Gestion des évènements - composants"
    ''' <summary>
    ''' The second right button of the name box marks the column for deletion.
    ''' </summary>
    Private Sub txt_NomColonne_RightButton2Click() Handles txt_LongName.RightButton2Click
        Action_Supprimer_Colonne()
    End Sub
    Private Sub txt_ShortName_RightButton2Click() Handles txt_ShortName.RightButton2Click
        txt_ShortName.BoxText = ""
    End Sub
    Private Sub txt_GroupName_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_GroupName.RightButtonClick
        Action_Ouvrir_Fenetre_Groupe()
    End Sub
    Private Sub txt_ShortName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ShortName.Enter
        ' Entering an empty short-name box prefills it with the long name.
        If String.IsNullOrEmpty(txt_ShortName.BoxText) Then txt_ShortName.BoxText = txt_LongName.BoxText
    End Sub
    Private Sub chk_CubeListes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CubeEnabled.CheckedChanged, chk_Listes.CheckedChanged
        ' Ignored while loading, so loaded values keep their enabled state until layout runs once
        ' at the end of Formulaire_Configurer.
        If _FormulaireCharge Then Formulaire_Agencer()
    End Sub
    Private Sub cbo_Style_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Style.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Changer_Style()
            Formulaire_Agencer()
        End If
    End Sub
    Private Sub gri_Req_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Req.DoubleClick
        Action_Modifier_Requete()
    End Sub
    ''' <summary>
    ''' Only raises the flag and closes. Validation and saving run in OnClosing, which can cancel
    ''' the close.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub
    Private Sub btn_ts_Requete_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Nouveau.Click
        Action_Creer_Requete()
    End Sub
    Private Sub btn_ts_Requete_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Modifier.Click
        Action_Modifier_Requete()
    End Sub
    Private Sub btn_ts_Requete_Dupliquer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Dupliquer.Click
        Action_Dupliquer_Requete()
    End Sub
    Private Sub btn_ts_Requete_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Supprimer.Click
        Action_Supprimer_Requete()
    End Sub
    Private Sub btn_ts_Requete_Monter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Monter.Click
        Action_Echanger_Ordre(False)
    End Sub
    Private Sub btn_ts_Requete_Descendre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Requete_Descendre.Click
        Action_Echanger_Ordre(True)
    End Sub
#End Region
End Class
