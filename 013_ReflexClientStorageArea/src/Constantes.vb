''' <summary>
''' Shared constants used across the program: names of registry and settings keys, pieces of
''' database and instance names, codes for client types and database engines, size limits, folder
''' names, and short codes for cube configuration columns and groups. It holds no state and needs no
''' call order; every member is a compile-time Const. In .NET, a Const value is copied into the code
''' that uses it when that code is compiled. So changing a value here reaches another assembly only
''' after that assembly is rebuilt.
''' </summary>
Public Module Constantes
    'Clés Win Reg - SQL Server
    Public Const CleWinReg_SQLServer_Instance As String = "SQLServerInstance"

    'Nommage des Bases
    Public Const ctUserCRM As String = "reflexclient"
    Public Const ctPasswordCRM As String = "<crm-password>"
    Public Const ctPasswordCRM_New As String = "<crm-password-new>"
    Public Const ctUserSA As String = "sa"
    Public Const ctPasswordSA As String = "<sa-password>"
    Public Const ctPasswordSA_New As String = "<sa-password-new>"
    ''' <summary>
    ''' Starts with a backslash, so appending it straight after a machine name gives the
    ''' host\instance form with no separator to add.
    ''' </summary>
    Public Const ctInstanceBase As String = "\SQLEXPRESS_PELVATO"
    ''' <summary>
    ''' These are name stems rather than full names; the document stem ends with an underscore so it
    ''' can be put in front of another name, e.g. "doc_" &amp; "x" gives "doc_x".
    ''' </summary>
    Public Const ctRadicalNomBase As String = "reflexclient"
    Public Const ctRadicalNomBaseServeur As String = "srv_reflexclient"
    Public Const ctRadicalNomBaseDoc As String = "doc_"

    'Clients
    Public Const ctClientStandard As String = "standard"
    Public Const ctClientPrileza As String = "prileza"
    Public Const ctClientProsper As String = "prosper"
    Public Const ctClientPasserelle As String = "passerelle"
    Public Const ctClientAutreERP As String = "autreERP"

    'Moteurs de bases de données
    Public Const ctMoteurSQLServer As String = "sql"
    Public Const ctMoteurInformix As String = "ifx"
    Public Const ctMoteurOracle As String = "ora"
    Public Const ctMoteurMySql As String = "mysql"

    'Tailles Bases
    Public Const ctTailleMaxBaseDocServerEnMo As Integer = 3900
    Public Const ctTailleEpurationBaseDocClientEnMo As Integer = 3500
    Public Const ctTailleEpurationBaseDocServerEnMo As Integer = 3500
    ''' <summary>
    ''' A limit of 2048 Ko is 2 Mo for a single document.
    ''' </summary>
    Public Const ctTailleMaxDocEnKo As Integer = 2048

    'Clé de registre de la SA - Clés Générales
    Public Const CleReg_id_base As String = "id_base"
    Public Const CleReg_Version_Base As String = "version_base"
    Public Const CleReg_Version_Base_Cube As String = "version_base_cube"
    Public Const CleReg_Version_Data_Commune_fr As String = "version_data_commune_fr"
    Public Const CleReg_Cli_Owner As String = "cli_owner"
    Public Const CleReg_Cli_OwnerOnly As String = "cli_owneronly"
    Public Const CleReg_Cli_Base_Description As String = "cli_base_description"
    Public Const CleReg_Cli_Type As String = "cli_type"
    Public Const CleReg_Cli_Sync_ERP As String = "cli_sync_erp"
    Public Const CleReg_Srv_Host As String = "srv_host"
    Public Const CleReg_Srv_Base As String = "srv_base"
    Public Const CleReg_Srv_Base_Description As String = "srv_base_description"
    Public Const CleReg_Srv_Organisation As String = "srv_base_organisation"
    Public Const CleReg_Srv_Option_GRC As String = "srv_option_grc"
    Public Const CleReg_User_Login As String = "user_login"
    Public Const CleReg_User_Password As String = "user_password"
    Public Const CleReg_User_Remember_Password As String = "user_remember_password"
    Public Const CleReg_User_Date_Derniere_Synchro As String = "user_date_derniere_synchro"
    Public Const CleReg_App_Notes_CustomColor As String = "app_notes_customcolor"
    Public Const CleReg_App_Notes_SplitPosition As String = "app_notes_splitposition"
    Public Const CleReg_Pref_Action_NbJoursListe As String = "pref_action_nbjoursliste"
    Public Const CleReg_Pref_Detail_ImpNotes As String = "pref_detail_impnotes"
    Public Const CleReg_Pref_Impression_Paysage As String = "pref_impression_paysage"
    Public Const CleReg_Pref_Impression_Ajustement As String = "pref_impression_ajustement"
    Public Const CleReg_Pref_Tableur_Logiciel As String = "pref_tableur_logiciel"
    Public Const CleReg_Srv_Enabled As String = "srv_enabled"
    Public Const CleReg_Srv_Sauvegarde_Dossier As String = "srv_sauvegarde_dossier"
    Public Const CleReg_AutoSync_Pref_Nb_Jours_Warning_Synchro As String = "autosync_pref_nb_jours_warning_synchro"
    Public Const CleReg_AutoSync_Pref_Symb_Devise As String = "autosync_pref_symb_devise"
    Public Const CleReg_AutoSync_Pref_Nb_Jours_Warning_Password As String = "autosync_pref_nb_jours_warning_password"
    Public Const CleReg_AutoSync_Pref_Opport_Indic_Lib As String = "autosync_pref_opport_indic_lib"
    Public Const CleReg_AutoSync_Pref_Opport_Indic_Unite As String = "autosync_pref_opport_indic_unite"
    Public Const CleReg_AutoSync_Pref_Opport_Indic_Calcule_Lib As String = "autosync_pref_opport_indic_calcule_lib"
    Public Const CleReg_AutoSync_Pref_SmtpServer As String = "autosync_pref_smtpserver"
    Public Const CleReg_AutoSync_Pref_AdminName As String = "autosync_pref_adminname"
    Public Const CleReg_AutoSync_Pref_AdminEmail As String = "autosync_pref_adminemail"
    ''' <summary>
    ''' The trailing underscore makes this a prefix: a suffix must be added to get a complete key,
    ''' so the prefix alone is never a key by itself.
    ''' </summary>
    Public Const CleReg_AutoSync_Crc As String = "autosync_crc_"
    Public Const CleReg_AutoSync_Option_Cube As String = "autosync_option_cube"

    'Clés de registre de la SA - Clés Générales - Cube
    Public Const CleRegCube_ERP As String = "ERP"
    Public Const CleRegCube_Moteur As String = "Moteur"
    Public Const CleRegCube_CodSocieteERP As String = "CodSocieteERP"
    Public Const CleRegCube_DataSourceName As String = "DataSourceName"
    Public Const CleRegCube_DataBaseName As String = "DataBaseName"
    Public Const CleRegCube_HostName As String = "HostName"
    Public Const CleRegCube_ServerName As String = "ServerName"
    Public Const CleRegCube_ServiceName As String = "ServiceName"
    Public Const CleRegCube_ClientLocale As String = "ClientLocale"
    Public Const CleRegCube_DataBaseLocale As String = "DataBaseLocale"
    Public Const CleRegCube_Login As String = "Login"
    Public Const CleRegCube_Password As String = "Password"
    Public Const CleRegCube_DateConfigCube As String = "DateConfigCube"
    ''' <summary>
    ''' This reuses the DateConfigCube name with a "_Passerelle" suffix, so the two values sit under
    ''' separate keys and do not overwrite each other.
    ''' </summary>
    Public Const CleRegCube_DateConfigCubePasserelle As String = "DateConfigCube_Passerelle"
    Public Const CleRegCube_VersionERP As String = "VersionERP"
    Public Const CleRegCube_VersionMinimaleERP As String = "VersionMinimaleERP"
    Public Const CleRegCube_VersionMaximaleERP As String = "VersionMaximaleERP"
    Public Const CleRegCube_RaisonSocialeERP As String = "RaisonSocialeERP"
    Public Const CleRegCube_ERPPasserelle As String = "ERPPasserelle"

    ''' <summary>
    ''' This is a prefix ending in an underscore; it is combined with a column name to build the
    ''' full key.
    ''' </summary>
    Public Const CleRegCube_IndicateurColonneNonRenseignee As String = "nr_"

    ''' <summary>
    ''' Each numbered slot has a pair of keys: an ...Actif flag and a ...Libelle label. There are
    ''' four FamilleStat slots, three ClientNum slots, three DevisNum slots, plus one order-header
    ''' pair and one purchase order-header pair. Adding a slot means adding both keys.
    ''' </summary>
    Public Const CleRegCube_ParametreDevise As String = "Devise"
    Public Const CleRegCube_ParametreFamilleStat1Actif As String = "ParametreFamilleStat1Actif"
    Public Const CleRegCube_ParametreFamilleStat1Libelle As String = "ParametreFamilleStat1Libelle"
    Public Const CleRegCube_ParametreFamilleStat2Actif As String = "ParametreFamilleStat2Actif"
    Public Const CleRegCube_ParametreFamilleStat2Libelle As String = "ParametreFamilleStat2Libelle"
    Public Const CleRegCube_ParametreFamilleStat3Actif As String = "ParametreFamilleStat3Actif"
    Public Const CleRegCube_ParametreFamilleStat3Libelle As String = "ParametreFamilleStat3Libelle"
    Public Const CleRegCube_ParametreFamilleStat4Actif As String = "ParametreFamilleStat4Actif"
    Public Const CleRegCube_ParametreFamilleStat4Libelle As String = "ParametreFamilleStat4Libelle"
    Public Const CleRegCube_ParametreClientNum1Actif As String = "ParametreClientNum1Actif"
    Public Const CleRegCube_ParametreClientNum1Libelle As String = "ParametreClientNum1Libelle"
    Public Const CleRegCube_ParametreClientNum2Actif As String = "ParametreClientNum2Actif"
    Public Const CleRegCube_ParametreClientNum2Libelle As String = "ParametreClientNum2Libelle"
    Public Const CleRegCube_ParametreClientNum3Actif As String = "ParametreClientNum3Actif"
    Public Const CleRegCube_ParametreClientNum3Libelle As String = "ParametreClientNum3Libelle"
    Public Const CleRegCube_ParametreEnteteCommandeActif As String = "ParametreEnteteCommandeActif"
    Public Const CleRegCube_ParametreEnteteCommandeLibelle As String = "ParametreEnteteCommandeLibelle"
    Public Const CleRegCube_ParametreEnteteCommandeAchActif As String = "ParametreEnteteCommandeAchActif"
    Public Const CleRegCube_ParametreEnteteCommandeAchLibelle As String = "ParametreEnteteCommandeAchLibelle"
    Public Const CleRegCube_ParametreDevisNum1Actif As String = "ParametreDevisNum1Actif"
    Public Const CleRegCube_ParametreDevisNum1Libelle As String = "ParametreDevisNum1Libelle"
    Public Const CleRegCube_ParametreDevisNum2Actif As String = "ParametreDevisNum2Actif"
    Public Const CleRegCube_ParametreDevisNum2Libelle As String = "ParametreDevisNum2Libelle"
    Public Const CleRegCube_ParametreDevisNum3Actif As String = "ParametreDevisNum3Actif"
    Public Const CleRegCube_ParametreDevisNum3Libelle As String = "ParametreDevisNum3Libelle"

    Public Const CleRegCube_Synchroniser As String = "Synchroniser"
    Public Const CleRegCube_AnneeMini As String = "AnneeMini"
    Public Const CleRegCube_ComplementSelect As String = "ComplementSelect"
    ''' <summary>
    ''' This prefix also ends in an underscore and needs a suffix to form a full key name.
    ''' </summary>
    Public Const CleRegCube_CacherColonnesNonRenseignees As String = "CacherCol_NonRenseignees_"

    'Cles de registre de la SA - Tracabilité (valeur en BDD possible : "i" = inséré | "u" modifié | "d" supprimé)
    Public Const CleBaseReg_Tracabilite_ERP_Societe As String = "tracabilite_erp_societe"
    Public Const CleBaseReg_Tracabilite_ERP_Etablissement As String = "tracabilite_erp_etablissement"
    Public Const CleBaseReg_Tracabilite_ERP_Contact As String = "tracabilite_erp_contact"
    Public Const CleBaseReg_Tracabilite_ERP_Groupe As String = "tracabilite_erp_groupe"
    Public Const CleBaseReg_Tracabilite_ERP_Projet As String = "tracabilite_erp_projet"
    Public Const CleBaseReg_Tracabilite_ERP_Opport_Info As String = "tracabilite_erp_opport_info"
    Public Const CleBaseReg_Tracabilite_ERP_Opport_Etape As String = "tracabilite_erp_opport_etape"
    Public Const CleBaseReg_Tracabilite_ERP_Action As String = "tracabilite_erp_action"
    Public Const CleBaseReg_Tracabilite_ERP_Memo As String = "tracabilite_erp_memo"
    Public Const CleBaseReg_Tracabilite_ERP_Meta_Data As String = "tracabilite_erp_meta_data"
    Public Const CleBaseReg_Tracabilite_ERP_Doc_Header As String = "tracabilite_erp_doc_header"

    'Nommage des répertoires
    Public Const ctDossierDefaut As String = "Defaut"
    Public Const ctSousRepertoireDataInitServer As String = "\DataInitServer"
    Public Const ctDossierDemoModeles As String = "Models"
    Public Const ctDossierDefaultUserConfig As String = "DefaultUserConfig"

    'Config Cube et Céllules
    Public Const ctIdColumn As String = "id_column"
    ''' <summary>
    ''' The leading backslash lets this be appended directly to a folder path to get the cube save
    ''' subfolder.
    ''' </summary>
    Public Const ctSousRepertoireSauvegardeCube As String = "\Cubes"
    ''' <summary>
    ''' These are short codes used as column and attribute names in cube configuration data.
    ''' Renaming one changes the name under which saved configurations are read back.
    ''' </summary>
    Public Const ctColonneConfigAxe As String = "axe_conf"
    Public Const ctColonneConfigMesureConf As String = "mesure_conf"
    Public Const ctColonneConfigMesureERP As String = "mesure_erp"
    Public Const ctColonneConfigMesureGenerique As String = "mesure_gen"
    Public Const ctColonneConfigMesureGeneriqueSpecifique As String = "mesure_gen_spe"
    Public Const ctColonneConfigMesureTypee As String = "mesure_typ"
    Public Const ctColonneConfigMesureTypeeSpecifique As String = "mesure_typ_spe"
    Public Const ctColonneConfigMesureCalc As String = "mesure_calc"
    Public Const ctColonneConfigMesureCalcGenerique As String = "mesure_calc_gen"
    Public Const ctColonneConfigMesureCalcGenSpecifique As String = "mesure_calc_gen_spe"
    Public Const ctColonneConfigMesureCalcTypee As String = "mesure_calc_typ"
    Public Const ctColonneConfigMesureCalcTypeeSpecifique As String = "mesure_calc"
    Public Const ctColonneConfigGroupeGeneriqueSpecifique As String = "groupe_gen_spe"
    Public Const ctColonneConfigGroupeTypeSpecifique As String = "groupe_typ_spe"
    Public Const ctColonneConfigNom As String = "nom"
    Public Const ctColonneConfigValeur As String = "val"
    Public Const ctColonneConfigCondition As String = "cond"
    Public Const ctColonneConfigStyle As String = "style"
    Public Const ctColonneConfigIndex As String = "idx"
    Public Const ctColonneConfigOperandA As String = "opea"
    Public Const ctColonneConfigOperandB As String = "opeb"
    Public Const ctColonneConfigOperat As String = "ope"
    Public Const ctColonneConfigExpression As String = "expr"
    Public Const ctColonneConfigColorization As String = "color"
    Public Const ctColonneConfigNomCourt As String = "nomc"
    Public Const ctColonneConfigGroupe As String = "grp"
    Public Const ctColonneConfigVisibleCube As String = "vcube"
    Public Const ctColonneConfigVisibleListe As String = "vlist"
    Public Const ctColonneConfigTotal As String = "total"
    Public Const ctColonneConfigLargeurCol As String = "larg"
    Public Const ctColonneConfigListDecimales As String = "dec"
    Public Const ctColonneConfigCubeDecimales As String = "deccube"
    Public Const ctColonneConfigFieldCode As String = "code"
    Public Const ctColonneConfigPosition As String = "pos"
    Public Const ctColonneConfigConfidentiel As String = "cfd"
    ''' <summary>
    ''' The "_div" group codes are the base group code with a suffix: "mes" becomes "mes_div", and
    ''' "mesgen" becomes "mesgen_div".
    ''' </summary>
    Public Const ctCubeGroupeAxeConf As String = "conf"
    Public Const ctCubeGroupeMesure As String = "mes"
    Public Const ctCubeGroupeMesureAutres As String = "mes_div"
    Public Const ctCubeGroupeMesureGenerique As String = "mesgen"
    Public Const ctCubeGroupeMesureGeneriqueAutres As String = "mesgen_div"
    ''' <summary>
    ''' These are declared as Int16 (range −32768 to 32767). Assigning them to an Integer or Single
    ''' widens them implicitly, with no conversion needed.
    ''' </summary>
    Public Const ctCubeConfigCellWidth As Int16 = 80
    Public Const ctCubeConfigTitleFontSize As Int16 = 12
    Public Const ctCubeConfigColumnAxisFontSize As Int16 = 8
    Public Const ctCubeConfigCellFontSize As Int16 = 8

    ''' <summary>
    ''' These are two distinct codes for assignments, one general and one per company detail.
    ''' </summary>
    Public Const ctAffectationGeneral As String = "aff_general"
    Public Const ctAffectationDetailSociete As String = "aff_detail_societe"

End Module
