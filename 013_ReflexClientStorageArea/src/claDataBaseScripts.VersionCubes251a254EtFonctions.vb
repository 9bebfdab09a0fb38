' Builds SQL Server upgrade scripts as ordered lists of T-SQL statements in the shared _al_Script
' list. The 2.5.1 step adds columns to existing tables, creates code/label reference tables and a
' wide statistics table, then adds keys and indexes. The 2.5.4 step builds on the 2.5.1 tables, so
' it must follow it. LoadScript_CreateFunctions starts a new list, while the other loaders only
' append, so they need _al_Script to exist already. Function creation goes through
' LoadScript_Create_1_Function, which makes each definition idempotent.
Partial Public Class claDataBaseScripts

#Region "Variables"

#End Region

#Region "Cubes_AddOn"
	''' <summary>
	''' Appends the 2.5.1 statements in dependency order: column additions first, then every table,
	''' then the primary keys, which need their tables to exist. Last come the statistics table and
	''' its indexes.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_5_1()

		' One buffer is reused for every statement; each value is copied into _al_Script by Add
		' before the buffer is overwritten.
		Dim strScript As String

		' --------------------------------------------------------
		' Mise à niveau des tables de la base de données de Référence
		' --------------------------------------------------------

		strScript = "ALTER TABLE crmk_commande_ach ADD " _
				  & "  cod_societe       [nvarchar] (10) NOT NULL DEFAULT('');"

		_al_Script.Add(strScript)

		' The three columns are added in one ALTER. Existing invoices get 0 for the percentage,
		' the 1900-01-01 sentinel for the date, and 'N' for the flag.
		strScript = "ALTER TABLE crmk_facture ADD " _
				 & " pourc_reglement     decimal(6,3)   NOT NULL DEFAULT(0), " _
				 & "date_reglement      [datetime]     NOT NULL DEFAULT('1900-01-01 00:00:00'), " _
				 & "facture_reglee      [nvarchar] (1) NOT NULL DEFAULT('N');"

		_al_Script.Add(strScript)

		' Each reference table pairs a code with a label under an id_env. Key columns are declared
		' NOT NULL here because the primary keys added later cannot use nullable columns.
		strScript = "CREATE TABLE crmk_generique ( id_env tinyint NOT NULL, " _
				  & "typ_generique nvarchar(3) NOT NULL, " _
				  & " cod_generique nvarchar(3) NOT NULL, " _
				  & "lib_generique nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_site ( id_env tinyint NOT NULL, " _
				  & "cod_site nvarchar(10) NOT NULL, " _
				  & "lib_site nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_statut_rep ( id_env tinyint NOT NULL, " _
				  & "cod_statut_rep nvarchar(10) NOT NULL, " _
				  & "lib_statut_rep nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_sfdv ( id_env tinyint NOT NULL, " _
				  & "cod_sfdv nvarchar(10) NOT NULL, " _
				  & "lib_sfdv nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_cannelure ( id_env tinyint NOT NULL, " _
				  & "cod_cannelure nvarchar(10) NOT NULL, " _
				  & "lib_cannelure nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		' The family tables declare id_env as smallint, while the other reference tables in this
		' method use tinyint.
		strScript = "CREATE TABLE crmk_fam_fab ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_fab [nvarchar] (10) NOT NULL, " _
				  & "lib_fam_fab [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)

		' The sub-family table carries its parent family code. The later key makes a sub-family
		' code unique only within its family, so the same sub-family code can appear under two
		' families.
		strScript = "CREATE TABLE crmk_sous_fam_fab ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_fab [nvarchar] (10) NOT NULL, " _
				  & " cod_sous_fam_fab [nvarchar] (10) NOT NULL, " _
				  & "lib_sous_fam_fab [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_fam_com ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_com [nvarchar] (10) NOT NULL, " _
				  & "lib_fam_com [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_sous_fam_com ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_com [nvarchar] (10) NOT NULL, " _
				  & " cod_sous_fam_com [nvarchar] (10) NOT NULL, " _
				  & "lib_sous_fam_com [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)


		strScript = "CREATE TABLE crmk_fam_tech ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_tech [nvarchar] (10) NOT NULL, " _
				  & "lib_fam_tech [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_sous_fam_tech ( id_env [smallint] NOT NULL, " _
				  & "cod_fam_tech [nvarchar] (10) NOT NULL, " _
				  & " cod_sous_fam_tech [nvarchar] (10) NOT NULL, " _
				  & "lib_sous_fam_tech [nvarchar] (50) NOT NULL, " _
				  & "date_maj_record [datetime]);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_produit_fab ( id_env tinyint NOT NULL, " _
				  & "cod_produit_fab nvarchar(15) NOT NULL, " _
				  & "lib_produit_fab nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_compo_tech ( id_env tinyint NOT NULL, " _
							  & "cod_compo_tech nvarchar(15) NOT NULL, " _
							  & "lib_compo_tech nvarchar(50) NOT NULL, " _
							  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		strScript = "CREATE TABLE crmk_compo_com ( id_env tinyint NOT NULL, " _
				  & "cod_compo_com nvarchar(15) NOT NULL, " _
				  & "lib_compo_com nvarchar(50) NOT NULL, " _
				  & "date_maj_record datetime);"

		_al_Script.Add(strScript)

		' Every primary key starts with id_env, so one code may exist once per environment. For
		' example, (1,'ABC','X') and (2,'ABC','X') can both sit in crmk_generique.
		strScript = " ALTER TABLE crmk_generique WITH CHECK ADD " _
				  & "CONSTRAINT PK_generique PRIMARY KEY CLUSTERED " _
				  & "(id_env,typ_generique,cod_generique) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_site WITH CHECK ADD " _
				  & "CONSTRAINT PK_site PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_site) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_statut_rep WITH CHECK ADD " _
				  & "CONSTRAINT PK_statut_rep PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_statut_rep) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_sfdv WITH CHECK ADD " _
					  & "CONSTRAINT PK_sfdv PRIMARY KEY CLUSTERED " _
					  & "(id_env,cod_sfdv) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_cannelure WITH CHECK ADD " _
					  & "CONSTRAINT PK_cannelure PRIMARY KEY CLUSTERED " _
					  & "(id_env,cod_cannelure) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_fam_fab WITH CHECK ADD " _
				  & "CONSTRAINT PK_fam_fab PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_fab) ON [PRIMARY];"

		_al_Script.Add(strScript)

		' A three-part key: id_env, the family code and the sub-family code.
		strScript = " ALTER TABLE crmk_sous_fam_fab WITH CHECK ADD " _
				  & "CONSTRAINT PK_sous_fam_fab PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_fab,cod_sous_fam_fab) ON [PRIMARY];"

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_fam_com WITH CHECK ADD " _
				  & "CONSTRAINT PK_fam_com PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_com) ON [PRIMARY];"

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_sous_fam_com WITH CHECK ADD " _
				  & "CONSTRAINT PK_sous_fam_com PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_com,cod_sous_fam_com) ON [PRIMARY];"

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_fam_tech WITH CHECK ADD " _
				  & "CONSTRAINT PK_fam_tech PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_tech) ON [PRIMARY];"

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_sous_fam_tech WITH CHECK ADD " _
				  & "CONSTRAINT PK_sous_fam_tech PRIMARY KEY CLUSTERED " _
				  & "(id_env,cod_fam_tech,cod_sous_fam_tech) ON [PRIMARY];"

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_produit_fab WITH CHECK ADD " _
							  & "CONSTRAINT PK_produit_fab PRIMARY KEY CLUSTERED " _
							  & "(id_env,cod_produit_fab) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_compo_tech WITH CHECK ADD " _
			  & "CONSTRAINT PK_compo_tech PRIMARY KEY CLUSTERED " _
			  & "(id_env,cod_compo_tech) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		strScript = " ALTER TABLE crmk_compo_com WITH CHECK ADD " _
			  & "CONSTRAINT PK_compo_com PRIMARY KEY CLUSTERED " _
			  & "(id_env,cod_compo_com) ON [PRIMARY]; "

		_al_Script.Add(strScript)

		' The statistics table has one row per invoice line and bill-of-materials line. It stores
		' codes rather than foreign keys to the reference tables, so rows can be inserted without
		' matching reference entries. The axe_conf and mesure_conf columns are the only nullable
		' ones.
		strScript = " CREATE TABLE crmk_sta_com_fac ( " _
					  & "  id_env            [tinyint]  NOT NULL, " _
					  & " num_facture       [nvarchar] (10) NOT NULL, " _
					  & " lig_facture       [smallint] NOT NULL, " _
					  & " lig_nomenclature  [smallint] NOT NULL, " _
					  & " num_bloc_data     [nvarchar] (5) NOT NULL, " _
					  & " date_maj_record   [datetime] NOT NULL, " _
					  & "    num_commande      [nvarchar] (10) NOT NULL, " _
					  & " lig_commande      [smallint] NOT NULL, " _
					  & " facture_avoir     [nvarchar] (1) NOT NULL, " _
					  & " date_facture      [datetime] NOT NULL, " _
					  & " date_echeance     [datetime] NOT NULL, " _
					  & " cod_mode_reglem   [nvarchar] (10) NOT NULL, " _
					  & "  cod_echeance      [nvarchar] (10) NOT NULL, " _
					  & "    pourc_reglement   decimal(6,3)   NOT NULL, " _
					  & " date_reglement    [datetime]     NOT NULL, " _
					  & " facture_reglee    [nvarchar] (1) NOT NULL, " _
					  & "    cod_societe       [nvarchar] (10) NOT NULL, " _
					  & " cod_suivi_affaire [nvarchar] (10) NOT NULL, " _
					  & " cod_zone_param_c1 [nvarchar] (3)  NOT NULL, " _
					  & " cod_type_commande [nvarchar] (10) NOT NULL, " _
					  & "    cod_sect_activite [nvarchar] (10) NOT NULL, " _
					  & " cod_categorie     [nvarchar] (10) NOT NULL, " _
					  & " cod_cl_zpar1      [nvarchar] (3)  NOT NULL, " _
					  & " cod_naf           [nvarchar] (6)  NOT NULL, " _
					  & " cod_groupe_erp    [nvarchar] (10) NOT NULL, " _
					  & "    cod_societe_cde   [nvarchar] (10) NOT NULL, " _
					  & " cod_pays_cde      [nvarchar] (2)  NOT NULL, " _
					  & " cod_postal_fr_cde [nvarchar] (6)  NOT NULL, " _
					  & " cod_sect_geo_cde  [nvarchar] (10) NOT NULL, " _
					  & "    cod_societe_liv   [nvarchar] (10) NOT NULL, " _
					  & " cod_pays_liv      [nvarchar] (2)  NOT NULL, " _
					  & " cod_postal_fr_liv [nvarchar] (6)  NOT NULL, " _
					  & " cod_sect_geo_liv  [nvarchar] (10) NOT NULL, " _
					  & "    cod_societe_fac   [nvarchar] (10) NOT NULL, " _
					  & " cod_pays_fac      [nvarchar] (2)  NOT NULL, " _
					  & " cod_postal_fr_fac [nvarchar] (6)  NOT NULL, " _
					  & " cod_sect_geo_fac  [nvarchar] (10) NOT NULL, " _
					  & "    cod_commercial    [nvarchar] (10) NOT NULL, " _
					  & " cod_commercial_cli [nvarchar] (10) NOT NULL, " _
					  & " cod_site          [nvarchar] (10) NOT NULL, " _
					  & " cod_site_cli      [nvarchar] (10) NOT NULL, " _
					  & " cod_statut_rep    [nvarchar] (10) NOT NULL, " _
					  & " cod_statut_rep_cli [nvarchar] (10) NOT NULL, " _
					  & " cod_sfdv          [nvarchar] (10) NOT NULL, " _
					  & " cod_sfdv_cli      [nvarchar] (10) NOT NULL, " _
					  & "    type_article      [nvarchar] (3) NOT NULL, " _
					  & " cod_produit_fac   [nvarchar] (15) NOT NULL, " _
					  & " cod_fam_fac       [nvarchar] (10) NOT NULL, " _
					  & " cod_sous_fam_fac  [nvarchar] (10) NOT NULL, " _
					  & " cod_produit_fab   [nvarchar] (15) NOT NULL, " _
					  & " cod_fam_fab       [nvarchar] (10) NOT NULL, " _
					  & " cod_sous_fam_fab  [nvarchar] (10) NOT NULL, " _
					  & " cod_compo_com     [nvarchar] (15) NOT NULL, " _
					  & " cod_fam_com       [nvarchar] (10) NOT NULL, " _
					  & " cod_sous_fam_com  [nvarchar] (10) NOT NULL, " _
					  & " cod_compo_tech    [nvarchar] (15) NOT NULL, " _
					  & " cod_fam_tech      [nvarchar] (10) NOT NULL, " _
					  & " cod_sous_fam_tech [nvarchar] (10) NOT NULL, " _
					  & "    cod_cannelure     [nvarchar] (10) NOT NULL, " _
					  & " ref_prod_client   [nvarchar] (20) NOT NULL, " _
					  & " lib_prod_client   [nvarchar] (40) NOT NULL, " _
					  & " lib_lig_commande  [nvarchar] (50) NOT NULL, " _
					  & " cod_stat_1        [nvarchar] (10) NOT NULL, " _
					  & " cod_stat_2        [nvarchar] (10) NOT NULL, " _
					  & " cod_stat_3        [nvarchar] (10) NOT NULL, " _
					  & " cod_stat_4        [nvarchar] (10) NOT NULL, " _
					  & "    mtt_fac_brut      decimal(18,2) NOT NULL, " _
					  & " mtt_fac_rist      decimal(18,2) NOT NULL, " _
					  & " mtt_fac_net       decimal(18,2) NOT NULL, " _
					  & " mtt_pr_prev       decimal(18,2) NOT NULL, " _
					  & " mtt_pr_reel       decimal(18,2) NOT NULL, " _
					  & "    qte_facturee_pf   decimal(13,3) NOT NULL, " _
					  & " qte_facturee_ens  decimal(13,3) NOT NULL, " _
					  & " coef_nomenclature decimal(5,2)  NOT NULL, " _
					  & "    poids_brut        decimal(10,3) NOT NULL, " _
					  & " poids_net         decimal(10,3) NOT NULL, " _
					  & " surface_brute     decimal(10,3) NOT NULL, " _
					  & " surface_nette     decimal(10,3) NOT NULL, " _
					  & "    mtt_marge_theo     decimal(13,3) NOT NULL, " _
					  & " mtt_marge_repli    decimal(13,3) NOT NULL, " _
					  & " mtt_cout_matiere   decimal(13,3) NOT NULL, " _
					  & " mtt_frais_variable decimal(13,3) not null, " _
					  & " mtt_frais_transp   decimal(13,3) not null, " _
					  & " mtt_tarif_normal   decimal(13,3) not null, " _
					  & " mtt_tarif_mini     decimal(13,3) not null, " _
					  & " mtt_marge_matiere  decimal(13,3) not null, " _
					  & " mtt_contribution   decimal(13,3) not null, " _
					  & " mtt_avant_hausse   decimal(13,3) not null, " _
					  & " mtt_val_ajoutee    decimal(13,3) not null, " _
					  & " tps_prevu_ond      decimal(13,3) not null, " _
					  & " tps_realise_ond    decimal(13,3) not null, " _
					  & " tps_prevu_tra      decimal(13,3) not null, " _
					  & " tps_realise_tra    decimal(13,3) not null, " _
					  & "    axe_conf_1         [nvarchar] (50), " _
					  & " axe_conf_2         [nvarchar] (50), " _
					  & " axe_conf_3         [nvarchar] (50), " _
					  & " axe_conf_4         [nvarchar] (50), " _
					  & " axe_conf_5         [nvarchar] (50), " _
					  & " mesure_conf_1      [decimal]  (19,3), " _
					  & " mesure_conf_2      [decimal]  (19,3), " _
					  & " mesure_conf_3      [decimal]  (19,3), " _
					  & " mesure_conf_4      [decimal]  (19,3), " _
					  & " mesure_conf_5      [decimal]  (19,3) " _
					  & "); "

		_al_Script.Add(strScript)

		' The clustered index orders the table by date_maj_record and takes the table's single
		' clustered slot. It is not unique, so many rows can share a date.
		strScript = " CREATE CLUSTERED INDEX ixk_sta_com_fac_2  " _
				  & "ON crmk_sta_com_fac( " _
				  & "date_maj_record " _
				  & ")  ;  "

		_al_Script.Add(strScript)

		' The primary key is declared NONCLUSTERED because ixk_sta_com_fac_2 already holds the
		' clustered slot. Declaring it CLUSTERED here would fail.
		strScript = " ALTER TABLE crmk_sta_com_fac WITH CHECK ADD " _
						  & "CONSTRAINT PK_sta_com_fac PRIMARY KEY NONCLUSTERED " _
						  & "(id_env, num_facture, lig_facture, lig_nomenclature) " _
						  & "ON [PRIMARY]; "

		_al_Script.Add(strScript)

		' A secondary non-unique index on num_bloc_data, built after the clustered index so it
		' does not have to be rebuilt when the clustering changes.
		strScript = " CREATE INDEX ixk_sta_com_fac_1  " _
								  & "ON crmk_sta_com_fac( " _
								  & "num_bloc_data " _
								  & ")  ;  "

		_al_Script.Add(strScript)

	End Sub

	''' <summary>
	''' Appends the 2.5.4 statements. It adds two lookup tables with unique indexes, then adds their
	''' code columns to four existing tables. The ALTER on crmk_sta_com_fac needs the 2.5.1 script
	''' to have run first.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_5_4()

		Dim strScript As String

		' --------------------------------------------------------
		' Mise à niveau des tables de la base de données de Reflex
		' --------------------------------------------------------

		' crmk_cl_zpar2
		strScript = "CREATE TABLE crmk_cl_zpar2 ( "
		strScript = strScript & " id_env          [tinyint] NOT NULL,"
		strScript = strScript & " cod_cl_zpar2    [nvarchar] (3) NOT NULL,"
		strScript = strScript & " lib_cl_zpar2    [nvarchar] (50) NOT NULL,"
		strScript = strScript & " date_maj_record [DateTime]"
		strScript = strScript & " );"
		_al_Script.Add(strScript)

		' Uniqueness comes from a unique index on (code, id_env) rather than a primary key. The
		' code column comes first, so the index also serves lookups by code alone.
		strScript = "CREATE UNIQUE INDEX ixk_cl_zpar2 "
		strScript = strScript & " ON crmk_cl_zpar2 ( cod_cl_zpar2, id_env ) "
		strScript = strScript & " ;"
		_al_Script.Add(strScript)

		' crmk_cl_zpar3
		strScript = "CREATE TABLE crmk_cl_zpar3 ( "
		strScript = strScript & " id_env          [tinyint] NOT NULL,"
		strScript = strScript & " cod_cl_zpar3    [nvarchar] (3) NOT NULL,"
		strScript = strScript & " lib_cl_zpar3    [nvarchar] (50) NOT NULL,"
		strScript = strScript & " date_maj_record [DateTime]"
		strScript = strScript & " );"
		_al_Script.Add(strScript)

		strScript = "CREATE UNIQUE INDEX ixk_cl_zpar3 "
		strScript = strScript & " ON crmk_cl_zpar3 ( cod_cl_zpar3, id_env ) "
		strScript = strScript & " ;"
		_al_Script.Add(strScript)

		' Facettes - Dévis
		strScript = "ALTER TABLE crmk_devis " _
				  & " ADD  cod_cl_zpar2      [nvarchar] (3) NOT NULL DEFAULT(''), " _
				  & "cod_cl_zpar3      [nvarchar] (3) NOT NULL DEFAULT('');"

		_al_Script.Add(strScript)

		' Facettes - Commandes
		strScript = "ALTER TABLE crmk_commande " _
				  & " ADD  cod_cl_zpar2      [nvarchar] (3) NOT NULL DEFAULT(''), " _
				  & "cod_cl_zpar3      [nvarchar] (3) NOT NULL DEFAULT('');"

		_al_Script.Add(strScript)

		' Facettes - Facturation
		strScript = "ALTER TABLE crmk_facture " _
				  & " ADD  cod_cl_zpar2      [nvarchar] (3) NOT NULL DEFAULT(''), " _
				  & "cod_cl_zpar3      [nvarchar] (3) NOT NULL DEFAULT('');"

		_al_Script.Add(strScript)

		' Statistiques - Facturation
		strScript = "ALTER TABLE crmk_sta_com_fac " _
				  & " ADD  cod_cl_zpar2      [nvarchar] (3) NOT NULL DEFAULT(''), " _
				  & "cod_cl_zpar3      [nvarchar] (3) NOT NULL DEFAULT('');"

		_al_Script.Add(strScript)

	End Sub
#End Region

#Region "Module Cubes"

#Region "Module Cubes"
	''' <summary>
	''' Appends the document-body table and its key, then a USE statement that switches the
	''' connection's current database to p_NomBase_CRM for whatever runs after it.
	''' </summary>
	Private Sub LoadScript_CreateTables_Doc_DerniereVersion(ByVal p_NomBase_CRM As String)
		Dim strScript As String

		' One row per document id, with the content held as varbinary(MAX), so each document body
		' is a single value of up to 2 GB.
		strScript = "CREATE TABLE [dbo].[crmd_doc_body] (" & _
			"[id_doc]            [int] NOT NULL," & _
			"[data_bin]          [varbinary] (MAX) NOT NULL," & _
			"[crc_ori]           [varchar] (32)  NOT NULL," & _
			"[crc_zip]           [varchar] (32)  NOT NULL," & _
			"[taille_ori]        [int] NOT NULL," & _
			"[taille_zip]        [int] NOT NULL" & _
			") ON [PRIMARY] "
		_al_Script.Add(strScript)

		' WITH NOCHECK skips validating existing rows when the key is added. On a table created
		' just before, there are no rows to check.
		strScript = "ALTER TABLE [dbo].[crmd_doc_body] WITH NOCHECK ADD " & _
		"	CONSTRAINT [PK_crmd_doc_body] PRIMARY KEY  CLUSTERED " & _
		"	(" & _
		"		[id_doc]" & _
		"	)  ON [PRIMARY] " & _
		" "
		_al_Script.Add(strScript)

		' The database name is concatenated as given, so it must be a valid identifier for the USE
		' to succeed.
		strScript = "USE " & p_NomBase_CRM
		_al_Script.Add(strScript)

	End Sub
#End Region

#End Region

#Region "Création des fonctions techniques de la base de données"

	''' <summary>
	''' Resets _al_Script, which throws away any statements loaded before, then queues each
	''' technical function through LoadScript_Create_1_Function.
	''' </summary>
	Public Sub LoadScript_CreateFunctions()

		_al_Script = New ArrayList

		Dim strScript As String

		' The quotes around the day names are doubled because this text is later placed inside a
		' T-SQL string literal; once that literal is parsed, they become single quotes. The
		' function counts inclusive days and subtracts two per week boundary crossed. From a
		' Monday to the Friday of the next week: 11+1=12 days, minus 1 week × 2 gives 10. With
		' RETURNS NULL ON NULL INPUT, a NULL for either date gives NULL without running the body.
		strScript = " CREATE FUNCTION  dbo.vsNbWorkingDays (@StartDate DATETIME, @EndDate DATETIME ) " _
	& "RETURNS int " _
	& "WITH RETURNS NULL ON NULL INPUT " _
	& "  BEGIN  " _
	& " RETURN  (DATEDIFF(dd, @StartDate, @EndDate) + 1)  " _
	& " -(DATEDIFF(wk, @StartDate, @EndDate) * 2)  " _
	& " -(CASE WHEN DATENAME(dw, @StartDate) = ''Sunday'' THEN 1 ELSE 0 END)  " _
	& " -(CASE WHEN DATENAME(dw, @EndDate) = ''Saturday'' THEN 1 ELSE 0 END)  " _
	& " END"

		LoadScript_Create_1_Function("vsNbWorkingDays", strScript)

	End Sub

	''' <summary>
	''' Wraps a CREATE FUNCTION in an existence check so re-running the script leaves an existing
	''' function in place. p_Sql must already have its single quotes doubled.
	''' </summary>
	Private Sub LoadScript_Create_1_Function(ByVal p_Nom As String, ByVal p_Sql As String)

		Dim strScript As String

		' The check covers scalar, inline, table-valued and CLR function types, so any function
		' with this name, of whichever kind, skips creation.
		strScript = "IF NOT EXISTS (SELECT * FROM sys.objects " _
			   & " WHERE object_id = OBJECT_ID(N'[dbo].[" _
			   & p_Nom & "]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT'))" _
			   & " BEGIN " _
			   & "DECLARE @SQL NVARCHAR(MAX) " _
			   & "SET @SQL = '" _
			   & p_Sql _
			   & "'" _
			   & " EXEC sp_executesql @SQL " _
			   & "END"

		_al_Script.Add(strScript)

	End Sub

#End Region

End Class
