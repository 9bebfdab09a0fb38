' Builds, at run time, an entry dialog for one row of the first table of a data set supplied by
' the caller, either a new row or an existing one, and writes that row back through the
' application layer. The caller fills the public fields and then calls Formulaire_Configurer. That
' method flags a few tables by name for special handling, generates one labelled control per
' column, and then either adds a blank row or moves to an existing one. Combo boxes, the colour
' picture box and the icon combo are not data-bound, so their values are pushed into the controls
' on load and copied back into the row before each save. Closing the form is the commit point:
' OnClosing either rejects all pending changes or saves, keeps the form open when saving fails,
' and sets DialogResult to OK once any write has succeeded while the form was open.
Imports CalreVo.Kernel

Public Class frmAdminParamSaisie

#Region "Variables - RFU"

    ' Gestion de la saisie, on passe en paramètre pour la localisation
    Public ds_ListeParam As DataSet
    ''' <summary>
    ''' Index in Tables(0).Rows of the row to edit; Param_Saisie_Charger reads it in modification
    ''' mode only.
    ''' </summary>
    Public _Idx_Param As Integer = 0
    ''' <summary>
    ''' Prefix of the window title in modification mode, which is followed by " #" and the row's
    ''' first column.
    ''' </summary>
    Public _Titre As String = ""
    ''' <summary>
    ''' Passed with the current user to every application-layer object built in
    ''' Formulaire_Configurer, so it must be set before that call.
    ''' </summary>
    Public _Id_Env As Integer = 0
    ' Filtre  ==>  on passe en paramètre pour la localisation
    Public _Column_Filtre As String = ""
    ''' <summary>
    ''' In creation this value is written into the _Column_Filtre column of the new row. For
    ''' detailed scenarios it is also converted with CByte, so it must then lie between 0 and 255 or
    ''' an OverflowException is raised.
    ''' </summary>
    Public _Id_Filtre As Integer = 0
    ' Indique si la table dépend ou pas de l'ERP
    Public _Flag_Table_ERPable As Boolean = False
    Public _Num_colonne As Integer = 1
    Public _Num_ordre As Integer = 1

#End Region

    ''' <summary>
    ''' Application-layer helpers, created in Formulaire_Configurer; the table-specific ones stay
    ''' Nothing unless their table flag is set.
    ''' </summary>
    Private _App_Cache As ReflexClient.AppLayer.claAppCache
    Private _App_Generique As ReflexClient.AppLayer.claAppGenerique
    ' Gestion du cas particulier des scenarios detaillés
    Private _App_OpportEtape As ReflexClient.AppLayer.claAppOpportEtape

    Private _App_Geo As ReflexClient.AppLayer.claAppGeo

    Private _App_Env As ReflexClient.AppLayer.claAppEnv

    ''' <summary>
    ''' Row being edited: either the row added by Param_Saisie_Initialiser or the row at _Idx_Param.
    ''' </summary>
    Private row_ListeParam As DataRow
    ''' <summary>
    ''' Sales steps offered in the step combo of a detailed scenario, filled per scenario before the
    ''' combo is plugged.
    ''' </summary>
    Private ds_ListeEtape As New ReflexClient.StorageArea.dsEtapeVente0
    ''' <summary>
    ''' Generated controls in display order; the index of a control also gives its vertical
    ''' position, 8 + 24 * index pixels.
    ''' </summary>
    Private _Controls() As Control
    Private _Flag_NumOrdre As Boolean
    Private _Flag_ScenarioDet As Boolean
    Private _Flag_Commune_fr As Boolean
    Private _Flag_TypeAction As Boolean
    Private _Flag_Titre As Boolean
    Private _Flag_CategorieMem As Boolean
    Private _Flag_Meta_List_Elt As Boolean
    Private _Flag_Relation As Boolean
    Private _Flag_Env As Boolean
    ''' <summary>
    ''' Last slot used in _Controls while the fields are generated; each generator advances it
    ''' before creating its control.
    ''' </summary>
    Private _idx_Control As Integer = -1
    ''' <summary>
    ''' Indexes into _Controls of the controls read or written directly by code; -1 means the
    ''' control was not generated.
    ''' </summary>
    Private _idx_Annule As Integer = -1
    Private _idx_EtapeVente As Integer = -1
    Private _idx_Priorite As Integer = -1
    Private _idx_EtatAction As Integer = -1
    Private _idx_Service As Integer = -1
    Private _idx_Couleur As Integer = -1
    Private _idx_Focus As Integer = -1
    Private _idx_Icone As Integer = -1
    ''' <summary>
    ''' Cleared around every bulk change to the data set (row add, write, reject) and set again
    ''' afterwards.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Chosen by Formulaire_Configurer; decides between adding a row and loading one, whether the
    ''' first field may be edited, and which save path runs.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie

    ''' <summary>
    ''' Set after any successful write and reset only by Formulaire_Configurer; OnClosing turns it
    ''' into DialogResult OK.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False

    ''' <summary>
    ''' Record which way the close was requested so that OnClosing can pick between saving and
    ''' abandoning.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New ToolTip()

    ''' <summary>
    ''' Validates the generated VSTextBox controls before a save.
    ''' </summary>
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager
    Private _oSoundex As New CalreVo.Kernel.claSoundex

    ''' <summary>
    ''' Images for the icon combo; their order matches items 0 to 8 so that SelectedIndex is the
    ''' stored icon number.
    ''' </summary>
    Private _Ima_Icones As ImageList

    ' ====================================================================
    ' PROCEDURE : New
    ' PURPOSE : Constructor.
    ' ====================================================================
    Public Sub New()
        ' InitializeComponent must run before Formulaire_Initialiser, because the localisation
        ' sets the text of the designer's buttons.
        MyBase.New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#Region "Windows"

    ''' <summary>
    ''' Escape follows the same path as the Annuler button: the flag makes OnClosing abandon the
    ''' entry instead of saving.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Three cases. Escape or Annuler always abandons. A close without OK during creation also
    ''' abandons, so a new row is never saved by accident. Any other close saves, asking for
    ''' confirmation only when OK was not used, which in practice means a modification closed some
    ''' other way.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_Escape_clic = True Then
            ' Traitement spécifique ESC
            Param_Saisie_Abandonner()
            ' Abandoning can still return OK. For example, if two rows were saved with Suivant and
            ' the third is cancelled with Escape, _SaisieEnregistree is True and the caller gets
            ' OK.
            Me.DialogResult = CType(IIf(_SaisieEnregistree = True, DialogResult.OK, DialogResult.Abort), System.Windows.Forms.DialogResult)
        ElseIf _Btn_OK_clic = False AndAlso _ModeSaisie = eModeSaisie.Creation Then
            ' Traitement spécifique "CLOSE" brutal en cours de création
            Param_Saisie_Abandonner()
            Me.DialogResult = CType(IIf(_SaisieEnregistree = True, DialogResult.OK, DialogResult.Abort), System.Windows.Forms.DialogResult)
        Else
            ' When this save fails, the failure has already been reported by a message box and the
            ' form stays open.
            If Param_Saisie_Enregistrer(Not _Btn_OK_clic) = True Then
                ' Traitement standard : BOUTON ENREGISTRER
                Me.DialogResult = CType(IIf(_SaisieEnregistree = True, DialogResult.OK, DialogResult.Abort), System.Windows.Forms.DialogResult)
            Else
                ' The flag is cleared so that the next close attempt is judged afresh rather than
                ' as an OK click.
                _Btn_OK_clic = False
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' One-time setup run from the constructor; everything that depends on the data set waits for
    ''' Formulaire_Configurer.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()

    End Sub

    ''' <summary>
    ''' Must be called after the public fields are set and before the form is shown. It returns
    ''' False when creation is impossible (no sales step left, or a list element with no list
    ''' chosen), after a message to the user.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean
        _SaisieEnregistree = False

        ' The mode is stored before the fields are generated, because the read-only rule for the
        ' first text box depends on it.
        _ModeSaisie = p_Mode
        _App_Cache = New ReflexClient.AppLayer.claAppCache(_Id_Env, g_WinUser.ID_User, True)
        _App_Generique = New ReflexClient.AppLayer.claAppGenerique(_Id_Env, g_WinUser.ID_User)

        ' Only one table flag can be set, chosen from the name of the first table; any other table
        ' is handled generically.
        If ds_ListeParam.Tables(0).TableName = "crmp_scenario_det" Then
            _Flag_ScenarioDet = True
            _App_OpportEtape = New ReflexClient.AppLayer.claAppOpportEtape(_Id_Env, g_WinUser.ID_User)
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_commune_fr" Then
            _Flag_Commune_fr = True
            _App_Geo = New ReflexClient.AppLayer.claAppGeo(_Id_Env)
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_type_action" Then
            _Flag_TypeAction = True
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_titre" Then
            _Flag_Titre = True
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_categorie_mem" Then
            _Flag_CategorieMem = True
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_meta_list_elt" Then
            _Flag_Meta_List_Elt = True
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_relation" Then
            _Flag_Relation = True
        ElseIf ds_ListeParam.Tables(0).TableName = "crmp_env" Then
            _Flag_Env = True
            _App_Env = New ReflexClient.AppLayer.claAppEnv
        End If

        ' Suivant (save and start a new row) only makes sense while creating.
        btn_Suivant.Visible = (p_Mode = eModeSaisie.Creation)

        ' The controls must exist before the load or init step, which plugs combos and moves focus
        ' by their indexes.
        Formulaire_Generer_Champs()

        If p_Mode = eModeSaisie.Creation Then
            Return Param_Saisie_Initialiser()
        Else
            Return Param_Saisie_Charger()
        End If
    End Function

    Private Sub Formulaire_Localiser()
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    ''' <summary>
    ''' First counts the columns that get no control, to size _Controls, then generates the
    ''' controls, resizes the form to fit them and adds them to it.
    ''' </summary>
    Private Sub Formulaire_Generer_Champs()
        Dim oDataTable As DataTable
        Dim oDatacol As DataColumn
        Dim idx_Hauteur As Integer
        ' Starts at 1 because ReDim takes an upper bound, not a length. With 5 columns, one of
        ' them annule, 5 - 2 = 3, which gives slots 0 to 3 for the 4 shown fields.
        Dim idx_Nb_Champs As Integer = 1
        Dim idx_Nb_Col As Integer
        oDataTable = ds_ListeParam.Tables(0)
        _Flag_NumOrdre = False
        For Each oDatacol In oDataTable.Columns
            Select Case oDatacol.ColumnName
                Case "num_ordre"
                    _Flag_NumOrdre = True
                    idx_Nb_Champs += 1
                Case "soundex_ville", "id_equipecom"
                    idx_Nb_Champs += 1
                Case "lib_etape_vente"
                    If _Flag_ScenarioDet = True Then
                        idx_Nb_Champs += 1
                    End If
                Case "annule"
                    idx_Nb_Champs += 1
                ' code_couleur uses three slots: Formulaire_Generer_Couleur skips one index, then
                ' fills a label and a picture box. It is already counted once among the columns,
                ' so subtracting 2 adds the two extra slots.
                Case "code_couleur"

                    ' On a deux contrôles par champs code_couleur
                    idx_Nb_Champs -= 2

            End Select
        Next
        idx_Nb_Col = oDataTable.Columns.Count - idx_Nb_Champs
        ' Columns that Formulaire_Generer_TextBox later skips are still counted here, so trailing
        ' slots may stay empty.
        ReDim _Controls(idx_Nb_Col)

        ' The indexes are reset so that a second call does not keep positions from an earlier
        ' layout.
        _idx_Control = -1
        _idx_Annule = -1
        _idx_EtapeVente = -1
        _idx_Focus = -1
        _idx_Icone = -1
        ' The cases that do nothing here match the columns excluded by the counting loop above;
        ' both loops must be kept in step.
        For Each oDatacol In oDataTable.Columns
            Select Case oDatacol.ColumnName
                Case "num_ordre"
                Case "soundex_ville"
                Case "id_equipecom"
                Case "lib_etape_vente"
                    If _Flag_ScenarioDet = False Then
                        Formulaire_Generer_1_Champ(oDataTable, oDatacol)
                    End If
                Case "id_env" ' ID de l'environnement, on ne peut le créer que pour les envs.
                    If _Flag_Env = True Then
                        Formulaire_Generer_1_Champ(oDataTable, oDatacol)
                    End If
                Case "annule"
                    ' On ne gère pas ici
                Case Else
                    Formulaire_Generer_1_Champ(oDataTable, oDatacol)
            End Select
        Next
        ' One 24-pixel row per slot plus one extra, a top margin of 8, and 12 pixels plus the OK
        ' button's height. For example, with idx_Nb_Col = 3 the total is 8 + 96 + 12 +
        ' btn_OK.Height.
        idx_Hauteur = 8 + 24 * (idx_Nb_Col + 1)
        idx_Hauteur += 12 + btn_OK.Height
        Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, idx_Hauteur)
        ' The controls are added only after all of them are built and the size is set.
        Me.Controls.AddRange(_Controls)
    End Sub

    ''' <summary>
    ''' Chooses a control by column name first (combos for lookups, colour, icon) and otherwise by
    ''' the column's .NET data type. Each branch records the slot index of the special controls so
    ''' the load and save code can find them.
    ''' </summary>
    Private Sub Formulaire_Generer_1_Champ(ByVal p_ds_Table As DataTable, ByVal p_ds_Col As DataColumn)
        ' id_etape_vente becomes a combo only for detailed scenarios; in other tables it falls
        ' through to a numeric text box.
        If p_ds_Col.ColumnName = "id_etape_vente" AndAlso _Flag_ScenarioDet = True Then
            Formulaire_Generer_ComboBox(p_ds_Table, p_ds_Col)
            _idx_EtapeVente = _idx_Control
        ElseIf p_ds_Col.ColumnName = "id_etat_action" Then
            Formulaire_Generer_ComboBox(p_ds_Table, p_ds_Col)
            _idx_EtatAction = _idx_Control
        ElseIf p_ds_Col.ColumnName = "id_priorite" Then
            Formulaire_Generer_ComboBox(p_ds_Table, p_ds_Col)
            _idx_Priorite = _idx_Control
        ElseIf p_ds_Col.ColumnName = "id_service" AndAlso _Flag_Titre = True Then
            Formulaire_Generer_ComboBox(p_ds_Table, p_ds_Col)
            _idx_Service = _idx_Control
        ElseIf p_ds_Col.ColumnName = "code_couleur" Then
            Formulaire_Generer_Couleur(p_ds_Table, p_ds_Col)
            _idx_Couleur = _idx_Control
        ElseIf p_ds_Col.ColumnName = "num_icone" Then
            Formulaire_Generer_ComboBox_Icone(p_ds_Table, p_ds_Col)
            _idx_Icone = _idx_Control

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Boolean") Then
            ' Boolean columns get a check box; all integer, decimal and floating-point types get a
            ' numeric text box.
            Formulaire_Generer_CheckBox(p_ds_Table, p_ds_Col)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Byte") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Int16") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Int32") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Int64") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Decimal") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.Double") Then
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Numeric)

        ElseIf p_ds_Col.DataType Is Type.GetType("System.DateTime") Then
            Formulaire_Generer_DateTimeBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eDateTimeBoxDataType.DateTime)

        Else
            ' Any type not listed, strings included, gets a plain text box.
            Formulaire_Generer_TextBox(p_ds_Table, p_ds_Col, CalreVo.Controls.eTextBoxDataType.Text)

        End If

    End Sub

    ''' <summary>
    ''' Creates a bound VSTextBox unless the column is one of the hidden keys. The hidden list
    ''' applies only after the first control, so a hidden column that comes first is still shown,
    ''' read-only.
    ''' </summary>
    Private Sub Formulaire_Generer_TextBox(ByVal p_ds_Table As DataTable, _
                                           ByVal p_ds_Col As DataColumn, _
                                           ByVal p_DataType As CalreVo.Controls.eTextBoxDataType)
        If _idx_Control > -1 Then
            ' Pour ne pas afficher le champ type_vente
            ' Autres exemples de champs à ne pas afficher
            Select Case p_ds_Col.ColumnName
                Case "id_env"
                    Exit Sub
                Case "id_scenario_vente"
                    Exit Sub
                Case "id_famille_action"
                    Exit Sub
                Case "id_meta_list"
                    Exit Sub
                Case "cod_sect_naf"
                    Exit Sub
                Case "cod_erp"
                    ' cod_erp is shown only when the caller marks the table as linked to the ERP.
                    If _Flag_Table_ERPable = False Then
                        Exit Sub
                    End If
            End Select
        End If

        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 1

        ' The slot is filled only after the skip test, so a skipped column uses no index and
        ' leaves no gap in the layout.
        _Controls(_idx_Control) = New CalreVo.Controls.VSTextBox()
        With CType(_Controls(_idx_Control), CalreVo.Controls.VSTextBox)
            .BorderStyle = BorderStyle.FixedSingle
            .BoxWidth = 156
            .Size = New System.Drawing.Size(296, 20)
            .BoxBackColor = SystemColors.Window
            .BoxForeColor = SystemColors.WindowText
            .BoxRoBackColor = Color.LemonChiffon
            .BoxRoForeColor = Color.Black
            .LabelAlignment = StringAlignment.Near
            .Name = "txt_" & p_ds_Col.ColumnName
            .LabelText = frmAdminParam.Formulaire_Get_Lib_Colonne(p_ds_Col.ColumnName, True)
            .BoxDataType = p_DataType
            .TextAlign = HorizontalAlignment.Left
            .DecimalDigits = 2
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
            ' Bound to the "table.column" member of the data set, so edits reach the current row
            ' of the binding context once EndCurrentEdit runs.
            .BindData(ds_ListeParam, p_ds_Table.TableName & "." & p_ds_Col.ColumnName)
            ' The first field, normally the row's key, is read-only, except for id_env while
            ' creating an environment, where the user enters the new key.
            If _idx_Control = 0 AndAlso (p_ds_Col.ColumnName <> "id_env" OrElse _ModeSaisie <> eModeSaisie.Creation) Then
                .ReadOnly = True
            Else
                Select Case p_ds_Col.ColumnName
                    Case _Column_Filtre, "id_equipecom", "colonne"
                        ' Si c'est le champs servant à filtrer, on n'autorise pas la modification
                        .ReadOnly = True
                    Case Else
                        ' Focus goes to the first editable field generated; read-only fields never
                        ' take it.
                        If _idx_Focus = -1 Then
                            _idx_Focus = _idx_Control
                        End If
                End Select
            End If

            ' An environment id must lie between 1 and 250.
            If p_ds_Col.ColumnName = "id_env" Then
                .MinValue = 1
                .MaxValue = 250
            End If

            If p_ds_Col.ColumnName = "cod_erp" Then
                .CharacterCasing = CharacterCasing.Upper
            End If

        End With
    End Sub

    ''' <summary>
    ''' Date fields are always editable and can take the initial focus.
    ''' </summary>
    Private Sub Formulaire_Generer_DateTimeBox(ByVal p_ds_Table As DataTable, _
                                           ByVal p_ds_Col As DataColumn, _
                                           ByVal p_DataType As CalreVo.Controls.eDateTimeBoxDataType)
        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 1

        _Controls(_idx_Control) = New CalreVo.Controls.VSDateTimeBox()
        With CType(_Controls(_idx_Control), CalreVo.Controls.VSDateTimeBox)
            .BorderStyle = BorderStyle.FixedSingle
            .BoxWidth = 156
            .Size = New System.Drawing.Size(296, 20)
            .BoxBackColor = SystemColors.Window
            .BoxForeColor = SystemColors.WindowText
            .BoxRoBackColor = Color.LemonChiffon
            .BoxRoForeColor = Color.Black
            .LabelAlignment = StringAlignment.Near
            .Name = "dat_" & p_ds_Col.ColumnName
            .LabelText = frmAdminParam.Formulaire_Get_Lib_Colonne(p_ds_Col.ColumnName, True)
            .BoxDataType = p_DataType
            .TextAlign = HorizontalAlignment.Left
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
            .BindData(ds_ListeParam, p_ds_Table.TableName & "." & p_ds_Col.ColumnName)
        End With
        If _idx_Focus = -1 Then
            _idx_Focus = _idx_Control
        End If
    End Sub

    ''' <summary>
    ''' Check boxes are bound but never take the initial focus.
    ''' </summary>
    Private Sub Formulaire_Generer_CheckBox(ByVal p_ds_Table As DataTable, _
                                           ByVal p_ds_Col As DataColumn)
        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 1

        _Controls(_idx_Control) = New CalreVo.Controls.VSCheckBox()
        With CType(_Controls(_idx_Control), CalreVo.Controls.VSCheckBox)
            .Size = New System.Drawing.Size(296, 20)
            .LabelAlignment = StringAlignment.Near
            .Name = "chk_" & p_ds_Col.ColumnName
            .LabelText = frmAdminParam.Formulaire_Get_Lib_Colonne(p_ds_Col.ColumnName, True)
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
            .BindData(ds_ListeParam, p_ds_Table.TableName & "." & p_ds_Col.ColumnName)
            ' Records where the annule check box is, so that Param_Saisie_Charger can disable it.
            If p_ds_Col.ColumnName.ToLower = "annule" Then
                _idx_Annule = _idx_Control
            End If
        End With
    End Sub

    ''' <summary>
    ''' Lookup combos are not data-bound here; the Plug_Combos methods give them their lists,
    ''' Param_Saisie_Charger sets their value and Param_Saisie_Completer copies it back.
    ''' </summary>
    Private Sub Formulaire_Generer_ComboBox(ByVal p_ds_Table As DataTable, _
                                           ByVal p_ds_Col As DataColumn)
        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 1

        _Controls(_idx_Control) = New CalreVo.Controls.VSComboBox()
        With CType(_Controls(_idx_Control), CalreVo.Controls.VSComboBox)
            .BoxWidth = 156
            .Size = New System.Drawing.Size(296, 20)
            .BoxBackColor = SystemColors.Window
            .BoxForeColor = SystemColors.WindowText
            .LabelAlignment = StringAlignment.Near
            .Name = "cbo_" & p_ds_Col.ColumnName
            .LabelText = frmAdminParam.Formulaire_Get_Lib_Colonne(p_ds_Col.ColumnName, True)
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
        End With
        If _idx_Focus = -1 Then
            _idx_Focus = _idx_Control
        End If
    End Sub


    ''' <summary>
    ''' Icon combo: a narrower combo that shows nine images, with one item per image.
    ''' </summary>
    Private Sub Formulaire_Generer_ComboBox_Icone(ByVal p_ds_Table As DataTable, _
                                           ByVal p_ds_Col As DataColumn)
        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 1

        _Controls(_idx_Control) = New CalreVo.Controls.VSComboBox()
        With CType(_Controls(_idx_Control), CalreVo.Controls.VSComboBox)
            .BoxWidth = 80
            .Size = New System.Drawing.Size(220, 20)
            .BoxBackColor = SystemColors.Window
            .BoxForeColor = SystemColors.WindowText
            .LabelAlignment = StringAlignment.Near
            .Name = "cbo_" & p_ds_Col.ColumnName
            .LabelText = frmAdminParam.Formulaire_Get_Lib_Colonne(p_ds_Col.ColumnName, True)
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)

            ' A new image list is built on each call, and its order must match the item numbers
            ' added below.
            _Ima_Icones = New ImageList()
            _Ima_Icones.ImageSize = New Size(16, 16)
            With _Ima_Icones.Images
                .Add(resImages.vide)
                .Add(resImages.crm_proximite)
                .Add(resImages.restaurant)
                .Add(resImages.hotel)
                .Add(resImages.crm_concurrent)
                .Add(resImages.crm_partenaire)
                .Add(resImages.concurrent_du_client)
                .Add(resImages.partenaire_du_client)
                .Add(resImages.fournisseur_du_client)
            End With
            .ImageList = _Ima_Icones
            .ImageItemVisible = True
            ' Items 0 to 8 are added in the same order as the images, so the selected index can be
            ' saved directly as num_icone.
            .Items.Add(0)
            .Items.Add(1)
            .Items.Add(2)
            .Items.Add(3)
            .Items.Add(4)
            .Items.Add(5)
            .Items.Add(6)
            .Items.Add(7)
            .Items.Add(8)

        End With
        If _idx_Focus = -1 Then
            _idx_Focus = _idx_Control
        End If
    End Sub

    ''' <summary>
    ''' Colour field: a prompt label plus a picture box whose BackColor holds the colour; the colour
    ''' is not bound and is synchronised by hand on load and save.
    ''' </summary>
    Private Sub Formulaire_Generer_Couleur(ByVal p_ds_Table As DataTable, _
                                          ByVal p_ds_Col As DataColumn)
        ' ....Code lunatique pour générer tous les champs...
        _idx_Control += 2

        _Controls(_idx_Control) = New System.Windows.Forms.Label()
        With CType(_Controls(_idx_Control), System.Windows.Forms.Label)
            .Size = New System.Drawing.Size(296, 20)
            .Name = "lbl_" & p_ds_Col.ColumnName
            .BackColor = Color.Transparent
            .Text = g_Local.GetText("_#0512", "Cliquez ci-dessous pour modifier la couleur associée :")
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
        End With
        ' The picture box takes the next slot after the label, which is the slot that _idx_Couleur
        ' ends up pointing to.
        _idx_Control += 1

        _Controls(_idx_Control) = New System.Windows.Forms.PictureBox()
        With CType(_Controls(_idx_Control), System.Windows.Forms.PictureBox)
            .Size = New System.Drawing.Size(296, 20)
            .BackColor = Color.White
            .Name = "pic_" & p_ds_Col.ColumnName
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New System.Drawing.Point(8, 8 + 24 * _idx_Control)
        End With

        ' Clicking the picture box opens the colour dialog.
        AddHandler _Controls(_idx_Control).Click, AddressOf Couleur_Click
    End Sub

    ''' <summary>
    ''' Prepares a new row. Table-specific checks may refuse creation and return False before any
    ''' row is added. After a successful save, the Suivant button calls this again to start the next
    ''' row.
    ''' </summary>
    Private Function Param_Saisie_Initialiser() As Boolean
        If (_Flag_ScenarioDet = True) Then
            ' -1 is passed as the current step; in Param_Saisie_Charger the row's own step is
            ' passed in that place instead.
            _App_OpportEtape.Fill_Liste_EtapeDispo_ByScenario(ds_ListeEtape, CByte(_Id_Filtre), -1)
            If ds_ListeEtape.crmp_etape_vente.Rows.Count = 0 Then
                Dim Msg As String = g_Local.GetText("_#0214", "Création d'un paramètre")
                Dim Dspl As String = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0215", "Aucune étape de vente disponible")
                MsgBox(Dspl, MsgBoxStyle.Critical, Msg)
                Return False
            End If
            ' With a single step listed, Suivant is disabled, so only one detail row can be
            ' created from this opening.
            If ds_ListeEtape.crmp_etape_vente.Rows.Count = 1 Then
                btn_Suivant.Enabled = False
            End If
            ScenarioDet_Plug_Combos()
        End If
        If (_Flag_TypeAction = True) Then
            Type_Action_Plug_Combos()
        End If
        If (_Flag_Titre = True) Then
            Titre_Plug_Combos()
        End If
        ' A new relation starts with the first icon selected rather than with no selection.
        If (_Flag_Relation = True) Then
            CType(_Controls(_idx_Icone), CalreVo.Controls.VSComboBox).SelectedIndex = 0
        End If
        ' A list element needs a parent list; a zero filter means none was chosen.
        If (_Flag_Meta_List_Elt = True AndAlso _Id_Filtre = 0) Then
            Dim Msg As String = g_Local.GetText("_#0214", "Création d'un paramètre")
            Dim Dspl As String = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0308", "Sélectionnez d'abord une liste")
            MsgBox(Dspl, MsgBoxStyle.Critical, Msg)
            Return False
        End If

        _FormulaireCharge = False
        ' The helper adds the row to the data set and returns it; the binding position below
        ' assumes it is the last row.
        row_ListeParam = _App_Generique.Add_Row_Liste_Generique(ds_ListeParam, -1)
        ' The filter column is preset so that the new row belongs to the filtered parent; its text
        ' box is read-only.
        If _Column_Filtre.Length > 0 Then
            row_ListeParam(_Column_Filtre) = _Id_Filtre
        End If
        _FormulaireCharge = True
        ' Moves the bound controls onto the new row, which is the last one.
        Me.BindingContext(ds_ListeParam, ds_ListeParam.Tables(0).TableName).Position = ds_ListeParam.Tables(0).Rows.Count - 1
        If _idx_Focus > -1 Then
            Me.ActiveControl = _Controls(_idx_Focus)
            _Controls(_idx_Focus).Focus()
        End If
        ' The title is set on every new row, so it stays correct after Suivant.
        Me.Text = g_Local.GetText("_#0216", "Nouveau paramètre")
        Return True
    End Function

    ''' <summary>
    ''' Loads the existing row at _Idx_Param into the controls; it always returns True.
    ''' </summary>
    Private Function Param_Saisie_Charger() As Boolean
        row_ListeParam = ds_ListeParam.Tables(0).Rows(_Idx_Param)
        If (_Flag_ScenarioDet = True) Then
            ' The step list is built for the row's scenario and includes the row's own step, so
            ' the current value can be selected. Both ids go through CByte and CInt, so they must
            ' fit those types.
            _App_OpportEtape.Fill_Liste_EtapeDispo_ByScenario(ds_ListeEtape, CByte(row_ListeParam("id_scenario_vente")), CInt(row_ListeParam("id_etape_vente")))
            ScenarioDet_Plug_Combos()
        End If
        If (_Flag_TypeAction = True) Then
            Type_Action_Plug_Combos()
        End If
        If (_Flag_Titre = True) Then
            Titre_Plug_Combos()
        End If
        _FormulaireCharge = True
        ' Everything in the data set is accepted as the baseline, so HasChanges on save reports
        ' only what the user changed in this dialog.
        ds_ListeParam.AcceptChanges()
        Me.BindingContext(ds_ListeParam, ds_ListeParam.Tables(0).TableName).Position = _Idx_Param
        ' Unbound combos and the picture box are set only after binding, from the row's stored
        ' values.
        If _Flag_ScenarioDet = True Then
            CType(_Controls(_idx_EtapeVente), CalreVo.Controls.VSComboBox).SelectedValue = row_ListeParam("id_etape_vente")
        End If
        If _Flag_TypeAction = True Then
            CType(_Controls(_idx_EtatAction), CalreVo.Controls.VSComboBox).SelectedValue = row_ListeParam("id_etat_action")
            CType(_Controls(_idx_Priorite), CalreVo.Controls.VSComboBox).SelectedValue = row_ListeParam("id_priorite")
        End If
        If _Flag_Titre = True Then
            CType(_Controls(_idx_Service), CalreVo.Controls.VSComboBox).SelectedValue = row_ListeParam("id_service")
        End If
        ' code_couleur holds a 32-bit ARGB value; FromArgb turns it back into the colour shown in
        ' the picture box.
        If _Flag_CategorieMem = True Then
            CType(_Controls(_idx_Couleur), System.Windows.Forms.PictureBox).BackColor = System.Drawing.Color.FromArgb(CInt(row_ListeParam("code_couleur")))
        End If
        ' The stored icon number is used as the item index, which relies on items 0 to 8 matching
        ' the icons.
        If _Flag_Relation = True Then
            CType(_Controls(_idx_Icone), CalreVo.Controls.VSComboBox).SelectedIndex = CInt(row_ListeParam("num_icone"))
        End If
        ' When the first column is an id whose value is 0, the annule check box is disabled. The
        ' comparison of the row value with 0 is late-bound.
        If ds_ListeParam.Tables(0).Columns(0).ColumnName.StartsWith("id_") AndAlso row_ListeParam(0) = 0 Then
            If _idx_Annule > -1 Then
                CType(_Controls(_idx_Annule), CalreVo.Controls.VSCheckBox).Enabled = False
            End If
        End If
        If _idx_Focus > -1 Then
            Me.ActiveControl = _Controls(_idx_Focus)
            _Controls(_idx_Focus).Focus()
        End If
        ' For example, with _Titre "Étape" and a first column of 12, the title is "Étape #12".
        Me.Text = _Titre & " #" & row_ListeParam(0)
        Return True
    End Function

    ''' <summary>
    ''' Fills the step combo: the text shown comes from lib_etape_vente and the selected value from
    ''' id_etape_vente.
    ''' </summary>
    Private Sub ScenarioDet_Plug_Combos()
        With CType(_Controls(_idx_EtapeVente), CalreVo.Controls.VSComboBox)
            .DataSource = ds_ListeEtape.crmp_etape_vente
            .DisplayMember = "lib_etape_vente"
            .ValueMember = "id_etape_vente"
        End With
    End Sub

    ''' <summary>
    ''' Action state and priority lists come from the application cache, using the libelle text and
    ''' the id value.
    ''' </summary>
    Private Sub Type_Action_Plug_Combos()
        With CType(_Controls(_idx_EtatAction), CalreVo.Controls.VSComboBox)
            .DataSource = _App_Cache.dt_EtatAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
        With CType(_Controls(_idx_Priorite), CalreVo.Controls.VSComboBox)
            .DataSource = _App_Cache.dt_Priorite
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
    End Sub

    ''' <summary>
    ''' Services list from the cache, for the combo in the crmp_titre table.
    ''' </summary>
    Private Sub Titre_Plug_Combos()
        With CType(_Controls(_idx_Service), CalreVo.Controls.VSComboBox)
            .DataSource = _App_Cache.ds_Service.crmp_service
            .DisplayMember = "lib_service"
            .ValueMember = "id_service"
        End With
    End Sub

    ''' <summary>
    ''' Copies every unbound control back into the row; it runs before validation so that the checks
    ''' and the write see the user's choices.
    ''' </summary>
    Private Sub Param_Saisie_Completer()
        ' For detailed scenarios both the step id and its label are stored, keeping
        ' lib_etape_vente in step with the chosen id.
        If _Flag_ScenarioDet = True Then
            row_ListeParam("id_etape_vente") = CType(_Controls(_idx_EtapeVente), CalreVo.Controls.VSComboBox).SelectedValueMember
            row_ListeParam("lib_etape_vente") = CType(_Controls(_idx_EtapeVente), CalreVo.Controls.VSComboBox).SelectedDisplayMember
        End If
        If _Flag_TypeAction = True Then
            row_ListeParam("id_etat_action") = CType(_Controls(_idx_EtatAction), CalreVo.Controls.VSComboBox).SelectedValueMember
            row_ListeParam("id_priorite") = CType(_Controls(_idx_Priorite), CalreVo.Controls.VSComboBox).SelectedValueMember
        End If
        If _Flag_Titre = True Then
            row_ListeParam("id_service") = CType(_Controls(_idx_Service), CalreVo.Controls.VSComboBox).SelectedValueMember
        End If
        ' The colour is stored as ARGB; this matches the FromArgb call used when loading.
        If _Flag_CategorieMem = True Then
            row_ListeParam("code_couleur") = CType(_Controls(_idx_Couleur), System.Windows.Forms.PictureBox).BackColor.ToArgb()
        End If
        ' The selected index is stored as num_icone; index 0 is the first image.
        If _Flag_Relation = True Then
            row_ListeParam("num_icone") = CType(_Controls(_idx_Icone), CalreVo.Controls.VSComboBox).SelectedIndex
        End If

        ' Pour la table commune_fr, on calcule le soundex de la ville
        If _Flag_Commune_fr = True Then
            ' Recomputed on every save so that it always follows the current ville. A null ville
            ' is left to validation.
            If Not IsDBNull(row_ListeParam("ville")) Then
                ' The soundex is derived from the ville column of the row itself.
                row_ListeParam("soundex_ville") = _oSoundex.CalcSpellingSoundex(CStr(row_ListeParam("ville")), 100)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False after showing a message when any check fails: text box validation, then each
    ''' lib_ column in turn, then, when creating an environment, a duplicate id_env.
    ''' </summary>
    Private Function Param_Saisie_Valider() As Boolean
        If _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) = False Then
            Return False
        End If

        ' Contrôle des champs obligatoires

        Dim col As DataColumn
        ' Every column whose name starts with lib_ is mandatory; a null value also fails, because
        ' DBNull.ToString gives an empty string.
        For Each col In ds_ListeParam.Tables(0).Columns
            If col.ColumnName.StartsWith("lib_") = True Then
                If row_ListeParam(col).ToString.Trim().Length = 0 Then
                    ' The message names the raw column, not its localised label.
                    Dim Msg As String = g_Local.GetText("_#0309", "Le champ '%1' est obligatoire", New String() {col.ColumnName})
                    MsgBox(Msg)
                    Return False
                End If
            End If
        Next

        ' A new environment id is checked against the existing ones here, and only in creation
        ' mode.
        If _Flag_Env = True AndAlso _ModeSaisie = eModeSaisie.Creation Then
            col = ds_ListeParam.Tables(0).Columns("id_env")
            If _App_Env.Exists_Env(CInt(row_ListeParam(col))) Then
                Dim Msg As String
                Msg = g_Local.GetText("_#1399", "Cet environnement existe déjà.")
                MsgBox(Msg, MsgBoxStyle.Critical, "")
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shared by OnClosing and Suivant. It completes and validates the row, commits the bound
    ''' edits, then creates or updates. It returns True when the form may go on, including when the
    ''' user declines the confirmation, which discards the changes.
    ''' </summary>
    Private Function Param_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim Msg As String
        Dim Dspl As String

        ' Unbound values must reach the row before validation reads it.
        Param_Saisie_Completer()

        If Param_Saisie_Valider() = False Then
            Return False
        End If

        ' Pushes any pending edit from the bound controls into the row so that GetChanges includes
        ' it.
        Me.BindingContext(ds_ListeParam, ds_ListeParam.Tables(0).TableName).EndCurrentEdit()

        If _ModeSaisie = eModeSaisie.Creation Then
            ' ==================
            ' Création de paramètre
            ' ------------------

            If p_Confirmer = True Then
                Dspl = g_Local.GetText("_#0214", "Création d'un paramètre")
                Msg = g_Local.GetText("_#0217", "Voulez-vous enregistrer le nouveau paramètre ?")
                ' Answering No discards every pending change and returns True, so a close still
                ' goes ahead.
                If MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Dspl) = MsgBoxResult.No Then
                    Param_Data_Annuler()
                    Return True
                End If
            End If

            Return Param_Data_Creer()
        Else
            ' =====================
            ' Modification de paramètre
            ' ---------------------

            ' Si rien n'a changé, on ne fait rien...
            If CalreVo.Kernel.DatasetTools.HasChanges(ds_ListeParam) = False Then
                ' With no change nothing is written, and _SaisieEnregistree keeps its value.
                Return True
            End If

            If p_Confirmer = True Then
                Dspl = g_Local.GetText("_#0218", "Modification d'un paramètre")
                Msg = g_Local.GetText("_#0244", "Voulez-vous enregistrer les modifications apportées à ce paramètre ?")
                If MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Dspl) = MsgBoxResult.No Then
                    Param_Data_Annuler()
                    Return True
                End If
            End If

            ' The write's result decides whether the form may close.
            Return Param_Data_Modifier()
        End If
    End Function

    ''' <summary>
    ''' Cancels the pending edit of the bound controls, then rejects all uncommitted changes, which
    ''' removes a row added for creation.
    ''' </summary>
    Private Sub Param_Saisie_Abandonner()
        Me.BindingContext(ds_ListeParam, ds_ListeParam.Tables(0).TableName).CancelCurrentEdit()
        Param_Data_Annuler()
    End Sub

    ''' <summary>
    ''' Sends only the changes to the application layer. On success they are accepted and the entry
    ''' is marked as saved; on failure a message is shown and False keeps the form open with the
    ''' changes kept.
    ''' </summary>
    Private Function Param_Data_Creer() As Boolean
        Dim Msg As String
        Dim Dspl As String

        _FormulaireCharge = False
        If _Flag_ScenarioDet Then
            ' Detailed scenarios use their own update method, which needs the changes as the typed
            ' scenario data set.
            If _App_OpportEtape.Update_Liste_ScenarioDet(CType(ds_ListeParam.GetChanges(), StorageArea.dsScenarioDet1)) Then
                ds_ListeParam.AcceptChanges()
                _SaisieEnregistree = True
                _FormulaireCharge = True
                Return True
            Else
                Dspl = g_Local.GetText("_#0214", "Création d'un paramètre")
                Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_OpportEtape.ErrorMsg
                MsgBox(Msg, MsgBoxStyle.Critical, Dspl)
                _FormulaireCharge = True
                Return False
            End If
        Else
            ' All other tables go through the generic update, which receives only the changed
            ' rows.
            If _App_Generique.Update_Liste_Generique(ds_ListeParam.GetChanges()) Then
                If _Flag_Commune_fr = True Then
                    ' After a successful addition to the towns table, the town version is
                    ' incremented.
                    _App_Geo.Increment_Version_Communes(False)
                End If
                ds_ListeParam.AcceptChanges()
                _SaisieEnregistree = True
                _FormulaireCharge = True
                Return True

            Else
                Dspl = g_Local.GetText("_#0214", "Création d'un paramètre")
                Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_Cache.ErrorMsg
                MsgBox(Msg, MsgBoxStyle.Critical, Dspl)
                _FormulaireCharge = True
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Same flow as Param_Data_Creer for an existing row, with the modification messages.
    ''' </summary>
    Private Function Param_Data_Modifier() As Boolean
        Dim Msg As String
        Dim Dspl As String

        _FormulaireCharge = False
        If _Flag_ScenarioDet Then
            If _App_OpportEtape.Update_Liste_ScenarioDet(CType(ds_ListeParam.GetChanges(), StorageArea.dsScenarioDet1)) Then
                ds_ListeParam.AcceptChanges()
                _SaisieEnregistree = True
                _FormulaireCharge = True
                Return True
            Else
                ' Erreur SQL
                Dspl = g_Local.GetText("_#0218", "Modification d'un paramètre")
                Msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_OpportEtape.ErrorMsg
                MsgBox(Msg, MsgBoxStyle.Critical, Dspl)
                _FormulaireCharge = True
                Return False
            End If
        Else
            ' Saving a change to a town also increments the towns version, as creation does.
            If _App_Generique.Update_Liste_Generique(ds_ListeParam.GetChanges()) Then
                If _Flag_Commune_fr = True Then
                    _App_Geo.Increment_Version_Communes(False)
                End If
                ds_ListeParam.AcceptChanges()
                _SaisieEnregistree = True
                _FormulaireCharge = True
                Return True
            Else
                ' Erreur SQL
                Dspl = g_Local.GetText("_#0218", "Modification d'un paramètre")
                Msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Cache.ErrorMsg
                MsgBox(Msg, MsgBoxStyle.Critical, Dspl)
                _FormulaireCharge = True
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' RejectChanges undoes every uncommitted change in the whole data set, not only the current
    ''' row.
    ''' </summary>
    Private Sub Param_Data_Annuler()
        _FormulaireCharge = False
        ' Rows added since the last accept are removed and modified rows get back their original
        ' values.
        ds_ListeParam.RejectChanges()
        _FormulaireCharge = True
    End Sub

    ''' <summary>
    ''' Changes only the picture box colour; the row gets the new value from Param_Saisie_Completer
    ''' on save.
    ''' </summary>
    Private Sub Couleur_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oColorDialog As New ColorDialog
        ' The dialog opens on the current colour, and Cancel leaves that colour unchanged.
        oColorDialog.Color = CType(sender, System.Windows.Forms.PictureBox).BackColor
        If oColorDialog.ShowDialog() = DialogResult.OK Then
            CType(sender, System.Windows.Forms.PictureBox).BackColor = oColorDialog.Color
        End If


    End Sub

#End Region

    ' ====================================================================
    ' PROCEDURE : BOUTON OK
    ' PURPOSE :  On ferme la fenetre, ce qui déclenche la fonction de sauvegarde
    ' INPUTS : sender, e
    ' ====================================================================
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' With this flag set, OnClosing saves without asking for confirmation.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    ' ====================================================================
    ' PROCEDURE : BOUTON OK et SUIVANT 
    ' PURPOSE :  On sauvegarde la fonction, puis on créé un nouveau paramètre
    ' ====================================================================
    Private Sub btn_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Suivant.Click
        ' Saves without confirmation and, on success, adds the next new row on the same form; when
        ' the save fails, the current row stays for correction.
        If Param_Saisie_Enregistrer(False) = True Then
            Param_Saisie_Initialiser()
        End If
    End Sub

    ' ====================================================================
    ' PROCEDURE : BOUTON ANNULER
    ' PURPOSE : positionne le flag _btn_Escape à true, l'utilisateur n'a pas validé
    '        et le traitement sera un peu différent sur la fermeture de la fenêtre (CLOSING)
    ' ====================================================================
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Same path as Escape: OnClosing abandons the pending entry.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

        End Select
    End Sub

End Class
