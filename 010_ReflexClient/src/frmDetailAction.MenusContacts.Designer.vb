#Region " Imports "
Option Explicit On 
Option Strict On

Imports CalreVo.Controls.VSCommonDialog
#End Region

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region " Accès aux controles "
    Friend WithEvents bar_Statut As System.Windows.Forms.StatusBar
    Friend WithEvents ong_General As System.Windows.Forms.TabPage
    Friend WithEvents ima_Outlook As System.Windows.Forms.ImageList
    Friend WithEvents bar_Statut_PanelUser As System.Windows.Forms.StatusBarPanel
    Friend WithEvents bar_Statut_PanelListe As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnur_Principal As System.Windows.Forms.MenuStrip

#Region " Barre d'outils "
    Friend WithEvents mnut_Fichier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Apercu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Imprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Quitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Edition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Couper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Copier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Coller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SelectionnerTout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Affichage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AllerA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreOutils As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ong_ListeEtablis As System.Windows.Forms.TabPage
    Friend WithEvents mnu_AllerGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Enregistrer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Enregistrer_Fermer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Enregistrer_Nouveau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Configurer_Impression As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Precedent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Element_Precedent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Element_Premier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Suivant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Element_Suivant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Element_Dernier As System.Windows.Forms.ToolStripMenuItem
#End Region

    'Popup Menu Liste Contacts
    Friend WithEvents popr_ts_ListeContact As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_ModifierContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_sep_ListeContact_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pop_ts_AjouterFavorisContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_RetirerFavorisContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ong_ListeContacts As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListeContact As CalreVo.Controls.VSDataGrid
    Friend WithEvents mnu_AllerContacts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ModifierContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SupprimerContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AjouterFavorisContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_RetirerFavorisContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Contacts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents txt_Lib_Etablis As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Lib_Societe As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Objet As CalreVo.Controls.VSTextBox
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnu_NouveauContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_NouveauContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreOutlook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreStatut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ongr_Action As System.Windows.Forms.TabControl
    Friend WithEvents ong_Detail As System.Windows.Forms.TabPage
    Friend WithEvents txt_Memo_compte_rendu As CalreVo.Controls.VSTextBox
#End Region

End Class
