<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents btn_CleActivation As System.Windows.Forms.Button
    Friend WithEvents lbl_App As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguration))
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.btn_CleActivation = New System.Windows.Forms.Button
        Me.lbl_App = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.lvw_Licences = New System.Windows.Forms.ListView
        Me.btn_Imprimer_CP = New System.Windows.Forms.Button
        Me.grp_Client = New System.Windows.Forms.GroupBox
        Me.Btn_test_conn = New System.Windows.Forms.Button
        Me.txt_Ident_Serveur = New System.Windows.Forms.TextBox
        Me.lbl_NomServeur = New System.Windows.Forms.Label
        Me.lbl_Num_Port_Serveur = New System.Windows.Forms.Label
        Me.txt_Num_Port_Serveur = New System.Windows.Forms.TextBox
        Me.chk_num_port_Serveur = New System.Windows.Forms.CheckBox
        Me.rad_Client = New System.Windows.Forms.RadioButton
        Me.btn_CopierCP = New System.Windows.Forms.Button
        Me.lbl_cp4 = New System.Windows.Forms.Label
        Me.lbl_cp2 = New System.Windows.Forms.Label
        Me.lbl_cp0 = New System.Windows.Forms.Label
        Me.lbl_cp3 = New System.Windows.Forms.Label
        Me.lbl_cp1 = New System.Windows.Forms.Label
        Me.lbl_CP = New System.Windows.Forms.Label
        Me.rad_MonoPoste = New System.Windows.Forms.RadioButton
        Me.lbl_Retour = New System.Windows.Forms.Label
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.lbl_Description = New System.Windows.Forms.Label
        Me.lbl_Lib_Description = New System.Windows.Forms.Label
        Me.lbl_Lib_Statut = New System.Windows.Forms.Label
        Me.lbl_Statut = New System.Windows.Forms.Label
        Me.btn_Licence = New System.Windows.Forms.Button
        Me.grp_MonoPoste = New System.Windows.Forms.GroupBox
        Me.btn_RemplacerCP = New System.Windows.Forms.Button
        Me.grp_Client.SuspendLayout()
        Me.grp_MonoPoste.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Fermer
        '
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(392, 401)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Fermer.TabIndex = 11
        Me.btn_Fermer.Text = "Fermer"
        '
        'btn_CleActivation
        '
        Me.btn_CleActivation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_CleActivation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CleActivation.Location = New System.Drawing.Point(392, 70)
        Me.btn_CleActivation.Name = "btn_CleActivation"
        Me.btn_CleActivation.Size = New System.Drawing.Size(112, 24)
        Me.btn_CleActivation.TabIndex = 10
        Me.btn_CleActivation.Text = "Nouvelle Clé d'Activation..."
        '
        'lbl_App
        '
        Me.lbl_App.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl_App.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_App.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_App.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_App.Location = New System.Drawing.Point(9, 9)
        Me.lbl_App.Name = "lbl_App"
        Me.lbl_App.Size = New System.Drawing.Size(501, 16)
        Me.lbl_App.TabIndex = 36
        Me.lbl_App.Text = "XXX"
        Me.lbl_App.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvw_Licences
        '
        Me.lvw_Licences.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvw_Licences.FullRowSelect = True
        Me.lvw_Licences.GridLines = True
        Me.lvw_Licences.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_Licences.Location = New System.Drawing.Point(30, 97)
        Me.lvw_Licences.MultiSelect = False
        Me.lvw_Licences.Name = "lvw_Licences"
        Me.lvw_Licences.Size = New System.Drawing.Size(480, 98)
        Me.lvw_Licences.TabIndex = 43
        Me.lvw_Licences.UseCompatibleStateImageBehavior = False
        Me.lvw_Licences.View = System.Windows.Forms.View.Details
        '
        'btn_Imprimer_CP
        '
        Me.btn_Imprimer_CP.Image = CType(resources.GetObject("btn_Imprimer_CP.Image"), System.Drawing.Image)
        Me.btn_Imprimer_CP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Imprimer_CP.Location = New System.Drawing.Point(15, 401)
        Me.btn_Imprimer_CP.Name = "btn_Imprimer_CP"
        Me.btn_Imprimer_CP.Size = New System.Drawing.Size(111, 26)
        Me.btn_Imprimer_CP.TabIndex = 44
        Me.btn_Imprimer_CP.Text = "Imprimer..."
        Me.btn_Imprimer_CP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'grp_Client
        '
        Me.grp_Client.Controls.Add(Me.Btn_test_conn)
        Me.grp_Client.Controls.Add(Me.txt_Ident_Serveur)
        Me.grp_Client.Controls.Add(Me.lbl_NomServeur)
        Me.grp_Client.Controls.Add(Me.lbl_Num_Port_Serveur)
        Me.grp_Client.Controls.Add(Me.txt_Num_Port_Serveur)
        Me.grp_Client.Controls.Add(Me.chk_num_port_Serveur)
        Me.grp_Client.Location = New System.Drawing.Point(30, 230)
        Me.grp_Client.Name = "grp_Client"
        Me.grp_Client.Size = New System.Drawing.Size(480, 75)
        Me.grp_Client.TabIndex = 46
        Me.grp_Client.TabStop = False
        '
        'Btn_test_conn
        '
        Me.Btn_test_conn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btn_test_conn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Btn_test_conn.Location = New System.Drawing.Point(362, 40)
        Me.Btn_test_conn.Name = "Btn_test_conn"
        Me.Btn_test_conn.Size = New System.Drawing.Size(112, 24)
        Me.Btn_test_conn.TabIndex = 17
        Me.Btn_test_conn.Text = "Tester la connexion"
        '
        'txt_Ident_Serveur
        '
        Me.txt_Ident_Serveur.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Ident_Serveur.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Ident_Serveur.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_Ident_Serveur.Location = New System.Drawing.Point(199, 16)
        Me.txt_Ident_Serveur.Name = "txt_Ident_Serveur"
        Me.txt_Ident_Serveur.Size = New System.Drawing.Size(139, 22)
        Me.txt_Ident_Serveur.TabIndex = 13
        '
        'lbl_NomServeur
        '
        Me.lbl_NomServeur.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_NomServeur.Location = New System.Drawing.Point(35, 16)
        Me.lbl_NomServeur.Name = "lbl_NomServeur"
        Me.lbl_NomServeur.Size = New System.Drawing.Size(224, 18)
        Me.lbl_NomServeur.TabIndex = 12
        Me.lbl_NomServeur.Text = "Identification Serveur :"
        Me.lbl_NomServeur.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbl_Num_Port_Serveur
        '
        Me.lbl_Num_Port_Serveur.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Num_Port_Serveur.Location = New System.Drawing.Point(36, 39)
        Me.lbl_Num_Port_Serveur.Name = "lbl_Num_Port_Serveur"
        Me.lbl_Num_Port_Serveur.Size = New System.Drawing.Size(136, 24)
        Me.lbl_Num_Port_Serveur.TabIndex = 15
        Me.lbl_Num_Port_Serveur.Text = "Numéro de Port Serveur :"
        Me.lbl_Num_Port_Serveur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Num_Port_Serveur
        '
        Me.txt_Num_Port_Serveur.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Num_Port_Serveur.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Num_Port_Serveur.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_Num_Port_Serveur.Location = New System.Drawing.Point(199, 41)
        Me.txt_Num_Port_Serveur.MaxLength = 5
        Me.txt_Num_Port_Serveur.Name = "txt_Num_Port_Serveur"
        Me.txt_Num_Port_Serveur.Size = New System.Drawing.Size(50, 22)
        Me.txt_Num_Port_Serveur.TabIndex = 16
        Me.txt_Num_Port_Serveur.Text = "11000"
        '
        'chk_num_port_Serveur
        '
        Me.chk_num_port_Serveur.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_num_port_Serveur.Location = New System.Drawing.Point(14, 40)
        Me.chk_num_port_Serveur.Name = "chk_num_port_Serveur"
        Me.chk_num_port_Serveur.Size = New System.Drawing.Size(16, 24)
        Me.chk_num_port_Serveur.TabIndex = 14
        '
        'rad_Client
        '
        Me.rad_Client.AutoSize = True
        Me.rad_Client.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rad_Client.Location = New System.Drawing.Point(12, 214)
        Me.rad_Client.Name = "rad_Client"
        Me.rad_Client.Size = New System.Drawing.Size(211, 17)
        Me.rad_Client.TabIndex = 45
        Me.rad_Client.TabStop = True
        Me.rad_Client.Text = "Se connecter au Serveur de Licences :"
        Me.rad_Client.UseVisualStyleBackColor = True
        '
        'btn_CopierCP
        '
        Me.btn_CopierCP.Image = CType(resources.GetObject("btn_CopierCP.Image"), System.Drawing.Image)
        Me.btn_CopierCP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CopierCP.Location = New System.Drawing.Point(392, 31)
        Me.btn_CopierCP.Name = "btn_CopierCP"
        Me.btn_CopierCP.Size = New System.Drawing.Size(26, 26)
        Me.btn_CopierCP.TabIndex = 53
        '
        'lbl_cp4
        '
        Me.lbl_cp4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp4.Location = New System.Drawing.Point(325, 35)
        Me.lbl_cp4.Name = "lbl_cp4"
        Me.lbl_cp4.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp4.TabIndex = 52
        Me.lbl_cp4.Text = "4758"
        Me.lbl_cp4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp2
        '
        Me.lbl_cp2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp2.Location = New System.Drawing.Point(229, 35)
        Me.lbl_cp2.Name = "lbl_cp2"
        Me.lbl_cp2.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp2.TabIndex = 50
        Me.lbl_cp2.Text = "4758"
        Me.lbl_cp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp0
        '
        Me.lbl_cp0.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp0.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp0.Location = New System.Drawing.Point(133, 35)
        Me.lbl_cp0.Name = "lbl_cp0"
        Me.lbl_cp0.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp0.TabIndex = 48
        Me.lbl_cp0.Text = "4758"
        Me.lbl_cp0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp3
        '
        Me.lbl_cp3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp3.Location = New System.Drawing.Point(277, 35)
        Me.lbl_cp3.Name = "lbl_cp3"
        Me.lbl_cp3.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp3.TabIndex = 51
        Me.lbl_cp3.Text = "4758"
        Me.lbl_cp3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp1
        '
        Me.lbl_cp1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp1.Location = New System.Drawing.Point(181, 35)
        Me.lbl_cp1.Name = "lbl_cp1"
        Me.lbl_cp1.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp1.TabIndex = 49
        Me.lbl_cp1.Text = "4758"
        Me.lbl_cp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_CP
        '
        Me.lbl_CP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_CP.Location = New System.Drawing.Point(52, 39)
        Me.lbl_CP.Name = "lbl_CP"
        Me.lbl_CP.Size = New System.Drawing.Size(118, 18)
        Me.lbl_CP.TabIndex = 47
        Me.lbl_CP.Text = "Clé Poste :"
        '
        'rad_MonoPoste
        '
        Me.rad_MonoPoste.AutoSize = True
        Me.rad_MonoPoste.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rad_MonoPoste.Location = New System.Drawing.Point(12, 74)
        Me.rad_MonoPoste.Name = "rad_MonoPoste"
        Me.rad_MonoPoste.Size = New System.Drawing.Size(145, 17)
        Me.rad_MonoPoste.TabIndex = 54
        Me.rad_MonoPoste.TabStop = True
        Me.rad_MonoPoste.Text = "Clés d'Activation locales :"
        Me.rad_MonoPoste.UseVisualStyleBackColor = True
        '
        'lbl_Retour
        '
        Me.lbl_Retour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Retour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Retour.Location = New System.Drawing.Point(12, 343)
        Me.lbl_Retour.Name = "lbl_Retour"
        Me.lbl_Retour.Size = New System.Drawing.Size(498, 48)
        Me.lbl_Retour.TabIndex = 56
        Me.lbl_Retour.Text = "Licence MonoPoste ..."
        '
        'lbl_Message
        '
        Me.lbl_Message.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Message.Location = New System.Drawing.Point(12, 325)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(356, 16)
        Me.lbl_Message.TabIndex = 55
        Me.lbl_Message.Text = "Message :"
        '
        'lbl_Description
        '
        Me.lbl_Description.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Description.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Description.Location = New System.Drawing.Point(103, 16)
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.Size = New System.Drawing.Size(285, 23)
        Me.lbl_Description.TabIndex = 84
        Me.lbl_Description.Text = "Licence MonoPoste ..."
        Me.lbl_Description.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Lib_Description
        '
        Me.lbl_Lib_Description.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Description.Location = New System.Drawing.Point(19, 21)
        Me.lbl_Lib_Description.Name = "lbl_Lib_Description"
        Me.lbl_Lib_Description.Size = New System.Drawing.Size(96, 22)
        Me.lbl_Lib_Description.TabIndex = 83
        Me.lbl_Lib_Description.Text = "Description"
        '
        'lbl_Lib_Statut
        '
        Me.lbl_Lib_Statut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Statut.Location = New System.Drawing.Point(19, 47)
        Me.lbl_Lib_Statut.Name = "lbl_Lib_Statut"
        Me.lbl_Lib_Statut.Size = New System.Drawing.Size(127, 18)
        Me.lbl_Lib_Statut.TabIndex = 93
        Me.lbl_Lib_Statut.Text = "Validité :"
        '
        'lbl_Statut
        '
        Me.lbl_Statut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Statut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Statut.Location = New System.Drawing.Point(103, 43)
        Me.lbl_Statut.Name = "lbl_Statut"
        Me.lbl_Statut.Size = New System.Drawing.Size(285, 22)
        Me.lbl_Statut.TabIndex = 92
        Me.lbl_Statut.Text = "Licence MonoPoste ..."
        Me.lbl_Statut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Licence
        '
        Me.btn_Licence.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Licence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Licence.Location = New System.Drawing.Point(362, 70)
        Me.btn_Licence.Name = "btn_Licence"
        Me.btn_Licence.Size = New System.Drawing.Size(112, 24)
        Me.btn_Licence.TabIndex = 94
        Me.btn_Licence.Text = "Nouvelle Clé d'Activation..."
        '
        'grp_MonoPoste
        '
        Me.grp_MonoPoste.Controls.Add(Me.lbl_Description)
        Me.grp_MonoPoste.Controls.Add(Me.btn_Licence)
        Me.grp_MonoPoste.Controls.Add(Me.lbl_Statut)
        Me.grp_MonoPoste.Controls.Add(Me.lbl_Lib_Statut)
        Me.grp_MonoPoste.Controls.Add(Me.lbl_Lib_Description)
        Me.grp_MonoPoste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MonoPoste.Location = New System.Drawing.Point(30, 95)
        Me.grp_MonoPoste.Name = "grp_MonoPoste"
        Me.grp_MonoPoste.Size = New System.Drawing.Size(480, 100)
        Me.grp_MonoPoste.TabIndex = 95
        Me.grp_MonoPoste.TabStop = False
        '
        'btn_RemplacerCP
        '
        Me.btn_RemplacerCP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RemplacerCP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_RemplacerCP.Location = New System.Drawing.Point(192, 401)
        Me.btn_RemplacerCP.Name = "btn_RemplacerCP"
        Me.btn_RemplacerCP.Size = New System.Drawing.Size(139, 26)
        Me.btn_RemplacerCP.TabIndex = 96
        Me.btn_RemplacerCP.Text = "Recalculer la Clé Poste"
        '
        'frmConfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(522, 433)
        Me.Controls.Add(Me.btn_RemplacerCP)
        Me.Controls.Add(Me.grp_MonoPoste)
        Me.Controls.Add(Me.lbl_Retour)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.rad_MonoPoste)
        Me.Controls.Add(Me.btn_CopierCP)
        Me.Controls.Add(Me.lbl_cp4)
        Me.Controls.Add(Me.lbl_cp2)
        Me.Controls.Add(Me.lbl_cp0)
        Me.Controls.Add(Me.lbl_cp3)
        Me.Controls.Add(Me.lvw_Licences)
        Me.Controls.Add(Me.lbl_cp1)
        Me.Controls.Add(Me.lbl_CP)
        Me.Controls.Add(Me.grp_Client)
        Me.Controls.Add(Me.rad_Client)
        Me.Controls.Add(Me.btn_Imprimer_CP)
        Me.Controls.Add(Me.lbl_App)
        Me.Controls.Add(Me.btn_Fermer)
        Me.Controls.Add(Me.btn_CleActivation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration du Poste"
        Me.grp_Client.ResumeLayout(False)
        Me.grp_Client.PerformLayout()
        Me.grp_MonoPoste.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvw_Licences As System.Windows.Forms.ListView
    Friend WithEvents btn_Imprimer_CP As System.Windows.Forms.Button
    Friend WithEvents grp_Client As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_test_conn As System.Windows.Forms.Button
    Friend WithEvents txt_Ident_Serveur As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NomServeur As System.Windows.Forms.Label
    Friend WithEvents lbl_Num_Port_Serveur As System.Windows.Forms.Label
    Friend WithEvents txt_Num_Port_Serveur As System.Windows.Forms.TextBox
    Friend WithEvents chk_num_port_Serveur As System.Windows.Forms.CheckBox
    Friend WithEvents rad_Client As System.Windows.Forms.RadioButton
    Friend WithEvents btn_CopierCP As System.Windows.Forms.Button
    Friend WithEvents lbl_cp4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp2 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp0 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp3 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CP As System.Windows.Forms.Label
    Friend WithEvents rad_MonoPoste As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Retour As System.Windows.Forms.Label
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Description As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Statut As System.Windows.Forms.Label
    Friend WithEvents lbl_Statut As System.Windows.Forms.Label
    Friend WithEvents btn_Licence As System.Windows.Forms.Button
    Friend WithEvents grp_MonoPoste As System.Windows.Forms.GroupBox
    Friend WithEvents btn_RemplacerCP As System.Windows.Forms.Button

End Class
