Option Strict On
Option Explicit On 


Imports ReflexClient.StorageArea
Imports ReflexClient.Constantes
Imports ReflexClient.AppLayer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs when disposing the components
        ' container throws, so the form's own handle and resources are always released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed
            ' objects must not be touched then. components stays Nothing when the designer
            ' adds nothing that needs the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_ts_Outils_Apercu As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Imprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Couper As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Copier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Coller As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_LivreBord_Precedent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_LivreBord_Suivant As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Element_Premier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Precedent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Suivant As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Dernier As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Memo As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Memo_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents Pan_bar_Outlook As System.Windows.Forms.Panel
    ''' <summary>
    ''' Calrevo differs only in case from CalreVo on the other declarations. Visual Basic
    ''' names are not case-sensitive, so both spellings name the same namespace.
    ''' </summary>
    Friend WithEvents ts_bar_Outlook As Calrevo.Controls.VSTabControl
    Friend WithEvents ts_cat_Donnees As System.Windows.Forms.TabPage
    Friend WithEvents ts_Donnees As System.Windows.Forms.ToolStrip
    Friend WithEvents ts_btn_ListeContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeGeneral As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Contacts As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Contact_Favoris_Retirer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Favoris_Ajouter As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep_ts_Contact_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Contact_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Contact_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbl_ts_Annule As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txt_VisuMemo As System.Windows.Forms.RichTextBox
    Friend WithEvents lvw_PJ As System.Windows.Forms.ListView
    Friend WithEvents cbo_UserCreationMemo As CalreVo.Controls.VSComboBox
#End Region

    ''' <summary>
    ''' Being Shared, this field is a single slot for the whole application, not one per open
    ''' form.
    ''' </summary>
    Private Shared s_DefInstance As frmDetailAction

    '-----------
    ' Variables
    '-----------

    ' Tableaux de données
    ' ---------------
    ' Système
    Public ds_ListeSociete As dsSociete1
    ''' <summary>
    ''' These data sets are Public, so any code in the program can read or replace them. This
    ''' form does not own them alone.
    ''' </summary>
    Public ds_ListeContact As dsContact1
    Public ds_ListeOpport As dsOpport1
    Public ds_ListeRecents As dsRecents1

    '-----------
    ' Variables
    '-----------

    ' Forçage : argument provenant de l'extérieur
    ' 20200115 réciproquement cela remonte jusqu'à claBox à cause de frmListeOpport, frmListeDocuments
    ''' <summary>
    ''' When left unset this holds Date's default value, the first day of year 1, not the
    ''' current date.
    ''' </summary>
    Public _Date_Action_Forcee As Date ' Date de base choisie par l'utilisateur

    ' CONTEXTE : accès rapide au contexte applicatif, ramené souvent de claBox
    Private _oBag As claBag

    ' Tableaux de données
    ' ---------------
    ' Spécifiques
    Private ds_DetailAction As dsAction0
    ''' <summary>
    ''' These stay private to this form, unlike the public lists above.
    ''' </summary>
    Private ds_ListeUser As dsUser1
    ''' <summary>
    ''' A DataView is a live view over its DataTable. Row changes in the table show through
    ''' without rebuilding the view.
    ''' </summary>
    Private dv_ListeContact As DataView
    Private dv_TypeActionRecu As DataView
    Private dv_TypeActionEmis As DataView

    ' Lignes de Tableaux actives 
    Private row_DetailAction As dsAction0.crmd_actionRow

    ' Volets de niveau métiers
    ' ------------------------
    Private _App_Action As claAppAction
    Private _App_Societe As claAppSociete
    Private _App_Etablis As claAppEtablis
    Private _App_Contact As claAppContact
    Private _App_Opport As claAppOpport
    Private _App_User As claAppUser

    ' Gestion des autres fenêtres
    ' -------------------
    ' Impressions préconfigurées
    Private _Win_Print As claWinPrint
    ' Mémo
    Private _Win_Memo As claWinMemo

    ' Personalisation des controles

#Region "Variables / Propriétés"

    ' Identifiant Famille d'action (selon la zone remplie à gauche de type d'action en ajout d'action)

    ' Petit delta de temps pour calculer l'écart avec l'échéance. Repris en mémoire lors d'une sauvegarde pour proposer un écart identique lors de la création future. 

    ' Etat de la feuille : Ajout, Lecture, Modification, Suppression, Création
    Private _ModeSaisie As eModeSaisie

    ' Ecran courant : première valeur = 1

    ' La feuille vient d'étre chargée. Valeur True dans Form_Load et False dans Form_Activate

    '   Gestion des données provenant des formulaires appelants ( _Id_Societe_Forcee, _Id_Contact_Force, _Id_Opport_Force )
    '   ---------------------------------------------------------------------------------------------------

    ' Test si c'est le premier passage dans la routine init_Controles... pour forcer l'affichage de la société sur ce qui a été forcé

    '   Gestion des données provenant du formulaire frmTypeAction
    '   ----------------------------------------------------------

    ' La feuille est faite pour accueillir l'entrée d'un type d'action ==> Contrôle destiné à la saisie en ajout, après l'appel à la feuille "Type d'action".
    Private _Retour_dialog_Type_action As DialogResult

#End Region

    ' Gestion des controles

    ' visibilité controles fenetre
    ''' <summary>
    ''' Public, like the forced identifiers, so code outside this form can reach the navigation
    ''' object directly.
    ''' </summary>
    Public _oNavigation As CalreVo.Kernel.claNavigation

    ' infobulles

End Class
