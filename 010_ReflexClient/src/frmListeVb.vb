Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Convert
Imports System.Data.SqlClient
Imports r = ReflexClient.My.Resources


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListe : Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared, so the whole process holds at most one reference here, however many frmListe windows
    ''' are open at once.
    ''' </summary>
    Private Shared s_DefInstance As frmListe

#Region " Interface Variables "

    ''' <summary>
    ''' Nothing until assigned. An empty string and Nothing are different values here, and only
    ''' String.IsNullOrEmpty covers both.
    ''' </summary>
    Public _FiltreAvance As String
    Public _Msg_Test_Syntaxe As String

#End Region

#Region "Helpers"
#Region " Structure Variables "

#Region " Application Variables "

    Public _Contexte_AppelDepuisFicheSociete As Boolean
    ''' <summary>
    ''' Public and starts at 0, so a caller that never sets it leaves 0 here. The same holds for
    ''' _Contexte_CodeSociete and _Contexte_NomFichier, which start as Nothing.
    ''' </summary>
    Public _Contexte_IdSociete As Integer
    Public _Contexte_CodeSociete As String
    Public _Contexte_NomFichier As String
    Private _Contexte_AxeTemporel As Boolean
    Private _Contexte_TypeRelation As Boolean

    Private _oBag As StorageArea.claBag

#End Region

#Region " Application Classes "

    Private _App_Cube As AppLayer.claAppCubeAbstract
    Private _App_Societe As AppLayer.claAppSociete
    Private _App_Action As AppLayer.claAppAction
    Private _App_Contact As AppLayer.claAppContact
    Private _App_Opport As AppLayer.claAppOpport

#End Region

#Region " _L__ista Config "

    Private _ds_Liste As DataSet
    ''' <summary>
    ''' A DataView filters and sorts over its table without holding rows of its own. Changing its
    ''' RowFilter or Sort changes what the grid shows, but the rows in _ds_Liste stay the same.
    ''' </summary>
    Private _dv_Liste As DataView
    ''' <summary>
    ''' Also a view, here over the field definitions. Rows hidden by its filter are still present in
    ''' the underlying table.
    ''' </summary>
    Private _dv_ChampSelect As DataView
    Public _dt_Groupe As StorageArea.dsListeConfig.dtListeGroupeDataTable

    Private _dt_AxeTemporel As StorageArea.dsCubeConfig.dtCubeAxeTemporelDataTable
    ''' <summary>
    ''' Holds one entry per sort level, so its index follows the 0 to 2 numbering of the sort
    ''' combos.
    ''' </summary>
    Private _dt_Sort(2) As DataTable
    ''' <summary>
    ''' One table for the single page-break choice in cbo_PageBreak, separate from the per-level
    ''' sort tables in _dt_Sort.
    ''' </summary>
    Private _dt_PageBreak As DataTable
    Private _Path_Fichier_Liste As String
    Private _Nom_Liste As String
    Private _Titre_Liste As String
    Private _Version_Fichier As Integer
    Private _Serial As CalreVo.Kernel.ClaIniFile

#End Region

#Region " Controls "

    Private _oVSCtlManager As CalreVo.Controls.VSCtlManager

#End Region

#Region " Contexte "
    ''' <summary>
    ''' An enum field starts at the member whose value is 0 until it is assigned, even before any
    ''' mode has been chosen.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
#End Region

#End Region

#Region " Constants Declaration "

    ''' <summary>
    ''' Layout version written by this code. It is a constant, while _Version_Fichier is a
    ''' per-instance value, so the two can differ for a file written under another layout.
    ''' </summary>
    Private Const _ctVersionFichier As Integer = 2

    ''' <summary>
    ''' These strings are section names in the saved list files. A section already written under one
    ''' name is only found again while the string stays the same, so renaming one orphans that part
    ''' of existing files.
    ''' </summary>
    Private Const _ctSection_Document As String = "DOCUMENT"
    Private Const _ctSection_ListeChamps As String = "CHAMPS"
    Private Const _ctSection_Criteres As String = "CRITERES"
    Private Const _ctSection_Selection As String = "SELECTION"
    Private Const _ctSection_Filtres As String = "FILTRAGE"
    Private Const _ctSection_Options As String = "OPTIONS"
    Private Const _ctSection_Publipostage As String = "PUBLIPOSTAGE"

    ''' <summary>
    ''' Key name for the advanced filter text held in _FiltreAvance; the same rule holds as for the
    ''' section names, so changing it loses the filter stored in files already saved.
    ''' </summary>
    Private Const _ctKeyFiltreAvance As String = "FiltreAvance"

    ''' <summary>
    ''' Highest index, not a count: txt_Filtre0 to txt_Filtre9 and txt_Select0 to txt_Select9 make
    ''' ten boxes each, so a loop from 0 To _ctMaxFiltre visits all ten, while one to _ctMaxFiltre -
    ''' 1 would skip the last.
    ''' </summary>
    Private Const _ctMaxFiltre As Integer = 9

#End Region

#Region " Members Declaration "

    Private _DatasetListeCharge As Boolean
    Private _ChargementListeEnCours As Boolean
    ''' <summary>
    ''' Starts at the default of 2000 rows, above which the user is asked before the extraction.
    ''' </summary>
    Private _Max_Rows_Accepte As Integer = 2000

    ' --- Ratios d'agrandissement de la Form, on est absoulement obligé de les sauvegarder, 
    ' --- sinon une fois le ratio appliqué à chaque control, on perd la valeur initiale. 

    ' --- Fenêtre modale d'attente
    Private _frmAttente As frmSynchro

    ' --- Pour faire mon attente active ("Doevent" dans mon Sub Main?)

    '-- utile pour la gestion en groupe


    ' --- Tableaux destinés à manipuler les contols "en groupe" ---

#End Region


#End Region

End Class
