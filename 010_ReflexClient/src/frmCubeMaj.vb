' Declares the controls and private state of a Windows Forms form whose partial class is split
' with designer-generated code. Options appear as check box and text box pairs, alongside buttons
' to import and export cube, measure and gateway configuration. DataSets and DataTables hold
' loaded data, and two counters and a Stopwatch sit beside them. Dispose releases the designer's
' component container before the base form does its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMaj
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each option is a check box and a text box with the same suffix, and several pairs sit inside
    ''' a matching Pan_ panel. WithEvents lets methods handle these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txt_ParamEnteteCommande As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamEnteteCommande As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_ParamEnteteCommandeAch As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamEnteteCommandeAch As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamEnteteCommandeAch As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_ParamDevis1 As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamDevis1 As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamDevis1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_ParamDevis2 As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamDevis2 As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamDevis2 As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_ParamDevis3 As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamDevis3 As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamDevis3 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_TempsEcoule As CalreVo.Controls.VSTextBox
    Friend WithEvents lbl_Message_Onglet_Cube As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_ERP_Passerelle As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_ImporterConfigPasserelle As System.Windows.Forms.Button
    Friend WithEvents ong_ImportExport As System.Windows.Forms.TabPage
    Friend WithEvents grp_ImportExport_Donnees As System.Windows.Forms.GroupBox
    Friend WithEvents grp_ImportExport_ConfigComp As System.Windows.Forms.GroupBox
    Friend WithEvents grp_ImportExport_ConfigCube As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_ImportExport_TypeCube As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_ImporterConfigCube As System.Windows.Forms.Button
    Friend WithEvents btn_ExporterConfigCube As System.Windows.Forms.Button
    Friend WithEvents grp_ImportExport_ConfigMesures As System.Windows.Forms.GroupBox
    Friend WithEvents btn_ImporterConfigMesures As System.Windows.Forms.Button
    Friend WithEvents btn_ExporterConfigMesures As System.Windows.Forms.Button
    Friend WithEvents btn_AfficherRequete As System.Windows.Forms.Button
    Friend WithEvents Pan_ParamClient3 As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamClient3 As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamClient3 As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_ParamClient2 As System.Windows.Forms.Panel
    Friend WithEvents txt_ParamClient2 As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_ParamClient2 As System.Windows.Forms.CheckBox

    Private _oBag As StorageArea.claBag
    Private _DepuisSynchro As Boolean

    Private _App_cube As AppLayer.claAppCubeAbstract
    Private _App_ERPMaj As AppLayer.claAppERPMaj

    Private _ds_ListeBloc As DataSet
    Private _ds_BlocERP As DataSet
    Private _ds_TableERP As DataSet
    Private _ds_Export_Config As DataSet

    Private dt_ERP As DataTable
    Private dt_Moteur As DataTable
    Private dt_TypeCube As DataTable
    Private dt_ImportExport_TypeCube As DataTable

    ''' <summary>
    ''' Cube types are held as StorageArea.eTypeCube enum values in two separate lists, so a type
    ''' can be in one list without being in the other.
    ''' </summary>
    Private _Liste_Cube_Synchro As List(Of StorageArea.eTypeCube)
    Private _Liste_Cube_Delete As List(Of StorageArea.eTypeCube)

    Private _ERP_Passerelle As String

    ''' <summary>
    ''' Both counters are Integer, so any fraction derived from them needs floating or scaled
    ''' division. For example, 250 \ 1000 gives 0 in integer math, while 250 / 1000 gives 0.25.
    ''' </summary>
    Private _NbUniteProgressionTotal As Integer
    Private _NbUniteProgressionCourante As Integer

    Private _FormulaireCharge As Boolean

    Private _MsgAction As String
    Private _Lib_Cube_En_Cours As String

    ''' <summary>
    ''' Stopwatch measures elapsed time with a high-resolution timer. The field stays Nothing until
    ''' an instance is assigned.
    ''' </summary>
    Private _Chrono As Stopwatch

    'ex: constante qui caracterise un cube qui aura 100000 lignes dans chaque table d'index
    'ex: constante qui caracterise une table qui aura 100 lignes dans chaque table d'index
    'ex: constante qui caracterise une reconstruction d'index qui contiendra 10000 lignes a chaque table 

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs when disposing the components throws,
        ' so the base form's resources are released in every case.
        Try
            ' A False disposing means the call comes from the finalizer, where other managed
            ' objects must not be touched. components is Nothing when the designer created no
            ' container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
