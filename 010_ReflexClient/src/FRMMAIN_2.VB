Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO                 'StreamReader - StreamWriter
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports VSDocumentor.Drawing.Printing
Imports VSDocumentor.Office.Excel
Imports ReflexClient.StorageArea

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized _
            AndAlso Me.Split_Memo.SplitPosition > Me.ong_Notes.Height - Me.Split_Memo.MinExtra Then

            Me.Split_Memo.SplitPosition = Me.ong_Notes.Height - Me.Split_Memo.MinExtra
        End If

        ' DIMENSIONNEMT TABLEAUX ACTIONS A FAIRES ET EN COURS

        gri_ListeAction_EnCours.Top = 0
        gri_ListeAction_EnCours.Height = ong_Accueil.Height \ 2
        gri_ListeAction_AFaire.Top = gri_ListeAction_EnCours.Height
        gri_ListeAction_AFaire.Height = gri_ListeAction_EnCours.Height

        gri_ListeAction_AFaire.CalcAutosize()
        gri_ListeAction_EnCours.CalcAutosize()

        gri_ListeSociete.CalcAutosize()
        gri_ListeContact.CalcAutosize()
        gri_ListeAction.CalcAutosize()
        gri_ListeGroupe.CalcAutosize()
        gri_ListeMemo.CalcAutosize()
        gri_ListeNotes.CalcAutosize()
        gri_ListeOpport.CalcAutosize()

    End Sub

    Private Sub frmListe_LocationChanged_OR_ReSizeEnd( _
      ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles MyBase.LocationChanged, MyBase.ResizeEnd

        If _FormulaireCharge AndAlso Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            g_AppLayer.UserBaseSettings.frmMain_State = Me.WindowState
            g_AppLayer.UserBaseSettings.frmMain_Location = New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height)
        End If

    End Sub

    Private Sub Formulaire_Afficher_Proprietes_Base()

        Dim strMessageBox As String
        Dim strTitreMessageBox As String

        strTitreMessageBox = g_Local.GetText("_#0803", "Propriétés de la base de données")

        strMessageBox = g_Local.GetText("_#0415", "Utilisateur") & " : " & g_AppLayer.UserBaseSettings.Login & ControlChars.NewLine
        strMessageBox += "-----------------------------------------------------" & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0804", "Base locale") & " : " & g_AppLayer.Nom_BaseClient & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0724", "Description") & " : " & g_AppLayer.Registry_Cli_Base_Description & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0805", "Identifiant de la base") & " : " & g_AppLayer.Registry_Id_base & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0806", "Version de la base") & " : " & g_AppLayer.Registry_Version_Base & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0807", "Version de la base cube") & " : " & g_AppLayer.Registry_Version_Base_Cube & ControlChars.NewLine
        strMessageBox += "SQLServer " & g_AppLayer.SQLServer_Instance & ControlChars.NewLine
        strMessageBox += "-----------------------------------------------------" & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0578", "Nom du serveur") & " : " & g_AppLayer.Registry_Srv_Host & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0643", "Base serveur") & " : " & g_AppLayer.Registry_Srv_Base & ControlChars.NewLine
        strMessageBox += g_Local.GetText("_#0724", "Description") & " : " & g_AppLayer.Registry_Srv_Base_Description

        MsgBox(strMessageBox, MsgBoxStyle.Information, strTitreMessageBox)

    End Sub

    Private Sub Formulaire_Init_Droits()

        Dim bOption_CRM_Acceder As Boolean
        Dim flagModificationAutorisee As Boolean

        flagModificationAutorisee = _oBag.UserProfile.Privilege.ModificationAutorisee
        bOption_CRM_Acceder = True

        If g_WinUser.EnvironnementDefini Then
            bOption_CRM_Acceder = True
        Else
            bOption_CRM_Acceder = False
        End If

        mnu_NouveauGroupe.Enabled = flagModificationAutorisee
        pop_ts_NouveauGroupe.Enabled = flagModificationAutorisee
        btn_ts_Groupes_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierGroupe.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0375", "Modifier un groupe"), g_Local.GetText("_#0376", "Consulter un groupe"))
        pop_ts_ModifierGroupe.Text = mnu_ModifierGroupe.Text
        btn_ts_Groupes_Modifier.ToolTipText = mnu_ModifierGroupe.Text
        btn_ts_Groupes_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerGroupe.Enabled = flagModificationAutorisee
        pop_ts_SupprimerGroupe.Enabled = flagModificationAutorisee
        btn_ts_Groupes_Supprimer.Enabled = flagModificationAutorisee

        mnu_NouveauSociete.Enabled = flagModificationAutorisee
        pop_ts_NouveauSociete.Enabled = flagModificationAutorisee
        btn_ts_Societes_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierSociete.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0351", "Modifier une societé"), g_Local.GetText("_#0352", "Consulter une societé"))
        pop_ts_ModifierSociete.Text = mnu_ModifierSociete.Text
        btn_ts_Societes_Modifier.ToolTipText = mnu_ModifierSociete.Text
        btn_ts_Societes_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerSociete.Enabled = flagModificationAutorisee
        pop_ts_SupprimerSociete.Enabled = flagModificationAutorisee
        btn_ts_Societes_Supprimer.Enabled = flagModificationAutorisee

        mnu_NouveauContact.Enabled = flagModificationAutorisee
        pop_ts_NouveauContact.Enabled = flagModificationAutorisee
        btn_ts_Contacts_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierContact.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0265", "Modifier un contact"), g_Local.GetText("_#0266", "Consulter un contact"))
        pop_ts_ModifierContact.Text = mnu_ModifierContact.Text
        btn_ts_Contacts_Modifier.ToolTipText = mnu_ModifierContact.Text
        btn_ts_Contacts_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerContact.Enabled = flagModificationAutorisee
        pop_ts_SupprimerContact.Enabled = flagModificationAutorisee
        btn_ts_Contacts_Supprimer.Enabled = flagModificationAutorisee

        mnu_NouveauAction.Enabled = flagModificationAutorisee
        pop_ts_NouveauAction.Enabled = flagModificationAutorisee
        btn_ts_Actions_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierAction.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0346", "Modifier une action"), g_Local.GetText("_#0347", "Consulter une action"))
        pop_ts_ModifierAction.Text = mnu_ModifierAction.Text
        btn_ts_Actions_Modifier.ToolTipText = mnu_ModifierAction.Text
        btn_ts_Actions_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerAction.Enabled = flagModificationAutorisee
        pop_ts_SupprimerAction.Enabled = flagModificationAutorisee
        btn_ts_Actions_Supprimer.Enabled = flagModificationAutorisee
        pop_ts_EtatAction.Enabled = flagModificationAutorisee
        pop_ts_PrioriteAction.Enabled = flagModificationAutorisee
        pop_ts_ActionAfaire.Enabled = flagModificationAutorisee

        mnu_NouveauOpport.Enabled = flagModificationAutorisee
        pop_ts_NouveauOpport.Enabled = flagModificationAutorisee
        btn_ts_Opport_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierOpport.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0348", "Modifier une opportunité"), g_Local.GetText("_#0349", "Consulter une opportunité"))
        pop_ts_ModifierOpport.Text = mnu_ModifierOpport.Text
        btn_ts_Opport_Modifier.ToolTipText = mnu_ModifierOpport.Text
        btn_ts_Opport_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerOpport.Enabled = flagModificationAutorisee
        pop_ts_SupprimerOpport.Enabled = flagModificationAutorisee
        btn_ts_Opport_Supprimer.Enabled = flagModificationAutorisee

        mnu_NouveauConcurrent.Enabled = flagModificationAutorisee
        mnu_ModifierConcurrent.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0356", "Modifier un concurrent"), g_Local.GetText("_#0357", "Consulter un concurrent"))
        mnu_SupprimerConcurrent.Enabled = flagModificationAutorisee

        mnu_NouveauPartenaire.Enabled = flagModificationAutorisee
        mnu_ModifierPartenaire.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0358", "Modifier un partenaire"), g_Local.GetText("_#0359", "Consulter un partenaire"))
        mnu_SupprimerPartenaire.Enabled = flagModificationAutorisee

        mnu_NouveauFournisseur.Enabled = flagModificationAutorisee
        mnu_ModifierFournisseur.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0377", "Modifier un fournisseur"), g_Local.GetText("_#0378", "Consulter un fournisseur"))
        mnu_SupprimerFournisseur.Enabled = flagModificationAutorisee

        mnu_NouveauMemo.Enabled = flagModificationAutorisee
        pop_ts_nouveauMemo.Enabled = flagModificationAutorisee
        btn_ts_Memo_Nouveau.Enabled = flagModificationAutorisee
        mnu_ModifierMemo.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0379", "Modifier une news"), g_Local.GetText("_#0380", "Consulter une news"))
        pop_ts_ModifierMemo.Text = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.ToolTipText = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.Text = IIf(flagModificationAutorisee, g_Local.GetText("_#0605", "Modifier"), g_Local.GetText("_#0606", "Consulter"))
        mnu_SupprimerMemo.Enabled = flagModificationAutorisee
        pop_ts_SupprimerMemo.Enabled = flagModificationAutorisee
        btn_ts_Memo_Supprimer.Enabled = flagModificationAutorisee

        ts_btn_ListeContact.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerContact.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListeSocietes.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerSocietes.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListeGroupes.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerGroupes.Visible = g_WinUser.Option_CRM_Acceder

        If g_WinUser.Option_CRM_Acceder AndAlso _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            ts_btn_ListeOpportunites.Visible = True
            mnu_AllerOpportunites.Visible = True
        Else
            ts_btn_ListeOpportunites.Visible = False
            mnu_AllerOpportunites.Visible = False
        End If

        ts_btn_ListeActions.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerActions.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListePartenaires.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerPartenaires.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListeConcurrents.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerConcurrents.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListeFournisseurs.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerFournisseurs.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_ListeNotes.Visible = g_WinUser.Option_CRM_Acceder
        mnu_AllerNotes.Visible = g_WinUser.Option_CRM_Acceder

        If g_WinUser.Option_CRM_Acceder Then
            btn_ts_Outils_Synchroniser.Text = g_Local.GetText("_#0607", "Synchroniser")
            mnu_Synchroniser.Text = btn_ts_Outils_Synchroniser.Text
            btn_ts_Outils_Synchroniser.Visible = True
            mnu_GuideUtilisateur_CRM.Visible = True
            mnu_sep_Impression.Visible = True
            btn_ts_Outils_Apercu.Visible = True
            mnu_Apercu.Visible = True
            btn_ts_Outils_Imprimer.Visible = True
            mnu_Imprimer.Visible = True
            mnu_ConfigurerImpression.Visible = True
        Else
            btn_ts_Outils_Synchroniser.Text = g_Local.GetText("_#0608", "Synchroniser les news")
            mnu_Synchroniser.Text = btn_ts_Outils_Synchroniser.Text
            btn_ts_Outils_Synchroniser.Visible = False
            mnu_GuideUtilisateur_CRM.Visible = False
            mnu_sep_Impression.Visible = False
            btn_ts_Outils_Apercu.Visible = False
            mnu_Apercu.Visible = False
            btn_ts_Outils_Imprimer.Visible = False
            mnu_Imprimer.Visible = False
            mnu_ConfigurerImpression.Visible = False
        End If

        ts_btn_Admin_User.Enabled = _oBag.UserProfile.Privilege.Get(ePrivilege.Server_Des_Users_Admin)
        ts_btn_Admin_Profil.Visible = g_WinUser.Option_CRM_Acceder
        ts_btn_Admin_Profil.Enabled = _oBag.UserProfile.Privilege.Get(ePrivilege.Server_Des_Users_Admin)
        ts_btn_Admin_Param.Enabled = _oBag.UserProfile.Privilege.Get(ePrivilege.Server_Paramètres_Admin)
        ts_btn_Admin_Meta.Enabled = _oBag.UserProfile.Privilege.Get(ePrivilege.Server_Paramètres_Admin)
        ts_btn_Admin_Meta.Visible = g_WinUser.Option_CRM_Acceder

        If Not (ts_btn_Admin_User.Enabled OrElse ts_btn_Admin_Param.Enabled OrElse ts_btn_Admin_Meta.Enabled) Then
            Me.ts_bar_Outlook.TabPages.Remove(Me.ts_cat_Administration)
        Else
            If Not Me.ts_bar_Outlook.TabPages.Contains(Me.ts_cat_Administration) Then
                Me.ts_bar_Outlook.TabPages.Add(Me.ts_cat_Administration)
            End If
        End If

        If _EcranCourant = -1 Then

            If bOption_CRM_Acceder Then
                ts_bar_Outlook.SelectedTab = ts_cat_Donnees
                ChangementAffichage_Accueil()
            Else
                ts_bar_Outlook.TabPages.Remove(ts_cat_Donnees)
                ts_bar_Outlook.SelectedTab = ts_cat_Administration
                ChangementAffichage_Admin()
            End If
        End If

        If _oBag.UserProfile.Privilege.ModificationAutorisee Then
            bar_Statut_PanelMode.Text = g_Local.GetText("_#0459", "Mode Modification")
        Else
            bar_Statut_PanelMode.Text = g_Local.GetText("_#0460", "Mode Consultation")
        End If

        txt_ts_Outils_Utilisateur.Text = g_WinUser.Nom & " " & g_WinUser.Prenom
        txt_ts_Outils_Environnement.Text = g_WinUser.Lib_env

        If g_WinUser.Lib_EquipeComEncadree = "Aucune" Then
            ts_Outils_Sep5.Visible = False
            txt_ts_Outils_EquipeEncadree.Visible = False
        Else
            ts_Outils_Sep5.Visible = True
            txt_ts_Outils_EquipeEncadree.Visible = True
            txt_ts_Outils_EquipeEncadree.Text = g_WinUser.Lib_EquipeComEncadree
        End If

        If g_WinUser.Option_CRM_Acceder Then
            cbo_VoirOpport.SelectedIndex = _IndexDepart_VoirOpport
            Opport_Filtrer_Liste()
            cbo_VoirAction.SelectedIndex = _IndexDepart_VoirAction
            Action_Filtrer_Liste()
        End If

        Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition

    End Sub

    Public Sub Formulaire_Synchro_Auto_Fichiers()

        If g_AppLayer.UserBaseSettings.Pref_Synchro_Actif Then
            Formulaire_Rafraichir_Fenetre_Chargement(CShort(93), g_Local.GetText("_#1055", "Synchronisation des fichiers"))
            g_WinLayer.Synchro_Auto_Fichiers_Liste_CRM()

            Dim curCube As eTypeCube
            For Each curCube In g_WinUser.Liste_Cube_User
                g_WinLayer.Synchro_Auto_Fichiers_Cube_Liste(curCube)
            Next
        End If

    End Sub

End Class
