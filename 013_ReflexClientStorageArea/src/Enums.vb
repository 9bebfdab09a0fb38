''' <summary>
''' Tables of the base, by the name of the table. The value is the id_table stored in crmc_favoris,
''' crmc_recents, crmd_memo, crmd_meta_data, crms_modif... (1 = crmd_societe, 3 = crmd_etablissement,
''' 43 = crmd_action, 45 = crmd_memo and 100 = crmd_doc_header, as the application layer and the
''' synchronisation read them). claTables converts both ways.
''' </summary>
Public Enum eSchemaTable As Short
    general = 0
    crmd_societe = 1
    crmd_contact = 2
    crmd_etablissement = 3
    crmd_groupe = 4
    crmd_filiale = 5
    crms_modif = 6
    crmd_opport_info = 7
    crmd_opport_etape = 8
    crmd_opport_part = 10
    crmd_opport_prod = 9
    crmd_opport_conc = 11
    crmd_memo = 45
    crmp_forme_juridi = 13
    crmp_dern_etat = 14
    crmp_categorie = 15
    crmp_origine = 16
    crmp_sect_activite = 17
    crmp_score = 18
    crmp_naf = 19
    crmp_naf_division = 20
    crmp_ambiance = 21
    crmp_civilite = 22
    crmp_titre = 23
    crmp_service = 24
    crmp_nationalite = 25
    crmp_suivi_affaire = 26
    crmp_commercial = 27
    crmd_action = 43
    crmp_type_action = 28
    crmp_type_etablis = 29
    crmp_motif_cloture = 30
    crmp_scenario_vent = 31
    crmp_produit_serv = 32
    crmp_niv_interet = 33
    crmp_niv_concur = 34
    crmp_etape_vente = 35
    crmp_pays = 36
    crmp_commune_fr = 37
    crmp_region_fr = 38
    crmp_lnk_depart_fr = 39
    crmp_env = 40
    crmp_sect_geo = 41
    crmp_scenario_det = 42
    crmp_departem_fr = 44
    crmp_user = 128
    crmp_categorie_mem = 46
    crmp_meta_champ = 47
    crmp_meta_list = 48
    crmp_meta_list_elt = 49
    crmd_meta_data = 50
    crmp_equipecom = 51
    crmp_relation = 52
    crmk_commande = 53
    crmk_devis = 54
    crmk_facture = 55
    crmk_commande_ach = 56
    crmk_societe = 57
    crmk_famille = 58
    crmk_sous_famille = 59
    crmk_produit = 60
    crmk_commercial = 61
    crmk_suivi_affaire = 62
    crmk_unite_vente = 63
    crmk_mode_reglem = 64
    crmk_echeance = 65
    crmk_devise = 66
    crmk_type_commande = 67
    crmk_fabricant = 68
    crmk_deviseur = 69
    crmk_type_produit = 70
    crmk_etat_dev = 71
    crmk_motif_eta_dev = 72
    crmk_remise_prix = 73
    crmk_unite_plus = 74
    crmk_stat_1 = 75
    crmk_stat_2 = 76
    crmk_stat_3 = 77
    crmk_stat_4 = 78
    crmk_zone_param_c1 = 79
    crmk_sect_geo = 80
    crmk_sect_activite = 81
    crmk_categorie = 82
    crmk_cl_zpar1 = 83
    crmk_cl_zpar2 = 84
    crmk_cl_zpar3 = 85
    crmk_groupe_erp = 86
    crmk_fournisseur = 87
    crmk_type_cde_ach = 88
    crmk_param_c1_ach = 89
    crmk_fam_ach = 90
    crmk_sous_fam_ach = 91
    crmk_produit_ach = 92
    crmk_acheteur = 93
    crmk_signataire = 94
    crmk_centre_cout = 95
    crmk_unite_ach = 96
    crmk_unite_uti = 97
    crmk_qualite_mat = 98
    crmk_fam_qual = 99
    crmk_sous_fam_qual = 127
    crmk_societe_adr = 101
    crmd_doc_header = 100
    crmp_mode_reglem = 103
    crmp_echeance = 104
    crmp_validite = 105
    crmp_profil = 106
    crmp_profil_regis = 107
    crmp_profil_champ = 108
    crmd_doc_body = 109
    crmk_sta_com_fac = 110
    crmk_generique = 111
    crmk_site = 112
    crmk_statut_rep = 113
    crmk_sfdv = 114
    crmk_produit_fab = 115
    crmk_fam_fab = 116
    crmk_sous_fam_fab = 117
    crmk_compo_com = 118
    crmk_fam_com = 119
    crmk_sous_fam_com = 120
    crmk_compo_tech = 121
    crmk_fam_tech = 122
    crmk_sous_fam_tech = 123
    crmk_cannelure = 124
    crmd_projet = 125
    crmp_fam_opport = 126
End Enum

''' <summary>
''' Fixed label tables (libfix_), each merged into one table of its own name.
''' </summary>
Public Enum eSchemaTableLibFix As Short
    TypeRelation = 256
    Etat_Opport = 257
    Potentiel = 258
    Priorite_Fiche_Action = 259
End Enum

''' <summary>
''' Kind of primary key : a simple counter, or a counter drawn per base (id_env plus id).
''' </summary>
Public Enum eTypeCle As Short
    CleSimple = 0
    CleIDBase = 1
End Enum

''' <summary>
''' Spreadsheet program for exports. The value is the one saved in the Tableur section of the
''' user settings (0, the default, is Excel).
''' </summary>
Public Enum eLogiciel As Short
    Excel = 0
    OpenOfficeCalc = 1
End Enum

''' <summary>
''' Rights of a user profile. Right n is bit n-1 of crmp_user roles (claUserPrivilege.GetFromRole).
''' </summary>
Public Enum ePrivilege As Short
    SuperUser = 1
    Server_Des_Users_Admin = 2
    Server_Paramètres_Admin = 3
    Cubes_Admin = 4
    Accès_Désactivé = 5
    Option_modifier_un_element = 6
    Option_voir_client_annulé = 7
    Option_réactiver_client_annulé = 8
    Option_Afficher_les_liens_vers_internet_explorer = 9
    Option_Afficher_les_liens_vers_cartes_Mappy = 10
    Option_Afficher_les_liens_vers_sites_société = 11
    Visibilité_des_sociétés_toutes = 12
    Visibilité_des_sociétés_de_mon_équipe = 13
    Visibilité_des_opportunités_toutes = 14
    Visibilité_des_opportunités_de_mon_équipe = 15
    Visibilité_des_actions_toutes = 16
    Visibilité_des_actions_de_mon_équipe = 17
End Enum

''' <summary>
''' Cube types. Each value from 1 to 7 is a cube that claAppCubeProvider loads from
''' cube\ReflexCube&lt;Name&gt;.dll as class claAppCube&lt;Name&gt; (CRMOpport excepted, held by the
''' application layer). The value is also the bit of the cube in the user's cube roles and gives its
''' licence token (3 + 2 x value). 0 is no cube (plain lists, generic measures), 999 every cube (its file is never found, so
''' the loader passes it over).
''' </summary>
Public Enum eTypeCube As Short
    NULL = 0
    MESURE = 0
    Devis = 1
    Commande = 2
    Facture = 3
    Achat = 4
    Prixrevient = 5
    CRMOpport = 7
    All = 999
End Enum

''' <summary>
''' Unit style of a cube measure (id_Style of dsMesureConfig, Cube_MeasureStyle of dsCubeSchema).
''' 0 to 8 index the cube's display styles (frmCube _Style), from percentage to days; the
''' following values only style list columns.
''' </summary>
Public Enum eCubeStyleMesure As Short
    mesure_pourcentage = 0
    mesure_montant = 1
    mesure_poids_tonnes = 2
    mesure_surface = 3
    mesure_quantite = 4
    mesure_grammage = 5
    mesure_poids_kg = 6
    mesure_heures = 7
    mesure_jours = 8
    style_date = 9
    style_datetime = 10
    style_texte = 11
    Devise_Opp_to_ERP = 12
End Enum

''' <summary>
''' Display style of a list column (id_Style of dsListeConfig dtListeChamp).
''' </summary>
Public Enum eSchemaStyleChampListe As Short
    seChampListe_Texte = 0
    seChampListe_Num_Entier = 1
    seChampListe_Num_Monetaire = 2
    seChampListe_Calend = 3
    seChampListe_DateHeure = 4
    Booleen = 5
    seChampListe_Num_Montant = 6
    seChampListe_Num_Pourcentage = 7
    seChampListe_Num_Heure = 8
    seChampListe_Num_Duree = 9
    Monetaire_Large = 10
    Tonnage = 11
    Poids = 12
    Surface = 13
    IDPK = 14
    Combo = 15
    Repere_Couleur = 16
    Code_Texte = 17
    Code_Entier = 18
    Compte_lien = 19
    Compte_title = 20
End Enum

''' <summary>
''' Relation of a company with the user's firm (id_type_relation, labels of libfix_typerelation).
''' 1 to 6 are stored; Aucun, Tous (both 0: no type forced, all types) and prospect_client only
''' filter or configure the forms.
''' </summary>
Public Enum eSchemaTypeRelation As Short
    Aucun = 0
    Suspect = 1
    Prospect = 2
    Client = 3
    Fournisseur = 4
    Partenaire = 5
    Concurrent = 6
    Tous = 0
    prospect_client = 8
End Enum

''' <summary>
''' Kind of change looked for in crms_modif (id_column) : 1 is a change of the record itself.
''' </summary>
Public Enum eModeEnregistrement As Short
    Physique = 1
End Enum

''' <summary>
''' Rôles donnés à l'utilisateur principal dans le même masque que ePrivilege (claUserPrivilege.SetToRole) :
''' Admin est le bit du super utilisateur, les autres suivent les privilèges de ePrivilege.
''' </summary>
Public Enum eTypeRole As Short
    Admin = ePrivilege.SuperUser
    CreationObjet = 18
    EditionSynthese = 19
    CreationCube = 20
    AffichageCube = 21
    ControleIntegrite = 22
    GestionUtilisateurs = 23
    MajDataCube = 24
    Facturation = 25
    Commercial = 26
    SuiviAffaire = 27
    AdminCommerciale = 28
    DroitCalculFichePaie = 29
    Encadrement = 30
    DevisWorkflowCreation = 31
    DevisWorkflowSaisieCommande = 32
    DevisWorkflowValidEtude = 33
    FactureWorkflow = 34
End Enum

''' <summary>Environnement (crmp_env.id_env) de l'utilisateur principal.</summary>
Public Enum eTypeEnvironnement
    Etude = 1
End Enum
