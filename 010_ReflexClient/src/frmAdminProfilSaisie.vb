' Declares the controls and private state of a Windows Forms form that is split across partial
' class files, and releases its component container on disposal. The WithEvents controls (panels,
' a checkbox, two text boxes, a data grid and a tool strip with three buttons and a label) can
' have Handles clauses attached elsewhere in the class.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports CalreVo.DataGrid.Design
Imports CalreVo.DataGrid.Renderers
Imports System.ComponentModel
Imports CalreVo
Imports CalreVo.Controls
Imports Microsoft.Win32

#End Region
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

#Region "Déclaration des variables"
	''' <summary>
	''' Disposed only by Dispose below, and only when the form is disposed explicitly.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	Friend WithEvents pnl_H_Prospect As System.Windows.Forms.Panel
	Friend WithEvents pnl_H_Suspect As System.Windows.Forms.Panel
	Friend WithEvents Panel18 As System.Windows.Forms.Panel
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents pnl_V_creation As System.Windows.Forms.Panel
	Friend WithEvents chk_actif As VSCheckBox
	Friend WithEvents txt_NomProfil As VSTextBox
	Friend WithEvents txt_IdProfil As VSTextBox
	Friend WithEvents gri_ListeChampProfil As VSDataGrid
	Friend WithEvents ts_AdminChamp As System.Windows.Forms.ToolStrip
	Friend WithEvents btn_ts_AdminChamp_Modifier As System.Windows.Forms.ToolStripButton
	Friend WithEvents btn_ts_AdminChamp_Nouveau As System.Windows.Forms.ToolStripButton
	Friend WithEvents lbl_ts_AdminChamp_Titre As System.Windows.Forms.ToolStripLabel
	Friend WithEvents btn_ts_AdminChamp_Supprimer As System.Windows.Forms.ToolStripButton

    Private _oBag As StorageArea.claBag

	Private _dsDetailProfil As StorageArea.dsProfil1
	Private _ProfilRow As StorageArea.dsProfil1.crmp_profilRow

    'Specifie que le profil est en mode ajout d'enregistrement ...
    Private _ModeSaisieProfil As eModeSaisie

	Private _tabTextesLoc() As String
	Private _IdProfilCourant As Integer
	Private _IdentifiantProfilChampAjout As Integer

	Private scg As Graphics
	Private scgPrec As Graphics

	Private _chkFocusPrecedent As CalreVo.Controls.VSCheckBox
	Private _chkFocus As CalreVo.Controls.VSCheckBox
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when called from the finalizer (disposing False), and when components is Nothing
        ' because no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
