' Configures an order cube on top of claAppCubeAbstract by giving the inherited fields fixed
' table, key and option values in each constructor, before the base scan or initialisation step
' runs. MiseAJour_Actualiser_Parametres_Configuration reads enable flags and labels from the
' registry into parameter slots. Completer_Table_Categories then uses those slots to show or hide
' optional columns, and also hides derived columns when the source column they rely on is not
' accepted. Fill_Cube and ListeParam_Fill_Liste both clear Filtre_Specifique and then add clauses
' for cancelled orders, the salesperson restriction and the order type before calling the base
' class.
Option Explicit On

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class ClaAppCubeCommande
    Inherits claAppCubeAbstract

#Region "   Traits spécifiques à cette classe "

    Public Overrides ReadOnly Property SuffixeMesureERP_DansRegistre() As String
        Get
            Return "prv"
        End Get
    End Property

    ''' <summary>
    ''' Indique si cette application Cube s'appuie sur une table jumelle (crmk_commande_jumelle) pour stocker 
    ''' des données supplémentaires spécifiques aux utilisateurs REFLEXCRM sous 4DWinCRM.
    ''' L'existence de cette table dépend de la configuration de la base FoxPro.
    ''' </summary>
    Public Overrides ReadOnly Property ExisteTableJumelle() As Boolean
        Get
            ' The value is a constant here, so every instance of this cube reports the twin table
            ' as present.
            Return True
        End Get
    End Property
#End Region

#Region "    Constructeurs "

    ''' <summary>
    ''' Passes False for both base flags and ends with Scanner_Cube. The other constructor ends with
    ''' Initialiser_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag)
        MyBase.New(p_oBag, False, False)
        ' Configuration runs after the base constructor and before Scanner_Cube, so the cube
        ' fields already hold this class's values when that step runs.
        f_Configurer_Cube()
        Scanner_Cube()
    End Sub

    ''' <summary>
    ''' Forwards both flags unchanged to the base constructor. It then runs the same configuration
    ''' and calls Initialiser_Cube instead of Scanner_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        f_Configurer_Cube()
        Initialiser_Cube()
    End Sub

    ''' <summary>
    ''' Only assigns inherited fields. The values are the same for every instance, and no data is
    ''' read.
    ''' </summary>
    Private Sub f_Configurer_Cube()
        _TypeCube = eTypeCube.Commande
        _Abreviation = "cde"
        _IdTableCube = eSchemaTable.crmk_commande
        _NomTableCube = "crmk_commande"
        _AbreviationTableCube = "cde"
        ' Composite key written as one string, with the three column names separated by
        ' semicolons.
        _PrimaryKeyTableCube = "id_env;num_commande;lig_commande"

        _NomTableRestriction = "crmk_commercial"

        'Set the Application Paramameters
        _Config_frmListe_Options = True         'Options d'affichage de la liste
        _Config_FiltreCommerciaux = True        'Filtre sur les commerciaux
        _Config_FiltreAcheteurs = False         'Filtre sur les acheteurs
        ' These two switches are False, while the list options and the salesperson filter are
        ' enabled. The acheteurs filter is disabled, so only the commerciaux restriction applies
        ' to this cube.
        _Config_MesuresERP = False              'Pour ce cube, le calcul des mesures ERP est géré par le serveur.
        _Config_DepuisTablesCRM = False         'Pour ce cube, il n'est pas encore possible d'opérer db l'Action RaffraichirListe depuis les tables CRM (fillcube_CRM).

        ' Name of the registry key that MiseAJour_Actualiser_Parametres_Configuration reads to
        ' fill Filtre_Commerciaux_ou_Acheteurs.
        CleReg_RestrictionCodesERP = "CommandeCodCommerciauxERP"

    End Sub
#End Region

#Region "   Delete_Record_TableCube "
    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As System.Data.DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        Dim str_filtre As String

        'La suppression se fait sur le Num_ligne dans le but de ne pas supprimer d'autres enregistrements
        str_filtre = "num_commande = '" & p_datarow("num_commande").ToString().Replace("'", "''") & "' AND lig_commande = " & p_datarow("lig_commande")

        ' On success the record count is copied from _DataCube so that callers can read it from
        ' this object.
        If _DataCube.Delete_Record_TableCube(str_filtre, p_Delete_Aussi_Table_Jumelle) Then
            _NbEnrResult = _DataCube.NbEnrResult
            Return True
        End If
        ' -1 marks a failed delete for callers that read _NbEnrResult. It cannot be mistaken for a
        ' real count of zero.
        _NbEnrResult = -1
        Return False
    End Function
#End Region

#Region "   MiseAJour_Actualiser_Parametres_Configuration "
    ''' <summary>
    ''' Three groups of slots are forced off with empty labels, whatever the registry holds: the
    ''' devis slots, the purchase header slot and nothing else. The other slots take their flag and
    ''' label from the registry, with defaults of "False" and a bracketed column name.
    ''' </summary>
    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()
        'SQL Filter
        Filtre_Commerciaux_ou_Acheteurs = Registre_ReadKey(CleReg_RestrictionCodesERP, String.Empty, False)

        'Set the Application Parameters
        Parametre_Devis_znum(0).Actif = False
        Parametre_Devis_znum(0).Libelle = String.Empty
        Parametre_Devis_znum(1).Actif = False
        Parametre_Devis_znum(1).Libelle = String.Empty
        Parametre_Devis_znum(2).Actif = False
        Parametre_Devis_znum(2).Libelle = String.Empty

        ' CBool converts the stored text "True" or "False". Any other stored text raises
        ' InvalidCastException and stops the refresh.
        Parametre_Entete_Commande.Actif = CBool(Me.Registre_ReadKey("ParametreEnteteCommandeActif", "False", False))
        Parametre_Entete_Commande.Libelle = Me.Registre_ReadKey("ParametreEnteteCommandeLibelle", "[cod_zone_param_c1]", False)

        Parametre_Entete_Commande_Ach.Actif = False
        Parametre_Entete_Commande_Ach.Libelle = String.Empty

        'Stats Codes
        Parametre_Code_Stat(0).Actif = CBool(Me.Registre_ReadKey("ParametreFamilleStat1Actif", "False", False))
        Parametre_Code_Stat(0).Libelle = Me.Registre_ReadKey("ParametreFamilleStat1Libelle", "[cod_stat_1]", False)
        Parametre_Code_Stat(1).Actif = CBool(Me.Registre_ReadKey("ParametreFamilleStat2Actif", "False", False))
        Parametre_Code_Stat(1).Libelle = Me.Registre_ReadKey("ParametreFamilleStat2Libelle", "[cod_stat_2]", False)
        Parametre_Code_Stat(2).Actif = CBool(Me.Registre_ReadKey("ParametreFamilleStat3Actif", "False", False))
        Parametre_Code_Stat(2).Libelle = Me.Registre_ReadKey("ParametreFamilleStat3Libelle", "[cod_stat_3]", False)
        Parametre_Code_Stat(3).Actif = CBool(Me.Registre_ReadKey("ParametreFamilleStat4Actif", "False", False))
        Parametre_Code_Stat(3).Libelle = Me.Registre_ReadKey("ParametreFamilleStat4Libelle", "[cod_stat_4]", False)

        'Customers Params
        Parametre_Client_zpar(0).Actif = CBool(Me.Registre_ReadKey("ParametreClientNum1Actif", "False", False))
        Parametre_Client_zpar(0).Libelle = Me.Registre_ReadKey("ParametreClientNum1Libelle", "[cod_cl_zpar1]", False)
        Parametre_Client_zpar(1).Actif = CBool(Me.Registre_ReadKey("ParametreClientNum2Actif", "False", False))
        Parametre_Client_zpar(1).Libelle = Me.Registre_ReadKey("ParametreClientNum2Libelle", "[cod_cl_zpar2]", False)
        Parametre_Client_zpar(2).Actif = CBool(Me.Registre_ReadKey("ParametreClientNum3Actif", "False", False))
        Parametre_Client_zpar(2).Libelle = Me.Registre_ReadKey("ParametreClientNum3Libelle", "[cod_cl_zpar3]", False)

        ' The currency symbol defaults to € when no registry value exists.
        Me.Parametre_Devise = Registre_ReadKey("Devise", "€", False)
    End Sub
#End Region

#Region "   Completer_Table_Categories "

    ''' <summary>
    ''' A parameter column is shown only when its slot is enabled and f_Accepter_Colonne accepts the
    ''' column; the slot's label is passed along in both cases. Dependent columns are then hidden in
    ''' groups according to whether their source columns are accepted.
    ''' </summary>
    Public Overrides Sub Completer_Table_Categories()
        Dim b_Actif As Boolean, NomChamp As String
        Dim I As Integer

        With _dsCubeSchema.dtCubeChamp

            'Codes statistiques
            For I = 1 To 4
                NomChamp = "cod_stat_" & I.ToString
                b_Actif = (Parametre_Code_Stat(I - 1).Actif AndAlso f_Accepter_Colonne(NomChamp))

                f_Activer_ou_Desactiver_Colonne(NomChamp, Parametre_Code_Stat(I - 1).Libelle, b_Actif)
            Next

            'Parametres Libres Clients
            For I = 1 To 3
                NomChamp = "cod_cl_zpar" & I.ToString
                b_Actif = (Parametre_Client_zpar(I - 1).Actif AndAlso f_Accepter_Colonne(NomChamp))

                f_Activer_ou_Desactiver_Colonne(NomChamp, Parametre_Client_zpar(I - 1).Libelle, b_Actif)
            Next

            NomChamp = "cod_zone_param_c1"
            b_Actif = (Parametre_Entete_Commande.Actif AndAlso f_Accepter_Colonne(NomChamp))
            f_Activer_ou_Desactiver_Colonne(NomChamp, Parametre_Entete_Commande.Libelle, b_Actif)

            'Control the field Qty / Weight / Surface / RSTA  Depending on User Access rights
            'Sales Order Lines
            If Not f_Accepter_Colonne("qte_livree") Then
                f_Desactiver_Colonne("qte_reste_a_liv")
                f_Desactiver_Colonne("poids_rsta_liv_net")
                f_Desactiver_Colonne("poids_rsta_liv_brut")
                f_Desactiver_Colonne("surface_rsta_liv_nette")
                f_Desactiver_Colonne("surface_rsta_liv_brute")
            End If

            ' Same rule for invoicing: without qte_facturee, the columns for quantity, weight and
            ' surface still to invoice are hidden.
            If Not f_Accepter_Colonne("qte_facturee") Then
                f_Desactiver_Colonne("qte_reste_a_fac")
                f_Desactiver_Colonne("poids_rsta_fac_net")
                f_Desactiver_Colonne("poids_rsta_fac_brut")
                f_Desactiver_Colonne("surface_rsta_fac_nette")
                f_Desactiver_Colonne("surface_rsta_fac_brute")
            End If

            If Not f_Accepter_Colonne("qte_fabriquee") Then
                f_Desactiver_Colonne("qte_reste_a_fab")
            End If

            ' Each remaining-amount column follows its matching delivered or invoiced amount
            ' column: net, gross and rist, for both delivery and invoicing.
            If Not f_Accepter_Colonne("mtt_liv_net") Then
                f_Desactiver_Colonne("mtt_rsta_liv_net")
            End If

            If Not f_Accepter_Colonne("mtt_fac_net") Then
                f_Desactiver_Colonne("mtt_rsta_fac_net")
            End If

            If Not f_Accepter_Colonne("mtt_liv_brut") Then
                f_Desactiver_Colonne("mtt_rsta_liv_brut")
            End If

            If Not f_Accepter_Colonne("mtt_fac_brut") Then
                f_Desactiver_Colonne("mtt_rsta_fac_brut")
            End If

            If Not f_Accepter_Colonne("mtt_liv_rist") Then
                f_Desactiver_Colonne("mtt_rsta_liv_rist")
            End If

            If Not f_Accepter_Colonne("mtt_fac_rist") Then
                f_Desactiver_Colonne("mtt_rsta_fac_rist")
            End If

            'Return Lines
            Dim b_Acces_RET As Boolean, b_Acces_PoidsBrut As Boolean, b_Acces_PoidsNet As Boolean, b_Acces_SurfBrut As Boolean, b_Acces_SurfNet As Boolean

            ' The five access flags are read once, here, and reused by every condition below,
            ' including those for combined columns.
            b_Acces_RET = f_Accepter_Colonne("qte_retournee")
            b_Acces_PoidsBrut = f_Accepter_Colonne("poids_uni_brut")
            b_Acces_PoidsNet = f_Accepter_Colonne("poids_uni_net")

            b_Acces_SurfBrut = f_Accepter_Colonne("surface_uni_brute")
            b_Acces_SurfNet = f_Accepter_Colonne("surface_uni_nette")

            'RET Items
            If Not b_Acces_RET Then
                f_Desactiver_Colonne("qte_retournee")
                f_Desactiver_Colonne("mtt_ret_net")
                f_Desactiver_Colonne("mtt_ret_brut")
                f_Desactiver_Colonne("mtt_ret_rist")
            End If

            'Poids
            If Not b_Acces_PoidsBrut Then
                f_Desactiver_Colonne("poids_uni_brut")
                f_Desactiver_Colonne("poids_cde_brut")
                f_Desactiver_Colonne("poids_liv_brut")
                f_Desactiver_Colonne("poids_rsta_liv_brut")
                f_Desactiver_Colonne("poids_fac_brut")
                f_Desactiver_Colonne("poids_rsta_fac_brut")
            End If

            ' The return weight needs two accesses, returns and gross weight; losing either hides
            ' it.
            If Not b_Acces_RET OrElse Not b_Acces_PoidsBrut Then f_Desactiver_Colonne("poids_ret_brut")

            If Not b_Acces_PoidsNet Then
                f_Desactiver_Colonne("poids_uni_net")
                f_Desactiver_Colonne("poids_cde_net")
                f_Desactiver_Colonne("poids_liv_net")
                f_Desactiver_Colonne("poids_rsta_liv_net")
                f_Desactiver_Colonne("poids_fac_net")
                f_Desactiver_Colonne("poids_rsta_fac_net")
                ' PMV_1000kg is hidden together with the net weight columns.
                f_Desactiver_Colonne("PMV_1000kg")
            End If

            ' Same two-access rule as for the gross return weight, this time with net weight.
            If Not b_Acces_RET OrElse Not b_Acces_PoidsNet Then f_Desactiver_Colonne("poids_ret_net")

            'Surfaces
            If Not b_Acces_SurfBrut Then
                f_Desactiver_Colonne("surface_uni_brute")
                f_Desactiver_Colonne("surface_cde_brute")
                f_Desactiver_Colonne("surface_liv_brute")
                f_Desactiver_Colonne("surface_rsta_liv_brute")
                f_Desactiver_Colonne("surface_fac_brute")
                f_Desactiver_Colonne("surface_rsta_fac_brute")
            End If

            ' The return surfaces follow the same rule, combining returns access with the matching
            ' surface access.
            If Not b_Acces_RET OrElse Not b_Acces_SurfBrut Then f_Desactiver_Colonne("surface_ret_brute")

            If Not b_Acces_SurfNet Then
                f_Desactiver_Colonne("surface_uni_nette")
                f_Desactiver_Colonne("surface_cde_nette")
                f_Desactiver_Colonne("surface_liv_nette")
                f_Desactiver_Colonne("surface_rsta_liv_nette")
                f_Desactiver_Colonne("surface_fac_nette")
                f_Desactiver_Colonne("surface_rsta_fac_nette")
                ' PMV_1000m2 is hidden together with the net surface columns.
                f_Desactiver_Colonne("PMV_1000m2")
            End If

            If Not b_Acces_RET OrElse Not b_Acces_SurfNet Then f_Desactiver_Colonne("surface_ret_nette")

            ' grammage_moyen needs both net weight and net surface. If either one is refused, it
            ' is hidden.
            If Not b_Acces_PoidsNet OrElse Not b_Acces_SurfNet Then f_Desactiver_Colonne("grammage_moyen")

        End With
    End Sub

#End Region

#Region "   Fill_Cube "

    ''' <summary>
    ''' Appends an order-type clause to Filtre_Specifique from three flags: commercial (A),
    ''' production (B) and other (C). It appends with &amp;=, so callers must reset the filter
    ''' first. Selecting all three or none adds nothing. For example, A and C without B exclude
    ''' orders with cde_commerciale = 0 and cde_production = 1.
    ''' </summary>
    Private Sub f_Construire_Filtre_Type_Commande()
        If Me.FiltreCategorie_Cde_Commerciale Then

            If Me.FiltreCategorie_Cde_Production Then
                If Me.FiltreCategorie_Cde_Autre Then
                    'Cas (A+B+C) : Ne pas filtrer. On affiche toutes les commandes quelque soit leur type (commercial ou production ou ni commercial ni prod)
                Else
                    'Cas (A+B) : Filtrer sur les commande commerciales ou de production
                    Me.Filtre_Specifique &= " AND (cub.cde_commerciale = 1 OR cub.cde_production = 1)"
                End If
            Else
                If Me.FiltreCategorie_Cde_Autre Then
                    'Cas (A+C) : on affiche les commandes commerciales ou les cdes sans info de production (cde_commerciale = 0 et cde_production = 0). On ecarte donc les commandes uniquement de production sans partie commerciale
                    Me.Filtre_Specifique &= " AND (cub.cde_commerciale = 1 OR (cub.cde_commerciale = 0 AND cub.cde_production = 0))"
                Else
                    'Cas (A) : Filtrer sur les commande commerciales.
                    Me.Filtre_Specifique &= " AND cub.cde_commerciale = 1"
                End If
            End If
        Else
            If Me.FiltreCategorie_Cde_Production Then
                If Me.FiltreCategorie_Cde_Autre Then
                    'Cas (B+C) : Filtrer sur les commandes de production ou les cdes sans info de production (cde_commerciale = 0 et cde_production = 0)
                    Me.Filtre_Specifique &= " AND (cub.cde_production = 1 OR (cub.cde_commerciale = 0 AND cub.cde_production = 0))"
                Else
                    'Cas (B) : Filtrer sur les commandes de production
                    Me.Filtre_Specifique &= " AND cub.cde_production = 1"
                End If
            Else
                If Me.FiltreCategorie_Cde_Autre Then
                    'Cas (C) : ni commercial, ni production : Filtrer sur les commandes sans info de production (cde_commerciale = 0 et cde_production = 0)
                    Me.Filtre_Specifique &= " AND (cub.cde_commerciale = 0 AND cub.cde_production = 0)"
                Else
                    'Aucune option n'est activée : pas de filtre sur le type de commande
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clauses are rebuilt on every call, in this order: reset, cancelled orders, salesperson
    ''' restriction, order type. The base fill runs last. Each clause begins with AND, so it must
    ''' follow an existing condition.
    ''' </summary>
    Public Overrides Sub Fill_Cube(ByVal ds As System.Data.DataSet, ByVal p_demande_requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        'Reinit the Specific filter
        Me.Filtre_Specifique = String.Empty

        'SQL Filter
        If Me.FiltreInclureAnnules = False Then
            ' Plain assignment rather than &= is correct only because the filter was cleared just
            ' above. Moving the salesperson clause before this line would erase it.
            Me.Filtre_Specifique = " AND cub.annule = 0 "
        End If
        If String.IsNullOrEmpty(Me.Filtre_Commerciaux_ou_Acheteurs) = False Then
            ' The restriction is applied to the cod_commercial column.
            Me.Filtre_Specifique &= Me.f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If

        f_Construire_Filtre_Type_Commande()

        ' The base fill is called only after Filtre_Specifique is complete, so the clauses added
        ' above apply to this query.
        MyBase.Fill_Cube(ds, p_demande_requete)

    End Sub

#End Region

#Region "   ListeParam_Fill_Liste "

    ''' <summary>
    ''' Builds the filter with the same sequence as Fill_Cube. A change to one filter rule must be
    ''' made in both methods, or the list and the cube will show different orders.
    ''' </summary>
    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As eDemandeRequeteSQL)
        'Reinit the Specific filter
        Me.Filtre_Specifique = String.Empty

        'SQL Filter
        If Me.FiltreInclureAnnules = False Then
            Me.Filtre_Specifique = " AND cub.annule = 0 "
        End If
        If String.IsNullOrEmpty(Me.Filtre_Commerciaux_ou_Acheteurs) = False Then
            Me.Filtre_Specifique &= Me.f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If

        f_Construire_Filtre_Type_Commande()

        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)
    End Sub

#End Region

End Class
