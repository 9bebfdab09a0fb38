' Builds the ZedGraph charts for the cube form's chart tab, prints the selected tab page, and
' sends the toolbar and construction buttons to the form's other routines. Each chart routine
' first calls Graphic_Controler_Totaux to check that the subtotal and total options it depends on
' are ticked. It then starts a new graph with Graphic_Nouveau, reads labels and values from
' vs_Cube's axes, checks their counts with Graphic_Controler_graduations, and ends with
' AxisChange. Graphic_Set_Titres fills the shared fields _Graphic_Titre_Row and
' _Graphic_Titre_Column, which each chart routine reads right after calling it to title the axes
' and the report. Printing draws either the cube grid or the current _zgh chart pane.
Imports CalreVo.Kernel
Imports CalreVo.Kernel.VSDirectEss
Imports System.Runtime.InteropServices
Imports ZedGraph

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region " Gestion des Graphiques 1/3 "
    '==========================================================================================
    '  Gestion des Graphiques de base
    '==========================================================================================
    '------------------------------------------------------------------------------------------
    '   Graphic_Controler_Totaux
    '------------------------------------------------------------------------------------------
    Private Function Graphic_Controler_Totaux(ByVal p_InverserAxes As Boolean, ByVal p_Controle2Axes As Boolean, ByVal p_ControleTotal As Boolean) As Boolean

        ' The checks run in a fixed order, and the first one that fails shows a localized message
        ' and returns False, so the caller draws nothing. This row-axis block runs when the axes
        ' are inverted or both axes are checked, and only when a second row level exists (the R1
        ' label is non-empty). It then requires the first-level subtotal. If that checkbox is
        ' visible, the user is told to tick it; if it is hidden, _Msg_Sum_R0_NOT_Visible is
        ' appended to explain why the chart cannot be drawn.
        If p_InverserAxes = True Or p_Controle2Axes = True Then
            If lbl_FieldName_R1.Text.Length > 0 Then
                If Chk_Sum_R0.Checked = False Then
                    If _Flag_chk_Sum_R0_Visible = True Then
                        MsgBox(g_Local.GetText("_#0546", "Pour cette représentation graphique vous devez cocher 'Sous-total' au premier niveau de l'axe des lignes."))
                    Else
                        Dim str As String
                        str = g_Local.GetText("_#1060", "Les catégories choisies sur l'axe des lignes ne permettent pas cette représentation graphique.") & vbCrLf & _Msg_Sum_R0_NOT_Visible
                        MsgBox(str)
                    End If
                    Return False
                End If
            End If
        End If

        ' This mirrors the row check for the column axis. It runs when the axes are not inverted
        ' or both are checked, and only when a second column level exists. Example: a non-inverted
        ' simple histogram with two column levels and Chk_Sum_C0 unticked fails here.
        If p_InverserAxes = False Or p_Controle2Axes = True Then
            If lbl_FieldName_C1.Text.Length > 0 Then
                If Chk_Sum_C0.Checked = False Then
                    If _Flag_chk_Sum_C0_Visible = True Then
                        MsgBox(g_Local.GetText("_#0547", "Pour cette représentation graphique vous devez cocher 'Sous-total' au premier niveau de l'axe des colonnes."))
                    Else
                        Dim str As String
                        str = g_Local.GetText("_#0648", "Les catégories choisies sur l'axe des colonnes ne permettent pas cette représentation graphique.") & vbCrLf & _Msg_Sum_C0_NOT_Visible
                        MsgBox(str)
                    End If
                    Return False
                End If
            End If
        End If

        ' The required total depends on inversion. Inverted charts read the total column per row,
        ' so Chk_Sum_C_Report must be ticked. Other charts read the total row per column, so
        ' Chk_Sum_R_Report must be ticked. This matches the GetGraphicList_ByReportSumColumn and
        ' GetGraphicList_ByReportSumRow calls in the chart routines.
        If p_ControleTotal = True Then
            If p_InverserAxes = True Then
                If Chk_Sum_C_Report.Checked = False Then
                    If _Flag_chk_Sum_C_Report_Visible = True Then
                        MsgBox(g_Local.GetText("_#0548", "Pour cette représentation graphique vous devez cocher 'Colonne Total' sous l'axe des colonnes."))
                    Else
                        Dim str As String
                        str = g_Local.GetText("_#0648", "Les catégories choisies sur l'axe des colonnes ne permettent pas cette représentation graphique.") & vbCrLf & _Msg_Sum_C_Report_NOT_Visible
                        MsgBox(str)
                    End If
                    Return False
                End If
            Else
                If Chk_Sum_R_Report.Checked = False Then
                    If _Flag_chk_Sum_R_Report_Visible = True Then
                        MsgBox(g_Local.GetText("_#0549", "Pour cette représentation graphique vous devez cocher 'Ligne Total' sous l'axe des lignes."))
                    Else
                        Dim str As String
                        str = g_Local.GetText("_#1060", "Les catégories choisies sur l'axe des lignes ne permettent pas cette représentation graphique.") & vbCrLf & _Msg_Sum_R_Report_NOT_Visible
                        MsgBox(str)
                    End If
                    Return False
                End If
            End If
        End If

        ' Reached when every applicable check passed, including when no check applied at all.
        Return True

    End Function
    '------------------------------------------------------------------------------------------
    '   Graphic_Set_Titres
    '------------------------------------------------------------------------------------------
    Private Sub Graphic_Set_Titres()

        ' For each axis, picks the field label of the level given by GraphicUpLevel as that axis's
        ' chart title. With one level, label 0 is used whatever GraphicUpLevel holds. With two
        ' levels, GraphicUpLevel 1 gives label 0 and 2 gives label 1. With three levels, 0, 1 and
        ' 2 give labels 0, 1 and 2. Any level count or GraphicUpLevel value not listed leaves the
        ' field holding its previous title.
        Select Case vs_Cube.ColumnAxis.NbLevels
            Case 1
                _Graphic_Titre_Column = lbl_FieldName_C0.Text
            Case 2
                Select Case vs_Cube.ColumnAxis.GraphicUpLevel
                    Case 1
                        _Graphic_Titre_Column = lbl_FieldName_C0.Text
                    Case 2
                        _Graphic_Titre_Column = lbl_FieldName_C1.Text
                End Select
            Case 3
                Select Case vs_Cube.ColumnAxis.GraphicUpLevel
                    Case 0
                        _Graphic_Titre_Column = lbl_FieldName_C0.Text
                    Case 1
                        _Graphic_Titre_Column = lbl_FieldName_C1.Text
                    Case 2
                        _Graphic_Titre_Column = lbl_FieldName_C2.Text
                End Select
        End Select

        ' The same selection for the row axis, writing _Graphic_Titre_Row from the R0 to R2
        ' labels.
        Select Case vs_Cube.RowAxis.NbLevels
            Case 1
                _Graphic_Titre_Row = lbl_FieldName_R0.Text
            Case 2
                Select Case vs_Cube.RowAxis.GraphicUpLevel
                    Case 1
                        _Graphic_Titre_Row = lbl_FieldName_R0.Text
                    Case 2
                        _Graphic_Titre_Row = lbl_FieldName_R1.Text
                End Select
            Case 3
                Select Case vs_Cube.RowAxis.GraphicUpLevel
                    Case 0
                        _Graphic_Titre_Row = lbl_FieldName_R0.Text
                    Case 1
                        _Graphic_Titre_Row = lbl_FieldName_R1.Text
                    Case 2
                        _Graphic_Titre_Row = lbl_FieldName_R2.Text
                End Select
        End Select

    End Sub
    '------------------------------------------------------------------------------------------
    '   Graphic_Controler_graduations
    '------------------------------------------------------------------------------------------
    Private Function Graphic_Controler_graduations(ByVal p_Nombre As Integer) As Boolean

        ' Accepts counts from 1 up to _ctZedgraph_Max_Tics inclusive, so a count of 0 fails, a
        ' count equal to the limit passes and one above it fails. On either failure, pan_Zedgraph
        ' is emptied before the message, so no partly built chart control stays in the panel.
        If p_Nombre < 1 Then
            pan_Zedgraph.Controls.Clear()
            MsgBox(g_Local.GetText("_#0649", "Il faut au moins 1 élément sur chacun des axes."))
            Return False
        End If

        If p_Nombre > _ctZedgraph_Max_Tics Then
            pan_Zedgraph.Controls.Clear()
            MsgBox(g_Local.GetText("_#0650", "Le nombre d'éléments sur chacun des axes ne doit pas dépasser %1.", CStr(_ctZedgraph_Max_Tics)))
            Return False
        End If

        Return True

    End Function
    '==========================================================================================
    '  Gestion des Graphiques Historique
    '==========================================================================================
    '------------------------------------------------------------------------------------------
    '   Graphic_HistoriqueSimple
    '------------------------------------------------------------------------------------------
    Private Sub Graphic_HistoriqueSimple()

        ' Draws one series holding the report totals. Passing True as the third argument requires
        ' the total row or column. Passing False as the second means only the axis chosen by
        ' chk_HistoInverser gets its subtotal check.
        If Me.Graphic_Controler_Totaux(chk_HistoInverser.Checked, False, True) = False Then Exit Sub

        Me.Graphic_Nouveau()

        With _zgh
            .IsShowPointValues = True ' Affiche les Valeurs automatiquement
        End With

        Dim myPane As GraphPane = _zgh.GraphPane

        ' This Fill overload draws a two-colour gradient. The angle 0 blends left to right across
        ' the outer pane, and 90 blends top to bottom across the plotting area.
        myPane.Fill = New Fill(Color.WhiteSmoke, Color.PeachPuff, 0F)
        myPane.Chart.Fill = New Fill(Color.FromArgb(255, 255, 245), Color.FromArgb(255, 255, 190), 90.0F)

        With myPane
            .XAxis.MajorGrid.IsVisible = False
            .XAxis.MajorTic.IsOutside = False
            ' A Text axis puts the points at ordinals 1, 2, 3 and so on, with TextLabels(i) shown
            ' at ordinal i+1. That is why the bars below are added with Nothing as their X values.
            .XAxis.Type = AxisType.Text

            Dim mGraduations() As String
            ' Inverted charts put the row members along X; other charts put the column members
            ' there. The same flag later picks the matching data list, so labels and values come
            ' from the same axis.
            If chk_HistoInverser.Checked = True Then
                mGraduations = vs_Cube.RowAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
            Else
                mGraduations = vs_Cube.ColumnAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
            End If
            ' The count is checked after Graphic_Nouveau has already created the pane, which is
            ' why a failure also clears pan_Zedgraph.
            If Not Me.Graphic_Controler_graduations(mGraduations.Length) Then Exit Sub

            ' The raw array is what gets checked; the tick texts are the array returned by
            ' Graphic_Tronconneuse_Labels.
            .XAxis.Scale.TextLabels = Me.Graphic_Tronconneuse_Labels(mGraduations)

            .XAxis.Scale.FontSpec.Angle = 65
            .XAxis.Scale.FontSpec.Size = 12
            .XAxis.Scale.FontSpec.IsBold = False
            .XAxis.Scale.Align = AlignP.Inside
            ' MajorStep 1 gives every category its own labelled tick.
            .XAxis.Scale.MajorStep = 1
            .YAxis.Title.Text = _Graphic_Lib_Unite
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.Title.FontSpec.IsBold = False

            ' Titre du rapport
            Me.Graphic_Set_Titres()
            ' The title fields read here were set just above by Graphic_Set_Titres.
            If chk_HistoInverser.Checked = True Then
                .XAxis.Title.Text = _Graphic_Titre_Row
            Else
                .XAxis.Title.Text = _Graphic_Titre_Column
            End If
            With .XAxis.Title
                .FontSpec.IsBold = False
            End With

            ' The title is built up line by line. First comes the report title followed by the
            ' localized "by X and Y" phrase, with the horizontal axis named first. Then come the
            ' cube subtitle and each axis's filter description, the latter only when non-empty.
            .Title.Text = _App_Cube.Info.TitreReport & " "
            If chk_HistoInverser.Checked = True Then
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Row, _Graphic_Titre_Column)
            Else
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Column, _Graphic_Titre_Row)
            End If
            .Title.Text &= vbCrLf & vs_Cube.SubTitle

            If vs_Cube.RowAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.RowAxis.GraphicFilterDescription
            If vs_Cube.ColumnAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.ColumnAxis.GraphicFilterDescription
            .Title.FontSpec.IsBold = True
            .Title.FontSpec.Size = 12

            ' (histogramme)
            Dim mBarItem As BarItem
            Dim mDataP() As Double
            If chk_HistoInverser.Checked = True Then
                ' Inverted charts use the report's total column read per row; other charts use the
                ' total row read per column. This count is checked on its own because it can
                ' differ from the label count.
                mDataP = vs_Cube.GetGraphicList_ByReportSumColumn(_Win_Cube._Config_Graphique_IgnorerAutres)
            Else
                mDataP = vs_Cube.GetGraphicList_ByReportSumRow()
            End If
            If Not Me.Graphic_Controler_graduations(mDataP.Length) Then Exit Sub
            mBarItem = .AddBar(g_Local.GetText("_#0719", "Total général"), Nothing, mDataP, Color.Blue)
            ' The three-colour Fill shades each bar blue, white, blue across its width.
            mBarItem.Bar.Fill = New Fill(Color.Blue, Color.White, Color.Blue)

            ' (courbe)
            If chk_HistoTotal.Checked Then
                Dim mCurve As LineItem
                ' The optional curve reuses mDataP, so its points sit on the bar tops and trace
                ' the same totals as a line.
                mCurve = .AddCurve(g_Local.GetText("_#0719", "Total général"), Nothing, mDataP, Color.Red)
                mCurve.Label.IsVisible = True
                mCurve.Line.Width = 1.5F
                mCurve.Symbol.Fill = New Fill(Color.Red)
                mCurve.Symbol.Size = 3
                mCurve.Line.Fill = New Fill(Color.White, Color.LightSalmon, 90.0F)
            End If

        End With

        ' AxisChange recomputes the scale ranges from every curve added. It runs only if no check
        ' above ended the method early.
        _zgh.AxisChange()

    End Sub
    '------------------------------------------------------------------------------------------
    '   Graphic_HistoriqueDetaille
    '------------------------------------------------------------------------------------------
    Private Sub Graphic_HistoriqueDetaille(ByVal p_BarType As BarType)

        ' Holds the three key levels of one detail series. It is overwritten on each loop pass
        ' before the data call.
        Dim mCle_M1() As String = New String(2) {}

        ' Both axes are checked because one axis supplies the categories and the other the series.
        ' The total check applies only when the total curve is requested.
        If Me.Graphic_Controler_Totaux(chk_HistoInverser.Checked, True, chk_HistoTotal.Checked) = False Then Exit Sub

        Me.Graphic_Nouveau()

        With _zgh
            .IsShowPointValues = True ' Affiche les Valeurs automatiquement
        End With

        Dim myPane As GraphPane = _zgh.GraphPane

        ' The caller's BarType decides whether series stand side by side, stack, or stack as
        ' percentages. PercentStack also changes the Y title below.
        myPane.BarSettings.Type = p_BarType
        myPane.Fill = New Fill(Color.WhiteSmoke, Color.PeachPuff, 0F)
        myPane.Chart.Fill = New Fill(Color.FromArgb(255, 255, 245), Color.FromArgb(255, 255, 190), 90.0F)

        With myPane
            .XAxis.MajorGrid.IsVisible = False
            .XAxis.MajorTic.IsOutside = False
            .XAxis.Type = AxisType.Text

            .XAxis.Scale.FontSpec.Angle = 65
            .XAxis.Scale.FontSpec.Size = 12
            .XAxis.Scale.FontSpec.IsBold = False
            .XAxis.Scale.Align = AlignP.Inside
            .XAxis.Scale.MajorStep = 1

            Dim mGraduationsM1() As String
            Dim mGraduationsM2() As String
            ' The M1 labels are the X categories and the M2 labels are the series names; inverting
            ' swaps which cube axis plays each role. Both counts must fall within the tick limit.
            If chk_HistoInverser.Checked = True Then
                ' Inverser les axes
                mGraduationsM1 = vs_Cube.RowAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
                mGraduationsM2 = vs_Cube.ColumnAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
            Else
                mGraduationsM1 = vs_Cube.ColumnAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
                mGraduationsM2 = vs_Cube.RowAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
            End If
            If Not Me.Graphic_Controler_graduations(mGraduationsM1.Length) Then Exit Sub
            If Not Me.Graphic_Controler_graduations(mGraduationsM2.Length) Then Exit Sub

            .XAxis.Scale.TextLabels = Me.Graphic_Tronconneuse_Labels(mGraduationsM1)

            If p_BarType = BarType.PercentStack Then
                .YAxis.Title.Text = g_Local.GetText("_#0551", "Pourcentage")
            Else
                .YAxis.Title.Text = _Graphic_Lib_Unite
            End If
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.Title.FontSpec.IsBold = False

            ' Titre du rapport
            Me.Graphic_Set_Titres()
            If chk_HistoInverser.Checked = True Then
                .XAxis.Title.Text = _Graphic_Titre_Row
            Else
                .XAxis.Title.Text = _Graphic_Titre_Column
            End If
            With .XAxis.Title
                .FontSpec.IsBold = False
            End With

            .Title.Text = _App_Cube.Info.TitreReport & " "
            If chk_HistoInverser.Checked = True Then
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Row, _Graphic_Titre_Column)
            Else
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Column, _Graphic_Titre_Row)
            End If
            .Title.Text &= vbCrLf & vs_Cube.SubTitle

            If vs_Cube.RowAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.RowAxis.GraphicFilterDescription
            If vs_Cube.ColumnAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.ColumnAxis.GraphicFilterDescription
            .Title.FontSpec.IsBold = True
            .Title.FontSpec.Size = 12

            ' Ajout des (histogrammes)
            Dim mBarItem As BarItem
            Dim mGraduationsD(,) As String
            If chk_HistoInverser.Checked = True Then
                ' The keys come from the same axis as the M2 series labels. They form a
                ' two-dimensional array, with the key level in dimension 0 and the series index in
                ' dimension 1.
                mGraduationsD = vs_Cube.ColumnAxis.GetGraphicKeyList(_Win_Cube._Config_Graphique_IgnorerAutres)
            Else
                mGraduationsD = vs_Cube.RowAxis.GetGraphicKeyList(_Win_Cube._Config_Graphique_IgnorerAutres)
            End If

            ' GetUpperBound(1) is the series count minus one, so with _ctZedgraph_Max_Detail at 10
            ' up to 10 detail series pass. Dimension 0 holds the three key levels that are copied
            ' into mCle_M1.
            If mGraduationsD.GetUpperBound(1) >= _ctZedgraph_Max_Detail Then
                pan_Zedgraph.Controls.Clear()
                MsgBox(g_Local.GetText("_#0651", "Le nombre de barres de détail par élément de l'axe horizontal ne doit pas dépasser %1.", CStr(_ctZedgraph_Max_Detail)))
                Exit Sub
            End If

            ' (histogrammes détail)
            Dim mDataD() As Double
            ' Each pass builds one series. Its three key levels pick a member of the series axis,
            ' and the cube returns that member's values along the category axis. mIdx indexes both
            ' mGraduationsD and mGraduationsM2, so the label list must follow the key list's order
            ' and be at least as long.
            For mIdx As Integer = 0 To mGraduationsD.GetUpperBound(1)
                mCle_M1(0) = mGraduationsD(0, mIdx)
                mCle_M1(1) = mGraduationsD(1, mIdx)
                mCle_M1(2) = mGraduationsD(2, mIdx)

                If chk_HistoInverser.Checked Then
                    mDataD = vs_Cube.GetGraphicList_ByColumn(mCle_M1, _Win_Cube._Config_Graphique_IgnorerAutres)
                Else
                    mDataD = vs_Cube.GetGraphicList_ByRow(mCle_M1)
                End If
                ' An empty series ends construction at this point. Bars added earlier stay in the
                ' pane, and AxisChange below is not reached.
                If mDataD.Length = 0 Then Exit Sub

                ' The series colour comes from its index through Graphic_Distributeur_couleurs.
                ' The same colour is used at both ends of the bar gradient.
                Dim mCouleur As Color = Graphic_Distributeur_couleurs(mIdx)
                mBarItem = .AddBar(mGraduationsM2(mIdx), Nothing, mDataD, mCouleur)
                mBarItem.Bar.Fill = New Fill(mCouleur, Color.White, mCouleur)
            Next

            ' (courbe de total)
            If chk_HistoTotal.Checked Then
                ' Total en courbe (Oblige de desactiver le bord du graphique et la tic du total gauche)
                .YAxis.MajorTic.IsOpposite = False
                .YAxis.MinorTic.IsOpposite = False
                ' The totals get their own right-hand Y2 scale instead of sharing the detail bars'
                ' scale. The red scale text and title tie that axis visually to the red total
                ' curve.
                .Y2Axis.Title.Text = g_Local.GetText("_#0719", "Total général") & " (" & _Graphic_Lib_Unite & ")"
                .Y2Axis.IsVisible = True
                .Y2Axis.MajorTic.IsOpposite = False
                .Y2Axis.MinorTic.IsOpposite = False
                .Y2Axis.Scale.FontSpec.FontColor = Color.Red
                .Y2Axis.Scale.FontSpec.IsBold = False
                .Y2Axis.Title.FontSpec.FontColor = Color.Red
                .Y2Axis.Title.FontSpec.IsBold = False

                Dim mDataP() As Double
                If chk_HistoInverser.Checked Then
                    mDataP = vs_Cube.GetGraphicList_ByReportSumColumn(_Win_Cube._Config_Graphique_IgnorerAutres)
                Else
                    mDataP = vs_Cube.GetGraphicList_ByReportSumRow()
                End If
                ' The same early exit as for the detail series: bars already added remain, but no
                ' total curve is drawn.
                If mDataP.Length = 0 Then Exit Sub
                Dim mCurve As LineItem
                mCurve = .AddCurve(g_Local.GetText("_#0719", "Total général"), Nothing, mDataP, Color.Red)
                ' IsY2Axis makes the curve use the right-hand scale configured above.
                mCurve.IsY2Axis = True
                mCurve.Line.Width = 1.5F
                mCurve.Symbol.Fill = New Fill(Color.Red)
                mCurve.Symbol.Size = 3
                mCurve.Line.Fill = New Fill(Color.White, Color.LightSalmon, 90.0F)
            End If

        End With

        _zgh.AxisChange()

    End Sub
    '==========================================================================================
    '  Gestion des Graphiques Camembert
    '==========================================================================================
    '------------------------------------------------------------------------------------------
    '   Graphic_CamembertSimple
    '------------------------------------------------------------------------------------------
    Private Sub Graphic_CamembertSimple(ByVal p_PieLabelType As PieLabelType)

        Dim mCle_M2 As String = ""

        ' Draws a pie of the report totals, with one slice per member of the axis chosen by
        ' chk_CamInverser. The same total checks as the simple histogram apply.
        If Me.Graphic_Controler_Totaux(chk_CamInverser.Checked, False, True) = False Then Exit Sub

        Me.Graphic_Nouveau()

        With _zgh
            .IsShowPointValues = True ' Affiche les Valeurs automatiquement
        End With

        Dim myPane As GraphPane = _zgh.GraphPane

        With myPane
            ' Only the pane fill is set, because a pie uses no axes, so no axis settings follow.
            .Fill = New Fill(Color.WhiteSmoke, Color.PeachPuff, 0F)

            Dim mGraduations_M2() As String
            Dim mDataM2() As Double
            If chk_CamInverser.Checked Then
                mGraduations_M2 = vs_Cube.RowAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
                mDataM2 = vs_Cube.GetGraphicList_ByReportSumColumn(_Win_Cube._Config_Graphique_IgnorerAutres)
            Else
                mGraduations_M2 = vs_Cube.ColumnAxis.GetGraphicLabelList(_Win_Cube._Config_Graphique_IgnorerAutres)
                mDataM2 = vs_Cube.GetGraphicList_ByReportSumRow
            End If
            ' Labels and values are checked separately. The slice loop runs over the label count
            ' and reads mDataM2 at the same index, so there must be at least as many values as
            ' labels.
            If Not Me.Graphic_Controler_graduations(mGraduations_M2.Length) Then Exit Sub
            If Not Me.Graphic_Controler_graduations(mDataM2.Length) Then Exit Sub
            ' The processed labels replace the array's contents, because each one becomes a
            ' slice's label text.
            mGraduations_M2 = Me.Graphic_Tronconneuse_Labels(mGraduations_M2)

            ' Titre du rapport
            Me.Graphic_Set_Titres()
            .Title.Text = _App_Cube.Info.TitreReport & " "
            If chk_CamInverser.Checked = True Then
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Row, _Graphic_Titre_Column)
            Else
                .Title.Text &= g_Local.GetText("_#0550", "par %1%/et %2", _Graphic_Titre_Column, _Graphic_Titre_Row)
            End If
            .Title.Text &= vbCrLf & vs_Cube.SubTitle

            If vs_Cube.RowAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.RowAxis.GraphicFilterDescription
            If vs_Cube.ColumnAxis.GraphicFilterDescription.Length > 0 Then .Title.Text &= vbCrLf & vs_Cube.ColumnAxis.GraphicFilterDescription
            .Title.FontSpec.IsBold = False
            .Title.FontSpec.Size = 12

            Dim mPieSlice As PieItem
            For mIdx As Integer = 0 To mGraduations_M2.GetUpperBound(0)
                ' The arguments are the value, a gradient from the indexed colour to white, a
                ' 45-degree fill angle, zero displacement so no slice is pulled out, and the
                ' label. Example: totals of 10, 30 and 60 give slices of 36, 108 and 216 degrees.
                mPieSlice = .AddPieSlice(mDataM2(mIdx), Graphic_Distributeur_couleurs(mIdx), Color.White, 45, 0, mGraduations_M2(mIdx))
                ' The caller's PieLabelType decides what each slice label shows, such as its name,
                ' value or percentage.
                mPieSlice.LabelType = p_PieLabelType
                mPieSlice.LabelDetail.FontSpec.Family = "Arial"
                mPieSlice.LabelDetail.FontSpec.Size = 10
                mPieSlice.LabelDetail.FontSpec.Border.Width = 1
            Next

        End With

        ' AxisChange lays out the pane once all slices have been added.
        _zgh.AxisChange()

    End Sub

#End Region

    '==========================================================================================
    '   Impression
    '------------------------------------------------------------------------------------------

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
                ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' PageNum counts pages across successive PrintPage calls. It is incremented before
        ' anything is drawn and is not reset in this handler.
        _Win_Print.PageNum += 1

        ' The selected tab decides what is printed: either the cube grid, possibly over several
        ' pages, or the chart.
        If tab_Principal.SelectedTab Is ong_Tableau Then

            ' Any scale left from the previous page is cancelled before the footer is drawn. The
            ' scale fitted to CubeWidth and CubeHeight is applied only before the header and the
            ' grid.
            Me._Win_Print.Annuler_Echelle_impression(e)
            Me._Win_Print.Imprimer_bas_page(e, True)

            Me._Win_Print.Ajuster_Echelle_Impression(e, vs_Cube.CubeWidth, vs_Cube.CubeHeight)
            Me._Win_Print.Imprimer_haut_page(e, _Win_Cube._Nom_Tableau, "")
            ' vs_Cube.Print returns whether pages remain, and a True result makes the print
            ' framework call this handler again. The last argument is True only when the chosen
            ' adjustment is Pas_d_ajustement.
            e.HasMorePages = vs_Cube.Print(e.Graphics, PrintDocument1.DefaultPageSettings, _Win_Print.PageNum, _Win_Print.PrintScale, (_Win_Print.PrintAdjustment = ePrintAdjustment.Pas_d_ajustement))

        ElseIf tab_Principal.SelectedTab Is Me.ong_Graphique Then
            ' HasMorePages keeps its default of False here, so the chart prints on a single page.
            ' When no chart has been built, the page comes out empty.
            If Not _zgh Is Nothing Then
                _zgh.GraphPane.Draw(e.Graphics)
            End If
        End If

    End Sub
    '==========================================================================================
    '  CONSTRUCTION
    '------------------------------------------------------------------------------------------
    Private Sub btn_Construction_Calculer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Construction_Calculer.Click
        Me.Cube_MiseAJour()
    End Sub

    Private Sub btn_FiltreAvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FiltreAvance.Click
        Me.Selection_Ouvir_Fenetre_FiltreAvance()
    End Sub

    Private Sub btn_Graphic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Graphic.Click

        ' The selected node's Tag carries the chart choice passed to Graphic_Calculer. When no
        ' node is selected, the click does nothing.
        If tvw_Graphic.SelectedNode IsNot Nothing Then Me.Graphic_Calculer(tvw_Graphic.SelectedNode.Tag)

    End Sub
    '==========================================================================================
    '  ACTIONS
    '------------------------------------------------------------------------------------------
    Private Sub btn_ts_Actions_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Nouveau.Click

        ' Each toolbar action first moves focus to btn_Construction_Calculer. Leaving the focused
        ' control raises its Leave and Validating events, so an edit still in progress is handled
        ' before the action runs. Nouveau then resets the cube to empty and redisplays the form
        ' with False.
        btn_Construction_Calculer.Select()
        _Win_Cube.Fichier_Initialiser_Cube_Vide()
        Me.Formulaire_Afficher(False)

    End Sub

    Private Sub btn_ts_Actions_Ouvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Ouvrir.Click

        ' The same focus move as Nouveau, done before the open dialog.
        btn_Construction_Calculer.Select()
        _Win_Cube.Fichier_Ouvrir()

    End Sub

    Private Sub btn_ts_Actions_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Enregistrer.Click

        ' The same focus move, so a pending edit is handled before the cube is saved.
        btn_Construction_Calculer.Select()
        _Win_Cube.Fichier_Enregistrer(True)

    End Sub

    Private Sub btn_ts_Actions_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Apercu.Click

        btn_Construction_Calculer.Select()
        ' The same focus move before the preview, which prints whichever tab is currently
        ' selected.
        _Win_Print.Ouvrir_Apercu()

    End Sub

    Private Sub btn_ts_Actions_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Imprimer.Click

        btn_Construction_Calculer.Select()
        _Win_Print.Impression_Directe_Preferences()

    End Sub

    Private Sub btn_ts_Actions_SynchoniserCube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_SynchoniserCube.Click
        ' The same focus move before MiseAJour_Ouvrir_Ecran opens.
        btn_Construction_Calculer.Select()
        Me.MiseAJour_Ouvrir_Ecran()

    End Sub

    Private Sub btn_ts_Actions_Configurer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Configurer.Click

        btn_Construction_Calculer.Select()
        Me.Formulaire_Ouvrir_Fenetre_Configuration()

    End Sub

    Private Sub btn_ts_Actions_Mesures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Mesures.Click

        btn_Construction_Calculer.Select()
        Me.Formulaire_Ouvrir_Fenetre_Mesures()

    End Sub

End Class
