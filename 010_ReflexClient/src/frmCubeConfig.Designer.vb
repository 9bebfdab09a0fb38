<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeConfig
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeConfig))
        Me.ongr_PrilezaConfigCube = New System.Windows.Forms.TabControl
        Me.ong_Options = New System.Windows.Forms.TabPage
        Me.grp_OptionsConst = New System.Windows.Forms.GroupBox
        Me.chk_LimiterLignes = New System.Windows.Forms.CheckBox
        Me.lbl_Limite_NbLignes = New System.Windows.Forms.Label
        Me.txt_Limite_NbLignes = New CalreVo.Controls.VSTextBox
        Me.chk_Classement = New System.Windows.Forms.CheckBox
        Me.chk_Graphique_IgnorerAutres = New System.Windows.Forms.CheckBox
        Me.grp_OptionsGen = New System.Windows.Forms.GroupBox
        Me.lbl_LargeurColonnes = New System.Windows.Forms.Label
        Me.txt_LargeurColonnes = New CalreVo.Controls.VSTextBox
        Me.trk_LargeurColonnes = New System.Windows.Forms.TrackBar
        Me.cbo_ColumnAxisFontSize = New CalreVo.Controls.VSComboBox
        Me.cbo_CellFontSize = New CalreVo.Controls.VSComboBox
        Me.cbo_TitleFontSize = New CalreVo.Controls.VSComboBox
        Me.chk_FontSize = New System.Windows.Forms.CheckBox
        Me.chk_LargeurColonnes = New System.Windows.Forms.CheckBox
        Me.chk_ColorisationBarres = New System.Windows.Forms.CheckBox
        Me.chk_CacherUnites = New System.Windows.Forms.CheckBox
        Me.grp_AxeTemporel = New System.Windows.Forms.GroupBox
        Me.lbl_exercice_2 = New System.Windows.Forms.Label
        Me.upd_Exercice_Mois = New System.Windows.Forms.NumericUpDown
        Me.lbl_exercice_1 = New System.Windows.Forms.Label
        Me.lbl_NumJours = New System.Windows.Forms.Label
        Me.cbo_NumJours = New CalreVo.Controls.VSComboBox
        Me.lbl_AxeTemporel = New System.Windows.Forms.Label
        Me.cbo_AxeTemporel = New CalreVo.Controls.VSComboBox
        Me.ong_Score = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txt_Score4 = New CalreVo.Controls.VSTextBox
        Me.txt_Score3 = New CalreVo.Controls.VSTextBox
        Me.txt_Score5 = New CalreVo.Controls.VSTextBox
        Me.txt_Score2 = New CalreVo.Controls.VSTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pic_Score0 = New System.Windows.Forms.PictureBox
        Me.pic_Score5 = New System.Windows.Forms.PictureBox
        Me.pic_Score4 = New System.Windows.Forms.PictureBox
        Me.pic_Score3 = New System.Windows.Forms.PictureBox
        Me.pic_Score2 = New System.Windows.Forms.PictureBox
        Me.pic_Score1 = New System.Windows.Forms.PictureBox
        Me.VsLine1 = New CalreVo.Controls.VSLine
        Me.VsLine2 = New CalreVo.Controls.VSLine
        Me.VsLine3 = New CalreVo.Controls.VSLine
        Me.VsLine4 = New CalreVo.Controls.VSLine
        Me.VsLine5 = New CalreVo.Controls.VSLine
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rad_Score_CompPeriode = New System.Windows.Forms.RadioButton
        Me.rad_Score_CompAnnee = New System.Windows.Forms.RadioButton
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btn_Appliquer = New System.Windows.Forms.Button
        Me.ongr_PrilezaConfigCube.SuspendLayout()
        Me.ong_Options.SuspendLayout()
        Me.grp_OptionsConst.SuspendLayout()
        Me.grp_OptionsGen.SuspendLayout()
        CType(Me.trk_LargeurColonnes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AxeTemporel.SuspendLayout()
        CType(Me.upd_Exercice_Mois, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Score.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pic_Score0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Score5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Score4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Score3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Score2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Score1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ongr_PrilezaConfigCube
        '
        Me.ongr_PrilezaConfigCube.Controls.Add(Me.ong_Options)
        Me.ongr_PrilezaConfigCube.Controls.Add(Me.ong_Score)
        resources.ApplyResources(Me.ongr_PrilezaConfigCube, "ongr_PrilezaConfigCube")
        Me.ongr_PrilezaConfigCube.Name = "ongr_PrilezaConfigCube"
        Me.ongr_PrilezaConfigCube.SelectedIndex = 0
        '
        'ong_Options
        '
        Me.ong_Options.Controls.Add(Me.grp_OptionsConst)
        Me.ong_Options.Controls.Add(Me.grp_OptionsGen)
        Me.ong_Options.Controls.Add(Me.grp_AxeTemporel)
        resources.ApplyResources(Me.ong_Options, "ong_Options")
        Me.ong_Options.Name = "ong_Options"
        Me.ong_Options.UseVisualStyleBackColor = True
        '
        'grp_OptionsConst
        '
        Me.grp_OptionsConst.Controls.Add(Me.chk_LimiterLignes)
        Me.grp_OptionsConst.Controls.Add(Me.lbl_Limite_NbLignes)
        Me.grp_OptionsConst.Controls.Add(Me.txt_Limite_NbLignes)
        Me.grp_OptionsConst.Controls.Add(Me.chk_Classement)
        Me.grp_OptionsConst.Controls.Add(Me.chk_Graphique_IgnorerAutres)
        resources.ApplyResources(Me.grp_OptionsConst, "grp_OptionsConst")
        Me.grp_OptionsConst.Name = "grp_OptionsConst"
        Me.grp_OptionsConst.TabStop = False
        '
        'chk_LimiterLignes
        '
        resources.ApplyResources(Me.chk_LimiterLignes, "chk_LimiterLignes")
        Me.chk_LimiterLignes.Name = "chk_LimiterLignes"
        '
        'lbl_Limite_NbLignes
        '
        resources.ApplyResources(Me.lbl_Limite_NbLignes, "lbl_Limite_NbLignes")
        Me.lbl_Limite_NbLignes.Name = "lbl_Limite_NbLignes"
        '
        'txt_Limite_NbLignes
        '
        Me.txt_Limite_NbLignes.Autoscaling = True
        Me.txt_Limite_NbLignes.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_Limite_NbLignes.BoxText = "10"
        resources.ApplyResources(Me.txt_Limite_NbLignes, "txt_Limite_NbLignes")
        Me.txt_Limite_NbLignes.LabelUnderLine = False
        Me.txt_Limite_NbLignes.MaxLength = 10
        Me.txt_Limite_NbLignes.MaxValue = 2000
        Me.txt_Limite_NbLignes.MinValue = 1
        Me.txt_Limite_NbLignes.Name = "txt_Limite_NbLignes"
        Me.txt_Limite_NbLignes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk_Classement
        '
        resources.ApplyResources(Me.chk_Classement, "chk_Classement")
        Me.chk_Classement.Name = "chk_Classement"
        '
        'chk_Graphique_IgnorerAutres
        '
        resources.ApplyResources(Me.chk_Graphique_IgnorerAutres, "chk_Graphique_IgnorerAutres")
        Me.chk_Graphique_IgnorerAutres.Name = "chk_Graphique_IgnorerAutres"
        '
        'grp_OptionsGen
        '
        Me.grp_OptionsGen.Controls.Add(Me.lbl_LargeurColonnes)
        Me.grp_OptionsGen.Controls.Add(Me.txt_LargeurColonnes)
        Me.grp_OptionsGen.Controls.Add(Me.trk_LargeurColonnes)
        Me.grp_OptionsGen.Controls.Add(Me.cbo_ColumnAxisFontSize)
        Me.grp_OptionsGen.Controls.Add(Me.cbo_CellFontSize)
        Me.grp_OptionsGen.Controls.Add(Me.cbo_TitleFontSize)
        Me.grp_OptionsGen.Controls.Add(Me.chk_FontSize)
        Me.grp_OptionsGen.Controls.Add(Me.chk_LargeurColonnes)
        Me.grp_OptionsGen.Controls.Add(Me.chk_ColorisationBarres)
        Me.grp_OptionsGen.Controls.Add(Me.chk_CacherUnites)
        resources.ApplyResources(Me.grp_OptionsGen, "grp_OptionsGen")
        Me.grp_OptionsGen.Name = "grp_OptionsGen"
        Me.grp_OptionsGen.TabStop = False
        '
        'lbl_LargeurColonnes
        '
        Me.lbl_LargeurColonnes.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.lbl_LargeurColonnes, "lbl_LargeurColonnes")
        Me.lbl_LargeurColonnes.Name = "lbl_LargeurColonnes"
        '
        'txt_LargeurColonnes
        '
        Me.txt_LargeurColonnes.Autoscaling = True
        Me.txt_LargeurColonnes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_LargeurColonnes.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_LargeurColonnes.BoxRoBackColor = System.Drawing.SystemColors.ControlLight
        Me.txt_LargeurColonnes.BoxRoForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_LargeurColonnes.BoxText = "10"
        resources.ApplyResources(Me.txt_LargeurColonnes, "txt_LargeurColonnes")
        Me.txt_LargeurColonnes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_LargeurColonnes.LabelUnderLine = False
        Me.txt_LargeurColonnes.MaxLength = 10
        Me.txt_LargeurColonnes.MaxValue = 300
        Me.txt_LargeurColonnes.MinValue = 30
        Me.txt_LargeurColonnes.Name = "txt_LargeurColonnes"
        Me.txt_LargeurColonnes.ReadOnly = True
        Me.txt_LargeurColonnes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'trk_LargeurColonnes
        '
        Me.trk_LargeurColonnes.BackColor = System.Drawing.SystemColors.ControlLight
        Me.trk_LargeurColonnes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.trk_LargeurColonnes.LargeChange = 10
        resources.ApplyResources(Me.trk_LargeurColonnes, "trk_LargeurColonnes")
        Me.trk_LargeurColonnes.Maximum = 150
        Me.trk_LargeurColonnes.Minimum = 50
        Me.trk_LargeurColonnes.Name = "trk_LargeurColonnes"
        Me.trk_LargeurColonnes.SmallChange = 10
        Me.trk_LargeurColonnes.TickFrequency = 10
        Me.trk_LargeurColonnes.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trk_LargeurColonnes.Value = 50
        '
        'cbo_ColumnAxisFontSize
        '
        resources.ApplyResources(Me.cbo_ColumnAxisFontSize, "cbo_ColumnAxisFontSize")
        Me.cbo_ColumnAxisFontSize.ImageList = Nothing
        Me.cbo_ColumnAxisFontSize.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_ColumnAxisFontSize.LabelUnderLine = False
        Me.cbo_ColumnAxisFontSize.Name = "cbo_ColumnAxisFontSize"
        '
        'cbo_CellFontSize
        '
        resources.ApplyResources(Me.cbo_CellFontSize, "cbo_CellFontSize")
        Me.cbo_CellFontSize.ImageList = Nothing
        Me.cbo_CellFontSize.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_CellFontSize.LabelUnderLine = False
        Me.cbo_CellFontSize.Name = "cbo_CellFontSize"
        '
        'cbo_TitleFontSize
        '
        resources.ApplyResources(Me.cbo_TitleFontSize, "cbo_TitleFontSize")
        Me.cbo_TitleFontSize.ImageList = Nothing
        Me.cbo_TitleFontSize.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_TitleFontSize.LabelUnderLine = False
        Me.cbo_TitleFontSize.Name = "cbo_TitleFontSize"
        '
        'chk_FontSize
        '
        resources.ApplyResources(Me.chk_FontSize, "chk_FontSize")
        Me.chk_FontSize.Name = "chk_FontSize"
        '
        'chk_LargeurColonnes
        '
        resources.ApplyResources(Me.chk_LargeurColonnes, "chk_LargeurColonnes")
        Me.chk_LargeurColonnes.Name = "chk_LargeurColonnes"
        '
        'chk_ColorisationBarres
        '
        resources.ApplyResources(Me.chk_ColorisationBarres, "chk_ColorisationBarres")
        Me.chk_ColorisationBarres.Name = "chk_ColorisationBarres"
        '
        'chk_CacherUnites
        '
        resources.ApplyResources(Me.chk_CacherUnites, "chk_CacherUnites")
        Me.chk_CacherUnites.Name = "chk_CacherUnites"
        '
        'grp_AxeTemporel
        '
        Me.grp_AxeTemporel.Controls.Add(Me.lbl_exercice_2)
        Me.grp_AxeTemporel.Controls.Add(Me.upd_Exercice_Mois)
        Me.grp_AxeTemporel.Controls.Add(Me.lbl_exercice_1)
        Me.grp_AxeTemporel.Controls.Add(Me.lbl_NumJours)
        Me.grp_AxeTemporel.Controls.Add(Me.cbo_NumJours)
        Me.grp_AxeTemporel.Controls.Add(Me.lbl_AxeTemporel)
        Me.grp_AxeTemporel.Controls.Add(Me.cbo_AxeTemporel)
        resources.ApplyResources(Me.grp_AxeTemporel, "grp_AxeTemporel")
        Me.grp_AxeTemporel.Name = "grp_AxeTemporel"
        Me.grp_AxeTemporel.TabStop = False
        '
        'lbl_exercice_2
        '
        resources.ApplyResources(Me.lbl_exercice_2, "lbl_exercice_2")
        Me.lbl_exercice_2.Name = "lbl_exercice_2"
        '
        'upd_Exercice_Mois
        '
        resources.ApplyResources(Me.upd_Exercice_Mois, "upd_Exercice_Mois")
        Me.upd_Exercice_Mois.Maximum = New Decimal(New Integer() {11, 0, 0, 0})
        Me.upd_Exercice_Mois.Minimum = New Decimal(New Integer() {11, 0, 0, -2147483648})
        Me.upd_Exercice_Mois.Name = "upd_Exercice_Mois"
        '
        'lbl_exercice_1
        '
        resources.ApplyResources(Me.lbl_exercice_1, "lbl_exercice_1")
        Me.lbl_exercice_1.Name = "lbl_exercice_1"
        '
        'lbl_NumJours
        '
        resources.ApplyResources(Me.lbl_NumJours, "lbl_NumJours")
        Me.lbl_NumJours.Name = "lbl_NumJours"
        '
        'cbo_NumJours
        '
        resources.ApplyResources(Me.cbo_NumJours, "cbo_NumJours")
        Me.cbo_NumJours.ImageList = Nothing
        Me.cbo_NumJours.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_NumJours.LabelUnderLine = False
        Me.cbo_NumJours.Name = "cbo_NumJours"
        '
        'lbl_AxeTemporel
        '
        resources.ApplyResources(Me.lbl_AxeTemporel, "lbl_AxeTemporel")
        Me.lbl_AxeTemporel.Name = "lbl_AxeTemporel"
        '
        'cbo_AxeTemporel
        '
        resources.ApplyResources(Me.cbo_AxeTemporel, "cbo_AxeTemporel")
        Me.cbo_AxeTemporel.ImageList = Nothing
        Me.cbo_AxeTemporel.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_AxeTemporel.LabelUnderLine = False
        Me.cbo_AxeTemporel.Name = "cbo_AxeTemporel"
        '
        'ong_Score
        '
        Me.ong_Score.Controls.Add(Me.GroupBox6)
        Me.ong_Score.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.ong_Score, "ong_Score")
        Me.ong_Score.Name = "ong_Score"
        Me.ong_Score.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txt_Score4)
        Me.GroupBox6.Controls.Add(Me.txt_Score3)
        Me.GroupBox6.Controls.Add(Me.txt_Score5)
        Me.GroupBox6.Controls.Add(Me.txt_Score2)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.pic_Score0)
        Me.GroupBox6.Controls.Add(Me.pic_Score5)
        Me.GroupBox6.Controls.Add(Me.pic_Score4)
        Me.GroupBox6.Controls.Add(Me.pic_Score3)
        Me.GroupBox6.Controls.Add(Me.pic_Score2)
        Me.GroupBox6.Controls.Add(Me.pic_Score1)
        Me.GroupBox6.Controls.Add(Me.VsLine1)
        Me.GroupBox6.Controls.Add(Me.VsLine2)
        Me.GroupBox6.Controls.Add(Me.VsLine3)
        Me.GroupBox6.Controls.Add(Me.VsLine4)
        Me.GroupBox6.Controls.Add(Me.VsLine5)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txt_Score4
        '
        Me.txt_Score4.Autoscaling = True
        Me.txt_Score4.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Score4, "txt_Score4")
        Me.txt_Score4.LabelUnderLine = False
        Me.txt_Score4.MaxLength = 100
        Me.txt_Score4.MaxValue = 99
        Me.txt_Score4.Name = "txt_Score4"
        Me.txt_Score4.TabStop = False
        Me.txt_Score4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Score4.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'txt_Score3
        '
        Me.txt_Score3.Autoscaling = True
        Me.txt_Score3.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Score3, "txt_Score3")
        Me.txt_Score3.LabelUnderLine = False
        Me.txt_Score3.MaxLength = 100
        Me.txt_Score3.MaxValue = 99
        Me.txt_Score3.Name = "txt_Score3"
        Me.txt_Score3.TabStop = False
        Me.txt_Score3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Score3.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'txt_Score5
        '
        Me.txt_Score5.Autoscaling = True
        Me.txt_Score5.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Score5, "txt_Score5")
        Me.txt_Score5.LabelUnderLine = False
        Me.txt_Score5.MaxLength = 100
        Me.txt_Score5.MaxValue = 99
        Me.txt_Score5.Name = "txt_Score5"
        Me.txt_Score5.TabStop = False
        Me.txt_Score5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Score5.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'txt_Score2
        '
        Me.txt_Score2.Autoscaling = True
        Me.txt_Score2.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Score2, "txt_Score2")
        Me.txt_Score2.LabelUnderLine = False
        Me.txt_Score2.MaxLength = 100
        Me.txt_Score2.MaxValue = 99
        Me.txt_Score2.Name = "txt_Score2"
        Me.txt_Score2.TabStop = False
        Me.txt_Score2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Score2.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pic_Score0
        '
        resources.ApplyResources(Me.pic_Score0, "pic_Score0")
        Me.pic_Score0.Name = "pic_Score0"
        Me.pic_Score0.TabStop = False
        '
        'pic_Score5
        '
        resources.ApplyResources(Me.pic_Score5, "pic_Score5")
        Me.pic_Score5.Name = "pic_Score5"
        Me.pic_Score5.TabStop = False
        '
        'pic_Score4
        '
        resources.ApplyResources(Me.pic_Score4, "pic_Score4")
        Me.pic_Score4.Name = "pic_Score4"
        Me.pic_Score4.TabStop = False
        '
        'pic_Score3
        '
        resources.ApplyResources(Me.pic_Score3, "pic_Score3")
        Me.pic_Score3.Name = "pic_Score3"
        Me.pic_Score3.TabStop = False
        '
        'pic_Score2
        '
        resources.ApplyResources(Me.pic_Score2, "pic_Score2")
        Me.pic_Score2.Name = "pic_Score2"
        Me.pic_Score2.TabStop = False
        '
        'pic_Score1
        '
        resources.ApplyResources(Me.pic_Score1, "pic_Score1")
        Me.pic_Score1.Name = "pic_Score1"
        Me.pic_Score1.TabStop = False
        '
        'VsLine1
        '
        resources.ApplyResources(Me.VsLine1, "VsLine1")
        Me.VsLine1.Name = "VsLine1"
        Me.VsLine1.TabStop = False
        '
        'VsLine2
        '
        resources.ApplyResources(Me.VsLine2, "VsLine2")
        Me.VsLine2.Name = "VsLine2"
        Me.VsLine2.TabStop = False
        '
        'VsLine3
        '
        resources.ApplyResources(Me.VsLine3, "VsLine3")
        Me.VsLine3.Name = "VsLine3"
        Me.VsLine3.TabStop = False
        '
        'VsLine4
        '
        resources.ApplyResources(Me.VsLine4, "VsLine4")
        Me.VsLine4.Name = "VsLine4"
        Me.VsLine4.TabStop = False
        '
        'VsLine5
        '
        resources.ApplyResources(Me.VsLine5, "VsLine5")
        Me.VsLine5.Name = "VsLine5"
        Me.VsLine5.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.rad_Score_CompPeriode)
        Me.GroupBox5.Controls.Add(Me.rad_Score_CompAnnee)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rad_Score_CompPeriode
        '
        resources.ApplyResources(Me.rad_Score_CompPeriode, "rad_Score_CompPeriode")
        Me.rad_Score_CompPeriode.Name = "rad_Score_CompPeriode"
        '
        'rad_Score_CompAnnee
        '
        resources.ApplyResources(Me.rad_Score_CompAnnee, "rad_Score_CompAnnee")
        Me.rad_Score_CompAnnee.Name = "rad_Score_CompAnnee"
        '
        'btn_Fermer
        '
        resources.ApplyResources(Me.btn_Fermer, "btn_Fermer")
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'btn_Appliquer
        '
        resources.ApplyResources(Me.btn_Appliquer, "btn_Appliquer")
        Me.btn_Appliquer.Name = "btn_Appliquer"
        '
        'frmCubeConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_Appliquer)
        Me.Controls.Add(Me.btn_Fermer)
        Me.Controls.Add(Me.ongr_PrilezaConfigCube)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeConfig"
        Me.ShowInTaskbar = False
        Me.ongr_PrilezaConfigCube.ResumeLayout(False)
        Me.ong_Options.ResumeLayout(False)
        Me.grp_OptionsConst.ResumeLayout(False)
        Me.grp_OptionsGen.ResumeLayout(False)
        Me.grp_OptionsGen.PerformLayout()
        CType(Me.trk_LargeurColonnes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AxeTemporel.ResumeLayout(False)
        CType(Me.upd_Exercice_Mois, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Score.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.pic_Score0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Score5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Score4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Score3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Score2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Score1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ongr_PrilezaConfigCube As System.Windows.Forms.TabControl
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ong_Options As System.Windows.Forms.TabPage
    Friend WithEvents lbl_Limite_NbLignes As System.Windows.Forms.Label
    Friend WithEvents txt_Limite_NbLignes As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_LimiterLignes As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Classement As System.Windows.Forms.CheckBox
    Friend WithEvents ong_Score As System.Windows.Forms.TabPage
    Friend WithEvents grp_OptionsGen As System.Windows.Forms.GroupBox
    Friend WithEvents grp_AxeTemporel As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rad_Score_CompPeriode As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Score_CompAnnee As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents pic_Score0 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Score5 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Score4 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Score3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Score2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Score1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_Score3 As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Score5 As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Score2 As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Score4 As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine1 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine2 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine3 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine4 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine5 As CalreVo.Controls.VSLine
    Friend WithEvents lbl_AxeTemporel As System.Windows.Forms.Label
    Friend WithEvents cbo_AxeTemporel As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_CacherUnites As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_NumJours As System.Windows.Forms.Label
    Friend WithEvents cbo_NumJours As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_ColorisationBarres As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Graphique_IgnorerAutres As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_exercice_1 As System.Windows.Forms.Label
    Friend WithEvents upd_Exercice_Mois As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_exercice_2 As System.Windows.Forms.Label
    Friend WithEvents chk_FontSize As System.Windows.Forms.CheckBox
    Friend WithEvents txt_LargeurColonnes As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_LargeurColonnes As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_TitleFontSize As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_LargeurColonnes As System.Windows.Forms.Label
    Friend WithEvents grp_OptionsConst As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_ColumnAxisFontSize As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_CellFontSize As CalreVo.Controls.VSComboBox
    Friend WithEvents trk_LargeurColonnes As System.Windows.Forms.TrackBar
    Friend WithEvents btn_Appliquer As System.Windows.Forms.Button
End Class
