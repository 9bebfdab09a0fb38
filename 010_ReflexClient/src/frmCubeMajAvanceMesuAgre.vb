' Edits one aggregated measure row for a cube application object, in creation, modification or
' consultation mode. The caller assigns RowMesure (and dt_MesuAgre for creation) and then calls
' Formulaire_Configurer. That call localises the texts, fills the style combo and the two
' drag-source lists, copies the row into the controls and lays out the form. Later changes to the
' nature, the style or the cube/list check boxes re-run Formulaire_Agencer once _FormulaireCharge
' is set. Closing through OK runs Formulaire_Saisie_Enregistrer, which validates the input, treats
' an erased long name as a deletion request and writes the controls back into the same row.
' DialogResult is OK only after a successful save; every other close gives Abort.
Imports System.ComponentModel
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmCubeMajAvanceMesuAgre

#Region "Déclarations spécifiques"

    ''' <summary>
    ''' Only passed on to the group picker dialog in Action_Ouvrir_Fenetre_Groupe.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' Cube application object that supplies the measure lists, default decimals, group paths,
    ''' duplicate checks and the SQL test. It is assigned in Formulaire_Configurer and must be set
    ''' before any other procedure runs.
    ''' </summary>
    Private _App_cube As claAppCubeAbstract
    Private _TypeCube As eTypeCube
    ''' <summary>
    ''' Row being edited. Formulaire_Saisie_Charger reads it and Formulaire_Saisie_Enregistrer
    ''' writes it in place, so the caller sees the changes through the same object.
    ''' </summary>
    Private _RowMesure As dsMesureConfig.dtMesureRow
    ''' <summary>
    ''' Consulted only in creation mode, to reject a code that another aggregated measure already
    ''' uses.
    ''' </summary>
    Private _dt_MesuAgre As dsMesureConfig.dtMesureDataTable

    ''' <summary>
    ''' Stays False while Formulaire_Configurer fills the controls. The CheckedChanged and
    ''' SelectedIndexChanged handlers raised by that loading therefore neither re-layout the form
    ''' nor overwrite the loaded decimals with style defaults.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Set True only at the end of a successful Formulaire_Saisie_Enregistrer. OnClosing turns it
    ''' into DialogResult.OK.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Full designer width, captured once. When the field panel is hidden the form shrinks from
    ''' this value; for example, 800 wide with a 250 wide ongr_Champs gives 550.
    ''' </summary>
    Private _FormWidth As Integer

    ''' <summary>
    ''' Tells OnClosing that the close came from the OK button, so it must validate and save. It is
    ''' reset when validation fails, so a later close by another route does not try to save.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    ''' <summary>
    ''' Two-column table (Id, Libelle) that backs cbo_Style. Its columns are created in
    ''' Formulaire_Charger_Combo_Styles.
    ''' </summary>
    Private _dt_Style As New System.Data.DataTable

    ''' <summary>
    ''' Name of the list box that started the current drag.
    ''' </summary>
    Private _DragObjectName As String = ""
    Private _NbReq_Origine As Integer
    ''' <summary>
    ''' Long name as loaded. It is put back when a requested deletion is refused or cancelled and
    ''' nothing was erased with the delete button.
    ''' </summary>
    Private _NomColonne_Origine As String
    ''' <summary>
    ''' Long name erased through the delete button. When non-empty it takes priority over
    ''' _NomColonne_Origine when the name has to be restored.
    ''' </summary>
    Private _NomColonne_Efface As String
    ''' <summary>
    ''' Nature shown before the last radio change. Both radio buttons raise CheckedChanged on one
    ''' switch, so Formulaire_Changer_Nature compares against this value to act only once.
    ''' </summary>
    Private _Nature_Actuelle_Generique As Boolean
    ''' <summary>
    ''' Group currently chosen. It is displayed through Get_Chemin_Groupe and written to the row on
    ''' save.
    ''' </summary>
    Private _GroupName As String

#End Region

#Region "Propriétés du formulaire"

    ''' <summary>
    ''' Must be set before an OK in creation mode, because the code uniqueness check calls
    ''' ExistsFieldCode on it without a null test.
    ''' </summary>
    Public Property dt_MesuAgre() As dsMesureConfig.dtMesureDataTable
        Get
            Return _dt_MesuAgre
        End Get
        Set(ByVal Value As dsMesureConfig.dtMesureDataTable)
            _dt_MesuAgre = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Formulaire_Configurer, because Formulaire_Saisie_Charger dereferences it
    ''' immediately.
    ''' </summary>
    Public Property RowMesure() As dsMesureConfig.dtMesureRow
        Get
            Return _RowMesure
        End Get
        Set(ByVal Value As dsMesureConfig.dtMesureRow)
            _RowMesure = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Formulaire_Initialiser must follow InitializeComponent so that it records the designer width
    ''' rather than a default one.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Formulaire_Initialiser()
    End Sub

#Region "Gestion particulière du formulaire"

    ''' <summary>
    ''' Escape leaves _Btn_OK_clic False, so OnClosing closes with Abort and nothing is saved.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Every way of closing passes here: title bar, Escape, Annuler or OK. Only the OK path
    ''' validates and writes the row.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        If _Btn_OK_clic Then
            If Formulaire_Saisie_Enregistrer() Then
                ' IIf evaluates both results and returns Object; the value that is kept depends on
                ' _SaisieEnregistree, which a successful save has just set.
                Me.DialogResult = IIf(_SaisieEnregistree, System.Windows.Forms.DialogResult.OK, System.Windows.Forms.DialogResult.Abort)
            Else
                ' Validation failed after a message was shown. The close is cancelled so the user
                ' can correct the input, and the flag is cleared so the next close is not taken as
                ' an OK.
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If

    End Sub

    Private Sub Formulaire_Localiser()

        ' Each GetText call receives a key and a French fallback text, which is shown when no
        ' translation is available.
        Me.Text = [Global].g_Local.GetText("_#1266", "Configuration d'une mesure agrégée")

        Me.grp_Proprietes.Text = [Global].g_Local.GetText("_#1267", "Propriétés de la mesure agrégée")
        Me.grp_Nature.Text = [Global].g_Local.GetText("_#1268", "Nature de la mesure")
        Me.grp_Expression.Text = [Global].g_Local.GetText("_#1269", "Expression")
        Me.grp_Cube.Text = [Global].g_Local.GetText("_#0996", "Cubes")
        Me.grp_Liste.Text = [Global].g_Local.GetText("_#0997", "Listes paramètrables")

        Me.txt_Code.LabelText = [Global].g_Local.GetText("_#1270", "Nom de la variable")
        Me.txt_LongName.LabelText = [Global].g_Local.GetText("_#0908", "Nom de la colonne")
        Me.txt_ShortName.LabelText = [Global].g_Local.GetText("_#0999", "Nom court")
        Me.txt_GroupName.LabelText = [Global].g_Local.GetText("_#0016", "Groupe")

        Me.chk_Confidentiel.Text = [Global].g_Local.GetText("_#1352", "Confidentiel")

        Me.rad_Typee.Text = [Global].g_Local.GetText("_#1271", "Typée") & " :"
        Me.rad_Generique.Text = [Global].g_Local.GetText("_#1272", "Générique utilisant la mesure par défaut")

        Me.lbl_Cube_DecimalDigits.Text = [Global].g_Local.GetText("_#0425", "Nombre de décimales")

        Me.btn_AfficherRequete.Text = [Global].g_Local.GetText("_#0950", "Voir la requête")
        Me.btn_TesterSyntaxe.Text = [Global].g_Local.GetText("_#0865", "Tester la syntaxe")
        Me.btn_Aide.Text = [Global].g_Local.GetText("_#1273", "Aide")

        Me.chk_CubeEnabled.Text = [Global].g_Local.GetText("_#1000", "Disponible dans les cubes")
        Me.rad_NoColor.Text = [Global].g_Local.GetText("_#0901", "Sans colorisation")
        Me.rad_ColorNormal.Text = [Global].g_Local.GetText("_#0902", "Colorisation normale (valeurs négatives en ROUGE, positives en VERT)")
        Me.rad_ColorInverted.Text = [Global].g_Local.GetText("_#0903", "Colorisation inversée (valeurs négatives en VERT, positives en ROUGE)")

        Me.chk_Listes.Text = [Global].g_Local.GetText("_#1001", "Disponible dans les listes")
        Me.chk_List_SumVisible.Text = [Global].g_Local.GetText("_#1002", "Affichage du total en bas de la liste")
        Me.lbl_List_DecimalDigits.Text = [Global].g_Local.GetText("_#0425", "Nombre de décimales")
        Me.txt_List_Width.LabelText = [Global].g_Local.GetText("_#1003", "Largeur de la colonne")

        Me.btn_OK.Text = [Global].g_Local.GetText("_#0368", "OK")
        Me.btn_Annuler.Text = [Global].g_Local.GetText("_#0426", "Annuler")

    End Sub

#End Region

#Region "Procédures"

    Private Sub Formulaire_Initialiser()

        _FormWidth = Me.Width

    End Sub

    ''' <summary>
    ''' Public entry point. The order matters: the combo must have its data source before
    ''' Formulaire_Saisie_Charger sets SelectedValue, and layout runs last because it reads the
    ''' loaded radio and check box states. _FormulaireCharge is set only at the end, so the events
    ''' raised during loading are ignored.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_oBag As claBag, _
                                     ByRef p_AppCube As claAppCubeAbstract, _
                                     ByVal p_ModeSaisie As eModeSaisie)

        Dim l_Activer_Controles As Boolean = True

        _oBag = p_oBag
        _ModeSaisie = p_ModeSaisie

        _App_cube = p_AppCube
        ' Only property read from p_AppCube here; the object itself is kept for every later call.
        _TypeCube = p_AppCube.Info.TypeCube

        Formulaire_Localiser()

        Formulaire_Charger_Combo_Styles()
        Formulaire_Charger_Liste_Mesures()
        Formulaire_Saisie_Charger()
        Formulaire_Agencer()

        Me.btn_Annuler.Select()
        _FormulaireCharge = True

    End Sub

    ''' <summary>
    ''' Applies the side effects of switching between generic and typed. A generic measure goes to
    ''' group mesgen_div and leaves the lists, while a typed one goes to mes_div with lists enabled.
    ''' Any group the user picked earlier is replaced.
    ''' </summary>
    Private Sub Formulaire_Changer_Nature()

        If _Nature_Actuelle_Generique <> Me.rad_Generique.Checked Then

            If Me.rad_Generique.Checked Then
                _GroupName = "mesgen_div"
                ' Changing chk_Listes raises chk_CubeListes_CheckedChanged, which re-runs
                ' Formulaire_Agencer because the form is already loaded.
                chk_Listes.Checked = False
            Else
                _GroupName = "mes_div"
                chk_Listes.Checked = True
            End If
            ' Displays the full path of the new group; the row itself is untouched until save.
            Me.txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
            _Nature_Actuelle_Generique = Me.rad_Generique.Checked

        End If

    End Sub

    ''' <summary>
    ''' Resets both decimal counts to the cube object's defaults for the selected style: False asks
    ''' for the cube value and True for the list value. Any number the user typed there is
    ''' overwritten.
    ''' </summary>
    Private Sub Formulaire_Changer_Style()

        Me.upd_Cube_DecimalDigits.Value = _App_cube.Get_Default_DecimalDigits(CType(Me.cbo_Style.SelectedValue, eCubeStyleMesure), False)
        Me.upd_List_DecimalDigits.Value = _App_cube.Get_Default_DecimalDigits(CType(Me.cbo_Style.SelectedValue, eCubeStyleMesure), True)


    End Sub

    ''' <summary>
    ''' Derives every visibility, enabled state and the form width from the mode, the nature radios
    ''' and the two check boxes. It keeps no state of its own, so it can be re-run after any change.
    ''' </summary>
    Private Sub Formulaire_Agencer()

        ' The field and measure lists are only useful for editing a typed expression, so the panel
        ' is hidden in consultation or for a generic measure.
        If _ModeSaisie = eModeSaisie.Consultation OrElse Me.rad_Generique.Checked Then
            Me.ongr_Champs.Visible = False
            Me.Width = _FormWidth - Me.ongr_Champs.Width
        Else
            Me.ongr_Champs.Visible = True
            Me.Width = _FormWidth
        End If

        ' Consultation: no OK button and every group disabled, so OnClosing can only end with
        ' Abort.
        If _ModeSaisie = eModeSaisie.Consultation Then

            Me.btn_OK.Visible = False

            Me.txt_Code.ReadOnly = True
            Me.lbl_Prefixe_Code.Visible = False
            ' The prefix label is hidden, so the code box is stretched to line up with the long
            ' name box.
            Me.txt_Code.Width = Me.txt_LongName.Width - 19
            Me.txt_Code.BoxWidth = Me.txt_LongName.BoxWidth

            Me.txt_GroupName.RbtnEnabled = False

            ' Only the nature that applies stays visible, and the style combo only for a typed
            ' measure.
            Me.rad_Generique.Visible = Me.rad_Generique.Checked
            Me.rad_Typee.Visible = Me.rad_Typee.Checked
            Me.cbo_Style.Visible = Me.rad_Typee.Checked

            Me.grp_Nature.Enabled = False
            Me.grp_Cube.Enabled = False
            Me.grp_Liste.Enabled = False

        ElseIf _ModeSaisie = eModeSaisie.Creation Then

            Me.txt_Code.ReadOnly = False
            Me.rad_Generique.Visible = True
            Me.rad_Typee.Visible = True
            Me.cbo_Style.Visible = True
            Me.rad_Generique.Enabled = True
            Me.rad_Typee.Enabled = True

        Else

            Me.lbl_Prefixe_Code.Visible = False

            Me.txt_Code.ReadOnly = True
            Me.txt_Code.Width = Me.txt_LongName.Width - 19
            Me.txt_Code.BoxWidth = Me.txt_LongName.BoxWidth

            Me.rad_Generique.Visible = Me.rad_Generique.Checked
            Me.rad_Typee.Visible = Me.rad_Typee.Checked
            Me.cbo_Style.Visible = Me.rad_Typee.Checked

            Me.rad_Generique.Enabled = False
            Me.rad_Typee.Enabled = False

        End If

        If Me.rad_Typee.Checked Then

            ' Prefix text shown in front of the code for a typed measure.
            Me.lbl_Prefixe_Code.Text = "mesure_typ_spe_"
            Me.chk_Confidentiel.Visible = True
            Me.cbo_Style.Enabled = True
            Me.lbl_Cube_DecimalDigits.Visible = True
            Me.upd_Cube_DecimalDigits.Visible = True
            Me.rad_ColorNormal.Visible = True
            Me.rad_ColorInverted.Visible = True
            Me.rad_NoColor.Visible = True
            Me.grp_Liste.Visible = True

        Else

            ' A generic measure has no confidentiality, style, cube format or list settings, so
            ' those controls are hidden. Formulaire_Saisie_Enregistrer writes fixed values for
            ' them.
            Me.lbl_Prefixe_Code.Text = "mesure_gen_spe_"
            Me.chk_Confidentiel.Visible = False
            Me.cbo_Style.Enabled = False
            Me.lbl_Cube_DecimalDigits.Visible = False
            Me.upd_Cube_DecimalDigits.Visible = False
            Me.rad_ColorNormal.Visible = False
            Me.rad_ColorInverted.Visible = False
            Me.rad_NoColor.Visible = False
            Me.grp_Liste.Visible = False

        End If

        ' Cube display options are editable only while the measure is available in cubes.
        If Me.chk_CubeEnabled.Checked Then
            Me.lbl_Cube_DecimalDigits.Enabled = True
            Me.upd_Cube_DecimalDigits.Enabled = True
            Me.rad_ColorInverted.Enabled = True
            Me.rad_ColorNormal.Enabled = True
            Me.rad_NoColor.Enabled = True
        Else
            Me.lbl_Cube_DecimalDigits.Enabled = False
            Me.upd_Cube_DecimalDigits.Enabled = False
            Me.rad_ColorInverted.Enabled = False
            Me.rad_ColorNormal.Enabled = False
            Me.rad_NoColor.Enabled = False
        End If

        ' List display options are editable only while the measure is available in lists.
        If Me.chk_Listes.Checked Then
            Me.lbl_List_DecimalDigits.Enabled = True
            Me.upd_List_DecimalDigits.Enabled = True
            Me.chk_List_SumVisible.Enabled = True
            Me.txt_List_Width.Enabled = True
        Else
            Me.lbl_List_DecimalDigits.Enabled = False
            Me.upd_List_DecimalDigits.Enabled = False
            Me.chk_List_SumVisible.Enabled = False
            Me.txt_List_Width.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Ids are the numeric enum values ("d" format) stored in an Int32 column, so SelectedValue can
    ''' be compared with CInt of the enum and cast back to eCubeStyleMesure. It must run only once
    ''' per form, because adding the same column names twice throws. A new style needs its own row
    ''' here.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Styles()

        Dim l_rowStyle As DataRow

        _dt_Style.Columns.Add("Id", System.Type.GetType("System.Int32"))
        _dt_Style.Columns.Add("Libelle", System.Type.GetType("System.String"))

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_montant, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0165", "Montant")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_quantite, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0909", "Quantité")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_poids_kg, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#1007", "Poids (en Kg)")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_poids_tonnes, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0910", "Poids (en Tonnes)")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_surface, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0911", "Surface")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_grammage, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0923", "Grammage")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_pourcentage, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0551", "Pourcentage")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_heures, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0413", "Heures")
        _dt_Style.Rows.Add(l_rowStyle)

        l_rowStyle = _dt_Style.NewRow
        l_rowStyle.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_jours, "d")
        l_rowStyle.Item("Libelle") = [Global].g_Local.GetText("_#0792", "Jours")
        _dt_Style.Rows.Add(l_rowStyle)

        ' DataSource is assigned before ValueMember and DisplayMember name its columns.
        Me.cbo_Style.DataSource = _dt_Style
        Me.cbo_Style.ValueMember = "Id"
        Me.cbo_Style.DisplayMember = "Libelle"

    End Sub

    ''' <summary>
    ''' Fills the two drag sources for the expression box: measures with aggregated expressions, and
    ''' the columns of the cube table. The tab title includes the table name through the %1
    ''' placeholder.
    ''' </summary>
    Private Sub Formulaire_Charger_Liste_Mesures()

        Dim l_Liste_Mesures As ArrayList

        ' Lister les MESURES 

        Me.ong_Mesures.Text = [Global].g_Local.GetText("_#1239", "Mesures")

        l_Liste_Mesures = _App_cube.Get_Liste_Mesures_Expressions_Agregees
        Me.lis_Mesures.Items.AddRange(l_Liste_Mesures.ToArray)

        ' Lister les COLONNES DE LA TABLES 

        Me.ong_Colonnes.Text = [Global].g_Local.GetText("_#0866", "Table %1", _App_cube.NomTableCube)

        ' The same local variable is reused for the column list.
        l_Liste_Mesures = _App_cube.Get_ColumnList_TableCube
        Me.lis_Colonnes.Items.AddRange(l_Liste_Mesures.ToArray)

    End Sub

    ''' <summary>
    ''' Copies the row into the controls. This runs before _FormulaireCharge is set, so the
    ''' CheckedChanged and SelectedIndexChanged events it raises do nothing.
    ''' </summary>
    Private Sub Formulaire_Saisie_Charger()

        With _RowMesure

            ' Charger la base de la mesure agrégée
            If _ModeSaisie = eModeSaisie.Creation Then
                Me.txt_Code.BoxText = .FieldCode
            Else
                Me.txt_Code.BoxText = .FieldName
            End If
            Me.txt_LongName.BoxText = .LongName
            _NomColonne_Origine = Me.txt_LongName.BoxText
            _NomColonne_Efface = ""
            Me.txt_ShortName.BoxText = .ShortName

            ' Charger le groupe de la mesure
            _GroupName = .GroupName
            Me.txt_GroupName.BoxText = .GroupPath

            ' Records the loaded nature first, so a later radio change is compared against it.
            _Nature_Actuelle_Generique = .Generic
            If .Generic Then
                Me.rad_Generique.Checked = True

                Me.chk_Confidentiel.Checked = False

                ' Neutral values go into the hidden typed-only controls. They are never written
                ' back for a generic measure.
                Me.cbo_Style.SelectedValue = CInt(eCubeStyleMesure.mesure_montant)
                Me.upd_Cube_DecimalDigits.Value = 0
                Me.upd_List_DecimalDigits.Value = 0

            Else
                Me.rad_Typee.Checked = True

                Me.chk_Confidentiel.Checked = .Confidentiel


                Me.cbo_Style.SelectedValue = .id_Style

                ' -1 is what Formulaire_Saisie_Enregistrer stores when the cube display is off or
                ' the measure is generic. Here it means the style defaults should be used, and
                ' those defaults also replace the list decimal count.
                If .Cube_DecimalDigits = -1 Then
                    Formulaire_Changer_Style()
                Else
                    Me.upd_Cube_DecimalDigits.Value = .Cube_DecimalDigits
                    Me.upd_List_DecimalDigits.Value = .List_DecimalDigits
                End If
            End If
            Me.txt_Expression.Text = .Expression

            Me.chk_CubeEnabled.Checked = .Cube_Field

            Me.chk_Listes.Checked = .List_Field

            ' Gestion de La COLORISATION
            Select Case .Colorization
                Case 0 : Me.rad_NoColor.Checked = True
                Case -1 : Me.rad_ColorInverted.Checked = True
                Case 1 : Me.rad_ColorNormal.Checked = True
            End Select
            Me.chk_List_SumVisible.Checked = .List_SumVisible
            Me.txt_List_Width.BoxText = .List_Width

        End With

    End Sub

    ''' <summary>
    ''' Returns False after showing a message, leaving the dialog open. Returns True after writing
    ''' to the row. It works in three phases: mode-specific checks (code in creation; in
    ''' modification an empty long name is a deletion request), common checks that deletion skips,
    ''' and the write-back.
    ''' </summary>
    Public Function Formulaire_Saisie_Enregistrer() As Boolean

        Dim l_Titre As String = "", l_Msg As String = ""
        Dim l_Nom_Existant As String = ""
        Dim l_MesureCalculee As String = "", l_Titre_Supprimer As String = ""
        Dim l_Suppression As Boolean = False

        With _RowMesure

            If _ModeSaisie = eModeSaisie.Creation Then

                l_Titre = [Global].g_Local.GetText("_#1274", "Création d'une mesure")

                ' The code is normalised and lower-cased and written back into the box, so the
                ' user sees the form that will be stored and the checks below test that form.
                Me.txt_Code.BoxText = StringTools.Transformer_en_Code(Me.txt_Code.Text).ToLower

                If String.IsNullOrEmpty(Me.txt_Code.BoxText) Then
                    Me.txt_Code.Focus()
                    l_Msg = [Global].g_Local.GetText("_#1275", "Le code de la mesure doit être renseigné.")
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

                If _dt_MesuAgre.ExistsFieldCode(Me.txt_Code.BoxText) Then
                    Me.txt_Code.Focus()
                    l_Msg = [Global].g_Local.GetText("_#1276", "Une mesure agrégée avec ce code existe déjà.")
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

            Else

                ' An empty long name in modification mode, usually produced by the long name box's
                ' delete button, asks for the measure to be deleted.
                If String.IsNullOrEmpty(Me.txt_LongName.BoxText) Then

                    l_Suppression = True

                    l_Titre = [Global].g_Local.GetText("_#1277", "Suppression d'une mesure")

                    ' Returns the name of a calculated measure that uses this one as an operand,
                    ' or Nothing when there is none. Such a measure blocks the deletion.
                    l_MesureCalculee = _App_cube.Mesure_Chercher_Operande(_RowMesure.FieldName)
                    If Not l_MesureCalculee Is Nothing Then

                        l_Msg = [Global].g_Local.GetText("_#1255", "Cette mesure est utilisée comme opérande de la mesure calculée '%1'.", l_MesureCalculee) & _
                                vbCrLf & [Global].g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
                        MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                        ' The erased name is restored so the dialog stays consistent after the
                        ' refusal.
                        If String.IsNullOrEmpty(_NomColonne_Efface) Then
                            Me.txt_LongName.BoxText = _NomColonne_Origine
                        Else
                            Me.txt_LongName.BoxText = _NomColonne_Efface
                        End If
                        Return False


                    End If

                    l_Msg = [Global].g_Local.GetText("_#1278", "Cette mesure agrégée va être supprimée.") & vbCrLf & [Global].g_Local.GetText("_#0044", "Confirmez-vous ?")
                    ' Only an explicit No cancels. On Yes the row is still written below, with an
                    ' empty long name, and the dialog returns OK.
                    If MsgBox(l_Msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, l_Titre) = MsgBoxResult.No Then
                        If String.IsNullOrEmpty(_NomColonne_Efface) Then
                            Me.txt_LongName.BoxText = _NomColonne_Origine
                        Else
                            Me.txt_LongName.BoxText = _NomColonne_Efface
                        End If
                        Return False
                    End If

                Else

                    l_Titre = [Global].g_Local.GetText("_#1279", "Sauvegarde d'une mesure")

                End If

            End If

            ' ---------------
            ' Controle de l'unicité en phase SAISIE/MODIFICATION des données
            ' ---------------
            If l_Suppression = False Then

                ' Checks that apply to a save only, never to a deletion.
                If String.IsNullOrEmpty(Me.txt_LongName.BoxText) Then
                    Me.txt_LongName.Focus()
                    l_Msg = [Global].g_Local.GetText("_#1280", "Le nom de la mesure doit être renseigné.")
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

                ' An empty short name defaults to the long name.
                If String.IsNullOrEmpty(Me.txt_ShortName.BoxText) Then
                    Me.txt_ShortName.BoxText = Me.txt_LongName.BoxText
                End If

                ' Seeded with the row's own FieldName before the duplicate checks. Whatever value
                ' it holds after a failed check is shown as %1 in the message.
                l_Nom_Existant = _RowMesure.FieldName
                If _App_cube.Controle_Doublon_LongName(Me.txt_LongName.BoxText, l_Nom_Existant) = False Then
                    Me.txt_LongName.Focus()
                    l_Msg = [Global].g_Local.GetText("_#1281", "Le nom de cette mesure existe déjà (%1).", l_Nom_Existant)
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

                If _App_cube.Controle_Doublon_ShortName(Me.txt_ShortName.BoxText, l_Nom_Existant) = False Then
                    Me.txt_ShortName.Focus()
                    l_Msg = [Global].g_Local.GetText("_#1282", "Le nom court de cette mesure existe déjà (%1).", l_Nom_Existant)
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

                ' The expression box has no focus call, so the user must locate it from the
                ' message.
                If String.IsNullOrEmpty(Me.txt_Expression.Text) Then
                    l_Msg = [Global].g_Local.GetText("_#1283", "L'expression doit être renseignée.")
                    MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                    Return False
                End If

                ' A generic measure without mesure_cube is only a warning the user may accept; a
                ' typed measure containing it is refused. Contains is case-sensitive.
                If Me.rad_Generique.Checked Then
                    If Not Me.txt_Expression.Text.Contains("mesure_cube") Then
                        l_Msg = [Global].g_Local.GetText("_#1284", "En règle générale, une mesure générique contient la variable [mesure_cube] dans son expression.")
                        l_Msg &= vbCrLf & [Global].g_Local.GetText("_#1285", "Souhaitez-vous malgré cela valider cette mesure ?")
                        If MsgBox(l_Msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, l_Titre) = MsgBoxResult.No Then Return False
                    End If
                Else
                    If Me.txt_Expression.Text.Contains("mesure_cube") Then
                        l_Msg = [Global].g_Local.GetText("_#1286", "Une mesure typée ne doit pas contenir la variable [mesure_cube] dans son expression.")
                        MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
                        Return False
                    End If
                End If

            End If

            ' Sauvegarder la base de la mesure agrégée
            If _ModeSaisie = eModeSaisie.Creation Then
                ' FieldCode, the derived field name and the nature are written only at creation,
                ' which is why the code and nature are locked in the other modes.
                .FieldCode = Me.txt_Code.BoxText
                .SetFieldName_Mesure_Agregee()
                .Generic = Me.rad_Generique.Checked
            End If
            .LongName = Me.txt_LongName.BoxText
            .ShortName = Me.txt_ShortName.BoxText

            ' Sauvegarder le GROUPE de la mesure

            .GroupName = _GroupName
            ' The stored path is recomputed from the group name rather than taken from the text
            ' box.
            .GroupPath = _App_cube.Get_Chemin_Groupe("", _GroupName)

            .Expression = Me.txt_Expression.Text

            .Cube_Field = Me.chk_CubeEnabled.Checked

            If Me.rad_Typee.Checked Then

                ' SelectedValue holds the Int32 Id from _dt_Style, that is the numeric value of
                ' eCubeStyleMesure.
                .id_Style = Me.cbo_Style.SelectedValue
                .Confidentiel = Me.chk_Confidentiel.Checked

                If Me.chk_CubeEnabled.Checked Then
                    ' The NumericUpDown value is a Decimal, so it is converted to Int16 for the
                    ' row.
                    .Cube_DecimalDigits = Convert.ToInt16(Me.upd_Cube_DecimalDigits.Value)
                    If Me.rad_ColorNormal.Checked Then
                        .Colorization = 1
                    ElseIf Me.rad_ColorInverted.Checked Then
                        .Colorization = -1
                    Else
                        .Colorization = 0
                    End If
                Else
                    ' Cube display off: -1 decimals (reloaded as "use style defaults") and normal
                    ' colorization are stored.
                    .Cube_DecimalDigits = -1
                    .Colorization = 1
                End If

                .List_Field = Me.chk_Listes.Checked

                If Me.chk_Listes.Checked Then
                    .List_DecimalDigits = Me.upd_List_DecimalDigits.Value
                    .List_SumVisible = Me.chk_List_SumVisible.Checked
                    ' Val reads leading digits and ignores the rest, so "120" gives 120, "12x"
                    ' gives 12 and "abc" gives 0.
                    .List_Width = Val(Me.txt_List_Width.BoxText)
                Else
                    .List_DecimalDigits = 0
                    .List_SumVisible = False
                    ' Default values stored when the measure is not shown in lists.
                    .List_Width = 75
                End If

            Else

                ' Generic measures always store the same fixed display settings, whatever the
                ' hidden controls contain.
                .Confidentiel = False
                .id_Style = eCubeStyleMesure.mesure_montant
                .Cube_DecimalDigits = -1
                .Colorization = 1
                .List_Field = False
                .List_DecimalDigits = 0
                .List_SumVisible = False
                .List_Width = 75

            End If

        End With

        _SaisieEnregistree = True

        Return True

    End Function

    ''' <summary>
    ''' Builds StartupPath\ + name + current language + extension; for the help button and language
    ''' L that is SQL_Help_L.txt. When that file is missing it falls back to the "fr" file. A
    ''' failure to start the file is ignored, and nothing happens when neither file exists.
    ''' </summary>
    Private Sub Formulaire_Ouvrir_Doc(ByVal p_Fichier As String, ByVal p_Extension As String)

        Dim l_Chemin As String

        l_Chemin = Application.StartupPath & "\" & p_Fichier & [Global].g_Local.Language & p_Extension

        If My.Computer.FileSystem.FileExists(l_Chemin) Then

            Try
                Process.Start(l_Chemin)
            Catch
            End Try

        Else

            l_Chemin = Application.StartupPath & "\" & p_Fichier & "fr" & p_Extension

            If My.Computer.FileSystem.FileExists(l_Chemin) Then

                Try
                    Process.Start(l_Chemin)
                Catch
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Only marks the deletion request: the name is remembered for a later restore and cleared. The
    ''' deletion itself is decided in Formulaire_Saisie_Enregistrer when OK is pressed.
    ''' </summary>
    Private Sub Action_Supprimer_Colonne()

        _NomColonne_Efface = Me.txt_LongName.BoxText
        Me.txt_LongName.BoxText = ""

    End Sub

    ''' <summary>
    ''' Opens the group picker pre-set with the current nature and group. Its result is taken only
    ''' on OK with a non-empty group name, and the picker is disposed in both cases.
    ''' </summary>
    Private Sub Action_Ouvrir_Fenetre_Groupe()

        Dim ofrm As New frmCubeMajAvanceGroupe

        ofrm.Picker_Generique = Me.rad_Generique.Checked
        ofrm.Picker_GroupName = _GroupName
        ofrm.Formulaire_Configurer(_oBag, _App_cube, True)

        If ofrm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If Not String.IsNullOrEmpty(ofrm.Picker_GroupName) Then
                _GroupName = ofrm.Picker_GroupName
                txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
            End If
        End If
        ofrm.Dispose()

    End Sub

    ''' <summary>
    ''' Both buttons run the same cube fill with the typed expression. p_DemandeRequete only chooses
    ''' the feedback: the syntax button reports success or the exception message, while the
    ''' show-request button displays the interpreted expression and LastRequest even when the fill
    ''' failed.
    ''' </summary>
    Private Sub Action_Tester_Syntaxe(ByVal p_DemandeRequete As eDemandeRequeteSQL)

        Dim l_Titre As String
        Dim l_Msg As String = ""
        Dim l_SQLTest As String = ""
        Dim l_LastRequest As String = ""
        Dim l_Separateur As String
        Dim l_Err As Exception

        l_Titre = [Global].g_Local.GetText("_#0867", "Test de syntaxe SQL.")
        ' Separator made of 70 dashes followed by a line break, between the two parts of the
        ' request message.
        l_Separateur = StrDup(70, "-") & vbCrLf

        Cursor.Current = Cursors.WaitCursor

        ' These assignments overwrite settings of the cube object shared with the caller, so they
        ' persist after the dialog closes.
        With _App_cube

            ' ---------------
            ' Vidage des variables standard du CUBE
            ' ---------------
            .ListeCat = New System.Collections.ArrayList
            .ListeCatFilter = New System.Collections.ArrayList
            .ListeMesures = New System.Collections.Hashtable
            .NomMesureDefaut = _App_cube.Info.Def_Measure_FieldName
            .NomChampAxeTemporel = _App_cube.Info.Def_Time_FieldName
            .ChargerAxeTemporel = False
            .Exercice_Mois = 0

            ' The cube query is limited to a single measure, keyed mes00, naming this row's
            ' FieldName; ExpressionTestMesure then supplies its expression.
            .ListeMesures.Add("mes00", _RowMesure.FieldName)

            .ExpressionTestMesure = Me.txt_Expression.Text

            ' ---------------
            ' Test de COMPLILATION DU SQL
            ' ---------------
            Try
                ' The request type passed is always the summing one, whichever button was pressed.
                .Fill_Cube(Nothing, eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube)

                Cursor.Current = Cursors.Default

                If p_DemandeRequete = eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube Then
                    l_Msg = [Global].g_Local.GetText("_#0767", "Syntaxe correcte.")
                    MsgBox(l_Msg, MsgBoxStyle.Information, l_Titre)
                End If

            Catch l_Err
                Cursor.Current = Cursors.Default
                If p_DemandeRequete = eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube Then
                    l_SQLTest = l_Err.Message
                    l_Msg = [Global].g_Local.GetText("_#0768", "Syntaxe incorrecte.")
                    MsgBox(l_Msg & vbCrLf & vbCrLf & l_SQLTest, MsgBoxStyle.Critical, l_Titre)
                End If
            End Try

            ' ---------------
            ' CONSTRUCTION du message d'information SQL
            ' ---------------
            If p_DemandeRequete = eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete Then

                ' Read after the fill, whether it succeeded or threw.
                l_LastRequest = .LastRequest

                l_Msg = [Global].g_Local.GetText("_#1287", "SQL Interprété") & " :" & vbCrLf
                l_Msg = l_Msg & .Debug_Remplacer_MotsCles_SQL(Me.txt_Expression.Text)
                l_Msg = l_Msg & vbCrLf & l_Separateur & [Global].g_Local.GetText("_#0868", "Requête SQL") & " :" & vbCrLf
                l_Msg = l_Msg & l_LastRequest

                MsgBox(l_Msg, MsgBoxStyle.Information, l_Titre)

            End If

        End With

        ' Brings the form back to the front after the message boxes.
        BringToFront()

    End Sub

    ''' <summary>
    ''' Inserts text at the caret and adds a trailing space unless the text ends with a line break.
    ''' Example: "a+b" with the caret at 2 and "x" inserted gives "a+x b", with the caret moved to
    ''' 4. Any selected text is kept, because only SelectionStart is used.
    ''' </summary>
    Private Sub Action_Inserer_Texte(ByRef p_TextBox As TextBox, _
                                     ByVal p_Texte As String)

        Dim l_Partie_gauche As String, l_partie_droite As String
        Dim l_Texte As String

        If p_Texte.EndsWith(vbCrLf) Then
            l_Texte = p_Texte
        Else
            l_Texte = p_Texte & " "
        End If

        l_Partie_gauche = p_TextBox.Text.Substring(0, p_TextBox.SelectionStart)
        l_partie_droite = p_TextBox.Text.Substring(p_TextBox.SelectionStart)

        With p_TextBox
            .Text = l_Partie_gauche & l_Texte & l_partie_droite
            .SelectionStart = l_Partie_gauche.Length + l_Texte.Length
            .SelectionLength = 0
            .ScrollToCaret()
            .Focus()
        End With

    End Sub

#End Region

#Region "Gestion des événements de la fenetres"

#Region "Textbox"

    ''' <summary>
    ''' The second right button of the long name box starts a deletion request.
    ''' </summary>
    Private Sub txt_LongName_RightButton2Click() Handles txt_LongName.RightButton2Click
        Action_Supprimer_Colonne()
    End Sub

    Private Sub txt_ShortName_RightButton2Click() Handles txt_ShortName.RightButton2Click
        txt_ShortName.BoxText = ""
    End Sub

    ''' <summary>
    ''' On entering an empty short name box, it is pre-filled with the long name.
    ''' </summary>
    Private Sub txt_ShortName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ShortName.Enter
        If String.IsNullOrEmpty(Me.txt_ShortName.BoxText) Then Me.txt_ShortName.BoxText = Me.txt_LongName.BoxText
    End Sub

    Private Sub txt_GroupName_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_GroupName.RightButtonClick
        Action_Ouvrir_Fenetre_Groupe()
    End Sub

#End Region

    ''' <summary>
    ''' Each switch raises this handler twice, once per radio. Formulaire_Changer_Nature ignores the
    ''' call where the nature has not changed yet.
    ''' </summary>
    Private Sub rad_Nature_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_Generique.CheckedChanged, rad_Typee.CheckedChanged
        If _FormulaireCharge Then
            Formulaire_Changer_Nature()
            ' Switching to typed loads the style's default decimals into the visible counters.
            If Me.rad_Typee.Checked Then Formulaire_Changer_Style()
            Formulaire_Agencer()
        End If
    End Sub

    Private Sub chk_CubeListes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_CubeEnabled.CheckedChanged, chk_Listes.CheckedChanged
        If _FormulaireCharge Then
            Formulaire_Agencer()
        End If
    End Sub

    ''' <summary>
    ''' Changing the style resets both decimal counts to its defaults, overwriting values the user
    ''' entered.
    ''' </summary>
    Private Sub cbo_Style_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Style.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Changer_Style()
            Formulaire_Agencer()
        End If
    End Sub

#Region "DRAG AND DROP"

    ''' <summary>
    ''' A single left click on a selected item starts the drag; the item selected at mouse-down is
    ''' the one dragged.
    ''' </summary>
    Private Sub lis_mesures_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lis_Mesures.MouseDown
        If Not lis_Mesures.SelectedItem Is Nothing Then
            _DragObjectName = "lis_mesures"
            If e.Button = MouseButtons.Left And e.Clicks = 1 Then
                lis_Mesures.DoDragDrop(lis_Mesures.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub lis_colonnes_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lis_Colonnes.MouseDown
        If Not lis_Colonnes.SelectedItem Is Nothing Then
            _DragObjectName = "lis_colonnes"
            If e.Button = MouseButtons.Left And e.Clicks = 1 Then
                lis_Colonnes.DoDragDrop(lis_Colonnes.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dropped text goes in at the text box caret, not at the mouse position.
    ''' </summary>
    Private Sub txt_Expression_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Expression.DragDrop
        Action_Inserer_Texte(Me.txt_Expression, e.Data.GetData(DataFormats.Text).ToString)
    End Sub

    ''' <summary>
    ''' Only text is accepted, and always as Copy, so the source lists keep their items.
    ''' </summary>
    Private Sub txt_Expression_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_Expression.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Saving happens in OnClosing, so closing with this flag set is what triggers validation.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub btn_TesterSyntaxe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterSyntaxe.Click
        Action_Tester_Syntaxe(eDemandeRequeteSQL.RequeteCube_SommerMesureTrouveeRequisCube)
    End Sub

    Private Sub btn_AfficherRequete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AfficherRequete.Click
        Action_Tester_Syntaxe(eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete)
    End Sub

    ''' <summary>
    ''' Opens the SQL help text file in the current language, or in French when that file is
    ''' missing.
    ''' </summary>
    Private Sub btn_Aide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Aide.Click
        Formulaire_Ouvrir_Doc("SQL_Help_", ".txt")
    End Sub

#End Region

End Class
