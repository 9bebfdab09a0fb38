<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicence
    Inherits System.Windows.Forms.Form

    'Form referenced componentes oveloaded by the Windows Form Designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Designer requests
    Private components As System.ComponentModel.IContainer

    'NOTE : This procedure is mandatory for the Windows Form Designer
    'This procedure can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicence))
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.btn_CopierCP = New System.Windows.Forms.Button
        Me.lbl_App = New System.Windows.Forms.Label
        Me.lbl_cp4 = New System.Windows.Forms.Label
        Me.lbl_cp2 = New System.Windows.Forms.Label
        Me.lbl_cp0 = New System.Windows.Forms.Label
        Me.lbl_cp3 = New System.Windows.Forms.Label
        Me.lbl_cp1 = New System.Windows.Forms.Label
        Me.lbl_CP = New System.Windows.Forms.Label
        Me.lbl_Retour = New System.Windows.Forms.Label
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.lbl_Lib_Desc_P = New System.Windows.Forms.Label
        Me.lbl_lib_Produit = New System.Windows.Forms.Label
        Me.lbl_Produit = New System.Windows.Forms.Label
        Me.lbl_Version = New System.Windows.Forms.Label
        Me.lbl_Lib_Version = New System.Windows.Forms.Label
        Me.lbl_CRCE = New System.Windows.Forms.Label
        Me.lbl_Lib_CRCE = New System.Windows.Forms.Label
        Me.lbl_Desc_P = New System.Windows.Forms.Label
        Me.lbl_Validite_P = New System.Windows.Forms.Label
        Me.lbl_Lib_Validite = New System.Windows.Forms.Label
        Me.lbl_Validite_T = New System.Windows.Forms.Label
        Me.lbl_Desc_T = New System.Windows.Forms.Label
        Me.lbl_Lib_Desc_T = New System.Windows.Forms.Label
        Me.btn_CA_Perm = New System.Windows.Forms.Button
        Me.btn_CA_Temp = New System.Windows.Forms.Button
        Me.btn_Licence = New System.Windows.Forms.Button
        Me.lbl_lib_CA = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(398, 308)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Fermer.TabIndex = 25
        Me.btn_Fermer.Text = "Fermer"
        '
        'btn_CopierCP
        '
        Me.btn_CopierCP.Image = CType(resources.GetObject("btn_CopierCP.Image"), System.Drawing.Image)
        Me.btn_CopierCP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CopierCP.Location = New System.Drawing.Point(482, 85)
        Me.btn_CopierCP.Name = "btn_CopierCP"
        Me.btn_CopierCP.Size = New System.Drawing.Size(26, 26)
        Me.btn_CopierCP.TabIndex = 26
        '
        'lbl_App
        '
        Me.lbl_App.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl_App.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl_App.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_App.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_App.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_App.Location = New System.Drawing.Point(7, 9)
        Me.lbl_App.Name = "lbl_App"
        Me.lbl_App.Size = New System.Drawing.Size(505, 16)
        Me.lbl_App.TabIndex = 73
        Me.lbl_App.Text = "VoluXxxxxx"
        Me.lbl_App.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp4
        '
        Me.lbl_cp4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp4.Location = New System.Drawing.Point(298, 89)
        Me.lbl_cp4.Name = "lbl_cp4"
        Me.lbl_cp4.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp4.TabIndex = 79
        Me.lbl_cp4.Text = "4758"
        Me.lbl_cp4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp2
        '
        Me.lbl_cp2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp2.Location = New System.Drawing.Point(200, 89)
        Me.lbl_cp2.Name = "lbl_cp2"
        Me.lbl_cp2.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp2.TabIndex = 77
        Me.lbl_cp2.Text = "4758"
        Me.lbl_cp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp0
        '
        Me.lbl_cp0.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp0.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp0.Location = New System.Drawing.Point(102, 89)
        Me.lbl_cp0.Name = "lbl_cp0"
        Me.lbl_cp0.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp0.TabIndex = 75
        Me.lbl_cp0.Text = "4758"
        Me.lbl_cp0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp3
        '
        Me.lbl_cp3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp3.Location = New System.Drawing.Point(249, 89)
        Me.lbl_cp3.Name = "lbl_cp3"
        Me.lbl_cp3.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp3.TabIndex = 78
        Me.lbl_cp3.Text = "4758"
        Me.lbl_cp3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp1
        '
        Me.lbl_cp1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp1.Location = New System.Drawing.Point(151, 89)
        Me.lbl_cp1.Name = "lbl_cp1"
        Me.lbl_cp1.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp1.TabIndex = 76
        Me.lbl_cp1.Text = "4758"
        Me.lbl_cp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_CP
        '
        Me.lbl_CP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_CP.Location = New System.Drawing.Point(14, 93)
        Me.lbl_CP.Name = "lbl_CP"
        Me.lbl_CP.Size = New System.Drawing.Size(118, 18)
        Me.lbl_CP.TabIndex = 74
        Me.lbl_CP.Text = "Clé Poste :"
        '
        'lbl_Retour
        '
        Me.lbl_Retour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Retour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Retour.Location = New System.Drawing.Point(102, 243)
        Me.lbl_Retour.Name = "lbl_Retour"
        Me.lbl_Retour.Size = New System.Drawing.Size(406, 56)
        Me.lbl_Retour.TabIndex = 82
        Me.lbl_Retour.Text = "Licence MonoPoste ..."
        '
        'lbl_Message
        '
        Me.lbl_Message.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Message.Location = New System.Drawing.Point(10, 244)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(88, 55)
        Me.lbl_Message.TabIndex = 81
        Me.lbl_Message.Text = "Message :"
        '
        'lbl_Lib_Desc_P
        '
        Me.lbl_Lib_Desc_P.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Desc_P.Location = New System.Drawing.Point(4, 27)
        Me.lbl_Lib_Desc_P.Name = "lbl_Lib_Desc_P"
        Me.lbl_Lib_Desc_P.Size = New System.Drawing.Size(224, 18)
        Me.lbl_Lib_Desc_P.TabIndex = 6
        Me.lbl_Lib_Desc_P.Text = "Permanente :"
        Me.lbl_Lib_Desc_P.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbl_lib_Produit
        '
        Me.lbl_lib_Produit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_lib_Produit.Location = New System.Drawing.Point(14, 38)
        Me.lbl_lib_Produit.Name = "lbl_lib_Produit"
        Me.lbl_lib_Produit.Size = New System.Drawing.Size(118, 18)
        Me.lbl_lib_Produit.TabIndex = 83
        Me.lbl_lib_Produit.Text = "Produit :"
        '
        'lbl_Produit
        '
        Me.lbl_Produit.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Produit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Produit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Produit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Produit.Location = New System.Drawing.Point(102, 34)
        Me.lbl_Produit.Name = "lbl_Produit"
        Me.lbl_Produit.Size = New System.Drawing.Size(141, 22)
        Me.lbl_Produit.TabIndex = 84
        Me.lbl_Produit.Text = "4758"
        Me.lbl_Produit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Version
        '
        Me.lbl_Version.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Version.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Version.Location = New System.Drawing.Point(347, 34)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(129, 22)
        Me.lbl_Version.TabIndex = 86
        Me.lbl_Version.Text = "4758"
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Lib_Version
        '
        Me.lbl_Lib_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Version.Location = New System.Drawing.Point(273, 38)
        Me.lbl_Lib_Version.Name = "lbl_Lib_Version"
        Me.lbl_Lib_Version.Size = New System.Drawing.Size(118, 18)
        Me.lbl_Lib_Version.TabIndex = 85
        Me.lbl_Lib_Version.Text = "Version :"
        '
        'lbl_CRCE
        '
        Me.lbl_CRCE.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_CRCE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CRCE.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_CRCE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_CRCE.Location = New System.Drawing.Point(102, 62)
        Me.lbl_CRCE.Name = "lbl_CRCE"
        Me.lbl_CRCE.Size = New System.Drawing.Size(43, 22)
        Me.lbl_CRCE.TabIndex = 88
        Me.lbl_CRCE.Text = "4758"
        Me.lbl_CRCE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Lib_CRCE
        '
        Me.lbl_Lib_CRCE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_CRCE.Location = New System.Drawing.Point(14, 66)
        Me.lbl_Lib_CRCE.Name = "lbl_Lib_CRCE"
        Me.lbl_Lib_CRCE.Size = New System.Drawing.Size(118, 18)
        Me.lbl_Lib_CRCE.TabIndex = 87
        Me.lbl_Lib_CRCE.Text = "CRCE :"
        '
        'lbl_Desc_P
        '
        Me.lbl_Desc_P.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl_Desc_P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Desc_P.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Desc_P.Location = New System.Drawing.Point(92, 26)
        Me.lbl_Desc_P.Name = "lbl_Desc_P"
        Me.lbl_Desc_P.Size = New System.Drawing.Size(239, 22)
        Me.lbl_Desc_P.TabIndex = 89
        Me.lbl_Desc_P.Text = "Licence MonoPoste ..."
        Me.lbl_Desc_P.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Validite_P
        '
        Me.lbl_Validite_P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Validite_P.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Validite_P.Location = New System.Drawing.Point(337, 26)
        Me.lbl_Validite_P.Name = "lbl_Validite_P"
        Me.lbl_Validite_P.Size = New System.Drawing.Size(129, 22)
        Me.lbl_Validite_P.TabIndex = 90
        Me.lbl_Validite_P.Text = "Licence MonoPoste ..."
        Me.lbl_Validite_P.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Lib_Validite
        '
        Me.lbl_Lib_Validite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Validite.Location = New System.Drawing.Point(339, 8)
        Me.lbl_Lib_Validite.Name = "lbl_Lib_Validite"
        Me.lbl_Lib_Validite.Size = New System.Drawing.Size(127, 18)
        Me.lbl_Lib_Validite.TabIndex = 91
        Me.lbl_Lib_Validite.Text = "Validité :"
        Me.lbl_Lib_Validite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Validite_T
        '
        Me.lbl_Validite_T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Validite_T.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Validite_T.Location = New System.Drawing.Point(337, 56)
        Me.lbl_Validite_T.Name = "lbl_Validite_T"
        Me.lbl_Validite_T.Size = New System.Drawing.Size(129, 22)
        Me.lbl_Validite_T.TabIndex = 94
        Me.lbl_Validite_T.Text = "Licence MonoPoste ..."
        Me.lbl_Validite_T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Desc_T
        '
        Me.lbl_Desc_T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Desc_T.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Desc_T.Location = New System.Drawing.Point(92, 56)
        Me.lbl_Desc_T.Name = "lbl_Desc_T"
        Me.lbl_Desc_T.Size = New System.Drawing.Size(239, 22)
        Me.lbl_Desc_T.TabIndex = 93
        Me.lbl_Desc_T.Text = "Licence MonoPoste ..."
        Me.lbl_Desc_T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Lib_Desc_T
        '
        Me.lbl_Lib_Desc_T.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Lib_Desc_T.Location = New System.Drawing.Point(4, 56)
        Me.lbl_Lib_Desc_T.Name = "lbl_Lib_Desc_T"
        Me.lbl_Lib_Desc_T.Size = New System.Drawing.Size(224, 18)
        Me.lbl_Lib_Desc_T.TabIndex = 92
        Me.lbl_Lib_Desc_T.Text = "Permanente :"
        Me.lbl_Lib_Desc_T.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btn_CA_Perm
        '
        Me.btn_CA_Perm.Image = CType(resources.GetObject("btn_CA_Perm.Image"), System.Drawing.Image)
        Me.btn_CA_Perm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CA_Perm.Location = New System.Drawing.Point(472, 22)
        Me.btn_CA_Perm.Name = "btn_CA_Perm"
        Me.btn_CA_Perm.Size = New System.Drawing.Size(26, 26)
        Me.btn_CA_Perm.TabIndex = 95
        '
        'btn_CA_Temp
        '
        Me.btn_CA_Temp.Image = CType(resources.GetObject("btn_CA_Temp.Image"), System.Drawing.Image)
        Me.btn_CA_Temp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CA_Temp.Location = New System.Drawing.Point(472, 54)
        Me.btn_CA_Temp.Name = "btn_CA_Temp"
        Me.btn_CA_Temp.Size = New System.Drawing.Size(26, 26)
        Me.btn_CA_Temp.TabIndex = 96
        '
        'btn_Licence
        '
        Me.btn_Licence.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Licence.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Licence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Licence.Location = New System.Drawing.Point(10, 308)
        Me.btn_Licence.Name = "btn_Licence"
        Me.btn_Licence.Size = New System.Drawing.Size(112, 24)
        Me.btn_Licence.TabIndex = 97
        Me.btn_Licence.Text = "Nouvelle Licence..."
        '
        'lbl_lib_CA
        '
        Me.lbl_lib_CA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_lib_CA.Location = New System.Drawing.Point(133, 8)
        Me.lbl_lib_CA.Name = "lbl_lib_CA"
        Me.lbl_lib_CA.Size = New System.Drawing.Size(160, 18)
        Me.lbl_lib_CA.TabIndex = 98
        Me.lbl_lib_CA.Text = "Validité :"
        Me.lbl_lib_CA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Desc_T)
        Me.GroupBox1.Controls.Add(Me.lbl_Desc_P)
        Me.GroupBox1.Controls.Add(Me.lbl_lib_CA)
        Me.GroupBox1.Controls.Add(Me.lbl_Lib_Desc_P)
        Me.GroupBox1.Controls.Add(Me.lbl_Validite_P)
        Me.GroupBox1.Controls.Add(Me.btn_CA_Temp)
        Me.GroupBox1.Controls.Add(Me.lbl_Lib_Validite)
        Me.GroupBox1.Controls.Add(Me.btn_CA_Perm)
        Me.GroupBox1.Controls.Add(Me.lbl_Lib_Desc_T)
        Me.GroupBox1.Controls.Add(Me.lbl_Validite_T)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 85)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        '
        'frmLicence
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(522, 342)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_Licence)
        Me.Controls.Add(Me.lbl_CRCE)
        Me.Controls.Add(Me.lbl_Lib_CRCE)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.lbl_Lib_Version)
        Me.Controls.Add(Me.lbl_Produit)
        Me.Controls.Add(Me.lbl_lib_Produit)
        Me.Controls.Add(Me.lbl_Retour)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.btn_CopierCP)
        Me.Controls.Add(Me.lbl_App)
        Me.Controls.Add(Me.lbl_cp4)
        Me.Controls.Add(Me.lbl_cp2)
        Me.Controls.Add(Me.lbl_cp0)
        Me.Controls.Add(Me.lbl_cp3)
        Me.Controls.Add(Me.lbl_cp1)
        Me.Controls.Add(Me.lbl_CP)
        Me.Controls.Add(Me.btn_Fermer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "xxx"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_CopierCP As System.Windows.Forms.Button
    Friend WithEvents lbl_App As System.Windows.Forms.Label
    Friend WithEvents lbl_cp4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp2 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp0 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp3 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CP As System.Windows.Forms.Label
    Friend WithEvents lbl_Retour As System.Windows.Forms.Label
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Desc_P As System.Windows.Forms.Label
    Friend WithEvents lbl_lib_Produit As System.Windows.Forms.Label
    Friend WithEvents lbl_Produit As System.Windows.Forms.Label
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_CRCE As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_CRCE As System.Windows.Forms.Label
    Friend WithEvents lbl_Desc_P As System.Windows.Forms.Label
    Friend WithEvents lbl_Validite_P As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Validite As System.Windows.Forms.Label
    Friend WithEvents lbl_Validite_T As System.Windows.Forms.Label
    Friend WithEvents lbl_Desc_T As System.Windows.Forms.Label
    Friend WithEvents lbl_Lib_Desc_T As System.Windows.Forms.Label
    Friend WithEvents btn_CA_Perm As System.Windows.Forms.Button
    Friend WithEvents btn_CA_Temp As System.Windows.Forms.Button
    Friend WithEvents btn_Licence As System.Windows.Forms.Button
    Friend WithEvents lbl_lib_CA As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
