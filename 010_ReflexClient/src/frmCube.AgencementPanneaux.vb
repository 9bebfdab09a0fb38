' Arranges the cube form's pivot and filter panels. Each column level (C0 to C2) and row level (R0
' to R2) is read from its panel Tag, where an empty string means unset, the measures category
' value means measures, and a "CA-" prefix marks an aggregate field.
' Construction_Agencer_Pan_Construction turns those Tags into reset, sort and sum controls, stores
' the sum visibility in form-level flags, and then calls
' Construction_Agencer_Check_Score_Repartition, which reads the resulting Chk_Sum states and the
' C_Report flag, so it only gives correct results after them. Construction_Agencer_Filtres lays
' out the filter groups for the cube type, and Construction_Agencer_Pan_Selection sets which
' filter boxes can be edited.
Imports CalreVo.DB
Imports CalreVo.Dico
Imports CalreVo.Kernel
Imports CalreVo.Visu
Imports CalreVo.Controls
Imports CalreVo.DocumentElectronique
Imports AppLayer = ReflexClient.AppLayer
Imports CalreVo.Util

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    'Stocke les Filtres

#Region "Construction : agencer panneaux"

    ''' <summary>
    ''' Recomputes every layout-dependent control from the six panel Tags, in this order: messages,
    ''' reset buttons, sum flags, sort controls, aggregate-field overrides, then applying and
    ''' unchecking. Every panel Tag is expected to hold a value, because Tag.ToString is called on
    ''' each without a guard.
    ''' </summary>
    Public Sub Construction_Agencer_Pan_Construction()

        ' While a table is loading, nothing is rearranged and no recalculation is requested, so
        ' controls keep their previous state.
        If _Win_Cube._ChargementTableauEnCours Then Exit Sub

        '----------------------------------------------------------------------
        'Si la sommation est impossible, cela peut être à cause de la position
        'hiérarchique d'un zone
        '----------------------------------------------------------------------
        _Msg_Sum_C0_NOT_Visible = ""
        ' All four reasons are cleared on each pass, and only a measures placement that blocks
        ' summing sets one again, so a reason from an earlier arrangement does not remain.
        _Msg_Sum_R0_NOT_Visible = ""
        _Msg_Sum_C_Report_NOT_Visible = ""
        _Msg_Sum_R_Report_NOT_Visible = ""


        '----------------------------------------------------------------------
        'Positionnement des boutons "Raz"
        '----------------------------------------------------------------------
        btn_RAZ_C0.Visible = (pan_C0.Tag.ToString.Length > 0)
        ' A reset button appears for any level that has something assigned, whether a field or the
        ' measures, and a non-empty Tag is the only test.
        btn_RAZ_C1.Visible = (pan_C1.Tag.ToString.Length > 0)
        btn_RAZ_C2.Visible = (pan_C2.Tag.ToString.Length > 0)

        btn_RAZ_R0.Visible = (pan_R0.Tag.ToString.Length > 0)
        btn_RAZ_R1.Visible = (pan_R1.Tag.ToString.Length > 0)
        btn_RAZ_R2.Visible = (pan_R2.Tag.ToString.Length > 0)


        '----------------------------------------------------------------------
        'Cas de C0.
        '----------------------------------------------------------------------
        _Flag_chk_Sum_C0_Visible = True
        ' C0 summing needs both C0 and C1 set and neither holding measures. An empty level hides
        ' the box without a message. For example, C0 set to a field with C1 holding measures gives
        ' False and a message for level "2".
        If pan_C0.Tag.ToString.Length = 0 OrElse pan_C1.Tag.ToString.Length = 0 Then
            '-----------------------------------------------------------------
            'La sommation n'est autorisée que si C0 et C1 sont positionnés
            '-----------------------------------------------------------------
            _Flag_chk_Sum_C0_Visible = False

        ElseIf pan_C0.Tag.ToString = _ctCategorie_Mesures Then
            '-----------------------------------------------------------------
            'La sommation de ligne et colonnes imbriquées n'est pas autorisée
            'C0 = Mesures
            '-----------------------------------------------------------------
            _Flag_chk_Sum_C0_Visible = False

            ' Levels are numbered from 1 in the message, so C0 fills %1 with "1" and C1 fills it
            ' with "2".
            _Msg_Sum_C0_NOT_Visible = [Global].g_Local.GetText("_#1061", "Les mesures ne doivent pas être placées en colonne au niveau %1.", _
            New String() {"1"})

        ElseIf pan_C1.Tag.ToString = _ctCategorie_Mesures Then
            '-----------------------------------------------------------------
            'La sommation de ligne et colonnes imbriquées n'est pas autorisée
            'C1 = Mesures
            '-----------------------------------------------------------------
            _Flag_chk_Sum_C0_Visible = False

            _Msg_Sum_C0_NOT_Visible = [Global].g_Local.GetText("_#1061", "Les mesures ne doivent pas être placées en colonne au niveau %1.", _
            New String() {"2"})

        End If


        '----------------------------------------------------------------------
        'Cas de C1.
        '----------------------------------------------------------------------
        If pan_C1.Tag.ToString.Length > 0 AndAlso pan_C1.Tag.ToString <> _ctCategorie_Mesures Then
            '------------------------------------------------------------------------------------
            'On ne peut additionner qu'une colonne à la fois.
            'Voir la modif dans la procédure "cls_cbo_Sort_SelectedIndexChanged".
            '------------------------------------------------------------------------------------
            _Flag_chk_Sum_C1_Visible = (pan_C2.Tag.ToString.Length > 0 AndAlso pan_C2.Tag.ToString <> _ctCategorie_Mesures)

        Else
            ' C1 summing needs C1 and C2 both set and neither holding measures. For example, C1
            ' set to a field with C2 empty or holding measures gives False.
            _Flag_chk_Sum_C1_Visible = False

        End If

        '----------------------------------------------------------------------
        'Cas de R0.
        '----------------------------------------------------------------------
        _Flag_chk_Sum_R0_Visible = True
        ' Rows follow the same rule as C0: both R0 and R1 must be set and neither may be measures,
        ' and only a measures placement records a reason.
        If pan_R0.Tag.ToString.Length = 0 OrElse pan_R1.Tag.ToString.Length = 0 Then
            '-----------------------------------------------------------------
            'La sommation n'est autorisée que si R0 et R1 sont positionnés
            '-----------------------------------------------------------------
            _Flag_chk_Sum_R0_Visible = False

        ElseIf pan_R0.Tag.ToString = _ctCategorie_Mesures Then
            '-----------------------------------------------------------------
            'La sommation de ligne et lignes imbriquées n'est pas autorisée
            'R0 = Mesures
            '-----------------------------------------------------------------
            _Flag_chk_Sum_R0_Visible = False

            _Msg_Sum_R0_NOT_Visible = [Global].g_Local.GetText("_#0642", "Les mesures ne doivent pas être placées en ligne au niveau %1.", _
            New String() {"1"})

        ElseIf pan_R1.Tag.ToString = _ctCategorie_Mesures Then
            '-----------------------------------------------------------------
            'La sommation de ligne et lignes imbriquées n'est pas autorisée
            'R1 = Mesures
            '-----------------------------------------------------------------
            _Flag_chk_Sum_R0_Visible = False

            _Msg_Sum_R0_NOT_Visible = [Global].g_Local.GetText("_#0642", "Les mesures ne doivent pas être placées en ligne au niveau %1.", _
            New String() {"2"})

        End If

        '----------------------------------------------------------------------
        'Cas de R1.
        '----------------------------------------------------------------------
        If pan_R1.Tag.ToString.Length > 0 AndAlso pan_R1.Tag.ToString <> _ctCategorie_Mesures Then
            '------------------------------------------------------------------------------------
            'On ne peut additionner qu'une ligne à la fois.
            'Voir la modif dans la procédure "cls_cbo_Sort_SelectedIndexChanged".
            '------------------------------------------------------------------------------------
            _Flag_chk_Sum_R1_Visible = (pan_R2.Tag.ToString.Length > 0 AndAlso pan_R2.Tag.ToString <> _ctCategorie_Mesures)

        Else
            ' R1 summing mirrors C1 and needs R1 and R2 both set with no measures.
            _Flag_chk_Sum_R1_Visible = False

        End If


        '-----------------------------------------------------------------
        'Cas de C_Report.
        '-----------------------------------------------------------------
        If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
            ' The column report total only depends on C0 holding measures, so it stays available
            ' even when C0 is empty.
            _Flag_chk_Sum_C_Report_Visible = False

            _Msg_Sum_C_Report_NOT_Visible = [Global].g_Local.GetText("_#1061", "Les mesures ne doivent pas être placées en colonne au niveau %1.", _
            New String() {"1"})
        Else
            _Flag_chk_Sum_C_Report_Visible = True
        End If

        '-----------------------------------------------------------------
        'Cas de R_Report.
        '-----------------------------------------------------------------
        If pan_R0.Tag.ToString = _ctCategorie_Mesures Then
            ' The row report total only checks R0 for measures, in the same way as the column
            ' report.
            _Flag_chk_Sum_R_Report_Visible = False

            _Msg_Sum_R_Report_NOT_Visible = [Global].g_Local.GetText("_#0642", "Les mesures ne doivent pas être placées en ligne au niveau %1.", _
                New String() {"1"})
        Else
            _Flag_chk_Sum_R_Report_Visible = True
        End If

        '----------------------------------------------------------------------
        'Visibilité des combobox de Tri et sélection du tri par défaut pour les mesures
        '----------------------------------------------------------------------
        lbl_SortName_C0.Visible = (pan_C0.Tag.ToString.Length > 0 AndAlso pan_C0.Tag.ToString <> _ctCategorie_Mesures)
        ' Sort controls are shown only for levels holding a real field, so an empty level and a
        ' measures level both hide them. Columns toggle the lbl_SortName labels while rows toggle
        ' the cbo_SortName combos.
        lbl_SortName_C1.Visible = (pan_C1.Tag.ToString.Length > 0 AndAlso pan_C1.Tag.ToString <> _ctCategorie_Mesures)
        lbl_SortName_C2.Visible = (pan_C2.Tag.ToString.Length > 0 AndAlso pan_C2.Tag.ToString <> _ctCategorie_Mesures)

        cbo_SortOrder_C0.Visible = (pan_C0.Tag.ToString.Length > 0 AndAlso pan_C0.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortOrder_C1.Visible = (pan_C1.Tag.ToString.Length > 0 AndAlso pan_C1.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortOrder_C2.Visible = (pan_C2.Tag.ToString.Length > 0 AndAlso pan_C2.Tag.ToString <> _ctCategorie_Mesures)

        cbo_SortName_R0.Visible = (pan_R0.Tag.ToString.Length > 0 AndAlso pan_R0.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortName_R1.Visible = (pan_R1.Tag.ToString.Length > 0 AndAlso pan_R1.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortName_R2.Visible = (pan_R2.Tag.ToString.Length > 0 AndAlso pan_R2.Tag.ToString <> _ctCategorie_Mesures)

        cbo_SortOrder_R0.Visible = (pan_R0.Tag.ToString.Length > 0 AndAlso pan_R0.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortOrder_R1.Visible = (pan_R1.Tag.ToString.Length > 0 AndAlso pan_R1.Tag.ToString <> _ctCategorie_Mesures)
        cbo_SortOrder_R2.Visible = (pan_R2.Tag.ToString.Length > 0 AndAlso pan_R2.Tag.ToString <> _ctCategorie_Mesures)

        'Reinitialiser les conditions de tri sur les mesures si le champ n'apparait pas 
        cbo_SortOrder_C0.Enabled = True
        ' Every sort-order combo is enabled again before the aggregate-field block below may
        ' disable one, so a lock from an earlier arrangement does not persist.
        cbo_SortOrder_C1.Enabled = True
        cbo_SortOrder_C2.Enabled = True

        cbo_SortOrder_R0.Enabled = True
        cbo_SortOrder_R1.Enabled = True
        cbo_SortOrder_R2.Enabled = True

        If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
            ' A level holding measures has its hidden sort-order combo forced to index 0, as with
            ' C1 and C2 below.
            cbo_SortOrder_C0.SelectedIndex = 0
        End If
        If pan_C1.Tag.ToString = _ctCategorie_Mesures Then
            cbo_SortOrder_C1.SelectedIndex = 0
        End If
        If pan_C2.Tag.ToString = _ctCategorie_Mesures Then
            cbo_SortOrder_C2.SelectedIndex = 0
        End If

        '----------------------------------------------------------------------
        'Tri par défaut sur les Champ-Agrégat
        '----------------------------------------------------------------------
        If pan_C0.Tag.ToString.StartsWith("CA-") Then
            ' Only the first level in the order C0, C1, C2 whose Tag starts with "CA-" is handled.
            ' Its own sort controls are hidden and reset to index 0, and these changes override
            ' the flags computed above, because the flags are only applied after this block.
            lbl_SortName_C0.Visible = False
            cbo_SortOrder_C0.Visible = False
            cbo_SortOrder_C0.SelectedIndex = 0
        ElseIf pan_C1.Tag.ToString.StartsWith("CA-") Then
            ' With the aggregate field at C1, the C0 sort order is locked at index 1, and summing
            ' is removed from both C0 and C1.
            _Flag_chk_Sum_C0_Visible = False
            cbo_SortOrder_C0.Enabled = False
            cbo_SortOrder_C0.SelectedIndex = 1
            _Flag_chk_Sum_C1_Visible = False
            lbl_SortName_C1.Visible = False
            cbo_SortOrder_C1.Visible = False
            cbo_SortOrder_C1.SelectedIndex = 0
        ElseIf pan_C2.Tag.ToString.StartsWith("CA-") Then
            ' With the aggregate field at C2, the level that is not holding measures gets its sort
            ' order locked at index 1: C1 when C0 holds measures, C0 when C1 holds measures. If
            ' neither C0 nor C1 holds measures, no sort is locked.
            If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
                _Flag_chk_Sum_C1_Visible = False
                cbo_SortOrder_C1.Enabled = False
                cbo_SortOrder_C1.SelectedIndex = 1
            ElseIf pan_C1.Tag.ToString = _ctCategorie_Mesures Then
                _Flag_chk_Sum_C0_Visible = False
                cbo_SortOrder_C0.Enabled = False
                cbo_SortOrder_C0.SelectedIndex = 1

            End If
            lbl_SortName_C2.Visible = False
            cbo_SortOrder_C2.Visible = False
            cbo_SortOrder_C2.SelectedIndex = 0
        End If


        '----------------------------------------------------------------------
        'Affichage des "Check" de la sommation.
        '----------------------------------------------------------------------
        Chk_Sum_C0.Visible = _Flag_chk_Sum_C0_Visible
        ' The flags are applied only here, after every override above, so the boxes reflect the
        ' final decision.
        Chk_Sum_C1.Visible = _Flag_chk_Sum_C1_Visible

        Chk_Sum_R0.Visible = _Flag_chk_Sum_R0_Visible
        Chk_Sum_R1.Visible = _Flag_chk_Sum_R1_Visible

        Chk_Sum_R_Report.Visible = _Flag_chk_Sum_R_Report_Visible
        Chk_Sum_C_Report.Visible = _Flag_chk_Sum_C_Report_Visible
        ' The column cumulative box shares the column report sum's visibility flag.
        Chk_Cum_C_Report.Visible = _Flag_chk_Sum_C_Report_Visible

        '----------------------------------------------------------------------
        'Positionnement à "Non" pour les CheckBox non visibles.
        '----------------------------------------------------------------------
        If _Flag_chk_Sum_C0_Visible = False Then Chk_Sum_C0.Checked = False
        ' Hidden boxes are unchecked, so a box the user can no longer see does not keep a checked
        ' state from before.
        If _Flag_chk_Sum_C1_Visible = False Then Chk_Sum_C1.Checked = False

        If _Flag_chk_Sum_R0_Visible = False Then Chk_Sum_R0.Checked = False
        If _Flag_chk_Sum_R1_Visible = False Then Chk_Sum_R1.Checked = False

        If _Flag_chk_Sum_R_Report_Visible = False Then Chk_Sum_R_Report.Checked = False
        If _Flag_chk_Sum_C_Report_Visible = False Then Chk_Sum_C_Report.Checked = False
        If _Flag_chk_Sum_C_Report_Visible = False Then Chk_Cum_C_Report.Checked = False

        '----------------------------------------------------------------------
        'Affichage des champs-agrégats "Score" et "Répartition"
        '----------------------------------------------------------------------
        Construction_Agencer_Check_Score_Repartition()
        '----------------------------------------------------------------------
        'Agencement des comboboxs de tri et sélection sur l'ordre de tri par défaut
        '----------------------------------------------------------------------
        Construction_Charger_Combobox_Tri_Ligne()

        ' The score and distribution routine reads Chk_Sum_R0, Chk_Sum_R1, Chk_Sum_R_Report and
        ' _Flag_chk_Sum_C_Report_Visible, so it has to run after the unchecking above. The sort
        ' combos are loaded next, and recalculation is requested last, on the final layout.
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Works from the row field label texts rather than the panel Tags. Every flag starts False and
    ''' is only raised inside the conditions, so an empty R0 hides and unchecks all score and struck
    ''' boxes.
    ''' </summary>
    Public Sub Construction_Agencer_Check_Score_Repartition()
        '======================================================
        'Agencement des "Score", "Répartition" et "Barré"
        '======================================================
        Dim Flag_chk_Score_R0_Visible As Boolean = False
        Dim Flag_chk_Score_R1_Visible As Boolean = False
        Dim Flag_chk_Score_R2_Visible As Boolean = False
        Dim Flag_chk_Score_R_Report_Visible As Boolean = False

        Dim Flag_chk_Barré_R0_Visible As Boolean = False
        Dim Flag_chk_Barré_R1_Visible As Boolean = False
        Dim Flag_chk_Barré_R2_Visible As Boolean = False

        '-------------------------------------
        'Cas de R0 : "Score" uniquement.
        '-------------------------------------
        If Cube_Existe_Categorie_Date_Score() = True AndAlso
           Cube_Existe_Categorie_CA() = False AndAlso
           lbl_FieldName_R0.Text.Length > 0 Then

            ' The deepest filled row level always gets its score box, while upper levels get one
            ' only when their sum box is checked. For example, with R0 and R1 filled, R2 empty and
            ' Chk_Sum_R0 unchecked, only the R1 score box is shown. Scores also need the
            ' date-score category present and no aggregate category.
            If lbl_FieldName_R1.Text.Length = 0 Then
                '-------------------------------------
                'Cas de R1
                '-------------------------------------
                Flag_chk_Score_R0_Visible = True
                Flag_chk_Score_R1_Visible = False
                Flag_chk_Score_R2_Visible = False

            ElseIf lbl_FieldName_R2.Text.Length = 0 Then
                '-------------------------------------
                'Cas de R2
                '-------------------------------------
                Flag_chk_Score_R0_Visible = Chk_Sum_R0.Checked
                Flag_chk_Score_R1_Visible = True
                Flag_chk_Score_R2_Visible = False

            Else
                Flag_chk_Score_R0_Visible = Chk_Sum_R0.Checked
                Flag_chk_Score_R1_Visible = Chk_Sum_R1.Checked
                Flag_chk_Score_R2_Visible = True

            End If

            ' The report score box follows the report sum checkbox, inside the same category
            ' conditions.
            Flag_chk_Score_R_Report_Visible = Chk_Sum_R_Report.Checked
        End If

        '-------------------------------------
        'Cas de R0 : "Barré" uniquement.
        '-------------------------------------
        If lbl_FieldName_R0.Text.Length > 0 Then

            ' The struck boxes use the same ladder as the scores, but without the category
            ' conditions, so any filled R0 takes part.
            If lbl_FieldName_R1.Text.Length = 0 Then
                '-------------------------------------
                'Cas de R1
                '-------------------------------------
                Flag_chk_Barré_R0_Visible = True
                Flag_chk_Barré_R1_Visible = False
                Flag_chk_Barré_R2_Visible = False

            ElseIf lbl_FieldName_R2.Text.Length = 0 Then
                '-------------------------------------
                'Cas de R2
                '-------------------------------------
                Flag_chk_Barré_R0_Visible = Chk_Sum_R0.Checked
                Flag_chk_Barré_R1_Visible = True
                Flag_chk_Barré_R2_Visible = False

            Else
                Flag_chk_Barré_R0_Visible = Chk_Sum_R0.Checked
                Flag_chk_Barré_R1_Visible = Chk_Sum_R1.Checked
                Flag_chk_Barré_R2_Visible = True

            End If
        End If

        '-------------------------------------
        'Affichage des "Check" de la sommation.
        '-------------------------------------
        chk_Score_R0.Visible = Flag_chk_Score_R0_Visible
        ' Visibility comes from the local flags alone, with no stored state kept between calls.
        chk_Score_R1.Visible = Flag_chk_Score_R1_Visible
        chk_Score_R2.Visible = Flag_chk_Score_R2_Visible
        chk_Score_R_Report.Visible = Flag_chk_Score_R_Report_Visible

        chk_Barre_R0.Visible = Flag_chk_Barré_R0_Visible
        chk_Barre_R1.Visible = Flag_chk_Barré_R1_Visible
        chk_Barre_R2.Visible = Flag_chk_Barré_R2_Visible

        '----------------------------------------------------------------------
        'Positionnement à "Non" pour les CheckBox non visibles.
        '----------------------------------------------------------------------
        If Flag_chk_Score_R0_Visible = False Then chk_Score_R0.Checked = False
        ' Unchecking mirrors the sum boxes, so a hidden score or struck box never stays checked.
        If Flag_chk_Score_R1_Visible = False Then chk_Score_R1.Checked = False
        If Flag_chk_Score_R2_Visible = False Then chk_Score_R2.Checked = False
        If Flag_chk_Score_R_Report_Visible = False Then chk_Score_R_Report.Checked = False

        If Flag_chk_Barré_R0_Visible = False Then chk_Barre_R0.Checked = False
        If Flag_chk_Barré_R1_Visible = False Then chk_Barre_R1.Checked = False
        If Flag_chk_Barré_R2_Visible = False Then chk_Barre_R2.Checked = False

        '-----------------------------------------
        'Agencement - Répartition des CA-Cumulés
        '-----------------------------------------
        If _Flag_chk_Sum_C_Report_Visible = True AndAlso
           pan_C1.Tag.ToString <> _ctCategorie_Mesures AndAlso
           pan_C2.Tag.ToString <> _ctCategorie_Mesures Then

            ' The distribution boxes need the column report flag set by the previous method, which
            ' means C0 is not measures, and also need C1 and C2 not holding measures. Showing the
            ' boxes keeps their checked state, while hiding them also clears it.
            chk_Repartition_C_Report.Visible = True
            chk_RepartitionCum_C_Report.Visible = True
        Else
            chk_Repartition_C_Report.Visible = False
            chk_Repartition_C_Report.Checked = False

            chk_RepartitionCum_C_Report.Visible = False
            chk_RepartitionCum_C_Report.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the filter groups that match the configuration and the cube type, then places the
    ''' advanced filter button under the last group shown.
    ''' </summary>
    Public Sub Construction_Agencer_Filtres()

        '=======================================
        'Affichage du groupe-box Filtre
        '=======================================
        If (Me._App_Cube.Config_FiltreCommerciaux = True OrElse
            Me._App_Cube.Config_FiltreAcheteurs = True) Then
            grp_FiltreRestriction.Visible = True

        Else
            grp_FiltreRestriction.Visible = False
            ' When neither restriction filter is configured, the groups below are moved up by the
            ' hidden group's height. Each call in that state shifts them again by the same amount,
            ' so repeated calls add up the offset.
            grp_Filtres.Top -= grp_FiltreRestriction.Height
            grp_Opport.Top -= grp_FiltreRestriction.Height
            grp_Opport_Probabilite.Top -= grp_FiltreRestriction.Height
        End If

        If _App_Cube.Filtre_Commerciaux_ou_Acheteurs.Length = 0 Then
            ' An empty restriction filter shows the localized word for all between angle brackets
            ' instead of a blank box.
            txt_FiltreCommerciauxAcheteurs.BoxText = "<" & [Global].g_Local.GetText("_#0515", "Tous") & ">"
        Else
            txt_FiltreCommerciauxAcheteurs.BoxText = _App_Cube.Filtre_Commerciaux_ou_Acheteurs
        End If

        ' The order group is also shown for the cost-price cube type, which shows the cost-price
        ' group as well.
        grp_Commande.Visible = (_Contexte_TypeCube = StorageArea.eTypeCube.Commande OrElse
                                _Contexte_TypeCube = StorageArea.eTypeCube.Prixrevient)

        grp_Devis.Visible = (_Contexte_TypeCube = StorageArea.eTypeCube.Devis)

        grp_PrixRevient.Visible = (_Contexte_TypeCube = StorageArea.eTypeCube.Prixrevient)

        grp_Opport.Visible = (_Contexte_TypeCube = StorageArea.eTypeCube.CRMOpport)
        grp_Opport_Probabilite.Visible = (_Contexte_TypeCube = StorageArea.eTypeCube.CRMOpport)

        ' The button goes 10 pixels below the lowest group for the current type. Any type not
        ' listed falls back to the general filters group.
        Select Case _Contexte_TypeCube
            Case StorageArea.eTypeCube.Commande
                btn_FiltreAvance.Top = grp_Commande.Bottom + 10
            Case StorageArea.eTypeCube.Prixrevient
                btn_FiltreAvance.Top = grp_PrixRevient.Bottom + 10
            Case StorageArea.eTypeCube.Devis
                btn_FiltreAvance.Top = grp_Devis.Bottom + 10
            Case StorageArea.eTypeCube.CRMOpport
                btn_FiltreAvance.Top = grp_Opport_Probabilite.Bottom + 10
            Case Else
                btn_FiltreAvance.Top = grp_Filtres.Bottom + 10
        End Select

    End Sub

    ''' <summary>
    ''' Sets the restriction label, then each filter text box's read-only state and buttons from its
    ''' Tag and the call context, and finally the advanced filter warning icon.
    ''' </summary>
    Public Sub Construction_Agencer_Pan_Selection()
        '=======================================
        'Affichage des libellés
        '=======================================
        If Me._App_Cube.Config_FiltreAcheteurs = True Then
            ' The label says buyers only when the buyer filter is configured, and salespeople in
            ' every other case, including when neither is configured.
            txt_FiltreCommerciauxAcheteurs.LabelText = [Global].g_Local.GetText("_#0838", "Acheteurs")
        Else
            txt_FiltreCommerciauxAcheteurs.LabelText = [Global].g_Local.GetText("_#0839", "Commerciaux")
        End If

        ' The bound is inclusive, so _tab_txt_Filtre needs _ctMaxFiltre + 1 entries.
        For i As Integer = 0 To _ctMaxFiltre

            ' A slot with no field name in its Tag stays read-only. CStr lets a Tag of Nothing
            ' count as empty here.
            If Not String.IsNullOrEmpty(CStr(_tab_txt_Filtre(i).Tag)) Then
                Select Case _tab_txt_Filtre(i).Tag.ToString
                    Case "cod_societe", "id_societe"
                        ' A company filter is locked only in slot 0 and only when the form was
                        ' opened from a company sheet. For example, i = 0 with that context gives
                        ' read-only, while i = 2 stays editable.
                        _tab_txt_Filtre(i).ReadOnly = (_Contexte_AppelDepuisFicheSociete And i = 0)
                    Case Else
                        _tab_txt_Filtre(i).ReadOnly = False
                End Select
            Else
                _tab_txt_Filtre(i).ReadOnly = True
            End If
            ' Both side buttons follow the read-only state, so a locked filter cannot be changed
            ' through them either.
            _tab_txt_Filtre(i).RbtnEnabled = (Not _tab_txt_Filtre(i).ReadOnly)
            _tab_txt_Filtre(i).Rbtn2Enabled = (Not _tab_txt_Filtre(i).ReadOnly)
        Next

        If _Win_Cube._Config_Filtre_ComplementSQL.Length > 0 Then
            ' A non-empty SQL complement is flagged with the warning image on the advanced filter
            ' button, and an empty one clears the image.
            btn_FiltreAvance.Image = resImages.Warning
        Else
            btn_FiltreAvance.Image = Nothing
        End If

    End Sub

#End Region
End Class
