' Manages the rights part of the profile-editing form: resetting the creation, ERP-code and
' transformation check boxes, seeding the profile's crmp_profil_regis rows with keyed "N" values,
' and copying the screen back into _dsDetailProfil. Profil_Saisie_Valider fills the dataset
' through Profil_Enregistre_Informations and then asks _AppProfil to check it. Profil_Data_Creer
' and Profil_Data_Modifier hand the same dataset to _AppProfil and accept its changes only on
' success, while Profil_Data_Annuler rolls back every pending change.
' Profil_Enregistre_Informations and Profil_Controle_Actif both treat the first crmp_profil row as
' the profile being edited. f_Affiche_Texte paints localised header labels from _tabTextesLoc and
' frames the current and previous focused check boxes.
Imports CalreVo.Controls
Imports CalreVo.Tools
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

#Region " Attributes "

#End Region

#Region " CheckBox "

#Region "précision des accès en saisie/lecture des champs"

#Region "Initialisation"

    ''' <summary>
    ''' Unchecks the rights matrix. There are five creation boxes, with none for suspect, and six
    ''' ERP-code boxes. There are thirty transformation boxes, one for each ordered pair of the six
    ''' kinds, such as chk_Prospect_Client. Only Checked is changed; every other property of the
    ''' boxes is left as it was.
    ''' </summary>
    Private Sub Profil_Initialise_CheckBox()

        ' Initialisation des cases à cocher
        chk_crea_Client.Checked = False
        chk_crea_Concurrent.Checked = False
        chk_crea_Fournisseur.Checked = False
        chk_crea_Partenaire.Checked = False
        chk_crea_Prospect.Checked = False

        ' Saisie du code ERP
        chk_erp_Client.Checked = False
        chk_erp_Concurrent.Checked = False
        chk_erp_Fournisseur.Checked = False
        chk_erp_Partenaire.Checked = False
        chk_erp_Prospect.Checked = False
        chk_erp_Suspect.Checked = False

        ' Initialisation "transformations"
        chk_Suspect_Client.Checked = False
        chk_Suspect_Concurrent.Checked = False
        chk_Suspect_Fournisseur.Checked = False
        chk_Suspect_Partenaire.Checked = False
        chk_Suspect_Prospect.Checked = False

        ' Same pattern for each source kind: the first word is the kind being converted and the
        ' second the kind it may become. That gives five boxes per source and no box from a kind
        ' to itself.
        chk_Prospect_Client.Checked = False
        chk_Prospect_Concurrent.Checked = False
        chk_Prospect_Fournisseur.Checked = False
        chk_Prospect_Partenaire.Checked = False
        chk_Prospect_Suspect.Checked = False

        chk_Client_Concurrent.Checked = False
        chk_Client_Fournisseur.Checked = False
        chk_Client_Partenaire.Checked = False
        chk_Client_Prospect.Checked = False
        chk_Client_Suspect.Checked = False

        chk_Fournisseur_Client.Checked = False
        chk_Fournisseur_Concurrent.Checked = False
        chk_Fournisseur_Partenaire.Checked = False
        chk_Fournisseur_Prospect.Checked = False
        chk_Fournisseur_Suspect.Checked = False

        chk_Concurrent_Client.Checked = False
        chk_Concurrent_Fournisseur.Checked = False
        chk_Concurrent_Partenaire.Checked = False
        chk_Concurrent_Prospect.Checked = False
        chk_Concurrent_Suspect.Checked = False

        chk_Partenaire_Client.Checked = False
        chk_Partenaire_Concurrent.Checked = False
        chk_Partenaire_Fournisseur.Checked = False
        chk_Partenaire_Prospect.Checked = False
        chk_Partenaire_Suspect.Checked = False

    End Sub

#End Region

#Region "Chargement"

    Private Sub Profil_Charge_CheckBox()
    End Sub

#End Region

#Region "Modification dans le DataSet"

    ''' <summary>
    ''' Adds the default rights rows for a new profile through 42 calls to
    ''' _AppProfil.New_Profil_Regis. After each call, the row's cle is set and its valeur becomes
    ''' "N" whenever the call left a row in poProfilRegisRow. Keys follow three patterns:
    ''' autorisation_saisie_&lt;kind&gt; and saisie_cod_erp_&lt;kind&gt; for the six kinds, and
    ''' autorisation_transfo_&lt;from&gt;_&lt;to&gt; for the thirty ordered pairs.
    ''' </summary>
    Private Function Profil_Initialise_Registre() As Boolean

        Dim pId_Profil As Integer
        Dim poProfilRegisRow As dsProfil1.crmp_profil_regisRow

        ' The same id, -1, is passed unchanged to every call; nothing in this method alters it.
        pId_Profil = -1
        poProfilRegisRow = Nothing

        ' Any exception from a call or a field assignment jumps to the Catch, and the method
        ' returns False. The steps already done before it are not undone here, so a caller wanting
        ' the earlier dataset state has to roll back itself, for instance through
        ' Profil_Data_Annuler.
        Try
            ' Saisie des informations "suspects"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            ' Both fields are set only when the call left a row; otherwise this key is skipped and
            ' no "N" is stored for it.
            If Not poProfilRegisRow Is Nothing Then
                ' These cle strings are what Profil_Enregistre_Informations later passes to
                ' f_Lecture_Valeur_Registre, once per row, to fetch each row's new valeur.
                poProfilRegisRow.cle = "autorisation_saisie_suspect"
                ' "N" is the starting value for every key. Profil_Enregistre_Informations replaces
                ' it only when the value returned for the key differs.
                poProfilRegisRow.valeur = "N"
            End If

            ' Saisie des informations "Prospects"
            poProfilRegisRow = Nothing
            ' poProfilRegisRow was reset just above, so the Nothing test after this call reflects
            ' this call alone rather than the row left from the previous key.
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_saisie_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Saisie des informations "clients"
            poProfilRegisRow = Nothing
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_saisie_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Saisie des informations "fournisseurs"
            poProfilRegisRow = Nothing
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_saisie_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Saisie des informations "partenaires"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_saisie_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Saisie des informations "concurrents"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_saisie_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - suspect
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            ' ERP-code block: one saisie_cod_erp_<kind> key for each of the six kinds, in the
            ' order suspect, prospect, client, fournisseur, partenaire, concurrent, each built the
            ' same way as above.
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - prospect
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - client
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - fournisseur
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - partenaire
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation de la saisie du code ERP - concurrent
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "saisie_cod_erp_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            ' Transformation block: thirty keys, grouped by source kind in the order suspect,
            ' prospect, client, fournisseur, partenaire, concurrent. Each source lists the other
            ' five kinds as targets.
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_suspect_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_suspect_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_suspect_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_suspect_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_suspect_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_prospect_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_prospect_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_prospect_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_prospect_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_prospect_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_client_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_client_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_client_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_client_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_client_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_fournisseur_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_fournisseur_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_fournisseur_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_fournisseur_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_fournisseur_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_partenaire_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_partenaire_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_partenaire_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_partenaire_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_partenaire_concurrent"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_concurrent_suspect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_concurrent_prospect"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_concurrent_client"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_concurrent_fournisseur"
                poProfilRegisRow.valeur = "N"
            End If

            ' Initialisation "transformations"
            _AppProfil.New_Profil_Regis(_dsDetailProfil, poProfilRegisRow, pId_Profil)
            If Not poProfilRegisRow Is Nothing Then
                poProfilRegisRow.cle = "autorisation_transfo_concurrent_partenaire"
                poProfilRegisRow.valeur = "N"
            End If

        Catch ex As Exception
            ' Any failure ends here with False and no message; the exception detail goes no
            ' further.
            Return False
        End Try

        ' Reached only when all 42 calls and assignments ran without an exception, whether or not
        ' each call produced a row.
        Return True
    End Function

#End Region

#End Region

#End Region

#Region "Enregistrement de l'interface"

    ''' <summary>
    ''' Returns False when copying the screen into the dataset fails or when the consistency check
    ''' fails (after showing ErrorMsg); in VB, Exit Function in a Boolean function returns False.
    ''' </summary>
    Private Function Profil_Saisie_Valider() As Boolean

        ' Vérification de la saisie
        _oVSCtlManager.Valider_Saisie_VSTextBox(ong_General.Controls)

        ' Enregistrer dans le dataSet sur la base de l'affichage
        If Not Profil_Enregistre_Informations() Then
            ' Message interne
            MsgBox("Internal Error - Unable to write datas in dataset", MsgBoxStyle.Information, g_Local.GetText("_#1118", "Internal Error"))
            ' Stops before the consistency check. That check reads _dsDetailProfil and would
            ' otherwise judge values that were not copied from the screen.
            Exit Function
        End If

        ' Contrôle de la cohérence des informations saisies
        If Not _AppProfil.Controle_Valeur_Enregistrements(_dsDetailProfil) Then
            ' The consistency check reports its problem and stops the function, so nothing is saved.
            MsgBox(_AppProfil.ErrorMsg, MsgBoxStyle.Information, g_Local.GetText("_#1119", "Contrôle des informations"))
            Exit Function
        End If

        ' True means the screen values were copied into _dsDetailProfil and
        ' Controle_Valeur_Enregistrements returned True. This method itself calls neither
        ' Add_Detail_Profil nor Update_Detail_Profil.
        Return True

    End Function

    ''' <summary>
    ''' Undoes every change made to _dsDetailProfil since its last AcceptChanges: added rows, such
    ''' as those from Profil_Initialise_Registre, are removed, and modified rows get their original
    ''' values back. Profil_Data_Creer and Profil_Data_Modifier call AcceptChanges after a
    ''' successful save, so cancelling afterwards keeps the saved values.
    ''' </summary>
    Private Function Profil_Data_Annuler() As Boolean

        Try
            ' Effacer toutes les informations saisies
            _dsDetailProfil.RejectChanges()

        Catch ex As Exception
            ' False only when RejectChanges itself throws.
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Sends the whole _dsDetailProfil to _AppProfil.Add_Detail_Profil. On failure it shows the
    ''' localised message followed by ErrorMsg and returns False. It neither accepts nor rejects the
    ''' pending changes then, so they remain for a retry or for Profil_Data_Annuler.
    ''' </summary>
    Private Function Profil_Data_Creer() As Boolean

        ' Sauvegarder les informations
        If Not _AppProfil.Add_Detail_Profil(_dsDetailProfil) Then
            ' The text shown is the localised creation-failure label, a colon, then whatever
            ' _AppProfil.ErrorMsg holds after the failed call.
            MsgBox(g_Local.GetText("_#0058", "Création impossible") & " : " & _AppProfil.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#1116", "Création d'un profil"))
            Exit Function
        End If

        ' Accepting only after a successful save marks every row Unchanged, so a later
        ' Profil_Data_Annuler keeps the saved values and later edits start from this baseline.
        _dsDetailProfil.AcceptChanges()
        ' Set only on success; a failed attempt leaves the flag as it was.
        _SaisieEnregistree = True

        Return True

    End Function

    ''' <summary>
    ''' Same flow as Profil_Data_Creer but through Update_Detail_Profil, with its own localised
    ''' message and title.
    ''' </summary>
    Private Function Profil_Data_Modifier() As Boolean

        ' Sauvegarder les informations
        If Not _AppProfil.Update_Detail_Profil(_dsDetailProfil) Then
            MsgBox(g_Local.GetText("_#0059", "Modification impossible") & " : " & _AppProfil.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#1123", "Modification profil"))
            Exit Function
        End If

        ' Done after the update so that pending changes are not marked Unchanged when
        ' Update_Detail_Profil fails.
        _dsDetailProfil.AcceptChanges()
        _SaisieEnregistree = True

        Return True

    End Function

    ''' <summary>
    ''' Copies the screen into _dsDetailProfil: the name and the active flag go to the first
    ''' crmp_profil row, and every crmp_profil_regis row gets the value f_Lecture_Valeur_Registre
    ''' returns for its cle. It returns True once it finishes. An exception is not caught here and
    ''' reaches the caller.
    ''' </summary>
    Private Function Profil_Enregistre_Informations() As Boolean

        ' Precondition: crmp_profil holds at least one row, otherwise Rows.Item(0) throws. In
        ' creation mode the id comes from txt_IdProfil through Val then CInt: "12abc" gives 12,
        ' "3.6" gives 4, and text not starting with a number gives 0.
        Dim poDSProfilRow As dsProfil1.crmp_profilRow = _dsDetailProfil.crmp_profil.Rows.Item(0)
        Dim poProfilRegisRow As dsProfil1.crmp_profil_regisRow
        Dim pstrValeur As String

        ' Modif pour les création de profils (the box of a new profile is empty: its id stays 0 until Add_Detail_Profil gives one)
        If _ModeSaisieProfil = eModeSaisie.Creation Then poDSProfilRow.id_profil = CInt(Val(txt_IdProfil.BoxText))

        ' Each field is written only when it differs from the screen, so values that already match
        ' are not assigned at all.
        If poDSProfilRow.lib_profil <> txt_NomProfil.Text Then
            poDSProfilRow.lib_profil = txt_NomProfil.Text
        End If

        ' Actif
        If poDSProfilRow.actif <> chk_actif.Checked Then
            poDSProfilRow.actif = chk_actif.Checked
        End If

        ' Every registry row is visited whatever its key, including rows added by
        ' Profil_Initialise_Registre. Only rows whose returned value differs from the stored one
        ' are written.
        For Each poProfilRegisRow In _dsDetailProfil.crmp_profil_regis.Rows
            pstrValeur = f_Lecture_Valeur_Registre(poProfilRegisRow.cle)
            If poProfilRegisRow.valeur <> pstrValeur Then
                poProfilRegisRow.valeur = pstrValeur
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Guards deactivation. When p_blnActif is True the result is always True. When it is False,
    ''' the result is False if _AppProfil.Profil_Associer_User returns True for the id of the first
    ''' crmp_profil row. Example: p_blnActif False with that call True gives False; p_blnActif False
    ''' with that call False gives True.
    ''' </summary>
    Private Function Profil_Controle_Actif(ByVal p_blnActif As Boolean) As Boolean

        If Not p_blnActif Then
            Dim poProfilRow As dsProfil1.crmp_profilRow = _dsDetailProfil.crmp_profil.Rows.Item(0)
            If _AppProfil.Profil_Associer_User(poProfilRow.id_profil) Then
                Return False ' echec
            End If
        End If

        Return True
    End Function
#End Region


#Region "gestion de l'affichage en lecture seule ou en écriture des colonnes de droit des champs"
#Region "gestion des couleurs dans la grille"
    ''' <summary>
    ''' Mise en place des couleurs dans la grille des champs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProfilChamp_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        ' All colour choice lives in the grid's SetRowBrushes; this handler only forwards the
        ' format event arguments, so changing colours means changing that method.
        gri_ListeChampProfil.SetRowBrushes(e)

    End Sub
#End Region


    ''' <summary>
    ''' Paints the horizontal and vertical header labels of the rights matrix and the frames around
    ''' the focused and previously focused check boxes. The frames are drawn through CreateGraphics
    ''' outside any Paint event. They therefore last only until the parent repaints, and this method
    ''' must run again to restore them.
    ''' </summary>
    Private Sub f_Affiche_Texte()
        Dim pfnt_PoliceTexte As System.Drawing.Font
        Dim colPen As Pen
        Dim pen As Pen
        Dim prectClipBounds As Rectangle

        ' Mono lays the tab out while InitializeComponent runs, before Formulaire_Configurer has localised the labels.
        If _tabTextesLoc Is Nothing Then Exit Sub

        ' One Arial font is created per call for all labels and disposed at the end of the method.
        pfnt_PoliceTexte = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Regular)

        ' Row headers, drawn left to right: _tabTextesLoc entries 1 to 6 label the six kinds and
        ' entry 9 the transformation panel. With indexes up to 9 read here, _tabTextesLoc needs at
        ' least ten elements or these calls throw.
        DessineTexte(_tabTextesLoc(1), pnl_H_Suspect, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(2), pnl_H_Prospect, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(3), pnl_H_Client, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(4), pnl_H_Fournisseur, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(5), pnl_H_Concurrent, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(6), pnl_H_Partenaire, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(9), pnl_H_Transformation, e_Orientation.Gauche_Droite, VerticalAlignment.Center, HorizontalAlignment.Left, 12, pfnt_PoliceTexte, Nothing)

        ' Column headers, drawn bottom to top, reuse entries 1 to 6 for the six kinds, so a label
        ' changed there changes both headers. Entries 7 and 8 label the creation and ERP-code
        ' columns.
        DessineTexte(_tabTextesLoc(1), pnl_V_Suspect, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(2), pnl_V_Prospect, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(3), pnl_V_Client, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(4), pnl_V_Fournisseur, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(5), pnl_V_Concurrent, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(6), pnl_V_Partenaire, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(7), pnl_V_creation, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)
        DessineTexte(_tabTextesLoc(8), pnl_V_SaisieERP, e_Orientation.Bas_Haut, VerticalAlignment.Bottom, HorizontalAlignment.Center, 12, pfnt_PoliceTexte, Nothing)

        ' Dashed black pen for the frame around the focused check box; the previously focused box
        ' is framed in solid light gray further down.
        colPen = New Pen(Drawing.Color.Black, 1)
        colPen.DashStyle = Drawing2D.DashStyle.Dash

        ' mettre en gras la lisibilité du texte
        If Not _chkFocus Is Nothing Then
            ' The frame goes on the check box's parent, not on the box. All four rectangle values
            ' are overwritten, giving a fixed 27 by 24 frame at (1, 1) whatever the parent's size.
            scg = _chkFocus.Parent.CreateGraphics()
            prectClipBounds = _chkFocus.Parent.ClientRectangle
            prectClipBounds.X() = 1
            prectClipBounds.Y() = 1
            prectClipBounds.Width() = 27
            prectClipBounds.Height() = 24
            scg.DrawRectangle(colPen, prectClipBounds)
            scg.Dispose()
        End If

        ' Same fixed 27 by 24 rectangle at (1, 1), so the gray frame lands exactly where the
        ' dashed one was drawn while that box had focus.
        If Not _chkFocusPrecedent Is Nothing Then
            pen = New Pen(Drawing.Color.LightGray, 1)

            scgPrec = _chkFocusPrecedent.Parent.CreateGraphics()
            prectClipBounds = _chkFocusPrecedent.Parent.ClientRectangle
            prectClipBounds.X() = 1
            prectClipBounds.Y() = 1
            prectClipBounds.Width() = 27
            prectClipBounds.Height() = 24
            scgPrec.DrawRectangle(pen, prectClipBounds)
            scgPrec.Dispose()
            pen.Dispose()
        End If

        colPen.Dispose()
        pfnt_PoliceTexte.Dispose()


    End Sub

#End Region

End Class
