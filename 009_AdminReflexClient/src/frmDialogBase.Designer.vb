<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogBase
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
        Me.txt_Nom_base = New CalreVo.Controls.VSTextBox
        Me.txt_Nom_machine = New CalreVo.Controls.VSTextBox
        Me.txt_Id_session_sync = New CalreVo.Controls.VSTextBox
        Me.txt_Nom_proprietaire = New CalreVo.Controls.VSTextBox
        Me.chk_Actif = New CalreVo.Controls.VSCheckBox
        Me.dat_date_session_sync = New CalreVo.Controls.VSDateTimeBox
        Me.chk_Sync_a_distance = New CalreVo.Controls.VSCheckBox
        Me.btn_Annuler = New System.Windows.Forms.Button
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
        Me.btn_OK.Location = New System.Drawing.Point(232, 240)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'txt_Nom_base
        '
        Me.txt_Nom_base.Autoscaling = True
        Me.txt_Nom_base.BoxWidth = CType(140, Short)
        Me.txt_Nom_base.LabelText = "Nom de la base"
        Me.txt_Nom_base.Location = New System.Drawing.Point(8, 72)
        Me.txt_Nom_base.MinValue = Integer.MinValue
        Me.txt_Nom_base.Name = "txt_Nom_base"
        Me.txt_Nom_base.ReadOnly = True
        Me.txt_Nom_base.Size = New System.Drawing.Size(376, 20)
        Me.txt_Nom_base.TabIndex = 2
        '
        'txt_Nom_machine
        '
        Me.txt_Nom_machine.Autoscaling = True
        Me.txt_Nom_machine.BoxWidth = CType(140, Short)
        Me.txt_Nom_machine.LabelText = "Nom de la machine"
        Me.txt_Nom_machine.Location = New System.Drawing.Point(8, 8)
        Me.txt_Nom_machine.MinValue = Integer.MinValue
        Me.txt_Nom_machine.Name = "txt_Nom_machine"
        Me.txt_Nom_machine.Size = New System.Drawing.Size(376, 20)
        Me.txt_Nom_machine.TabIndex = 0
        '
        'txt_Id_session_sync
        '
        Me.txt_Id_session_sync.Autoscaling = True
        Me.txt_Id_session_sync.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_Id_session_sync.BoxWidth = CType(140, Short)
        Me.txt_Id_session_sync.LabelText = "Id dernière session"
        Me.txt_Id_session_sync.Location = New System.Drawing.Point(8, 168)
        Me.txt_Id_session_sync.MinValue = Integer.MinValue
        Me.txt_Id_session_sync.Name = "txt_Id_session_sync"
        Me.txt_Id_session_sync.ReadOnly = True
        Me.txt_Id_session_sync.Size = New System.Drawing.Size(376, 20)
        Me.txt_Id_session_sync.TabIndex = 5
        '
        'txt_Nom_proprietaire
        '
        Me.txt_Nom_proprietaire.Autoscaling = True
        Me.txt_Nom_proprietaire.BoxWidth = CType(140, Short)
        Me.txt_Nom_proprietaire.LabelText = "Nom de l'utilisateur"
        Me.txt_Nom_proprietaire.Location = New System.Drawing.Point(8, 40)
        Me.txt_Nom_proprietaire.MinValue = Integer.MinValue
        Me.txt_Nom_proprietaire.Name = "txt_Nom_proprietaire"
        Me.txt_Nom_proprietaire.Size = New System.Drawing.Size(376, 20)
        Me.txt_Nom_proprietaire.TabIndex = 1
        '
        'chk_Actif
        '
        Me.chk_Actif.ImageList = Nothing
        Me.chk_Actif.LabelText = "Base active"
        Me.chk_Actif.Location = New System.Drawing.Point(8, 104)
        Me.chk_Actif.Name = "chk_Actif"
        Me.chk_Actif.RbtnButtonEnabled = False
        Me.chk_Actif.Size = New System.Drawing.Size(200, 16)
        Me.chk_Actif.TabIndex = 3
        '
        'dat_date_session_sync
        '
        Me.dat_date_session_sync.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_date_session_sync.LabelText = "Date dernière session"
        Me.dat_date_session_sync.Location = New System.Drawing.Point(8, 200)
        Me.dat_date_session_sync.Name = "dat_date_session_sync"
        Me.dat_date_session_sync.ReadOnly = True
        Me.dat_date_session_sync.Size = New System.Drawing.Size(374, 20)
        Me.dat_date_session_sync.TabIndex = 6
        '
        'chk_Sync_a_distance
        '
        Me.chk_Sync_a_distance.ImageList = Nothing
        Me.chk_Sync_a_distance.LabelText = "Base autorisée à se synchroniser"
        Me.chk_Sync_a_distance.Location = New System.Drawing.Point(8, 136)
        Me.chk_Sync_a_distance.Name = "chk_Sync_a_distance"
        Me.chk_Sync_a_distance.RbtnButtonEnabled = False
        Me.chk_Sync_a_distance.Size = New System.Drawing.Size(200, 16)
        Me.chk_Sync_a_distance.TabIndex = 4
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(312, 240)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 56
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(394, 272)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.chk_Sync_a_distance)
        Me.Controls.Add(Me.dat_date_session_sync)
        Me.Controls.Add(Me.chk_Actif)
        Me.Controls.Add(Me.txt_Nom_base)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_Nom_machine)
        Me.Controls.Add(Me.txt_Id_session_sync)
        Me.Controls.Add(Me.txt_Nom_proprietaire)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogBase"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Base"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents chk_Actif As CalreVo.Controls.VSCheckBox
    Friend WithEvents txt_Nom_base As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nom_machine As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Id_session_sync As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nom_proprietaire As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_date_session_sync As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents chk_Sync_a_distance As CalreVo.Controls.VSCheckBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
