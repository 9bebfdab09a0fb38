Imports System.ComponentModel

Imports CalreVo.DialogBox
Imports CalreVo.Controls
Imports CalreVo.DataLayer
Imports CalreVo.CommonLayer
Imports CalreVo.DataView

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCubeMajAvance
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its window handle and its own
        ' resources even if disposing the designer components throws.
        Try
            ' disposing is False when the call comes from the finalizer, and other managed objects
            ' must not be touched then. components stays Nothing when the designer created no
            ' component that needs disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call must come last, after this form's own components are released, and it
            ' must run on both the disposing and finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chk_FiltreCalc_GeneriqueStandard As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreCalc_GeneriqueSpecif As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreCalc_TypeSpecifique As System.Windows.Forms.CheckBox

    ' Variable du projet
    Private _oBag As claBag

    ' Objet lié à cette variable
    Private _App_cube As claAppCubeAbstract
    Private _App_ERPMaj As claAppERPMaj

    Private _frmCubeMaj As frmCubeMaj

    ' Constante et variables du formulaire
    Private _TypeCube As eTypeCube

    ' Variables pour trader la racine
    ' Avec point associé
    Private _RacineAxeConf As String
    Private _RacineMesuConf As String
    Private _RacineMesuAgre_Generique As String
    Private _RacineMesuAgre_Typee As String
    Private _RacineMesuCalc_Generique As String
    Private _RacineMesuCalc_Typee As String

    Private _RacineMesuERP As String

    ' Lg de la racine des champtopgestion
    Private _Lg_Racine_FieldName_MesuAgreStandard As Int32

    ' Nom de la colonnes de l'objet dont dépend cet écran
    Private _ColonneConfigCube As String
    Private _ColonneConfigCubeHeritage As String

    ' Nom des objets utilisés dans l'écran
    Private _LibAxe As String
    Private _LibMesure As String
    Private _LibMesureERP As String

    ' Datable de la grille du haut de l'écran
    Private dt_Groupe As dsCubeSchema.dtCubeGroupeDataTable
    ''' <summary>
    ''' This view filters and sorts the rows of dt_MesuAgre for display. Rows it hides stay in the
    ''' table, so code reading the table still sees them.
    ''' </summary>
    Private dv_MesuAgre As System.Data.DataView
    ''' <summary>
    ''' This view shows dt_MesuCalc in the same way. Changing its filter never removes rows from the
    ''' table.
    ''' </summary>
    Private dv_MesuCalc As System.Data.DataView
    ''' <summary>
    ''' This view shows dt_MesuERP in the same way. Hidden rows remain in the table.
    ''' </summary>
    Private dv_MesuERP As System.Data.DataView
End Class
