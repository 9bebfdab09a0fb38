<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminMetaSaisie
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
        Me.cbo_Type_champ = New CalreVo.Controls.VSComboBox
        Me.txt_lib_champ = New CalreVo.Controls.VSTextBox
        Me.txt_num_champ = New CalreVo.Controls.VSTextBox
        Me.chk_Actif = New CalreVo.Controls.VSCheckBox
        Me.cbo_Meta_list = New CalreVo.Controls.VSComboBox
        Me.txt_ecran_num_colonne = New CalreVo.Controls.VSTextBox
        Me.txt_ecran_num_ligne = New CalreVo.Controls.VSTextBox
        Me.txt_nb_decimale = New CalreVo.Controls.VSTextBox
        Me.txt_Table = New CalreVo.Controls.VSTextBox
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(368, 152)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 9
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'cbo_Type_champ
        '
        Me.cbo_Type_champ.BoxWidth = 164
        Me.cbo_Type_champ.ImageList = Nothing
        Me.cbo_Type_champ.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Type_champ.LabelText = "Type de champ"
        Me.cbo_Type_champ.LbtnButtonEnabled = False
        Me.cbo_Type_champ.Location = New System.Drawing.Point(16, 104)
        Me.cbo_Type_champ.Name = "cbo_Type_champ"
        Me.cbo_Type_champ.RbtnButtonEnabled = False
        Me.cbo_Type_champ.Size = New System.Drawing.Size(304, 21)
        Me.cbo_Type_champ.TabIndex = 4
        '
        'txt_lib_champ
        '
        Me.txt_lib_champ.Autoscaling = True
        Me.txt_lib_champ.BoxWidth = 164
        Me.txt_lib_champ.Location = New System.Drawing.Point(16, 80)
        Me.txt_lib_champ.MinValue = -2147483648
        Me.txt_lib_champ.Name = "txt_lib_champ"
        Me.txt_lib_champ.Size = New System.Drawing.Size(304, 20)
        Me.txt_lib_champ.TabIndex = 3
        '
        'txt_num_champ
        '
        Me.txt_num_champ.Autoscaling = True
        Me.txt_num_champ.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_num_champ.BoxWidth = 164
        Me.txt_num_champ.LabelText = "Numéro du  champ"
        Me.txt_num_champ.Location = New System.Drawing.Point(16, 32)
        Me.txt_num_champ.MinValue = -2147483648
        Me.txt_num_champ.Name = "txt_num_champ"
        Me.txt_num_champ.ReadOnly = True
        Me.txt_num_champ.Size = New System.Drawing.Size(304, 20)
        Me.txt_num_champ.TabIndex = 1
        '
        'chk_Actif
        '
        Me.chk_Actif.ImageList = Nothing
        Me.chk_Actif.LabelText = "Champ actif"
        Me.chk_Actif.Location = New System.Drawing.Point(16, 56)
        Me.chk_Actif.Name = "chk_Actif"
        Me.chk_Actif.RbtnButtonEnabled = False
        Me.chk_Actif.Size = New System.Drawing.Size(184, 16)
        Me.chk_Actif.TabIndex = 2
        '
        'cbo_Meta_list
        '
        Me.cbo_Meta_list.BoxWidth = 164
        Me.cbo_Meta_list.ImageList = Nothing
        Me.cbo_Meta_list.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Meta_list.LabelText = "Liste associée"
        Me.cbo_Meta_list.LbtnButtonEnabled = False
        Me.cbo_Meta_list.Location = New System.Drawing.Point(16, 128)
        Me.cbo_Meta_list.Name = "cbo_Meta_list"
        Me.cbo_Meta_list.RbtnButtonEnabled = False
        Me.cbo_Meta_list.Size = New System.Drawing.Size(304, 21)
        Me.cbo_Meta_list.TabIndex = 6
        '
        'txt_ecran_num_colonne
        '
        Me.txt_ecran_num_colonne.Autoscaling = True
        Me.txt_ecran_num_colonne.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_ecran_num_colonne.BoxWidth = 84
        Me.txt_ecran_num_colonne.LabelText = "Colonne à l'écran"
        Me.txt_ecran_num_colonne.Location = New System.Drawing.Point(328, 32)
        Me.txt_ecran_num_colonne.MinValue = -2147483648
        Me.txt_ecran_num_colonne.Name = "txt_ecran_num_colonne"
        Me.txt_ecran_num_colonne.ReadOnly = True
        Me.txt_ecran_num_colonne.Size = New System.Drawing.Size(194, 20)
        Me.txt_ecran_num_colonne.TabIndex = 7
        '
        'txt_ecran_num_ligne
        '
        Me.txt_ecran_num_ligne.Autoscaling = True
        Me.txt_ecran_num_ligne.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_ecran_num_ligne.BoxWidth = 84
        Me.txt_ecran_num_ligne.LabelText = "Ligne à l'écran"
        Me.txt_ecran_num_ligne.Location = New System.Drawing.Point(328, 56)
        Me.txt_ecran_num_ligne.MinValue = -2147483648
        Me.txt_ecran_num_ligne.Name = "txt_ecran_num_ligne"
        Me.txt_ecran_num_ligne.ReadOnly = True
        Me.txt_ecran_num_ligne.Size = New System.Drawing.Size(194, 20)
        Me.txt_ecran_num_ligne.TabIndex = 8
        '
        'txt_nb_decimale
        '
        Me.txt_nb_decimale.Autoscaling = True
        Me.txt_nb_decimale.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_nb_decimale.BoxWidth = 164
        Me.txt_nb_decimale.LabelText = "Nombre de décimales"
        Me.txt_nb_decimale.Location = New System.Drawing.Point(16, 128)
        Me.txt_nb_decimale.MaxValue = 10
        Me.txt_nb_decimale.Name = "txt_nb_decimale"
        Me.txt_nb_decimale.Size = New System.Drawing.Size(304, 20)
        Me.txt_nb_decimale.TabIndex = 5
        Me.txt_nb_decimale.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_Table
        '
        Me.txt_Table.Autoscaling = True
        Me.txt_Table.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_Table.BoxWidth = 164
        Me.txt_Table.LabelText = "Table"
        Me.txt_Table.Location = New System.Drawing.Point(16, 8)
        Me.txt_Table.MinValue = -2147483648
        Me.txt_Table.Name = "txt_Table"
        Me.txt_Table.ReadOnly = True
        Me.txt_Table.Size = New System.Drawing.Size(304, 20)
        Me.txt_Table.TabIndex = 0
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Annuler.Location = New System.Drawing.Point(448, 152)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 10
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'frmAdminMetaSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cornsilk
        Me.ClientSize = New System.Drawing.Size(538, 184)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_nb_decimale)
        Me.Controls.Add(Me.chk_Actif)
        Me.Controls.Add(Me.txt_Table)
        Me.Controls.Add(Me.cbo_Type_champ)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_lib_champ)
        Me.Controls.Add(Me.txt_num_champ)
        Me.Controls.Add(Me.cbo_Meta_list)
        Me.Controls.Add(Me.txt_ecran_num_colonne)
        Me.Controls.Add(Me.txt_ecran_num_ligne)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminMetaSaisie"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents txt_num_champ As CalreVo.Controls.VSTextBox
    Friend WithEvents cbo_Type_champ As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_Actif As CalreVo.Controls.VSCheckBox
    Friend WithEvents cbo_Meta_list As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_ecran_num_colonne As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_ecran_num_ligne As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_lib_champ As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_nb_decimale As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Table As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button

End Class
