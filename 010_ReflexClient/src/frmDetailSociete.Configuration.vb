' Sets up the company detail form: it loads icon sets from the assembly's "ReflexClient.resImages"
' resources into image lists for combo boxes and text boxes, binds the input controls to columns
' of ds_DetailSociete, and prepares the form for a given entry mode and relation type.
' Formulaire_Configurer is the public entry point. It first saves any pending input, then stores
' the mode, the relation type and the forced-group flag in form fields. Next it loads the lists
' and the record, resolves the relation type from the record when none was given, and finally
' limits "save as new" according to the user's profile rights.
#Region "Imports"
Imports ReflexClient.AppLayer
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports System.Resources
#End Region

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

    '-- share : Données membres

#Region "Methodes publiques"

    '-------------------------------------------------------------------------------------------
    Private Sub Formulaire_Charger_Images()

        '-- Define
        Dim Ressource = New ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        ' Each list is cleared before being filled, so calling this method again rebuilds the same
        ' indexes instead of appending duplicates. The single image here ends up at index 0, and
        ' three controls share it as their button image.
        With ima_Boutons
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("crm_proximite"))
            End With
        End With
        cbo_Sect_geo.ImageList = ima_Boutons
        cbo_Sect_geo.LbtnImage = ima_Boutons.Images(0)
        txt_Departement.LbtnImage = ima_Boutons.Images(0)
        txt_Region.LbtnImage = ima_Boutons.Images(0)

        'Images potentiel (support 44*16)
        '-- Load
        With ima_Potentiel
            ' The order of the Add calls fixes each image's index: 0 is "inconnu", and 1 to 5 are
            ' "etoiles0" to "etoiles4". cbo_Potentiel displays items from this list, so reordering
            ' these lines changes which icon appears.
            .ImageSize = New System.Drawing.Size(44, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("inconnu"))
                .Add(Ressource.GetObject("etoiles0"))
                .Add(Ressource.GetObject("etoiles1"))
                .Add(Ressource.GetObject("etoiles2"))
                .Add(Ressource.GetObject("etoiles3"))
                .Add(Ressource.GetObject("etoiles4"))
            End With
        End With
        cbo_Potentiel.ImageList = ima_Potentiel
        cbo_Potentiel.ImageItemVisible = True

        '-- Load
        With ima_Led
            .ImageSize = New System.Drawing.Size(52, 16)
            With .Images
                .Clear()
                ' The loop builds the names "led00sur10" to "led09sur10". The tenth image is added
                ' separately because "led0" & 10 would give "led010sur10". This makes 11 images,
                ' where index n shows n out of 10; for example, index 7 is "led07sur10".
                For i As Integer = 0 To 9
                    .Add(Ressource.GetObject("led0" & i.ToString & "sur10"))
                Next
                .Add(Ressource.GetObject("led10sur10"))
            End With
        End With

        '-- Load
        With ima_priorite
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("priBasse"))
                .Add(Ressource.GetObject("priNormale"))
                .Add(Ressource.GetObject("priHaute"))
            End With
        End With

        '-- Load
        With ima_Type_Relation
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                ' The same icon is added three times so that indexes 0, 1 and 2 show the same
                ' picture, while indexes 3 to 6 each get their own icon.
                .Add(Ressource.GetObject("crm_societe"))
                .Add(Ressource.GetObject("crm_societe"))
                .Add(Ressource.GetObject("crm_societe"))
                .Add(Ressource.GetObject("crm_opportunite"))
                .Add(Ressource.GetObject("crm_fournisseur"))
                .Add(Ressource.GetObject("crm_partenaire"))
                .Add(Ressource.GetObject("crm_concurrent"))
            End With
        End With

        '-- Load
        With ima_FamilleAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("action1"))
                .Add(Ressource.GetObject("action2"))
                .Add(Ressource.GetObject("action3"))
                .Add(Ressource.GetObject("action4"))
                .Add(Ressource.GetObject("action5"))
                .Add(Ressource.GetObject("action6"))
            End With
        End With

        '-- Load
        With ima_SensAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("actionEntrant"))
                .Add(Ressource.GetObject("actionSortant"))
            End With
        End With

        '-- Load
        With ima_EtatAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(Ressource.GetObject("etat_a_faire"))
                .Add(Ressource.GetObject("etat_en_cours"))
                .Add(Ressource.GetObject("etat_abandonne"))
                .Add(Ressource.GetObject("etat_termine"))
            End With
        End With


    End Sub

    '-------------------------------------------------------------------------------------------
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie, ByVal p_Type_Relation As StorageArea.eSchemaTypeRelation, ByVal p_Groupe_Force As Boolean) As Boolean

        '-- Define
        Dim rc As Boolean
        ' Holds the name of the profile right to test. It is filled only by the Select Case below.
        Dim strProfilDroit As String

        '-- Init var
        If _claHab Is Nothing Then _claHab = New claAppProfilChampSociete(g_WinUser.Id_Profil, Me)
        _claHab.AppProfil = g_AppProfil

        '-- Check
        If Societe_Saisie_Enregistrer(True) = False Then Return False

        '-- Init var
        _Formulaire_Groupe_Force = p_Groupe_Force
        ' These fields hold the current configuration for the rest of the form.
        ' _Formulaire_Type_Relation may still be replaced below when the caller passes Aucun.
        _Formulaire_Type_Relation = p_Type_Relation
        _ModeSaisie = p_Mode

        '-- Load table
        If p_Type_Relation <> eSchemaTypeRelation.Aucun Then Formulaire_Charger_Table_Type_Relation(p_Type_Relation)

        '-- Load table
        Contact_Plug_Liste()
        ' The contact list is plugged in before the record is initialised or loaded. _Win_Memo is
        ' later pointed at the same ds_ListeContact.
        SocieteGroupe_Plug_Liste()

        '-- Load
        If p_Mode = eModeSaisie.Creation Then
            ' Creation mode initialises a new entry. Any other mode loads the existing record and
            ' then refreshes the display. rc comes only from this step and is the method's return
            ' value.
            rc = Societe_Saisie_Initialiser()
        Else
            rc = Societe_Saisie_Charger(False)
            ChangementAffichage_general()
        End If

        ' This relies on the load above having filled Row_DetailSociete. The stored
        ' id_type_relation is cast to the enum, and that enum value then selects the reference
        ' table.
        If p_Type_Relation = eSchemaTypeRelation.Aucun Then
            _Formulaire_Type_Relation = CType(Row_DetailSociete.id_type_relation, eSchemaTypeRelation)
            'Charger la table de reference de l'objet .....
            Formulaire_Charger_Table_Type_Relation(_Formulaire_Type_Relation)
        End If

        '-- Controle du droit en création
        strProfilDroit = ""

        ' Only these six relation types map to a right name. Any other type keeps the string set
        ' just above.
        Select Case _Formulaire_Type_Relation
            Case eSchemaTypeRelation.Client
                strProfilDroit = "autorisation_saisie_client"
            Case eSchemaTypeRelation.Prospect
                strProfilDroit = "autorisation_saisie_prospect"
            Case eSchemaTypeRelation.Suspect
                strProfilDroit = "autorisation_saisie_suspect"
            Case eSchemaTypeRelation.Concurrent
                strProfilDroit = "autorisation_saisie_concurrent"
            Case eSchemaTypeRelation.Fournisseur
                strProfilDroit = "autorisation_saisie_fournisseur"
            Case eSchemaTypeRelation.Partenaire
                strProfilDroit = "autorisation_saisie_partenaire"
        End Select

        ' When the right is missing, both the menu entry and its toolbar button are disabled.
        ' Nothing here re-enables them, so a later call made with a right does not restore them.
        If g_AppProfil.TestRegistre(strProfilDroit) = False Then
            Me.mnu_Enregistrer_Nouveau.Enabled = False
            Me.btn_ts_Outils_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer_Nouveau.Enabled
        End If

        ' The split position is restored from the user's saved setting only when the form is not
        ' minimized. While minimized, the form has no usable client area.
        If Me.WindowState <> FormWindowState.Minimized Then Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition

        ' The memo window shares the form's contact dataset rather than loading its own.
        _Win_Memo.ds_ListeContact = ds_ListeContact

        ' Both view filters are reset to their first entry each time the form is configured.
        Me.cbo_VoirOpport.SelectedIndex = 0
        Me.cbo_VoirAction.SelectedIndex = 0

        '-- Exit Function
        Return rc

    End Function

    '-------------------------------------------------------------------------------------------
    ' PURPOSE : Lie les champs du formulaire contre la requete
    Private Sub Formulaire_Plug_Champs()

        ' Each control is bound with a "table.column" path into ds_DetailSociete. Nearly all of
        ' them target crmd_societe, so edits go straight into that row.
        cbo_Sect_activite.BindData(ds_DetailSociete, "crmd_societe.id_sect_activite")
        cbo_Sect_activite_2.BindData(ds_DetailSociete, "crmd_societe.id_sect_activite_2")
        cbo_Sect_activite_3.BindData(ds_DetailSociete, "crmd_societe.id_sect_activite_3")
        cbo_Dern_Etat.BindData(ds_DetailSociete, "crmd_societe.id_dern_etat")
        cbo_Validite.BindData(ds_DetailSociete, "crmd_societe.id_validite")
        txt_Montant_Encours.BindData(ds_DetailSociete, "crmd_societe.montant_encours")
        txt_Plafond_Autorise.BindData(ds_DetailSociete, "crmd_societe.montant_plafond")
        cbo_Mode_Reglement.BindData(ds_DetailSociete, "crmd_societe.id_mode_reglem")
        cbo_Echeance.BindData(ds_DetailSociete, "crmd_societe.id_echeance")
        cbo_Sect_geo.BindData(ds_DetailSociete, "crmd_societe.id_sect_geo")
        cbo_Commercial.BindData(ds_DetailSociete, "crmd_societe.id_commercial")
        cbo_Commercial_2.BindData(ds_DetailSociete, "crmd_societe.id_commercial_2")
        cbo_Commercial_3.BindData(ds_DetailSociete, "crmd_societe.id_commercial_3")
        cbo_Pays.BindData(ds_DetailSociete, "crmd_societe.cod_pays")
        txt_Adresse_1.BindData(ds_DetailSociete, "crmd_societe.adresse_1")
        txt_Adresse_2.BindData(ds_DetailSociete, "crmd_societe.adresse_2")
        txt_Adresse_3.BindData(ds_DetailSociete, "crmd_societe.adresse_3")
        txt_Code_postal.BindData(ds_DetailSociete, "crmd_societe.code_postal")
        txt_Ville.BindData(ds_DetailSociete, "crmd_societe.ville")
        cbo_Potentiel.BindData(ds_DetailSociete, "crmd_societe.id_potentiel")
        cbo_Ambiance.BindData(ds_DetailSociete, "crmd_societe.id_ambiance")
        cbo_Categorie.BindData(ds_DetailSociete, "crmd_societe.id_categorie")
        txt_Memo_Sect_activite.BindData(ds_DetailSociete, "crmd_societe.mem_sect_activite")
        txt_Memo_Groupe.BindData(ds_DetailSociete, "crmd_societe.memo_groupe")
        txt_Teleph_princip.BindData(ds_DetailSociete, "crmd_societe.teleph_princip")
        txt_Teleph_second.BindData(ds_DetailSociete, "crmd_societe.teleph_second")
        txt_site_web.BindData(ds_DetailSociete, "crmd_societe.site_web")
        txt_FAx.BindData(ds_DetailSociete, "crmd_societe.fax")
        txt_email.BindData(ds_DetailSociete, "crmd_societe.email")
        txt_Societe.BindData(ds_DetailSociete, "crmd_societe.lib_societe")
        txt_Etat_Province.BindData(ds_DetailSociete, "crmd_societe.etat_province")
        txt_Memo_Origine.BindData(ds_DetailSociete, "crmd_societe.mem_origin_contact")
        cbo_origine.BindData(ds_DetailSociete, "crmd_societe.id_origine")
        cbo_Suivi_affaire.BindData(ds_DetailSociete, "crmd_societe.id_suivi_affaire")
        txt_Financier.BindData(ds_DetailSociete, "crmd_societe.memo_financier")
        cbo_Score.BindData(ds_DetailSociete, "crmd_societe.id_score")
        txt_Annee_score.BindData(ds_DetailSociete, "crmd_societe.annee_score")
        txt_Annee_dern_res.BindData(ds_DetailSociete, "crmd_societe.annee_dern_res")
        txt_dern_res.BindData(ds_DetailSociete, "crmd_societe.dern_res_net_connu")
        txt_Annee_dern_CA.BindData(ds_DetailSociete, "crmd_societe.annee_dern_ca")
        txt_Dern_CA_connu.BindData(ds_DetailSociete, "crmd_societe.dern_ca_connu")
        txt_Cod_siren.BindData(ds_DetailSociete, "crmd_societe.cod_siren")
        txt_Cod_fin_siret.BindData(ds_DetailSociete, "crmd_societe.cod_fin_siret")
        cbo_Forme_juridique.BindData(ds_DetailSociete, "crmd_societe.id_forme_juridique")
        dat_date_creation.BindData(ds_DetailSociete, "crmd_societe.date_creation")
        txt_Cod_societe_erp.BindData(ds_DetailSociete, "crmd_societe.cod_societe_erp")
        txt_Effectif.BindData(ds_DetailSociete, "crmd_societe.effectif")
        ' This is the only binding that reads from the complement table instead of crmd_societe.
        txt_Contact_Principal.BindData(ds_DetailSociete, "complement.nom_prenom_contact")

        '-- MaxLength 
        txt_Societe.MaxLength = ds_DetailSociete.crmd_societe.lib_societeColumn.MaxLength
        ' Together with txt_Societe just above, these boxes take their length limit from the typed
        ' dataset's column schema. A user therefore cannot type more than the column allows.
        txt_Adresse_1.MaxLength = ds_DetailSociete.crmd_societe.adresse_1Column.MaxLength
        txt_Adresse_2.MaxLength = ds_DetailSociete.crmd_societe.adresse_2Column.MaxLength
        txt_Adresse_3.MaxLength = ds_DetailSociete.crmd_societe.adresse_3Column.MaxLength
        txt_Code_postal.MaxLength = ds_DetailSociete.crmd_societe.code_postalColumn.MaxLength
        txt_Ville.MaxLength = ds_DetailSociete.crmd_societe.villeColumn.MaxLength
        txt_Etat_Province.MaxLength = ds_DetailSociete.crmd_societe.etat_provinceColumn.MaxLength
        txt_site_web.MaxLength = ds_DetailSociete.crmd_societe.site_webColumn.MaxLength
        txt_email.MaxLength = ds_DetailSociete.crmd_societe.emailColumn.MaxLength


        ' Last known revenue and last result are shown as "K" followed by the currency symbol.
        ' Outstanding amount and authorised ceiling use the bare symbol.
        txt_Dern_CA_connu.RightUnit = "K" & g_AppLayer.Symb_Devise
        txt_dern_res.RightUnit = "K" & g_AppLayer.Symb_Devise

        txt_Montant_Encours.RightUnit = g_AppLayer.Symb_Devise
        txt_Plafond_Autorise.RightUnit = g_AppLayer.Symb_Devise

        ' txt_Lib_Naf uses the form's shared tooltip object.
        txt_Lib_Naf.ToolTip = _ToolTip

        '-- Load
        dt_Telephone = VSPhoneTextBox.LoadCountryTable(Application.StartupPath & "\xml\phone.xml")

        '-- set
        If dt_Telephone IsNot Nothing Then
            ' The country table comes from xml\phone.xml under the application's startup folder.
            ' If loading returns Nothing, none of the three phone fields receives a CountryTable.
            txt_Teleph_princip.CountryTable = dt_Telephone
            txt_Teleph_second.CountryTable = dt_Telephone
            txt_FAx.CountryTable = dt_Telephone
        End If

    End Sub

#End Region

End Class
