Partial Class frmDetailSociete
    Inherits System.Windows.Forms.Form

    Friend WithEvents chk_FiltreAction_Etat1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Etat0 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ima_Relation As System.Windows.Forms.ImageList
    Friend WithEvents chk_FiltreAction_Famille4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Famille5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_FiltreAction_Famille6 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FiltreAction_Famille3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_FiltreAction_Famille2 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FiltreAction_Famille1 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Doublons As System.Windows.Forms.Button

    Friend WithEvents mnu_sep_Fichier_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Edition_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Filiales_1 As System.Windows.Forms.ToolStripSeparator


    '                                        Outils    
    Friend WithEvents ts_Outils As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Outils_Enregistrer_Fermer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep3 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents ts_Outils_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Action_Nouveau_Rapide As System.Windows.Forms.ToolStripButton


    '                                        Action    
    Friend WithEvents ts_Action As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Action_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Action_Titre As System.Windows.Forms.ToolStripLabel

    '                                        MEMO    
    Friend WithEvents ts_Notes As System.Windows.Forms.ToolStrip

    Friend WithEvents btn_ts_Memo_Supprimer As System.Windows.Forms.ToolStripButton

End Class
