<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogPreferences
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.ongr_Pref = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.pan_General_Synchro_Cubes = New System.Windows.Forms.Panel
        Me.Lin_Synchro_Cube = New CalreVo.Controls.VSLine
        Me.chk_sync_CUBE_auto_start = New CalreVo.Controls.VSCheckBox
        Me.pan_General_Synchro_CRM = New System.Windows.Forms.Panel
        Me.chk_sync_PJ_etendue = New CalreVo.Controls.VSCheckBox
        Me.cbo_sync_PJ = New CalreVo.Controls.VSComboBox
        Me.Lin_Synchro_CRM = New CalreVo.Controls.VSLine
        Me.chk_sync_erp = New CalreVo.Controls.VSCheckBox
        Me.chk_sync_CRM_auto_end = New CalreVo.Controls.VSCheckBox
        Me.chk_sync_CRM_auto_start = New CalreVo.Controls.VSCheckBox
        Me.pan_General_CRM = New System.Windows.Forms.Panel
        Me.Lin_Impressions = New CalreVo.Controls.VSLine
        Me.txt_Action_NbJoursListe = New CalreVo.Controls.VSTextBox
        Me.chk_Detail_ImpNotes = New CalreVo.Controls.VSCheckBox
        Me.Lin_Actions = New CalreVo.Controls.VSLine
        Me.ong_Securite = New System.Windows.Forms.TabPage
        Me.pan_Securite_Password = New System.Windows.Forms.Panel
        Me.btn_Change_Password = New System.Windows.Forms.Button
        Me.txt_NbJours_Password = New System.Windows.Forms.TextBox
        Me.lbl__Securite_Password_2 = New System.Windows.Forms.Label
        Me.lbl__Securite_Password_1 = New System.Windows.Forms.Label
        Me.Lin_Securite_Password = New CalreVo.Controls.VSLine
        Me.pan_Securite_Connexion = New System.Windows.Forms.Panel
        Me.Lin_Securite_Connexion = New CalreVo.Controls.VSLine
        Me.chk_RememberPassword = New CalreVo.Controls.VSCheckBox
        Me.chk_RememberName = New CalreVo.Controls.VSCheckBox
        Me.ong_Poste = New System.Windows.Forms.TabPage
        Me.cbo_Language = New CalreVo.Controls.VSLanguageBox
        Me.ong_Tableur = New System.Windows.Forms.TabPage
        Me.grp_Tableur = New System.Windows.Forms.GroupBox
        Me.rad_OpenOffice = New System.Windows.Forms.RadioButton
        Me.rad_Excel = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.VsLine1 = New CalreVo.Controls.VSLine
        Me.VsCheckBox1 = New CalreVo.Controls.VSCheckBox
        Me.VsCheckBox2 = New CalreVo.Controls.VSCheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.VsLine2 = New CalreVo.Controls.VSLine
        Me.VsCheckBox3 = New CalreVo.Controls.VSCheckBox
        Me.VsCheckBox4 = New CalreVo.Controls.VSCheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.VsLine3 = New CalreVo.Controls.VSLine
        Me.VsCheckBox5 = New CalreVo.Controls.VSCheckBox
        Me.VsCheckBox6 = New CalreVo.Controls.VSCheckBox
        Me.Panel1.SuspendLayout()
        Me.ongr_Pref.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.pan_General_Synchro_Cubes.SuspendLayout()
        Me.pan_General_Synchro_CRM.SuspendLayout()
        Me.pan_General_CRM.SuspendLayout()
        Me.ong_Securite.SuspendLayout()
        Me.pan_Securite_Password.SuspendLayout()
        Me.pan_Securite_Connexion.SuspendLayout()
        Me.ong_Poste.SuspendLayout()
        Me.ong_Tableur.SuspendLayout()
        Me.grp_Tableur.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Annuler)
        Me.Panel1.Controls.Add(Me.btn_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 383)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(605, 40)
        Me.Panel1.TabIndex = 0
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(525, 8)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 1
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(445, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        '
        'ongr_Pref
        '
        Me.ongr_Pref.Controls.Add(Me.ong_General)
        Me.ongr_Pref.Controls.Add(Me.ong_Securite)
        Me.ongr_Pref.Controls.Add(Me.ong_Poste)
        Me.ongr_Pref.Controls.Add(Me.ong_Tableur)
        Me.ongr_Pref.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ongr_Pref.ItemSize = New System.Drawing.Size(49, 18)
        Me.ongr_Pref.Location = New System.Drawing.Point(0, 0)
        Me.ongr_Pref.Name = "ongr_Pref"
        Me.ongr_Pref.SelectedIndex = 0
        Me.ongr_Pref.Size = New System.Drawing.Size(605, 383)
        Me.ongr_Pref.TabIndex = 1
        '
        'ong_General
        '
        Me.ong_General.BackColor = System.Drawing.Color.Transparent
        Me.ong_General.Controls.Add(Me.pan_General_Synchro_Cubes)
        Me.ong_General.Controls.Add(Me.pan_General_Synchro_CRM)
        Me.ong_General.Controls.Add(Me.pan_General_CRM)
        Me.ong_General.Location = New System.Drawing.Point(4, 22)
        Me.ong_General.Name = "ong_General"
        Me.ong_General.Size = New System.Drawing.Size(597, 357)
        Me.ong_General.TabIndex = 0
        Me.ong_General.Text = "Général"
        Me.ong_General.UseVisualStyleBackColor = True
        '
        'pan_General_Synchro_Cubes
        '
        Me.pan_General_Synchro_Cubes.Controls.Add(Me.Lin_Synchro_Cube)
        Me.pan_General_Synchro_Cubes.Controls.Add(Me.chk_sync_CUBE_auto_start)
        Me.pan_General_Synchro_Cubes.Location = New System.Drawing.Point(4, 273)
        Me.pan_General_Synchro_Cubes.Name = "pan_General_Synchro_Cubes"
        Me.pan_General_Synchro_Cubes.Size = New System.Drawing.Size(582, 48)
        Me.pan_General_Synchro_Cubes.TabIndex = 2
        '
        'Lin_Synchro_Cube
        '
        Me.Lin_Synchro_Cube.Location = New System.Drawing.Point(4, 4)
        Me.Lin_Synchro_Cube.Name = "Lin_Synchro_Cube"
        Me.Lin_Synchro_Cube.Size = New System.Drawing.Size(554, 16)
        Me.Lin_Synchro_Cube.TabIndex = 0
        Me.Lin_Synchro_Cube.TabStop = False
        Me.Lin_Synchro_Cube.Text = "Synchronisation cubes"
        '
        'chk_sync_CUBE_auto_start
        '
        Me.chk_sync_CUBE_auto_start.ImageList = Nothing
        Me.chk_sync_CUBE_auto_start.LabelText = "Activer la synchronisation automatique des cubes"
        Me.chk_sync_CUBE_auto_start.Location = New System.Drawing.Point(27, 25)
        Me.chk_sync_CUBE_auto_start.Name = "chk_sync_CUBE_auto_start"
        Me.chk_sync_CUBE_auto_start.RbtnButtonEnabled = False
        Me.chk_sync_CUBE_auto_start.Size = New System.Drawing.Size(374, 16)
        Me.chk_sync_CUBE_auto_start.TabIndex = 1
        '
        'pan_General_Synchro_CRM
        '
        Me.pan_General_Synchro_CRM.Controls.Add(Me.chk_sync_PJ_etendue)
        Me.pan_General_Synchro_CRM.Controls.Add(Me.cbo_sync_PJ)
        Me.pan_General_Synchro_CRM.Controls.Add(Me.Lin_Synchro_CRM)
        Me.pan_General_Synchro_CRM.Controls.Add(Me.chk_sync_erp)
        Me.pan_General_Synchro_CRM.Controls.Add(Me.chk_sync_CRM_auto_end)
        Me.pan_General_Synchro_CRM.Controls.Add(Me.chk_sync_CRM_auto_start)
        Me.pan_General_Synchro_CRM.Location = New System.Drawing.Point(3, 100)
        Me.pan_General_Synchro_CRM.Name = "pan_General_Synchro_CRM"
        Me.pan_General_Synchro_CRM.Size = New System.Drawing.Size(583, 157)
        Me.pan_General_Synchro_CRM.TabIndex = 1
        '
        'chk_sync_PJ_etendue
        '
        Me.chk_sync_PJ_etendue.ImageList = Nothing
        Me.chk_sync_PJ_etendue.LabelText = "Vérification étendue"
        Me.chk_sync_PJ_etendue.Location = New System.Drawing.Point(28, 122)
        Me.chk_sync_PJ_etendue.Name = "chk_sync_PJ_etendue"
        Me.chk_sync_PJ_etendue.RbtnButtonEnabled = False
        Me.chk_sync_PJ_etendue.Size = New System.Drawing.Size(531, 16)
        Me.chk_sync_PJ_etendue.TabIndex = 5
        '
        'cbo_sync_PJ
        '
        Me.cbo_sync_PJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_sync_PJ.BoxWidth = 250
        Me.cbo_sync_PJ.ImageList = Nothing
        Me.cbo_sync_PJ.Item0ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_sync_PJ.LabelText = "Synchro documents"
        Me.cbo_sync_PJ.LbtnButtonEnabled = False
        Me.cbo_sync_PJ.Location = New System.Drawing.Point(23, 95)
        Me.cbo_sync_PJ.Name = "cbo_sync_PJ"
        Me.cbo_sync_PJ.RbtnButtonEnabled = False
        Me.cbo_sync_PJ.Size = New System.Drawing.Size(536, 21)
        Me.cbo_sync_PJ.TabIndex = 4
        '
        'Lin_Synchro_CRM
        '
        Me.Lin_Synchro_CRM.Location = New System.Drawing.Point(4, 4)
        Me.Lin_Synchro_CRM.Name = "Lin_Synchro_CRM"
        Me.Lin_Synchro_CRM.Size = New System.Drawing.Size(555, 16)
        Me.Lin_Synchro_CRM.TabIndex = 0
        Me.Lin_Synchro_CRM.TabStop = False
        Me.Lin_Synchro_CRM.Text = "Synchronisation"
        '
        'chk_sync_erp
        '
        Me.chk_sync_erp.ImageList = Nothing
        Me.chk_sync_erp.LabelText = "xxxAutoriser la synchronisation ERP sur ce poste"
        Me.chk_sync_erp.Location = New System.Drawing.Point(27, 73)
        Me.chk_sync_erp.Name = "chk_sync_erp"
        Me.chk_sync_erp.RbtnButtonEnabled = False
        Me.chk_sync_erp.Size = New System.Drawing.Size(374, 16)
        Me.chk_sync_erp.TabIndex = 3
        '
        'chk_sync_CRM_auto_end
        '
        Me.chk_sync_CRM_auto_end.ImageList = Nothing
        Me.chk_sync_CRM_auto_end.LabelText = "xxxActiver la synchronisation automatique à la fermeture"
        Me.chk_sync_CRM_auto_end.Location = New System.Drawing.Point(27, 49)
        Me.chk_sync_CRM_auto_end.Name = "chk_sync_CRM_auto_end"
        Me.chk_sync_CRM_auto_end.RbtnButtonEnabled = False
        Me.chk_sync_CRM_auto_end.Size = New System.Drawing.Size(374, 16)
        Me.chk_sync_CRM_auto_end.TabIndex = 2
        '
        'chk_sync_CRM_auto_start
        '
        Me.chk_sync_CRM_auto_start.ImageList = Nothing
        Me.chk_sync_CRM_auto_start.LabelText = "xxxActiver la synchronisation automatique au lancement"
        Me.chk_sync_CRM_auto_start.Location = New System.Drawing.Point(27, 25)
        Me.chk_sync_CRM_auto_start.Name = "chk_sync_CRM_auto_start"
        Me.chk_sync_CRM_auto_start.RbtnButtonEnabled = False
        Me.chk_sync_CRM_auto_start.Size = New System.Drawing.Size(374, 16)
        Me.chk_sync_CRM_auto_start.TabIndex = 1
        '
        'pan_General_CRM
        '
        Me.pan_General_CRM.Controls.Add(Me.Lin_Impressions)
        Me.pan_General_CRM.Controls.Add(Me.txt_Action_NbJoursListe)
        Me.pan_General_CRM.Controls.Add(Me.chk_Detail_ImpNotes)
        Me.pan_General_CRM.Controls.Add(Me.Lin_Actions)
        Me.pan_General_CRM.Location = New System.Drawing.Point(3, 3)
        Me.pan_General_CRM.Name = "pan_General_CRM"
        Me.pan_General_CRM.Size = New System.Drawing.Size(583, 96)
        Me.pan_General_CRM.TabIndex = 0
        '
        'Lin_Impressions
        '
        Me.Lin_Impressions.Location = New System.Drawing.Point(3, 48)
        Me.Lin_Impressions.Name = "Lin_Impressions"
        Me.Lin_Impressions.Size = New System.Drawing.Size(556, 16)
        Me.Lin_Impressions.TabIndex = 2
        Me.Lin_Impressions.TabStop = False
        Me.Lin_Impressions.Text = "Impressions"
        '
        'txt_Action_NbJoursListe
        '
        Me.txt_Action_NbJoursListe.Autoscaling = True
        Me.txt_Action_NbJoursListe.BoxWidth = 40
        Me.txt_Action_NbJoursListe.LabelText = "xxxNombre de jours de visibilité des actions terminées"
        Me.txt_Action_NbJoursListe.Location = New System.Drawing.Point(49, 22)
        Me.txt_Action_NbJoursListe.MinValue = -2147483648
        Me.txt_Action_NbJoursListe.Name = "txt_Action_NbJoursListe"
        Me.txt_Action_NbJoursListe.Size = New System.Drawing.Size(398, 20)
        Me.txt_Action_NbJoursListe.TabIndex = 1
        Me.txt_Action_NbJoursListe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk_Detail_ImpNotes
        '
        Me.chk_Detail_ImpNotes.ImageList = Nothing
        Me.chk_Detail_ImpNotes.LabelText = "xxxImprimer les notes après chaque fiche détail"
        Me.chk_Detail_ImpNotes.Location = New System.Drawing.Point(28, 70)
        Me.chk_Detail_ImpNotes.Name = "chk_Detail_ImpNotes"
        Me.chk_Detail_ImpNotes.RbtnButtonEnabled = False
        Me.chk_Detail_ImpNotes.Size = New System.Drawing.Size(374, 16)
        Me.chk_Detail_ImpNotes.TabIndex = 3
        '
        'Lin_Actions
        '
        Me.Lin_Actions.Location = New System.Drawing.Point(5, 6)
        Me.Lin_Actions.Name = "Lin_Actions"
        Me.Lin_Actions.Size = New System.Drawing.Size(554, 16)
        Me.Lin_Actions.TabIndex = 0
        Me.Lin_Actions.TabStop = False
        Me.Lin_Actions.Text = "Actions"
        '
        'ong_Securite
        '
        Me.ong_Securite.Controls.Add(Me.pan_Securite_Password)
        Me.ong_Securite.Controls.Add(Me.pan_Securite_Connexion)
        Me.ong_Securite.Location = New System.Drawing.Point(4, 22)
        Me.ong_Securite.Name = "ong_Securite"
        Me.ong_Securite.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Securite.Size = New System.Drawing.Size(597, 357)
        Me.ong_Securite.TabIndex = 3
        Me.ong_Securite.Text = "Sécurité"
        Me.ong_Securite.UseVisualStyleBackColor = True
        '
        'pan_Securite_Password
        '
        Me.pan_Securite_Password.Controls.Add(Me.btn_Change_Password)
        Me.pan_Securite_Password.Controls.Add(Me.txt_NbJours_Password)
        Me.pan_Securite_Password.Controls.Add(Me.lbl__Securite_Password_2)
        Me.pan_Securite_Password.Controls.Add(Me.lbl__Securite_Password_1)
        Me.pan_Securite_Password.Controls.Add(Me.Lin_Securite_Password)
        Me.pan_Securite_Password.Location = New System.Drawing.Point(6, 89)
        Me.pan_Securite_Password.Name = "pan_Securite_Password"
        Me.pan_Securite_Password.Size = New System.Drawing.Size(583, 119)
        Me.pan_Securite_Password.TabIndex = 3
        '
        'btn_Change_Password
        '
        Me.btn_Change_Password.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Change_Password.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Change_Password.Location = New System.Drawing.Point(27, 84)
        Me.btn_Change_Password.Name = "btn_Change_Password"
        Me.btn_Change_Password.Size = New System.Drawing.Size(178, 23)
        Me.btn_Change_Password.TabIndex = 4
        Me.btn_Change_Password.Text = "Modifier votre mot de passe"
        '
        'txt_NbJours_Password
        '
        Me.txt_NbJours_Password.BackColor = System.Drawing.Color.LemonChiffon
        Me.txt_NbJours_Password.Location = New System.Drawing.Point(318, 54)
        Me.txt_NbJours_Password.Name = "txt_NbJours_Password"
        Me.txt_NbJours_Password.ReadOnly = True
        Me.txt_NbJours_Password.Size = New System.Drawing.Size(38, 20)
        Me.txt_NbJours_Password.TabIndex = 3
        Me.txt_NbJours_Password.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl__Securite_Password_2
        '
        Me.lbl__Securite_Password_2.AutoSize = True
        Me.lbl__Securite_Password_2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl__Securite_Password_2.Location = New System.Drawing.Point(24, 57)
        Me.lbl__Securite_Password_2.Name = "lbl__Securite_Password_2"
        Me.lbl__Securite_Password_2.Size = New System.Drawing.Size(301, 13)
        Me.lbl__Securite_Password_2.TabIndex = 2
        Me.lbl__Securite_Password_2.Text = "xxxx(Si 0 : pas de sollicitation)  (Règle serveur non modifiable) :"
        '
        'lbl__Securite_Password_1
        '
        Me.lbl__Securite_Password_1.AutoSize = True
        Me.lbl__Securite_Password_1.Location = New System.Drawing.Point(24, 34)
        Me.lbl__Securite_Password_1.Name = "lbl__Securite_Password_1"
        Me.lbl__Securite_Password_1.Size = New System.Drawing.Size(513, 13)
        Me.lbl__Securite_Password_1.TabIndex = 1
        Me.lbl__Securite_Password_1.Text = "xxxxxxxxxNombre de jours au delà duquel l’utilisateur est sollicité pour un chang" & _
            "ement de son mot de passe " & Global.Microsoft.VisualBasic.ChrW(13)
        '
        'Lin_Securite_Password
        '
        Me.Lin_Securite_Password.Location = New System.Drawing.Point(4, 4)
        Me.Lin_Securite_Password.Name = "Lin_Securite_Password"
        Me.Lin_Securite_Password.Size = New System.Drawing.Size(555, 16)
        Me.Lin_Securite_Password.TabIndex = 0
        Me.Lin_Securite_Password.TabStop = False
        Me.Lin_Securite_Password.Text = "Mot de passe"
        '
        'pan_Securite_Connexion
        '
        Me.pan_Securite_Connexion.Controls.Add(Me.Lin_Securite_Connexion)
        Me.pan_Securite_Connexion.Controls.Add(Me.chk_RememberPassword)
        Me.pan_Securite_Connexion.Controls.Add(Me.chk_RememberName)
        Me.pan_Securite_Connexion.Location = New System.Drawing.Point(6, 6)
        Me.pan_Securite_Connexion.Name = "pan_Securite_Connexion"
        Me.pan_Securite_Connexion.Size = New System.Drawing.Size(583, 77)
        Me.pan_Securite_Connexion.TabIndex = 2
        '
        'Lin_Securite_Connexion
        '
        Me.Lin_Securite_Connexion.Location = New System.Drawing.Point(4, 4)
        Me.Lin_Securite_Connexion.Name = "Lin_Securite_Connexion"
        Me.Lin_Securite_Connexion.Size = New System.Drawing.Size(555, 16)
        Me.Lin_Securite_Connexion.TabIndex = 0
        Me.Lin_Securite_Connexion.TabStop = False
        Me.Lin_Securite_Connexion.Text = "Connexion"
        '
        'chk_RememberPassword
        '
        Me.chk_RememberPassword.ImageList = Nothing
        Me.chk_RememberPassword.LabelText = "Masquer la case à cocher ""Mémoriser mon mot de passe"""
        Me.chk_RememberPassword.Location = New System.Drawing.Point(27, 49)
        Me.chk_RememberPassword.Name = "chk_RememberPassword"
        Me.chk_RememberPassword.RbtnButtonEnabled = False
        Me.chk_RememberPassword.Size = New System.Drawing.Size(374, 16)
        Me.chk_RememberPassword.TabIndex = 2
        '
        'chk_RememberName
        '
        Me.chk_RememberName.ImageList = Nothing
        Me.chk_RememberName.LabelText = "Ne pas mémoriser le login"
        Me.chk_RememberName.Location = New System.Drawing.Point(27, 25)
        Me.chk_RememberName.Name = "chk_RememberName"
        Me.chk_RememberName.RbtnButtonEnabled = False
        Me.chk_RememberName.Size = New System.Drawing.Size(374, 16)
        Me.chk_RememberName.TabIndex = 1
        '
        'ong_Poste
        '
        Me.ong_Poste.BackColor = System.Drawing.Color.Transparent
        Me.ong_Poste.Controls.Add(Me.cbo_Language)
        Me.ong_Poste.Location = New System.Drawing.Point(4, 22)
        Me.ong_Poste.Name = "ong_Poste"
        Me.ong_Poste.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Poste.Size = New System.Drawing.Size(597, 357)
        Me.ong_Poste.TabIndex = 1
        Me.ong_Poste.Text = "Poste de travail"
        Me.ong_Poste.UseVisualStyleBackColor = True
        '
        'cbo_Language
        '
        Me.cbo_Language.BoxWidth = 160
        Me.cbo_Language.ImageList = Nothing
        Me.cbo_Language.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_Language.LabelText = "Langage"
        Me.cbo_Language.Location = New System.Drawing.Point(32, 35)
        Me.cbo_Language.Name = "cbo_Language"
        Me.cbo_Language.Size = New System.Drawing.Size(381, 21)
        Me.cbo_Language.TabIndex = 15
        '
        'ong_Tableur
        '
        Me.ong_Tableur.Controls.Add(Me.grp_Tableur)
        Me.ong_Tableur.Location = New System.Drawing.Point(4, 22)
        Me.ong_Tableur.Name = "ong_Tableur"
        Me.ong_Tableur.Size = New System.Drawing.Size(597, 357)
        Me.ong_Tableur.TabIndex = 2
        Me.ong_Tableur.Text = "Tableur"
        Me.ong_Tableur.UseVisualStyleBackColor = True
        '
        'grp_Tableur
        '
        Me.grp_Tableur.Controls.Add(Me.rad_OpenOffice)
        Me.grp_Tableur.Controls.Add(Me.rad_Excel)
        Me.grp_Tableur.Location = New System.Drawing.Point(17, 17)
        Me.grp_Tableur.Name = "grp_Tableur"
        Me.grp_Tableur.Size = New System.Drawing.Size(333, 66)
        Me.grp_Tableur.TabIndex = 2
        Me.grp_Tableur.TabStop = False
        Me.grp_Tableur.Text = "xxx"
        '
        'rad_OpenOffice
        '
        Me.rad_OpenOffice.AutoSize = True
        Me.rad_OpenOffice.Location = New System.Drawing.Point(15, 41)
        Me.rad_OpenOffice.Name = "rad_OpenOffice"
        Me.rad_OpenOffice.Size = New System.Drawing.Size(40, 17)
        Me.rad_OpenOffice.TabIndex = 1
        Me.rad_OpenOffice.TabStop = True
        Me.rad_OpenOffice.Text = "xxx"
        Me.rad_OpenOffice.UseVisualStyleBackColor = True
        '
        'rad_Excel
        '
        Me.rad_Excel.AutoSize = True
        Me.rad_Excel.Location = New System.Drawing.Point(15, 19)
        Me.rad_Excel.Name = "rad_Excel"
        Me.rad_Excel.Size = New System.Drawing.Size(40, 17)
        Me.rad_Excel.TabIndex = 0
        Me.rad_Excel.TabStop = True
        Me.rad_Excel.Text = "xxx"
        Me.rad_Excel.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.VsLine1)
        Me.Panel3.Controls.Add(Me.VsCheckBox1)
        Me.Panel3.Controls.Add(Me.VsCheckBox2)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(583, 77)
        Me.Panel3.TabIndex = 2
        '
        'VsLine1
        '
        Me.VsLine1.Location = New System.Drawing.Point(4, 4)
        Me.VsLine1.Name = "VsLine1"
        Me.VsLine1.Size = New System.Drawing.Size(555, 16)
        Me.VsLine1.TabIndex = 0
        Me.VsLine1.TabStop = False
        Me.VsLine1.Text = "Connexion"
        '
        'VsCheckBox1
        '
        Me.VsCheckBox1.ImageList = Nothing
        Me.VsCheckBox1.LabelText = "Masquer la case à cocher ""Mémoriser mon mot de passe"""
        Me.VsCheckBox1.Location = New System.Drawing.Point(27, 49)
        Me.VsCheckBox1.Name = "VsCheckBox1"
        Me.VsCheckBox1.RbtnButtonEnabled = False
        Me.VsCheckBox1.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox1.TabIndex = 2
        '
        'VsCheckBox2
        '
        Me.VsCheckBox2.ImageList = Nothing
        Me.VsCheckBox2.LabelText = "Ne pas mémoriser le login"
        Me.VsCheckBox2.Location = New System.Drawing.Point(27, 25)
        Me.VsCheckBox2.Name = "VsCheckBox2"
        Me.VsCheckBox2.RbtnButtonEnabled = False
        Me.VsCheckBox2.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox2.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.VsLine2)
        Me.Panel4.Controls.Add(Me.VsCheckBox3)
        Me.Panel4.Controls.Add(Me.VsCheckBox4)
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(583, 77)
        Me.Panel4.TabIndex = 2
        '
        'VsLine2
        '
        Me.VsLine2.Location = New System.Drawing.Point(4, 4)
        Me.VsLine2.Name = "VsLine2"
        Me.VsLine2.Size = New System.Drawing.Size(555, 16)
        Me.VsLine2.TabIndex = 0
        Me.VsLine2.TabStop = False
        Me.VsLine2.Text = "Connexion"
        '
        'VsCheckBox3
        '
        Me.VsCheckBox3.ImageList = Nothing
        Me.VsCheckBox3.LabelText = "Masquer la case à cocher ""Mémoriser mon mot de passe"""
        Me.VsCheckBox3.Location = New System.Drawing.Point(27, 49)
        Me.VsCheckBox3.Name = "VsCheckBox3"
        Me.VsCheckBox3.RbtnButtonEnabled = False
        Me.VsCheckBox3.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox3.TabIndex = 2
        '
        'VsCheckBox4
        '
        Me.VsCheckBox4.ImageList = Nothing
        Me.VsCheckBox4.LabelText = "Ne pas mémoriser le login"
        Me.VsCheckBox4.Location = New System.Drawing.Point(27, 25)
        Me.VsCheckBox4.Name = "VsCheckBox4"
        Me.VsCheckBox4.RbtnButtonEnabled = False
        Me.VsCheckBox4.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox4.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.VsLine3)
        Me.Panel5.Controls.Add(Me.VsCheckBox5)
        Me.Panel5.Controls.Add(Me.VsCheckBox6)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(583, 77)
        Me.Panel5.TabIndex = 2
        '
        'VsLine3
        '
        Me.VsLine3.Location = New System.Drawing.Point(4, 4)
        Me.VsLine3.Name = "VsLine3"
        Me.VsLine3.Size = New System.Drawing.Size(555, 16)
        Me.VsLine3.TabIndex = 0
        Me.VsLine3.TabStop = False
        Me.VsLine3.Text = "Connexion"
        '
        'VsCheckBox5
        '
        Me.VsCheckBox5.ImageList = Nothing
        Me.VsCheckBox5.LabelText = "Masquer la case à cocher ""Mémoriser mon mot de passe"""
        Me.VsCheckBox5.Location = New System.Drawing.Point(27, 49)
        Me.VsCheckBox5.Name = "VsCheckBox5"
        Me.VsCheckBox5.RbtnButtonEnabled = False
        Me.VsCheckBox5.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox5.TabIndex = 2
        '
        'VsCheckBox6
        '
        Me.VsCheckBox6.ImageList = Nothing
        Me.VsCheckBox6.LabelText = "Ne pas mémoriser le login"
        Me.VsCheckBox6.Location = New System.Drawing.Point(27, 25)
        Me.VsCheckBox6.Name = "VsCheckBox6"
        Me.VsCheckBox6.RbtnButtonEnabled = False
        Me.VsCheckBox6.Size = New System.Drawing.Size(374, 16)
        Me.VsCheckBox6.TabIndex = 1
        '
        'frmDialogPreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 423)
        Me.Controls.Add(Me.ongr_Pref)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogPreferences"
        Me.ShowInTaskbar = False
        Me.Text = "Préférences"
        Me.Panel1.ResumeLayout(False)
        Me.ongr_Pref.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.pan_General_Synchro_Cubes.ResumeLayout(False)
        Me.pan_General_Synchro_CRM.ResumeLayout(False)
        Me.pan_General_CRM.ResumeLayout(False)
        Me.ong_Securite.ResumeLayout(False)
        Me.pan_Securite_Password.ResumeLayout(False)
        Me.pan_Securite_Password.PerformLayout()
        Me.pan_Securite_Connexion.ResumeLayout(False)
        Me.ong_Poste.ResumeLayout(False)
        Me.ong_Tableur.ResumeLayout(False)
        Me.grp_Tableur.ResumeLayout(False)
        Me.grp_Tableur.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents ongr_Pref As System.Windows.Forms.TabControl
    Friend WithEvents ong_General As System.Windows.Forms.TabPage
    Friend WithEvents txt_Action_NbJoursListe As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_Detail_ImpNotes As CalreVo.Controls.VSCheckBox
    Friend WithEvents Lin_Actions As CalreVo.Controls.VSLine
    Friend WithEvents Lin_Impressions As CalreVo.Controls.VSLine
    Friend WithEvents Lin_Synchro_CRM As CalreVo.Controls.VSLine
    Friend WithEvents chk_sync_erp As CalreVo.Controls.VSCheckBox
    Friend WithEvents chk_sync_CRM_auto_start As CalreVo.Controls.VSCheckBox
    Friend WithEvents ong_Poste As System.Windows.Forms.TabPage
    Friend WithEvents cbo_Language As CalreVo.Controls.VSLanguageBox
    Friend WithEvents pan_General_CRM As System.Windows.Forms.Panel
    Friend WithEvents pan_General_Synchro_CRM As System.Windows.Forms.Panel
    Friend WithEvents chk_sync_CRM_auto_end As CalreVo.Controls.VSCheckBox
    Friend WithEvents ong_Tableur As System.Windows.Forms.TabPage
    Friend WithEvents grp_Tableur As System.Windows.Forms.GroupBox
    Friend WithEvents rad_OpenOffice As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Excel As System.Windows.Forms.RadioButton
    Friend WithEvents pan_General_Synchro_Cubes As System.Windows.Forms.Panel
    Friend WithEvents Lin_Synchro_Cube As CalreVo.Controls.VSLine
    Friend WithEvents chk_sync_CUBE_auto_start As CalreVo.Controls.VSCheckBox
    Friend WithEvents cbo_sync_PJ As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_sync_PJ_etendue As CalreVo.Controls.VSCheckBox
    Friend WithEvents ong_Securite As System.Windows.Forms.TabPage
    Friend WithEvents pan_Securite_Connexion As System.Windows.Forms.Panel
    Friend WithEvents Lin_Securite_Connexion As CalreVo.Controls.VSLine
    Friend WithEvents chk_RememberPassword As CalreVo.Controls.VSCheckBox
    Friend WithEvents chk_RememberName As CalreVo.Controls.VSCheckBox
    Friend WithEvents pan_Securite_Password As System.Windows.Forms.Panel
    Friend WithEvents lbl__Securite_Password_2 As System.Windows.Forms.Label
    Friend WithEvents lbl__Securite_Password_1 As System.Windows.Forms.Label
    Friend WithEvents Lin_Securite_Password As CalreVo.Controls.VSLine
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents VsLine1 As CalreVo.Controls.VSLine
    Friend WithEvents VsCheckBox1 As CalreVo.Controls.VSCheckBox
    Friend WithEvents VsCheckBox2 As CalreVo.Controls.VSCheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents VsLine2 As CalreVo.Controls.VSLine
    Friend WithEvents VsCheckBox3 As CalreVo.Controls.VSCheckBox
    Friend WithEvents VsCheckBox4 As CalreVo.Controls.VSCheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents VsLine3 As CalreVo.Controls.VSLine
    Friend WithEvents VsCheckBox5 As CalreVo.Controls.VSCheckBox
    Friend WithEvents VsCheckBox6 As CalreVo.Controls.VSCheckBox
    Friend WithEvents txt_NbJours_Password As System.Windows.Forms.TextBox
    Friend WithEvents btn_Change_Password As System.Windows.Forms.Button
End Class
