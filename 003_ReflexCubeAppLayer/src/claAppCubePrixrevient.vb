' Defines a cost-price cube over order lines that reads the table crmk_commande and is declared as
' a child of the order cube. Both constructors set the same fixed configuration before either
' scanning or initialising the cube. Registry values then decide which optional columns stay
' active in the cube schema and what label each one shows. Before each cube fill or list fill,
' Filtre_Specifique is cleared and rebuilt as a chain of " AND ..." clauses, in a fixed order:
' cancelled lines, then the sales-rep restriction, then order category and folder state. Only
' after that does control pass to the base class.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ReflexClient.AppLayer
Imports ReflexClient.MetaLayer
Imports ReflexClient.StorageArea
Imports ReflexClient.BusinessLayer

Public Class ClaAppCubePrixrevient
    Inherits ReflexClient.AppLayer.claAppCubeAbstract

    ''' <summary>
    ''' Passes False for both flags and ends with Scanner_Cube rather than Initialiser_Cube.
    ''' f_Configurer_Cube runs after the base constructor, so the table, key and flag fields are
    ''' already set by the time the cube is scanned.
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag)
        MyBase.New(p_oBag, False, False)
        f_Configurer_Cube()
        Scanner_Cube()
    End Sub

    ''' <summary>
    ''' Forwards the sync and company-record flags to the base class, then configures the cube and
    ''' initialises it instead of scanning it.
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        f_Configurer_Cube()
        Initialiser_Cube()
    End Sub

    ''' <summary>
    ''' Fills the protected fields inherited from the base cube class. The cube reads crmk_commande
    ''' under the alias "cde", restricts rows through crmk_commercial, and filters on sales reps,
    ''' never on buyers.
    ''' </summary>
    Private Sub f_Configurer_Cube()
        _TypeCube = eTypeCube.Prixrevient
        _TypeCubeParent = eTypeCube.Commande
        _Abreviation = "prv"
        _IdTableCube = eSchemaTable.crmk_commande
        _NomTableCube = "crmk_commande"
        _AbreviationTableCube = "cde"
        ' Composite key of three columns separated by semicolons: id_env, then num_commande, then
        ' lig_commande.
        _PrimaryKeyTableCube = "id_env;num_commande;lig_commande"
        _NomTableRestriction = "crmk_commercial"
        _Config_frmListe_Options = True
        _Config_FiltreCommerciaux = True
        _Config_FiltreAcheteurs = False
        _Config_MesuresERP = True
        _Config_DepuisTablesCRM = False
        ' Name of the registry key that holds the sales-rep codes;
        ' MiseAJour_Actualiser_Parametres_Configuration reads it into
        ' Filtre_Commerciaux_ou_Acheteurs.
        CleReg_RestrictionCodesERP = "PrixrevientCodCommerciauxERP"
    End Sub

    ''' <summary>
    ''' Identifies the row by num_commande and lig_commande only, even though the declared key also
    ''' contains id_env. Returns False and sets _NbEnrResult to -1 on failure; on success it copies
    ''' the row count reported by _DataCube.
    ''' </summary>
    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As System.Data.DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
        Dim l_Condition_Where As String = "num_commande = '" & p_datarow("num_commande").ToString().Replace("'", "''") & "' AND lig_commande = " & p_datarow("lig_commande")
        If Not _DataCube.Delete_Record_TableCube(l_Condition_Where, False) Then
            _NbEnrResult = -1
            Return False
        End If
        _NbEnrResult = _DataCube.NbEnrResult
        Return True
    End Function

    ''' <summary>
    ''' Registry reads fall back to the given default when the key is absent. The quote parameters
    ''' and the purchase-header parameter are always switched off here, with empty labels, whatever
    ''' the registry holds.
    ''' </summary>
    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()
        Filtre_Commerciaux_ou_Acheteurs = Registre_ReadKey(CleReg_RestrictionCodesERP, "", False)

        Parametre_Devis_znum(0).Actif = False
        Parametre_Devis_znum(0).Libelle = ""
        Parametre_Devis_znum(1).Actif = False
        Parametre_Devis_znum(1).Libelle = ""
        Parametre_Devis_znum(2).Actif = False
        Parametre_Devis_znum(2).Libelle = ""

        ' The "False" string default becomes a Boolean on assignment to Actif. Each default label
        ' is the bracketed column name, so an unconfigured column shows its raw field name.
        Parametre_Entete_Commande.Actif = Registre_ReadKey("ParametreEnteteCommandeActif", "False", False)
        Parametre_Entete_Commande.Libelle = Registre_ReadKey("ParametreEnteteCommandeLibelle", "[cod_zone_param_c1]", False)

        Parametre_Entete_Commande_Ach.Actif = False
        Parametre_Entete_Commande_Ach.Libelle = ""

        ' Slots 0 to 3 correspond to cod_stat_1 to cod_stat_4, the names
        ' Completer_Table_Categories builds in its first loop.
        Parametre_Code_Stat(0).Actif = Registre_ReadKey("ParametreFamilleStat1Actif", "False", False)
        Parametre_Code_Stat(0).Libelle = Registre_ReadKey("ParametreFamilleStat1Libelle", "[cod_stat_1]", False)
        Parametre_Code_Stat(1).Actif = Registre_ReadKey("ParametreFamilleStat2Actif", "False", False)
        Parametre_Code_Stat(1).Libelle = Registre_ReadKey("ParametreFamilleStat2Libelle", "[cod_stat_2]", False)
        Parametre_Code_Stat(2).Actif = Registre_ReadKey("ParametreFamilleStat3Actif", "False", False)
        Parametre_Code_Stat(2).Libelle = Registre_ReadKey("ParametreFamilleStat3Libelle", "[cod_stat_3]", False)
        Parametre_Code_Stat(3).Actif = Registre_ReadKey("ParametreFamilleStat4Actif", "False", False)
        Parametre_Code_Stat(3).Libelle = Registre_ReadKey("ParametreFamilleStat4Libelle", "[cod_stat_4]", False)

        ' Slots 0 to 2 correspond to cod_cl_zpar1 to cod_cl_zpar3, the names used in the second
        ' loop of Completer_Table_Categories.
        Parametre_Client_zpar(0).Actif = Registre_ReadKey("ParametreClientNum1Actif", "False", False)
        Parametre_Client_zpar(0).Libelle = Registre_ReadKey("ParametreClientNum1Libelle", "[cod_cl_zpar1]", False)
        Parametre_Client_zpar(1).Actif = Registre_ReadKey("ParametreClientNum2Actif", "False", False)
        Parametre_Client_zpar(1).Libelle = Registre_ReadKey("ParametreClientNum2Libelle", "[cod_cl_zpar2]", False)
        Parametre_Client_zpar(2).Actif = Registre_ReadKey("ParametreClientNum3Actif", "False", False)
        Parametre_Client_zpar(2).Libelle = Registre_ReadKey("ParametreClientNum3Libelle", "[cod_cl_zpar3]", False)

        ' The currency symbol defaults to the euro sign when the registry has no Devise key.
        Parametre_Devise = Registre_ReadKey("Devise", "€", False)
    End Sub

    ''' <summary>
    ''' A configurable column stays active only when its parameter is active and f_Accepter_Colonne
    ''' also accepts it; its label comes from the parameter. Each derived measure is then disabled
    ''' together with the unit column it depends on.
    ''' </summary>
    Public Overrides Sub Completer_Table_Categories()
        Dim l_Actif As Boolean
        Dim l_Nom_Champ As String
        Dim l_Accep_Qte_Retournee As Boolean
        Dim l_Accep_Poids_Uni_Brut As Boolean
        Dim l_Accep_Poids_Uni_Net As Boolean
        Dim l_Accep_Surf_Uni_Brute As Boolean
        Dim l_Accep_Surf_Uni_Nette As Boolean

        With _dsCubeSchema.dtCubeChamp
            For l_Idx As Integer = 1 To 4
                l_Nom_Champ = "cod_stat_" & l_Idx.ToString
                ' The loop runs from 1 while the array starts at 0. For example, l_Idx = 2 builds
                ' cod_stat_2 and reads Parametre_Code_Stat(1).
                l_Actif = Parametre_Code_Stat(l_Idx - 1).Actif AndAlso f_Accepter_Colonne(l_Nom_Champ)
                f_Activer_ou_Desactiver_Colonne(l_Nom_Champ, Parametre_Code_Stat(l_Idx - 1).Libelle, l_Actif)
            Next l_Idx

            For l_Idx As Integer = 1 To 3
                l_Nom_Champ = "cod_cl_zpar" & l_Idx.ToString
                l_Actif = Parametre_Client_zpar(l_Idx - 1).Actif AndAlso f_Accepter_Colonne(l_Nom_Champ)
                f_Activer_ou_Desactiver_Colonne(l_Nom_Champ, Parametre_Client_zpar(l_Idx - 1).Libelle, l_Actif)
            Next l_Idx

            l_Nom_Champ = "cod_zone_param_c1"
            l_Actif = Parametre_Entete_Commande.Actif AndAlso f_Accepter_Colonne(l_Nom_Champ)
            f_Activer_ou_Desactiver_Colonne(l_Nom_Champ, Parametre_Entete_Commande.Libelle, l_Actif)

            ' Acceptance of the five base unit columns is checked once here; every disable block
            ' below depends only on these five results.
            l_Accep_Qte_Retournee = f_Accepter_Colonne("qte_retournee")
            l_Accep_Poids_Uni_Brut = f_Accepter_Colonne("poids_uni_brut")
            l_Accep_Poids_Uni_Net = f_Accepter_Colonne("poids_uni_net")
            l_Accep_Surf_Uni_Brute = f_Accepter_Colonne("surface_uni_brute")
            l_Accep_Surf_Uni_Nette = f_Accepter_Colonne("surface_uni_nette")

            ' Gestion des listes de sélection V4
            If Not l_Accep_Qte_Retournee Then
                f_Desactiver_Colonne("qte_retournee")
                f_Desactiver_Colonne("mtt_ret_net")
                f_Desactiver_Colonne("mtt_ret_brut")
                f_Desactiver_Colonne("mtt_ret_rist")
            End If

            If Not l_Accep_Poids_Uni_Brut Then
                f_Desactiver_Colonne("poids_uni_brut")
                f_Desactiver_Colonne("poids_cde_brut")
                f_Desactiver_Colonne("poids_liv_brut")
                f_Desactiver_Colonne("poids_rsta_liv_brut")
                f_Desactiver_Colonne("poids_fac_brut")
                f_Desactiver_Colonne("poids_rsta_fac_brut")
            End If
            ' A returned-weight column needs both the returned quantity and the unit weight. If
            ' qte_retournee is accepted but poids_uni_brut is not, poids_ret_brut is still
            ' disabled here.
            If Not l_Accep_Qte_Retournee OrElse Not l_Accep_Poids_Uni_Brut Then
                f_Desactiver_Colonne("poids_ret_brut")
            End If

            If Not l_Accep_Poids_Uni_Net Then
                f_Desactiver_Colonne("poids_uni_net")
                f_Desactiver_Colonne("poids_cde_net")
                f_Desactiver_Colonne("poids_liv_net")
                f_Desactiver_Colonne("poids_rsta_liv_net")
                f_Desactiver_Colonne("poids_fac_net")
                f_Desactiver_Colonne("poids_rsta_fac_net")
                f_Desactiver_Colonne("PMV_1000kg")
            End If
            If Not l_Accep_Qte_Retournee OrElse Not l_Accep_Poids_Uni_Net Then
                f_Desactiver_Colonne("poids_ret_net")
            End If

            If Not l_Accep_Surf_Uni_Brute Then
                f_Desactiver_Colonne("surface_uni_brute")
                f_Desactiver_Colonne("surface_cde_brute")
                f_Desactiver_Colonne("surface_liv_brute")
                f_Desactiver_Colonne("surface_rsta_liv_brute")
                f_Desactiver_Colonne("surface_fac_brute")
                f_Desactiver_Colonne("surface_rsta_fac_brute")
            End If
            If Not l_Accep_Qte_Retournee OrElse Not l_Accep_Surf_Uni_Brute Then
                f_Desactiver_Colonne("surface_ret_brute")
            End If

            If Not l_Accep_Surf_Uni_Nette Then
                f_Desactiver_Colonne("surface_uni_nette")
                f_Desactiver_Colonne("surface_cde_nette")
                f_Desactiver_Colonne("surface_liv_nette")
                f_Desactiver_Colonne("surface_rsta_liv_nette")
                f_Desactiver_Colonne("surface_fac_nette")
                f_Desactiver_Colonne("surface_rsta_fac_nette")
                f_Desactiver_Colonne("PMV_1000m2")
            End If
            If Not l_Accep_Qte_Retournee OrElse Not l_Accep_Surf_Uni_Nette Then
                f_Desactiver_Colonne("surface_ret_nette")
            End If

            ' Average grammage combines net weight and net surface, so losing either one disables
            ' it.
            If Not l_Accep_Poids_Uni_Net OrElse Not l_Accep_Surf_Uni_Nette Then
                f_Desactiver_Colonne("grammage_moyen")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Appends clauses to Filtre_Specifique without resetting it, so the caller must clear it
    ''' first. The three category flags give eight cases; when all three are set, or none is, no
    ''' type clause is added. For example, commercial and other orders without production produce
    ''' "(cub.cde_commerciale = 1 OR (cub.cde_commerciale = 0 AND cub.cde_production = 0))".
    ''' </summary>
    Private Sub f_Construire_Filtre_Type_Commande()

        ' LE FILTRE PRINCIPAL SUR LE TYPE DES COMMANDES EST EFFECTUE POUR LE MOMENT DANS LA SYNTHESEV2 DE SQLSERVER
        '------------------------------------------------------------------------------------------------------------

        ' Les commandes commerciales et de production sont exclusives : une commande ne peut être
        ' qu'une commerciale ou de production - Les commandes autres peuvent être à la fois
        ' commerciales et de production

        If FiltreCategorie_Cde_Commerciale Then
            ' Commande commerciale demandée
            If FiltreCategorie_Cde_Production Then
                ' Commande production demandée
                If FiltreCategorie_Cde_Autre Then
                    ' Commandes autres illimitées, donc pas de filtre sur le type de commande
                Else
                    ' Commande autre non demandée - Les commandes commerciales et production sont demandées
                    Filtre_Specifique &= " AND (cub.cde_commerciale = 1 OR cub.cde_production = 1)"
                End If
            Else
                ' Commande production non demandée - Les commandes commerciales sont demandées
                If FiltreCategorie_Cde_Autre Then
                    ' Commandes autres demandées
                    Filtre_Specifique &= " AND (cub.cde_commerciale = 1 OR (cub.cde_commerciale = 0 AND cub.cde_production = 0))"
                Else
                    ' Commande autre non demandée - On veut juste les commandes commerciale
                    Filtre_Specifique &= " AND cub.cde_commerciale = 1"
                End If
            End If
        Else
            ' Commande commerciale non demandée
            If FiltreCategorie_Cde_Production Then
                ' Commande de production demandée
                If FiltreCategorie_Cde_Autre Then
                    ' Commande autre demandée
                    Filtre_Specifique &= " AND (cub.cde_production = 1 OR (cub.cde_commerciale = 0 AND cub.cde_production = 0))"
                Else
                    ' Commande autre non demandée
                    Filtre_Specifique &= " AND cub.cde_production = 1"
                End If
            Else
                ' Commande de production non demandée
                If FiltreCategorie_Cde_Autre Then
                    ' Commande autre demandée - On veut juste les commandes autres
                    Filtre_Specifique &= " AND (cub.cde_commerciale = 0 AND cub.cde_production = 0)"
                Else
                    ' Commande autre non demandée - On ne veut aucune commande
                End If
            End If
        End If

        ' The history and closed-folder flags each add their own AND clause, so setting both keeps
        ' only folders that are both archived and closed.
        If FiltreCategorie_Prv_Dossier_Histo Then
            Filtre_Specifique &= " AND cub.dossier_histo = 1"
        End If

        If FiltreCategorie_Prv_Dossier_Clos Then
            Filtre_Specifique &= " AND cub.dossier_clos = 1"
        End If

    End Sub

    ''' <summary>
    ''' Filtre_Specifique is cleared first because every later step appends with &amp;=; without the
    ''' reset, clauses from an earlier fill would pile up. The clauses are then added in order
    ''' (cancelled lines, sales reps, order type) before the base fill runs.
    ''' </summary>
    Public Overrides Sub Fill_Cube(ByVal ds As DataSet, ByVal p_demande_requete As eDemandeRequeteSQL)
        Me.Filtre_Specifique = ""

        If Not FiltreInclureAnnules Then
            Me.Filtre_Specifique = " AND cub.annule = 0 "
        End If

        If Not String.IsNullOrEmpty(Me.Filtre_Commerciaux_ou_Acheteurs) Then
            ' The sales-rep clause is added only when the registry supplied codes, and it is built
            ' on the column cod_commercial.
            Me.Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If
        f_Construire_Filtre_Type_Commande()

        MyBase.Fill_Cube(ds, p_demande_requete)
    End Sub

    ''' <summary>
    ''' Rebuilds Filtre_Specifique exactly as Fill_Cube does, so the parameter list is filtered the
    ''' same way as the cube before the base list fill runs.
    ''' </summary>
    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As System.Data.DataSet, ByVal dt_Champs As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        Me.Filtre_Specifique = ""

        If Not FiltreInclureAnnules Then
            Me.Filtre_Specifique = " AND cub.annule = 0 "
        End If

        If Not String.IsNullOrEmpty(Me.Filtre_Commerciaux_ou_Acheteurs) Then
            Me.Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If
        f_Construire_Filtre_Type_Commande()

        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)
    End Sub

End Class
