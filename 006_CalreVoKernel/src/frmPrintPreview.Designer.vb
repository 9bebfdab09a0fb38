<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
	Friend WithEvents bar_Outils As System.Windows.Forms.ToolBar
	Friend WithEvents bar_Status As System.Windows.Forms.StatusBar
	Friend WithEvents ima_Outils As System.Windows.Forms.ImageList
	Friend WithEvents btn_Vue1Page As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Vue2pages As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Vue4pages As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Vue6pages As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_ZoomMoins As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_ZoomPlus As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sep2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Imprimer As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_MiseEnPage As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Quitter As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sep3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents bpan_Pages As System.Windows.Forms.StatusBarPanel
	Friend WithEvents bpan_Zoom As System.Windows.Forms.StatusBarPanel
	Friend WithEvents bar_sep4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Portrait As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_Paysage As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sep5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_NaviPrem As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_NaviPrec As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_NaviSuiv As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_NaviDern As System.Windows.Forms.ToolBarButton
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPreview))
		Me.bar_Outils = New System.Windows.Forms.ToolBar
		Me.btn_Imprimer = New System.Windows.Forms.ToolBarButton
		Me.btn_MiseEnPage = New System.Windows.Forms.ToolBarButton
		Me.bar_sep5 = New System.Windows.Forms.ToolBarButton
		Me.btn_Portrait = New System.Windows.Forms.ToolBarButton
		Me.btn_Paysage = New System.Windows.Forms.ToolBarButton
		Me.bar_sepAjuster = New System.Windows.Forms.ToolBarButton
		Me.btn_AjusterAucun = New System.Windows.Forms.ToolBarButton
		Me.btn_AjusterLargeur = New System.Windows.Forms.ToolBarButton
		Me.btn_AjusterPage = New System.Windows.Forms.ToolBarButton
		Me.bar_sep1 = New System.Windows.Forms.ToolBarButton
		Me.btn_Vue1Page = New System.Windows.Forms.ToolBarButton
		Me.btn_Vue2pages = New System.Windows.Forms.ToolBarButton
		Me.btn_Vue4pages = New System.Windows.Forms.ToolBarButton
		Me.btn_Vue6pages = New System.Windows.Forms.ToolBarButton
		Me.bar_sep2 = New System.Windows.Forms.ToolBarButton
		Me.btn_ZoomMoins = New System.Windows.Forms.ToolBarButton
		Me.btn_ZoomPlus = New System.Windows.Forms.ToolBarButton
		Me.bar_sep3 = New System.Windows.Forms.ToolBarButton
		Me.btn_NaviPrem = New System.Windows.Forms.ToolBarButton
		Me.btn_NaviPrec = New System.Windows.Forms.ToolBarButton
		Me.btn_NaviSuiv = New System.Windows.Forms.ToolBarButton
		Me.btn_NaviDern = New System.Windows.Forms.ToolBarButton
		Me.bar_sep4 = New System.Windows.Forms.ToolBarButton
		Me.btn_Quitter = New System.Windows.Forms.ToolBarButton
		Me.ima_Outils = New System.Windows.Forms.ImageList(Me.components)
		Me.bar_Status = New System.Windows.Forms.StatusBar
		Me.bpan_Pages = New System.Windows.Forms.StatusBarPanel
		Me.bpan_Zoom = New System.Windows.Forms.StatusBarPanel
		CType(Me.bpan_Pages, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bpan_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'bar_Outils
		'
		Me.bar_Outils.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.bar_Outils.AutoSize = False
		Me.bar_Outils.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btn_Imprimer, Me.btn_MiseEnPage, Me.bar_sep5, Me.btn_Portrait, Me.btn_Paysage, Me.bar_sepAjuster, Me.btn_AjusterAucun, Me.btn_AjusterLargeur, Me.btn_AjusterPage, Me.bar_sep1, Me.btn_Vue1Page, Me.btn_Vue2pages, Me.btn_Vue4pages, Me.btn_Vue6pages, Me.bar_sep2, Me.btn_ZoomMoins, Me.btn_ZoomPlus, Me.bar_sep3, Me.btn_NaviPrem, Me.btn_NaviPrec, Me.btn_NaviSuiv, Me.btn_NaviDern, Me.bar_sep4, Me.btn_Quitter})
		Me.bar_Outils.ButtonSize = New System.Drawing.Size(22, 22)
		Me.bar_Outils.DropDownArrows = True
		Me.bar_Outils.ImageList = Me.ima_Outils
		Me.bar_Outils.Location = New System.Drawing.Point(0, 0)
		Me.bar_Outils.Name = "bar_Outils"
		Me.bar_Outils.ShowToolTips = True
		Me.bar_Outils.Size = New System.Drawing.Size(624, 28)
		Me.bar_Outils.TabIndex = 0
		'
		'btn_Imprimer
		'
		Me.btn_Imprimer.ImageIndex = 5
		Me.btn_Imprimer.Name = "btn_Imprimer"
		'
		'btn_MiseEnPage
		'
		Me.btn_MiseEnPage.ImageIndex = 12
		Me.btn_MiseEnPage.Name = "btn_MiseEnPage"
		'
		'bar_sep5
		'
		Me.bar_sep5.Name = "bar_sep5"
		Me.bar_sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_Portrait
		'
		Me.btn_Portrait.ImageIndex = 13
		Me.btn_Portrait.Name = "btn_Portrait"
		Me.btn_Portrait.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_Paysage
		'
		Me.btn_Paysage.ImageIndex = 14
		Me.btn_Paysage.Name = "btn_Paysage"
		Me.btn_Paysage.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'bar_sepAjuster
		'
		Me.bar_sepAjuster.Name = "bar_sepAjuster"
		Me.bar_sepAjuster.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_AjusterAucun
		'
		Me.btn_AjusterAucun.ImageIndex = 15
		Me.btn_AjusterAucun.Name = "btn_AjusterAucun"
		Me.btn_AjusterAucun.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_AjusterLargeur
		'
		Me.btn_AjusterLargeur.ImageIndex = 16
		Me.btn_AjusterLargeur.Name = "btn_AjusterLargeur"
		Me.btn_AjusterLargeur.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_AjusterPage
		'
		Me.btn_AjusterPage.ImageIndex = 17
		Me.btn_AjusterPage.Name = "btn_AjusterPage"
		Me.btn_AjusterPage.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'bar_sep1
		'
		Me.bar_sep1.Name = "bar_sep1"
		Me.bar_sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_Vue1Page
		'
		Me.btn_Vue1Page.ImageIndex = 8
		Me.btn_Vue1Page.Name = "btn_Vue1Page"
		Me.btn_Vue1Page.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_Vue2pages
		'
		Me.btn_Vue2pages.ImageIndex = 9
		Me.btn_Vue2pages.Name = "btn_Vue2pages"
		Me.btn_Vue2pages.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_Vue4pages
		'
		Me.btn_Vue4pages.ImageIndex = 10
		Me.btn_Vue4pages.Name = "btn_Vue4pages"
		Me.btn_Vue4pages.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'btn_Vue6pages
		'
		Me.btn_Vue6pages.ImageIndex = 11
		Me.btn_Vue6pages.Name = "btn_Vue6pages"
		Me.btn_Vue6pages.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		'
		'bar_sep2
		'
		Me.bar_sep2.Name = "bar_sep2"
		Me.bar_sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_ZoomMoins
		'
		Me.btn_ZoomMoins.ImageIndex = 7
		Me.btn_ZoomMoins.Name = "btn_ZoomMoins"
		'
		'btn_ZoomPlus
		'
		Me.btn_ZoomPlus.ImageIndex = 6
		Me.btn_ZoomPlus.Name = "btn_ZoomPlus"
		'
		'bar_sep3
		'
		Me.bar_sep3.Name = "bar_sep3"
		Me.bar_sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_NaviPrem
		'
		Me.btn_NaviPrem.ImageIndex = 0
		Me.btn_NaviPrem.Name = "btn_NaviPrem"
		'
		'btn_NaviPrec
		'
		Me.btn_NaviPrec.ImageIndex = 1
		Me.btn_NaviPrec.Name = "btn_NaviPrec"
		'
		'btn_NaviSuiv
		'
		Me.btn_NaviSuiv.ImageIndex = 2
		Me.btn_NaviSuiv.Name = "btn_NaviSuiv"
		'
		'btn_NaviDern
		'
		Me.btn_NaviDern.ImageIndex = 3
		Me.btn_NaviDern.Name = "btn_NaviDern"
		'
		'bar_sep4
		'
		Me.bar_sep4.Name = "bar_sep4"
		Me.bar_sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'btn_Quitter
		'
		Me.btn_Quitter.ImageIndex = 4
		Me.btn_Quitter.Name = "btn_Quitter"
		'
		'ima_Outils
		'
		Me.ima_Outils.ImageStream = CType(resources.GetObject("ima_Outils.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ima_Outils.TransparentColor = System.Drawing.Color.Transparent
		Me.ima_Outils.Images.SetKeyName(0, "")
		Me.ima_Outils.Images.SetKeyName(1, "")
		Me.ima_Outils.Images.SetKeyName(2, "")
		Me.ima_Outils.Images.SetKeyName(3, "")
		Me.ima_Outils.Images.SetKeyName(4, "")
		Me.ima_Outils.Images.SetKeyName(5, "")
		Me.ima_Outils.Images.SetKeyName(6, "")
		Me.ima_Outils.Images.SetKeyName(7, "")
		Me.ima_Outils.Images.SetKeyName(8, "")
		Me.ima_Outils.Images.SetKeyName(9, "")
		Me.ima_Outils.Images.SetKeyName(10, "")
		Me.ima_Outils.Images.SetKeyName(11, "")
		Me.ima_Outils.Images.SetKeyName(12, "")
		Me.ima_Outils.Images.SetKeyName(13, "")
		Me.ima_Outils.Images.SetKeyName(14, "")
		Me.ima_Outils.Images.SetKeyName(15, "Impression_Modele16.ico")
		Me.ima_Outils.Images.SetKeyName(16, "AjusterLargeur16.ico")
		Me.ima_Outils.Images.SetKeyName(17, "AjusterPage16.ico")
		'
		'bar_Status
		'
		Me.bar_Status.Location = New System.Drawing.Point(0, 360)
		Me.bar_Status.Name = "bar_Status"
		Me.bar_Status.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.bpan_Pages, Me.bpan_Zoom})
		Me.bar_Status.ShowPanels = True
		Me.bar_Status.Size = New System.Drawing.Size(624, 22)
		Me.bar_Status.TabIndex = 2
		'
		'bpan_Pages
		'
		Me.bpan_Pages.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.bpan_Pages.Name = "bpan_Pages"
		Me.bpan_Pages.Width = 303
		'
		'bpan_Zoom
		'
		Me.bpan_Zoom.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.bpan_Zoom.Name = "bpan_Zoom"
		Me.bpan_Zoom.Width = 303
		'
		'frmPrintPreview
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(624, 382)
		Me.Controls.Add(Me.bar_Status)
		Me.Controls.Add(Me.bar_Outils)
		Me.KeyPreview = True
		Me.Name = "frmPrintPreview"
		Me.ShowInTaskbar = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		CType(Me.bpan_Pages, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.bpan_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btn_AjusterLargeur As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_AjusterPage As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sep6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sepAjuster As System.Windows.Forms.ToolBarButton
	Friend WithEvents bar_sep1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents btn_AjusterAucun As System.Windows.Forms.ToolBarButton

End Class
