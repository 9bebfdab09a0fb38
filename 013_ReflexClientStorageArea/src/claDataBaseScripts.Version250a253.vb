' Builds SQL Server upgrade statements for schema versions 2.5.0, 2.5.1 and 2.5.3 and appends
' them, one string per entry, to the class-level _al_Script list; none of these methods runs
' anything itself. Each version method adds statements in an order that matters. Referenced tables
' are created and seeded with a row whose id is 0 before other tables get NOT NULL DEFAULT(0)
' columns and foreign keys pointing at them. New NOT NULL columns without a default are first
' added as nullable, then backfilled, then tightened. The 2.5.1 method adds no SQL; it adds one
' entry of the form "XML=table;path" naming a data file.
#Region "Imports"
Imports System
Imports System.Data

#End Region


Partial Public Class claDataBaseScripts

#Region "Fields"
#End Region

#Region "LoadScript_AddOn_v2_5_0"
    ''' <summary>
    ''' Version 2.5.0: creates the lookup tables crmp_mode_reglem, crmp_echeance and crmp_validite,
    ''' the profile tables, and crmd_doc_header, then extends crmd_societe, crmd_etablissement,
    ''' crmd_memo and crmp_user. Each lookup block follows the same sequence: create, primary key,
    ''' foreign key to crmp_env, defaults, then seed row 0. The seed rows must come before the
    ''' crmd_societe and crmd_etablissement foreign keys further down, because those keys are
    ''' checked against existing rows that all hold 0.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_5_0(ByVal p_NomBase As String)
        Dim v_Script As String

        '=======================================================================================
        '===== NOUVELLE TABLE MODE DE REGLEMENT
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmp_mode_reglem] (" & _
                   "[id_mode_reglem]   [int] NOT NULL," & _
                   "[id_env]           [tinyint] NOT NULL ," & _
                   "[annule]           [bit] NOT NULL," & _
                   "[lib_mode_reglem]  [nvarchar] (50)  NOT NULL," & _
                   "[num_ordre]        [int] NOT NULL," & _
                   "[cod_erp]          [nvarchar] (50)  NULL " & _
                   ") ON [PRIMARY] "
        ' Each statement is its own entry in _al_Script, so list order is execution order; the
        ' primary key and constraints below assume this CREATE ran first.
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_mode_reglem] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_mode_reglem]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        ' Because this foreign key is added before the seed insert, the insert below succeeds only
        ' if crmp_env already holds a row with id_env 0.
        v_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] ADD " & _
                   "	CONSTRAINT [FK_crmp_mode_reglem_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
        _al_Script.Add(v_Script)

        ' Named defaults: an insert that omits annule stores 0, and one that omits num_ordre
        ' stores 1. The seed row still passes both values explicitly.
        v_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] ADD " & _
                   "	CONSTRAINT [DF_crmp_mode_reglem_annule] DEFAULT (0) FOR [annule]," & _
                   "	CONSTRAINT [DF_crmp_mode_reglem_num_ordre] DEFAULT (1) FOR [num_ordre] "
        _al_Script.Add(v_Script)

        ' Seed row id 0 uses _Text_NonRenseigne as its label, with single quotes doubled so the
        ' label stays one SQL literal; for example, a label O'x is written as 'O''x'. The values
        ' are positional: id 0, id_env 0, annule 0, label, num_ordre 0, cod_erp NULL.
        v_Script = "INSERT into crmp_mode_reglem values(0,0,0,'" & Replace(_Text_NonRenseigne, "'", "''") & "',0,NULL)"
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== NOUVELLE TABLE ECHEANCE
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmp_echeance] (" & _
                   "[id_echeance]   [int] NOT NULL," & _
                   "[id_env]        [tinyint] NOT NULL ," & _
                   "[annule]        [bit] NOT NULL," & _
                   "[lib_echeance]  [nvarchar] (50)  NOT NULL," & _
                   "[num_ordre]     [int] NOT NULL," & _
                   "[cod_erp]       [nvarchar] (50)  NULL " & _
                   ") ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_echeance] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_echeance] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_echeance]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_echeance] ADD " & _
                   "	CONSTRAINT [FK_crmp_echeance_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_echeance] ADD " & _
                   "	CONSTRAINT [DF_crmp_echeance_annule] DEFAULT (0) FOR [annule]," & _
                   "	CONSTRAINT [DF_crmp_echeance_num_ordre] DEFAULT (1) FOR [num_ordre] "
        _al_Script.Add(v_Script)

        ' Same seed pattern as crmp_mode_reglem; row 0 is the target of the id_echeance DEFAULT(0)
        ' columns added later to crmd_societe and crmd_etablissement.
        v_Script = "INSERT into crmp_echeance values(0,0,0,'" & Replace(_Text_NonRenseigne, "'", "''") & "',0,NULL)"
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== NOUVELLE TABLE VALIDITE
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmp_validite] (" & _
                   "[id_validite]      [int] NOT NULL," & _
                   "[id_env]           [tinyint] NOT NULL ," & _
                   "[annule]           [bit] NOT NULL," & _
                   "[lib_validite]     [nvarchar] (50)  NOT NULL," & _
                   "[num_ordre]        [int] NOT NULL," & _
                   "[cod_erp]          [nvarchar] (50)  NULL " & _
                   ") ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_validite] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_validite] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_validite]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_validite] ADD " & _
                   "	CONSTRAINT [FK_crmp_validite_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_validite] ADD " & _
                   "	CONSTRAINT [DF_crmp_validite_annule] DEFAULT (0) FOR [annule]," & _
                   "	CONSTRAINT [DF_crmp_validite_num_ordre] DEFAULT (1) FOR [num_ordre] "
        _al_Script.Add(v_Script)

        ' Row 0 here is the target of crmd_societe.id_validite, which defaults to 0.
        v_Script = "INSERT INTO crmp_validite VALUES (0,0,0,'" & Replace(_Text_NonRenseigne, "'", "''") & "',0,NULL)"
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== NOUVELLE TABLE PROFIL
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmp_profil] (" & _
                   "[id_profil]   [int] NOT NULL," & _
                   "[lib_profil]  [nvarchar] (50)  NOT NULL," & _
                   "[actif]       [bit] NOT NULL" & _
                   ") ON [PRIMARY] "
        ' The profile table has no id_env column and no crmp_env foreign key, unlike the lookup
        ' tables above.
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_profil] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_profil]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil] ADD " & _
                   "	CONSTRAINT [DF_crmp_profil_actif] DEFAULT (0) FOR [actif] "
        _al_Script.Add(v_Script)

        ' Unlike the other seed rows, the label here is a fixed literal rather than
        ' _Text_NonRenseigne, and the value order is id_profil, lib_profil, actif. Row 0 is what
        ' the crmp_user.id_profil DEFAULT(0) column added at the end of this method points to.
        v_Script = "INSERT INTO [dbo].[crmp_profil] VALUES (0,'<non renseigné>',0)"
        _al_Script.Add(v_Script)

        ' Holds key/value pairs per profile: cle is limited to 50 characters and valeur to 200.
        v_Script = "CREATE TABLE [dbo].[crmp_profil_regis] (" & _
                   "[id_profil_regis]   [int] NOT NULL," & _
                   "[id_profil]         [int] NOT NULL," & _
                   "[cle]               [nvarchar] (50)  NOT NULL ," & _
                   "[valeur]            [nvarchar] (200)  NOT NULL " & _
                   ") ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil_regis] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_profil_regis] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "[id_profil_regis]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        ' The unique index on (id_profil, cle) allows one value per key per profile, so a second
        ' insert with the same pair fails rather than adding a duplicate.
        v_Script = " CREATE  UNIQUE  INDEX [IX_crmp_profil_regis] ON [dbo].[crmp_profil_regis]([id_profil], [cle]) ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil_regis] ADD " & _
                   "	CONSTRAINT [FK_crmp_profil_regis_crmp_profil] FOREIGN KEY " & _
                   "	(" & _
                   "		[id_profil]" & _
                   "	) REFERENCES [dbo].[crmp_profil] (" & _
                   "		[id_profil]" & _
                   "	) "
        _al_Script.Add(v_Script)

        ' Holds per-profile rows keyed by id_table, num_champ and id_type_relation. No unique
        ' index is created, so the same combination can be stored more than once under different
        ' id_profil_champ values.
        v_Script = "CREATE TABLE [dbo].[crmp_profil_champ] (" & _
                   "[id_profil_champ]   [int] NOT NULL," & _
                   "[id_profil]         [int] NOT NULL," & _
                   "[id_table]          [tinyint] NOT NULL," & _
                   "[num_champ]         [tinyint] NOT NULL," & _
                   "[id_type_relation]  [tinyint] NOT NULL," & _
                   "[habilitation]      [tinyint] NOT NULL" & _
                   ") ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil_champ] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_profil_champ] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_profil_champ]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_profil_champ] ADD " & _
                   "	CONSTRAINT [FK_crmp_profil_champ_crmp_profil] FOREIGN KEY " & _
                   "	(" & _
                   "		[id_profil]" & _
                   "	) REFERENCES [dbo].[crmp_profil] (" & _
                   "		[id_profil]" & _
                   "	) "
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== Documents associés aux mémos
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmd_doc_header] (" & _
                   "[id_doc]            [int] NOT NULL," & _
                   "[id_memo]           [int] NOT NULL," & _
                   "[id_env]            [tinyint] NOT NULL," & _
                   "[id_table]          [tinyint] NOT NULL," & _
                   "[id_cle_table]      [int] NOT NULL," & _
                   "[annule]            [bit] NOT NULL," & _
                   "[extension_doc]     [nvarchar] (50)  NOT NULL," & _
                   "[nom_fichier]       [nvarchar] (250)  NOT NULL," & _
                   "[taille_ori]        [int] NOT NULL," & _
                   "[date_creation]     [datetime] NOT NULL," & _
                   "[id_user_creation]  [smallint] NOT NULL ," & _
                   "[date_consultation] [datetime] NOT NULL," & _
                   "[body_epure]        [bit] NOT NULL" & _
                   ") ON [PRIMARY] "
        ' No seed row is inserted into crmd_doc_header, so the foreign keys below only have to
        ' hold for rows inserted later.
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmd_doc_header] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmd_doc_header] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_doc]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        ' Three foreign keys go in a single ALTER statement, to crmd_memo, crmp_env and crmp_user;
        ' if any one cannot be created, the whole statement fails.
        v_Script = "ALTER TABLE [dbo].[crmd_doc_header] ADD " & _
                   "	CONSTRAINT [FK_crmd_doc_header_crmp_memo] " & _
                   "	FOREIGN KEY ( [id_memo] )" & _
                   "	REFERENCES [dbo].[crmd_memo] ( [id_memo] )," & _
                   "	CONSTRAINT [FK_crmd_doc_header_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] )," & _
                   "	CONSTRAINT [FK_crmd_doc_header_crmp_user]" & _
                   "    FOREIGN KEY ( [id_user_creation] )" & _
                   "	REFERENCES [dbo].[crmp_user] ( [id_user] ) "
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== On complete les tables existantes
        '=======================================================================================
        v_Script = "ALTER TABLE [dbo].[crmd_societe] ADD " & _
                   "[montant_plafond] [int] NOT NULL DEFAULT(0), " & _
                   "[montant_encours] [int] NOT NULL DEFAULT(0), " & _
                   "[id_mode_reglem]  [int] NOT NULL DEFAULT(0), " & _
                   "[id_echeance]     [int] NOT NULL DEFAULT(0), " & _
                   "[id_validite]     [int] NOT NULL DEFAULT(0)"
        _al_Script.Add(v_Script)

        ' These foreign keys are validated against existing rows. That works because every row now
        ' holds 0 in all three columns, and the seed inserts above created row 0 in each
        ' referenced table.
        v_Script = "ALTER TABLE [dbo].[crmd_societe] ADD " & _
                   "	CONSTRAINT [FK_crmd_societe_crmp_mode_reglem]" & _
                   "	FOREIGN KEY ( [id_mode_reglem] )" & _
                   "	REFERENCES [dbo].[crmp_mode_reglem] ( [id_mode_reglem] )," & _
                   "	CONSTRAINT [FK_crmd_societe_crmp_echeance]" & _
                   "	FOREIGN KEY ( [id_echeance] )" & _
                   "	REFERENCES [dbo].[crmp_echeance] ( [id_echeance] )," & _
                   "	CONSTRAINT [FK_crmd_societe_crmp_validite]" & _
                   "	FOREIGN KEY ( [id_validite] )" & _
                   "	REFERENCES [dbo].[crmp_validite] ( [id_validite] )"
        _al_Script.Add(v_Script)


        ' Same pattern as crmd_societe, limited to payment mode and due term; no validity column
        ' is added here.
        v_Script = "ALTER TABLE [dbo].[crmd_etablissement] ADD " & _
                   "[id_mode_reglem]  [int] NOT NULL DEFAULT(0), " & _
                   "[id_echeance]     [int] NOT NULL DEFAULT(0) "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmd_etablissement] ADD " & _
                   "	CONSTRAINT [FK_crmd_etablissement_crmp_mode_reglem]" & _
                   "	FOREIGN KEY ( [id_mode_reglem] )" & _
                   "	REFERENCES [dbo].[crmp_mode_reglem] ( [id_mode_reglem] )," & _
                   "	CONSTRAINT [FK_crmd_etablissement_crmp_echeance]" & _
                   "	FOREIGN KEY ( [id_echeance] )" & _
                   "	REFERENCES [dbo].[crmp_echeance] ( [id_echeance] )"
        _al_Script.Add(v_Script)

        '------------------ MEMO
        v_Script = "ALTER TABLE [dbo].[crmd_memo] ADD " & _
                   "[date_modif]     [datetime] NULL," & _
                   "[id_user_modif]  [smallint] NOT NULL DEFAULT(0)"
        _al_Script.Add(v_Script)

        ' Backfills each memo so its modification user and date equal its creation user and date.
        ' After this, no date_modif is NULL, which the next statement requires.
        v_Script = "UPDATE crmd_memo SET " & _
                   "id_user_modif = id_user_creation,  " & _
                   "                   date_modif    = date_creation"
        _al_Script.Add(v_Script)

        ' Tightening to NOT NULL only succeeds after the backfill; run before it, this statement
        ' would fail on any existing memo row.
        v_Script = "ALTER TABLE [dbo].[crmd_memo] ALTER COLUMN date_modif datetime NOT NULL"
        _al_Script.Add(v_Script)

        ' Checked against the backfilled id_user_modif values, so it holds only if every memo's
        ' id_user_creation exists in crmp_user.
        v_Script = "ALTER TABLE [dbo].[crmd_memo] ADD  " & _
                   "	CONSTRAINT [FK_crmd_memo_crmp_user_2]" & _
                   "	FOREIGN KEY ( [id_user_modif] )" & _
                   "   REFERENCES [dbo].[crmp_user] ( [id_user] ) "
        _al_Script.Add(v_Script)


        '---------------------- crmp_user
        v_Script = "ALTER TABLE [dbo].[crmp_user] ADD    [id_profil]         [int] NOT NULL DEFAULT(0)"
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_user] ADD " & _
                   "	CONSTRAINT [FK_crmp_user_crmp_profil] FOREIGN KEY " & _
                   "	(" & _
                   "		[id_profil]" & _
                   "	) REFERENCES [dbo].[crmp_profil] (" & _
                   "		[id_profil]" & _
                   "	) "
        _al_Script.Add(v_Script)

    End Sub
#End Region

#Region "LoadScript_AddOn_v2_5_1"
    Private Sub LoadScript_AddOn_v2_5_1(ByVal p_NomBase As String)
        Dim v_Script As String
        Dim v_PathXML As String
        ' The path is built from the running application's directory, not from p_NomBase, so the
        ' XML file has to ship in an xml subfolder beside the executable.
        v_PathXML = My.Application.Info.DirectoryPath

        v_Script = "XML=crmp_pays;" & v_PathXML & "\xml\upd_crmp_pays_2_5_1.xml"
        _al_Script.Add(v_Script)

    End Sub
#End Region

#Region "LoadScript_AddOn_v2_5_3"
    ''' <summary>
    ''' Version 2.5.3: adds the crmd_projet and crmp_fam_opport tables with seed rows 0, links
    ''' opportunities to them, adds weighted indicator columns to opportunity stages, and adds two
    ''' user columns.
    ''' </summary>
    Private Sub LoadScript_AddOn_v2_5_3(ByVal p_NomBase As String)
        Dim v_Script As String
        '=======================================================================================
        '===== NOUVELLE TABLE PROJET
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmd_projet] (" & _
                   "[id_projet]         [int] NOT NULL," & _
                   "[id_env]            [tinyint] NOT NULL," & _
                   "[annule]            [bit] NOT NULL," & _
                   "[lib_projet]        [nvarchar] (100)  NOT NULL," & _
                   "[date_creation]     [datetime] NULL" & _
                   ") ON [PRIMARY] "
        ' crmd_projet has no num_ordre column and a nullable date_creation, and it gets no DEFAULT
        ' constraints, so every insert must supply annule itself.
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmd_projet] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmd_projet] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_projet]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmd_projet] ADD " & _
                   "	CONSTRAINT [FK_crmd_projet_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] ) "
        _al_Script.Add(v_Script)

        ' Five positional values: id 0, id_env 0, annule 0, label, date_creation NULL. This row is
        ' what the crmd_opport_info.id_projet DEFAULT(0) column below refers to.
        v_Script = "INSERT INTO crmd_projet VALUES (0,0,0,'" & Replace(_Text_NonRenseigne, "'", "''") & "',NULL)"
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== NOUVELLE TABLE FAMILLE D'OPPORTUNITE
        '=======================================================================================
        v_Script = "CREATE TABLE [dbo].[crmp_fam_opport] (" & _
                   "[id_fam_opport]     [int] NOT NULL," & _
                   "[id_env]            [tinyint] NOT NULL," & _
                   "[annule]            [bit] NOT NULL," & _
                   "[lib_fam_opport]    [nvarchar] (50)  NOT NULL," & _
                   "[num_ordre]         [int] NOT NULL" & _
                   ") ON [PRIMARY] "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_fam_opport] WITH NOCHECK ADD " & _
                   "	CONSTRAINT [PK_crmp_fam_opport] PRIMARY KEY  CLUSTERED " & _
                   "	(" & _
                   "		[id_fam_opport]" & _
                   "	)  ON [PRIMARY]  "
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_fam_opport] ADD " & _
                   "	CONSTRAINT [FK_crmp_fam_opport_crmp_env]" & _
                   "    FOREIGN KEY ( [id_env] )" & _
                   "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
        _al_Script.Add(v_Script)

        v_Script = "ALTER TABLE [dbo].[crmp_fam_opport] ADD " & _
                   "	CONSTRAINT [DF_crmp_fam_opport_annule] DEFAULT (0) FOR [annule]," & _
                   "	CONSTRAINT [DF_crmp_fam_opport_num_ordre] DEFAULT (1) FOR [num_ordre] "
        _al_Script.Add(v_Script)

        ' Five values, because this table has no cod_erp column; row 0 is the target of
        ' crmd_opport_info.id_fam_opport.
        v_Script = "INSERT INTO crmp_fam_opport VALUES (0,0,0,'" & Replace(_Text_NonRenseigne, "'", "''") & "',0)"
        _al_Script.Add(v_Script)


        '=======================================================================================
        '===== NOUVEAUX CHAMPS DANS LES OPPORTUNITE
        '=======================================================================================
        v_Script = "ALTER TABLE [dbo].[crmd_opport_info] ADD " & _
                   "[id_projet]         [int] NOT NULL DEFAULT(0), " & _
                   "[id_fam_opport]     [int] NOT NULL DEFAULT(0)"
        _al_Script.Add(v_Script)

        ' Validated against existing rows; it succeeds because both referenced tables already
        ' contain id 0.
        v_Script = "ALTER TABLE [dbo].[crmd_opport_info] ADD " & _
                   "	CONSTRAINT [FK_crmd_opport_info_crmd_projet]" & _
                   "	FOREIGN KEY ( [id_projet] )" & _
                   "	REFERENCES [dbo].[crmd_projet] ( [id_projet] )," & _
                   "	CONSTRAINT [FK_crmd_opport_info_crmp_fam_opport]" & _
                   "	FOREIGN KEY ( [id_fam_opport] )" & _
                   "	REFERENCES [dbo].[crmp_fam_opport] ( [id_fam_opport] )"
        _al_Script.Add(v_Script)


        '=======================================================================================
        '===== NOUVEAUX CHAMPS DANS LES ETAPES DES OPPORTUNITES
        '=======================================================================================
        v_Script = "ALTER TABLE [dbo].[crmd_opport_etape] ADD " & _
                   "[indicateur]             decimal(10,3) NOT NULL DEFAULT(0), " & _
                   "[indicateur_pondere]     decimal(10,3) NOT NULL DEFAULT(0)"
        _al_Script.Add(v_Script)

        ' Explicitly sets every stage row to 0 in both new columns, regardless of what the column
        ' defaults filled in.
        v_Script = "UPDATE crmd_opport_etape SET indicateur = 0, indicateur_pondere = 0"
        _al_Script.Add(v_Script)

        '=======================================================================================
        '===== NOUVEAUX CHAMPS DANS LES USER
        '=======================================================================================
        v_Script = "ALTER TABLE [dbo].[crmp_user] ADD " & _
                   "[roles_confidentiel]     [bigint] NOT NULL DEFAULT(0)," & _
                   "[date_maj_password]      [datetime] NULL"
        _al_Script.Add(v_Script)

        ' Copies each user's roles_cube value into roles_confidentiel, so crmp_user must already
        ' have a roles_cube column for this statement to run.
        v_Script = "UPDATE crmp_user SET roles_confidentiel = roles_cube"
        _al_Script.Add(v_Script)

    End Sub
#End Region

End Class
