''' <summary>
''' Builds a data-entry tab page at run time from a table's field metadata, with one input control
''' per active field, each bound to a column of a detail dataset. The constructor stores the tab and
''' table id and loads the field list through claAppMeta. It then creates the empty detail dataset
''' and computes the scale factors before generating the controls, because every size and position
''' is computed from the scaled values. Each generator method advances the shared index _idx_Control
''' and fills that slot of _Controls. Enable_Controls, Count and HasChanges then work on the
''' controls and dataset built here.
''' </summary>
Public Class claWinMeta

    ''' <summary>
    ''' Supplies the field metadata rows, the list elements for combo boxes and the change check
    ''' used by HasChanges.
    ''' </summary>
    Private _App_Meta As AppLayer.claAppMeta
    ''' <summary>
    ''' Every generated control binds to table crmd_meta_data of this dataset, and callers reach it
    ''' through ds_DetailData.
    ''' </summary>
    Private _ds_DetailData As StorageArea.dsMetaData0
    Private _Id_Table As StorageArea.eSchemaTable



    ''' <summary>
    ''' Set to 0 by the constructor and otherwise only read or written through Id_Cle.
    ''' </summary>
    Private _Id_Cle As Integer
    Private _Onglet As System.Windows.Forms.TabPage

    Private _Controls() As System.Windows.Forms.Control
    ''' <summary>
    ''' Index of the last filled slot in _Controls; -1 means no control has been created yet.
    ''' </summary>
    Private _idx_Control As Integer = -1
    ''' <summary>
    ''' Left edge per screen column, indexed by ecran_num_colonne: 0, 8 and 328 (8 + 312 + 8) before
    ''' scaling.
    ''' </summary>
    Private _ecran_x() As Integer = {0, 8, 8 + 312 + 8}
    Private _ecran_y As Integer = 8
    ''' <summary>
    ''' Vertical pitch between lines, so a control on line n sits at _ecran_y + n * this value.
    ''' </summary>
    Private _Hauteur_Controle_Simple As Integer = 24
    Private _Largeur_Controle As Integer = 296
    Private _ctMax_champs As Integer = 30
    ''' <summary>
    ''' Both factors stay 1 unless SetScaleFactor changes them in f_Init_ScaleFactor.
    ''' </summary>
    Private _XScaleFactor As Single = 1
    Private _YScaleFactor As Single = 1

    '----------------------------------------------------------------------------------------------------
    Public Sub New(ByVal p_Onglet As System.Windows.Forms.TabPage, ByVal p_Id_Table As StorageArea.eSchemaTable)


        '-- sauvegardes --
        _Onglet = p_Onglet
        _Id_Table = p_Id_Table

        '-- valeurs par defaut --
        _Id_Cle = 0

        '-- chargement du schema -- REFLEX 2.4
        _App_Meta = New AppLayer.claAppMeta(g_WinUser.ID_Env, g_WinUser.ID_User, p_Id_Table)
        ' The dataset must exist before f_Generer_Champs runs, since each generator calls BindData
        ' on it.
        _ds_DetailData = New StorageArea.dsMetaData0
        _ds_DetailData.crmd_meta_data.IdentifyColumns()

        '-- scaling --
        Me.f_Init_ScaleFactor()

        '-- creation des champs --
        Me.f_Generer_Champs()

    End Sub

    Public Property Id_Cle() As Integer
        Get
            Return _Id_Cle
        End Get

        Set(ByVal Value As Integer)
            _Id_Cle = Value
        End Set

    End Property

    Public ReadOnly Property ds_DetailData() As StorageArea.dsMetaData0
        Get
            Return _ds_DetailData
        End Get
    End Property

    ''' <summary>
    ''' After generation the array is trimmed to the created controls, so with none it is empty and
    ''' this returns 0.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return _Controls.GetUpperBound(0) + 1
        End Get
    End Property

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Init_ScaleFactor()

        Dim l_Form As System.Windows.Forms.Form

        '-- maj x_screen_factor & y_screen_factor --
        l_Form = _Onglet.FindForm
        ' The scale factors come from the form that contains the tab; FindForm returns Nothing if
        ' the tab is not yet placed on a form.
        CalreVo.Kernel.SystemTools.SetScaleFactor(_Onglet.FindForm, _XScaleFactor, _YScaleFactor)

        '-- scaling des controles --
        _Largeur_Controle = 296 * _XScaleFactor
        ' With both factors at 1.25, the width 296 becomes 370 and the line height 24 becomes 30.
        _Hauteur_Controle_Simple = 24 * _YScaleFactor

        '-- positionnement des ecrans --
        _ecran_x(1) = _ecran_x(1) * _XScaleFactor
        ' These multiply the current values, so they are applied once, from the constructor only;
        ' with X factor 1.25, column 2 moves from 328 to 410.
        _ecran_x(2) = _ecran_x(2) * _XScaleFactor

        _ecran_y = _ecran_y * _YScaleFactor

    End Sub

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Generer_Champs()
        Dim l_Num_Ligne_ecran() As Integer = {0, -1, -1}
        Dim l_row As StorageArea.dsMetaChamp0.crmp_meta_champRow

        ' Room for one control per field row, which is at least as many as can be generated
        ' across all columns.
        ReDim _Controls(_App_Meta.ds_ListeMetaChamp.crmp_meta_champ.Rows.Count - 1)

        '-- champ standard --
        For Each l_row In _App_Meta.ds_ListeMetaChamp.crmp_meta_champ.Rows
            ' Inactive fields are skipped, and so are fields once a column's counter reaches 15.
            ' Columns 1 and 2 therefore hold at most 16 lines (0 to 15), and column 0 at most 15
            ' (1 to 15).
            If l_row.actif = True AndAlso l_Num_Ligne_ecran(l_row.ecran_num_colonne) < 15 Then

                l_Num_Ligne_ecran(l_row.ecran_num_colonne) += 1

                Select Case l_row.type_champ
                    Case eMetaTypeChamp.TEXTE, eMetaTypeChamp.ENTIER, eMetaTypeChamp.DECIMAL
                        f_Generer_TextBox(l_row, l_Num_Ligne_ecran(l_row.ecran_num_colonne))
                    Case eMetaTypeChamp.JOUR_HEURE, eMetaTypeChamp.JOUR
                        f_Generer_DateTimeBox(l_row, l_Num_Ligne_ecran(l_row.ecran_num_colonne))
                    Case eMetaTypeChamp.BOOLEEN
                        f_Generer_CheckBox(l_row, l_Num_Ligne_ecran(l_row.ecran_num_colonne))
                    Case eMetaTypeChamp.LISTE
                        f_Generer_ComboBox(l_row, l_Num_Ligne_ecran(l_row.ecran_num_colonne))

                    Case Else
                        ' For an unknown type the line counter has already advanced, so that line
                        ' stays blank and no control is created.
                        MsgBox("Internal Error : Type champ '" & l_row.type_champ & "' not found", MsgBoxStyle.Critical)
                End Select

            End If
        Next

        '-- ajustement & affichage --
        ReDim Preserve _Controls(_idx_Control)

        ' The preceding ReDim Preserve leaves exactly the created controls, so AddRange receives
        ' no empty slots.
        If _idx_Control > -1 Then _Onglet.Controls.AddRange(_Controls)

    End Sub

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Generer_TextBox(ByVal p_row As StorageArea.dsMetaChamp0.crmp_meta_champRow, ByVal p_Num_Ligne_reel As Integer)

        ' The array was sized to the number of field rows and at most one control is made per row,
        ' so this index stays in range.
        _idx_Control += 1
        _Controls(_idx_Control) = New CalreVo.Controls.VSTextBox

        With CType(_Controls(_idx_Control), CalreVo.Controls.VSTextBox)

            '-- parametrage --
            .BorderStyle = BorderStyle.FixedSingle
            ' The box width is fixed and unscaled, while the overall Size width follows the X
            ' scale factor.
            .BoxWidth = 156
            .Size = New Size(_Largeur_Controle, 20)
            .BoxBackColor = System.Drawing.SystemColors.Window
            .BoxForeColor = System.Drawing.SystemColors.WindowText
            .BoxRoBackColor = Color.LemonChiffon
            .BoxRoForeColor = Color.Black
            .LabelAlignment = System.Drawing.StringAlignment.Near
            ' A zero value is shown as an empty box.
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString

            '-- propriétés --------------------
            .Name = "txt_champ_" & p_row.num_champ


            .LabelText = p_row.lib_champ
            Select Case p_row.type_champ
                Case eMetaTypeChamp.ENTIER
                    .BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
                    .TextAlign = HorizontalAlignment.Right
                Case eMetaTypeChamp.DECIMAL
                    .BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
                    .TextAlign = HorizontalAlignment.Right
                    ' Number of decimals shown, taken from the field's nb_decimale.
                    .DecimalDigits = p_row.nb_decimale
                    .ThousandsVisible = True
                Case Else
                    .BoxDataType = CalreVo.Controls.eTextBoxDataType.Text
                    .TextAlign = HorizontalAlignment.Left
            End Select

            .Location = New Point(_ecran_x(p_row.ecran_num_colonne), _ecran_y + _Hauteur_Controle_Simple * p_Num_Ligne_reel)

            ' Binds to the column named after the field number, for example num_champ 5 gives
            ' crmd_meta_data.val_champ_5, so that column must exist in the dataset.
            .BindData(_ds_DetailData, "crmd_meta_data.val_champ_" & p_row.num_champ)

        End With
    End Sub

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Generer_DateTimeBox(ByVal p_row As StorageArea.dsMetaChamp0.crmp_meta_champRow, ByVal p_Num_Ligne_reel As Integer)

        _idx_Control += 1
        _Controls(_idx_Control) = New CalreVo.Controls.VSDateTimeBox

        With CType(_Controls(_idx_Control), CalreVo.Controls.VSDateTimeBox)

            '-- parametrage --
            .BorderStyle = BorderStyle.FixedSingle
            .Size = New Size(_Largeur_Controle, 20)
            .BoxBackColor = System.Drawing.SystemColors.Window
            .BoxForeColor = System.Drawing.SystemColors.WindowText
            .BoxRoBackColor = Color.LemonChiffon
            .BoxRoForeColor = Color.Black
            .LabelAlignment = System.Drawing.StringAlignment.Near
            .TextAlign = HorizontalAlignment.Left

            '-- properties --------------------

            .Name = "dat_champ_" & p_row.num_champ


            .LabelText = p_row.lib_champ
            Select Case p_row.type_champ
                Case eMetaTypeChamp.JOUR ' date
                    .BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
                    ' Date-only boxes are 82 wide and date-time boxes 136 wide, neither scaled.
                    .BoxWidth = 82
                Case Else
                    .BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateTime
                    .BoxWidth = 136
            End Select


            .Location = New Point(_ecran_x(p_row.ecran_num_colonne), _ecran_y + _Hauteur_Controle_Simple * p_Num_Ligne_reel)


            .BindData(_ds_DetailData, "crmd_meta_data.val_champ_" & p_row.num_champ)

        End With

    End Sub

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Generer_CheckBox(ByVal p_row As StorageArea.dsMetaChamp0.crmp_meta_champRow, ByVal p_Num_Ligne_reel As Integer)

        _idx_Control += 1
        _Controls(_idx_Control) = New CalreVo.Controls.VSCheckBox

        With CType(_Controls(_idx_Control), CalreVo.Controls.VSCheckBox)

            '-- parametrage --
            .Size = New Size(_Largeur_Controle, 20)
            .LabelAlignment = System.Drawing.StringAlignment.Near

            '-- propriétés --------------------
            .Name = "chk_champ_" & p_row.num_champ


            .LabelText = p_row.lib_champ


            .Location = New Point(_ecran_x(p_row.ecran_num_colonne), _ecran_y + _Hauteur_Controle_Simple * p_Num_Ligne_reel)


            ' Boolean fields bind to the same val_champ_ column pattern as the other generators.
            .BindData(_ds_DetailData, "crmd_meta_data.val_champ_" & p_row.num_champ)

        End With
    End Sub

    '----------------------------------------------------------------------------------------------------
    Private Sub f_Generer_ComboBox(ByVal p_row As StorageArea.dsMetaChamp0.crmp_meta_champRow, ByVal p_Num_Ligne_reel As Integer)

        Dim l_ds_DetailList As New StorageArea.dsMetaListElt0
        ' This empty table is replaced by the copy taken after the list is loaded.
        Dim l_dt As New DataTable 'pour remontée des données

        _idx_Control += 1
        _Controls(_idx_Control) = New CalreVo.Controls.VSComboBox

        With CType(_Controls(_idx_Control), CalreVo.Controls.VSComboBox)
            '-- parametrage --
            .BoxWidth = 156
            .Size = New Size(_Largeur_Controle, 21)
            .BoxBackColor = System.Drawing.SystemColors.Window
            .BoxForeColor = System.Drawing.SystemColors.WindowText
            .LabelAlignment = System.Drawing.StringAlignment.Near

            '-- propriétés --------------------
            .Name = "cbo_champ_" & p_row.num_champ


            .LabelText = p_row.lib_champ


            .Location = New Point(_ecran_x(p_row.ecran_num_colonne), _ecran_y + _Hauteur_Controle_Simple * p_Num_Ligne_reel)
            'load liste 
            _App_Meta.Fill_Liste_Meta_Elt_ByList(l_ds_DetailList, p_row.id_meta_list, False, True)
            ' DataTable.Copy gives the combo box its own table of structure and rows, separate
            ' from l_ds_DetailList.
            l_dt = l_ds_DetailList.crmp_meta_list_elt.Copy

            .DataSource = l_dt
            .DisplayMember = "lib_meta_list_elt"
            .ValueMember = "id_meta_list_elt"
            ' The first element is preselected before binding, and BindData then links the
            ' selection to the field's column.
            .SelectedIndex = 0
            'selection par default
            .BindData(_ds_DetailData, "crmd_meta_data.val_champ_" & p_row.num_champ)

        End With
    End Sub

    '----------------------------------------------------------------------------------------------------
    Public Function HasChanges() As Boolean
        ' Changes are judged on the detail dataset by claAppMeta, not by the controls.
        Return _App_Meta.HasChanges(_ds_DetailData)
    End Function

    '----------------------------------------------------------------------------------------------------
    Public Sub Enable_Controls(ByVal p_Enable As Boolean)
        Dim l_Control As System.Windows.Forms.Control

        For Each l_Control In _Controls
            ' The controls are switched together, and with none generated the loop does nothing.
            l_Control.Enabled = p_Enable
        Next

    End Sub

End Class
