' Edits one calculated measure of a cube in a modal dialog. The caller sets RowMesure (and
' IndexCol for non-standard measures), calls Formulaire_Configurer, then shows the form.
' Configuration fills the style and operation combos and the two operand lists from the cube
' layer, copies the row into the controls and lays them out for consultation, creation or
' modification mode. While the form is open, nature, style and operation changes re-run the
' layout, and operands come from the lists by button, double-click or drag and drop. Closing
' through OK validates the input and writes it back into the same row; any other close yields
' DialogResult.Abort.
#Region " Imports "

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports VSDoc

#End Region

Public Class frmCubeMajAvanceMesucalc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Context handed over by Formulaire_Configurer. _oBag is only passed on to the group picker;
    ''' _App_cube supplies the measure list, duplicate checks, default decimals and group paths.
    ''' </summary>
    Private _oBag As StorageArea.claBag
    Private _App_cube As AppLayer.claAppCubeAbstract
    Private _TypeCube As StorageArea.eTypeCube
    ''' <summary>
    ''' Column number shown in txt_Index for non-standard measures. It must be set through IndexCol
    ''' before Formulaire_Configurer, which reads it.
    ''' </summary>
    Private _IndexCol As Integer = 0

    ' Mesure traitée
    '
    Private _RowMesure As StorageArea.dsMesureConfig.dtMesureRow
    ''' <summary>
    ''' The row is edited in place: Formulaire_Saisie_Charger reads it and
    ''' Formulaire_Saisie_Enregistrer writes the entered values straight into it, so it must be set
    ''' before Formulaire_Configurer.
    ''' </summary>
    Public Property RowMesure() As StorageArea.dsMesureConfig.dtMesureRow
        Set(ByVal value As StorageArea.dsMesureConfig.dtMesureRow)
            _RowMesure = value
        End Set
        Get
            Return _RowMesure
        End Get
    End Property
    Public Property IndexCol() As Integer
        Set(ByVal Value As Integer)
            _IndexCol = Value
        End Set
        Get
            Return _IndexCol
        End Get
    End Property

    ' Member détaillant l'état et la position des chps de la mesure
    '
    Private _NomColonne_Origine As String           ' mémorisation du nom de colonne au départ pour gestion des abandons
    Private _NomColonne_Efface As String            ' mémorisation du nom de colonne effacé pour gestion des abandons
    Private _Nature_Actuelle_Generique As Boolean   ' mémorisation de la nature calculée dans le formulaire au chargement ou changement

    ''' <summary>
    ''' Group key of the measure. txt_GroupName shows only the path derived from it through
    ''' Get_Chemin_Groupe, and the key is what gets saved.
    ''' </summary>
    Private _GroupName As String

    ' retour pour informer le formulaire appelant
    '
    Private _SaisieEnregistree As Boolean = False

    ''' <summary>
    ''' Consultation, Creation or any other value (modification). It drives visibility in
    ''' Formulaire_Agencer and decides whether a blank long name can mean deletion in the save.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie

    ' datatables de chargement des combos
    '
    Private _dt_Style As New DataTable
    ''' <summary>
    ''' Each table is filled once. A second Formulaire_Configurer call would add the Id and Libelle
    ''' columns again, which DataTable rejects with an exception.
    ''' </summary>
    Private _dt_Operation As New DataTable

    ''' <summary>
    ''' Records which list a drag started from.
    ''' </summary>
    Private _DragObjectName As String = ""
    ''' <summary>
    ''' Operand box that a double-click in the typed list fills: 0 for A, 1 for B. It starts at B
    ''' until operand A is clicked.
    ''' </summary>
    Private _Text_Clic As Integer = 1 
    ''' <summary>
    ''' Stays False until Formulaire_Configurer ends, so the change handlers ignore events raised
    ''' while the combos are bound and the controls filled.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    
    ' Variables de sortie de formulaire
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Set by Escape and Annuler. OnClosing only looks at _Btn_OK_clic, so any close other than OK
    ''' gives Abort.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False

#Region " EVENEMENTS "

    ''' <summary>
    ''' Formulaire_Initialiser does nothing; real setup waits for Formulaire_Configurer, which needs
    ''' the cube context.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '
        Me.Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Escape closes the dialog as a cancel; no other key is handled here.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Validation runs here rather than in the OK handler. With OK, a failed save (validation error
    ''' or refused deletion) cancels the close and clears the flag, so a later Escape or Annuler
    ''' closes with Abort.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If _Btn_OK_clic Then
            If Me.Formulaire_Saisie_Enregistrer() Then
                ' _SaisieEnregistree is set at the end of a successful save, so a True return
                ' leads to OK here.
                Me.DialogResult = IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Abort)
            Else
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        Else
            ' Any close not started by OK ends here with Abort, and the row is left as it was
            ' loaded.
            Me.DialogResult = DialogResult.Abort
        End If

    End Sub

#End Region

#Region " INIT "

    ''' <summary>
    ''' Labels come from g_Local.GetText, keyed by code with the French text alongside.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#1288", "Configuration d'une mesure calculée")
        grp_Nature.Text = g_Local.GetText("_#1268", "Nature de la mesure")
        grp_Cube.Text = g_Local.GetText("_#0996", "Cubes")
        grp_Formule.Text = g_Local.GetText("_#0921", "Formule de calcul")
        txt_Code.LabelText = g_Local.GetText("_#1270", "Nom de la variable")
        txt_Index.LabelText = g_Local.GetText("_#0998", "Numéro de la colonne")
        txt_LongName.LabelText = g_Local.GetText("_#0908", "Nom de la colonne")
        txt_ShortName.LabelText = g_Local.GetText("_#0999", "Nom court")
        txt_GroupName.LabelText = g_Local.GetText("_#0016", "Groupe")
        chk_Confidentiel.Text = g_Local.GetText("_#1352", "Confidentiel")

        rad_Typee.Text = g_Local.GetText("_#1271", "Typée") & " :"
        rad_Generique.Text = g_Local.GetText("_#1272", "Générique utilisant la mesure par défaut")

        lbl_Cube_DecimalDigits.Text = g_Local.GetText("_#0425", "Nombre de décimales")
        rad_NoColor.Text = g_Local.GetText("_#0901", "Sans colorisation")
        rad_ColorNormal.Text = g_Local.GetText("_#0902", "Colorisation normale (valeurs négatives en ROUGE, positives en VERT)")
        rad_ColorInverted.Text = g_Local.GetText("_#0903", "Colorisation inversée (valeurs négatives en VERT, positives en ROUGE)")

        txt_OperA.LabelText = g_Local.GetText("_#0916", "Opérande A")
        txt_OperB.LabelText = g_Local.GetText("_#0917", "Opérande B")
        cbo_Operation.LabelText = g_Local.GetText("_#0918", "Opération")
        txt_Complement.LabelText = g_Local.GetText("_#0919", "Complément")
        lbl_Colonnes.Text = g_Local.GetText("_#1289", "Opérandes")

        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

    End Sub

    ''' <summary>
    ''' Left empty; all setup needs the cube context and is done by Formulaire_Configurer.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Order matters. Both combos must be bound before Formulaire_Saisie_Charger sets their
    ''' SelectedValue. Layout runs after the row is loaded because it reads the checked nature and
    ''' the chosen operation. p_AppCube is only read. The function always returns True, and a null
    ''' RowMesure would fail inside Formulaire_Saisie_Charger.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As StorageArea.claBag, ByRef p_AppCube As AppLayer.claAppCubeAbstract, ByVal p_ModeSaisie As eModeSaisie) As Boolean

        _oBag = p_oBag

        _ModeSaisie = p_ModeSaisie

        _App_cube = p_AppCube
        _TypeCube = p_AppCube.Info.TypeCube

        ' Localisation
        '
        Me.Formulaire_Localiser()

        ' Chargement des listes
        '
        Me.Formulaire_Charger_Combo_Styles()
        Me.Formulaire_Charger_Combo_Operateurs()
        Me.Formulaire_Charger_Liste_Mesures()

        ' Chargement de la mesure
        '
        Me.Formulaire_Saisie_Charger()

        ' Complément propriétés en fonction de mesure ou dimension
        '
        grp_Proprietes.Text = g_Local.GetText("_#0920", "Propriétés de la mesure calculée")
        ' Standard measures get the localized Standard word, upper-cased, appended to the
        ' properties group title.
        If _RowMesure.Standard Then
            Dim oGrp As GroupBox = grp_Proprietes
            oGrp.Text &= " " & g_Local.GetText("_#1256", "Standard").ToUpper
        End If

        ' Agencement du formulaire
        '
        Me.Formulaire_Agencer()

        ' Focus sur le bouton Annuler pour ne pas défaire sélection utilisateur
        '
        btn_Annuler.Select()

        ' Only from here on do the nature, style and operation handlers react.
        _FormulaireCharge = True

        Return True

    End Function

    ''' <summary>
    ''' Layout runs in three passes. The mode decides which editing controls exist, the nature
    ''' decides the style block and which operand list shows, and the operation label decides
    ''' whether operand B is offered. It is rerun on every nature, style or operation change.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        Dim operateur As String

        ' Read before any change; the operand B test at the end uses this label.
        operateur = _
            cbo_Operation.SelectedDisplayMember

        ' MODE CONSULTATION
        '
        If _ModeSaisie = eModeSaisie.Consultation Then
            btn_OK.Visible = False
            btn_OperA.Visible = False
            btn_OperB.Visible = False
            lis_Mesures_Gen.Visible = False
            lis_Mesures_Typ.Visible = False
            ' Both operand lists are hidden, and the form is narrowed by the width of
            ' lis_Mesures_Gen.
            Me.Width -= lis_Mesures_Gen.Width
            grp_Nature.Enabled = False
            grp_Cube.Enabled = False
            grp_Formule.Enabled = False

            txt_Code.Visible = True
            txt_Index.Visible = False
            txt_GroupName.RbtnEnabled = False
            ' Only the nature the measure actually has stays visible, so a read-only view shows a
            ' single radio.
            rad_Generique.Visible = rad_Generique.Checked
            rad_Typee.Visible = rad_Typee.Checked

            cbo_Style.Visible = rad_Typee.Checked
        Else
            ' MODE MAJ
            '
            If _ModeSaisie = eModeSaisie.Creation Then
                ' In creation the user may pick either nature. In modification (the Else branch),
                ' only the current nature stays shown and both radios are locked, so Generic
                ' cannot be changed from this form after creation.
                txt_Code.Visible = False
                txt_Index.Visible = True
                txt_GroupName.RbtnEnabled = True

                rad_Generique.Visible = True
                rad_Typee.Visible = True
                cbo_Style.Visible = True

                rad_Generique.Enabled = True
                rad_Typee.Enabled = True
            Else
                txt_Code.Visible = False
                txt_Index.Visible = True
                txt_GroupName.RbtnEnabled = True

                rad_Generique.Visible = rad_Generique.Checked
                rad_Typee.Visible = rad_Typee.Checked
                cbo_Style.Visible = rad_Typee.Checked

                rad_Generique.Enabled = False
                rad_Typee.Enabled = False
            End If
        End If

        ' AFFICHAGE STYLE
        '
        If rad_Typee.Checked Then
            chk_Confidentiel.Visible = True

            ' In consultation the lists were already hidden above and must stay hidden.
            If _ModeSaisie <> eModeSaisie.Consultation Then
                cbo_Style.Enabled = True
                lis_Mesures_Gen.Visible = False
                lis_Mesures_Typ.Visible = True
            End If

            lbl_Cube_DecimalDigits.Visible = True
            upd_Cube_DecimalDigits.Visible = True
        Else
            chk_Confidentiel.Visible = False

            If _ModeSaisie <> eModeSaisie.Consultation Then
                cbo_Style.Enabled = False
                lis_Mesures_Gen.Visible = True
                lis_Mesures_Typ.Visible = False
            End If

            ' For a generic measure, A, + and - get no decimal setting.
            ' Formulaire_Saisie_Enregistrer stores 0 decimals for these operations, so the spinner
            ' is hidden to match.
            Select Case cbo_Operation.SelectedValue
                Case "A", "+", "-"
                    lbl_Cube_DecimalDigits.Visible = False
                    upd_Cube_DecimalDigits.Visible = False
                Case Else
                    lbl_Cube_DecimalDigits.Visible = True
                    upd_Cube_DecimalDigits.Visible = True
            End Select
        End If

        ' AFFICHAGE CONDITIONNEL OPERANDE B
        '
        If operateur.Contains("B") Then
            ' Operations whose label has an uppercase B, such as A + B or (A-B)/A %, take a second
            ' operand; A or CUM(A) do not.
            txt_OperB.Visible = True
            btn_OperB.Visible = True
        Else
            txt_OperB.Visible = False
            btn_OperB.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the style list once. Id holds the enum value as decimal text, so a style of value 3
    ''' becomes "3"; Formulaire_Changer_Style turns it back with CInt and the save with CShort.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Styles()
        Dim oDataRow As DataRow

        '' Liste des styles - id='0' pour exclure groupe
        ''
        _dt_Style.Columns.Add("Id", Type.GetType("System.String"))
        _dt_Style.Columns.Add("Libelle", Type.GetType("System.String"))

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_montant).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0165", "Montant")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_quantite).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0909", "Quantité")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_poids_kg).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#1007", "Poids (en Kg)")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_poids_tonnes).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0910", "Poids (en Tonnes)")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_surface).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0911", "Surface")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_grammage).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0923", "Grammage")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_pourcentage).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0551", "Pourcentage")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_heures).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0413", "Heures")
        _dt_Style.Rows.Add(oDataRow)

        oDataRow = _dt_Style.NewRow
        oDataRow.Item("Id") = CShort(StorageArea.eCubeStyleMesure.mesure_jours).ToString("d")
        oDataRow.Item("Libelle") = g_Local.GetText("_#0792", "Jours")
        _dt_Style.Rows.Add(oDataRow)

        ' DataSource is set before ValueMember and DisplayMember, so selection events raised
        ' during binding arrive while _FormulaireCharge is still False.
        cbo_Style.DataSource = _dt_Style
        cbo_Style.ValueMember = "Id"
        cbo_Style.DisplayMember = "Libelle"

    End Sub

    ''' <summary>
    ''' Id is the code stored in the row's Operat and tested in layout and save (A, +, -, MOY).
    ''' Libelle is the shown label, which the operand B tests search for an uppercase B.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Operateurs()
        Dim oDataRow As DataRow

        ' Liste des opérations
        '
        _dt_Operation.Columns.Add("Id", Type.GetType("System.String"))
        _dt_Operation.Columns.Add("Libelle", Type.GetType("System.String"))

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "A"
        oDataRow.Item("Libelle") = "A"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "+"
        oDataRow.Item("Libelle") = "A + B"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "-"
        oDataRow.Item("Libelle") = "A - B"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "*"
        oDataRow.Item("Libelle") = "A * B"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "/"
        oDataRow.Item("Libelle") = "A / B"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        ' MOY divides A by the row count. Its fixed label parts carry no uppercase B, and the save
        ' stores the literal nb_lignes as operand B.
        oDataRow.Item("Id") = "MOY"
        oDataRow.Item("Libelle") = "A / " & g_Local.GetText("_#1221", "Nb lignes") & "  (" & g_Local.GetText("_#1222", "Moyenne") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "%"
        oDataRow.Item("Libelle") = "A/B %"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "%MAR/A"
        oDataRow.Item("Libelle") = "(A-B)/A %  (" & g_Local.GetText("_#0949", "Marge") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "%MAR/B"
        oDataRow.Item("Libelle") = "(A-B)/B %  (" & g_Local.GetText("_#0949", "Marge") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "%SUM"
        oDataRow.Item("Libelle") = "A/SUM(A) %  (" & g_Local.GetText("_#0525", "Répartition") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "CUM"
        oDataRow.Item("Libelle") = "CUM(A)  (" & g_Local.GetText("_#1223", "Somme cumulée") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        oDataRow = _dt_Operation.NewRow
        oDataRow.Item("Id") = "%CUM"
        oDataRow.Item("Libelle") = "CUM(A)/SUM(A) %  (" & g_Local.GetText("_#1205", "Répartition cumulée") & ")"
        _dt_Operation.Rows.Add(oDataRow)

        cbo_Operation.DataSource = _dt_Operation
        cbo_Operation.ValueMember = "Id"
        cbo_Operation.DisplayMember = "Libelle"

    End Sub

    ''' <summary>
    ''' Splits the cube's measures by field name: names starting with mesure_gen go to the generic
    ''' list, and all others go to the typed list. The save checks each operand against the same
    ''' prefix, so the lists and the validation agree; for example, mesure_gen1 lands in
    ''' lis_Mesures_Gen.
    ''' </summary>
    Private Sub Formulaire_Charger_Liste_Mesures()
        Dim p_datatable As StorageArea.dsCubeConfig.dtCubeMesureDataTable
        Dim p_datacolumns_gen As ArrayList
        Dim p_datacolumns_typ As New ArrayList
        Dim p_datarow As StorageArea.dsCubeConfig.dtCubeMesureRow

        p_datacolumns_gen = New ArrayList
        p_datatable = _App_cube.Get_table_Mesure(False)
        
        For Each p_datarow In p_datatable.Rows
            If p_datarow.FieldName.StartsWith("mesure_gen") Then
                p_datacolumns_gen.Add(p_datarow.FieldName)
            Else
                p_datacolumns_typ.Add(p_datarow.FieldName)
            End If
        Next

        lis_Mesures_Typ.Items.AddRange(p_datacolumns_typ.ToArray)
        lis_Mesures_Gen.Items.AddRange(p_datacolumns_gen.ToArray)

    End Sub

    ''' <summary>
    ''' Copies the row into the controls and records the starting state used later. This is the
    ''' original long name, for restoring a refused deletion, and the starting nature, for
    ''' rad_Nature_Changed.
    ''' </summary>
    Private Sub Formulaire_Saisie_Charger()
        Dim oRowMesure As StorageArea.dsMesureConfig.dtMesureRow

        oRowMesure = _RowMesure

        ' Standard measures show their field name; the others show the column number from
        ' IndexCol.
        If oRowMesure.Standard Then
            txt_Code.BoxText = oRowMesure.FieldName
        Else
            txt_Index.BoxText = _IndexCol
        End If

        _NomColonne_Origine = oRowMesure.LongName
        _NomColonne_Efface = ""
        txt_LongName.BoxText = oRowMesure.LongName
        txt_ShortName.BoxText = oRowMesure.ShortName

        _GroupName = oRowMesure.GroupName
        txt_GroupName.BoxText = oRowMesure.GroupPath

        _Nature_Actuelle_Generique = oRowMesure.Generic

        ' A generic measure shows style value 1 and no confidentiality, since the save overwrites
        ' style and confidentiality for generic rows anyway.
        If oRowMesure.Generic Then
            rad_Generique.Checked = True
            cbo_Style.SelectedValue = 1
            chk_Confidentiel.Checked = False
        Else
            rad_Typee.Checked = True
            cbo_Style.SelectedValue = oRowMesure.id_Style
            chk_Confidentiel.Checked = oRowMesure.Confidentiel
        End If

        ' A value of -1 means no stored decimal count, so the default for the selected style is
        ' fetched instead. cbo_Style has just been set above, so the default matches it.
        If oRowMesure.Cube_DecimalDigits = -1 Then
            ' calcul
            Me.Formulaire_Changer_Style()
        Else
            upd_Cube_DecimalDigits.Value = oRowMesure.Cube_DecimalDigits
        End If

        txt_OperA.BoxText = oRowMesure.OperandA
        txt_OperB.BoxText = oRowMesure.OperandB
        txt_Complement.BoxText = oRowMesure.Expression

        ' opération
        '
        cbo_Operation.SelectedValue = oRowMesure.Operat

        ' Colorization
        '
        Select Case oRowMesure.Colorization
            ' Any other value leaves all three radios unchecked, and the save then writes 0.
            Case 0 ' auto
                rad_NoColor.Checked = True
            Case -1 ' inversé
                rad_ColorInverted.Checked = True
            Case 1 ' normal
                rad_ColorNormal.Checked = True
        End Select

        oRowMesure = Nothing

    End Sub

    ''' <summary>
    ''' Overwrites the decimal count with the cube's default for the chosen style. It is called on
    ''' load when no count is stored and on each style change, so a typed-in count is replaced when
    ''' the style changes.
    ''' </summary>
    Private Sub Formulaire_Changer_Style()
        upd_Cube_DecimalDigits.Value = _App_cube.Get_Default_DecimalDigits(CInt(cbo_Style.SelectedValue), False)
    End Sub

    ''' <summary>
    ''' Returns False to keep the dialog open and True once the row has been written. Outside
    ''' creation mode, a blank long name means deletion: after confirmation the checks are skipped
    ''' and the row is written with that empty name. Otherwise every check below must pass, and on
    ''' failure each one shows a message and focuses the faulty field.
    ''' </summary>
    Public Function Formulaire_Saisie_Enregistrer() As Boolean
        Dim titre As String = ""
        Dim message_erreur As String = ""
        Dim zone_error As String = ""
        Dim oRowMesure As StorageArea.dsMesureConfig.dtMesureRow
        Dim suppression As Boolean = False
        Dim operateur As String

        operateur = _
            cbo_Operation.SelectedDisplayMember

        ' SUPPRESSION ?
        '
        If _ModeSaisie = eModeSaisie.Creation Then
            titre = g_Local.GetText("_#1274", "Création d'une mesure")
        Else
            ' A long name emptied by its second right button, or erased by hand, is taken as a
            ' deletion request.
            If String.IsNullOrEmpty(txt_LongName.BoxText) Then
                suppression = True

                titre = g_Local.GetText("_#0913", "Suppression d'une colonne")
                message_erreur = _
                    g_Local.GetText("_#1290", "Cette mesure calculée va être supprimée.") & vbCrLf & _
                    g_Local.GetText("_#0044", "Confirmez-vous ?")

                ' Answering No refills the name, preferring the text removed by the clear button
                ' and otherwise the name at load. It then returns False so OnClosing keeps the
                ' form open.
                If MsgBox(message_erreur, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, titre) = MsgBoxResult.No Then
                    If String.IsNullOrEmpty(_NomColonne_Efface) Then
                        txt_LongName.BoxText = _NomColonne_Origine
                    Else
                        txt_LongName.BoxText = _NomColonne_Efface
                    End If
                    Return False
                End If
            Else
                titre = g_Local.GetText("_#1279", "Sauvegarde d'une mesure")
            End If
        End If

        ' SAUVEGARDE : CONTRÔLES
        '
        If Not suppression Then
            ' Nom usuel
            '
            If String.IsNullOrEmpty(txt_LongName.BoxText) Then
                txt_LongName.Focus()
                message_erreur = g_Local.GetText("_#1280", "Le nom de la mesure doit être renseigné.")
                MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                Return False
            End If

            ' nom court
            '
            If txt_ShortName.BoxText = "" Then
                ' An empty short name defaults to the long name before the duplicate checks, so
                ' the checks see that value.
                txt_ShortName.BoxText = txt_LongName.BoxText
            End If

            ' doublon longname
            '
            zone_error = _RowMesure.FieldName
            ' zone_error starts as the measure's own FieldName and is passed to both duplicate
            ' checks. Whatever it holds after each call fills %1 in the message.
            If Not _App_cube.Controle_Doublon_LongName(txt_LongName.BoxText, zone_error) Then
                txt_LongName.Focus()
                message_erreur = g_Local.GetText("_#1281", "Le nom de cette mesure existe déjà (%1).", zone_error)
                MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                Return False
            End If

            ' doublon shortname
            '
            If Not _App_cube.Controle_Doublon_ShortName(txt_ShortName.BoxText, zone_error) Then
                txt_ShortName.Focus()
                message_erreur = g_Local.GetText("_#1282", "Le nom court de cette mesure existe déjà (%1).", zone_error)
                MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                Return False
            End If

            ' Formules : Opérande A
            '
            If txt_OperA.BoxText = "" Then
                txt_OperA.Focus()
                message_erreur = g_Local.GetText("_#1291", "L'opérande A doit être renseigné.")
                MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                Return False
            End If

            ' Formules : Opérande B
            '
            If operateur.Contains("B") Then
                ' Only operations whose label has an uppercase B need operand B. For the others
                ' the box is emptied, so the nature checks below see no B.
                If txt_OperB.BoxText = "" Then
                    txt_OperB.Focus()
                    message_erreur = g_Local.GetText("_#1292", "L'opérande B doit être renseigné.")
                    MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                    Return False
                End If
            Else
                txt_OperB.BoxText = ""
            End If

            ' Vérification mesure typées ou génériques en fonction de la nature
            '
            If rad_Typee.Checked Then
                ' Mesure typée
                '
                If txt_OperA.BoxText.StartsWith("mesure_gen") Then
                    txt_OperA.Focus()
                    message_erreur = g_Local.GetText("_#1293", "L'opérande A doit être une mesure typée.")
                    MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                    Return False
                End If
                ' An empty B passes here because operations without B have just had it cleared.
                If Not String.IsNullOrEmpty(txt_OperB.BoxText) Then
                    If txt_OperB.BoxText.StartsWith("mesure_gen") Then
                        txt_OperB.Focus()
                        message_erreur = g_Local.GetText("_#1294", "L'opérande B doit être une mesure typée.")
                        MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                        Return False
                    End If
                End If
            Else
                ' opérande A 
                '
                If Not txt_OperA.BoxText.StartsWith("mesure_gen") Then
                    txt_OperA.Focus()
                    message_erreur = g_Local.GetText("_#1295", "L'opérande A doit être une mesure générique.")
                    MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                    Return False
                End If
                ' opérande B
                '
                If cbo_Operation.SelectedValue <> "MOY" Then
                    If Not String.IsNullOrEmpty(txt_OperB.BoxText) Then
                        If Not txt_OperB.BoxText.StartsWith("mesure_gen") Then
                            txt_OperB.Focus()
                            message_erreur = g_Local.GetText("_#1296", "L'opérande B doit être une mesure générique.")
                            MsgBox(message_erreur, MsgBoxStyle.Critical, titre)
                            Return False
                        End If
                    End If
                End If
            End If

        End If

        ' lecture des données de saisies
        '
        oRowMesure = _RowMesure

        ' Nom usuel
        '
        oRowMesure.LongName = txt_LongName.BoxText

        ' Nom etendu
        '
        oRowMesure.ShortName = txt_ShortName.BoxText

        ' Groupe
        '
        oRowMesure.GroupName = _GroupName
        ' GroupPath is rebuilt from the key rather than copied from txt_GroupName, so the stored
        ' path always matches _GroupName.
        oRowMesure.GroupPath = _App_cube.Get_Chemin_Groupe("", _GroupName)

        ' Opération
        '
        oRowMesure.Operat = cbo_Operation.SelectedValue

        ' OperandA
        '
        oRowMesure.OperandA = txt_OperA.BoxText

        ' Generic is written as 0 or 1. Typed rows keep the user's confidentiality, style and
        ' decimals. Generic rows are forced to non-confidential and the montant style, with 0
        ' decimals for A, + and -, which matches the spinner hidden in Formulaire_Agencer.
        If rad_Typee.Checked Then
            ' Données spécifique aux mesures typées
            '
            oRowMesure.Generic = 0
            oRowMesure.Confidentiel = chk_Confidentiel.Checked
            ' Style de mesures typées
            '
            oRowMesure.id_Style = CShort(cbo_Style.SelectedValue)
            oRowMesure.Cube_DecimalDigits = Convert.ToInt16(upd_Cube_DecimalDigits.Value)
        Else
            ' Données spécifique aux mesures génériques
            '
            oRowMesure.Generic = 1
            oRowMesure.Confidentiel = 0
            oRowMesure.id_Style = StorageArea.eCubeStyleMesure.mesure_montant
            Select Case cbo_Operation.SelectedValue
                Case "A", "+", "-"
                    oRowMesure.Cube_DecimalDigits = 0
                Case Else
                    oRowMesure.Cube_DecimalDigits = Convert.ToInt16(upd_Cube_DecimalDigits.Value)
            End Select
        End If

        ' Colorization
        '
        If rad_ColorNormal.Checked Then
            oRowMesure.Colorization = 1
        ElseIf rad_ColorInverted.Checked Then
            oRowMesure.Colorization = -1
        Else
            oRowMesure.Colorization = 0
        End If

        ' OperandB
        '
        If oRowMesure.Operat = "MOY" Then
            ' MOY always stores nb_lignes as operand B, whatever the box holds. Other operations
            ' keep B only if their label contains an uppercase B.
            oRowMesure.OperandB = "nb_lignes"
        Else
            If Not cbo_Operation.SelectedDisplayMember.Contains("B") Then
                oRowMesure.OperandB = ""
            Else
                oRowMesure.OperandB = txt_OperB.BoxText
            End If
        End If

        ' Complement
        '
        oRowMesure.Expression = txt_Complement.BoxText

        oRowMesure = Nothing

        ' Set only after the row is fully written; OnClosing reads it to return OK.
        _SaisieEnregistree = True

        Return True

    End Function

    ''' <summary>
    ''' Sets the box's Text (not BoxText) and puts the caret at the start with nothing selected. The
    ''' ByRef parameter is only read.
    ''' </summary>
    Private Sub Action_Inserer_Texte(ByRef p_TextBox As CalreVo.Controls.VSTextBox, ByVal p_Texte As String)
        Dim oTextBox As CalreVo.Controls.VSTextBox

        oTextBox = p_TextBox

        With oTextBox
            .Text = p_Texte
            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    ''' <summary>
    ''' Keeps the erased name so that a refused deletion in Formulaire_Saisie_Enregistrer can
    ''' restore it. The empty long name is what makes the save treat the measure as deleted.
    ''' </summary>
    Private Sub Action_Supprimer_Colonne()
        _NomColonne_Efface = txt_LongName.BoxText
        txt_LongName.BoxText = ""
    End Sub

    ''' <summary>
    ''' Opens the group picker modally with the current nature and group. Only an OK with a
    ''' non-empty group replaces _GroupName and the shown path, and the picker is disposed
    ''' afterwards.
    ''' </summary>
    Private Sub Action_Ouvrir_Fenetre_Groupe()
        Dim fenetre As frmCubeMajAvanceGroupe

        fenetre = New frmCubeMajAvanceGroupe

        fenetre.Picker_Generique = rad_Generique.Checked
        fenetre.Picker_GroupName = _GroupName
        fenetre.Formulaire_Configurer(_oBag, _App_cube, True)

        If fenetre.ShowDialog = DialogResult.OK Then
            If Not String.IsNullOrEmpty(fenetre.Picker_GroupName) Then
                _GroupName = fenetre.Picker_GroupName
                txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
            End If
        End If

        fenetre.Dispose()
        fenetre = Nothing
    End Sub

#End Region

#Region " Evenements Contrôles "

    Private Sub txt_NomColonne_RightButton2Click() Handles txt_LongName.RightButton2Click
        Me.Action_Supprimer_Colonne()
    End Sub

    Private Sub txt_ShortName_RightButton2Click() Handles txt_ShortName.RightButton2Click
        txt_ShortName.BoxText = ""
    End Sub

    ''' <summary>
    ''' Entering an empty short name box pre-fills it with the long name.
    ''' </summary>
    Private Sub txt_ShortName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ShortName.Enter
        If String.IsNullOrEmpty(txt_ShortName.BoxText) Then
            txt_ShortName.BoxText = txt_LongName.BoxText
        End If
    End Sub

    Private Sub txt_GroupName_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_GroupName.RightButtonClick
        Me.Action_Ouvrir_Fenetre_Groupe()
    End Sub

    ''' <summary>
    ''' Switching nature fires CheckedChanged on both radios. Comparing with
    ''' _Nature_Actuelle_Generique makes the group reset happen once per real change. The group then
    ''' falls back to mesgen_div for generic or mes_div for typed measures, discarding any group
    ''' picked earlier.
    ''' </summary>
    Private Sub rad_Nature_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_Generique.CheckedChanged, rad_Typee.CheckedChanged
        If _FormulaireCharge Then
            If _Nature_Actuelle_Generique <> rad_Generique.Checked Then
                _GroupName = IIf(rad_Generique.Checked, "mesgen_div", "mes_div")
                txt_GroupName.BoxText = _App_cube.Get_Chemin_Groupe("", _GroupName)
                _Nature_Actuelle_Generique = rad_Generique.Checked
            End If
            Me.Formulaire_Agencer()
        End If
    End Sub

    ''' <summary>
    ''' A style change replaces the decimal count with that style's default, then redoes the layout.
    ''' </summary>
    Private Sub cbo_Style_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Style.SelectedIndexChanged
        If _FormulaireCharge Then
            Me.Formulaire_Changer_Style()
            Me.Formulaire_Agencer()
        End If
    End Sub

    Private Sub cbo_Operation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Operation.SelectedIndexChanged
        If _FormulaireCharge Then
            Me.Formulaire_Agencer()
        End If
    End Sub

    ''' <summary>
    ''' Clicking an operand box chooses where a double-click in the typed list will insert.
    ''' </summary>
    Private Sub txt_OperA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OperA.Click
        _Text_Clic = 0
    End Sub

    Private Sub txt_Operb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_OperB.Click
        _Text_Clic = 1
    End Sub

    Private Sub txt_OperA_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_OperA.RightButtonClick
        txt_OperA.BoxText = ""
    End Sub

    Private Sub txt_OperB_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_OperB.RightButtonClick
        txt_OperB.BoxText = ""
    End Sub

    ''' <summary>
    ''' Only the typed list reacts to double-click, and the target box follows _Text_Clic; an empty
    ''' selection does nothing.
    ''' </summary>
    Private Sub lis_Colonnes_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Mesures_Typ.DoubleClick
        If lis_Mesures_Typ.SelectedItem IsNot Nothing Then
            If _Text_Clic = 0 Then
                Action_Inserer_Texte(txt_OperA, lis_Mesures_Typ.SelectedItem.ToString)
            Else
                Action_Inserer_Texte(txt_OperB, lis_Mesures_Typ.SelectedItem.ToString)
            End If
        End If
    End Sub

#Region " Gestion du drag & drop "

    ''' <summary>
    ''' A single left click on a selected item starts a drag carrying the item's text. The drop
    ''' targets accept only Copy, so the list is left unchanged.
    ''' </summary>
    Private Sub lis_Mesures_Typ_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lis_Mesures_Typ.MouseDown
        If lis_Mesures_Typ.SelectedItem IsNot Nothing Then
            _DragObjectName = "lis_mesures_typ"
            If e.Button = MouseButtons.Left And e.Clicks = 1 Then
                lis_Mesures_Typ.DoDragDrop(lis_Mesures_Typ.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub lis_Mesures_Gen_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lis_Mesures_Gen.MouseDown
        If lis_Mesures_Gen.SelectedItem IsNot Nothing Then
            _DragObjectName = "lis_mesures_gen"
            If e.Button = MouseButtons.Left And e.Clicks = 1 Then
                lis_Mesures_Gen.DoDragDrop(lis_Mesures_Gen.SelectedItem, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A drop replaces the whole box content with the dragged text. DragEnter allows only text, so
    ''' text data is present here.
    ''' </summary>
    Private Sub txt_opera_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_OperA.DragDrop
        Action_Inserer_Texte(txt_OperA, e.Data.GetData(DataFormats.Text).ToString)
    End Sub

    Private Sub txt_opera_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_OperA.DragEnter
        'Si on fait entrer du texte dans la zone de saisie
        If e.Data.GetDataPresent(DataFormats.Text) Then
            'Alors on affiche le symbole de copie
            e.Effect = DragDropEffects.Copy
        Else
            'Sinon, on n'affiche aucun symbole
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txt_operb_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_OperB.DragDrop
        Action_Inserer_Texte(txt_OperB, e.Data.GetData(DataFormats.Text).ToString)
    End Sub

    Private Sub txt_operb_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_OperB.DragEnter
        'Si on fait entrer du texte dans la zone de saisie
        If e.Data.GetDataPresent(DataFormats.Text) Then
            'Alors on affiche le symbole de copie
            e.Effect = DragDropEffects.Copy
        Else
            'Sinon, on n'affiche aucun symbole
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only sets the flag and closes; validation and saving happen in OnClosing, which may cancel
    ''' the close.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the selected entry of the list matching the current nature into operand A; with no
    ''' selection, nothing changes.
    ''' </summary>
    Private Sub btn_OperA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OperA.Click
        If rad_Generique.Checked Then
            If lis_Mesures_Gen.SelectedIndex > -1 Then
                Action_Inserer_Texte(txt_OperA, lis_Mesures_Gen.SelectedItem.ToString)
            End If
        Else
            If lis_Mesures_Typ.SelectedIndex > -1 Then
                Action_Inserer_Texte(txt_OperA, lis_Mesures_Typ.SelectedItem.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as for operand A, but fills operand B.
    ''' </summary>
    Private Sub btn_Operb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OperB.Click
        If rad_Generique.Checked Then
            If lis_Mesures_Gen.SelectedIndex > -1 Then
                Action_Inserer_Texte(txt_OperB, lis_Mesures_Gen.SelectedItem.ToString)
            End If
        Else
            If lis_Mesures_Typ.SelectedIndex > -1 Then
                Action_Inserer_Texte(txt_OperB, lis_Mesures_Typ.SelectedItem.ToString)
            End If
        End If
    End Sub

#End Region

End Class
