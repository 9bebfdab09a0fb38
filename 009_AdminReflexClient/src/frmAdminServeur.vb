' Declares the designer-side members of a Windows form: how it disposes of the components it owns,
' the controls whose events it can handle, and private fields for datasets, their data views,
' filter tables and application-layer helpers.
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose(True) and only when it exists,
            ' since it stays Nothing if no component was added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grp_EtatServeur As System.Windows.Forms.GroupBox
    Friend WithEvents grb_Caracteristiques As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VersionBase As CalreVo.Controls.VSTextBox
    Friend WithEvents chklis_Serveur_Cubes As System.Windows.Forms.CheckedListBox
    Friend WithEvents Chk_FiltreTableCube As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Lock As System.Windows.Forms.Label
    Friend WithEvents btn_Envoi_Mail_Test As System.Windows.Forms.Button
    Friend WithEvents chk_FiltreSessionDoc As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Export_XML As System.Windows.Forms.Button
    Friend WithEvents lbl_Export_XML As System.Windows.Forms.Label
    Friend WithEvents txt_pref_opport_indic_lib As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine_Pref4 As CalreVo.Controls.VSLine
    Friend WithEvents txt_pref_opport_indic_calcule_lib As CalreVo.Controls.VSTextBox
    Friend WithEvents cbo_pref_opport_indic_unite As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_NbJours_Password As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine_Pref5 As CalreVo.Controls.VSLine
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Private _oBag As ReflexClient.StorageArea.claBag

    ''' <summary>
    ''' These datasets are declared in step with the data views below, and nothing here assigns
    ''' either, so each is Nothing until set.
    ''' </summary>
    Private ds_ListeBase As ReflexClient.StorageArea.dsBase0
    Private ds_ListeSession As ReflexClient.StorageArea.dsSession1
    Private ds_ListeModifHisto As ReflexClient.StorageArea.dsModifHisto2
    Private ds_ListeTable As Data.DataSet
    Private ds_ListeFichier As Data.DataSet
    Private ds_ListeTraitement As ReflexClient.StorageArea.dsTraitement0

    Private dv_ListeBase As Data.DataView
    Private dv_ListeSession As Data.DataView
    Private dv_ListeModifHisto As Data.DataView
    Private dv_ListeTable As Data.DataView
    Private dv_ListeFichier As Data.DataView
    Private dv_ListeTraitement As Data.DataView


    Private dt_FiltreSessionBase As Data.DataTable
    Private dt_FiltreModifHistoTable As Data.DataTable
    Private dt_FiltreModifHistoColonne As Data.DataTable


    Private _App_Serveur As ReflexClient.AppLayer.claAppServeur
    ''' <summary>
    ''' WithEvents lets Handles clauses react to this object's events, and assigning a new instance
    ''' moves those handlers to it.
    ''' </summary>
    Private WithEvents _AppSynchro As ReflexClient.AppLayer.claAppSynchro
    Private _App_Modif As ReflexClient.AppLayer.claAppModif
    Private _frmSynchro As frmSynchro

    ''' <summary>
    ''' Declared without WithEvents, so any events from this or the print helper can only be caught
    ''' through AddHandler.
    ''' </summary>
    Private _oSoundex As CalreVo.Kernel.claSoundex

    Private _Win_Print As claWin2Print


End Class
