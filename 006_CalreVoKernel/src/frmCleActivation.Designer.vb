<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleActivation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCleActivation))
        Me.lbl_Partie_2 = New System.Windows.Forms.Label
        Me.txt_ca2_5 = New System.Windows.Forms.TextBox
        Me.txt_ca2_8 = New System.Windows.Forms.TextBox
        Me.txt_ca2_7 = New System.Windows.Forms.TextBox
        Me.txt_ca2_L = New System.Windows.Forms.TextBox
        Me.txt_ca2_6 = New System.Windows.Forms.TextBox
        Me.txt_ca2_4 = New System.Windows.Forms.TextBox
        Me.txt_ca2_3 = New System.Windows.Forms.TextBox
        Me.txt_ca2_2 = New System.Windows.Forms.TextBox
        Me.txt_ca2_1 = New System.Windows.Forms.TextBox
        Me.btn_CollerCA2 = New System.Windows.Forms.Button
        Me.txt_ca2_0 = New System.Windows.Forms.TextBox
        Me.lbl_Partie_1 = New System.Windows.Forms.Label
        Me.btn_Supprimer = New System.Windows.Forms.Button
        Me.txt_ca1_5 = New System.Windows.Forms.TextBox
        Me.txt_Desc = New System.Windows.Forms.TextBox
        Me.txt_ca1_8 = New System.Windows.Forms.TextBox
        Me.lbl_Desc = New System.Windows.Forms.Label
        Me.txt_ca1_7 = New System.Windows.Forms.TextBox
        Me.lbl_CA = New System.Windows.Forms.Label
        Me.txt_ca1_L = New System.Windows.Forms.TextBox
        Me.txt_ca1_6 = New System.Windows.Forms.TextBox
        Me.txt_ca1_4 = New System.Windows.Forms.TextBox
        Me.lbl_Retour = New System.Windows.Forms.Label
        Me.txt_ca1_3 = New System.Windows.Forms.TextBox
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.txt_ca1_2 = New System.Windows.Forms.TextBox
        Me.btn_CopierCP = New System.Windows.Forms.Button
        Me.txt_ca1_1 = New System.Windows.Forms.TextBox
        Me.lbl_App = New System.Windows.Forms.Label
        Me.btn_CollerCA1 = New System.Windows.Forms.Button
        Me.lbl_cp4 = New System.Windows.Forms.Label
        Me.txt_ca1_0 = New System.Windows.Forms.TextBox
        Me.lbl_cp2 = New System.Windows.Forms.Label
        Me.lbl_cp0 = New System.Windows.Forms.Label
        Me.lbl_cp3 = New System.Windows.Forms.Label
        Me.lbl_cp1 = New System.Windows.Forms.Label
        Me.lbl_CP = New System.Windows.Forms.Label
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Partie_2
        '
        Me.lbl_Partie_2.AutoSize = True
        Me.lbl_Partie_2.Location = New System.Drawing.Point(231, 143)
        Me.lbl_Partie_2.Name = "lbl_Partie_2"
        Me.lbl_Partie_2.Size = New System.Drawing.Size(29, 13)
        Me.lbl_Partie_2.TabIndex = 135
        Me.lbl_Partie_2.Text = "lbl_2"
        '
        'txt_ca2_5
        '
        Me.txt_ca2_5.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_5.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_5.Location = New System.Drawing.Point(283, 163)
        Me.txt_ca2_5.Name = "txt_ca2_5"
        Me.txt_ca2_5.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_5.TabIndex = 115
        '
        'txt_ca2_8
        '
        Me.txt_ca2_8.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_8.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_8.Location = New System.Drawing.Point(430, 163)
        Me.txt_ca2_8.Name = "txt_ca2_8"
        Me.txt_ca2_8.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_8.TabIndex = 118
        '
        'txt_ca2_7
        '
        Me.txt_ca2_7.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_7.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_7.Location = New System.Drawing.Point(381, 163)
        Me.txt_ca2_7.Name = "txt_ca2_7"
        Me.txt_ca2_7.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_7.TabIndex = 117
        '
        'txt_ca2_L
        '
        Me.txt_ca2_L.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_L.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_L.Location = New System.Drawing.Point(15, 163)
        Me.txt_ca2_L.Name = "txt_ca2_L"
        Me.txt_ca2_L.Size = New System.Drawing.Size(16, 22)
        Me.txt_ca2_L.TabIndex = 109
        '
        'txt_ca2_6
        '
        Me.txt_ca2_6.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_6.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_6.Location = New System.Drawing.Point(332, 163)
        Me.txt_ca2_6.Name = "txt_ca2_6"
        Me.txt_ca2_6.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_6.TabIndex = 116
        '
        'txt_ca2_4
        '
        Me.txt_ca2_4.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_4.Location = New System.Drawing.Point(234, 163)
        Me.txt_ca2_4.Name = "txt_ca2_4"
        Me.txt_ca2_4.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_4.TabIndex = 114
        '
        'txt_ca2_3
        '
        Me.txt_ca2_3.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_3.Location = New System.Drawing.Point(185, 163)
        Me.txt_ca2_3.Name = "txt_ca2_3"
        Me.txt_ca2_3.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_3.TabIndex = 113
        '
        'txt_ca2_2
        '
        Me.txt_ca2_2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_2.Location = New System.Drawing.Point(136, 163)
        Me.txt_ca2_2.Name = "txt_ca2_2"
        Me.txt_ca2_2.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_2.TabIndex = 112
        '
        'txt_ca2_1
        '
        Me.txt_ca2_1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_1.Location = New System.Drawing.Point(87, 163)
        Me.txt_ca2_1.Name = "txt_ca2_1"
        Me.txt_ca2_1.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_1.TabIndex = 111
        '
        'btn_CollerCA2
        '
        Me.btn_CollerCA2.Image = CType(resources.GetObject("btn_CollerCA2.Image"), System.Drawing.Image)
        Me.btn_CollerCA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CollerCA2.Location = New System.Drawing.Point(479, 160)
        Me.btn_CollerCA2.Name = "btn_CollerCA2"
        Me.btn_CollerCA2.Size = New System.Drawing.Size(26, 26)
        Me.btn_CollerCA2.TabIndex = 119
        '
        'txt_ca2_0
        '
        Me.txt_ca2_0.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca2_0.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca2_0.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca2_0.Location = New System.Drawing.Point(37, 163)
        Me.txt_ca2_0.Name = "txt_ca2_0"
        Me.txt_ca2_0.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca2_0.TabIndex = 110
        '
        'lbl_Partie_1
        '
        Me.lbl_Partie_1.AutoSize = True
        Me.lbl_Partie_1.Location = New System.Drawing.Point(231, 92)
        Me.lbl_Partie_1.Name = "lbl_Partie_1"
        Me.lbl_Partie_1.Size = New System.Drawing.Size(29, 13)
        Me.lbl_Partie_1.TabIndex = 134
        Me.lbl_Partie_1.Text = "lbl_1"
        '
        'btn_Supprimer
        '
        Me.btn_Supprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Supprimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Supprimer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Supprimer.Location = New System.Drawing.Point(10, 333)
        Me.btn_Supprimer.Name = "btn_Supprimer"
        Me.btn_Supprimer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Supprimer.TabIndex = 121
        Me.btn_Supprimer.Text = "Supprimer"
        '
        'txt_ca1_5
        '
        Me.txt_ca1_5.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_5.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_5.Location = New System.Drawing.Point(283, 112)
        Me.txt_ca1_5.Name = "txt_ca1_5"
        Me.txt_ca1_5.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_5.TabIndex = 103
        '
        'txt_Desc
        '
        Me.txt_Desc.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Desc.Location = New System.Drawing.Point(136, 213)
        Me.txt_Desc.Name = "txt_Desc"
        Me.txt_Desc.Size = New System.Drawing.Size(369, 20)
        Me.txt_Desc.TabIndex = 120
        '
        'txt_ca1_8
        '
        Me.txt_ca1_8.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_8.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_8.Location = New System.Drawing.Point(430, 112)
        Me.txt_ca1_8.Name = "txt_ca1_8"
        Me.txt_ca1_8.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_8.TabIndex = 107
        '
        'lbl_Desc
        '
        Me.lbl_Desc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Desc.Location = New System.Drawing.Point(14, 212)
        Me.lbl_Desc.Name = "lbl_Desc"
        Me.lbl_Desc.Size = New System.Drawing.Size(224, 18)
        Me.lbl_Desc.TabIndex = 104
        Me.lbl_Desc.Text = "Description :"
        Me.lbl_Desc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txt_ca1_7
        '
        Me.txt_ca1_7.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_7.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_7.Location = New System.Drawing.Point(381, 112)
        Me.txt_ca1_7.Name = "txt_ca1_7"
        Me.txt_ca1_7.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_7.TabIndex = 106
        '
        'lbl_CA
        '
        Me.lbl_CA.AutoSize = True
        Me.lbl_CA.Location = New System.Drawing.Point(14, 92)
        Me.lbl_CA.Name = "lbl_CA"
        Me.lbl_CA.Size = New System.Drawing.Size(37, 13)
        Me.lbl_CA.TabIndex = 102
        Me.lbl_CA.Text = "lbl_CA"
        '
        'txt_ca1_L
        '
        Me.txt_ca1_L.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_L.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_L.Location = New System.Drawing.Point(15, 112)
        Me.txt_ca1_L.Name = "txt_ca1_L"
        Me.txt_ca1_L.Size = New System.Drawing.Size(16, 22)
        Me.txt_ca1_L.TabIndex = 96
        '
        'txt_ca1_6
        '
        Me.txt_ca1_6.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_6.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_6.Location = New System.Drawing.Point(332, 112)
        Me.txt_ca1_6.Name = "txt_ca1_6"
        Me.txt_ca1_6.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_6.TabIndex = 105
        '
        'txt_ca1_4
        '
        Me.txt_ca1_4.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_4.Location = New System.Drawing.Point(234, 112)
        Me.txt_ca1_4.Name = "txt_ca1_4"
        Me.txt_ca1_4.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_4.TabIndex = 101
        '
        'lbl_Retour
        '
        Me.lbl_Retour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Retour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Retour.Location = New System.Drawing.Point(136, 259)
        Me.lbl_Retour.Name = "lbl_Retour"
        Me.lbl_Retour.Size = New System.Drawing.Size(369, 56)
        Me.lbl_Retour.TabIndex = 133
        Me.lbl_Retour.Text = "Licence MonoPoste ..."
        '
        'txt_ca1_3
        '
        Me.txt_ca1_3.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_3.Location = New System.Drawing.Point(185, 112)
        Me.txt_ca1_3.Name = "txt_ca1_3"
        Me.txt_ca1_3.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_3.TabIndex = 100
        '
        'lbl_Message
        '
        Me.lbl_Message.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Message.Location = New System.Drawing.Point(15, 260)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(88, 16)
        Me.lbl_Message.TabIndex = 132
        Me.lbl_Message.Text = "Message :"
        '
        'txt_ca1_2
        '
        Me.txt_ca1_2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_2.Location = New System.Drawing.Point(136, 112)
        Me.txt_ca1_2.Name = "txt_ca1_2"
        Me.txt_ca1_2.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_2.TabIndex = 99
        '
        'btn_CopierCP
        '
        Me.btn_CopierCP.Image = CType(resources.GetObject("btn_CopierCP.Image"), System.Drawing.Image)
        Me.btn_CopierCP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CopierCP.Location = New System.Drawing.Point(479, 43)
        Me.btn_CopierCP.Name = "btn_CopierCP"
        Me.btn_CopierCP.Size = New System.Drawing.Size(26, 26)
        Me.btn_CopierCP.TabIndex = 124
        '
        'txt_ca1_1
        '
        Me.txt_ca1_1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_1.Location = New System.Drawing.Point(87, 112)
        Me.txt_ca1_1.Name = "txt_ca1_1"
        Me.txt_ca1_1.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_1.TabIndex = 98
        '
        'lbl_App
        '
        Me.lbl_App.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl_App.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl_App.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_App.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_App.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_App.Location = New System.Drawing.Point(7, 8)
        Me.lbl_App.Name = "lbl_App"
        Me.lbl_App.Size = New System.Drawing.Size(505, 16)
        Me.lbl_App.TabIndex = 125
        Me.lbl_App.Text = "PrivaNor"
        Me.lbl_App.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_CollerCA1
        '
        Me.btn_CollerCA1.Image = CType(resources.GetObject("btn_CollerCA1.Image"), System.Drawing.Image)
        Me.btn_CollerCA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_CollerCA1.Location = New System.Drawing.Point(479, 109)
        Me.btn_CollerCA1.Name = "btn_CollerCA1"
        Me.btn_CollerCA1.Size = New System.Drawing.Size(26, 26)
        Me.btn_CollerCA1.TabIndex = 108
        '
        'lbl_cp4
        '
        Me.lbl_cp4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp4.Location = New System.Drawing.Point(332, 46)
        Me.lbl_cp4.Name = "lbl_cp4"
        Me.lbl_cp4.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp4.TabIndex = 131
        Me.lbl_cp4.Text = "4758"
        Me.lbl_cp4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_ca1_0
        '
        Me.txt_ca1_0.BackColor = System.Drawing.SystemColors.Window
        Me.txt_ca1_0.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ca1_0.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txt_ca1_0.Location = New System.Drawing.Point(37, 112)
        Me.txt_ca1_0.Name = "txt_ca1_0"
        Me.txt_ca1_0.Size = New System.Drawing.Size(43, 22)
        Me.txt_ca1_0.TabIndex = 97
        '
        'lbl_cp2
        '
        Me.lbl_cp2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp2.Location = New System.Drawing.Point(234, 46)
        Me.lbl_cp2.Name = "lbl_cp2"
        Me.lbl_cp2.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp2.TabIndex = 129
        Me.lbl_cp2.Text = "4758"
        Me.lbl_cp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp0
        '
        Me.lbl_cp0.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp0.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp0.Location = New System.Drawing.Point(136, 46)
        Me.lbl_cp0.Name = "lbl_cp0"
        Me.lbl_cp0.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp0.TabIndex = 127
        Me.lbl_cp0.Text = "4758"
        Me.lbl_cp0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp3
        '
        Me.lbl_cp3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp3.Location = New System.Drawing.Point(283, 46)
        Me.lbl_cp3.Name = "lbl_cp3"
        Me.lbl_cp3.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp3.TabIndex = 130
        Me.lbl_cp3.Text = "4758"
        Me.lbl_cp3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_cp1
        '
        Me.lbl_cp1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_cp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_cp1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.lbl_cp1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_cp1.Location = New System.Drawing.Point(185, 46)
        Me.lbl_cp1.Name = "lbl_cp1"
        Me.lbl_cp1.Size = New System.Drawing.Size(43, 22)
        Me.lbl_cp1.TabIndex = 128
        Me.lbl_cp1.Text = "4758"
        Me.lbl_cp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_CP
        '
        Me.lbl_CP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_CP.Location = New System.Drawing.Point(14, 50)
        Me.lbl_CP.Name = "lbl_CP"
        Me.lbl_CP.Size = New System.Drawing.Size(118, 18)
        Me.lbl_CP.TabIndex = 126
        Me.lbl_CP.Text = "Clé Poste :"
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(400, 333)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Fermer.TabIndex = 123
        Me.btn_Fermer.Text = "Fermer"
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(263, 333)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(112, 24)
        Me.btn_OK.TabIndex = 122
        Me.btn_OK.Text = "Enregistrer"
        '
        'frmCleActivation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 368)
        Me.Controls.Add(Me.lbl_Partie_2)
        Me.Controls.Add(Me.txt_ca2_5)
        Me.Controls.Add(Me.txt_ca2_8)
        Me.Controls.Add(Me.txt_ca2_7)
        Me.Controls.Add(Me.txt_ca2_L)
        Me.Controls.Add(Me.txt_ca2_6)
        Me.Controls.Add(Me.txt_ca2_4)
        Me.Controls.Add(Me.txt_ca2_3)
        Me.Controls.Add(Me.txt_ca2_2)
        Me.Controls.Add(Me.txt_ca2_1)
        Me.Controls.Add(Me.btn_CollerCA2)
        Me.Controls.Add(Me.txt_ca2_0)
        Me.Controls.Add(Me.lbl_Partie_1)
        Me.Controls.Add(Me.btn_Supprimer)
        Me.Controls.Add(Me.txt_ca1_5)
        Me.Controls.Add(Me.txt_Desc)
        Me.Controls.Add(Me.txt_ca1_8)
        Me.Controls.Add(Me.lbl_Desc)
        Me.Controls.Add(Me.txt_ca1_7)
        Me.Controls.Add(Me.lbl_CA)
        Me.Controls.Add(Me.txt_ca1_L)
        Me.Controls.Add(Me.txt_ca1_6)
        Me.Controls.Add(Me.txt_ca1_4)
        Me.Controls.Add(Me.lbl_Retour)
        Me.Controls.Add(Me.txt_ca1_3)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.txt_ca1_2)
        Me.Controls.Add(Me.btn_CopierCP)
        Me.Controls.Add(Me.txt_ca1_1)
        Me.Controls.Add(Me.lbl_App)
        Me.Controls.Add(Me.btn_CollerCA1)
        Me.Controls.Add(Me.lbl_cp4)
        Me.Controls.Add(Me.txt_ca1_0)
        Me.Controls.Add(Me.lbl_cp2)
        Me.Controls.Add(Me.lbl_cp0)
        Me.Controls.Add(Me.lbl_cp3)
        Me.Controls.Add(Me.lbl_cp1)
        Me.Controls.Add(Me.lbl_CP)
        Me.Controls.Add(Me.btn_Fermer)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCleActivation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCleActivation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Partie_2 As System.Windows.Forms.Label
    Friend WithEvents txt_ca2_5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_8 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_7 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_L As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca2_1 As System.Windows.Forms.TextBox
    Friend WithEvents btn_CollerCA2 As System.Windows.Forms.Button
    Friend WithEvents txt_ca2_0 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Partie_1 As System.Windows.Forms.Label
    Friend WithEvents btn_Supprimer As System.Windows.Forms.Button
    Friend WithEvents txt_ca1_5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Desc As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca1_8 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Desc As System.Windows.Forms.Label
    Friend WithEvents txt_ca1_7 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_CA As System.Windows.Forms.Label
    Friend WithEvents txt_ca1_L As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca1_6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ca1_4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Retour As System.Windows.Forms.Label
    Friend WithEvents txt_ca1_3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents txt_ca1_2 As System.Windows.Forms.TextBox
    Friend WithEvents btn_CopierCP As System.Windows.Forms.Button
    Friend WithEvents txt_ca1_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_App As System.Windows.Forms.Label
    Friend WithEvents btn_CollerCA1 As System.Windows.Forms.Button
    Friend WithEvents lbl_cp4 As System.Windows.Forms.Label
    Friend WithEvents txt_ca1_0 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cp2 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp0 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp3 As System.Windows.Forms.Label
    Friend WithEvents lbl_cp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CP As System.Windows.Forms.Label
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
