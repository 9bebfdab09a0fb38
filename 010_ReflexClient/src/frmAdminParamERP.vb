' Lets the user copy parameters read from an ERP database into a local parameter table, then save
' them. The caller first fills the public fields (environment, ERP code, table id and name, target
' DataSet ds_ListeParam2, _App_Synchro) and then calls Formulaire_Configurer. That call lays out
' both grids, connects to the ERP, loads the left list, binds the right list and removes from the
' left any code already on the right. Rows move from left to right by drag-drop or by the import
' buttons through Param_importer. Closing the form goes through OnClosing, which saves through
' Param_Saisie_Enregistrer unless Annuler was clicked.
#Region " Imports "
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.ComponentModel
#End Region

Public Class frmAdminParamERP
    Inherits System.Windows.Forms.Form

#Region " Declarations "
    ''' <summary>
    ''' Environment id given to both data-access objects built in Formulaire_Configurer, so it must
    ''' be set before that call.
    ''' </summary>
    Public _Id_Env As Integer = 0
    Public _Cod_ERP_Env As String = ""
    ''' <summary>
    ''' Table to import; checked by Test_Table_Importable and passed to Fill_Liste_Param.
    ''' </summary>
    Public _Id_Table_Param As eSchemaTable
    Public _Nom_Table_Param As String = ""
    ''' <summary>
    ''' Must be assigned by the caller before Formulaire_Configurer, because Formulaire_Initialiser
    ''' resets it to Nothing and Param_Init_grille_2 reads its Tables(0); imported rows are added to
    ''' that table and saved from it.
    ''' </summary>
    Public ds_ListeParam2 As System.Data.DataSet
    ''' <summary>
    ''' Must be set by the caller; Param_Charger_Liste_1 uses it to read the declared ERP bases.
    ''' _App_Generique, by contrast, is replaced in Formulaire_Configurer.
    ''' </summary>
    Public _App_Synchro As claAppSynchro
    Public _App_Generique As claAppGenerique
    Private _App_ERP As claAppERP
    Private ds_ListeParam1 As dsParamERP0
    Private dv_ListeParam1 As System.Data.DataView
    Private dv_ListeParam2 As System.Data.DataView
    ''' <summary>
    ''' Column names of the right-hand table, found by prefix in Param_Init_grille_2; later loading,
    ''' purging and importing index rows with them.
    ''' </summary>
    Private _ColumnName_Id As String = ""
    Private _ColumnName_Libelle As String = ""
    Private _ColumnName_Cod_ERP As String = ""
    ''' <summary>
    ''' Id seed passed to Add_Row_Liste_Generique; after each added row it becomes that row's id
    ''' plus one, so a batch gets consecutive ids.
    ''' </summary>
    Private _NextId As Integer = -1
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' Together these two flags decide in OnClosing whether to skip saving, save directly or ask
    ''' first.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    ''' <summary>
    ''' Set only after a successful update, so the dialog returns OK only when something was
    ''' actually saved.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
#End Region

#Region " Form Events Procedures "

    ''' <summary>Fonction lancée lors de la création du formulaire</summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Conversion du formulaire
        Formulaire_Initialiser()

    End Sub

    ''' <summary>Fonction lancée lors de l'appui sur l'une des touches du clavier</summary>
    ''' <param name="e">Evènement lancé</param>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Closing this way still runs OnClosing with _Btn_OK_clic False, so pending imports
        ' trigger the confirmation prompt.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>Fonction lancée à la fermeture du formulaire</summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Annuler bypasses saving entirely and reports Abort.
        If _Btn_Escape_clic = True Then
            Me.DialogResult = DialogResult.Abort
            Exit Sub
        End If

        ' Confirmation is asked unless OK was clicked. A No answer returns True without saving, so
        ' the form closes. A failed update cancels the close and clears the OK flag, so the next
        ' attempt asks again.
        If Param_Saisie_Enregistrer(Not _Btn_OK_clic) = True Then
            Me.DialogResult = IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Abort)
        Else
            _Btn_OK_clic = False
            e.Cancel = True
        End If
    End Sub

#End Region

#Region " Inits "

    ''' <summary>Initialisation du formulaire</summary>
    Private Sub Formulaire_Initialiser()

        '------------- Initialisation des objets globaux --------------'
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' Fresh typed dataset for the ERP list; its Tables(0) is needed by Param_Init_grille_1
        ' before any data is loaded.
        ds_ListeParam1 = New dsParamERP0
        ds_ListeParam2 = Nothing

        '---------------- Application de la localisation --------------'
        Formulaire_Localiser()


        '---------------------       Valeurs par défaut        -------------------'
        Me.Text = ""

    End Sub


    ''' <summary>Initialisation du formulaire (méthode principale)</summary>
    Public Function Formulaire_Configurer() As Boolean

        '---------------------------------------------'
        '-- Création des objets d'accès aux données --'
        '---------------------------------------------'
        _App_Generique = New claAppGenerique(_Id_Env, g_WinUser.ID_User)
        ' Built after the caller has set _Id_Env and _Cod_ERP_Env; Param_Charger_Liste_1 connects
        ' through this object.
        _App_ERP = New claAppERP(_Id_Env, _Cod_ERP_Env)

        '--------------------------'
        '-- Configuration apparence --'
        '--------------------------'
        Param_Init_grille_1()
        ' Grid 2 setup must succeed because it discovers the column names that
        ' Param_Charger_Liste_2 and Param_Purger_Liste_1 rely on.
        If Not Param_Init_grille_2() Then Return False

        '----------------------------------'
        '-- Chargement de la liste de Paramètres
        '----------------------------------'
        If Not Param_Charger_Liste_1() Then Return False
        ' Order matters: the purge needs both lists filled, and the right list is committed before
        ' the user adds anything.
        Param_Charger_Liste_2()
        Param_Purger_Liste_1()

        '------------------------'
        '-- MAJ Variable Privée --'
        '------------------------'
        _FormulaireCharge = True                    'Formulaire chargé

        Return True


    End Function


    ''' <summary>Traduit tous les objets du formulaire et les libellés liées aux objets.</summary>
    Private Sub Formulaire_Localiser()

        '----------------------------------------------------------'
        '-- Traduit tous les objets placés sur le formulaire --'
        '----------------------------------------------------------'
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        lbl_Warning.Text = g_Local.GetText("_#0504", "La liste de gauche énumère les paramètres de l'ERP qui n'existent pas dans %1", "ReflexClient")

    End Sub


    ''' <summary>Initialisation de l'apparence de la liste des Paramètres</summary>
    Private Sub Param_Init_grille_1()
        ' Upper bound 1 gives two columns, code and label.
        Dim col_Grid(1) As VSDataGridTextBoxColumn
        Dim tb_ListeParam1 As System.Data.DataTable
        Dim ts_ListeParam1 As New DataGridTableStyle

        tb_ListeParam1 = ds_ListeParam1.Tables(0)

        '------------------------------------'
        '-- Creation des colonnes du Grid --'
        '------------------------------------'
        For l_i As Integer = 0 To col_Grid.GetUpperBound(0)
            col_Grid(l_i) = New VSDataGridTextBoxColumn(l_i)
            ' Each column's CellFormat event applies the grid's row brushes through the handler
            ' below.
            AddHandler col_Grid(l_i).CellFormat, AddressOf Me.gri_Param1_FormatterCellules
        Next l_i


        With Me.gri_Param1
            .CaptionText = g_Local.GetText("_#0505", "Paramètres de l'ERP")
            .TableStyles.Clear()
            .TableStyles.Add(ts_ListeParam1)
            .RowSelectionEnabled = True
        End With

        With ts_ListeParam1
            .GridColumnStyles.AddRange(col_Grid)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The style matches the table name, so it applies to the DataView built over that
            ' table.
            .MappingName = tb_ListeParam1.TableName
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With

        ' Identifiant
        '------------'
        With col_Grid(0)
            .HeaderText = g_Local.GetText("_#0484", "Code ERP")
            .MappingName = "cod_param_erp"
            .Width = 80
        End With


        ' Libellé
        '--------'
        With col_Grid(1)
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .MappingName = "lib_param_erp"
            .Width = 132
            .Autosize = True
        End With

        ' Recalculated after widths are set so the Autosize label column fills the remaining
        ' width.
        Me.gri_Param1.CalcAutosize()

    End Sub


    ''' <summary>Initialisation de l'apparence de la liste des Paramètres</summary>
    Private Function Param_Init_grille_2() As Boolean
        ' Upper bound 2 gives three columns: ERP code, label and identifier.
        Dim col_Grid(2) As VSDataGridTextBoxColumn
        Dim tc_ListeParam2 As System.Data.DataColumn
        Dim tb_ListeParam2 As System.Data.DataTable
        Dim ts_ListeParam2 As New DataGridTableStyle

        ' Fails with NullReferenceException if the caller has not assigned ds_ListeParam2.
        tb_ListeParam2 = ds_ListeParam2.Tables(0)

        '------------------------------------'
        '-- Creation des colonnes du Grid --'
        '------------------------------------'
        For l_i As Integer = 0 To col_Grid.GetUpperBound(0)
            col_Grid(l_i) = New VSDataGridTextBoxColumn(l_i)
            AddHandler col_Grid(l_i).CellFormat, AddressOf Me.gri_Param2_FormatterCellules
        Next l_i


        With Me.gri_Param2
            .CaptionText = g_Local.GetText("_#0506", "Paramètres de %1", "ReflexClient")
            .TableStyles.Clear()
            .TableStyles.Add(ts_ListeParam2)
        End With

        With ts_ListeParam2
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = tb_ListeParam2.TableName
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With

        ' Recherche des noms des colonnes util pour la liste à importer
        _ColumnName_Id = ""
        _ColumnName_Cod_ERP = ""
        _ColumnName_Libelle = ""
        ' The first column whose lower-cased name starts with each prefix wins, and the ElseIf
        ' order means an "id_" column is never taken as code or label. Example: Id_Devise,
        ' Cod_ERP_Devise, Lib_Devise, Lib_Court gives Id_Devise, Cod_ERP_Devise and Lib_Devise.
        For Each tc_ListeParam2 In tb_ListeParam2.Columns
            If tc_ListeParam2.ColumnName.ToLower.StartsWith("id_") Then
                If _ColumnName_Id.Length = 0 Then
                    _ColumnName_Id = tc_ListeParam2.ColumnName
                End If
            ElseIf tc_ListeParam2.ColumnName.ToLower.StartsWith("cod_erp") Then
                If _ColumnName_Cod_ERP.Length = 0 Then
                    _ColumnName_Cod_ERP = tc_ListeParam2.ColumnName
                End If
            ElseIf tc_ListeParam2.ColumnName.ToLower.StartsWith("lib_") Then
                If _ColumnName_Libelle.Length = 0 Then
                    _ColumnName_Libelle = tc_ListeParam2.ColumnName
                End If
            End If
        Next

        ' Any missing prefix means the table cannot be mapped, so configuration stops before
        ' columns are bound.
        If _ColumnName_Id.Length = 0 Or _
            _ColumnName_Cod_ERP.Length = 0 Or _
            _ColumnName_Libelle.Length = 0 Then
            MsgBox("Internal error : Table not compatible for import facility")
            Return False
        End If

        ts_ListeParam2.GridColumnStyles.AddRange(col_Grid)

        ' Identifiant
        '------------'
        With col_Grid(0)
            .MappingName = _ColumnName_Cod_ERP
            .HeaderText = g_Local.GetText("_#0484", "Code ERP")
            .Width = 80
        End With


        ' Libellé
        '--------'
        With col_Grid(1)
            .MappingName = _ColumnName_Libelle
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .Width = 132
            .Autosize = True
        End With

        ' Identifiant
        '------------'
        With col_Grid(2)
            .MappingName = _ColumnName_Id
            .HeaderText = g_Local.GetText("_#0499", "Identifiant")
            ' Integer column type for the identifier column.
            .ColumnType = eTextBoxColumnType.Integer
            .Width = 60
        End With

        Me.gri_Param2.CalcAutosize()
        Return True
    End Function

    Private Sub gri_Param1_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        Me.gri_Param1.SetRowBrushes(e)
    End Sub

    Private Sub gri_Param2_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        Me.gri_Param2.SetRowBrushes(e)
    End Sub

#End Region

#Region " Private functions "


    ''' <summary>Chargement des Paramètres de l'Organisation</summary>
    Private Function Param_Charger_Liste_1() As Boolean

        Dim tb_BaseRow As dsBase0.crmx_baseRow
        Dim tb_Base As dsBase0
        Dim p_DataBaseInfo As New claDataBaseInfo
        Dim l_ErrorMsg As String
        Dim l_Title As String

        '---------------------------------------------------
        ' Recuperation des parametres de connexion a l'ERP
        '---------------------------------------------------
        tb_Base = New dsBase0
        ' Only the first declared ERP base is used; an empty list aborts with a message.
        _App_Synchro.Fill_Liste_Base_ERP_sync_a_distance(tb_Base)
        If tb_Base.crmx_base.Rows.Count > 0 Then
            tb_BaseRow = tb_Base.crmx_base.Rows(0)
        Else
            l_Title = g_Local.GetText("_#0507", "Import depuis une base ERP")
            l_ErrorMsg = g_Local.GetText("_#0508", "Aucune base ERP n'est déclarée pour ce serveur")
            MsgBox(l_ErrorMsg, MsgBoxStyle.Critical, l_Title)
            Return False
        End If

        '--------------------------------------
        ' Connexion a l'ERP
        '--------------------------------------
        p_DataBaseInfo = tb_BaseRow.ToDataBaseInfo
        ' A failed connection returns False without a message here.
        If Not _App_ERP.Connexion_Base(p_DataBaseInfo) Then Return False

        '---------------------------------------------------------
        ' Chargement de la table correspondant a _Id_Table_Param
        '---------------------------------------------------------
        If Not _App_ERP.Test_Table_Importable(_Id_Table_Param) Then
            l_Title = g_Local.GetText("_#0507", "Import depuis une base ERP")
            l_ErrorMsg = g_Local.GetText("_#0509", "La table '%1' ne peut pas être importé depuis un ERP %2", _Nom_Table_Param, _App_ERP.Type_Client)
            MsgBox(l_ErrorMsg, MsgBoxStyle.Critical, l_Title)
            ' Every exit after a successful connection calls Terminate so the ERP link is not left
            ' open.
            _App_ERP.Terminate()
            Return False
        End If

        If Not _App_ERP.Fill_Liste_Param(ds_ListeParam1, _Id_Table_Param) Then
            l_Title = g_Local.GetText("_#0507", "Import depuis une base ERP")
            l_ErrorMsg = g_Local.GetText("_#0569", "L'import de la table '%1' a échoué :%/%2", _Nom_Table_Param, _App_ERP.ErrorMsg)
            MsgBox(l_ErrorMsg, MsgBoxStyle.Critical, l_Title)
            _App_ERP.Terminate()
            Return False
        End If

        dv_ListeParam1 = New DataView
        dv_ListeParam1.Table = ds_ListeParam1.Tables(0)
        ' Grid positions are positions in this sorted view, and Param_importer maps selection
        ' indexes back through it.
        dv_ListeParam1.Sort = ("cod_param_erp")
        gri_Param1.DataSource = dv_ListeParam1

        lbl_Nom_Table.Text = _Nom_Table_Param
        Me.Text = g_Local.GetText("_#0510", "Importation des paramètres depuis %1", _App_ERP.Type_Client)

        If ds_ListeParam1.Tables(0).Rows.Count > 0 Then
            gri_Param1.Select(0)
        End If

        ' The id seed restarts at -1 for each load.
        _NextId = -1

        ' Fermeture de la connexion avec l'ERP
        _App_ERP.Terminate()

        Return True
    End Function

    ''' <summary>
    ''' Chargement des Paramètres de l'Organisation
    ''' </summary>
    Private Sub Param_Charger_Liste_2()

        ' Existing rows become Unchanged, so the later HasChanges test reflects only rows added in
        ' this form.
        ds_ListeParam2.AcceptChanges() ' Commiter les modifs locales

        dv_ListeParam2 = New DataView
        dv_ListeParam2.Table = ds_ListeParam2.Tables(0)
        ' Sorted on the discovered ERP code column so both grids read in code order.
        dv_ListeParam2.Sort = _ColumnName_Cod_ERP
        gri_Param2.DataSource = dv_ListeParam2

        If ds_ListeParam2.Tables(0).Rows.Count > 0 Then
            gri_Param2.Select(0)
        End If
    End Sub

    ''' <summary>
    ''' Retrait de la liste ERP des paramètres déjà présents
    ''' </summary>
    Private Sub Param_Purger_Liste_1()

        Dim rowListeParam2 As System.Data.DataRow
        Dim rowListeParam1 As dsParamERP0.param_erpRow

        ' Each right-hand row with a non-null code removes the left row having the same
        ' cod_param_erp. Example: right holds A and C, left holds A, B and C, so only B stays on
        ' the left.
        For Each rowListeParam2 In ds_ListeParam2.Tables(0).Rows
            If Not IsDBNull(rowListeParam2(_ColumnName_Cod_ERP)) Then
                rowListeParam1 = ds_ListeParam1.param_erp.FindBycod_param_erp(CType(rowListeParam2(_ColumnName_Cod_ERP), String))
                If Not rowListeParam1 Is Nothing Then
                    ds_ListeParam1.param_erp.Removeparam_erpRow(rowListeParam1)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Import des Paramètres dans l'Organisation
    ''' </summary>
    Private Sub Param_importer()
        Dim l_Index As Integer
        Dim rowViewListeParam1 As System.Data.DataRowView
        Dim rowListeParam1 As dsParamERP0.param_erpRow
        Dim rowListeParam2 As System.Data.DataRow

        ' Recopie des paramètres sélectionnés dans la grille de sélection dans la grille de résultat
        l_Index = gri_Param1.GetSelection_FirstRowIndex()
        While l_Index > -1
            rowViewListeParam1 = Me.dv_ListeParam1.Item(l_Index)
            rowListeParam1 = rowViewListeParam1.Row
            ' The next seed is the new row's id plus one. Example: if the row comes back with id
            ' -1, the following call receives 0.
            rowListeParam2 = _App_Generique.Add_Row_Liste_Generique(ds_ListeParam2, _NextId)
            _NextId = rowListeParam2(_ColumnName_Id) + 1
            rowListeParam2(_ColumnName_Cod_ERP) = rowListeParam1.cod_param_erp
            ' A null ERP label is stored as an empty string.
            If rowListeParam1.Islib_param_erpNull Then
                rowListeParam2(_ColumnName_Libelle) = ""
            Else
                rowListeParam2(_ColumnName_Libelle) = rowListeParam1.lib_param_erp
            End If
            l_Index = gri_Param1.GetSelection_NextRowIndex(l_Index)
        End While

        ' Suppression des paramètres sélectionnés dans la grille source
        l_Index = gri_Param1.GetSelection_LastRowIndex()
        While l_Index > -1
            rowViewListeParam1 = Me.dv_ListeParam1.Item(l_Index)
            rowListeParam1 = rowViewListeParam1.Row
            Me.ds_ListeParam1.param_erp.Removeparam_erpRow(rowListeParam1)
            l_Index = gri_Param1.GetSelection_PrevRowIndex(l_Index)
        End While
    End Sub

#End Region

#Region " Public functions "

    ''' <summary>Enregistrement de la liste modifiée</summary>
    Public Function Param_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        ' Nothing added means nothing to save, and closing proceeds.
        If Not DatasetTools.HasChanges(ds_ListeParam2) Then Return True

        Dim l_Msg As String
        Dim l_Title As String

        If p_Confirmer Then
            l_Title = g_Local.GetText("_#0507", "Import depuis une base ERP")
            l_Msg = g_Local.GetText("_#0511", "Voulez-vous enregistrer les importations dans la liste : %1 ?", _Nom_Table_Param)
            ' A No answer returns True: the form closes and the imports are discarded.
            If MsgBox(l_Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, l_Title) = MsgBoxResult.No Then Return True
        End If

        ' Enregistrement des modifications dans la base locale
        Param_Saisie_Enregistrer = _App_Generique.Update_Liste_Generique(ds_ListeParam2)
        If Param_Saisie_Enregistrer Then _SaisieEnregistree = True

    End Function

#End Region

#Region " Form Control Events Procedures "
    Private Sub gri_Param2_DragDrop(ByVal Source As VSGridDragEventArgs, ByVal Target As VSGridDragEventArgs) Handles gri_Param2.DragDrop

        ' on annule la source vide
        If Source.Grid Is Nothing Then Exit Sub

        ' Insertion des paramètres sélectionnés
        '--------------------------------------
        If Source.HitType = DataGrid.HitTestType.Cell AndAlso Source.Grid Is Me.gri_Param1 Then
            Param_importer()
            Source.Grid.UnSelectAllRows()
        End If

    End Sub
    ''' <summary>Importation des Paramètres depuis l'ERP</summary>
    Private Sub btn_Importer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Importer.Click
        Param_importer()
    End Sub

    ''' <summary>Importation tous Paramètres depuis l'ERP</summary>
    Private Sub btn_ImporterTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImporterTout.Click
        ' Selects every row in the left view, then runs the same import as the single-selection
        ' button.
        gri_Param1.SelectRange(0, dv_ListeParam1.Count - 1)
        Param_importer()
    End Sub

    ''' <summary>Enregistrement à la fermeture</summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Marks OK so OnClosing saves without asking for confirmation.
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>Fermeture du formulaire sans enregistrement</summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Marks cancel so OnClosing returns Abort without saving.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

#End Region

End Class
