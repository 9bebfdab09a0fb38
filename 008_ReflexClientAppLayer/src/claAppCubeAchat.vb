' Defines a purchase-order cube over the crmk_commande_ach table and adapts the shared cube
' behaviour to purchasing. Both constructors call f_Configurer_Cube before any scan or
' initialisation, so the table name, key and restriction settings are in place when those base
' routines run. MiseAJour_Actualiser_Parametres_Configuration loads registry values into the
' parameter slots. Completer_Table_Categories then uses those slots to switch cube columns on or
' off. Fill_Cube and ListeParam_Fill_Liste both rebuild Filtre_Specifique from the
' cancelled-record option and the buyer restriction just before handing over to the base class.
Imports System.Data.SqlClient
Imports ReflexClient.StorageArea.dsCubeSchema
Imports ReflexClient.StorageArea.dsListeConfig


Public Class claAppCubeAchat
    Inherits claAppCubeAbstract

    ''' <summary>
    ''' Configuration runs before Scanner_Cube, so the scan sees this cube's table, key and
    ''' restriction settings rather than unset fields.
    ''' </summary>
    Public Sub New(ByVal p_oBag As StorageArea.claBag)
        MyBase.New(p_oBag)
        f_Configurer_Cube()
        Scanner_Cube()
    End Sub
    ''' <summary>
    ''' Same order as the other constructor, but it forwards the sync and company-record flags to
    ''' the base and calls Initialiser_Cube instead of Scanner_Cube.
    ''' </summary>
    Public Sub New(ByVal p_oBag As StorageArea.claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        f_Configurer_Cube()
        Initialiser_Cube()
    End Sub

    Private Sub f_Configurer_Cube()
        _TypeCube = StorageArea.eTypeCube.Achat
        _Abreviation = "ach"
        _IdTableCube = StorageArea.eSchemaTable.crmk_commande_ach


        _NomTableCube = "crmk_commande_ach"
        _AbreviationTableCube = "ach"
        ' Composite key given as a semicolon-separated list of three column names.
        _PrimaryKeyTableCube = "id_env;num_commande_ach;lig_commande_ach"

        '------------------------------------------ 
        'restriction commerciaux ou acheteurs
        _NomTableRestriction = "crmk_acheteur"
        ' The restriction works on buyers, not salespeople: the buyer filter is on, the
        ' salesperson filter is off, and the buyer codes come from the registry key named here,
        ' which MiseAJour_Actualiser_Parametres_Configuration reads.
        _Config_frmListe_Options = True
        _Config_FiltreCommerciaux = False
        _Config_FiltreAcheteurs = True
        _Config_MesuresERP = False
        _Config_DepuisTablesCRM = False
        CleReg_RestrictionCodesERP = "AchatCodAcheteursERP"
        '--------------------------------------------
    End Sub
    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        Dim Wherestring As String = "num_commande_ach = '" & Replace(p_datarow.Item("num_commande_ach").ToString(), "'", "''") & "' AND lig_commande_ach = " & p_datarow.Item("lig_commande_ach")

        ' On failure the result count is set to -1 so callers can tell it apart from a successful
        ' delete of zero rows.
        If Not _DataCube.Delete_Record_TableCube(Wherestring) Then
            _NbEnrResult = -1
            Return False
        End If

        _NbEnrResult = _DataCube.NbEnrResult

        Return True

    End Function

    ''' <summary>
    ''' Slots that do not apply to purchases (quote fields, sales header, client params 2 and 3) are
    ''' forced inactive with an empty label. The others come from the registry; a missing key falls
    ''' back to "False" and to the bracketed column name as the label.
    ''' </summary>
    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()
        Filtre_Commerciaux_ou_Acheteurs = Registre_ReadKey(CleReg_RestrictionCodesERP, "")

        Parametre_Devis_znum(0).Actif = False
        Parametre_Devis_znum(0).Libelle = ""
        Parametre_Devis_znum(1).Actif = False
        Parametre_Devis_znum(1).Libelle = ""
        Parametre_Devis_znum(2).Actif = False
        Parametre_Devis_znum(2).Libelle = ""
        Parametre_Entete_Commande.Actif = False
        Parametre_Entete_Commande.Libelle = ""
        Parametre_Entete_Commande_Ach.Actif = Registre_ReadKey("ParametreEnteteCommandeAchActif", "False")
        Parametre_Entete_Commande_Ach.Libelle = Registre_ReadKey("ParametreEnteteCommandeAchLibelle", "[cod_param_c1_ach]")


        'Ajout de codes stats
        Parametre_Code_Stat(0).Actif = Registre_ReadKey("ParametreFamilleStat1Actif", "False")
        Parametre_Code_Stat(0).Libelle = Registre_ReadKey("ParametreFamilleStat1Libelle", "[cod_stat_1]")
        Parametre_Code_Stat(1).Actif = Registre_ReadKey("ParametreFamilleStat2Actif", "False")
        Parametre_Code_Stat(1).Libelle = Registre_ReadKey("ParametreFamilleStat2Libelle", "[cod_stat_2]")
        Parametre_Code_Stat(2).Actif = Registre_ReadKey("ParametreFamilleStat3Actif", "False")
        Parametre_Code_Stat(2).Libelle = Registre_ReadKey("ParametreFamilleStat3Libelle", "[cod_stat_3]")
        Parametre_Code_Stat(3).Actif = Registre_ReadKey("ParametreFamilleStat4Actif", "False")
        Parametre_Code_Stat(3).Libelle = Registre_ReadKey("ParametreFamilleStat4Libelle", "[cod_stat_4]")


        'CONTACT ou CLIENT ZParam
        Parametre_Client_zpar(0).Actif = Registre_ReadKey("ParametreClientNum1Actif", "False")
        Parametre_Client_zpar(0).Libelle = Registre_ReadKey("ParametreClientNum1Libelle", "[cod_cl_zpar1]")
        Parametre_Client_zpar(1).Actif = False
        Parametre_Client_zpar(1).Libelle = ""
        Parametre_Client_zpar(2).Actif = False
        Parametre_Client_zpar(2).Libelle = ""

        ' Currency symbol falls back to the euro sign when the key is absent.
        Parametre_Devise = Registre_ReadKey("Devise", "€")


    End Sub

    ''' <summary>
    ''' A column stays enabled only when its parameter is active and f_Accepter_Colonne also accepts
    ''' it.
    ''' </summary>
    Public Overrides Sub Completer_Table_Categories()

        'PARAMETRES ENTETE COMMANDE

        Dim p_AccepterCeChamp As Boolean = False
        Dim p_NomTable As String

        Dim dtChampsCube As dtCubeChampDataTable = Me._dsCubeSchema.dtCubeChamp

        '-----------------------------------------------------------------------------


        'codes stats et param 
        For I As Integer = 1 To 4
            p_NomTable = "cod_stat_" & I.ToString()
            p_AccepterCeChamp = Parametre_Code_Stat(I - 1).Actif AndAlso f_Accepter_Colonne(p_NomTable)
            f_Activer_ou_Desactiver_Colonne(p_NomTable, Parametre_Code_Stat(I - 1).Libelle, p_AccepterCeChamp)
        Next

        p_NomTable = "cod_param_c1_ach"
        p_AccepterCeChamp = Parametre_Entete_Commande_Ach.Actif AndAlso f_Accepter_Colonne(p_NomTable)
        f_Activer_ou_Desactiver_Colonne(p_NomTable, _
                                 Parametre_Entete_Commande_Ach.Libelle, _
                                 p_AccepterCeChamp)


        ' Derived quantity and amount columns are switched off when the column they come from is
        ' not accepted. qte_reste_a_liv_ua and qte_reste_a_fac_ua can each be removed by either of
        ' two checks.
        If Not f_Accepter_Colonne("qte_retournee") Then
            f_Desactiver_Colonne("qte_retournee_ua")
            f_Desactiver_Colonne("mtt_ret_brut")
            f_Desactiver_Colonne("mtt_ret_rist")
            f_Desactiver_Colonne("mtt_ret_net")
        End If
        If Not f_Accepter_Colonne("qte_livree") Then
            f_Desactiver_Colonne("qte_livree_ua")
            f_Desactiver_Colonne("qte_reste_a_liv")
            f_Desactiver_Colonne("qte_reste_a_liv_ua")
        End If
        If Not f_Accepter_Colonne("qte_livree_ua") Then
            f_Desactiver_Colonne("qte_reste_a_liv_ua")
        End If
        If Not f_Accepter_Colonne("qte_facturee") Then
            f_Desactiver_Colonne("qte_facturee_ua")
            f_Desactiver_Colonne("qte_reste_a_fac")
            f_Desactiver_Colonne("qte_reste_a_fac_ua")
        End If
        If Not f_Accepter_Colonne("qte_facturee_ua") Then
            f_Desactiver_Colonne("qte_reste_a_fac_ua")
        End If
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

        dtChampsCube = Nothing

    End Sub

    Public Overrides Sub Fill_Cube(ByVal ds As System.Data.DataSet, ByVal p_demande_requete As StorageArea.eDemandeRequeteSQL)

        ' Reset on each call so filters from an earlier fill do not pile up. With cancelled rows
        ' excluded and a buyer restriction set, the result is " AND cub.annule = 0 " followed by
        ' the buyer clause.
        Filtre_Specifique = ""

        If Not FiltreInclureAnnules Then
            Filtre_Specifique = " AND cub.annule = 0 "
        End If
        If Not String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) Then
            ' Appended with &= so it adds to the cancelled-record condition instead of replacing
            ' it.
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_acheteur")
        End If

        ' The base fill runs only after Filtre_Specifique has been built, so the query includes
        ' these conditions.
        MyBase.Fill_Cube(ds, p_demande_requete)

    End Sub

    ''' <summary>
    ''' Builds exactly the same filter as Fill_Cube, so lists and the cube show the same records; a
    ''' change to one needs the same change in the other.
    ''' </summary>
    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As System.Data.DataSet, ByVal dt_Champs As dtListeChampDataTable, ByVal p_Demande_Requete As StorageArea.eDemandeRequeteSQL)
        Filtre_Specifique = ""

        If Not FiltreInclureAnnules Then
            Filtre_Specifique = " AND cub.annule = 0 "
        End If
        If Not String.IsNullOrEmpty(Filtre_Commerciaux_ou_Acheteurs) Then
            Filtre_Specifique &= f_Construire_SQL_Where_Commerciaux_ou_Acheteurs("cod_acheteur")
        End If

        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)

    End Sub

End Class
