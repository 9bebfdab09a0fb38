<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogSession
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
        Me.txt_Nom_base = New CalreVo.Controls.VSTextBox
        Me.txt_nom_machine = New CalreVo.Controls.VSTextBox
        Me.txt_Id_base = New CalreVo.Controls.VSTextBox
        Me.txt_type_session = New CalreVo.Controls.VSTextBox
        Me.chk_session_terminee = New CalreVo.Controls.VSCheckBox
        Me.dat_date_debut = New CalreVo.Controls.VSDateTimeBox
        Me.txt_Message = New CalreVo.Controls.VSTextBox
        Me.txt_nb_modifs_in = New CalreVo.Controls.VSTextBox
        Me.txt_nb_modifs_out = New CalreVo.Controls.VSTextBox
        Me.dat_date_fin = New CalreVo.Controls.VSDateTimeBox
        Me.txt_duree = New CalreVo.Controls.VSTextBox
        Me.txt_nb_erreurs = New CalreVo.Controls.VSTextBox
        Me.txt_message_erreur = New CalreVo.Controls.VSTextBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txt_Nom_base
        '
        Me.txt_Nom_base.Autoscaling = True
        Me.txt_Nom_base.BoxWidth = 140
        Me.txt_Nom_base.LabelText = "Nom de la base"
        Me.txt_Nom_base.Location = New System.Drawing.Point(8, 72)
        Me.txt_Nom_base.MinValue = -2147483648
        Me.txt_Nom_base.Name = "txt_Nom_base"
        Me.txt_Nom_base.ReadOnly = True
        Me.txt_Nom_base.Size = New System.Drawing.Size(296, 20)
        Me.txt_Nom_base.TabIndex = 2
        '
        'txt_nom_machine
        '
        Me.txt_nom_machine.Autoscaling = True
        Me.txt_nom_machine.BoxWidth = 140
        Me.txt_nom_machine.LabelText = "Nom de la machine"
        Me.txt_nom_machine.Location = New System.Drawing.Point(8, 40)
        Me.txt_nom_machine.MinValue = -2147483648
        Me.txt_nom_machine.Name = "txt_nom_machine"
        Me.txt_nom_machine.ReadOnly = True
        Me.txt_nom_machine.Size = New System.Drawing.Size(296, 20)
        Me.txt_nom_machine.TabIndex = 0
        '
        'txt_Id_base
        '
        Me.txt_Id_base.Autoscaling = True
        Me.txt_Id_base.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_Id_base.BoxWidth = 140
        Me.txt_Id_base.LabelText = "Id base"
        Me.txt_Id_base.Location = New System.Drawing.Point(8, 8)
        Me.txt_Id_base.MinValue = -2147483648
        Me.txt_Id_base.Name = "txt_Id_base"
        Me.txt_Id_base.ReadOnly = True
        Me.txt_Id_base.Size = New System.Drawing.Size(296, 20)
        Me.txt_Id_base.TabIndex = 4
        Me.txt_Id_base.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_type_session
        '
        Me.txt_type_session.Autoscaling = True
        Me.txt_type_session.BoxWidth = 140
        Me.txt_type_session.LabelText = "Type de la session"
        Me.txt_type_session.Location = New System.Drawing.Point(8, 104)
        Me.txt_type_session.MinValue = -2147483648
        Me.txt_type_session.Name = "txt_type_session"
        Me.txt_type_session.ReadOnly = True
        Me.txt_type_session.Size = New System.Drawing.Size(296, 20)
        Me.txt_type_session.TabIndex = 1
        '
        'chk_session_terminee
        '
        Me.chk_session_terminee.Enabled = False
        Me.chk_session_terminee.ImageList = Nothing
        Me.chk_session_terminee.LabelText = "Session terminée"
        Me.chk_session_terminee.Location = New System.Drawing.Point(320, 168)
        Me.chk_session_terminee.Name = "chk_session_terminee"
        Me.chk_session_terminee.RbtnButtonEnabled = False
        Me.chk_session_terminee.Size = New System.Drawing.Size(136, 16)
        Me.chk_session_terminee.TabIndex = 3
        '
        'dat_date_debut
        '
        Me.dat_date_debut.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DATETIME
        Me.dat_date_debut.LabelText = "Date début session"
        Me.dat_date_debut.Location = New System.Drawing.Point(320, 72)
        Me.dat_date_debut.Name = "dat_date_debut"
        Me.dat_date_debut.ReadOnly = True
        Me.dat_date_debut.Size = New System.Drawing.Size(296, 20)
        Me.dat_date_debut.TabIndex = 5
        '
        'txt_Message
        '
        Me.txt_Message.Autoscaling = True
        Me.txt_Message.BoxWidth = 140
        Me.txt_Message.LabelText = "Message"
        Me.txt_Message.Location = New System.Drawing.Point(8, 136)
        Me.txt_Message.MinValue = -2147483648
        Me.txt_Message.Name = "txt_Message"
        Me.txt_Message.ReadOnly = True
        Me.txt_Message.Size = New System.Drawing.Size(296, 20)
        Me.txt_Message.TabIndex = 1
        '
        'txt_nb_modifs_in
        '
        Me.txt_nb_modifs_in.Autoscaling = True
        Me.txt_nb_modifs_in.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_nb_modifs_in.BoxWidth = 140
        Me.txt_nb_modifs_in.LabelText = "Serveur --> Client"
        Me.txt_nb_modifs_in.Location = New System.Drawing.Point(320, 40)
        Me.txt_nb_modifs_in.MinValue = -2147483648
        Me.txt_nb_modifs_in.Name = "txt_nb_modifs_in"
        Me.txt_nb_modifs_in.ReadOnly = True
        Me.txt_nb_modifs_in.RightUnit = "Enreg."
        Me.txt_nb_modifs_in.Size = New System.Drawing.Size(296, 20)
        Me.txt_nb_modifs_in.TabIndex = 1
        Me.txt_nb_modifs_in.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_nb_modifs_out
        '
        Me.txt_nb_modifs_out.Autoscaling = True
        Me.txt_nb_modifs_out.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_nb_modifs_out.BoxWidth = 140
        Me.txt_nb_modifs_out.LabelText = "Client --> Serveur"
        Me.txt_nb_modifs_out.Location = New System.Drawing.Point(320, 8)
        Me.txt_nb_modifs_out.MinValue = -2147483648
        Me.txt_nb_modifs_out.Name = "txt_nb_modifs_out"
        Me.txt_nb_modifs_out.ReadOnly = True
        Me.txt_nb_modifs_out.RightUnit = "Enreg."
        Me.txt_nb_modifs_out.Size = New System.Drawing.Size(296, 20)
        Me.txt_nb_modifs_out.TabIndex = 1
        Me.txt_nb_modifs_out.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dat_date_fin
        '
        Me.dat_date_fin.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DATETIME
        Me.dat_date_fin.LabelText = "Date fin session"
        Me.dat_date_fin.Location = New System.Drawing.Point(320, 104)
        Me.dat_date_fin.Name = "dat_date_fin"
        Me.dat_date_fin.ReadOnly = True
        Me.dat_date_fin.Size = New System.Drawing.Size(296, 20)
        Me.dat_date_fin.TabIndex = 5
        '
        'txt_duree
        '
        Me.txt_duree.Autoscaling = True
        Me.txt_duree.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_duree.BoxWidth = 140
        Me.txt_duree.LabelText = "Durée"
        Me.txt_duree.Location = New System.Drawing.Point(320, 136)
        Me.txt_duree.MinValue = -2147483648
        Me.txt_duree.Name = "txt_duree"
        Me.txt_duree.ReadOnly = True
        Me.txt_duree.RightUnit = "s"
        Me.txt_duree.Size = New System.Drawing.Size(296, 20)
        Me.txt_duree.TabIndex = 1
        Me.txt_duree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_duree.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'txt_nb_erreurs
        '
        Me.txt_nb_erreurs.Autoscaling = True
        Me.txt_nb_erreurs.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_nb_erreurs.BoxWidth = 140
        Me.txt_nb_erreurs.LabelText = "Nombre d'erreurs"
        Me.txt_nb_erreurs.Location = New System.Drawing.Point(8, 168)
        Me.txt_nb_erreurs.MinValue = -2147483648
        Me.txt_nb_erreurs.Name = "txt_nb_erreurs"
        Me.txt_nb_erreurs.ReadOnly = True
        Me.txt_nb_erreurs.Size = New System.Drawing.Size(296, 20)
        Me.txt_nb_erreurs.TabIndex = 1
        Me.txt_nb_erreurs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_nb_erreurs.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'txt_message_erreur
        '
        Me.txt_message_erreur.Autoscaling = True
        Me.txt_message_erreur.BoxWidth = 454
        Me.txt_message_erreur.LabelText = "Message d'erreur"
        Me.txt_message_erreur.Location = New System.Drawing.Point(8, 200)
        Me.txt_message_erreur.MinValue = -2147483648
        Me.txt_message_erreur.Multiline = True
        Me.txt_message_erreur.Name = "txt_message_erreur"
        Me.txt_message_erreur.ReadOnly = True
        Me.txt_message_erreur.Size = New System.Drawing.Size(608, 136)
        Me.txt_message_erreur.TabIndex = 7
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
        Me.btn_OK.Location = New System.Drawing.Point(536, 344)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "Fermer"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'frmDialogSession
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkTurquoise
        Me.ClientSize = New System.Drawing.Size(626, 376)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_message_erreur)
        Me.Controls.Add(Me.dat_date_debut)
        Me.Controls.Add(Me.chk_session_terminee)
        Me.Controls.Add(Me.txt_Nom_base)
        Me.Controls.Add(Me.txt_nom_machine)
        Me.Controls.Add(Me.txt_Id_base)
        Me.Controls.Add(Me.txt_type_session)
        Me.Controls.Add(Me.txt_Message)
        Me.Controls.Add(Me.txt_nb_modifs_in)
        Me.Controls.Add(Me.txt_nb_modifs_out)
        Me.Controls.Add(Me.dat_date_fin)
        Me.Controls.Add(Me.txt_duree)
        Me.Controls.Add(Me.txt_nb_erreurs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogSession"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Base"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_Nom_base As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_nom_machine As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Id_base As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_type_session As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Message As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_session_terminee As CalreVo.Controls.VSCheckBox
    Friend WithEvents txt_nb_modifs_in As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_nb_modifs_out As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_date_debut As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_date_fin As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents txt_duree As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_nb_erreurs As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_message_erreur As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
