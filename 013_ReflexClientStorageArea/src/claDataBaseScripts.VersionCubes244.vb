' Builds the SQL Server statements of a schema upgrade as plain text and queues each one through
' _al_Script.Add; nothing here opens a connection or runs SQL. The method first adds columns to
' crmk_commande and creates its companion table crmk_commande_2. It then reorganises indexes on
' crmk_commande_ach and crmk_facture. Finally it walks the crmk_ tables one by one: it drops the
' old ixk_ index, forces the code column to nvarchar(10) NOT NULL where needed, and adds a named
' PK_ primary key on id_env plus the code columns. Later entries rely on earlier ones having run
' first, so the order in which statements are added matters.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class claDataBaseScripts

    ''' <summary>
    ''' Only appends statements. It reads no other state and returns nothing, so calling it twice
    ''' queues every statement twice, and the second copy would meet columns, tables, constraints
    ''' and renamed indexes that already exist.
    ''' </summary>
    Private Sub LoadScript_Cubes_AddOn_v2_4_4()

        ' l_txt is a reusable buffer: each statement is built in it, passed to _al_Script.Add,
        ' then replaced by the next one. .NET strings are immutable, so reassigning l_txt never
        ' changes a statement that was already queued.
        Dim l_txt As String

        ' The four new columns are NOT NULL with defaults, so SQL Server can add them to a table
        ' that already holds rows. Every existing order line gets 1900-01-01 00:00:00 in both
        ' dates and 0 in both tinyint flags, whose range is 0 to 255.
        l_txt = "ALTER TABLE crmk_commande ADD " & _
                " date_histo            [datetime]  NOT NULL DEFAULT('1900-01-01 00:00:00')," & _
                " date_cloture          [datetime]  NOT NULL DEFAULT('1900-01-01 00:00:00')," & _
                " dossier_histo         [tinyint] NOT NULL DEFAULT(0)," & _
                " dossier_clos          [tinyint] NOT NULL DEFAULT(0); "
        _al_Script.Add(l_txt)

        ' crmk_commande_2 has the same id_env, num_commande and lig_commande key that PK_commande
        ' receives further down, so each of its rows lines up with one order line of
        ' crmk_commande. It also holds 100 numbered measure columns, mesure_erp_001 to
        ' mesure_erp_100. Each decimal(16,6) keeps 16 digits, 6 of them after the point, so the
        ' largest value is 9999999999.999999. The measures are declared without NOT NULL.
        l_txt = " CREATE TABLE crmk_commande_2 ( " & _
                " id_env [tinyint] NOT NULL, " & _
                " num_commande [nvarchar] (10) NOT NULL, " & _
                " lig_commande [smallint] NOT NULL, " & _
                " num_bloc_data [nvarchar] (5)  NOT NULL, " & _
                " annule [smallint] NOT NULL, " & _
                " date_maj_record [datetime]  NOT NULL, " & _
                " mesure_erp_001        decimal(16,6)," & _
                " mesure_erp_002        decimal(16,6)," & _
                " mesure_erp_003        decimal(16,6)," & _
                " mesure_erp_004        decimal(16,6)," & _
                " mesure_erp_005        decimal(16,6)," & _
                " mesure_erp_006        decimal(16,6)," & _
                " mesure_erp_007        decimal(16,6)," & _
                " mesure_erp_008        decimal(16,6)," & _
                " mesure_erp_009        decimal(16,6)," & _
                " mesure_erp_010        decimal(16,6)," & _
                " mesure_erp_011        decimal(16,6)," & _
                " mesure_erp_012        decimal(16,6)," & _
                " mesure_erp_013        decimal(16,6)," & _
                " mesure_erp_014        decimal(16,6)," & _
                " mesure_erp_015        decimal(16,6)," & _
                " mesure_erp_016        decimal(16,6)," & _
                " mesure_erp_017        decimal(16,6)," & _
                " mesure_erp_018        decimal(16,6)," & _
                " mesure_erp_019        decimal(16,6)," & _
                " mesure_erp_020        decimal(16,6)," & _
                " mesure_erp_021        decimal(16,6)," & _
                " mesure_erp_022        decimal(16,6)," & _
                " mesure_erp_023        decimal(16,6)," & _
                " mesure_erp_024        decimal(16,6)," & _
                " mesure_erp_025        decimal(16,6)," & _
                " mesure_erp_026        decimal(16,6)," & _
                " mesure_erp_027        decimal(16,6)," & _
                " mesure_erp_028        decimal(16,6)," & _
                " mesure_erp_029        decimal(16,6)," & _
                " mesure_erp_030        decimal(16,6)," & _
                " mesure_erp_031        decimal(16,6)," & _
                " mesure_erp_032        decimal(16,6)," & _
                " mesure_erp_033        decimal(16,6)," & _
                " mesure_erp_034        decimal(16,6)," & _
                " mesure_erp_035        decimal(16,6)," & _
                " mesure_erp_036        decimal(16,6)," & _
                " mesure_erp_037        decimal(16,6)," & _
                " mesure_erp_038        decimal(16,6)," & _
                " mesure_erp_039        decimal(16,6)," & _
                " mesure_erp_040        decimal(16,6)," & _
                " mesure_erp_041        decimal(16,6)," & _
                " mesure_erp_042        decimal(16,6)," & _
                " mesure_erp_043        decimal(16,6)," & _
                " mesure_erp_044        decimal(16,6)," & _
                " mesure_erp_045        decimal(16,6)," & _
                " mesure_erp_046        decimal(16,6)," & _
                " mesure_erp_047        decimal(16,6)," & _
                " mesure_erp_048        decimal(16,6)," & _
                " mesure_erp_049        decimal(16,6)," & _
                " mesure_erp_050        decimal(16,6)," & _
                " mesure_erp_051        decimal(16,6)," & _
                " mesure_erp_052        decimal(16,6)," & _
                " mesure_erp_053        decimal(16,6)," & _
                " mesure_erp_054        decimal(16,6)," & _
                " mesure_erp_055        decimal(16,6)," & _
                " mesure_erp_056        decimal(16,6)," & _
                " mesure_erp_057        decimal(16,6)," & _
                " mesure_erp_058        decimal(16,6)," & _
                " mesure_erp_059        decimal(16,6)," & _
                " mesure_erp_060        decimal(16,6)," & _
                " mesure_erp_061        decimal(16,6)," & _
                " mesure_erp_062        decimal(16,6)," & _
                " mesure_erp_063        decimal(16,6)," & _
                " mesure_erp_064        decimal(16,6)," & _
                " mesure_erp_065        decimal(16,6)," & _
                " mesure_erp_066        decimal(16,6)," & _
                " mesure_erp_067        decimal(16,6)," & _
                " mesure_erp_068        decimal(16,6)," & _
                " mesure_erp_069        decimal(16,6)," & _
                " mesure_erp_070        decimal(16,6)," & _
                " mesure_erp_071        decimal(16,6)," & _
                " mesure_erp_072        decimal(16,6)," & _
                " mesure_erp_073        decimal(16,6)," & _
                " mesure_erp_074        decimal(16,6)," & _
                " mesure_erp_075        decimal(16,6)," & _
                " mesure_erp_076        decimal(16,6)," & _
                " mesure_erp_077        decimal(16,6)," & _
                " mesure_erp_078        decimal(16,6)," & _
                " mesure_erp_079        decimal(16,6)," & _
                " mesure_erp_080        decimal(16,6)," & _
                " mesure_erp_081        decimal(16,6)," & _
                " mesure_erp_082        decimal(16,6)," & _
                " mesure_erp_083        decimal(16,6)," & _
                " mesure_erp_084        decimal(16,6)," & _
                " mesure_erp_085        decimal(16,6)," & _
                " mesure_erp_086        decimal(16,6)," & _
                " mesure_erp_087        decimal(16,6)," & _
                " mesure_erp_088        decimal(16,6)," & _
                " mesure_erp_089        decimal(16,6)," & _
                " mesure_erp_090        decimal(16,6)," & _
                " mesure_erp_091        decimal(16,6)," & _
                " mesure_erp_092        decimal(16,6)," & _
                " mesure_erp_093        decimal(16,6)," & _
                " mesure_erp_094        decimal(16,6)," & _
                " mesure_erp_095        decimal(16,6)," & _
                " mesure_erp_096        decimal(16,6)," & _
                " mesure_erp_097        decimal(16,6)," & _
                " mesure_erp_098        decimal(16,6)," & _
                " mesure_erp_099        decimal(16,6)," & _
                " mesure_erp_100        decimal(16,6) ); "
        ' The CREATE TABLE is one entry and must run before the constraint and index entries that
        ' name crmk_commande_2.
        _al_Script.Add(l_txt)

        ' The key is added in a separate statement, so the table must already exist. CLUSTERED
        ' makes the key the physical row order of crmk_commande_2. Because the table is new and
        ' empty, no duplicate triples can block the key.
        l_txt = " ALTER TABLE crmk_commande_2 WITH CHECK ADD" & _
                " CONSTRAINT PK_commande_2 PRIMARY KEY CLUSTERED(id_env, num_commande, lig_commande) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' CREATE INDEX without CLUSTERED builds a nonclustered index, which it has to be, since
        ' the clustered slot of crmk_commande_2 is already taken by PK_commande_2.
        l_txt = " CREATE INDEX ixk_commande_2_1  ON crmk_commande_2( " & _
            "num_bloc_data ) " & _
            " ;  "
        _al_Script.Add(l_txt)

        ' Index names are unique per table, so ixk_commande_ach_2 has to be dropped before an
        ' index with the same name can be created again on crmk_commande_ach.
        l_txt = " drop index ixk_commande_ach_2 on crmk_commande_ach; "
        _al_Script.Add(l_txt)

        ' The rebuilt ixk_commande_ach_2 is the clustered index on date_maj_record, so rows of
        ' crmk_commande_ach are stored in the order of that timestamp. A table holds only one
        ' clustered index, which is why PK_commande_ach further down is NONCLUSTERED.
        l_txt = " CREATE CLUSTERED INDEX ixk_commande_ach_2  ON crmk_commande_ach( " & _
            "date_maj_record" & _
            " ) " & _
            " ;  "
        _al_Script.Add(l_txt)

        ' The two renames depend on this order: ixk_facture_2 first becomes ixk_facture_1, which
        ' frees the name ixk_facture_2 for the old ixk_facture_3 in the next entry. Swapped, the
        ' second rename would find ixk_facture_2 still in use. The first rename also needs no
        ' index called ixk_facture_1 on crmk_facture at that moment.
        l_txt = " EXEC sp_rename N'crmk_facture.ixk_facture_2' , N'ixk_facture_1', N'INDEX'  "
        _al_Script.Add(l_txt)

        l_txt = " EXEC sp_rename N'crmk_facture.ixk_facture_3' , N'ixk_facture_2', N'INDEX'  "
        _al_Script.Add(l_txt)


        ' From here every table follows the same pattern: drop its old ixk_ index, then add a
        ' named primary key. crmk_devis, crmk_commande, crmk_commande_ach and crmk_facture get
        ' NONCLUSTERED keys, while every lookup table after them gets a CLUSTERED one.
        l_txt = " drop index ixk_devis on crmk_devis; "
        _al_Script.Add(l_txt)

        ' Adding the key fails if two crmk_devis rows share an id_env, num_devis, lig_devis
        ' triple, or if any of these columns allows NULL. No ALTER COLUMN comes first, so these
        ' columns must already be NOT NULL.
        l_txt = " ALTER TABLE crmk_devis WITH CHECK ADD" & _
            " CONSTRAINT PK_devis PRIMARY KEY NONCLUSTERED " & _
            "(id_env, num_devis, lig_devis) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_commande on crmk_commande; "
        _al_Script.Add(l_txt)

        ' PK_commande uses the same three columns as PK_commande_2 above. Those columns are the
        ' shared key by which rows of crmk_commande and crmk_commande_2 correspond.
        l_txt = " ALTER TABLE crmk_commande WITH CHECK ADD" & _
            " CONSTRAINT PK_commande PRIMARY KEY NONCLUSTERED " & _
            "(id_env, num_commande, lig_commande) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' ixk_commande_ach is a different index from ixk_commande_ach_2. Dropping it leaves the
        ' clustered index on date_maj_record in place.
        l_txt = " drop index ixk_commande_ach on crmk_commande_ach; "
        _al_Script.Add(l_txt)

        ' NONCLUSTERED is required here, because ixk_commande_ach_2 became the clustered index of
        ' crmk_commande_ach earlier in this list.
        l_txt = " ALTER TABLE crmk_commande_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_commande_ach PRIMARY KEY NONCLUSTERED " & _
            "(id_env, num_commande_ach, lig_commande_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' Only ixk_facture is dropped, so ixk_facture_1 and ixk_facture_2, as renamed above, stay
        ' on crmk_facture beside the new PK_facture.
        l_txt = " drop index ixk_facture on crmk_facture; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_facture WITH CHECK ADD" & _
            " CONSTRAINT PK_facture PRIMARY KEY NONCLUSTERED " & _
            "(id_env, num_facture, lig_facture) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_acheteur on crmk_acheteur; "
        _al_Script.Add(l_txt)

        ' Lookup tables are keyed by environment plus code, so a code can appear once per id_env.
        ' For example, two rows with cod_acheteur 'A1' are allowed only under different id_env
        ' values.
        l_txt = " ALTER TABLE crmk_acheteur WITH CHECK ADD" & _
            " CONSTRAINT PK_acheteur PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_acheteur) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' The index goes first because SQL Server refuses to alter a column that an index depends
        ' on, and ALTER COLUMN comes next on this table.
        l_txt = " drop index ixk_categorie on crmk_categorie; "
        _al_Script.Add(l_txt)
        ' Primary key columns must be NOT NULL, hence this ALTER before PK_categorie. It stops if
        ' any row holds NULL in cod_categorie, and a 12-character code would not fit the 10
        ' characters allowed and raises a truncation error.
        l_txt = "ALTER TABLE crmk_categorie ALTER COLUMN cod_categorie [nvarchar] (10) NOT NULL; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_categorie WITH CHECK ADD" & _
            " CONSTRAINT PK_categorie PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_categorie) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_centre_cout on crmk_centre_cout; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_centre_cout WITH CHECK ADD" & _
            " CONSTRAINT PK_centre_cout PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_centre_cout) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_cl_zpar1 on crmk_cl_zpar1; "
        _al_Script.Add(l_txt)

        ' crmk_cl_zpar1 has no ALTER COLUMN step, so cod_cl_zpar1 must already be NOT NULL,
        ' otherwise ADD CONSTRAINT fails.
        l_txt = " ALTER TABLE crmk_cl_zpar1 WITH CHECK ADD" & _
            " CONSTRAINT PK_cl_zpar1 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_cl_zpar1) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_commercial on crmk_commercial; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_commercial ALTER COLUMN cod_commercial [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_commercial WITH CHECK ADD" & _
            " CONSTRAINT PK_commercial PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_commercial) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_devise on crmk_devise; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_devise WITH CHECK ADD" & _
            " CONSTRAINT PK_devise PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_devise) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_deviseur on crmk_deviseur; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_deviseur ALTER COLUMN cod_deviseur [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_deviseur WITH CHECK ADD" & _
            " CONSTRAINT PK_deviseur PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_deviseur) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_echeance on crmk_echeance; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_echeance ALTER COLUMN cod_echeance [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_echeance WITH CHECK ADD" & _
            " CONSTRAINT PK_echeance PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_echeance) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_etat_dev on crmk_etat_dev; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_etat_dev ALTER COLUMN cod_etat_dev [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_etat_dev WITH CHECK ADD" & _
            " CONSTRAINT PK_etat_dev PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_etat_dev) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_fabricant on crmk_fabricant; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_fabricant ALTER COLUMN cod_fabricant [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_fabricant WITH CHECK ADD" & _
            " CONSTRAINT PK_fabricant PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fabricant) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' cod_fam_ach keys crmk_fam_ach and reappears as the first code column of PK_sous_fam_ach
        ' further down.
        l_txt = " drop index ixk_fam_ach on crmk_fam_ach; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_fam_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_fam_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fam_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' cod_fam_qual likewise keys crmk_fam_qual and leads the key of PK_sous_fam_qual further
        ' down.
        l_txt = " drop index ixk_fam_qual on crmk_fam_qual; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_fam_qual WITH CHECK ADD" & _
            " CONSTRAINT PK_fam_qual PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fam_qual) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_famille on crmk_famille; "
        _al_Script.Add(l_txt)
        ' cod_famille is set to nvarchar(10) here and again in crmk_sous_famille further down, so
        ' the column has the same type in both tables.
        l_txt = "ALTER TABLE crmk_famille ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_famille WITH CHECK ADD" & _
            " CONSTRAINT PK_famille PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_famille) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_fournisseur on crmk_fournisseur; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_fournisseur WITH CHECK ADD" & _
            " CONSTRAINT PK_fournisseur PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fournisseur) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_groupe_erp on crmk_groupe_erp; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_groupe_erp ALTER COLUMN cod_groupe_erp [nvarchar] (10) NOT NULL; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_groupe_erp WITH CHECK ADD" & _
            " CONSTRAINT PK_groupe_erp PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_groupe_erp) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_mode_reglem on crmk_mode_reglem; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_mode_reglem ALTER COLUMN cod_mode_reglem [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_mode_reglem WITH CHECK ADD" & _
            " CONSTRAINT PK_mode_reglem PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_mode_reglem) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_motif_eta_dev on crmk_motif_eta_dev; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_motif_eta_dev ALTER COLUMN cod_motif_eta_dev [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_motif_eta_dev WITH CHECK ADD" & _
            " CONSTRAINT PK_motif_eta_dev PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_motif_eta_dev) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_param_c1_ach on crmk_param_c1_ach; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_param_c1_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_param_c1_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_param_c1_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_produit on crmk_produit; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_produit WITH CHECK ADD" & _
            " CONSTRAINT PK_produit PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_produit) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_produit_ach on crmk_produit_ach; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_produit_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_produit_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_produit_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_qualite_mat on crmk_qualite_mat; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_qualite_mat WITH CHECK ADD" & _
            " CONSTRAINT PK_qualite_mat PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_qualite_mat) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_remise_prix on crmk_remise_prix; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_remise_prix ALTER COLUMN cod_remise_prix [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_remise_prix WITH CHECK ADD" & _
            " CONSTRAINT PK_remise_prix PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_remise_prix) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_sect_activite on crmk_sect_activite; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_sect_activite ALTER COLUMN cod_sect_activite [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_sect_activite WITH CHECK ADD" & _
            " CONSTRAINT PK_sect_activite PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_sect_activite) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_sect_geo on crmk_sect_geo; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_sect_geo ALTER COLUMN cod_sect_geo [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_sect_geo WITH CHECK ADD" & _
            " CONSTRAINT PK_sect_geo PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_sect_geo) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' crmk_signataire is one of the tables with no ALTER COLUMN step and relies on
        ' cod_signataire already being NOT NULL.
        l_txt = " drop index ixk_signataire on crmk_signataire; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_signataire WITH CHECK ADD" & _
            " CONSTRAINT PK_signataire PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_signataire) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' crmk_societe has its code column altered, while crmk_societe_adr below gets no such step
        ' before its own key.
        l_txt = " drop index ixk_societe on crmk_societe; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_societe ALTER COLUMN cod_societe [nvarchar] (10) NOT NULL; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_societe WITH CHECK ADD" & _
            " CONSTRAINT PK_societe PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_societe) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_societe_adr on crmk_societe_adr; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_societe_adr WITH CHECK ADD" & _
            " CONSTRAINT PK_societe_adr PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_societe_adr) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_sous_fam_ach on crmk_sous_fam_ach; "
        _al_Script.Add(l_txt)

        ' Subfamily tables take a three-column key, with the parent family code before the
        ' subfamily code. The same subfamily code may therefore repeat under different families
        ' within one id_env.
        l_txt = " ALTER TABLE crmk_sous_fam_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_sous_fam_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fam_ach, cod_sous_fam_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_sous_fam_qual on crmk_sous_fam_qual; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_sous_fam_qual WITH CHECK ADD" & _
            " CONSTRAINT PK_sous_fam_qual PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_fam_qual, cod_sous_fam_qual) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_sous_famille on crmk_sous_famille; "
        _al_Script.Add(l_txt)
        ' Both key columns of crmk_sous_famille must be altered after ixk_sous_famille is gone and
        ' before PK_sous_famille. Each column change is its own entry.
        l_txt = "ALTER TABLE crmk_sous_famille ALTER COLUMN cod_famille [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_sous_famille ALTER COLUMN cod_sous_famille [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_sous_famille WITH CHECK ADD" & _
            " CONSTRAINT PK_sous_famille PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_famille, cod_sous_famille) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' The four crmk_stat_ tables repeat the same drop, alter and key steps, each on its own
        ' cod_stat_ column.
        l_txt = " drop index ixk_stat_1 on crmk_stat_1; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_stat_1 ALTER COLUMN cod_stat_1 [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_stat_1 WITH CHECK ADD" & _
            " CONSTRAINT PK_stat_1 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_stat_1) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_stat_2 on crmk_stat_2; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_stat_2 ALTER COLUMN cod_stat_2 [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_stat_2 WITH CHECK ADD" & _
            " CONSTRAINT PK_stat_2 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_stat_2) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_stat_3 on crmk_stat_3; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_stat_3 ALTER COLUMN cod_stat_3 [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_stat_3 WITH CHECK ADD" & _
            " CONSTRAINT PK_stat_3 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_stat_3) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_stat_4 on crmk_stat_4; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_stat_4 ALTER COLUMN cod_stat_4 [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_stat_4 WITH CHECK ADD" & _
            " CONSTRAINT PK_stat_4 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_stat_4) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_suivi_affaire on crmk_suivi_affaire; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_suivi_affaire ALTER COLUMN cod_suivi_affaire [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_suivi_affaire WITH CHECK ADD" & _
            " CONSTRAINT PK_suivi_affaire PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_suivi_affaire) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_type_cde_ach on crmk_type_cde_ach; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_type_cde_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_type_cde_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_type_cde_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_type_commande on crmk_type_commande; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_type_commande ALTER COLUMN cod_type_commande [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_type_commande WITH CHECK ADD" & _
            " CONSTRAINT PK_type_commande PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_type_commande) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_type_produit on crmk_type_produit; "
        _al_Script.Add(l_txt)
        l_txt = "ALTER TABLE crmk_type_produit ALTER COLUMN cod_type_produit [nvarchar] (10) NOT NULL;"
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_type_produit WITH CHECK ADD" & _
            " CONSTRAINT PK_type_produit PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_type_produit) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' The four crmk_unite_ tables below have no ALTER COLUMN step and keep their code column
        ' types as they are.
        l_txt = " drop index ixk_unite_ach on crmk_unite_ach; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_unite_ach WITH CHECK ADD" & _
            " CONSTRAINT PK_unite_ach PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_unite_ach) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_unite_plus on crmk_unite_plus; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_unite_plus WITH CHECK ADD" & _
            " CONSTRAINT PK_unite_plus PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_unite_plus) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_unite_uti on crmk_unite_uti; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_unite_uti WITH CHECK ADD" & _
            " CONSTRAINT PK_unite_uti PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_unite_uti) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        l_txt = " drop index ixk_unite_vente on crmk_unite_vente; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_unite_vente WITH CHECK ADD" & _
            " CONSTRAINT PK_unite_vente PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_unite_vente) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

        ' crmk_zone_param_c1 is the last table. After its key entry the method returns with every
        ' statement queued and none executed.
        l_txt = " drop index ixk_zone_param_c1 on crmk_zone_param_c1; "
        _al_Script.Add(l_txt)

        l_txt = " ALTER TABLE crmk_zone_param_c1 WITH CHECK ADD" & _
            " CONSTRAINT PK_zone_param_c1 PRIMARY KEY CLUSTERED " & _
            "(id_env, cod_zone_param_c1) ON [PRIMARY]; "
        _al_Script.Add(l_txt)

    End Sub


End Class
