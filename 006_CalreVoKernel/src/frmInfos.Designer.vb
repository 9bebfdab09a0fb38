Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Lis_Infos As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Btn_imprimer As System.Windows.Forms.Button
    Friend WithEvents Pan_fin As System.Windows.Forms.Panel
    Friend WithEvents Pan_boutons As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfos))
        Me.Btn_imprimer = New System.Windows.Forms.Button
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Pan_fin = New System.Windows.Forms.Panel
        Me.Pan_boutons = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Lis_Infos = New System.Windows.Forms.TextBox
        Me.Pan_fin.SuspendLayout()
        Me.Pan_boutons.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_imprimer
        '
        Me.Btn_imprimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btn_imprimer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Btn_imprimer.Location = New System.Drawing.Point(8, 8)
        Me.Btn_imprimer.Name = "Btn_imprimer"
        Me.Btn_imprimer.Size = New System.Drawing.Size(96, 24)
        Me.Btn_imprimer.TabIndex = 14
        Me.Btn_imprimer.Text = "Imprimer ..."
        '
        'btn_Fermer
        '
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(112, 8)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(96, 24)
        Me.btn_Fermer.TabIndex = 13
        Me.btn_Fermer.Text = "Fermer"
        '
        'Pan_fin
        '
        Me.Pan_fin.Controls.Add(Me.Pan_boutons)
        Me.Pan_fin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_fin.Location = New System.Drawing.Point(0, 326)
        Me.Pan_fin.Name = "Pan_fin"
        Me.Pan_fin.Size = New System.Drawing.Size(552, 40)
        Me.Pan_fin.TabIndex = 15
        '
        'Pan_boutons
        '
        Me.Pan_boutons.Controls.Add(Me.btn_Fermer)
        Me.Pan_boutons.Controls.Add(Me.Btn_imprimer)
        Me.Pan_boutons.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pan_boutons.Location = New System.Drawing.Point(336, 0)
        Me.Pan_boutons.Name = "Pan_boutons"
        Me.Pan_boutons.Size = New System.Drawing.Size(216, 40)
        Me.Pan_boutons.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Lis_Infos)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(552, 326)
        Me.Panel3.TabIndex = 16
        '
        'Lis_Infos
        '
        Me.Lis_Infos.BackColor = System.Drawing.Color.White
        Me.Lis_Infos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lis_Infos.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.Lis_Infos.Location = New System.Drawing.Point(0, 0)
        Me.Lis_Infos.Multiline = True
        Me.Lis_Infos.Name = "Lis_Infos"
        Me.Lis_Infos.ReadOnly = True
        Me.Lis_Infos.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Lis_Infos.Size = New System.Drawing.Size(550, 324)
        Me.Lis_Infos.TabIndex = 1
        Me.Lis_Infos.TabStop = False
        Me.Lis_Infos.Text = "Lis_Infos"
        Me.Lis_Infos.WordWrap = False
        '
        'frmInfos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(552, 366)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Pan_fin)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmInfos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "xxx"
        Me.Pan_fin.ResumeLayout(False)
        Me.Pan_boutons.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
