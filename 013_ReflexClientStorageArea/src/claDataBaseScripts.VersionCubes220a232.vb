Partial Public Class claDataBaseScripts

	'****************************************************
	'Version 2.2.0
	'****************************************************

#Region "LoadScript_Cubes_AddOn_v2_2_0"
	''' <summary>
	''' Appends the 2.2.0 statements in a fixed order. Five lookup tables each get their table and
	''' then their unique index. After them come three ALTER TABLE statements that add dimension
	''' columns to the quote, order and invoice tables. Calling this twice in one session adds every
	''' statement twice, and the second CREATE TABLE for an existing table would fail in SQL Server.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_2_0()
		' A single buffer is reused for every statement; each assignment replaces the previous
		' text completely before it is added to the list.
		Dim str As String

		'------------------------------------------------------------
		'Creation des tables
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_sect_geo " & _
		"( " & _
		" id_env          [tinyint] NOT NULL, " & _
		" cod_sect_geo    [nvarchar] (3) NOT NULL," & _
		" lib_sect_geo    [nvarchar] (50) NOT NULL," & _
		" date_maj_record [DateTime] " & _
		");"
		' The statement is appended right after it is built, so the table is queued before its
		' index, which needs the table to exist.
		Me._al_Script.Add(str)

		' Within one environment, each code may appear only once. For example, code 'N1' may exist
		' once for id_env 1 and once for id_env 2, but a second 'N1' row for id_env 1 is rejected
		' by the index.
		str = "CREATE UNIQUE INDEX ixk_sect_geo  ON crmk_sect_geo( cod_sect_geo, id_env );"
		Me._al_Script.Add(str)


		' Same four-column shape as crmk_sect_geo: environment byte, 3-character code,
		' 50-character label and a nullable update timestamp.
		str = "CREATE TABLE crmk_sect_activite " & _
		"( " & _
		" id_env            [tinyint] NOT NULL," & _
		" cod_sect_activite [nvarchar] (3) NOT NULL," & _
		" lib_sect_activite [nvarchar] (50) NOT NULL," & _
		" date_maj_record   [DateTime] " & _
		");"
		Me._al_Script.Add(str)

		' Same (code, id_env) uniqueness rule as the geographic sector table, applied to activity
		' sector codes.
		str = "CREATE UNIQUE INDEX ixk_sect_activite  ON crmk_sect_activite( cod_sect_activite, id_env );"
		Me._al_Script.Add(str)


		' Category lookup, with the same layout and code width of 3 as the other lookup tables in
		' this version.
		str = "CREATE TABLE crmk_categorie " & _
		"( " & _
		" id_env          [tinyint] NOT NULL," & _
		" cod_categorie   [nvarchar] (3) NOT NULL," & _
		" lib_categorie   [nvarchar] (50) NOT NULL," & _
		" date_maj_record [DateTime] " & _
		");"
		Me._al_Script.Add(str)

		' Each category code may appear once per id_env.
		str = "CREATE UNIQUE INDEX ixk_categorie  ON crmk_categorie( cod_categorie, id_env );"
		Me._al_Script.Add(str)


		' Lookup for cl_zpar1 codes, built with the same 3-character code layout.
		str = "CREATE TABLE crmk_cl_zpar1 " & _
		"( " & _
		" id_env          [tinyint] NOT NULL," & _
		" cod_cl_zpar1    [nvarchar] (3) NOT NULL," & _
		" lib_cl_zpar1    [nvarchar] (50) NOT NULL," & _
		" date_maj_record [DateTime] " & _
		");"
		Me._al_Script.Add(str)

		' Uniqueness on (cod_cl_zpar1, id_env), like the other lookups; the extra spaces before
		' the semicolon have no effect in SQL.
		str = "CREATE UNIQUE INDEX ixk_cl_zpar1  ON crmk_cl_zpar1 ( cod_cl_zpar1, id_env )  ;"
		Me._al_Script.Add(str)


		' This lookup's code is 6 characters rather than 3, matching the width of the
		' cod_groupe_erp column added to the fact tables below.
		str = "CREATE TABLE crmk_groupe_erp " & _
		"( " & _
		" id_env          [tinyint] NOT NULL, " & _
		" cod_groupe_erp  [nvarchar] (6) NOT NULL," & _
		" lib_groupe_erp  [nvarchar] (50) NOT NULL," & _
		" date_maj_record [DateTime] " & _
		");"
		Me._al_Script.Add(str)

		' Each ERP group code may appear once per environment.
		str = "CREATE UNIQUE INDEX ixk_groupe_erp ON crmk_groupe_erp( cod_groupe_erp, id_env );"
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout des champs sur devis
		'------------------------------------------------------------
		'dimensions:
		str = "ALTER TABLE crmk_devis " & _
		" ADD " & _
		" cod_pays          [nvarchar] (2) NOT NULL DEFAULT('0')," & _
		" cod_postal_fr     [nvarchar] (6) NOT NULL DEFAULT('0')," & _
		" cod_sect_geo      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_sect_activite [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_categorie     [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_cl_zpar1      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_naf           [nvarchar] (5) NOT NULL DEFAULT('0')," & _
		" devis_accepte     [tinyint]      NOT NULL DEFAULT(0)," & _
		" cod_groupe_erp    [nvarchar] (6) NOT NULL DEFAULT('')," & _
		"  representatif     [tinyint]      NOT NULL DEFAULT(0)," & _
		" renouvellement    [tinyint]      NOT NULL DEFAULT(0)," & _
		" axe_conf_1        [nvarchar] (50)," & _
		" axe_conf_2        [nvarchar] (50)," & _
		" axe_conf_3        [nvarchar] (50)," & _
		" axe_conf_4        [nvarchar] (50)," & _
		" axe_conf_5        [nvarchar] (50)," & _
		" mesure_conf_1     [decimal]  (19,3)," & _
		" mesure_conf_2     [decimal]  (19,3)," & _
		" mesure_conf_3     [decimal]  (19,3)," & _
		" mesure_conf_4     [decimal]  (19,3)," & _
		" mesure_conf_5     [decimal]  (19,3)" & _
		";"
		' This single ALTER TABLE adds every column in one statement. Each NOT NULL column carries
		' a DEFAULT, which SQL Server needs when adding a non-null column to a table that already
		' has rows. Existing quotes receive '0' for country, postcode and NAF codes, '' for the
		' codes that point at the new lookup tables, and 0 for the flags. The axe_conf and
		' mesure_conf columns are nullable with no default, so existing rows get NULL. No foreign
		' key is declared, so the database does not check that these codes exist in the lookup
		' tables.
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout des champs sur commande
		'------------------------------------------------------------
		'dimensions:
		str = "ALTER TABLE crmk_commande " & _
		" ADD " & _
		" cod_pays          [nvarchar] (2) NOT NULL DEFAULT('0')," & _
		" cod_postal_fr     [nvarchar] (6) NOT NULL DEFAULT('0')," & _
		" cod_sect_geo      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_sect_activite [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_categorie     [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_cl_zpar1      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_naf           [nvarchar] (5) NOT NULL DEFAULT('0')," & _
		" qte_reste_a_liv   decimal(13,3)  NOT NULL DEFAULT(0)," & _
		" qte_reste_a_fac   decimal(13,3)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_liv_brut decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_liv_rist decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_liv_net  decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_fac_brut decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_fac_rist decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_rsta_fac_net  decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" cod_groupe_erp    [nvarchar] (6) NOT NULL DEFAULT('')," & _
		" cde_commerciale   [tinyint]      NOT NULL DEFAULT(0)," & _
		" cde_production    [tinyint]      NOT NULL DEFAULT(0)," & _
		" axe_conf_1        [nvarchar] (50)," & _
		" axe_conf_2        [nvarchar] (50)," & _
		" axe_conf_3        [nvarchar] (50)," & _
		" axe_conf_4        [nvarchar] (50)," & _
		" axe_conf_5        [nvarchar] (50)," & _
		" mesure_conf_1     [decimal]  (19,3)," & _
		" mesure_conf_2     [decimal]  (19,3)," & _
		" mesure_conf_3     [decimal]  (19,3)," & _
		" mesure_conf_4     [decimal]  (19,3)," & _
		" mesure_conf_5     [decimal]  (19,3)" & _
		";"
		' Order rows get the same dimension columns as quotes, with matching widths. They also get
		' remaining-to-deliver and remaining-to-invoice quantities (decimal 13,3) and amounts
		' (decimal 18,2) split into gross, discount and net, plus two tinyint flags. All of these
		' default to 0, so every existing order starts with nothing remaining.
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout des champs sur facturation
		'------------------------------------------------------------
		'dimensions:
		str = "ALTER TABLE crmk_facture " & _
		" ADD " & _
		" cod_pays          [nvarchar] (2) NOT NULL DEFAULT('0')," & _
		" cod_postal_fr     [nvarchar] (6) NOT NULL DEFAULT('0')," & _
		" cod_sect_geo      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_sect_activite [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_categorie     [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_cl_zpar1      [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" cod_naf           [nvarchar] (5) NOT NULL DEFAULT('0')," & _
		" cod_zone_param_c1 [nvarchar] (3) NOT NULL DEFAULT('')," & _
		" mtt_base_commis   decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" mtt_commission    decimal(18,2)  NOT NULL DEFAULT(0)," & _
		" cod_groupe_erp    [nvarchar] (6) NOT NULL DEFAULT('')," & _
		" axe_conf_1        [nvarchar] (50)," & _
		" axe_conf_2        [nvarchar] (50)," & _
		" axe_conf_3        [nvarchar] (50)," & _
		" axe_conf_4        [nvarchar] (50)," & _
		" axe_conf_5        [nvarchar] (50)," & _
		" mesure_conf_1     [decimal]  (19,3)," & _
		" mesure_conf_2     [decimal]  (19,3)," & _
		" mesure_conf_3     [decimal]  (19,3)," & _
		" mesure_conf_4     [decimal]  (19,3)," & _
		" mesure_conf_5     [decimal]  (19,3)" & _
		";"
		' Invoice rows get the shared dimension columns plus cod_zone_param_c1 and the commission
		' base and commission amounts, which default to 0. Invoices get neither the remaining
		' quantities added to orders nor the flags added to quotes.
		Me._al_Script.Add(str)

	End Sub
#End Region

	'****************************************************
	'Version 2.3.0
	'****************************************************
#Region "LoadScript_Cubes_AddOn_v2_3_0"
	''' <summary>
	''' Widens cod_naf from 5 to 6 characters on the three fact tables. It relies on 2.2.0 having
	''' already added the column, and run against a database without that column it fails.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_3_0()

		' Holds one ALTER COLUMN statement at a time, as in the other version methods.
		Dim str As String

		'------------------------------------------------------------
		'Elargissement des classifications de code NAF sur les devis
		'------------------------------------------------------------
		str = "ALTER TABLE crmk_devis ALTER COLUMN  [cod_naf] [nvarchar] (6) NOT NULL "
		' NOT NULL is restated because SQL Server's ALTER COLUMN sets nullability anew. Without it
		' the column could become nullable. Existing values are kept, since the type stays
		' nvarchar and only the length grows.
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Elargissement des classifications de code NAF sur les commandes
		'------------------------------------------------------------
		str = "ALTER TABLE crmk_commande ALTER COLUMN  [cod_naf] [nvarchar] (6) NOT NULL "
		' Same widening for orders, so a 6-character NAF code can be copied from a quote to an
		' order without truncation.
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Elargissement des classifications de code NAF sur la facturation
		'------------------------------------------------------------
		str = "ALTER TABLE crmk_facture ALTER COLUMN  [cod_naf] [nvarchar] (6) NOT NULL "
		' Same widening for invoices; after this statement all three fact tables carry cod_naf as
		' nvarchar(6).
		Me._al_Script.Add(str)

	End Sub
#End Region

	'****************************************************
	'Version 2.3.1
	'****************************************************
#Region "LoadScript_Cubes_AddOn_v2_3_1"
	''' <summary>
	''' Appends the 2.3.1 statements. First it widens code columns to nvarchar(10) on the lookup
	''' tables and then on the matching columns of quotes, orders and invoices. After that it
	''' creates the purchase lookup tables and the crmk_commande_ach table with their indexes. Every
	''' ALTER keeps the type nvarchar and only raises the length. SQL Server allows that even for
	''' columns inside a unique index such as ixk_sect_geo, and it keeps the existing data.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_3_1()

		' Reused for every statement in this method.
		Dim str As String
		'------------------------------------------------------------
		'Elargissement des classifications sur divers champs via une dim
		'------------------------------------------------------------
		str = "ALTER TABLE crmk_societe ALTER COLUMN cod_societe [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_famille ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' Both key columns of the sub-family table are widened, so its family code keeps the same
		' width as crmk_famille.cod_famille.
		str = "ALTER TABLE crmk_sous_famille ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_sous_famille ALTER COLUMN cod_sous_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_commercial ALTER COLUMN cod_commercial [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_suivi_affaire ALTER COLUMN cod_suivi_affaire [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_mode_reglem ALTER COLUMN cod_mode_reglem [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_echeance ALTER COLUMN cod_echeance [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_type_commande ALTER COLUMN cod_type_commande [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_fabricant ALTER COLUMN cod_fabricant [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_deviseur ALTER COLUMN cod_deviseur [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_type_produit ALTER COLUMN cod_type_produit [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_etat_dev ALTER COLUMN cod_etat_dev [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_motif_eta_dev ALTER COLUMN cod_motif_eta_dev [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_remise_prix ALTER COLUMN cod_remise_prix [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' The four stat tables are widened one by one in the same pattern.
		str = "ALTER TABLE crmk_stat_1 ALTER COLUMN cod_stat_1 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_stat_2 ALTER COLUMN cod_stat_2 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_stat_3 ALTER COLUMN cod_stat_3 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_stat_4 ALTER COLUMN cod_stat_4 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' This column was created at 3 characters in 2.2.0. Raising it to 10 lets a code such as
		' 'NORD-EST' (8 characters) be stored, which the old width would reject.
		str = "ALTER TABLE crmk_sect_geo ALTER COLUMN cod_sect_geo [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		str = "ALTER TABLE crmk_sect_activite ALTER COLUMN cod_sect_activite [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' Category codes grow from 3 to 10 characters.
		str = "ALTER TABLE crmk_categorie ALTER COLUMN cod_categorie [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' ERP group codes grow from the 6 characters set in 2.2.0 to 10.
		str = "ALTER TABLE crmk_groupe_erp ALTER COLUMN cod_groupe_erp [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		' crmk_devis : cod_societe
		'				cod_deviseur
		'				cod_commercial
		'				cod_fabricant
		'				cod_suivi_affaire
		'				cod_etat_dev
		'				cod_motif_eta_dev
		'				cod_type_produit
		'				cod_remise_prix
		'				cod_categorie
		'				cod_sect_geo
		'				cod_sect_activite
		'				cod_groupe_erp


		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_societe        [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_deviseur       [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_commercial     [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_fabricant      [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_suivi_affaire  [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_etat_dev       [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_motif_eta_dev  [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_type_produit   [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_remise_prix    [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		' The category, sector and ERP group columns widened here are the ones 2.2.0 added with
		' defaults; their defaults stay in place, since only the length changes.
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_categorie      [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_sect_geo       [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_sect_activite  [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_devis ALTER COLUMN cod_groupe_erp     [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		'crmk_commande : 
		'cod_societe
		'cod_famille
		'cod_sous_famille
		'cod_commercial
		'cod_suivi_affaire
		'cod_stat_1 à cod_stat_4
		'cod_type_commande
		'cod_mode_reglem
		'cod_echeance
		'cod_sect_geo
		'cod_sect_activite
		'cod_categorie
		'cod_groupe_erp

		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_societe [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_sous_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_commercial [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_suivi_affaire [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		' The four stat columns are widened separately, one statement each.
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_stat_1 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_stat_2 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_stat_3 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_stat_4 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_type_commande [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_mode_reglem [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_echeance [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_sect_geo [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_sect_activite [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_categorie [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_commande ALTER COLUMN cod_groupe_erp [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		'crmk_facture :
		'cod_societe
		'cod_famille
		'cod_sous_famille
		'cod_commercial
		'cod_stat_1 à cod_stat_4
		'cod_mode_reglem
		'cod_echeance
		'cod_suivi_affaire
		'cod_sect_geo
		'cod_sect_activite
		'cod_categorie
		'cod_groupe_erp

		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_societe [nvarchar] (10) NOT NULL;"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_sous_famille [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_commercial [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_stat_1 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_stat_2 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_stat_3 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_stat_4 [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_mode_reglem [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_echeance [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_suivi_affaire [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		' These four columns come from the 2.2.0 additions to crmk_facture.
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_sect_geo [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_sect_activite [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_categorie [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)
		str = "ALTER TABLE crmk_facture ALTER COLUMN cod_groupe_erp [nvarchar] (10) NOT NULL"
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension fournisseur
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_fournisseur " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_fournisseur nvarchar(10) NOT NULL," & _
		" lib_fournisseur nvarchar(50) NOT NULL," & _
		" date_maj_record datetime " & _
		");"
		Me._al_Script.Add(str)

		' Each supplier code may appear once per environment; the tab inside the parentheses is
		' just whitespace to SQL.
		str = "CREATE UNIQUE INDEX ixk_fournisseur  ON crmk_fournisseur( cod_fournisseur, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension Type de commande d'achat
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_type_cde_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_type_cde_ach nvarchar(10) NOT NULL," & _
		" lib_type_cde_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		' The two string parts join into "... ON crmk_type_cde_ach( cod_type_cde_ach, id_env )  ;
		' ", one complete CREATE INDEX statement.
		str = "CREATE UNIQUE INDEX ixk_type_cde_ach  ON crmk_type_cde_ach" & _
		"( cod_type_cde_ach, id_env )  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la zone parametrable ACHAT N°1 
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_param_c1_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_param_c1_ach nvarchar(3) NOT NULL," & _
		" lib_param_c1_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_param_c1_ach  ON crmk_param_c1_ach" & _
		"( cod_param_c1_ach, id_env )  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la famille de produits achetés
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_fam_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_fam_ach nvarchar(10) NOT NULL," & _
		" lib_fam_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_fam_ach  ON crmk_fam_ach" & _
		"( cod_fam_ach, id_env )  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la sous-famille de produits achetés
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_sous_fam_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_fam_ach nvarchar(10) NOT NULL, " & _
		" cod_sous_fam_ach nvarchar(10) NOT NULL," & _
		" lib_sous_fam_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		' The key includes cod_fam_ach, so the same sub-family code can repeat under different
		' families. For example, sub-family '01' may exist under family 'A' and under family 'B'
		' for id_env 1, but not twice under 'A'.
		str = "CREATE UNIQUE INDEX ixk_sous_fam_ach  ON crmk_sous_fam_ach" & _
		"( cod_fam_ach, cod_sous_fam_ach, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension articles
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_produit_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_produit_ach nvarchar(15) NOT NULL," & _
		" lib_produit_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		' Each article code may appear once per environment.
		str = "CREATE UNIQUE INDEX ixk_produit_ach  ON crmk_produit_ach" & _
		"( cod_produit_ach, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension acheteur
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_acheteur " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_acheteur nvarchar(10) NOT NULL," & _
		" lib_acheteur nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_acheteur  ON crmk_acheteur" & _
		"(  cod_acheteur, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension signataire
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_signataire " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_signataire nvarchar(10) NOT NULL," & _
		" lib_signataire nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_signataire  ON crmk_signataire" & _
		"(  cod_signataire, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension centre de cout (N°1 de section analytique)
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_centre_cout " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_centre_cout nvarchar(10) NOT NULL," & _
		" lib_centre_cout nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_centre_cout  ON crmk_centre_cout" & _
		"(  cod_centre_cout, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension unitésde mesure achats
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_unite_ach " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_unite_ach nvarchar(3) NOT NULL," & _
		" lib_unite_ach nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_unite_ach  ON crmk_unite_ach" & _
		"(  cod_unite_ach, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension unitésde mesure consommées (utilisation)
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_unite_uti " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_unite_uti nvarchar(3) NOT NULL," & _
		" lib_unite_uti nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_unite_uti  ON crmk_unite_uti" & _
		"(  cod_unite_uti, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Ajout de la dimension qualité matière
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_qualite_mat " & _
		"( " & _
		"id_env tinyint NOT NULL," & _
		" cod_qualite_mat nvarchar(15) NOT NULL," & _
		" lib_qualite_mat nvarchar(50) NOT NULL," & _
		" date_maj_record datetime" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_qualite_mat  ON crmk_qualite_mat" & _
		"( cod_qualite_mat, id_env	)  ; "
		Me._al_Script.Add(str)

		'------------------------------------------------------------
		'Creation de la table dimensionnelle de la commande d'Achats
		'------------------------------------------------------------

		str = "CREATE TABLE crmk_commande_ach " & _
		"( " & _
		"id_env               tinyint NOT NULL," & _
		" num_commande_ach     nvarchar(10) NOT NULL," & _
		" lig_commande_ach     smallint NOT NULL," & _
		" num_bloc_data        nvarchar(5)  NOT NULL," & _
		" annule               smallint NOT NULL," & _
		" date_maj_record      datetime  NOT NULL," & _
		" cod_fournisseur      nvarchar(10) NOT NULL," & _
		" date_commande        datetime  NOT NULL," & _
		" ref_fournisseur      nvarchar(15) NOT NULL," & _
		" cod_type_cde_ach     nvarchar(10) NOT NULL," & _
		" cod_param_c1_ach     nvarchar(3) NOT NULL," & _
		" cod_mode_reglem      nvarchar(10) NOT NULL," & _
		" cod_echeance         nvarchar(10) NOT NULL," & _
		" cod_fam_ach          nvarchar(10) NOT NULL," & _
		" cod_sous_fam_ach     nvarchar(10) NOT NULL," & _
		" cod_produit_ach      nvarchar(15) NOT NULL," & _
		" lib_lig_commande     nvarchar(50) NOT NULL," & _
		" num_of_affectation   nvarchar(50) NOT NULL," & _
		" cod_acheteur         nvarchar(10) NOT NULL," & _
		" cod_signataire       nvarchar(10) NOT NULL," & _
		" cod_stat_1           nvarchar(10) NOT NULL," & _
		" cod_stat_2           nvarchar(10) NOT NULL," & _
		" cod_stat_3           nvarchar(10) NOT NULL," & _
		" cod_stat_4           nvarchar(10) NOT NULL," & _
		" cod_centre_cout      nvarchar(10) NOT NULL," & _
		" num_sect_analytiq    nvarchar(10) NOT NULL," & _
		" longueur             decimal(10,3) NOT NULL," & _
		" largeur_laize        decimal(10,3) NOT NULL," & _
		" poids_uni            decimal(10,3) NOT NULL," & _
		" cod_qualite_mat      nvarchar(15)  NOT NULL," & _
		" date_liv_souhaite    datetime  NOT NULL," & _
		"  date_liv_confirme    datetime  NOT NULL," & _
		" date_liv_reelle      datetime  NOT NULL," & _
		" commande_soldee      smallint  NOT NULL," & _
		" prix_ach_dev         decimal(16,5) NOT NULL," & _
		" cod_devise           nvarchar(3) NOT NULL," & _
		" cod_unite_uti        nvarchar(3) NOT NULL," & _
		" cod_unite_ach        nvarchar(3) NOT NULL," & _
		" coef_conv_uti_ach    decimal(13,5) NOT NULL," & _
		" taux_remise          decimal(5,2) NOT NULL," & _
		" mtt_cde_brut_dev     decimal(18,2) NOT NULL," & _
		" mtt_cde_rist_dev     decimal(18,2) NOT NULL," & _
		" mtt_cde_net_dev      decimal(18,2) NOT NULL," & _
		" qte_commandee        decimal(13,3) NOT NULL," & _
		" qte_livree           decimal(13,3) NOT NULL," & _
		" qte_facturee         decimal(13,3) NOT NULL," & _
		" qte_retournee        decimal(13,3) NOT NULL," & _
		" qte_reste_a_liv      decimal(13,3) NOT NULL," & _
		" qte_reste_a_fac      decimal(13,3) NOT NULL," & _
		" mtt_cde_brut         decimal(18,2) NOT NULL," & _
		" mtt_cde_rist         decimal(18,2) NOT NULL," & _
		" mtt_cde_net          decimal(18,2) NOT NULL," & _
		" mtt_liv_brut         decimal(18,2) NOT NULL," & _
		" mtt_liv_rist         decimal(18,2) NOT NULL," & _
		" mtt_liv_net          decimal(18,2) NOT NULL," & _
		" mtt_fac_brut         decimal(18,2) NOT NULL," & _
		" mtt_fac_rist         decimal(18,2) NOT NULL," & _
		" mtt_fac_net          decimal(18,2) NOT NULL," & _
		" mtt_ret_brut         decimal(18,2) NOT NULL," & _
		" mtt_ret_rist         decimal(18,2) NOT NULL," & _
		" mtt_ret_net          decimal(18,2) NOT NULL," & _
		" mtt_rsta_liv_brut    decimal(18,2) NOT NULL," & _
		" mtt_rsta_liv_rist    decimal(18,2) NOT NULL," & _
		" mtt_rsta_liv_net     decimal(18,2) NOT NULL," & _
		" mtt_rsta_fac_brut    decimal(18,2) NOT NULL," & _
		" mtt_rsta_fac_rist    decimal(18,2) NOT NULL," & _
		" mtt_rsta_fac_net     decimal(18,2) NOT NULL," & _
		" cod_pays             nvarchar(2) NOT NULL," & _
		" cod_postal_fr        nvarchar(6) NOT NULL," & _
		" cod_sect_geo         nvarchar(10) NOT NULL," & _
		" cod_sect_activite    nvarchar(10) NOT NULL," & _
		" cod_categorie        nvarchar(10) NOT NULL," & _
		" cod_naf              nvarchar(5) NOT NULL," & _
		" axe_conf_1           nvarchar(50)," & _
		" axe_conf_2           nvarchar(50)," & _
		" axe_conf_3           nvarchar(50)," & _
		" axe_conf_4           nvarchar(50)," & _
		" axe_conf_5           nvarchar(50)," & _
		" mesure_conf_1        decimal(19,3)," & _
		" mesure_conf_2        decimal(19,3)," & _
		" mesure_conf_3        decimal(19,3)," & _
		" mesure_conf_4        decimal(19,3)," & _
		" mesure_conf_5        decimal(19,3)" & _
		");"
		Me._al_Script.Add(str)

		str = "CREATE UNIQUE INDEX ixk_commande_ach  ON crmk_commande_ach	" & _
		"(  num_commande_ach, lig_commande_ach, id_env )  ; "
		Me._al_Script.Add(str)

		' Non-unique index on num_bloc_data, for selecting every row that belongs to one data
		' block.
		str = "CREATE INDEX ixk_commande_ach_1  ON crmk_commande_ach(" & _
		" num_bloc_data )  ; "
		Me._al_Script.Add(str)

		' Composite index on block and update time, so rows of one block can be filtered by a
		' date_maj_record range through the index.
		str = "CREATE INDEX ixk_commande_ach_2  ON crmk_commande_ach(" & _
		" num_bloc_data, date_maj_record )  ; "
		Me._al_Script.Add(str)

	End Sub
#End Region

	'****************************************************
	'Version 2.3.2
	'****************************************************
#Region "LoadScript_Cubes_AddOn_v2_3_2"
	''' <summary>
	''' Brings cod_naf on crmk_commande_ach from 5 to 6 characters, the width the other fact tables
	''' reached in 2.3.0. It must run after 2.3.1 has created the table.
	''' </summary>
	Private Sub LoadScript_Cubes_AddOn_v2_3_2()

		' Holds the one statement this version adds.
		Dim str As String

		'------------------------------------------------------------
		'Elargissement du code NAF à 6 cara sur la commande d'achat
		'------------------------------------------------------------

		str = "ALTER TABLE crmk_commande_ach ALTER COLUMN [cod_naf] [nvarchar] (6) NOT NULL;"
		' NOT NULL is restated so the column stays non-null after the ALTER COLUMN. The trailing
		' semicolon ends the single statement held in this list entry.
		Me._al_Script.Add(str)

	End Sub
#End Region

End Class
