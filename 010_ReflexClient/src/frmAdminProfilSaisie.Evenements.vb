' Manages a profile-editing form through checkboxes, child dialogs and close flags.
' f_Lecture_Valeur_Registre turns the checkbox grid into "O"/"N" strings looked up by setting key.
' The Formulaire_Positionne_Creation_* routines keep that grid consistent: each creation box
' enables or clears the transformation boxes that lead to its record type. The field-permission
' handlers open frmAdminProfilChampSaisie in creation or modification mode, or delete a row, all
' against the shared dataset _dsDetailProfil and the grid row chosen in gri_ListeChampProfil.
' Form-level state shared across these members includes the close flags _Btn_OK_clic and
' _Btn_Escape_clic, the focus trackers _chkFocus and _chkFocusPrecedent, and
' _IdentifiantProfilChampAjout, which is carried from one add dialog to the next.
Imports System.Drawing.GraphicsPath
Imports System.Drawing.Drawing2D
Imports CalreVo.DataBase.Access
Imports CalreVo.Controls

Imports CalreVo.Kernel


Imports CalreVo.DataBase
Imports CalreVo.Schema
Imports CalreVo
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Net.Mail

Partial Public Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nested enum whose members take the default values 0, 1 and 2 in declaration order.
    ''' </summary>
    Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

    ''' <summary>
    ''' The values are set explicitly, so a stored or compared integer keeps its meaning even if the
    ''' members are reordered.
    ''' </summary>
    Enum e_Orientation
        Droite_Gauche = 0
        Haut_Bas = 1
        Gauche_Droite = 2
        Bas_Haut = 3
    End Enum

#Region "Fonction_Lecture_Valeur_Registre_Utilisateur"

    ''' <summary>
    ''' Maps a setting key to the state of one checkbox and returns "O" when that box is checked,
    ''' otherwise "N". There are 42 keys: six creation keys (autorisation_saisie_&lt;type&gt;) read
    ''' chk_crea_&lt;Type&gt;, six ERP-code keys (saisie_cod_erp_&lt;type&gt;) read
    ''' chk_erp_&lt;Type&gt;, and thirty transformation keys
    ''' (autorisation_transfo_&lt;source&gt;_&lt;target&gt;) read chk_&lt;Source&gt;_&lt;Target&gt;.
    ''' For example, "autorisation_transfo_client_prospect" returns "O" only while
    ''' chk_Client_Prospect is checked. The result reflects the controls at call time, so it depends
    ''' on the cascades applied by the Formulaire_Positionne_Creation_* routines.
    ''' </summary>
    Private Function f_Lecture_Valeur_Registre(ByVal p_cle As String) As String


        Dim v_Valeur_Registre As String
        ' Defaulting to "N" means both an unchecked box and a key not listed below give "N"; an
        ' unknown key never raises an error.
        v_Valeur_Registre = "N"


        ' The key must match one of the literals below as written; any other spelling falls
        ' through to the "N" default.
        Select Case p_cle

            ' Creation permissions, one per record type; each also drives the enabling of its
            ' transformation column through the CheckedChanged handlers further down.
            Case "autorisation_saisie_suspect"
                If chk_crea_Suspect.Checked Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_saisie_prospect"
                If chk_crea_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_saisie_client"
                If chk_crea_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_saisie_fournisseur"
                If chk_crea_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_saisie_partenaire"
                If chk_crea_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_saisie_concurrent"
                If chk_crea_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            ' ERP-code entry permissions. chk_erp_Suspect is always disabled and unchecked by
            ' Formulaire_Positionne_Creation_Suspect, so once that routine has run, this first
            ' case yields "N".
            Case "saisie_cod_erp_suspect"
                If chk_erp_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "saisie_cod_erp_prospect"
                If chk_erp_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "saisie_cod_erp_client"
                If chk_erp_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "saisie_cod_erp_fournisseur"
                If chk_erp_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "saisie_cod_erp_partenaire"
                If chk_erp_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "saisie_cod_erp_concurrent"
                If chk_erp_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            ' Transformation permissions, named source then target: "suspect_prospect" reads
            ' chk_Suspect_Prospect. Each of the six types has five targets, which gives thirty
            ' cases in all.
            Case "autorisation_transfo_suspect_prospect"
                If chk_Suspect_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_suspect_client"
                If chk_Suspect_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_suspect_fournisseur"
                If chk_Suspect_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_suspect_partenaire"
                If chk_Suspect_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_suspect_concurrent"
                If chk_Suspect_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            ' Prospect-source transformations; chk_Prospect_Suspect is also cleared whenever
            ' suspect creation is unchecked.
            Case "autorisation_transfo_prospect_suspect"
                If chk_Prospect_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_prospect_client"
                If chk_Prospect_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_prospect_fournisseur"
                If chk_Prospect_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_prospect_partenaire"
                If chk_Prospect_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_prospect_concurrent"
                If chk_Prospect_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            ' Client-source transformations. Their target boxes are cleared when the target type's
            ' creation box is unchecked, not when the client one is.
            Case "autorisation_transfo_client_suspect"
                If chk_Client_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_client_prospect"
                If chk_Client_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_client_fournisseur"
                If chk_Client_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_client_partenaire"
                If chk_Client_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_client_concurrent"
                If chk_Client_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            ' Fournisseur-source transformations, following the same source/target key pattern.
            Case "autorisation_transfo_fournisseur_suspect"
                If chk_Fournisseur_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_fournisseur_prospect"
                If chk_Fournisseur_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_fournisseur_client"
                If chk_Fournisseur_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_fournisseur_partenaire"
                If chk_Fournisseur_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            Case "autorisation_transfo_fournisseur_concurrent"
                If chk_Fournisseur_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            ' Partenaire-source transformations, following the same source/target key pattern.
            Case "autorisation_transfo_partenaire_suspect"
                If chk_Partenaire_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_partenaire_prospect"
                If chk_Partenaire_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_partenaire_client"
                If chk_Partenaire_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_partenaire_fournisseur"
                If chk_Partenaire_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_partenaire_concurrent"
                If chk_Partenaire_Concurrent.Checked = True Then
                    v_Valeur_Registre = "O"
                End If

            ' Concurrent-source transformations, the last group; a key beyond these falls back to
            ' the "N" default.
            Case "autorisation_transfo_concurrent_suspect"
                If chk_Concurrent_Suspect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_concurrent_prospect"
                If chk_Concurrent_Prospect.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_concurrent_client"
                If chk_Concurrent_Client.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_concurrent_fournisseur"
                If chk_Concurrent_Fournisseur.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
            Case "autorisation_transfo_concurrent_partenaire"
                If chk_Concurrent_Partenaire.Checked = True Then
                    v_Valeur_Registre = "O"
                End If
        End Select

        ' Single exit point: the value is either the "N" default or "O" set by the matching case.
        Return v_Valeur_Registre
    End Function

#End Region 'Fonction de Lecture Valeur Registre Utilisateur


#Region " Evènements "

#Region "Evènements du formulaire"

    ''' <summary>
    ''' Calls f_Affiche_Texte on every repaint of the form, so its drawing is redone whenever
    ''' Windows invalidates the window.
    ''' </summary>
    Private Sub frmAdminProfilSaisie_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        f_Affiche_Texte()
    End Sub

#End Region

#End Region 'Evènements

#Region " Gestion des Champs"


    ''' <summary>
    ''' Opens the field-permission dialog in creation mode for the current profile and reloads the
    ''' field list only when the dialog returns OK.
    ''' </summary>
    Private Sub Profil_Champ_Nouveau()


        Dim v_frmProfil_champ_saisie As frmAdminProfilChampSaisie = New frmAdminProfilChampSaisie

        ' Seeds the dialog with the identifier left by the previous add, so successive additions
        ' continue from it.
        v_frmProfil_champ_saisie.IdentifiantAjout = _IdentifiantProfilChampAjout

        ' -1 is passed as the field-permission id because no row exists yet in creation mode; the
        ' profile id comes from _IdProfilCourant.
        v_frmProfil_champ_saisie.Formulaire_Configurer(_oBag, eModeSaisie.Creation, _dsDetailProfil, _IdProfilCourant, -1)
        v_frmProfil_champ_saisie.StartPosition = FormStartPosition.CenterScreen
        If v_frmProfil_champ_saisie.ShowDialog() = DialogResult.OK Then
            Formulaire_Charge_Liste_Champs()
        End If
        ' The identifier is copied back whatever the dialog result, so a cancelled add still
        ' carries its value forward. This read has to come before Dispose below.
        _IdentifiantProfilChampAjout = v_frmProfil_champ_saisie.IdentifiantAjout
        v_frmProfil_champ_saisie.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the selected field permission in modification mode. With no grid selection it returns
    ''' False at once; callers in this file ignore the result.
    ''' </summary>
    Private Function Profil_Champ_Modifier() As Boolean

        Dim v_Index As Integer
        Dim v_Id_Profil_Champ As Int32
        'Préparation de la Fiche d'Affichage du Champ d'un profil
        Dim v_frmProfil_champ_saisie As frmAdminProfilChampSaisie = New frmAdminProfilChampSaisie
        Dim v_drvProfil_Champ As DataRowView
        Dim v_drwProfil_Champ As StorageArea.dsProfil1.crmp_profil_champRow
        ' A CurrentRowIndex of -1 means nothing is selected. The dialog built above is disposed
        ' before leaving so it is not left undisposed.
        If gri_ListeChampProfil.CurrentRowIndex = -1 Then
            Profil_Champ_Modifier = False
            v_frmProfil_champ_saisie.Dispose()
            Exit Function
        End If
        'Initialisation des données à partir de la sélection
        v_drvProfil_Champ = _dvListeChamp.Item(gri_ListeChampProfil.CurrentRowIndex)
        ' The grid's row index is used directly as an index into _dvListeChamp, so this relies on
        ' the grid showing the view's rows in the view's order.
        v_drwProfil_Champ = v_drvProfil_Champ.Row
        ' The index is kept so the same grid row can be reselected once the dialog closes.
        v_Index = gri_ListeChampProfil.CurrentRowIndex
        v_Id_Profil_Champ = v_drwProfil_Champ.id_profil_champ
        'Appel de la fiche de Modification du Champ
        v_frmProfil_champ_saisie.Formulaire_Configurer(_oBag, eModeSaisie.Modification, _dsDetailProfil, v_drwProfil_Champ.id_profil, v_Id_Profil_Champ)
        ' The profile id passed just above comes from the selected row itself, not from
        ' _IdProfilCourant as in creation mode.
        v_frmProfil_champ_saisie.StartPosition = FormStartPosition.CenterScreen
        ' On OK the saved row index is reselected so the edited line stays highlighted; the list
        ' is not reloaded here, unlike after a creation.
        If v_frmProfil_champ_saisie.ShowDialog() = DialogResult.OK Then
            gri_ListeChampProfil.Select(v_Index)
        End If
        ' The dialog is disposed on both the OK and cancel paths.
        v_frmProfil_champ_saisie.Dispose()
    End Function


    ''' <summary>
    ''' Asks for confirmation, then marks the selected field permission as deleted in
    ''' _dsDetailProfil. Nothing is written to a database here; the change stays in the dataset. As
    ''' in Profil_Champ_Modifier, no selection (-1) returns False straight away.
    ''' </summary>
    Private Function Profil_Champ_Supprimer() As Boolean

        Dim v_drvProfil_Champ As DataRowView
        Dim v_drwProfil_Champ As StorageArea.dsProfil1.crmp_profil_champRow

        If gri_ListeChampProfil.CurrentRowIndex = -1 Then
            Profil_Champ_Supprimer = False
            Exit Function
        End If

        ' Uses the same grid-index-to-view lookup as Profil_Champ_Modifier, with the same rule on
        ' row order.
        v_drvProfil_Champ = _dvListeChamp.Item(gri_ListeChampProfil.CurrentRowIndex)
        v_drwProfil_Champ = v_drvProfil_Champ.Row

        Dim v_idx As Integer = gri_ListeChampProfil.CurrentRowIndex

        ' The primary key is read here so the row can be found again in the typed table at
        ' deletion time.
        Dim v_Id_profil_champ As Int32 = v_drwProfil_Champ.id_profil_champ


        Dim v_str_Libelle As String



        ' Title of the confirmation box, fetched through g_Local with a key and a French text.
        Dim v_str_Titre As String = g_Local.GetText("_#1120", "Suppression d'un profil")

        ' %1 is filled with the field label reached through the row's data_ChampRow relation, and
        ' %2 with the label of the profile in _ProfilRow.
        v_str_Libelle = g_Local.GetText("_#1121", "Etes vous sûr de vouloir supprimer l'habilitation sur le champ %1 du profil %2 ?", v_drwProfil_Champ.data_ChampRow.lib_champ, _ProfilRow.lib_profil)


        ' Yes/No box with a question icon; only an explicit Yes leads to the delete, and No or
        ' closing the box leaves the dataset unchanged.
        If MsgBox(v_str_Libelle, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, v_str_Titre) = MsgBoxResult.Yes Then

            ' The row is fetched by primary key from crmp_profil_champ and Delete is called as a
            ' DataRow. A row added since the last AcceptChanges is removed outright; any other row
            ' is kept with state Deleted until changes are accepted.
            CType(_dsDetailProfil.crmp_profil_champ.FindByid_profil_champ(v_Id_profil_champ), DataRow).Delete()

        End If

    End Function

#End Region 'Gestion des Champs

#Region "Evènements"

#Region "Evènements du formulaire"

#Region "Tabcontrol Saisie"


    ''' <summary>
    ''' The General tab page calls f_Affiche_Texte on both Paint and Layout, so its drawing is
    ''' redone after resizes as well as repaints.
    ''' </summary>
    Private Sub ong_General_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ong_General.Paint
        f_Affiche_Texte()
    End Sub
    Private Sub ong_General_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ong_General.Layout
        f_Affiche_Texte()
    End Sub

#End Region

#Region "Boutons de Validation/Annulation"


    ''' <summary>
    ''' The cancel flag is set before Close, so it is already in place while the form goes through
    ''' its closing sequence.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True

        Close()

    End Sub

    ''' <summary>
    ''' Same pattern as cancel: the OK flag is set first, then the form is closed.
    ''' </summary>
    Private Sub btn_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        _Btn_OK_clic = True

        Close()

    End Sub
    ''' <summary>
    ''' Escape sets the same flag as the cancel button. MyBase.OnKeyDown is not called, so handlers
    ''' attached to the form's KeyDown event are not raised for any key.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True

            Close()
        End If
    End Sub
#End Region

#End Region

#Region " Gestion des Champs"

    ''' <summary>
    ''' Toolbar button for adding a field permission; all the work is in Profil_Champ_Nouveau.
    ''' </summary>
    Private Sub btn_ts_AdminChamp_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminChamp_Nouveau.Click
        Profil_Champ_Nouveau()
    End Sub

    ''' <summary>
    ''' The toolbar button and a grid double-click both lead to Profil_Champ_Modifier, which works
    ''' on the current row.
    ''' </summary>
    Private Sub btn_ts_AdminChamp_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminChamp_Modifier.Click
        Profil_Champ_Modifier()

    End Sub

    ''' <summary>
    ''' The cell position in the event arguments is not used; the edit follows CurrentRowIndex.
    ''' </summary>
    Private Sub gri_ListeChampProfil_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeChampProfil.DoubleClick
        Profil_Champ_Modifier()
    End Sub

    ''' <summary>
    ''' Deletion goes through Profil_Champ_Supprimer, which asks for confirmation first.
    ''' </summary>
    Private Sub btn_ts_AdminChamp_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminChamp_Supprimer.Click
        Profil_Champ_Supprimer()

    End Sub

#End Region

#Region " Controles "

    ''' <summary>
    ''' When Profil_Controle_Actif rejects the new state, the user is warned and the box is forced
    ''' back to checked.
    ''' </summary>
    Private Sub chk_actif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_actif.CheckedChanged
        Dim v_Message As String
        Dim v_Titre As String

        If Profil_Controle_Actif(chk_actif.Checked) = False Then
            v_Titre = g_Local.GetText("_#1102", "Modification d'un profil")
            v_Message = g_Local.GetText("_#0059", "Modification impossible") & " : " & g_Local.GetText("_#1122", "Vous ne pouvez pas désactiver ce profil, car il est associé à un utilisateur")
            MsgBox(v_Message, MsgBoxStyle.Exclamation, v_Titre)

            ' Setting Checked here raises CheckedChanged again, so this handler runs a second
            ' time, now with Checked = True.
            chk_actif.Checked = True

        End If



    End Sub

#End Region

#End Region

#Region "Création Suspect"

    ''' <summary>
    ''' Each creation checkbox re-runs its matching Formulaire_Positionne_Creation_* routine, so the
    ''' transformation boxes for that type follow every toggle.
    ''' </summary>
    Private Sub chk_crea_Suspect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Suspect.CheckedChanged
        Formulaire_Positionne_Creation_Suspect()
    End Sub

#End Region 'Création Suspect

#Region "Création Prospect"

    ''' <summary>
    ''' Toggling prospect creation re-applies the prospect column cascade.
    ''' </summary>
    Private Sub chk_crea_Prospect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Prospect.CheckedChanged
        Formulaire_Positionne_Creation_Prospect()
    End Sub

#End Region 'Création Prospect

#Region "Création Clients"

    ''' <summary>
    ''' Toggling client creation re-applies the client column cascade.
    ''' </summary>
    Private Sub chk_crea_Client_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Client.CheckedChanged
        Formulaire_Positionne_Creation_Client()
    End Sub

#End Region 'Création Clients

#Region "Création Concurrent"

    ''' <summary>
    ''' Toggling concurrent creation re-applies the concurrent column cascade.
    ''' </summary>
    Private Sub chk_crea_Concurrent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Concurrent.CheckedChanged
        Formulaire_Positionne_Creation_Concurrent()
    End Sub

#End Region 'Création Concurrent

#Region "Création Fournisseur"

    ''' <summary>
    ''' Toggling fournisseur creation re-applies the fournisseur column cascade.
    ''' </summary>
    Private Sub chk_crea_Fournisseur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Fournisseur.CheckedChanged
        Formulaire_Positionne_Creation_Fournisseur()
    End Sub

#End Region 'Création Fournisseur

#Region "Création Partenaire"

    ''' <summary>
    ''' Toggling partenaire creation re-applies the partenaire column cascade.
    ''' </summary>
    Private Sub chk_crea_Partenaire_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_crea_Partenaire.CheckedChanged
        Formulaire_Positionne_Creation_Partenaire()
    End Sub

#End Region 'Création Partenaire

    ''' <summary>
    ''' One handler for the Enter event of all 42 permission checkboxes (seven per type for six
    ''' types). It records the box gaining focus in _chkFocus and calls Refresh so that box repaints
    ''' at once.
    ''' </summary>
    Private Sub chk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        chk_Partenaire_Concurrent.Enter, chk_Partenaire_Fournisseur.Enter, chk_Partenaire_Client.Enter, chk_Partenaire_Prospect.Enter, chk_Partenaire_Suspect.Enter, chk_erp_Partenaire.Enter, chk_crea_Partenaire.Enter, _
        chk_Concurrent_Partenaire.Enter, chk_Concurrent_Fournisseur.Enter, chk_Concurrent_Client.Enter, chk_Concurrent_Prospect.Enter, chk_Concurrent_Suspect.Enter, chk_erp_Concurrent.Enter, chk_crea_Concurrent.Enter, _
        chk_Fournisseur_Partenaire.Enter, chk_Fournisseur_Concurrent.Enter, chk_Fournisseur_Client.Enter, chk_Fournisseur_Prospect.Enter, chk_Fournisseur_Suspect.Enter, chk_erp_Fournisseur.Enter, chk_crea_Fournisseur.Enter, _
        chk_Client_Partenaire.Enter, chk_Client_Concurrent.Enter, chk_Client_Fournisseur.Enter, chk_Client_Prospect.Enter, chk_Client_Suspect.Enter, chk_erp_Client.Enter, chk_crea_Client.Enter, _
        chk_Prospect_Partenaire.Enter, chk_Prospect_Concurrent.Enter, chk_Prospect_Fournisseur.Enter, chk_Prospect_Client.Enter, chk_Prospect_Suspect.Enter, chk_erp_Prospect.Enter, chk_crea_Prospect.Enter, _
        chk_Suspect_Partenaire.Enter, chk_Suspect_Concurrent.Enter, chk_Suspect_Fournisseur.Enter, chk_Suspect_Client.Enter, chk_Suspect_Prospect.Enter, chk_erp_Suspect.Enter, chk_crea_Suspect.Enter
        _chkFocus = sender
        _chkFocus.Refresh()
    End Sub

    ''' <summary>
    ''' Counterpart of chk_Enter for Leave: the box losing focus is stored in _chkFocusPrecedent and
    ''' refreshed straight away.
    ''' </summary>
    Private Sub chk__Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        chk_Partenaire_Concurrent.Leave, chk_Partenaire_Fournisseur.Leave, chk_Partenaire_Client.Leave, chk_Partenaire_Prospect.Leave, chk_Partenaire_Suspect.Leave, chk_erp_Partenaire.Leave, chk_crea_Partenaire.Leave, _
        chk_Concurrent_Partenaire.Leave, chk_Concurrent_Fournisseur.Leave, chk_Concurrent_Client.Leave, chk_Concurrent_Prospect.Leave, chk_Concurrent_Suspect.Leave, chk_erp_Concurrent.Leave, chk_crea_Concurrent.Leave, _
        chk_Fournisseur_Partenaire.Leave, chk_Fournisseur_Concurrent.Leave, chk_Fournisseur_Client.Leave, chk_Fournisseur_Prospect.Leave, chk_Fournisseur_Suspect.Leave, chk_erp_Fournisseur.Leave, chk_crea_Fournisseur.Leave, _
        chk_Client_Partenaire.Leave, chk_Client_Concurrent.Leave, chk_Client_Fournisseur.Leave, chk_Client_Prospect.Leave, chk_Client_Suspect.Leave, chk_erp_Client.Leave, chk_crea_Client.Leave, _
        chk_Prospect_Partenaire.Leave, chk_Prospect_Concurrent.Leave, chk_Prospect_Fournisseur.Leave, chk_Prospect_Client.Leave, chk_Prospect_Suspect.Leave, chk_erp_Prospect.Leave, chk_crea_Prospect.Leave, _
        chk_Suspect_Partenaire.Leave, chk_Suspect_Concurrent.Leave, chk_Suspect_Fournisseur.Leave, chk_Suspect_Client.Leave, chk_Suspect_Prospect.Leave, chk_erp_Suspect.Leave, chk_crea_Suspect.Leave
        _chkFocusPrecedent = sender
        _chkFocusPrecedent.Refresh()
    End Sub


#Region "Modularisation"
    'Partie consacré aux 3 couchent d'intelligence propres aux checkboxs

#Region "Creation Suspect"
    ''' <summary>
    ''' When suspect creation is checked, the five transformations whose target is Suspect are
    ''' enabled. When it is unchecked, they are disabled and unchecked, so f_Lecture_Valeur_Registre
    ''' then returns "N" for every "*_suspect" transformation key.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Suspect()

        If chk_crea_Suspect.Checked = True Then
            chk_Prospect_Suspect.Enabled = True
            chk_Client_Suspect.Enabled = True
            chk_Fournisseur_Suspect.Enabled = True
            chk_Partenaire_Suspect.Enabled = True
            chk_Concurrent_Suspect.Enabled = True
        Else
            chk_Prospect_Suspect.Enabled = False
            chk_Client_Suspect.Enabled = False
            chk_Fournisseur_Suspect.Enabled = False
            chk_Partenaire_Suspect.Enabled = False
            chk_Concurrent_Suspect.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Prospect_Suspect.Checked = False
            chk_Client_Suspect.Checked = False
            chk_Fournisseur_Suspect.Checked = False
            chk_Partenaire_Suspect.Checked = False
            chk_Concurrent_Suspect.Checked = False
        End If
        'Dans tout les cas on décoche la saisie et la saisie des code ERP qui ne rentre pas dans ce cadre.
        chk_erp_Suspect.Enabled = False
        ' Unlike the other five types, the suspect ERP box is cleared on both branches, not just
        ' when creation is off.
        chk_erp_Suspect.Checked = False


    End Sub
#End Region 'Creation Suspect

#Region "Creation Prospect"
    ''' <summary>
    ''' When prospect creation is checked, the five transformations targeting Prospect and the
    ''' prospect ERP box are enabled but not checked. When it is unchecked, all six are disabled and
    ''' unchecked.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Prospect()

        If chk_crea_Prospect.Checked = True Then
            chk_Client_Prospect.Enabled = True
            chk_Concurrent_Prospect.Enabled = True
            chk_Suspect_Prospect.Enabled = True
            chk_Partenaire_Prospect.Enabled = True
            chk_Fournisseur_Prospect.Enabled = True
            chk_erp_Prospect.Enabled = True
        Else
            chk_Client_Prospect.Enabled = False
            chk_Concurrent_Prospect.Enabled = False
            chk_Suspect_Prospect.Enabled = False
            chk_Partenaire_Prospect.Enabled = False
            chk_Fournisseur_Prospect.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Client_Prospect.Checked = False
            chk_Concurrent_Prospect.Checked = False
            chk_Suspect_Prospect.Checked = False
            chk_Partenaire_Prospect.Checked = False
            chk_Fournisseur_Prospect.Checked = False
            'Si la création n'est pas commandée alors la saisie des code ERP n'est pas commandée
            chk_erp_Prospect.Enabled = False
            chk_erp_Prospect.Checked = False

        End If


    End Sub
#End Region 'Creation Prospect

#Region "Creation Client"

    ''' <summary>
    ''' Same cascade for clients. For example, unchecking chk_crea_Client clears
    ''' chk_Prospect_Client, so "autorisation_transfo_prospect_client" then reads "N" whatever it
    ''' was before.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Client()

        If chk_crea_Client.Checked = True Then
            chk_Concurrent_Client.Enabled = True
            chk_Fournisseur_Client.Enabled = True
            chk_Partenaire_Client.Enabled = True
            chk_Prospect_Client.Enabled = True
            chk_Suspect_Client.Enabled = True
            ' The ERP box only becomes available here; its checked state is left to the user.
            chk_erp_Client.Enabled = True
        Else
            chk_Concurrent_Client.Enabled = False
            chk_Fournisseur_Client.Enabled = False
            chk_Partenaire_Client.Enabled = False
            chk_Prospect_Client.Enabled = False
            chk_Suspect_Client.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Concurrent_Client.Checked = False
            chk_Fournisseur_Client.Checked = False
            chk_Partenaire_Client.Checked = False
            chk_Prospect_Client.Checked = False
            chk_Suspect_Client.Checked = False
            'Si la création n'est pas commandée alors la saisie des code ERP n'est pas commandée.
            chk_erp_Client.Enabled = False
            chk_erp_Client.Checked = False

        End If


    End Sub
#End Region 'Creation Client

#Region "Creation Concurrent"

    ''' <summary>
    ''' Same cascade for concurrents: the five boxes with Concurrent as target, plus
    ''' chk_erp_Concurrent, follow chk_crea_Concurrent.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Concurrent()

        If chk_crea_Concurrent.Checked = True Then

            chk_Suspect_Concurrent.Enabled = True
            chk_Prospect_Concurrent.Enabled = True
            chk_Client_Concurrent.Enabled = True
            chk_Fournisseur_Concurrent.Enabled = True
            chk_Partenaire_Concurrent.Enabled = True
            chk_erp_Concurrent.Enabled = True

        Else
            ' Boxes are disabled before being unchecked; setting Checked in code still works on a
            ' disabled box.
            chk_Suspect_Concurrent.Enabled = False
            chk_Prospect_Concurrent.Enabled = False
            chk_Client_Concurrent.Enabled = False
            chk_Fournisseur_Concurrent.Enabled = False
            chk_Partenaire_Concurrent.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Suspect_Concurrent.Checked = False
            chk_Prospect_Concurrent.Checked = False
            chk_Client_Concurrent.Checked = False
            chk_Fournisseur_Concurrent.Checked = False
            chk_Partenaire_Concurrent.Checked = False
            'Si la création n'est pas commandée alors la saisie des code ERP n'est pas commandée
            chk_erp_Concurrent.Enabled = False
            chk_erp_Concurrent.Checked = False


        End If


    End Sub
#End Region 'Creation Concurrent

#Region "Creation Fournisseur"

    ''' <summary>
    ''' Same cascade for fournisseurs: enabling or disabling follows chk_crea_Fournisseur, and
    ''' unchecking happens only on the disable path.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Fournisseur()

        If chk_crea_Fournisseur.Checked = True Then
            chk_Suspect_Fournisseur.Enabled = True
            chk_Prospect_Fournisseur.Enabled = True
            chk_Client_Fournisseur.Enabled = True
            chk_Partenaire_Fournisseur.Enabled = True
            chk_Concurrent_Fournisseur.Enabled = True
            chk_erp_Fournisseur.Enabled = True
        Else
            chk_Suspect_Fournisseur.Enabled = False
            chk_Prospect_Fournisseur.Enabled = False
            chk_Client_Fournisseur.Enabled = False
            chk_Partenaire_Fournisseur.Enabled = False
            chk_Concurrent_Fournisseur.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Suspect_Fournisseur.Checked = False
            chk_Prospect_Fournisseur.Checked = False
            chk_Client_Fournisseur.Checked = False
            chk_Partenaire_Fournisseur.Checked = False
            chk_Concurrent_Fournisseur.Checked = False
            'Décochage de la saisie des code ERP
            chk_erp_Fournisseur.Enabled = False
            chk_erp_Fournisseur.Checked = False

        End If


    End Sub
#End Region 'Creation Fournisseur

#Region "Creation Partenaire"

    ''' <summary>
    ''' Same cascade for partenaires. Together the six routines keep this rule: a transformation
    ''' toward a type can stay checked only while creating that type is allowed.
    ''' </summary>
    Private Sub Formulaire_Positionne_Creation_Partenaire()

        If chk_crea_Partenaire.Checked = True Then
            chk_Suspect_Partenaire.Enabled = True
            chk_Prospect_Partenaire.Enabled = True
            chk_Client_Partenaire.Enabled = True
            chk_Fournisseur_Partenaire.Enabled = True
            chk_Concurrent_Partenaire.Enabled = True
            chk_erp_Partenaire.Enabled = True
        Else
            chk_Suspect_Partenaire.Enabled = False
            chk_Prospect_Partenaire.Enabled = False
            chk_Client_Partenaire.Enabled = False
            chk_Fournisseur_Partenaire.Enabled = False
            chk_Concurrent_Partenaire.Enabled = False
            'Décochage automatique des différents cas de transfo
            chk_Suspect_Partenaire.Checked = False
            chk_Prospect_Partenaire.Checked = False
            chk_Client_Partenaire.Checked = False
            chk_Fournisseur_Partenaire.Checked = False
            chk_Concurrent_Partenaire.Checked = False
            'Décochage automatique de la saisie des code ERP
            chk_erp_Partenaire.Enabled = False
            chk_erp_Partenaire.Checked = False

        End If



    End Sub


#End Region 'Creation Partenaire


#End Region 'Modularisation
End Class
