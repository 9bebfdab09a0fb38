Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDropZone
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDropZone))
        Me.pan_DropZone = New System.Windows.Forms.Panel
        Me.lbl_DropZone = New System.Windows.Forms.Label
        Me.Timer_DropZone = New System.Windows.Forms.Timer(Me.components)
        Me.pan_DropZone.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_DropZone
        '
        Me.pan_DropZone.AllowDrop = True
        Me.pan_DropZone.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pan_DropZone.Controls.Add(Me.lbl_DropZone)
        Me.pan_DropZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_DropZone.Location = New System.Drawing.Point(0, 0)
        Me.pan_DropZone.Name = "pan_DropZone"
        Me.pan_DropZone.Size = New System.Drawing.Size(202, 118)
        Me.pan_DropZone.TabIndex = 0
        '
        'lbl_DropZone
        '
        Me.lbl_DropZone.Location = New System.Drawing.Point(8, 9)
        Me.lbl_DropZone.Name = "lbl_DropZone"
        Me.lbl_DropZone.Size = New System.Drawing.Size(187, 100)
        Me.lbl_DropZone.TabIndex = 0
        Me.lbl_DropZone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_DropZone
        '
        '
        'frmDropZone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(202, 118)
        Me.Controls.Add(Me.pan_DropZone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDropZone"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.pan_DropZone.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan_DropZone As System.Windows.Forms.Panel
    Friend WithEvents lbl_DropZone As System.Windows.Forms.Label
    Friend WithEvents Timer_DropZone As System.Windows.Forms.Timer
End Class
