' Handles the user actions behind the measure grids of the advanced cube form. These cover
' editing, deleting and refreshing ERP measures from the ERP or gateway database; creating,
' duplicating, editing and deleting calculated measures; and loading, saving, displaying and
' filtering aggregated measures. Each kind of measure lives in its own typed dtMesure table
' (dt_MesuERP, dt_MesuCalc, dt_MesuAgre), and a grid shows it through a DataView. Edits happen in
' a modal dialog on the selected row, and results are stored through _App_cube, with an edit first
' removing the old stored entry. Every change refreshes the matching cube measures and sets
' _FormulaireModifie, after which the form or grid is reloaded and a row reselected.
Imports System.Collections
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Utils
Imports ReflexClient.StorageArea


Partial Public Class frmCubeMajAvance
    Inherits System.Windows.Forms.Form

#Region " ONGLET MESURES ERP "

#Region " DECLARATION DES VARIABLES "

#End Region

#Region " ONGLET MESURES ERP - GRILLES - Actions "

#Region " ONGLET MESURES ERP - GRILLES - ACTIONS - MesuERP "
    ''' <summary>
    ''' Opens the column dialog on the selected ERP measure, and the dialog edits the row in place.
    ''' On OK, a non-standard row has its stored entry removed. It is then either dropped from the
    ''' table when its long name was emptied, or saved again. A standard row is not stored by this
    ''' method even after OK.
    ''' </summary>
    Private Sub MesuERP_Action_Modifier()

        ' Kept so the same grid position can be reselected after the form reloads; -1 means no row
        ' is selected.
        Dim lIndex As Integer = Me.gri_MesuERP.CurrentRowIndex

        If lIndex = -1 Then Return

        Dim Formulaire As New frmCubeMajAvanceColonne
        Dim Row As StorageArea.dsMesureConfig.dtMesureRow
        Dim Reponse As Boolean
        ' The grid index is a DataView position, so the row is taken from dv_MesuERP, whose sort
        ' and filter may differ from the table order.
        Row = CType(Me.dv_MesuERP(Me.gri_MesuERP.CurrentRowIndex).Row, StorageArea.dsMesureConfig.dtMesureRow)
        Reponse = False
        With Formulaire
            .RowMesure = Row
            .dt_MesuERP = Me.dt_MesuERP

            .LibCol = Me._LibMesureERP

            .IndexCol = Row.Index
            .TypeSaisie = 2
        End With

        Formulaire.Formulaire_Configurer(Me._oBag, Me._App_cube)
        Reponse = (Formulaire.ShowDialog = System.Windows.Forms.DialogResult.OK)

        Formulaire.Dispose()

        If Reponse AndAlso Not Row.Standard Then
            ' The stored entry is removed before the branch below, so emptying the long name
            ' deletes the measure, and any other edit rewrites it from scratch.
            Me._App_cube.MesureRow_Supprimer(Row)
            If String.IsNullOrEmpty(Row.LongName) Then
                Me.dt_MesuERP.RemovedtMesureRow(Row)
            Else
                Me._App_cube.MesureRow_Enregistrer(Row, False)
            End If
            Me._App_cube.Refresh_Mesures_ERP()
            Me._FormulaireModifie = True
        End If

        ' Reloads the form's data, after which the saved index is reselected.
        Me.Formulaire_Saisie_Charger()
        Me.gri_MesuERP.Select(lIndex)
    End Sub

    ''' <summary>
    ''' Refuses to delete an ERP measure that a calculated measure uses as an operand. Otherwise it
    ''' asks for confirmation, removes the stored entry and the table row, refreshes the cube's ERP
    ''' measures and rebinds the grid on its first row.
    ''' </summary>
    Private Sub MesuERP_Action_Supprimer()

        If Me.gri_MesuERP.CurrentRowIndex = -1 Then Return

        Dim strMessageTitre As String = g_Local.GetText("_#0987", "Suppression d'une mesure ERP")
        Dim strMessageQuestion, strMessageFinal, strMessage As String
        strMessageQuestion = ""


        Dim Row As StorageArea.dsMesureConfig.dtMesureRow = CType(Me.dv_MesuERP(Me.gri_MesuERP.CurrentRowIndex).Row, StorageArea.dsMesureConfig.dtMesureRow)

        ' Returns Nothing when no calculated measure refers to this field name; otherwise the
        ' returned text is inserted as %1 in the refusal message.
        strMessageQuestion = Me._App_cube.Mesure_Chercher_Operande(Row.FieldName)
        If strMessageQuestion IsNot Nothing Then
            'Aucune suppression possible
            strMessageQuestion = g_Local.GetText("_#1255", "Cette mesure est utilisée comme opérande de la mesure calculée '%1'.", strMessageQuestion)
            strMessageFinal = strMessageQuestion & vbCrLf & g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
            MsgBox(strMessageFinal, MsgBoxStyle.Critical, strMessageTitre)
            Return
        Else
            strMessageQuestion = g_Local.GetText("_#0986", "La mesure '%1' va être supprimée.", Row.FieldName)
            strMessage = strMessageQuestion & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        End If

        ' Only an explicit No cancels; strMessage is always set here because the refusal branch
        ' has already returned.
        If MsgBox(strMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, strMessageTitre) = MsgBoxResult.No Then
            Return
        End If

        Me._App_cube.MesureRow_Supprimer(Row)
        Me.dt_MesuERP.RemovedtMesureRow(Row)
        Me._App_cube.Refresh_Mesures_ERP()

        ' The grid is rebuilt from the table, so selection goes back to the first row rather than
        ' the deleted row's position.
        Me.MesuERP_Charger_Grille()
        Me.gri_MesuERP.Select(0)
        Me._FormulaireModifie = True

    End Sub

    ''' <summary>
    ''' Synchronises dt_MesuERP with the measure list read from the ERP or gateway database. It adds
    ''' measures missing locally, replaces existing ones when the source is the gateway, and offers
    ''' to delete local measures absent from the source. It then clears the ERP registry root, saves
    ''' every row and reports how many rows were added.
    ''' </summary>
    Private Sub MesuERP_Action_MiseAJourAuto()

        'Objectif : Mettre à jour le dataset et le dataview depuis la base de données

        Dim strConfirmation As String
        Dim strMessageTitre As String

        'On cherche a recuperer une deuxieme info car nous devons comparer avec l'erp
        'Ceci est utile pour le retrait de la table excedentaire.
        Dim dt_MesuERP_lecture As New StorageArea.dsMesureConfig.dtMesureDataTable 'depuis erp
        Dim Row_maj As StorageArea.dsMesureConfig.dtMesureRow 'Source (Depuis ERP)
        Dim Row_dif As StorageArea.dsMesureConfig.dtMesureRow
        Dim ArrayList_Migres_AvantMAJ As New ArrayList
        Dim ArrayList_Erp As New ArrayList
        Dim strFieldName As String
        Dim KeyErpField As String
        Dim CompteurSuppression As Int16

        CompteurSuppression = 0
        Cursor.Current = Cursors.WaitCursor


        ' Row count before the merge; after the merge loop it becomes the difference, that is the
        ' number of rows added. Example: 10 rows before and 13 after give 3. Deletions accepted
        ' later in this method are not reflected in it.
        CompteurSuppression = Me.dt_MesuERP.Rows.Count
        'Connection depuis le cube vers l'ERP

        If Me._Nom_ERP = "passerelle" Then
            If Me.Connexion_Base_Passerelle = False Then
                Cursor.Current = Cursors.Default
                Return
            End If
        Else
            If Me.Connexion_Base_ERP = False Then
                Cursor.Current = Cursors.Default
                Return
            End If
        End If


        ' Fills the reading table from the source, filtered by the cube's table abbreviation and
        ' abbreviation. On failure the connection is closed before the error message so the source
        ' is not left open.
        If Me._App_ERPMaj.Fill_Liste_Mesures_ERP(dt_MesuERP_lecture, Me._App_cube.Info.AbreviationTableCube, Me._App_cube.Info.Abreviation) = False Then

            Me.Deconnexion_Base_PrileZa()
            Cursor.Current = Cursors.Default
            MsgBox(g_Local.GetText("_#0814", "Une anomalie a été rencontrée lors de la lecture de la table '%1' depuis PrileZa ", "par02note"), MsgBoxStyle.Critical, "")
            Return
        End If


        ' Every source field name is recorded in ArrayList_Erp for the absence check after the
        ' merge.
        For Each Row_maj In dt_MesuERP_lecture.Rows
            ArrayList_Erp.Add(Row_maj.FieldName)

            ' Contains and Find look the row up by the table's primary key, which is the field
            ' name.
            If Me.dt_MesuERP.Rows.Contains(Row_maj.FieldName) Then
                ' With the gateway, an existing row is replaced by the source row; with the ERP it
                ' is left untouched, so its local settings stay as they are.
                If Me._Nom_ERP = "passerelle" Then
                    'on actualise la ligneS
                    Me.dt_MesuERP.Rows.Remove(Me.dt_MesuERP.Rows.Find(Row_maj.FieldName))
                    ' ImportRow copies the row into dt_MesuERP, since the source row belongs to
                    ' another table and cannot be added directly.
                    Me.dt_MesuERP.ImportRow(Row_maj)
                    Me._FormulaireModifie = True
                End If
            Else
                If Me._Nom_ERP <> "passerelle" Then
                    'meme objet mais avec une autre cle
                    Row_maj.RacineCle = Me._RacineMesuERP & Row_maj.Index
                    Row_maj.GroupName = "mes_div"
                End If
                ' Each new measure is placed at the next position the cube computes for its group.
                Row_maj.Position = Me._App_cube.Mesure_Config_GetNewPosition(Row_maj.GroupName)
                Me.dt_MesuERP.ImportRow(Row_maj)
                Me._FormulaireModifie = True
            End If
        Next

        CompteurSuppression = Me.dt_MesuERP.Rows.Count - CompteurSuppression
        ' The grid is rebound before any deletion prompt so the user sees the merged list.
        Me.MesuERP_Charger_Grille()


        'On cherche a rajouter une option  pour la suppression automatique de champ qui n'existe plus dans l'erp 
        'et qui demeure ici par mesure de securite, suppression manuelle obligatoire sur message utilisateur
        For Each Row_dif In Me.dt_MesuERP.Rows
            ' Names are copied to a list first because rows are removed in the loop below, and
            ' removing from Rows while enumerating it would throw.
            ArrayList_Migres_AvantMAJ.Add(Row_dif.FieldName)
        Next Row_dif

        For Each strFieldName In ArrayList_Migres_AvantMAJ
            ' Only local measures whose name the source did not return are offered for deletion,
            ' each after its own Yes/No prompt.
            If Not ArrayList_Erp.Contains(strFieldName) Then
                Row_dif = Me.dt_MesuERP.FindByFieldName(strFieldName)

                strConfirmation = g_Local.GetText("_#0988", "La mesure '%1' n'existe pas dans l'ERP", Row_dif.FieldName) & vbCrLf & g_Local.GetText("_#0989", "Voulez vous la supprimer ?")
                strMessageTitre = g_Local.GetText("_#0987", "Suppression d'une mesure ERP")
                If MsgBox(strConfirmation, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, strMessageTitre) = MsgBoxResult.Yes Then
                    Me.dt_MesuERP.Rows.Remove(Row_dif)
                    Me._FormulaireModifie = True
                End If
            End If
        Next strFieldName

        'Clear automatique de la registry avant maj 
        g_AppLayer.Registre_DeleteKeysLike(Me._RacineMesuERP)


        'Enregistrer les mesures ERP
        Me.MesuERP_Enregistrer_Dataset()

        'Recharger le cube
        Me._App_cube.Refresh_Mesures_ERP()

        'Deconnexion pour eviter de bloquer l'acces a l'erp
        Me.Deconnexion_Base_PrileZa()


        Cursor.Current = Cursors.Default

        strMessageTitre = g_Local.GetText("_#0990", "Actualisation automatique depuis l'ERP")
        strConfirmation = g_Local.GetText("_#0991", "Actualisation terminée avec succès.")

        ' The counter holds additions only: 0 or less reports none, 1 uses the singular text, and
        ' anything else is inserted as %1.
        If CompteurSuppression <= 0 Then
            strConfirmation = strConfirmation & vbCrLf & g_Local.GetText("_#0992", "Aucune mesure n'a été ajoutée.")
        ElseIf CompteurSuppression = 1 Then
            strConfirmation = strConfirmation & vbCrLf & g_Local.GetText("_#0993", "1 mesure a été ajoutée.")
        Else
            strConfirmation = strConfirmation & vbCrLf & g_Local.GetText("_#0994", "%1 mesures ont été ajoutées.", CompteurSuppression)
        End If
        MsgBox(strConfirmation, MsgBoxStyle.Information, strMessageTitre)

    End Sub
#End Region

#Region " ONGLET MESURES ERP - GRILLES - ACTIONS - MesuCalc "
    ''' <summary>
    ''' Creates a calculated measure from a row initialised with defaults (generic, non-standard,
    ''' group mesgen_div, operator A). The row is added to dt_MesuCalc only when the dialog returns
    ''' OK with a non-empty long name. Its index, position, registry key and field name are assigned
    ''' only then.
    ''' </summary>
    Private Sub MesuCalc_Action_Creer()

        Dim Formulaire As New frmCubeMajAvanceMesucalc
        Dim Row As StorageArea.dsMesureConfig.dtMesureRow
        Dim Reponse As Boolean
        Dim Index As Integer
        Reponse = False
        Row = Me.dt_MesuCalc.InitNewRow
        With Row
            .Index = 0
            .Position = 0
            .FieldCode = ""
            .FieldName = ""
            .LongName = ""
            .ShortName = ""
            .GroupName = "mesgen_div"
            .Generic = True
            .Standard = False
            .Confidentiel = False
            .id_Style = 1
            .Cube_Field = True
            .Cube_DecimalDigits = -1
            .Colorization = 1
            .Operat = "A"
            .OperandA = ""
            .OperandB = ""
            .Expression = ""
            .List_Field = False
            .List_DecimalDigits = 0
            .List_SumVisible = False
            .List_Width = 75
        End With
        ' Index is still 0 here, so the key is the typed root followed by 0 until the real index
        ' is known after the dialog.
        Row.RacineCle = Me._RacineMesuCalc_Typee & Index
        With Formulaire
            .RowMesure = Row
            .IndexCol = Row.Index
        End With

        ' A False return from configuration aborts without showing the dialog or reloading the
        ' form.
        If Formulaire.Formulaire_Configurer(Me._oBag, Me._App_cube, eModeSaisie.Creation) = False Then
            Return
        End If
        Reponse = (Formulaire.ShowDialog = System.Windows.Forms.DialogResult.OK)
        ' A blank long name is handled like a cancel.
        Reponse = Reponse AndAlso Not String.IsNullOrEmpty(Row.LongName)
        Formulaire.Dispose()

        If Reponse Then
            ' Generic and typed measures have separate index sequences. A result of -1 means no
            ' index was found and leaves the table unchanged.
            Index = Me.MesuCalc_Get_New_Index(Row.Generic)
            If Index = -1 Then Return
            With Row
                .Index = Index
                .Position = Me._App_cube.Mesure_Config_GetNewPosition(.GroupName)
                If .Generic Then
                    ' The key root follows the Generic flag as left by the dialog, which may
                    ' differ from the default True.
                    .RacineCle = Me._RacineMesuCalc_Generique & Index
                Else
                    .RacineCle = Me._RacineMesuCalc_Typee & Index
                End If
                .SetFieldName_Mesure_Calc()
            End With

            Me.dt_MesuCalc.Rows.Add(Row)
            Me._App_cube.MesureRow_Enregistrer(Row, False)
            Me._App_cube.Refresh_Mesures_Calculees_Specifiques()
            Me._FormulaireModifie = True
        End If

        Me.Formulaire_Saisie_Charger()
        Me.gri_MesuCalc.Select(0)

    End Sub

    ''' <summary>
    ''' Duplicates the selected calculated measure by copying every column. It then resets index,
    ''' position, Standard, field name and key so the copy becomes a new non-standard measure. From
    ''' there it follows the same dialog, index and save path as creation.
    ''' </summary>
    Private Sub MesuCalc_Action_Dupliquer()

        If Me.gri_MesuCalc.CurrentRowIndex = -1 Then Return

        Dim Formulaire As New frmCubeMajAvanceMesucalc
        Dim Original As StorageArea.dsMesureConfig.dtMesureRow
        Dim Copy As StorageArea.dsMesureConfig.dtMesureRow
        Dim Col As DataColumn
        Dim Reponse As Boolean
        Dim Index As Integer

        ' Row taken through the DataView, matching what the grid shows.
        Original = CType(Me.dv_MesuCalc(Me.gri_MesuCalc.CurrentRowIndex).Row, StorageArea.dsMesureConfig.dtMesureRow)
        Index = 0
        Reponse = False
        Copy = Me.dt_MesuCalc.InitNewRow
        For Each Col In Me.dt_MesuCalc.Columns
            'Copie integrale
            Copy(Col) = Original(Col)
        Next Col
        With Copy
            .Index = 0
            .Position = 0
            .Standard = False
            .FieldName = ""
            .RacineCle = Me._RacineMesuCalc_Typee & Index
        End With
        With Formulaire
            .RowMesure = Copy
            .IndexCol = Copy.Index
        End With

        If Formulaire.Formulaire_Configurer(Me._oBag, Me._App_cube, eModeSaisie.Creation) = False Then
            Return
        End If
        Reponse = (Formulaire.ShowDialog = System.Windows.Forms.DialogResult.OK)
        Reponse = Reponse AndAlso Not String.IsNullOrEmpty(Copy.LongName)
        Formulaire.Dispose()

        If Reponse Then
            Index = Me.MesuCalc_Get_New_Index(Copy.Generic)
            If Index = -1 Then Return
            With Copy
                .Index = Index
                .Position = Me._App_cube.Mesure_Config_GetNewPosition(.GroupName)
                If .Generic Then
                    .RacineCle = Me._RacineMesuCalc_Generique & Index
                Else
                    .RacineCle = Me._RacineMesuCalc_Typee & Index
                End If
                .SetFieldName_Mesure_Calc()
            End With

            Me.dt_MesuCalc.Rows.Add(Copy)
            Me._App_cube.MesureRow_Enregistrer(Copy, False)
            Me._App_cube.Refresh_Mesures_Calculees_Specifiques()
            Me._FormulaireModifie = True
        End If

        Me.Formulaire_Saisie_Charger()
        Me.gri_MesuCalc.Select(0)

    End Sub

    ''' <summary>
    ''' Returns the next free index for a non-standard calculated measure of the given kind. It
    ''' gives 1 when the table is empty or no row matches the filter. Otherwise it gives one past
    ''' the maximum, moving further up while the resulting key already exists in the table. Example:
    ''' a generic maximum of 4, plus a row already keyed with the generic root and 5, gives 6.
    ''' </summary>
    Private Function MesuCalc_Get_New_Index(ByVal p_Generic As Boolean) As Integer

        If Me.dt_MesuCalc.Rows.Count = 0 Then Return 1

        Dim Index As Integer
        Dim RacineCle As String
        Dim MaxIndex As Object

        If p_Generic Then
            ' Standard rows are excluded from the maximum, so their keys are avoided only through
            ' the existence check below.
            MaxIndex = Me.dt_MesuCalc.Compute("MAX(index)", "Standard=False AND Generic=True")
        Else
            MaxIndex = Me.dt_MesuCalc.Compute("MAX(index)", "Standard=False AND Generic=False")
        End If

        If IsDBNull(MaxIndex) Then
            Return 1
        Else
            Index = CInt(MaxIndex)
            ' The loop body runs at least once, so the first candidate is MaxIndex + 1.
            Do
                Index += 1
                If p_Generic Then
                    RacineCle = Me._RacineMesuCalc_Generique & Index
                Else
                    RacineCle = Me._RacineMesuCalc_Typee & Index
                End If
            Loop While Index < Integer.MaxValue AndAlso Me.dt_MesuCalc.ExistsRacineCle(RacineCle)
            ' Reaching Integer.MaxValue reports an internal error and returns -1, which both
            ' callers treat as a reason to stop.
            If Index >= Integer.MaxValue Then
                MsgBox("Internal Error - MesuCalc_Get_New_Index/Next Index = " & Index, MsgBoxStyle.Critical, "")
                Return -1
            Else
                Return Index
            End If
        End If

    End Function

    ''' <summary>
    ''' Edits the selected calculated measure. Standard measures open in consultation mode, and
    ''' nothing is stored on OK. Others open in modification mode; on OK their stored entry is
    ''' removed, then they are either dropped (empty long name) or saved again before the cube's
    ''' specific calculated measures are refreshed.
    ''' </summary>
    Private Sub MesuCalc_Action_Modifier()

        Dim lIndex As Integer = Me.gri_MesuCalc.CurrentRowIndex

        If lIndex = -1 Then Return

        Dim Formulaire As New frmCubeMajAvanceMesucalc
        Dim Row As StorageArea.dsMesureConfig.dtMesureRow
        Dim Reponse As Boolean
        Row = CType(Me.dv_MesuCalc(Me.gri_MesuCalc.CurrentRowIndex).Row, StorageArea.dsMesureConfig.dtMesureRow)
        Reponse = False
        With Formulaire
            .RowMesure = Row
            .IndexCol = Row.Index
        End With
        If Row.Standard Then
            If Not Formulaire.Formulaire_Configurer(Me._oBag, Me._App_cube, eModeSaisie.Consultation) Then
                Return
            End If
        ElseIf Not Formulaire.Formulaire_Configurer(Me._oBag, Me._App_cube, eModeSaisie.Modification) Then
            Return
        End If
        Reponse = (Formulaire.ShowDialog = System.Windows.Forms.DialogResult.OK)

        Formulaire.Dispose()

        If Reponse Then
            If Row.Standard Then
                'sortir
            Else
                Me._App_cube.MesureRow_Supprimer(Row)
                If String.IsNullOrEmpty(Row.LongName) Then
                    Me.dt_MesuCalc.RemovedtMesureRow(Row)
                Else
                    Me._App_cube.MesureRow_Enregistrer(Row, False)
                End If
                Me._App_cube.Refresh_Mesures_Calculees_Specifiques()
                Me._FormulaireModifie = True
            End If
        End If

        Me.Formulaire_Saisie_Charger()
        ' Restores the previous grid position after the reload.
        Me.gri_MesuCalc.Select(lIndex)

    End Sub

    ''' <summary>
    ''' Deletes the selected calculated measure after confirmation; standard measures are refused
    ''' outright.
    ''' </summary>
    Private Sub MesuCalc_Action_Supprimer()

        If Me.gri_MesuCalc.CurrentRowIndex = -1 Then Return

        Dim strMessageTitre As String = g_Local.GetText("_#0899", "Suppression d'une mesure calculée")
        Dim strMessageQuestion, strMessageFinal As String

        strMessageQuestion = ""

        Dim Row As StorageArea.dsMesureConfig.dtMesureRow = CType(Me.dv_MesuCalc(Me.gri_MesuCalc.CurrentRowIndex).Row, StorageArea.dsMesureConfig.dtMesureRow)

        If Row.Standard Then
            'Aucune suppression possible
            strMessageQuestion = g_Local.GetText("_#1253", "Cette mesure est une mesure standard.")
            strMessageFinal = strMessageQuestion & vbCrLf & g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
            MsgBox(strMessageFinal, MsgBoxStyle.Critical, strMessageTitre)
            Return
        Else
            ' The confirmation names the measure by its long name, whereas the ERP deletion uses
            ' the field name.
            strMessageQuestion = g_Local.GetText("_#0898", "La mesure calculée '%1' va être supprimée.", Row.LongName)
            strMessageFinal = strMessageQuestion & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        End If

        If MsgBox(strMessageFinal, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, strMessageTitre) = MsgBoxResult.No Then
            Return
        End If

        Me._App_cube.MesureRow_Supprimer(Row)
        Me.dt_MesuCalc.RemovedtMesureRow(Row)
        Me._App_cube.Refresh_Mesures_Calculees_Specifiques()

        Me.MesuCalc_Charger_Grille()
        Me.gri_MesuCalc.Select(0)
        Me._FormulaireModifie = True

    End Sub

#End Region

#Region " ONGLET MESURES ERP - GRILLES - ACTIONS - MesuAgre "
    ''' <summary>
    ''' Writes every aggregated measure row through the cube, passing True where the ERP save passes
    ''' False.
    ''' </summary>
    Private Sub MesuAgre_Enregistrer_Dataset()

        Dim Row As StorageArea.dsMesureConfig.dtMesureRow

        For Each Row In Me.dt_MesuAgre.Rows
            Me._App_cube.MesureRow_Enregistrer(Row, True)
        Next Row

    End Sub

    ''' <summary>
    ''' Rebuilds dt_MesuAgre in three steps. It first loads the aggregated measures from the schema,
    ''' then those read from the registry under the generic root and under the typed root, each with
    ''' its own tag.
    ''' </summary>
    Private Sub MesuAgre_Charger_Dataset()

        Me.dt_MesuAgre = New StorageArea.dsMesureConfig.dtMesureDataTable
        Me._App_cube.Mesure_Config_Charger_Agregees_Depuis_Schema(Me.dt_MesuAgre)
        Me._App_cube.Mesure_Config_Charger_Depuis_Registre(Me.dt_MesuAgre, Me._RacineMesuAgre_Generique, "mesure_gen")
        Me._App_cube.Mesure_Config_Charger_Depuis_Registre(Me.dt_MesuAgre, Me._RacineMesuAgre_Typee, "mesure_typ")

    End Sub

    ''' <summary>
    ''' Builds the read-only, sortable table style of the aggregated grid with four columns: group
    ''' path, long name, and Standard and Generic shown as booleans. Every column routes cell
    ''' formatting to MesuAgre_FormatterCellules.
    ''' </summary>
    Public Sub MesuAgre_InitGrille()

        Dim TS As New DataGridTableStyle
        Dim Cols(3) As VSDataGridTextBoxColumn
        For i As Integer = 0 To 3
            Cols(i) = New VSDataGridTextBoxColumn(i)
            AddHandler Cols(i).CellFormat, New VSFormatCellEventHandler(AddressOf Me.MesuAgre_FormatterCellules)
        Next i
        With Me.gri_MesuAgre
            .TableStyles.Add(TS)
        End With
        With TS
            .GridColumnStyles.AddRange(Cols)
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            ' The style applies only to a bound table whose name matches this mapping name.
            .MappingName = "dtMesure"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With Cols(0)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            ' Column names are read from dt_MesuAgre, so MesuAgre_Charger_Dataset must have
            ' created the table before this runs.
            .MappingName = dt_MesuAgre.GroupPathColumn.ColumnName
            .ReadOnly = True
            .Autosize = True
        End With
        With Cols(1)
            .HeaderText = g_Local.GetText("_#0315", "Nom")
            .MappingName = dt_MesuAgre.LongNameColumn.ColumnName
            .ReadOnly = True
            .Width = 200
        End With
        With Cols(2)
            .HeaderText = g_Local.GetText("_#1256", "Standard")
            .MappingName = dt_MesuAgre.StandardColumn.ColumnName
            .Width = 60
            .ReadOnly = True
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With
        With Cols(3)
            .HeaderText = g_Local.GetText("_#1257", "Générique")
            .MappingName = dt_MesuAgre.GenericColumn.ColumnName
            .Width = 60
            .ReadOnly = True
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With

        Me.gri_MesuAgre.CalcAutosize()

    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh DataView over the current dt_MesuAgre, which matters after
    ''' MesuAgre_Charger_Dataset has replaced the table, and then reapplies the filter. The grid is
    ''' detached first so that it drops the previous view before the new one is bound.
    ''' </summary>
    Private Sub MesuAgre_Charger_Grille()

        Me.gri_MesuAgre.DataSource = Nothing
        Me.gri_MesuAgre.DataMember = Nothing
        Me.dv_MesuAgre = New DataView(Me.dt_MesuAgre)
        Me.gri_MesuAgre.DataSource = Me.dv_MesuAgre
        Me.gri_MesuAgre.DataMember = ""
        Me.MesuAgre_Filtrer_Liste()

    End Sub

    Private Sub MesuAgre_Filtrer_Liste()

        Dim strFiltre As String = ""

        Cursor.Current = Cursors.WaitCursor
        ' Selection is cleared because filtering changes which row sits at each grid index.
        Me.gri_MesuAgre.UnSelectAllRows()
        strFiltre = Me.Formulaire_Construire_Filtre_Mesures(Me.chk_FiltreAgre_GeneriqueStandard.Checked, _
                                                            Me.chk_FiltreAgre_GeneriqueSpecif.Checked, _
                                                            Me.chk_FiltreAgre_TypeSpecifique.Checked)
        Try
            ' CaseSensitive is a DataTable property, so this affects every comparison on the
            ' table, not just this view.
            Me.dv_MesuAgre.Table.CaseSensitive = False
            Me.dv_MesuAgre.RowFilter = strFiltre
            ' Sorted by Generic then Position, so non-generic measures come before generic ones.
            Me.dv_MesuAgre.Sort = "Generic,Position"
        Catch
            Me.dv_MesuAgre.RowFilter = ""
            MsgBox("Internal error !")
        End Try
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub MesuAgre_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Row colouring is delegated to the grid's own brushes.
        Me.gri_MesuAgre.SetRowBrushes(e)
    End Sub

#End Region

#Region " ONGLET MESURES ERP - GRILLES - ACTIONS - MesuERP "

    ''' <summary>
    ''' Saves every ERP measure row through the cube with the False flag.
    ''' MesuERP_Action_MiseAJourAuto calls it right after clearing the registry root, so the stored
    ''' set matches the table.
    ''' </summary>
    Private Sub MesuERP_Enregistrer_Dataset()

        Dim Row As StorageArea.dsMesureConfig.dtMesureRow

        For Each Row In Me.dt_MesuERP.Rows
            Me._App_cube.MesureRow_Enregistrer(Row, False)
        Next Row

    End Sub

    ''' <summary>
    ''' Recreates dt_MesuERP and fills it only from the registry under the ERP root, tagged
    ''' mesure_erp.
    ''' </summary>
    Private Sub MesuERP_Charger_Dataset()

        Me.dt_MesuERP = New StorageArea.dsMesureConfig.dtMesureDataTable
        ' On récupère les mesures ERP
        Me._App_cube.Mesure_Config_Charger_Depuis_Registre(Me.dt_MesuERP, Me._RacineMesuERP, "mesure_erp")

    End Sub

#End Region

#End Region

#Region " Variables & Proprietes "
#End Region

#End Region

End Class
