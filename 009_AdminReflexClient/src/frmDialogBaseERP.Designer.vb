<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogBaseERP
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
        Me.btn_OK = New System.Windows.Forms.Button
        Me.txt_Datasourcename = New CalreVo.Controls.VSTextBox
        Me.txt_Databasename = New CalreVo.Controls.VSTextBox
        Me.txt_Id_session_sync = New CalreVo.Controls.VSTextBox
        Me.txt_Login = New CalreVo.Controls.VSTextBox
        Me.chk_Actif = New CalreVo.Controls.VSCheckBox
        Me.dat_date_session_sync = New CalreVo.Controls.VSDateTimeBox
        Me.cbo_ERP = New CalreVo.Controls.VSComboBox
        Me.cbo_Moteur = New CalreVo.Controls.VSComboBox
        Me.txt_Password = New CalreVo.Controls.VSTextBox
        Me.box_Connexion = New System.Windows.Forms.GroupBox
        Me.txt_HostName = New CalreVo.Controls.VSTextBox
        Me.txt_Servername = New CalreVo.Controls.VSTextBox
        Me.txt_Servicename = New CalreVo.Controls.VSTextBox
        Me.txt_ClientLocale = New CalreVo.Controls.VSTextBox
        Me.txt_DatabaseLocale = New CalreVo.Controls.VSTextBox
        Me.chk_Sync_a_distance = New CalreVo.Controls.VSCheckBox
        Me.btn_Administrer = New System.Windows.Forms.Button
        Me.txt_Nom_machine = New CalreVo.Controls.VSTextBox
        Me.txt_Nom_proprietaire = New CalreVo.Controls.VSTextBox
        Me.btn_TesterConnexion = New System.Windows.Forms.Button
        Me.ongr_Base = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.ong_Options = New System.Windows.Forms.TabPage
        Me.lbl_Tracabilite = New System.Windows.Forms.Label
        Me.chklis_Retour = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.box_Connexion.SuspendLayout()
        Me.ongr_Base.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.ong_Options.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(488, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 10
        Me.btn_OK.Text = "Valider"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'txt_Datasourcename
        '
        Me.txt_Datasourcename.Autoscaling = True
        Me.txt_Datasourcename.BoxWidth = 140
        Me.txt_Datasourcename.LabelText = "Data Source Name"
        Me.txt_Datasourcename.Location = New System.Drawing.Point(8, 24)
        Me.txt_Datasourcename.MinValue = -2147483648
        Me.txt_Datasourcename.Name = "txt_Datasourcename"
        Me.txt_Datasourcename.Size = New System.Drawing.Size(296, 20)
        Me.txt_Datasourcename.TabIndex = 0
        '
        'txt_Databasename
        '
        Me.txt_Databasename.Autoscaling = True
        Me.txt_Databasename.BoxWidth = 140
        Me.txt_Databasename.LabelText = "Database Name"
        Me.txt_Databasename.Location = New System.Drawing.Point(8, 56)
        Me.txt_Databasename.MinValue = -2147483648
        Me.txt_Databasename.Name = "txt_Databasename"
        Me.txt_Databasename.Size = New System.Drawing.Size(296, 20)
        Me.txt_Databasename.TabIndex = 1
        '
        'txt_Id_session_sync
        '
        Me.txt_Id_session_sync.Autoscaling = True
        Me.txt_Id_session_sync.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_Id_session_sync.BoxWidth = 140
        Me.txt_Id_session_sync.LabelText = "Id dernière session"
        Me.txt_Id_session_sync.Location = New System.Drawing.Point(8, 200)
        Me.txt_Id_session_sync.MinValue = -2147483648
        Me.txt_Id_session_sync.Name = "txt_Id_session_sync"
        Me.txt_Id_session_sync.ReadOnly = True
        Me.txt_Id_session_sync.Size = New System.Drawing.Size(300, 20)
        Me.txt_Id_session_sync.TabIndex = 6
        '
        'txt_Login
        '
        Me.txt_Login.Autoscaling = True
        Me.txt_Login.BoxWidth = 140
        Me.txt_Login.LabelText = "Login"
        Me.txt_Login.Location = New System.Drawing.Point(8, 248)
        Me.txt_Login.MinValue = -2147483648
        Me.txt_Login.Name = "txt_Login"
        Me.txt_Login.Size = New System.Drawing.Size(296, 20)
        Me.txt_Login.TabIndex = 7
        '
        'chk_Actif
        '
        Me.chk_Actif.ImageList = Nothing
        Me.chk_Actif.LabelText = "Base active"
        Me.chk_Actif.Location = New System.Drawing.Point(8, 144)
        Me.chk_Actif.Name = "chk_Actif"
        Me.chk_Actif.RbtnButtonEnabled = False
        Me.chk_Actif.Size = New System.Drawing.Size(200, 16)
        Me.chk_Actif.TabIndex = 4
        '
        'dat_date_session_sync
        '
        Me.dat_date_session_sync.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_date_session_sync.LabelText = "Date dernière session"
        Me.dat_date_session_sync.Location = New System.Drawing.Point(8, 232)
        Me.dat_date_session_sync.Name = "dat_date_session_sync"
        Me.dat_date_session_sync.ReadOnly = True
        Me.dat_date_session_sync.Size = New System.Drawing.Size(300, 20)
        Me.dat_date_session_sync.TabIndex = 7
        '
        'cbo_ERP
        '
        Me.cbo_ERP.BoxWidth = 140
        Me.cbo_ERP.ImageList = Nothing
        Me.cbo_ERP.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_ERP.LabelText = "Nom de l'ERP"
        Me.cbo_ERP.LbtnButtonEnabled = False
        Me.cbo_ERP.Location = New System.Drawing.Point(8, 16)
        Me.cbo_ERP.Name = "cbo_ERP"
        Me.cbo_ERP.RbtnButtonEnabled = False
        Me.cbo_ERP.Size = New System.Drawing.Size(300, 21)
        Me.cbo_ERP.TabIndex = 0
        '
        'cbo_Moteur
        '
        Me.cbo_Moteur.BoxWidth = 140
        Me.cbo_Moteur.ImageList = Nothing
        Me.cbo_Moteur.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Moteur.LabelText = "Moteur de la base"
        Me.cbo_Moteur.LbtnButtonEnabled = False
        Me.cbo_Moteur.Location = New System.Drawing.Point(8, 48)
        Me.cbo_Moteur.Name = "cbo_Moteur"
        Me.cbo_Moteur.RbtnButtonEnabled = False
        Me.cbo_Moteur.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Moteur.TabIndex = 1
        '
        'txt_Password
        '
        Me.txt_Password.Autoscaling = True
        Me.txt_Password.BoxWidth = 140
        Me.txt_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Password.LabelText = "Password"
        Me.txt_Password.Location = New System.Drawing.Point(8, 280)
        Me.txt_Password.MinValue = -2147483648
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Size = New System.Drawing.Size(296, 20)
        Me.txt_Password.TabIndex = 8
        '
        'box_Connexion
        '
        Me.box_Connexion.Controls.Add(Me.txt_Datasourcename)
        Me.box_Connexion.Controls.Add(Me.txt_Databasename)
        Me.box_Connexion.Controls.Add(Me.txt_Login)
        Me.box_Connexion.Controls.Add(Me.txt_Password)
        Me.box_Connexion.Controls.Add(Me.txt_HostName)
        Me.box_Connexion.Controls.Add(Me.txt_Servername)
        Me.box_Connexion.Controls.Add(Me.txt_Servicename)
        Me.box_Connexion.Controls.Add(Me.txt_ClientLocale)
        Me.box_Connexion.Controls.Add(Me.txt_DatabaseLocale)
        Me.box_Connexion.Location = New System.Drawing.Point(320, 16)
        Me.box_Connexion.Name = "box_Connexion"
        Me.box_Connexion.Size = New System.Drawing.Size(312, 312)
        Me.box_Connexion.TabIndex = 8
        Me.box_Connexion.TabStop = False
        Me.box_Connexion.Text = "Paramètres de connexion"
        '
        'txt_HostName
        '
        Me.txt_HostName.Autoscaling = True
        Me.txt_HostName.BoxWidth = 140
        Me.txt_HostName.LabelText = "Host Name"
        Me.txt_HostName.Location = New System.Drawing.Point(8, 88)
        Me.txt_HostName.MinValue = -2147483648
        Me.txt_HostName.Name = "txt_HostName"
        Me.txt_HostName.Size = New System.Drawing.Size(296, 20)
        Me.txt_HostName.TabIndex = 2
        '
        'txt_Servername
        '
        Me.txt_Servername.Autoscaling = True
        Me.txt_Servername.BoxWidth = 140
        Me.txt_Servername.LabelText = "Server Name"
        Me.txt_Servername.Location = New System.Drawing.Point(8, 120)
        Me.txt_Servername.MinValue = -2147483648
        Me.txt_Servername.Name = "txt_Servername"
        Me.txt_Servername.Size = New System.Drawing.Size(296, 20)
        Me.txt_Servername.TabIndex = 3
        '
        'txt_Servicename
        '
        Me.txt_Servicename.Autoscaling = True
        Me.txt_Servicename.BoxWidth = 140
        Me.txt_Servicename.LabelText = "Service Name"
        Me.txt_Servicename.Location = New System.Drawing.Point(8, 152)
        Me.txt_Servicename.MinValue = -2147483648
        Me.txt_Servicename.Name = "txt_Servicename"
        Me.txt_Servicename.Size = New System.Drawing.Size(296, 20)
        Me.txt_Servicename.TabIndex = 4
        '
        'txt_ClientLocale
        '
        Me.txt_ClientLocale.Autoscaling = True
        Me.txt_ClientLocale.BoxWidth = 140
        Me.txt_ClientLocale.LabelText = "Client Locale"
        Me.txt_ClientLocale.Location = New System.Drawing.Point(8, 184)
        Me.txt_ClientLocale.MinValue = -2147483648
        Me.txt_ClientLocale.Name = "txt_ClientLocale"
        Me.txt_ClientLocale.Size = New System.Drawing.Size(296, 20)
        Me.txt_ClientLocale.TabIndex = 5
        '
        'txt_DatabaseLocale
        '
        Me.txt_DatabaseLocale.Autoscaling = True
        Me.txt_DatabaseLocale.BoxWidth = 140
        Me.txt_DatabaseLocale.LabelText = "Database Locale"
        Me.txt_DatabaseLocale.Location = New System.Drawing.Point(8, 216)
        Me.txt_DatabaseLocale.MinValue = -2147483648
        Me.txt_DatabaseLocale.Name = "txt_DatabaseLocale"
        Me.txt_DatabaseLocale.Size = New System.Drawing.Size(296, 20)
        Me.txt_DatabaseLocale.TabIndex = 6
        '
        'chk_Sync_a_distance
        '
        Me.chk_Sync_a_distance.ImageList = Nothing
        Me.chk_Sync_a_distance.LabelText = "Base autorisée à se synchroniser"
        Me.chk_Sync_a_distance.Location = New System.Drawing.Point(8, 176)
        Me.chk_Sync_a_distance.Name = "chk_Sync_a_distance"
        Me.chk_Sync_a_distance.RbtnButtonEnabled = False
        Me.chk_Sync_a_distance.Size = New System.Drawing.Size(200, 16)
        Me.chk_Sync_a_distance.TabIndex = 5
        '
        'btn_Administrer
        '
        Me.btn_Administrer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Administrer.Location = New System.Drawing.Point(320, 336)
        Me.btn_Administrer.Name = "btn_Administrer"
        Me.btn_Administrer.Size = New System.Drawing.Size(144, 23)
        Me.btn_Administrer.TabIndex = 9
        Me.btn_Administrer.Text = "Administrer la base"
        '
        'txt_Nom_machine
        '
        Me.txt_Nom_machine.Autoscaling = True
        Me.txt_Nom_machine.BoxWidth = 140
        Me.txt_Nom_machine.LabelText = "Nom de la machine"
        Me.txt_Nom_machine.Location = New System.Drawing.Point(8, 80)
        Me.txt_Nom_machine.MinValue = -2147483648
        Me.txt_Nom_machine.Name = "txt_Nom_machine"
        Me.txt_Nom_machine.Size = New System.Drawing.Size(300, 20)
        Me.txt_Nom_machine.TabIndex = 2
        '
        'txt_Nom_proprietaire
        '
        Me.txt_Nom_proprietaire.Autoscaling = True
        Me.txt_Nom_proprietaire.BoxWidth = 140
        Me.txt_Nom_proprietaire.LabelText = "Nom de l'utilisateur"
        Me.txt_Nom_proprietaire.Location = New System.Drawing.Point(8, 112)
        Me.txt_Nom_proprietaire.MinValue = -2147483648
        Me.txt_Nom_proprietaire.Name = "txt_Nom_proprietaire"
        Me.txt_Nom_proprietaire.Size = New System.Drawing.Size(300, 20)
        Me.txt_Nom_proprietaire.TabIndex = 3
        '
        'btn_TesterConnexion
        '
        Me.btn_TesterConnexion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TesterConnexion.Location = New System.Drawing.Point(488, 336)
        Me.btn_TesterConnexion.Name = "btn_TesterConnexion"
        Me.btn_TesterConnexion.Size = New System.Drawing.Size(144, 23)
        Me.btn_TesterConnexion.TabIndex = 9
        Me.btn_TesterConnexion.Text = "Tester la connexion"
        '
        'ongr_Base
        '
        Me.ongr_Base.Controls.Add(Me.ong_General)
        Me.ongr_Base.Controls.Add(Me.ong_Options)
        Me.ongr_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ongr_Base.Location = New System.Drawing.Point(0, 0)
        Me.ongr_Base.Name = "ongr_Base"
        Me.ongr_Base.SelectedIndex = 0
        Me.ongr_Base.Size = New System.Drawing.Size(650, 432)
        Me.ongr_Base.TabIndex = 11
        '
        'ong_General
        '
        Me.ong_General.BackColor = System.Drawing.Color.NavajoWhite
        Me.ong_General.Controls.Add(Me.btn_TesterConnexion)
        Me.ong_General.Controls.Add(Me.dat_date_session_sync)
        Me.ong_General.Controls.Add(Me.cbo_Moteur)
        Me.ong_General.Controls.Add(Me.box_Connexion)
        Me.ong_General.Controls.Add(Me.txt_Id_session_sync)
        Me.ong_General.Controls.Add(Me.chk_Actif)
        Me.ong_General.Controls.Add(Me.chk_Sync_a_distance)
        Me.ong_General.Controls.Add(Me.cbo_ERP)
        Me.ong_General.Controls.Add(Me.btn_Administrer)
        Me.ong_General.Controls.Add(Me.txt_Nom_machine)
        Me.ong_General.Controls.Add(Me.txt_Nom_proprietaire)
        Me.ong_General.Location = New System.Drawing.Point(4, 22)
        Me.ong_General.Name = "ong_General"
        Me.ong_General.Size = New System.Drawing.Size(642, 406)
        Me.ong_General.TabIndex = 0
        Me.ong_General.Text = "Général"
        '
        'ong_Options
        '
        Me.ong_Options.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.ong_Options.Controls.Add(Me.lbl_Tracabilite)
        Me.ong_Options.Controls.Add(Me.chklis_Retour)
        Me.ong_Options.Location = New System.Drawing.Point(4, 22)
        Me.ong_Options.Name = "ong_Options"
        Me.ong_Options.Size = New System.Drawing.Size(642, 406)
        Me.ong_Options.TabIndex = 1
        Me.ong_Options.Text = "Options"
        Me.ong_Options.Visible = False
        '
        'lbl_Tracabilite
        '
        Me.lbl_Tracabilite.Location = New System.Drawing.Point(64, 8)
        Me.lbl_Tracabilite.Name = "lbl_Tracabilite"
        Me.lbl_Tracabilite.Size = New System.Drawing.Size(200, 16)
        Me.lbl_Tracabilite.TabIndex = 1
        Me.lbl_Tracabilite.Text = "Tracabilité de retour vers l'ERP"
        Me.lbl_Tracabilite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chklis_Retour
        '
        Me.chklis_Retour.CheckOnClick = True
        Me.chklis_Retour.Location = New System.Drawing.Point(64, 32)
        Me.chklis_Retour.Name = "chklis_Retour"
        Me.chklis_Retour.Size = New System.Drawing.Size(200, 259)
        Me.chklis_Retour.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Annuler)
        Me.Panel1.Controls.Add(Me.btn_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 392)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 40)
        Me.Panel1.TabIndex = 12
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(568, 8)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 57
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogBaseERP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(650, 432)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ongr_Base)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogBaseERP"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Base"
        Me.box_Connexion.ResumeLayout(False)
        Me.ongr_Base.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.ong_Options.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents chk_Actif As CalreVo.Controls.VSCheckBox
    Friend WithEvents txt_Id_session_sync As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_date_session_sync As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents cbo_ERP As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Moteur As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_Datasourcename As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Databasename As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Login As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Password As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_HostName As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Servername As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Servicename As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_Sync_a_distance As CalreVo.Controls.VSCheckBox
    Friend WithEvents txt_Nom_machine As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nom_proprietaire As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Administrer As System.Windows.Forms.Button
    Friend WithEvents btn_TesterConnexion As System.Windows.Forms.Button
    Friend WithEvents ongr_Base As System.Windows.Forms.TabControl
    Friend WithEvents ong_General As System.Windows.Forms.TabPage
    Friend WithEvents ong_Options As System.Windows.Forms.TabPage
    Friend WithEvents chklis_Retour As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents lbl_Tracabilite As System.Windows.Forms.Label
    Friend WithEvents txt_ClientLocale As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_DatabaseLocale As CalreVo.Controls.VSTextBox
    Friend WithEvents box_Connexion As System.Windows.Forms.GroupBox
End Class
