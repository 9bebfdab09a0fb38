' Adapts the abstract cube to invoice lines. It fixes the invoice table and its composite key,
' loads per-installation column settings, shows or hides columns according to which ones the table
' has, and adds a salesperson restriction to cube and list queries. Each constructor sets the
' configuration fields first and only then calls Scanner_Cube or Initialiser_Cube.
' MiseAJour_Actualiser_Parametres_Configuration fills the Parametre_* settings and the salesperson
' filter string. Completer_Table_Categories, Fill_Cube and ListeParam_Fill_Liste read those
' values, so they see whatever that method last loaded.
Option Explicit On
Imports ReflexClient
Imports ReflexClient.AppLayer
Public Class ClaAppCubeFacture
    Inherits claAppCubeAbstract
    ''' <summary>
    ''' Passes False for both the synchro and company-sheet flags. Unlike the three-argument
    ''' constructor, it finishes with Scanner_Cube instead of Initialiser_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As StorageArea.claBag)
        MyBase.New(p_oBag, False, False)
        f_Configurer_Cube()
        Scanner_Cube()
    End Sub
    ''' <summary>
    ''' Forwards both flags to the base class, then configures the cube and calls Initialiser_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As StorageArea.claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        f_Configurer_Cube()
        Initialiser_Cube()
    End Sub

    ''' <summary>
    ''' Must run before Scanner_Cube or Initialiser_Cube so that the cube type, table names and
    ''' option flags are already set when they run.
    ''' </summary>
    Private Sub f_Configurer_Cube()
        _TypeCube = StorageArea.eTypeCube.Facture
        _Abreviation = "fac"
        _IdTableCube = StorageArea.eSchemaTable.crmk_facture
        _NomTableCube = "crmk_facture"
        _AbreviationTableCube = "fac"
        ' The composite key is given as column names separated by semicolons.
        _PrimaryKeyTableCube = "id_env;num_facture;lig_facture"
        _NomTableRestriction = "crmk_commercial"

        _Config_frmListe_Options = True
        _Config_FiltreCommerciaux = True
        _Config_FiltreAcheteurs = False
        _Config_MesuresERP = False
        _Config_DepuisTablesCRM = False

        ' MiseAJour_Actualiser_Parametres_Configuration reads this key to get the salesperson
        ' restriction.
        CleReg_RestrictionCodesERP = "FactureCodCommerciauxERP"
    End Sub

    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
        Dim sRestrictionWhere As String
        ' Single quotes in the invoice number are doubled, while the line number is appended as
        ' is. For example, num_facture AB'1 with lig_facture 3 gives num_facture = 'AB''1' AND
        ' lig_facture = 3.
        sRestrictionWhere = "num_facture = '" & Replace(p_datarow("num_facture").ToString(), "'", "''") & "' AND lig_facture = " & p_datarow("lig_facture")

        ' On failure the result count is set to -1 and the function returns False. On success the
        ' count is copied from the data layer.
        If Not _DataCube.Delete_Record_TableCube(sRestrictionWhere, False) Then
            _NbEnrResult = -1
            Delete_Record_TableCube = False
            Exit Function
        End If

        _NbEnrResult = _DataCube.NbEnrResult
        Delete_Record_TableCube = True
    End Function

    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()
        'Filtre commercial (si actif)
        Filtre_Commerciaux_ou_Acheteurs = Registre_ReadKey(CleReg_RestrictionCodesERP, "", False)

        'Réinitialiser toutes les catégories paramétrables avant de charger les réels paramétrages
        Parametre_Devis_znum(0).Actif = False
        Parametre_Devis_znum(0).Libelle = ""
        Parametre_Devis_znum(1).Actif = False
        Parametre_Devis_znum(1).Libelle = ""
        Parametre_Devis_znum(2).Actif = False
        Parametre_Devis_znum(2).Libelle = ""
        ' Each setting is read as text and converted with CBool. A missing key yields "False",
        ' while stored text that is not a boolean makes CBool throw an InvalidCastException.
        Parametre_Entete_Commande.Actif = CBool(Registre_ReadKey("ParametreEnteteCommandeActif", "False", False))
        Parametre_Entete_Commande.Libelle = Registre_ReadKey("ParametreEnteteCommandeLibelle", "[cod_zone_param_c1]", False)
        ' Only the header parameter of sales orders applies to invoices, so the purchasing variant
        ' is always turned off here.
        Parametre_Entete_Commande_Ach.Actif = False 'Non actif pour la facture
        Parametre_Entete_Commande_Ach.Libelle = ""  'Non actif pour la facture
        Parametre_Code_Stat(0).Actif = CBool(Registre_ReadKey("ParametreFamilleStat1Actif", "False", False))
        Parametre_Code_Stat(0).Libelle = Registre_ReadKey("ParametreFamilleStat1Libelle", "[cod_stat_1]", False)
        Parametre_Code_Stat(1).Actif = CBool(Registre_ReadKey("ParametreFamilleStat2Actif", "False", False))                'Lecture des paramétrages code stat
        Parametre_Code_Stat(1).Libelle = Registre_ReadKey("ParametreFamilleStat2Libelle", "[cod_stat_2]", False)
        Parametre_Code_Stat(2).Actif = CBool(Registre_ReadKey("ParametreFamilleStat3Actif", "False", False))
        Parametre_Code_Stat(2).Libelle = Registre_ReadKey("ParametreFamilleStat3Libelle", "[cod_stat_3]", False)
        Parametre_Code_Stat(3).Actif = CBool(Registre_ReadKey("ParametreFamilleStat4Actif", "False", False))
        Parametre_Code_Stat(3).Libelle = Registre_ReadKey("ParametreFamilleStat4Libelle", "[cod_stat_4]", False)
        Parametre_Client_zpar(0).Actif = CBool(Registre_ReadKey("ParametreClientNum1Actif", "False", False))               'Lecture des paramétrages client
        Parametre_Client_zpar(0).Libelle = Registre_ReadKey("ParametreClientNum1Libelle", "[cod_cl_zpar1]", False)
        Parametre_Client_zpar(1).Actif = CBool(Registre_ReadKey("ParametreClientNum2Actif", "False", False))
        Parametre_Client_zpar(1).Libelle = Registre_ReadKey("ParametreClientNum2Libelle", "[cod_cl_zpar2]", False)
        Parametre_Client_zpar(2).Actif = CBool(Registre_ReadKey("ParametreClientNum3Actif", "False", False))
        Parametre_Client_zpar(2).Libelle = Registre_ReadKey("ParametreClientNum3Libelle", "[cod_cl_zpar3]", False)

        ' Falls back to the euro sign when no currency is stored.
        Parametre_Devise = Registre_ReadKey("Devise", "€", False)            ' Récupération du paramétrage Devise depuis le Registre
    End Sub

    Public Overrides Sub Completer_Table_Categories()
        Dim libelle As String
        Dim bActiver As Boolean
        Dim Index As Integer

        With _dsCubeSchema.dtCubeChamp

            For Index = 1 To 4
                'Activer les codes stat paramétrés s'ils sont bien présents dans la table
                libelle = "cod_stat_" & Index.ToString
                ' The loop index starts at 1 to build the column name, while the settings array is
                ' zero-based. For example, Index 2 gives cod_stat_2 and reads
                ' Parametre_Code_Stat(1). A column is enabled only if it is configured active and
                ' f_Accepter_Colonne also accepts it.
                bActiver = Parametre_Code_Stat(Index - 1).Actif AndAlso f_Accepter_Colonne(libelle)
                f_Activer_ou_Desactiver_Colonne(libelle, Parametre_Code_Stat(Index - 1).Libelle, bActiver)
            Next

            For Index = 1 To 3
                'Activer les components client paramétrés s'ils sont bien présents dans la table
                libelle = "cod_cl_zpar" & Index.ToString
                bActiver = Parametre_Client_zpar(Index - 1).Actif AndAlso f_Accepter_Colonne(libelle)
                f_Activer_ou_Desactiver_Colonne(libelle, Parametre_Client_zpar(Index - 1).Libelle, bActiver)
            Next

            libelle = "cod_zone_param_c1"
            bActiver = Parametre_Entete_Commande.Actif AndAlso f_Accepter_Colonne(libelle)
            f_Activer_ou_Desactiver_Colonne(libelle, Parametre_Entete_Commande.Libelle, bActiver)

            'Certaines colonnes de mesures ne sont pas disponibles sur toutes les tables de la famille des Factures
            'qd elles sont absentes de la table on doit masquer la colonne correspondante
            If Not f_Accepter_Colonne("poids_uni_brut") Then
                ' The unit measure and its invoice total are hidden as a pair, keyed on whether
                ' the unit column is accepted.
                f_Desactiver_Colonne("poids_uni_brut")
                f_Desactiver_Colonne("poids_fac_brut")
            End If

            If Not f_Accepter_Colonne("poids_uni_net") Then
                f_Desactiver_Colonne("poids_uni_net")
                f_Desactiver_Colonne("poids_fac_net")
                ' The price per 1000 kg depends on net weight, so it goes along with it.
                f_Desactiver_Colonne("PMV_1000kg")
            End If

            If Not f_Accepter_Colonne("surface_uni_brute") Then
                f_Desactiver_Colonne("surface_uni_brute")
                f_Desactiver_Colonne("surface_fac_brute")
            End If

            If Not f_Accepter_Colonne("surface_uni_nette") Then
                f_Desactiver_Colonne("surface_uni_nette")
                f_Desactiver_Colonne("surface_fac_nette")
                f_Desactiver_Colonne("PMV_1000m2")
            End If

            ' Average grammage needs both net surface and net weight, so it is hidden if either
            ' one is missing.
            If Not f_Accepter_Colonne("surface_uni_nette") OrElse Not f_Accepter_Colonne("poids_uni_net") Then
                f_Desactiver_Colonne("grammage_moyen")
            End If

            If Not f_Accepter_Colonne("mtt_commission") Then
                ' The average commission percentage is hidden when the commission amount column is
                ' not accepted.
                f_Desactiver_Colonne("pc_moyen_commis")
            End If

        End With
    End Sub
    Public Overrides Sub Fill_Cube(ds As Data.DataSet, p_demande_requete As StorageArea.eDemandeRequeteSQL)
        ' Cleared on each call because the filter is built with &=. Without this, clauses from
        ' earlier calls would pile up. An empty salesperson restriction leaves the filter empty.
        Filtre_Specifique = ""
        If Not String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) Then
            'Commerciaux chargés depuis les tables de REFLEX - Complète le where dynamique
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If
        ' The base fill runs only after Filtre_Specifique has been rebuilt for this request.
        MyBase.Fill_Cube(ds, p_demande_requete)
    End Sub

    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, ByVal dt_Champs As StorageArea.dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As ReflexClient.StorageArea.eDemandeRequeteSQL)
        ' Same reset-and-rebuild as in Fill_Cube, so that list queries carry the same salesperson
        ' restriction as the cube.
        Filtre_Specifique = ""
        If Not String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) Then
            'Commerciaux chargés depuis les tables de REFLEX - Complète le where dynamique
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_commercial")
        End If
        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)
    End Sub
End Class
