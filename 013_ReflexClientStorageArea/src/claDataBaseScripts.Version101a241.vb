' Appends SQL Server schema and data upgrade statements, one private loader per add-on version, to
' the shared list _al_Script. Each loader only builds strings and adds them in sequence. Within a
' loader, the sequence follows dependencies: a table is created before its keys, defaults and
' foreign keys, and data is reshaped before the columns it reads are dropped. Later loaders build
' on objects from earlier ones: v2.0.0 creates crmp_relation before crmd_filiale references it,
' and v2.3.0 reshapes the crmp_naf rows that v2.2.0 edits. Not every entry is SQL: v2.3.0 adds
' "XML=table;path" entries that point at data files.
Partial Public Class claDataBaseScripts

#Region " Attributes "
#End Region

#Region " Constructors "
#End Region

#Region " Generate Script "

#Region " Add-On v1.0.1 "

    ''' <summary>
    ''' Adds two nullable locale columns to crmx_base and redefines valeur on two registry tables as
    ''' nvarchar(200) NOT NULL.
    ''' </summary>
    Private Sub LoadScript_AddOn_v1_0_1()
        Dim lst As String

        ' Both columns are declared NULL, so the ALTER succeeds on a table that already has rows
        ' without needing a default value.
        lst = "ALTER TABLE crmx_base ADD " & _
                " [clientlocale] [nvarchar] (50)  NULL ," & _
                " [databaselocale] [nvarchar] (50)  NULL "
        Me._al_Script.Add(lst)

        ' ALTER COLUMN must restate both the full type and the nullability; leaving out NOT NULL
        ' would make valeur nullable. The statement fails if any existing row holds a null valeur
        ' or a value longer than 200 characters.
        lst = "ALTER TABLE crms_registre ALTER COLUMN " & _
                " [valeur] [nvarchar] (200)  NOT NULL "
        Me._al_Script.Add(lst)

        ' Same redefinition as the previous statement, so the two registry tables keep identical
        ' valeur columns.
        lst = "ALTER TABLE crmx_base_registre ALTER COLUMN " & _
                " [valeur] [nvarchar] (200)  NOT NULL "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v1.0.4 "

    ''' <summary>
    ''' Creates six crmk_vp_ tables, then their primary keys, then the id_env defaults and the
    ''' secondary indexes on crmk_vp_facturation. The tables must exist before any constraint or
    ''' index can be added, which is why all CREATE TABLE statements come first.
    ''' </summary>
    Private Sub LoadScript_AddOn_v1_0_4()
        Dim lst As String

        lst = "CREATE TABLE [dbo].[crmk_vp_commercial] (" & _
                " 	[id_env] [tinyint] NOT NULL ," & _
                " 	[cod_commercial] [nvarchar] (3)  NOT NULL ," & _
                " 	[lib_commercial] [nvarchar] (50)  NOT NULL " & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' Rows are keyed by (id_env, num_facture, lig_facture), so one num_facture can span
        ' several lig_facture rows. The code columns have the same widths as in the lookup tables
        ' (cod_societe 6, cod_commercial 3, cod_famille 3, cod_sous_famille 3, cod_produit 15),
        ' but no foreign keys link them.
        lst = "CREATE TABLE [dbo].[crmk_vp_facturation] (" & _
                " 	[id_env] [tinyint] NOT NULL ," & _
                " 	[num_facture] [nvarchar] (10)  NOT NULL ," & _
                " 	[lig_facture] [smallint] NOT NULL ," & _
                " 	[num_bloc_data] [nvarchar] (5)  NOT NULL ," & _
                " 	[date_facture] [datetime] NOT NULL ," & _
                " 	[cod_societe] [nvarchar] (6)  NOT NULL ," & _
                " 	[cod_commercial] [nvarchar] (3)  NOT NULL ," & _
                " 	[cod_famille] [nvarchar] (3)  NOT NULL ," & _
                " 	[cod_sous_famille] [nvarchar] (3)  NOT NULL ," & _
                " 	[cod_produit] [nvarchar] (15)  NOT NULL ," & _
                " 	[montant] [decimal](18, 2) NOT NULL" & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "CREATE TABLE [dbo].[crmk_vp_famille] (" & _
                " [id_env] [tinyint] NOT NULL ," & _
                " [cod_famille] [nvarchar] (3)  NOT NULL ," & _
                " [lib_famille] [nvarchar] (50)  NOT NULL " & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "CREATE TABLE [dbo].[crmk_vp_produit] (" & _
                " 	[id_env] [tinyint] NOT NULL ," & _
                " 	[cod_produit] [nvarchar] (15)  NOT NULL ," & _
                " 	[lib_produit] [nvarchar] (50)  NOT NULL " & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "CREATE TABLE [dbo].[crmk_vp_societe] (" & _
                " 	[id_env] [tinyint] NOT NULL ," & _
                " 	[cod_societe] [nvarchar] (6)  NOT NULL ," & _
                " 	[lib_societe] [nvarchar] (100)  NOT NULL" & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' The key is family plus subfamily, so the same cod_sous_famille can appear under
        ' different cod_famille values.
        lst = "CREATE TABLE [dbo].[crmk_vp_sous_famille] (" & _
                " 	[id_env] [tinyint] NOT NULL ," & _
                " 	[cod_famille] [nvarchar] (3)  NOT NULL ," & _
                " 	[cod_sous_famille] [nvarchar] (3)  NOT NULL ," & _
                " 	[lib_sous_famille] [nvarchar] (50)  NOT NULL " & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' The tables were created empty just above, so each clustered key is built with no
        ' existing duplicates to reject.
        lst = "ALTER TABLE [dbo].[crmk_vp_commercial] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmk_vp_commercial] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                " [id_env]," & _
                " 		[cod_commercial]" & _
                " 	)  ON [PRIMARY] " & _
                " "
        Me._al_Script.Add(lst)

        ' The three-column key matches the invoice-line layout described on the CREATE TABLE, so a
        ' duplicate (id_env, num_facture, lig_facture) is rejected on insert.
        lst = "ALTER TABLE [dbo].[crmk_vp_facturation] WITH NOCHECK ADD " & _
                " 	CONSTRAINT [PK_crmk_vp_facturation] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                " 		[id_env]," & _
                " 		[num_facture]," & _
                " 		[lig_facture]" & _
                " 	)  ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_famille] WITH NOCHECK ADD " & _
                " 	CONSTRAINT [PK_crmk_vp_famille] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                " 		[id_env]," & _
                " 		[cod_famille]" & _
                " 	)  ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_produit] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmk_vp_produit] PRIMARY KEY  CLUSTERED " & _
                " 	(" & _
                " 		[id_env]," & _
                " 		[cod_produit]" & _
                " 	)  ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_societe] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmk_vp_societe] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                " 		[id_env]," & _
                " 		[cod_societe]" & _
                " 	)  ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' The key order (id_env, cod_famille, cod_sous_famille) makes lookups by family prefix use
        ' the clustered index.
        lst = "ALTER TABLE [dbo].[crmk_vp_sous_famille] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmk_vp_sous_famille] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                " 		[id_env]," & _
                " 		[cod_famille]," & _
                " 		[cod_sous_famille]" & _
                " 	)  ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' With this default, an insert that omits id_env stores 1. The same default is added to
        ' the other five tables below.
        lst = "ALTER TABLE [dbo].[crmk_vp_commercial] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_commercial_id_env] DEFAULT (1) FOR [id_env] "
        Me._al_Script.Add(lst)

        ' One statement adds two defaults: id_env becomes 1 and montant becomes 0 when an insert
        ' leaves them out.
        lst = "ALTER TABLE [dbo].[crmk_vp_facturation] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_facturation_id_env] DEFAULT (1) FOR [id_env]," & _
                " 	CONSTRAINT [DF_crmk_facturation_montant_lig_facture] DEFAULT (0) FOR [montant] "
        Me._al_Script.Add(lst)

        ' These are plain CREATE INDEX statements and so are nonclustered. They speed up filters
        ' on the invoice date, the company, salesperson and family codes, and num_bloc_data
        ' without changing the clustered key.
        lst = " CREATE  INDEX [IX_crmk_facturation_date_facture] ON [dbo].[crmk_vp_facturation]([date_facture]) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = " CREATE  INDEX [IX_crmk_vp_facturation_cod_societe_erp] ON [dbo].[crmk_vp_facturation]([cod_societe]) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = " CREATE  INDEX [IX_crmk_vp_facturation_cod_commercial_erp] ON [dbo].[crmk_vp_facturation]([cod_commercial]) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = " CREATE  INDEX [IX_crmk_vp_facturation_cod_famille_erp] ON [dbo].[crmk_vp_facturation]([cod_famille]) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = " CREATE  INDEX [IX_crmk_vp_facturation_num_bloc_data] ON [dbo].[crmk_vp_facturation]([num_bloc_data]) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_famille] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_famille_id_env] DEFAULT (1) FOR [id_env] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_produit] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_produit_id_env] DEFAULT (1) FOR [id_env] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_societe] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_societe_id_env] DEFAULT (1) FOR [id_env] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmk_vp_sous_famille] ADD" & _
                " 	CONSTRAINT [DF_crmk_vp_sous_famille_id_env] DEFAULT (1) FOR [id_env] "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.0.0 "

    ''' <summary>
    ''' Introduces crmp_relation with a seed row 0 and links crmd_filiale to it. It then redefines
    ''' the phone and fax columns of crmd_societe, crmd_etablissement and crmd_contact as nullable
    ''' nvarchar(25), and adds a text column memo_titre to crmd_contact.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_0_0()
        Dim lst As String

        ' id_relation is a plain int with no identity, so every row must supply its own id, as the
        ' seed insert below does.
        lst = "CREATE TABLE [dbo].[crmp_relation] (" & _
                " [id_relation] [int] NOT NULL ," & _
                " [annule] [bit] NOT NULL ," & _
                " [lib_relation] [nvarchar] (100)  NOT NULL ," & _
                " [num_icone] [int] NOT NULL ," & _
                " [num_ordre] [int] NOT NULL" & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmp_relation] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmp_relation] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                "    [id_relation]" & _
                " 	)  ON [PRIMARY] " & _
                " "
        Me._al_Script.Add(lst)

        ' With this default, annule is stored as 0 when an insert omits it.
        lst = "ALTER TABLE [dbo].[crmp_relation] ADD " & _
                " CONSTRAINT [DF_crmp_relation_annule] DEFAULT (0) FOR [annule] "
        Me._al_Script.Add(lst)

        ' Positional values: id_relation 0, annule 0, lib_relation 'Filiale', num_icone 0,
        ' num_ordre 0. This row must exist before the foreign key below is added, because every
        ' existing crmd_filiale row receives id_relation 0.
        lst = "INSERT into crmp_relation values(0,0,'Filiale',0,0)"
        Me._al_Script.Add(lst)

        ' Adding a NOT NULL column with a DEFAULT fills every existing row with 0. Without the
        ' default, the NOT NULL column could not be added to a non-empty table.
        lst = "ALTER TABLE crmd_filiale ADD " & _
                "   [id_relation] [int] NOT NULL " & _
                "  CONSTRAINT [DF_crmd_filiale_id_relation] DEFAULT (0) "
        Me._al_Script.Add(lst)

        ' The constraint is added without NOCHECK, so existing rows are validated. It succeeds
        ' only because the default above set them all to 0 and row 0 was seeded first.
        lst = "ALTER TABLE [dbo].[crmd_filiale] ADD" & _
                " 	CONSTRAINT [FK_crmd_filiale_crmp_relation] FOREIGN KEY" & _
                " 	(" & _
                "		[id_relation]" & _
                "	) REFERENCES [dbo].[crmp_relation] (" & _
                "		[id_relation]" & _
                "	)"
        Me._al_Script.Add(lst)

        ' Each ALTER COLUMN sets both the width of 25 and NULL. It fails if a stored value is
        ' longer than 25 characters.
        lst = "ALTER TABLE crmd_societe ALTER COLUMN " & _
                " [teleph_princip] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_societe ALTER COLUMN " & _
                " [teleph_second] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_societe ALTER COLUMN " & _
                " [fax] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_etablissement ALTER COLUMN " & _
                " [teleph_princip] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_etablissement ALTER COLUMN " & _
                " [teleph_second] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_etablissement ALTER COLUMN " & _
                " [fax] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [telephone_1] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [telephone_2] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [telephone_perso] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [portable_pro] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [portable_perso] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE crmd_contact ALTER COLUMN " & _
                " [fax] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

        ' Added as NULL, so existing contacts need no value.
        lst = "ALTER TABLE crmd_contact ADD " & _
                " [memo_titre] [text]  NULL "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.0.1 "

    ''' <summary>
    ''' Same nullable nvarchar(25) redefinition as v2.0.0, applied to the pager column of
    ''' crmd_contact.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_0_1()
        Dim lst As String

        lst = "ALTER TABLE crmd_contact ALTER COLUMN  [pager] [nvarchar] (25)  NULL "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.2.0 "

    ''' <summary>
    ''' Creates the crms_registre_text key/value table, tags 31 crmp_naf codes with an "[obsolète] "
    ''' prefix, and inserts 47 new codes with id_naf 697 to 743.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_2_0()
        Dim lst As String

        ' valeur is text here, unlike the nvarchar(200) valeur that v1.0.1 sets on crms_registre.
        lst = "CREATE TABLE [dbo].[crms_registre_text] (" & _
            "	[cle] [nvarchar] (50)  NOT NULL ," & _
                "	[valeur] [text]  NOT NULL" & _
                " ) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        ' Keying on cle alone allows one value per key.
        lst = "ALTER TABLE [dbo].[crms_registre_text] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crms_registre_text] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                "		[cle]" & _
                "	)  ON [PRIMARY] " & _
                " "
        Me._al_Script.Add(lst)

        ' The prefix '[obsolète] ' is 11 characters, and SUBSTRING keeps at most 100. A
        ' 95-character label becomes 106 characters and loses its last 6. The final condition
        ' skips labels that already start with '[', so running the statement again does not add
        ' the prefix twice.
        lst = "UPDATE crmp_naf SET lib_naf = SUBSTRING('[obsolète] '+lib_naf,1,100) " & _
                " WHERE cod_naf IN ('27.1Z','27.3J','28.2A','28.2B','28.7M','28.7P','29.1C'," & _
                "'29.2K','29.5C','29.5P','32.1B','40.1Z','40.2Z','51.6A','51.6C','51.6E'," & _
                "'51.6G','51.6J','51.6K','51.6L','51.6N','51.7Z','55.1D','64.2A','64.2B','71.1Z','72.2Z'," & _
                "'90.0C','92.2C','92.3H','92.3J') " & _
                "AND SUBSTRING(lib_naf,1,1) <> '['"
        Me._al_Script.Add(lst)

        ' Each insert supplies id_naf explicitly, counting up from 697. cod_sect_naf is the
        ' two-digit prefix of cod_naf, for example 27 for '27.1Y'.
        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (697,27,'27.1Y','Sidérurgie')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (698,28,'28.2C','Fabrication de réservoirs, citernes et conteneurs métalliques')"
        Me._al_Script.Add(lst)

        ' Doubled apostrophes are the SQL escape for a single quote inside a literal, so the
        ' stored label reads "d'articles".
        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (699,28,'28.7Q','Fabrication d''articles métalliques divers')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (700,29,'29.1B','Fabrication de pompes')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (701,29,'29.1E','Fabrication de compresseurs')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (702,29,'29.2L','Fabrication de matériel pour les industries chimiques')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (703,29,'29.2M','Fabrication d''autres machines d''usage général')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (704,29,'29.5B','Fabrication de matériels de mines pour l''extraction')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (705,29,'29.5D','Fabrication de matériels de travaux publics')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (706,29,'29.5Q','Fabrication de machines d''assemblage automatique')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (707,29,'29.5R','Fabrication machines spécialisées diverses')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (708,32,'32.1C','Fabrication de composants électroniques actifs')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (709,32,'32.1D','Assemblage de cartes électroniques pour compte de tiers')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (710,40,'40.1A','Production d''électricité')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (711,40,'40.1C','Transport d''électricité')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (712,40,'40.1E','Distribution et commerce d''électricité')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (713,40,'40.2A','Production de combustible gazeux')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (714,40,'40.2C','Distribution de combustibles gazeux')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (715,51,'51.8A','Commerce de gros de machines-outils')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (716,51,'51.8C','Commerce de gros de machines pour l''extraction, la construction et le génie civil')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (717,51,'51.8E','Commerce de gros de machines pour l''industrie textile et l''habillement')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (718,51,'51.8G','Commerce de gros d''ordinateurs, d''équipements informatiques périphériques et de progiciels')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (719,51,'51.8H','Commerce de gros d''autres machines et équipements de bureau')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (720,51,'51.8J','Commerce de gros de composants et d''autres équipements électroniques')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (721,51,'51.8L','Commerce de gros de matériel électrique')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (722,51,'51.8M','Commerce de gros de fournitures et équipements industriels divers')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (723,51,'51.8N','Commerce de gros de fournitures et équipements divers pour le commerce et les services')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (724,51,'51.8P','Commerce de gros de matériel agricole')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (725,51,'51.9A','Autres commerces de gros spécialisés')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (726,51,'51.9B','Commerce de gros non spécialisé')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (727,55,'55.1E','Autres hôtels')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (728,55,'55.4C','Discothèques')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (729,64,'64.2C','Télécommunications (hors transmissions audiovisuelles)')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (730,64,'64.2D','Transmission d''émissions de radio et de télévision')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (731,71,'71.1A','Location de courte durée de véhicules automobiles')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (732,71,'71.1B','Location de longue durée de véhicules automobiles')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (733,72,'72.2A','Edition de logiciels (non personnalisés)')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (734,72,'72.2C','Autres activités de réalisation de logiciels')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (735,74,'74.8H','Centres d''appel')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (736,90,'90.0E','Traitements des autres déchets solides')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (737,90,'90.0G','Autres travaux d''assainissement et de voirie')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (738,92,'92.2D','Edition de chaînes généralistes')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (739,92,'92.2E','Edition de chaînes thématiques')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (740,92,'92.2F','Distribution de bouquets de programmes de radio et de télévision')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (741,92,'92.3K','Activités diverses du spectacle')"
        Me._al_Script.Add(lst)

        ' The last two rows add codes in sectors 96 and 97, which the obsolete list above does not
        ' touch.
        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (742,96,'96.0Z','Activités indifférenciées des ménages en tant que producteurs de biens pour usage propre')"
        Me._al_Script.Add(lst)

        lst = "INSERT INTO crmp_naf (id_naf,cod_sect_naf,cod_naf,lib_naf) " & _
                "VALUES (743,97,'97.0Z','Activités indifférenciées des ménages en tant que producteurs de services pour usage propre')"
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.3.0 "

    ''' <summary>
    ''' Replaces the sector table with a division table, re-keys crmp_naf onto it, loads division
    ''' data and code updates from XML files, and then adds the new foreign key. The order matters
    ''' at each step. The old foreign key goes before its table. The new columns get defaults before
    ''' they are filled. cod_sect_naf is read before it is dropped. The XML loads come before the
    ''' constraint that checks their rows.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_3_0()
        Dim lst As String
        ' Holds the application directory, which is used below to build absolute paths to the XML
        ' data files.
        Dim sRepRefl As String

        ' Récupération du répertoire de travail du client Reflex
        sRepRefl = My.Application.Info.DirectoryPath

        ' The foreign key is dropped first because SQL Server refuses to drop a table that a
        ' foreign key still references.
        lst = "ALTER TABLE crmp_naf DROP CONSTRAINT [FK_crmp_naf_crmp_naf_secteur]"
        Me._al_Script.Add(lst)

        lst = "DROP TABLE crmp_naf_secteur"
        Me._al_Script.Add(lst)

        ' The new division code is text (nvarchar 5) rather than the numeric sector, so a value
        ' such as 'R1.27' fits.
        lst = "CREATE TABLE [dbo].[crmp_naf_division] (" & _
            " [cod_naf_division] [nvarchar] (5)  NOT NULL, " & _
            " [lib_naf_division] [nvarchar] (100)  NOT NULL, " & _
            " [revision] [tinyint] NOT NULL) ON [PRIMARY] "
        Me._al_Script.Add(lst)

        lst = "ALTER TABLE [dbo].[crmp_naf_division] WITH NOCHECK ADD" & _
                " 	CONSTRAINT [PK_crmp_naf_division] PRIMARY KEY  CLUSTERED" & _
                " 	(" & _
                "		[cod_naf_division]" & _
                "	) ON [PRIMARY]" & _
                " "
        Me._al_Script.Add(lst)

        ' Redefines cod_naf as nvarchar(6) NOT NULL; this fails if any row holds a null or a
        ' longer code.
        lst = "ALTER TABLE crmp_naf ALTER COLUMN " & _
                " [cod_naf] [nvarchar] (6)  NOT NULL "
        Me._al_Script.Add(lst)

        ' The defaults '' and 0 fill existing rows. The updates below then treat those values as
        ' "not yet converted".
        lst = "ALTER TABLE crmp_naf ADD " & _
            " [cod_naf_division] [nvarchar] (5)  NOT NULL DEFAULT(''), " & _
            " [revision] [tinyint] NOT NULL DEFAULT(0)"
        Me._al_Script.Add(lst)

        ' Example: cod_sect_naf 27 gives '027', RIGHT(…,2) keeps '27', and the result is 'R1.27'.
        ' Sector 5 gives '05' and so 'R1.05'. The cod_naf_division = '' test keeps the update from
        ' overwriting rows already converted, and id_naf > 0 leaves row 0 for its own update.
        lst = "UPDATE crmp_naf SET cod_naf_division = 'R1.' + RIGHT('0'+CAST(cod_sect_naf AS varchar),2) " & _
            "WHERE cod_naf_division = '' AND id_naf > 0"
        Me._al_Script.Add(lst)

        ' Marks every converted row except row 0 as revision 1.
        lst = "UPDATE crmp_naf SET revision = 1 WHERE revision = 0 AND id_naf > 0"
        Me._al_Script.Add(lst)

        ' Row 0 gets division '0'. Because the foreign key at the end is checked against existing
        ' rows, '0' and every 'R1.xx' value produced above must exist in crmp_naf_division by
        ' then.
        lst = "UPDATE crmp_naf SET cod_naf_division = '0',revision = 0 WHERE id_naf = 0"
        Me._al_Script.Add(lst)

        ' This drop must come after the division update, which reads cod_sect_naf.
        lst = "ALTER TABLE crmp_naf DROP COLUMN cod_sect_naf"
        Me._al_Script.Add(lst)

        ' Not an SQL statement. The entry has the form "XML=" followed by a table name, a
        ' semicolon and an absolute file path under the application directory. This one is for
        ' crmp_naf_division.
        lst = "XML=crmp_naf_division;" & sRepRefl & "\DataInitServer\Defaut\init_crmp_naf_division.xml"
        Me._al_Script.Add(lst)

        ' Same XML entry form, this time for crmp_naf, using a file under the xml subfolder of the
        ' application directory.
        lst = "XML=crmp_naf;" & sRepRefl & "\xml\upd_crmp_naf_2_3_0.xml"
        Me._al_Script.Add(lst)

        ' Added last, after both XML entries. It is validated against existing rows, so every
        ' crmp_naf.cod_naf_division value must match a crmp_naf_division row.
        lst = "ALTER TABLE [dbo].[crmp_naf] ADD" & _
               " 	CONSTRAINT [FK_crmp_naf_crmp_naf_division] FOREIGN KEY" & _
               " 	(" & _
               "		[cod_naf_division]" & _
                "	) REFERENCES [dbo].[crmp_naf_division] (" & _
                "		[cod_naf_division]" & _
                "	) "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.4.0 "

    ''' <summary>
    ''' Moves four flag bits from crmp_user.roles into a new bigint column roles_cube. Bit 65536
    ''' maps to 1, 131072 to 2, 262144 to 4, and 1048576 to 8. Bit 524288 is left in roles.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_4_0()
        Dim lst As String

        ' The DEFAULT(0) fills existing users, so the NOT NULL column can be added to a table that
        ' has rows.
        lst = "ALTER TABLE crmp_user ADD " & _
            "[roles_cube] [bigint] NOT NULL DEFAULT(0)"
        Me._al_Script.Add(lst)

        ' The explicit reset gives the additions below a zero base to build on.
        lst = "UPDATE crmp_user SET roles_cube = 0"
        Me._al_Script.Add(lst)

        ' The WHERE guarantees the bit is set, so subtracting it is the same as clearing it and
        ' roles cannot go negative. Example: roles 327685 (65536+262144+5) becomes roles 262149
        ' with roles_cube 1 here, then roles 5 with roles_cube 5 after the 262144 step.
        lst = "UPDATE crmp_user SET roles_cube = roles_cube + 1, roles = roles - 65536 WHERE (roles & 65536) = 65536"
        Me._al_Script.Add(lst)
        lst = "UPDATE crmp_user SET roles_cube = roles_cube + 2, roles = roles - 131072 WHERE (roles & 131072) = 131072"
        Me._al_Script.Add(lst)
        lst = "UPDATE crmp_user SET roles_cube = roles_cube + 4, roles = roles - 262144 WHERE (roles & 262144) = 262144"
        Me._al_Script.Add(lst)
        ' This step jumps from 262144 to 1048576, so bit 524288 stays in roles and moves to no
        ' roles_cube value.
        lst = "UPDATE crmp_user SET roles_cube = roles_cube + 8, roles = roles - 1048576 WHERE (roles & 1048576) = 1048576"
        Me._al_Script.Add(lst)

    End Sub

#End Region

#Region " Add-On v2.4.1 "

    ''' <summary>
    ''' The only loader here that takes an argument, the database name. Any ']' in it is doubled so
    ''' the name stays inside the bracketed identifier; for example, a]b becomes [a]]b]. The
    ''' statement turns off SQL Server's automatic file shrinking for that database.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_4_1(ByVal p_NomBase As String)
        Dim lst As String

        lst = "ALTER DATABASE [" & Replace(p_NomBase, "]", "]]") & "] SET AUTO_SHRINK OFF "
        Me._al_Script.Add(lst)

    End Sub

#End Region

#End Region

End Class
