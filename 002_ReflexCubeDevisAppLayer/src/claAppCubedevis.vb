''' <summary>
''' Sets up a quote cube over the crmk_devis table and refines the generic cube behaviour inherited
''' from the base class. Both constructors run the base constructor, fill the table and feature
''' settings, and then either scan or initialise the cube.
''' MiseAJour_Actualiser_Parametres_Configuration loads registry-backed parameter flags and labels,
''' and Completer_Table_Categories reads those same arrays to show or hide columns. Both fill
''' overrides rebuild the shared Filtre_Specifique string of " AND …" fragments before handing off
''' to the base fill.
''' </summary>
Public Class claAppCubedevis
    Inherits ReflexClient.AppLayer.claAppCubeAbstract

#Region "Implémentation claAppCubeAbstract"

    ''' <summary>
    ''' This constructor passes False for both origin flags and ends with Scanner_Cube instead of
    ''' Initialiser_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As ReflexClient.StorageArea.claBag)
        MyBase.New(p_oBag, False, False)
        f_Configurer_Cube()
        Scanner_Cube()
    End Sub
    Public Sub New(ByVal p_oBag As ReflexClient.StorageArea.claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        ' Configuration runs before Initialiser_Cube, so initialisation sees the quote table, key
        ' and settings rather than unset fields.
        f_Configurer_Cube()
        Initialiser_Cube()
    End Sub

    Private Sub f_Configurer_Cube()
        _TypeCube = ReflexClient.StorageArea.eTypeCube.Devis
        _Abreviation = "dev"

        _IdTableCube = ReflexClient.StorageArea.eSchemaTable.crmk_devis
        _NomTableCube = "crmk_devis"
        _AbreviationTableCube = "dev"
        ' The composite key is one semicolon-separated string of three columns.
        _PrimaryKeyTableCube = "id_env;num_devis;lig_devis"
        _NomTableRestriction = "crmk_commercial"

        _Config_frmListe_Options = True
        _Config_FiltreCommerciaux = True
        _Config_FiltreAcheteurs = False
        _Config_MesuresERP = False
        _Config_DepuisTablesCRM = False

        ' This is the registry key name later read into Filtre_Commerciaux_ou_Acheteurs to
        ' restrict rows by salesperson codes.
        CleReg_RestrictionCodesERP = "DevisCodCommerciauxERP"
    End Sub

    ''' <summary>
    ''' The filter uses num_devis and lig_devis but not id_env. A failed delete sets _NbEnrResult to
    ''' -1, and a successful one copies the count reported by _DataCube.
    ''' </summary>
    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
        Dim Filter As String = "num_devis = '" & p_datarow("num_devis").ToString().Replace("'", "''") & "' AND lig_devis = " & p_datarow("lig_devis")

        If _DataCube.Delete_Record_TableCube(Filter, False) = False Then
            _NbEnrResult = -1
            Return False
        Else
            _NbEnrResult = _DataCube.NbEnrResult
        End If

        Return True
    End Function

    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()
        Filtre_Commerciaux_ou_Acheteurs = Registre_ReadKey(CleReg_RestrictionCodesERP, "", False)

        ' The flag defaults to the text "False" before CType, and a stored value that does not
        ' convert to Boolean raises an InvalidCastException.
        Parametre_Devis_znum(0).Actif = CType(Registre_ReadKey("ParametreDevisNum1Actif", "False", False), Boolean)
        Parametre_Devis_znum(0).Libelle = Registre_ReadKey("ParametreDevisNum1Libelle", "[zone_param_znum1]", False)
        Parametre_Devis_znum(1).Actif = CType(Registre_ReadKey("ParametreDevisNum2Actif", "False", False), Boolean)
        Parametre_Devis_znum(1).Libelle = Registre_ReadKey("ParametreDevisNum2Libelle", "[zone_param_znum2]", False)
        Parametre_Devis_znum(2).Actif = CType(Registre_ReadKey("ParametreDevisNum3Actif", "False", False), Boolean)
        Parametre_Devis_znum(2).Libelle = Registre_ReadKey("ParametreDevisNum3Libelle", "[zone_param_znum3]", False)

        ' Order header and statistic code parameters are forced off with empty labels for quotes,
        ' whatever the registry holds.
        Parametre_Entete_Commande.Actif = False
        Parametre_Entete_Commande.Libelle = ""
        Parametre_Entete_Commande_Ach.Actif = False
        Parametre_Entete_Commande_Ach.Libelle = ""

        Parametre_Code_Stat(0).Actif = False
        Parametre_Code_Stat(0).Libelle = ""
        Parametre_Code_Stat(1).Actif = False
        Parametre_Code_Stat(1).Libelle = ""
        Parametre_Code_Stat(2).Actif = False
        Parametre_Code_Stat(2).Libelle = ""
        Parametre_Code_Stat(3).Actif = False
        Parametre_Code_Stat(3).Libelle = ""

        Parametre_Client_zpar(0).Actif = CType(Registre_ReadKey("ParametreClientNum1Actif", "False", False), Boolean)
        Parametre_Client_zpar(0).Libelle = Registre_ReadKey("ParametreClientNum1Libelle", "[cod_cl_zpar1]", False)
        Parametre_Client_zpar(1).Actif = CType(Registre_ReadKey("ParametreClientNum2Actif", "False", False), Boolean)
        Parametre_Client_zpar(1).Libelle = Registre_ReadKey("ParametreClientNum2Libelle", "[cod_cl_zpar2]", False)
        Parametre_Client_zpar(2).Actif = CType(Registre_ReadKey("ParametreClientNum3Actif", "False", False), Boolean)
        Parametre_Client_zpar(2).Libelle = Registre_ReadKey("ParametreClientNum3Libelle", "[cod_cl_zpar3]", False)

        Parametre_Devise = Registre_ReadKey("Devise", "€", False)
    End Sub

    ''' <summary>
    ''' Loop counter i runs 1 to 3, while the arrays are indexed i - 1. For example, i = 2 handles
    ''' zone_param_znum2 with Parametre_Devis_znum(1).
    ''' </summary>
    Public Overrides Sub Completer_Table_Categories()
        Dim Apparaitre As Boolean
        Dim Nom_du_Champ As String
        Dim dt_CubeChamp As ReflexClient.StorageArea.dsCubeSchema.dtCubeChampDataTable = _dsCubeSchema.dtCubeChamp

        For i As Integer = 1 To 3
            'Affiche les variables de paramètres--------------------------------------------------------
            Nom_du_Champ = "zone_param_znum" & i.ToString
            ' A column appears only when its parameter is active and f_Accepter_Colonne accepts
            ' it. Otherwise it is switched off, and the registry label is passed in either case.
            Apparaitre = Parametre_Devis_znum(i - 1).Actif AndAlso f_Accepter_Colonne(Nom_du_Champ)
            f_Activer_ou_Desactiver_Colonne(Nom_du_Champ, Parametre_Devis_znum(i - 1).Libelle, Apparaitre)

            Nom_du_Champ = "cod_cl_zpar" & i.ToString
            Apparaitre = Parametre_Client_zpar(i - 1).Actif AndAlso f_Accepter_Colonne(Nom_du_Champ)
            f_Activer_ou_Desactiver_Colonne(Nom_du_Champ, Parametre_Client_zpar(i - 1).Libelle, Apparaitre)
            'Fin Affiche les variables de paramètres----------------------------------------------------
        Next

        ' The per-thousand variant is hidden together with p_rev_frais whenever the base column is
        ' rejected.
        If f_Accepter_Colonne("p_rev_frais") = False Then
            f_Desactiver_Colonne("p_rev_frais")
            f_Desactiver_Colonne("p_rev_frais_1000")
        End If

        dt_CubeChamp = Nothing
    End Sub

    Public Overrides Sub Fill_Cube(ByVal ds As System.Data.DataSet, ByVal p_demande_requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        ' The filter is reset on every call so fragments from an earlier fill do not pile up.
        Filtre_Specifique = ""

        'filtre non annulés
        If FiltreInclureAnnules = False Then
            Filtre_Specifique = " AND cub.annule = 0 "
        End If
        'Filtre restriction codes ERP
        If String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) = False Then
            ' The restriction is added only when the registry list is non-empty, and it applies to
            ' the cod_commercial column.
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If
        'Filtre selon représentatif
        Filtre_Specifique &= " AND cub.representatif = 1"
        'Filtre Uniquement acceptés
        If FiltreUniquementAcceptes = True Then
            Filtre_Specifique &= " AND cub.devis_accepte = 1 "
        End If

        'Filtre Uniquement renouvellement
        If FiltreUniquementRenouvellement = True Then
            Filtre_Specifique &= " AND cub.renouvellement = 1 "
        End If

        ' With cancelled quotes excluded and accepted-only on, the filter is now " AND cub.annule
        ' = 0  AND cub.representatif = 1 AND cub.devis_accepte = 1 ".
        MyBase.Fill_Cube(ds, p_demande_requete)
    End Sub

    ''' <summary>
    ''' This mirrors Fill_Cube's filter building for list queries and then delegates to the base
    ''' list fill.
    ''' </summary>
    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As System.Data.DataSet, _
                                       ByVal dt_Champs As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable, _
                                       ByVal p_Demande_Requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        'construction pour restriction RESET
        Filtre_Specifique = ""

        'filtre non annulés
        If FiltreInclureAnnules = False Then
            Filtre_Specifique = " AND cub.annule = 0 "
        End If

        'Filtre restriction codes ERP
        If String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) = False Then
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If

        'Filtre selon représentatif
        If FiltreUniquementRepresentatifs = True Then
            Filtre_Specifique &= " AND cub.representatif = 1 "
        End If
        'Filtre Uniquement acceptés
        If FiltreUniquementAcceptes = True Then
            Filtre_Specifique &= " AND cub.devis_accepte = 1 "
        End If

        'Filtre Uniquement renouvellement
        If FiltreUniquementRenouvellement = True Then
            Filtre_Specifique &= " AND cub.renouvellement = 1 "
        End If

        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)
    End Sub

#End Region

End Class
