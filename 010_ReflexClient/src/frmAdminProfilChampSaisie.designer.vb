<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminProfilChampSaisie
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminProfilChampSaisie))
        Me.cbo_Table = New CalreVo.Controls.VSComboBox
        Me.cbo_Type = New CalreVo.Controls.VSComboBox
        Me.cbo_Champ = New CalreVo.Controls.VSComboBox
        Me.grpAutorisation = New System.Windows.Forms.GroupBox
        Me.rdo_Invisibilite = New System.Windows.Forms.RadioButton
        Me.rdo_Visualisation = New System.Windows.Forms.RadioButton
        Me.rdo_Modification = New System.Windows.Forms.RadioButton
        Me.btn_Valider = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.grpAutorisation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbo_Table
        '
        Me.cbo_Table.BoxWidth = 200
        Me.cbo_Table.ImageList = Nothing
        Me.cbo_Table.Item0ForeColor = System.Drawing.Color.Black
        Me.cbo_Table.LabelText = "Table"
        Me.cbo_Table.Location = New System.Drawing.Point(12, 12)
        Me.cbo_Table.Name = "cbo_Table"
        Me.cbo_Table.Size = New System.Drawing.Size(386, 23)
        Me.cbo_Table.TabIndex = 0
        '
        'cbo_Type
        '
        Me.cbo_Type.BoxWidth = 200
        Me.cbo_Type.ImageList = Nothing
        Me.cbo_Type.Item0ForeColor = System.Drawing.Color.Black
        Me.cbo_Type.LabelText = "Type"
        Me.cbo_Type.Location = New System.Drawing.Point(13, 71)
        Me.cbo_Type.Name = "cbo_Type"
        Me.cbo_Type.Size = New System.Drawing.Size(385, 23)
        Me.cbo_Type.TabIndex = 2
        '
        'cbo_Champ
        '
        Me.cbo_Champ.BoxWidth = 200
        Me.cbo_Champ.ImageList = Nothing
        Me.cbo_Champ.Item0ForeColor = System.Drawing.Color.Black
        Me.cbo_Champ.LabelText = "Champ"
        Me.cbo_Champ.Location = New System.Drawing.Point(13, 41)
        Me.cbo_Champ.Name = "cbo_Champ"
        Me.cbo_Champ.Size = New System.Drawing.Size(385, 24)
        Me.cbo_Champ.TabIndex = 1
        '
        'grpAutorisation
        '
        Me.grpAutorisation.Controls.Add(Me.rdo_Invisibilite)
        Me.grpAutorisation.Controls.Add(Me.rdo_Visualisation)
        Me.grpAutorisation.Controls.Add(Me.rdo_Modification)
        Me.grpAutorisation.Location = New System.Drawing.Point(9, 113)
        Me.grpAutorisation.Name = "grpAutorisation"
        Me.grpAutorisation.Size = New System.Drawing.Size(389, 90)
        Me.grpAutorisation.TabIndex = 3
        Me.grpAutorisation.TabStop = False
        Me.grpAutorisation.Text = "Autorisation"
        '
        'rdo_Invisibilite
        '
        Me.rdo_Invisibilite.AutoSize = True
        Me.rdo_Invisibilite.Location = New System.Drawing.Point(6, 65)
        Me.rdo_Invisibilite.Name = "rdo_Invisibilite"
        Me.rdo_Invisibilite.Size = New System.Drawing.Size(63, 17)
        Me.rdo_Invisibilite.TabIndex = 2
        Me.rdo_Invisibilite.Text = "Invisible"
        Me.rdo_Invisibilite.UseVisualStyleBackColor = True
        '
        'rdo_Visualisation
        '
        Me.rdo_Visualisation.AutoSize = True
        Me.rdo_Visualisation.Location = New System.Drawing.Point(6, 42)
        Me.rdo_Visualisation.Name = "rdo_Visualisation"
        Me.rdo_Visualisation.Size = New System.Drawing.Size(149, 17)
        Me.rdo_Visualisation.TabIndex = 1
        Me.rdo_Visualisation.Text = "En consultation seulement"
        Me.rdo_Visualisation.UseVisualStyleBackColor = True
        '
        'rdo_Modification
        '
        Me.rdo_Modification.AutoSize = True
        Me.rdo_Modification.Checked = True
        Me.rdo_Modification.Location = New System.Drawing.Point(6, 19)
        Me.rdo_Modification.Name = "rdo_Modification"
        Me.rdo_Modification.Size = New System.Drawing.Size(128, 17)
        Me.rdo_Modification.TabIndex = 0
        Me.rdo_Modification.TabStop = True
        Me.rdo_Modification.Text = "Modification autorisée"
        Me.rdo_Modification.UseVisualStyleBackColor = True
        '
        'btn_Valider
        '
        Me.btn_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Valider.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Valider.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Valider.Location = New System.Drawing.Point(232, 211)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 4
        Me.btn_Valider.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(323, 211)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 5
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmAdminProfilChampSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 242)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.grpAutorisation)
        Me.Controls.Add(Me.cbo_Champ)
        Me.Controls.Add(Me.cbo_Type)
        Me.Controls.Add(Me.cbo_Table)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdminProfilChampSaisie"
        Me.Text = "frmAdminProfilChampSaisie"
        Me.grpAutorisation.ResumeLayout(False)
        Me.grpAutorisation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbo_Table As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Type As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Champ As CalreVo.Controls.VSComboBox
    Friend WithEvents grpAutorisation As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Invisibilite As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Visualisation As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Modification As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Valider As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
