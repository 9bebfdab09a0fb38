' Builds the whole SQL Server schema of the CRM database as an ordered list of DDL strings
' appended to the class field _al_Script, without executing any of them. The single method works
' in phases: CREATE TABLE for each table, then primary keys, then column defaults (which also
' carry the two nonclustered primary keys), then secondary indexes, and last the foreign keys.
' Whatever runs _al_Script must keep this insertion order. Each ALTER or CREATE INDEX names a
' table created earlier, and each FOREIGN KEY needs its referenced column to already carry a
' primary key. Each string holds one statement with no GO separator, so it can be sent as one
' command.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Partial Public Class claDataBaseScripts

#Region "ScriptPartial"

  ''' <summary>
  ''' Each Add stores the string that l_Script holds at that moment, and .NET strings are immutable,
  ''' so reassigning l_Script for the next statement leaves the queued entries untouched. Nothing
  ''' clears _al_Script first, so a second call appends the full list again. Replaying that list on
  ''' the same database fails at the first CREATE TABLE, because the table already exists.
  ''' _al_Script must already refer to a list object, or the first Add raises a
  ''' NullReferenceException.
  ''' </summary>
  Private Sub LoadScript_CreateTables_DerniereVersion()

    ' --- Table: crmc_favoris
    Dim l_Script As String = "CREATE TABLE [dbo].[crmc_favoris] (" & _
                      "	[id_user] [smallint] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_favori] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmc_favoris keys a bookmark by id_user (smallint, -32768 to 32767), id_table (tinyint, 0 to
    ' 255) and id_favori. No primary key is declared for it in this list, so two identical
    ' bookmark rows are both accepted. Its only constraint is the id_user foreign key to
    ' crmp_user, queued in the last phase.
    _al_Script.Add(l_Script)
    ' --- Table: crmc_recents
    l_Script = "CREATE TABLE [dbo].[crmc_recents] (" & _
                      "	[id_user] [smallint] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_recent] [int] NOT NULL ," & _
                      "	[date_consultation] [datetime] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmc_recents has the same three key columns as crmc_favoris plus a required
    ' date_consultation. It too gets only the id_user foreign key, so the schema does not reject
    ' repeated rows for the same user and record.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_action
    l_Script = "CREATE TABLE [dbo].[crmd_action] (" & _
                      "	[id_action] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[id_famille_action] [tinyint] NOT NULL ," & _
                      "	[id_type_action] [int] NOT NULL ," & _
                      "	[id_etat_action] [tinyint] NOT NULL ," & _
                      "	[recu] [bit] NOT NULL ," & _
                      "	[id_priorite] [tinyint] NOT NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_etablissement] [int] NOT NULL ," & _
                      "	[id_contact] [int] NOT NULL ," & _
                      "	[id_opport] [int] NULL ," & _
                      "	[objet] [nvarchar] (100)  NOT NULL ," & _
                      "	[memo_objet] [text]  NULL ," & _
                      "	[memo_compte_rendu] [text]  NULL ," & _
                      "	[categorie] [nvarchar] (50)  NULL ," & _
                      "	[sous_categorie] [nvarchar] (50)  NULL ," & _
                      "	[date_creation] [datetime] NULL ," & _
                      "	[date_action] [datetime] NULL ," & _
                      "	[date_debut_encours] [datetime] NULL ," & _
                      "	[date_echeance] [datetime] NULL ," & _
                      "	[date_cloture] [datetime] NULL ," & _
                      "	[id_user_creation] [smallint] NULL ," & _
                      "	[id_user_action] [smallint] NULL ," & _
                      "	[id_user_cloture] [smallint] NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' The text columns memo_objet and memo_compte_rendu are why TEXTIMAGE_ON [PRIMARY] appears
    ' here: it places their large-value data on the PRIMARY filegroup. id_opport and the three
    ' id_user_* columns are nullable, and SQL Server skips a foreign-key check on NULL. An action
    ' can therefore exist without an opportunity or without those users, even though each of these
    ' columns is later constrained.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_contact
    l_Script = "CREATE TABLE [dbo].[crmd_contact] (" & _
                      "	[id_contact] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[nom] [nvarchar] (50)  NOT NULL ," & _
                      "	[prenom] [nvarchar] (50)  NULL ," & _
                      "	[soundex] [nvarchar] (50)  NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_etablissement] [int] NOT NULL ," & _
                      "	[id_civilite] [int] NOT NULL ," & _
                      "	[id_titre] [int] NOT NULL ," & _
                      "	[id_service] [int] NOT NULL ," & _
                      "	[principal] [bit] NOT NULL ," & _
                      "	[principal_etablis] [bit] NOT NULL ," & _
                      "	[decideur] [bit] NOT NULL ," & _
                      "	[signataire] [bit] NOT NULL ," & _
                      "	[telephone_1] [nvarchar] (25)  NULL ," & _
                      "	[telephone_2] [nvarchar] (25)  NULL ," & _
                      "	[telephone_perso] [nvarchar] (25)  NULL ," & _
                      "	[portable_pro] [nvarchar] (25)  NULL ," & _
                      "	[portable_perso] [nvarchar] (25)  NULL ," & _
                      "	[fax] [nvarchar] (25)  NULL ," & _
                      "	[email_pro] [nvarchar] (100)  NULL ," & _
                      "	[email_perso] [nvarchar] (100)  NULL ," & _
                      "	[pager] [nvarchar] (25)  NULL ," & _
                      "	[date_naissance] [datetime] NULL ," & _
                      "	[id_nationalite] [smallint] NOT NULL ," & _
                      "	[nom_assistant] [nvarchar] (50)  NULL ," & _
                      "	[prenom_assistant] [nvarchar] (50)  NULL ,   " & _
                      "[memo_titre] [text]  NULL " & _
                      ") ON [PRIMARY]  "
    ' memo_titre is text, yet no TEXTIMAGE_ON clause is given, so SQL Server stores its text data
    ' on the database's default filegroup. The four bit flags principal, principal_etablis,
    ' decideur and signataire are NOT NULL but get default 0 in the defaults phase, so an INSERT
    ' may leave them out. The contact names both id_societe and id_etablissement, and each gets
    ' its own foreign key later.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_etablissement
    l_Script = "CREATE TABLE [dbo].[crmd_etablissement] (" & _
                      "	[id_etablissement] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[cod_etablis_erp] [nvarchar] (3)  NULL ," & _
                      "	[lib_etablis] [nvarchar] (100)  NOT NULL ," & _
                      "	[id_type_etablis] [tinyint] NOT NULL ," & _
                      "	[adresse_1] [nvarchar] (50)  NULL ," & _
                      "	[adresse_2] [nvarchar] (50)  NULL ," & _
                      "	[adresse_3] [nvarchar] (50)  NULL ," & _
                      "	[code_postal] [nvarchar] (20)  NULL ," & _
                      "	[code_departem_fr] [nvarchar] (10)  NULL ," & _
                      "	[code_region_fr] [nvarchar] (10)  NULL ," & _
                      "	[ville] [nvarchar] (50)  NULL ," & _
                      "	[etat_province] [nvarchar] (50)  NULL ," & _
                      "	[cod_pays] [nvarchar] (3)  NOT NULL ," & _
                      "	[teleph_princip] [nvarchar] (25)  NULL ," & _
                      "	[teleph_second] [nvarchar] (25)  NULL ," & _
                      "	[fax] [nvarchar] (25)  NULL ," & _
                      "	[email] [nvarchar] (100)  NULL ," & _
                      "	[id_ambiance] [tinyint] NOT NULL ," & _
                      "	[id_sect_geo] [int] NOT NULL ," & _
                      "	[cod_fin_siret] [nvarchar] (5)  NULL ," & _
                      "	[effectif] [int] NULL,   " & _
                      " [id_mode_reglem]  [int] NOT NULL ,   " & _
      "[id_echeance]     [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' code_departem_fr and code_region_fr are nullable nvarchar(10) codes that later reference
    ' crmp_departem_fr and crmp_region_fr. cod_pays is a required three-character code that
    ' defaults to 'FR'. id_mode_reglem and id_echeance are required ints with default 0 and are
    ' later constrained to their parameter tables. Those tables must therefore hold a row with key
    ' 0 before any insert that leaves these columns out.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_filiale
    l_Script = "CREATE TABLE [dbo].[crmd_filiale] (" & _
                      "	[id_filiale] [int] NOT NULL ," & _
                      "	[id_societe_mere] [int] NOT NULL ," & _
                      "	[id_societe_filiale] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[pourcentage] [tinyint] NULL ,   " & _
                      "[id_relation] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmd_filiale links two crmd_societe rows, id_societe_mere and id_societe_filiale, through
    ' two separate foreign keys added later. pourcentage is a nullable tinyint, so it can hold 0
    ' to 255. id_relation defaults to 0 and references crmp_relation in a statement of its own
    ' near the end of the list.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_groupe
    l_Script = "CREATE TABLE [dbo].[crmd_groupe] (" & _
                      "	[id_groupe] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_groupe] [nvarchar] (100)  NOT NULL ," & _
                      "	[soundex] [nvarchar] (100)  NULL ," & _
                      "	[site_web] [nvarchar] (100)  NULL ," & _
                      "	[nb_sites] [int] NULL ," & _
                      "	[nb_salaries] [int] NULL ," & _
                      "	[id_nationalite] [smallint] NOT NULL " & _
                      ") ON [PRIMARY]  "
    ' crmd_groupe is the parent that crmd_societe.id_groupe points to. id_nationalite is required,
    ' has no default, and is later constrained to crmp_nationalite, so every insert must name an
    ' existing nationality.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_memo
    l_Script = "CREATE TABLE [dbo].[crmd_memo] (" & _
                      "	[id_memo] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[id_categorie_memo] [int] NOT NULL ," & _
                      "	[code_couleur] [int] NOT NULL ," & _
                      "	[memo] [text]  NOT NULL ," & _
                      "	[date_creation] [datetime] NOT NULL ," & _
                      "	[id_user_creation] [smallint] NOT NULL ," & _
                      "	[date_modif] [datetime] NOT NULL ," & _
                      "	[id_user_modif] [smallint] NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' A memo attaches to a record of any table through the generic pair id_table and id_cle_table.
    ' That pair carries no foreign key, because the table it points into depends on the id_table
    ' value. The creation and modification dates and users are NOT NULL with no default, so
    ' callers must supply all four. crmd_doc_header later references id_memo.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_meta_data
    l_Script = "CREATE TABLE [dbo].[crmd_meta_data] (" & _
                      "	[id_meta_data] [int] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[val_champ_1] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_2] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_3] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_4] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_5] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_6] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_7] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_8] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_9] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_10] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_11] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_12] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_13] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_14] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_15] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_16] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_17] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_18] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_19] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_20] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_21] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_22] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_23] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_24] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_25] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_26] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_27] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_28] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_29] [nvarchar] (50)  NULL ," & _
                      "	[val_champ_30] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmd_meta_data holds thirty nullable nvarchar(50) slots, val_champ_1 to val_champ_30, tied
    ' to a record by id_table and id_cle_table. A unique index on that pair is added later, so a
    ' second row for the same record is rejected. Each slot holds at most 50 characters.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_conc
    l_Script = "CREATE TABLE [dbo].[crmd_opport_conc] (" & _
                      "	[id_opport_conc] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_opport] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[objet_conc] [nvarchar] (100)  NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_contact] [int] NOT NULL ," & _
                      "	[id_niv_concur] [tinyint] NOT NULL ," & _
                      "	[memo_conc] [text]  NULL ," & _
                      "	[montant_eval] [int] NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' A competitor entry of an opportunity. id_opport, id_societe, id_contact and id_niv_concur
    ' are required, and each gets a foreign key in the last phase. id_niv_concur is a tinyint so
    ' that it matches the key type of crmp_niv_concur. montant_eval is a nullable int.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_etape
    l_Script = "CREATE TABLE [dbo].[crmd_opport_etape] (" & _
                      "	[id_opport_etape] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_opport] [int] NOT NULL ," & _
                      "	[id_etape_vente] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[date_deb_etape] [datetime] NULL ," & _
                      "	[date_echean_etape] [datetime] NULL ," & _
                      "	[montant] [int] NOT NULL ," & _
                      "	[probabilite] [tinyint] NOT NULL ," & _
                      "	[montant_pondere] [int] NOT NULL ," & _
                      "	[date_sign_prevue] [datetime] NULL ," & _
                      "	[memo_etape] [text]  NULL,    " & _
                      "[indicateur]             decimal(10,3) NOT NULL,    " & _
                      "[indicateur_pondere]     decimal(10,3) NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' decimal(10,3) on indicateur and indicateur_pondere allows 10 digits, 3 of them after the
    ' point, so the largest storable value is 9999999.999. probabilite is a tinyint (0 to 255).
    ' montant and montant_pondere are required ints with no default, so every stage row must
    ' supply them.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_info
    l_Script = "CREATE TABLE [dbo].[crmd_opport_info] (" & _
                      "	[id_opport] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[objet] [nvarchar] (100)  NOT NULL ," & _
                      "	[id_scenario_vente] [int] NULL ," & _
                      "	[id_commercial] [int] NOT NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_etablissement] [int] NOT NULL ," & _
                      "	[id_contact] [int] NOT NULL ," & _
                      "	[id_etat_opport] [tinyint] NOT NULL ," & _
                      "	[id_priorite] [tinyint] NOT NULL ," & _
                      "	[id_etape_courante] [int] NULL ," & _
                      "	[id_origine] [int] NOT NULL ," & _
                      "	[memo_origine] [text]  NULL ," & _
                      "	[date_creation] [datetime] NOT NULL ," & _
                      "	[date_cloture] [datetime] NULL ," & _
                      "	[id_motif_cloture] [tinyint] NULL ," & _
                      "   [id_projet]        [int] NOT NULL ," & _
                      "    [id_fam_opport]    [int] NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' crmd_opport_info is the opportunity header. crmd_action, crmd_opport_conc,
    ' crmd_opport_etape, crmd_opport_part and crmd_opport_prod all point to it through id_opport.
    ' id_projet and id_fam_opport are NOT NULL with no default and reference crmd_projet and
    ' crmp_fam_opport, so each insert must name existing rows in both tables.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_part
    l_Script = "CREATE TABLE [dbo].[crmd_opport_part] (" & _
                      "	[id_opport_part] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_opport] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[objet_part] [nvarchar] (100)  NULL ," & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_contact] [int] NOT NULL ," & _
                      "	[memo_part] [text]  NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' A partner entry of an opportunity. It is later bound to crmd_opport_info, crmd_societe,
    ' crmd_contact and crmp_env, and the constraint names use "parten" or omit the crmd_ prefix,
    ' as queued.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_prod
    l_Script = "CREATE TABLE [dbo].[crmd_opport_prod] (" & _
                      "	[id_opport_prod] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[id_opport] [int] NOT NULL ," & _
                      "	[ordre_interet] [tinyint] NOT NULL ," & _
                      "	[id_produit_serv] [smallint] NOT NULL ," & _
                      "	[id_niv_interet] [tinyint] NOT NULL ," & _
                      "	[memo_prod] [text]  NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' ordre_interet defaults to 1. id_produit_serv is a smallint to match the key of
    ' crmp_produit_serv, because a foreign key needs the same type on both sides. id_niv_interet
    ' is a tinyint, matching crmp_niv_interet.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_societe
    l_Script = "CREATE TABLE [dbo].[crmd_societe] (" & _
                      "	[id_societe] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[cod_societe_erp] [nvarchar] (50)  NULL ," & _
                      "	[lib_societe] [nvarchar] (100)  NOT NULL ," & _
                      "	[soundex] [nvarchar] (100)  NULL ," & _
                      "	[adresse_1] [nvarchar] (50)  NULL ," & _
                      "	[adresse_2] [nvarchar] (50)  NULL ," & _
                      "	[adresse_3] [nvarchar] (50)  NULL ," & _
                      "	[code_postal] [nvarchar] (20)  NULL ," & _
                      "	[code_departem_fr] [nvarchar] (10)  NULL ," & _
                      "	[code_region_fr] [nvarchar] (10)  NULL ," & _
                      "	[ville] [nvarchar] (50)  NULL ," & _
                      "	[etat_province] [nvarchar] (50)  NULL ," & _
                      "	[cod_pays] [nvarchar] (3)  NOT NULL ," & _
                      "	[teleph_princip] [nvarchar] (25)  NULL ," & _
                      "	[teleph_second] [nvarchar] (25)  NULL ," & _
                      "	[fax] [nvarchar] (25)  NULL ," & _
                      "	[email] [nvarchar] (100)  NULL ," & _
                      "	[site_web] [nvarchar] (100)  NULL ," & _
                      "	[id_groupe] [int] NOT NULL ," & _
                      "	[memo_groupe] [text]  NULL ," & _
                      "	[id_type_relation] [tinyint] NOT NULL ," & _
                      "	[id_forme_juridique] [int] NOT NULL ," & _
                      "	[id_ambiance] [tinyint] NOT NULL ," & _
                      "	[id_potentiel] [tinyint] NOT NULL ," & _
                      "	[id_dern_etat] [int] NOT NULL ," & _
                      "	[id_sect_geo] [int] NOT NULL ," & _
                      "	[id_categorie] [int] NOT NULL ," & _
                      "	[id_origine] [int] NOT NULL ," & _
                      "	[mem_origin_contact] [text]  NULL ," & _
                      "	[id_sect_activite] [int] NOT NULL ," & _
                      "	[id_sect_activite_2] [int] NOT NULL ," & _
                      "	[id_sect_activite_3] [int] NOT NULL ," & _
                      "	[mem_sect_activite] [text]  NULL ," & _
                      "	[id_naf] [smallint] NOT NULL ," & _
                      "	[cod_siren] [nvarchar] (9)  NULL ," & _
                      "	[id_suivi_affaire] [int] NOT NULL ," & _
                      "	[id_commercial] [int] NOT NULL ," & _
                      "	[effectif] [int] NULL ," & _
                      "	[dern_ca_connu] [int] NULL ," & _
                      "	[annee_dern_ca] [smallint] NULL ," & _
                      "	[dern_res_net_connu] [int] NULL ," & _
                      "	[annee_dern_res] [smallint] NULL ," & _
                      "	[id_score] [tinyint] NOT NULL ," & _
                      "	[annee_score] [smallint] NULL ," & _
                      "	[memo_financier] [text]  NULL ," & _
                      "	[date_creation] [datetime] NULL ," & _
                      "	[cod_fin_siret] [nvarchar] (5)  NULL ," & _
                      "	[id_commercial_2] [int] NOT NULL ," & _
                      "	[id_commercial_3] [int] NOT NULL ," & _
                      "   [montant_plafond] [int] NOT NULL ,    " & _
                      "[montant_encours] [int] NOT NULL ,    " & _
                      "[id_mode_reglem]  [int] NOT NULL ,    " & _
      "[id_echeance]     [int] NOT NULL ,    " & _
                      "[id_validite]     [int] NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' crmd_societe is the widest table: its foreign keys statement binds 23 columns to parameter
    ' tables. id_commercial_2/3 and id_sect_activite_2/3 are NOT NULL with default 0, so
    ' crmp_commercial and crmp_sect_activite need a row with key 0 whenever an insert leaves them
    ' out. dern_ca_connu and dern_res_net_connu are ints, capped at 2147483647.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_ambiance
    l_Script = "CREATE TABLE [dbo].[crmp_ambiance] (" & _
                      "	[id_ambiance] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_ambiance] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_ambiance uses the annule / lib / num_ordre / cod_erp layout that several crmp_ tables
    ' repeat. Its key is a tinyint, so it holds at most 256 distinct values (0 to 255). It is
    ' shared by crmd_societe and crmd_etablissement.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie
    l_Script = "CREATE TABLE [dbo].[crmp_categorie] (" & _
                      "	[id_categorie] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_categorie] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_categorie is split by id_env, which is later constrained to crmp_env. Its default
    ' constraints are queued under the names DF_crmd_categorie_*, and any later script that drops
    ' them must use those exact names.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie_mem
    l_Script = "CREATE TABLE [dbo].[crmp_categorie_mem] (" & _
                      "	[id_categorie_memo] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_categorie_memo] [nvarchar] (50)  NOT NULL ," & _
                      "	[code_couleur] [int] NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' Memo categories. code_couleur defaults to -1, the same default given to
    ' crmd_memo.code_couleur. Unlike several parameter tables, it has no cod_erp column.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_civilite
    l_Script = "CREATE TABLE [dbo].[crmp_civilite] (" & _
                      "	[id_civilite] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_civilite] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_civilite has no id_env column, so its rows are shared across environments.
    ' crmd_contact.id_civilite references it.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commercial
    l_Script = "CREATE TABLE [dbo].[crmp_commercial] (" & _
                      "	[id_commercial] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_commercial] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL ," & _
                      "	[id_equipecom] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' Each salesperson belongs to a team through id_equipecom. That column defaults to 0 and
    ' references crmp_equipecom, so a team with key 0 must exist before inserts that omit it.
    ' crmd_societe, crmd_opport_info and crmp_user all point here.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commune_fr
    l_Script = "CREATE TABLE [dbo].[crmp_commune_fr] (" & _
                      "	[id_commune_fr] [int] NOT NULL ," & _
                      "	[code_postal] [nvarchar] (10)  NOT NULL ," & _
                      "	[ville] [nvarchar] (100)  NOT NULL ," & _
                      "	[soundex_ville] [nvarchar] (100)  NULL " & _
                      ") ON [PRIMARY] "
    ' A postal-code-to-town lookup with a soundex column for the town name. Its primary key is
    ' added later as NONCLUSTERED, so that the one clustered index a table may have can go on
    ' code_postal instead.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_departem_fr
    l_Script = "CREATE TABLE [dbo].[crmp_departem_fr] (" & _
                      "	[code_departement] [nvarchar] (10)  NOT NULL ," & _
                      "	[lib_departement] [nvarchar] (100)  NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[code_region] [nvarchar] (10)  NOT NULL ," & _
                      "	[code_postal_debut] [nvarchar] (10)  NULL ," & _
                      "	[code_postal_fin] [nvarchar] (10)  NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_departem_fr is keyed by the string code_departement rather than a numeric id.
    ' code_region links it to crmp_region_fr. code_postal_debut and code_postal_fin get a
    ' composite index later.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_dern_etat
    l_Script = "CREATE TABLE [dbo].[crmp_dern_etat] (" & _
                      "	[id_dern_etat] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_dern_etat] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_dern_etat is referenced only by crmd_societe.id_dern_etat, which is NOT NULL with no
    ' default, so every company must name an existing row here.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_env
    l_Script = "CREATE TABLE [dbo].[crmp_env] (" & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_env] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_env is the target of every id_env foreign key in this list. Its primary key is added
    ' NONCLUSTERED during the defaults phase, before the first foreign key that references it. It
    ' is the only parameter table here whose num_ordre is nullable.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_equipecom
    l_Script = "CREATE TABLE [dbo].[crmp_equipecom] (" & _
                      "	[id_equipecom] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_equipecom] [nvarchar] (100)  NOT NULL ," & _
                      "	[id_equipecom_rat] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' id_equipecom_rat defaults to -1 and carries no foreign key, so -1 is stored without needing
    ' a matching team. The primary key of this table is queued under the name PK_crmp_groupecom.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_etape_vente
    l_Script = "CREATE TABLE [dbo].[crmp_etape_vente] (" & _
                      "	[id_etape_vente] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_etape_vente] [nvarchar] (100)  NOT NULL ," & _
                      "	[nb_jours_echeance] [smallint] NULL ," & _
                      "	[num_ordre] [tinyint] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' num_ordre here is a tinyint (0 to 255), narrower than the int used by the other parameter
    ' tables. nb_jours_echeance is a nullable smallint.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_forme_juridi
    l_Script = "CREATE TABLE [dbo].[crmp_forme_juridi] (" & _
                      "	[id_forme_juridique] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_forme_juridi] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' The key column is spelled id_forme_juridique, matching crmd_societe.id_forme_juridique,
    ' while the table and its lib column use the shorter forme_juridi.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_lnk_depart_fr
    l_Script = "CREATE TABLE [dbo].[crmp_lnk_depart_fr] (" & _
                      "	[id_lnk_depart_fr] [smallint] NOT NULL ," & _
                      "	[code_departement_a] [nvarchar] (10)  NOT NULL ," & _
                      "	[code_departement_b] [nvarchar] (10)  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_lnk_depart_fr stores pairs of department codes, a and b. Each side is later indexed and
    ' bound to crmp_departem_fr. The smallint key allows ids up to 32767.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_champ
    l_Script = "CREATE TABLE [dbo].[crmp_meta_champ] (" & _
                      "	[id_meta_champ] [int] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[num_champ] [tinyint] NOT NULL ," & _
                      "	[actif] [bit] NOT NULL ," & _
                      "	[lib_champ] [nvarchar] (50)  NOT NULL ," & _
                      "	[type_champ] [tinyint] NOT NULL ," & _
                      "	[id_meta_list] [smallint] NOT NULL ," & _
                      "	[nb_decimale] [tinyint] NOT NULL ," & _
                      "	[ecran_num_colonne] [tinyint] NOT NULL ," & _
                      "	[ecran_num_ligne] [tinyint] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' Describes fields per id_table, with an on-screen column and row (tinyint each, 0 to 255).
    ' id_meta_list is NOT NULL with no default and is later bound to crmp_meta_list, so each field
    ' must name an existing list. actif and nb_decimale default to 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_list
    l_Script = "CREATE TABLE [dbo].[crmp_meta_list] (" & _
                      "	[id_meta_list] [smallint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_meta_list] [nvarchar] (50)  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_meta_list is referenced by both crmp_meta_champ and crmp_meta_list_elt. Its smallint
    ' key must match theirs.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_list_elt
    l_Script = "CREATE TABLE [dbo].[crmp_meta_list_elt] (" & _
                      "	[id_meta_list_elt] [int] NOT NULL ," & _
                      "	[id_meta_list] [smallint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_meta_list_elt] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' List elements, ordered by num_ordre within the list given by id_meta_list. The foreign key
    ' to crmp_meta_list is queued later.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_motif_cloture
    l_Script = "CREATE TABLE [dbo].[crmp_motif_cloture] (" & _
                      "	[id_motif_cloture] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_motif_cloture] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' The tinyint key matches crmd_opport_info.id_motif_cloture. That column is nullable, so an
    ' open opportunity may leave it empty and still satisfy the later foreign key.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_naf
    l_Script = "CREATE TABLE [dbo].[crmp_naf] (" & _
                      "	[id_naf] [smallint] NOT NULL ," & _
                      "	[cod_naf] [nvarchar] (6)  NOT NULL ," & _
                      "	[lib_naf] [nvarchar] (100)  NOT NULL, " & _
                      "	[cod_naf_division] [nvarchar] (5)  NOT NULL ,   [revision] [tinyint] NOT NULL" & _
                      ") ON [PRIMARY] "
    ' cod_naf_division links each code to crmp_naf_division. The revision column sits on the same
    ' string line as cod_naf_division, and SQL Server reads it as a separate column.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_naf_division
    l_Script = "CREATE TABLE [dbo].[crmp_naf_division] ( " & _
                      "[cod_naf_division] [nvarchar] (5)  NOT NULL, " & _
                      " [lib_naf_division] [nvarchar] (100)  NOT NULL, " & _
                      " [revision] [tinyint] NOT NULL" & _
                      ") ON [PRIMARY] "
    ' crmp_naf_division is keyed by the string cod_naf_division. It needs that primary key in
    ' place before crmp_naf's foreign key can be added to it.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_nationalite
    l_Script = "CREATE TABLE [dbo].[crmp_nationalite] (" & _
                      "	[id_nationalite] [smallint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_nationalite] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_nationalite has a smallint key and is referenced by both crmd_contact and crmd_groupe.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_concur
    l_Script = "CREATE TABLE [dbo].[crmp_niv_concur] (" & _
                      "	[id_niv_concur] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_niv_concur] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_niv_concur is the competition-level list that crmd_opport_conc.id_niv_concur points to.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_interet
    l_Script = "CREATE TABLE [dbo].[crmp_niv_interet] (" & _
                      "	[id_niv_interet] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_niv_interet] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_niv_interet is the interest-level list that crmd_opport_prod.id_niv_interet points to.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_origine
    l_Script = "CREATE TABLE [dbo].[crmp_origine] (" & _
                      "	[id_origine] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_origine] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_origine is shared by crmd_societe.id_origine and crmd_opport_info.id_origine. Both
    ' columns are NOT NULL with no default.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_pays
    l_Script = "CREATE TABLE [dbo].[crmp_pays] (" & _
                      "	[cod_pays] [nvarchar] (3)  NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_pays] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_pays is keyed by the three-character cod_pays. crmd_societe and crmd_etablissement
    ' default cod_pays to 'FR' and bind it here, so a row 'FR' must exist for inserts that omit
    ' the country.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_produit_serv
    l_Script = "CREATE TABLE [dbo].[crmp_produit_serv] (" & _
                      "	[id_produit_serv] [smallint] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_produit_serv] [nvarchar] (100)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_produit_serv has a smallint key, so it holds at most 32767 positive ids.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_region_fr
    l_Script = "CREATE TABLE [dbo].[crmp_region_fr] (" & _
                      "	[code_region] [nvarchar] (10)  NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_region] [nvarchar] (100)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_region_fr is keyed by the string code_region. crmp_departem_fr, crmd_societe and
    ' crmd_etablissement reference it.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_det
    l_Script = "CREATE TABLE [dbo].[crmp_scenario_det] (" & _
                      "	[id_scenario_detail] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_scenario_vente] [int] NOT NULL ," & _
                      "	[id_etape_vente] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' A join table between scenarios and sale steps, with no annule or num_ordre column. Both of
    ' its id columns get foreign keys later.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_vent
    l_Script = "CREATE TABLE [dbo].[crmp_scenario_vent] (" & _
                      "	[id_scenario_vente] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_scenario_vente] [nvarchar] (100)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' id_env defaults to 0 here. Because id_env is later bound to crmp_env, inserts that omit it
    ' need a crmp_env row with key 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_score
    l_Script = "CREATE TABLE [dbo].[crmp_score] (" & _
                      "	[id_score] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_score] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' The score list has a tinyint key that matches crmd_societe.id_score, which is NOT NULL with
    ' no default.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_activite
    l_Script = "CREATE TABLE [dbo].[crmp_sect_activite] (" & _
                      "	[id_sect_activite] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_sect_activite] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' A single activity-sector list serves the three crmd_societe columns id_sect_activite, _2 and
    ' _3, through three distinct constraint names.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_geo
    l_Script = "CREATE TABLE [dbo].[crmp_sect_geo] (" & _
                      "	[id_sect_geo] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_sect_geo] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' The geographic sector list is referenced by both crmd_societe and crmd_etablissement.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_service
    l_Script = "CREATE TABLE [dbo].[crmp_service] (" & _
                      "	[id_service] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_service] [nvarchar] (50)  NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' Unlike the other parameter tables, lib_service is nullable. crmp_titre and crmd_contact both
    ' point to id_service.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_suivi_affaire
    l_Script = "CREATE TABLE [dbo].[crmp_suivi_affaire] (" & _
                      "	[id_suivi_affaire] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_suivi_affaire] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_suivi_affaire is referenced by crmd_societe.id_suivi_affaire and by
    ' crmp_user.id_suivi_affaire, and the second of these defaults to 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_titre
    l_Script = "CREATE TABLE [dbo].[crmp_titre] (" & _
                      "	[id_titre] [int] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_titre] [nvarchar] (50)  NOT NULL ," & _
                      "	[id_service] [int] NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' Each title belongs to a service through id_service. That column defaults to 0 and references
    ' crmp_service, so a service row 0 is needed for titles that omit it.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_action
    l_Script = "CREATE TABLE [dbo].[crmp_type_action] (" & _
                      "	[id_type_action] [int] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_type_action] [nvarchar] (100)  NULL ," & _
                      "	[id_famille_action] [tinyint] NOT NULL ," & _
                      "	[id_etat_action] [tinyint] NOT NULL ," & _
                      "	[recu] [bit] NULL ," & _
                      "	[id_priorite] [tinyint] NULL ," & _
                      "	[objet] [nvarchar] (100)  NULL ," & _
                      "	[categorie] [nvarchar] (50)  NULL ," & _
                      "	[sous_categorie] [nvarchar] (50)  NULL ," & _
                      "	[nb_jours_echeance] [smallint] NULL ," & _
                      "	[nb_jour_action] [smallint] NULL ," & _
                      "	[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' Its columns (famille, etat, recu, priorite, objet, categorie, sous_categorie,
    ' nb_jours_echeance) match crmd_action's columns by name and type. The objet, categorie and
    ' sous_categorie lengths are the same as in crmd_action.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_etablis
    l_Script = "CREATE TABLE [dbo].[crmp_type_etablis] (" & _
                      "	[id_type_etablis] [tinyint] NOT NULL ," & _
                      "	[annule] [bit] NOT NULL ," & _
                      "	[lib_type_etablis] [nvarchar] (50)  NOT NULL ," & _
                      "	[num_ordre] [int] NOT NULL ," & _
                      "	[cod_erp] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_type_etablis has a tinyint key, matching crmd_etablissement.id_type_etablis.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_user
    l_Script = "CREATE TABLE [dbo].[crmp_user] (" & _
                      "	[id_user] [smallint] NOT NULL ," & _
                      "	[login] [nvarchar] (50)  NOT NULL ," & _
                      "	[password] [nvarchar] (50)  NOT NULL ," & _
                      "	[nom] [nvarchar] (50)  NOT NULL ," & _
                      "	[prenom] [nvarchar] (50)  NULL ," & _
                      "	[roles] [bigint] NOT NULL ," & _
                      "	[id_env] [tinyint] NOT NULL ," & _
                      "	[id_commercial] [int] NOT NULL ," & _
                      "	[email] [nvarchar] (100)  NULL ," & _
                      "	[actif] [bit] NOT NULL ," & _
                      "	[id_suivi_affaire] [int] NOT NULL ," & _
                      "	[id_equipecom_encad] [int] NOT NULL, " & _
                      "	[roles_cube] [bigint] NOT NULL ," & _
                      "	[roles_confidentiel] [bigint] NOT NULL ,   [id_profil]   [int] NOT NULL,   [date_maj_password]  [datetime] NULL" & _
                      ") ON [PRIMARY] "
    ' Inserting a user requires only id_user, login, password, nom, roles_cube and
    ' roles_confidentiel, because the other NOT NULL columns get defaults later. Those defaulted
    ' ids are 0 and all bind to parameter tables, so crmp_env, crmp_commercial,
    ' crmp_suivi_affaire, crmp_equipecom and crmp_profil each need a key-0 row.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_relation
    l_Script = "CREATE TABLE [dbo].[crmp_relation] ( " & _
                      "[id_relation] [int] NOT NULL , " & _
                      "[annule] [bit] NOT NULL , " & _
                      "[lib_relation] [nvarchar] (100)  NOT NULL , " & _
                      "[num_icone] [int] NOT NULL , " & _
                      "[num_ordre] [int] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmp_relation holds the relation types that crmd_filiale.id_relation points to, with a
    ' num_icone column alongside num_ordre.
    _al_Script.Add(l_Script)

    ' --- Table: crms_modif
    l_Script = "CREATE TABLE [dbo].[crms_modif] (" & _
                      "	[id_modif] [bigint] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[id_colonne] [tinyint] NOT NULL ," & _
                      "	[val_entiere] [int] NULL ," & _
                      "	[val_text] [text]  NULL ," & _
                      "	[val_datetime] [datetime] NULL ," & _
                      "	[date_modif] [datetime] NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' id_modif is a bigint. It has one nullable value column per type (int, text, datetime), so a
    ' single row can carry any of them. date_modif is required.
    _al_Script.Add(l_Script)
    ' --- Table: crms_reference_erp
    l_Script = "CREATE TABLE [dbo].[crms_reference_erp] (" & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[id_colonne] [tinyint] NOT NULL ," & _
                      "	[id_session] [int] NOT NULL ," & _
                      "	[id_modif] [bigint] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crms_reference_erp has the same columns as crmx_reference. Its primary key, added later,
    ' spans (id_table, id_cle_table, id_colonne), so it keeps one row per column of a record.
    _al_Script.Add(l_Script)
    ' --- Table: crms_registre
    l_Script = "CREATE TABLE [dbo].[crms_registre] (" & _
                      "	[cle] [nvarchar] (50)  NOT NULL ," & _
                      "	[valeur] [nvarchar] (200)  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' A key/value store. The primary key on cle makes each key unique, and valeur is required with
    ' a limit of 200 characters.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_base
    l_Script = "CREATE TABLE [dbo].[crmx_base] (" & _
                      "	[id_base] [smallint] NOT NULL ," & _
                      "	[nom_base] [nvarchar] (50)  NOT NULL ," & _
                      "	[nom_machine] [nvarchar] (50)  NOT NULL ," & _
                      "	[nom_proprietaire] [nvarchar] (50)  NOT NULL ," & _
                      "	[actif] [bit] NOT NULL ," & _
                      "	[id_session_sync] [int] NOT NULL ," & _
                      "	[date_session_sync] [datetime] NULL ," & _
                      "	[sync_a_distance] [bit] NOT NULL ," & _
                      "	[type_client] [nvarchar] (10)  NOT NULL ," & _
                      "	[type_moteur] [nvarchar] (10)  NOT NULL ," & _
                      "	[datasourcename] [nvarchar] (50)  NULL ," & _
                      "	[databasename] [nvarchar] (50)  NULL ," & _
                      "	[login] [nvarchar] (50)  NULL ," & _
                      "	[password] [nvarchar] (50)  NULL ," & _
                      "	[hostname] [nvarchar] (50)  NULL ," & _
                      "	[servername] [nvarchar] (50)  NULL ," & _
                      "	[servicename] [nvarchar] (50)  NULL ," & _
                      "	[drivername] [nvarchar] (50)  NULL ," & _
                      "	[protocolname] [nvarchar] (50)  NULL ,    " & _
                      "[clientlocale] [nvarchar] (50)  NULL ,   " & _
                      "[databaselocale] [nvarchar] (50)  NULL " & _
                      ") ON [PRIMARY] "
    ' The connection columns (datasourcename to databaselocale) are all nullable nvarchar(50). The
    ' defaults added later leave id_base, nom_base, nom_machine and nom_proprietaire as the only
    ' required inputs.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_base_registre
    l_Script = "CREATE TABLE [dbo].[crmx_base_registre] (" & _
                      "	[id_base] [smallint] NOT NULL ," & _
                      "	[cle] [nvarchar] (50)  NOT NULL ," & _
                      "	[valeur] [nvarchar] (200)  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' Per-base key/value rows. The composite primary key (id_base, cle) allows the same key once
    ' for each base.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_lock
    l_Script = "CREATE TABLE [dbo].[crmx_lock] (" & _
                      "	[type_lock] [nvarchar] (10)  NOT NULL ," & _
                      "	[id_base] [smallint] NOT NULL ," & _
                      "	[date_lock] [datetime] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' The primary key is type_lock alone, so at most one row per lock type can exist at a time,
    ' whichever base holds it. A second insert with the same type fails.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_modif_histo
    l_Script = "CREATE TABLE [dbo].[crmx_modif_histo] (" & _
                      "	[id_modif_histo] [bigint] NOT NULL ," & _
                      "	[id_session] [int] NOT NULL ," & _
                      "	[num_modif_session] [int] NOT NULL ," & _
                      "	[id_modif] [bigint] NOT NULL ," & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[id_colonne] [tinyint] NOT NULL ," & _
                      "	[val_entiere_avant] [int] NULL ," & _
                      "	[val_entiere_apres] [int] NULL ," & _
                      "	[val_text_avant] [text]  NULL ," & _
                      "	[val_text_apres] [text]  NULL ," & _
                      "	[val_datetime_avant] [datetime] NULL ," & _
                      "	[val_datetime_apres] [datetime] NULL ," & _
                      "	[date_modif] [datetime] NOT NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' Each column value has a before/after pair per type (int, text, datetime). The text pair is
    ' why TEXTIMAGE_ON is given.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_reference
    l_Script = "CREATE TABLE [dbo].[crmx_reference] (" & _
                      "	[id_table] [tinyint] NOT NULL ," & _
                      "	[id_cle_table] [int] NOT NULL ," & _
                      "	[id_colonne] [tinyint] NOT NULL ," & _
                      "	[id_session] [int] NOT NULL ," & _
                      "	[id_modif] [bigint] NOT NULL " & _
                      ") ON [PRIMARY] "
    ' crmx_reference has the same layout as crms_reference_erp. It gets a composite primary key
    ' and an extra (id_table, id_session) index later.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_session
    l_Script = "CREATE TABLE [dbo].[crmx_session] (" & _
                      "	[id_session] [int] NOT NULL ," & _
                      "	[id_base] [smallint] NOT NULL ," & _
                      "	[type_session] [nvarchar] (4)  NOT NULL ," & _
                      "	[session_terminee] [bit] NOT NULL ," & _
                      "	[date_debut] [datetime] NOT NULL ," & _
                      "	[date_fin] [datetime] NULL ," & _
                      "	[duree] [int] NULL ," & _
                      "	[nb_modifs_in] [int] NOT NULL ," & _
                      "	[nb_modifs_out] [int] NOT NULL ," & _
                      "	[message] [nvarchar] (100)  NOT NULL ," & _
                      "	[nb_erreurs] [int] NOT NULL ," & _
                      "	[message_erreur] [nvarchar] (500)  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' After the later defaults, an insert only needs id_session, id_base, type_session (at most 4
    ' characters) and date_debut. The counters start at 0, and the messages start at 'RAS' and
    ' '-'.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_traitement
    l_Script = "CREATE TABLE [dbo].[crmx_traitement] (" & _
                      "	[code_traitement] [nvarchar] (50)  NOT NULL ," & _
                      "	[requete_sql] [text]  NULL ," & _
                      "	[id_session] [int] NULL " & _
                      ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    ' crmx_traitement is keyed by the string code_traitement. id_session is nullable, so a row may
    ' exist without a session despite the later foreign key.
    _al_Script.Add(l_Script)
    ' --- Table: crms_registre_text
    l_Script = "CREATE TABLE [dbo].[crms_registre_text] (" & _
                      "	[cle] [nvarchar] (50)  NOT NULL ," & _
                      "	[valeur] [text]  NOT NULL " & _
                      ") ON [PRIMARY] "
    ' valeur is text and NOT NULL with no default, so each insert must provide it. No TEXTIMAGE_ON
    ' clause is given here.
    _al_Script.Add(l_Script)

    ' These three parameter tables (crmp_mode_reglem, crmp_echeance, crmp_validite) share one
    ' layout and are written without tab indentation. They still fall inside the CREATE phase, so
    ' the later crmd_societe and crmd_etablissement foreign keys can find them.
    l_Script = "CREATE TABLE [dbo].[crmp_mode_reglem] (" & _
        "[id_mode_reglem]   [int] NOT NULL," & _
        "[id_env]           [tinyint] NOT NULL ," & _
        "[annule]           [bit] NOT NULL," & _
        "[lib_mode_reglem]  [nvarchar] (50)  NOT NULL," & _
        "[num_ordre]        [int] NOT NULL," & _
        "[cod_erp]          [nvarchar] (50)  NULL " & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' id_echeance here becomes the target of both crmd_societe.id_echeance and
    ' crmd_etablissement.id_echeance.
    l_Script = "CREATE TABLE [dbo].[crmp_echeance] (" & _
        "[id_echeance]   [int] NOT NULL," & _
        "[id_env]        [tinyint] NOT NULL ," & _
        "[annule]        [bit] NOT NULL," & _
        "[lib_echeance]  [nvarchar] (50)  NOT NULL," & _
        "[num_ordre]     [int] NOT NULL," & _
        "[cod_erp]       [nvarchar] (50)  NULL " & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' crmp_validite is referenced only from crmd_societe.id_validite, whose default is 0.
    l_Script = "CREATE TABLE [dbo].[crmp_validite] (" & _
        "[id_validite]      [int] NOT NULL," & _
        "[id_env]           [tinyint] NOT NULL ," & _
        "[annule]           [bit] NOT NULL," & _
        "[lib_validite]     [nvarchar] (50)  NOT NULL," & _
        "[num_ordre]        [int] NOT NULL," & _
        "[cod_erp]          [nvarchar] (50)  NULL " & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' Profiles have no id_env. actif defaults to 0 later, so a new profile starts inactive,
    ' whereas crmp_user.actif defaults to 1.
    l_Script = "CREATE TABLE [dbo].[crmp_profil] (" & _
        "[id_profil]   [int] NOT NULL," & _
        "[lib_profil]  [nvarchar] (50)  NOT NULL," & _
        "[actif]       [bit] NOT NULL" & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' id_profil_regis is the primary key. The unique index on (id_profil, cle) added later is what
    ' stops one profile from holding the same key twice.
    l_Script = "CREATE TABLE [dbo].[crmp_profil_regis] (" & _
        "[id_profil_regis]   [int] NOT NULL," & _
        "[id_profil]         [int] NOT NULL," & _
        "[cle]               [nvarchar] (50)  NOT NULL ," & _
        "[valeur]            [nvarchar] (200)  NOT NULL " & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' crmp_profil_champ ties a profile to a field (id_table, num_champ). All of its columns are
    ' required tinyints or ints with no default.
    l_Script = "CREATE TABLE [dbo].[crmp_profil_champ] (" & _
        "[id_profil_champ]   [int] NOT NULL," & _
        "[id_profil]         [int] NOT NULL," & _
        "[id_table]          [tinyint] NOT NULL," & _
        "[num_champ]         [tinyint] NOT NULL," & _
        "[id_type_relation]  [tinyint] NOT NULL," & _
        "[habilitation]      [tinyint] NOT NULL" & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)


    ' crmd_doc_header describes a document attached to a memo (id_memo) and to a record (id_table,
    ' id_cle_table). taille_ori is an int, so sizes above 2147483647 do not fit. nom_fichier
    ' allows 250 characters.
    l_Script = "CREATE TABLE [dbo].[crmd_doc_header] (" & _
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
    _al_Script.Add(l_Script)

    ' date_creation is the only nullable column of crmd_projet. Opportunities reference id_projet
    ' with a NOT NULL column.
    l_Script = "CREATE TABLE [dbo].[crmd_projet] (" & _
        "[id_projet]         [int] NOT NULL," & _
        "[id_env]            [tinyint] NOT NULL," & _
        "[annule]            [bit] NOT NULL," & _
        "[lib_projet]        [nvarchar] (100)  NOT NULL," & _
        "[date_creation]     [datetime] NULL" & _
        ") ON [PRIMARY] "
    _al_Script.Add(l_Script)

    ' crmp_fam_opport is the last CREATE TABLE in the list. Every ALTER and CREATE INDEX that
    ' follows relies on the tables created so far.
    l_Script = "CREATE TABLE [dbo].[crmp_fam_opport] (" & _
        "[id_fam_opport]     [int] NOT NULL," & _
        "[id_env]            [tinyint] NOT NULL," & _
        "[annule]            [bit] NOT NULL," & _
        "[lib_fam_opport]    [nvarchar] (50)  NOT NULL," & _
        "[num_ordre]         [int] NOT NULL" & _
        ") ON [PRIMARY] "
    ' Primary keys start here. Each key column was declared NOT NULL above, which SQL Server
    ' requires for a PRIMARY KEY, and each CLUSTERED key sets the physical row order of its table.
    _al_Script.Add(l_Script)

    ' --- Table: crmd_action
    l_Script = "ALTER TABLE [dbo].[crmd_action] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_action] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_action]" & _
                      "	)  ON [PRIMARY]  "
    ' WITH NOCHECK affects only FOREIGN KEY and CHECK constraints, so SQL Server still validates
    ' existing rows for these primary keys. The tables are freshly created and empty, so there is
    ' nothing to validate.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_contact
    l_Script = "ALTER TABLE [dbo].[crmd_contact] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_contact] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_contact]" & _
                      "	)  ON [PRIMARY]  "
    ' This key must exist before the foreign keys from crmd_action, crmd_opport_conc and
    ' crmd_opport_part, which reference id_contact.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_etablissement
    l_Script = "ALTER TABLE [dbo].[crmd_etablissement] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_etablissement] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_etablissement]" & _
                      "	)  ON [PRIMARY]  "
    ' crmd_etablissement's key is referenced by crmd_action and crmd_contact.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_filiale
    l_Script = "ALTER TABLE [dbo].[crmd_filiale] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_filiale] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_filiale]" & _
                      "	)  ON [PRIMARY]  "
    ' crmd_filiale's own key, id_filiale, is separate from the two company ids it links, so the
    ' same pair of companies may appear in more than one row.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_groupe
    l_Script = "ALTER TABLE [dbo].[crmd_groupe] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_groupe] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_groupe]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_memo
    l_Script = "ALTER TABLE [dbo].[crmd_memo] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_memo] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_memo]" & _
                      "	)  ON [PRIMARY]  "
    ' The key on id_memo is what lets crmd_doc_header reference memos later.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_meta_data
    l_Script = "ALTER TABLE [dbo].[crmd_meta_data] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_meta_data] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_meta_data]" & _
                      "	)  ON [PRIMARY]  "
    ' The primary key is the surrogate id_meta_data. The uniqueness of the record pair comes from
    ' the separate unique index added later.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_conc
    l_Script = "ALTER TABLE [dbo].[crmd_opport_conc] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_opport_conc] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_opport_conc]" & _
                      "	)  ON [PRIMARY]  "
    ' This constraint is queued under the name PK_crmp_opport_conc, even though the table is
    ' crmd_opport_conc.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_etape
    l_Script = "ALTER TABLE [dbo].[crmd_opport_etape] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_opport_etape] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_opport_etape]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_info
    l_Script = "ALTER TABLE [dbo].[crmd_opport_info] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_opportunite] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	)  ON [PRIMARY]  "
    ' This constraint is queued under the name PK_crmd_opportunite. Five detail tables reference
    ' this key through id_opport.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_part
    l_Script = "ALTER TABLE [dbo].[crmd_opport_part] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_opport_part] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_opport_part]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_prod
    l_Script = "ALTER TABLE [dbo].[crmd_opport_prod] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_opport_prod] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_opport_prod]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_societe
    l_Script = "ALTER TABLE [dbo].[crmd_societe] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmd_societe] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	)  ON [PRIMARY]  "
    ' crmd_societe's key is the target of the foreign keys from crmd_action, crmd_contact,
    ' crmd_etablissement, crmd_opport_conc, crmd_opport_part and both columns of crmd_filiale.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_ambiance
    l_Script = "ALTER TABLE [dbo].[crmp_ambiance] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_ambiance] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_ambiance]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie
    l_Script = "ALTER TABLE [dbo].[crmp_categorie] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_categorie] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_categorie]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie_mem
    l_Script = "ALTER TABLE [dbo].[crmp_categorie_mem] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_categorie_mem] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_categorie_memo]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_civilite
    l_Script = "ALTER TABLE [dbo].[crmp_civilite] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_civilite] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_civilite]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commercial
    l_Script = "ALTER TABLE [dbo].[crmp_commercial] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_commercial] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_commercial]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_departem_fr
    l_Script = "ALTER TABLE [dbo].[crmp_departem_fr] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_departement_fr] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[code_departement]" & _
                      "	)  ON [PRIMARY]  "
    ' The key is the nvarchar(10) code_departement, named PK_crmp_departement_fr. Foreign keys
    ' from crmd_societe, crmd_etablissement and crmp_lnk_depart_fr compare strings, so '01' and
    ' '1' are different departments.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_dern_etat
    l_Script = "ALTER TABLE [dbo].[crmp_dern_etat] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_dern_etat] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_dern_etat]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_equipecom
    l_Script = "ALTER TABLE [dbo].[crmp_equipecom] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_groupecom] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_equipecom]" & _
                      "	)  ON [PRIMARY]  "
    ' This constraint is queued under the name PK_crmp_groupecom, although the table is
    ' crmp_equipecom.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_etape_vente
    l_Script = "ALTER TABLE [dbo].[crmp_etape_vente] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_etape_vente] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_etape_vente]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_forme_juridi
    l_Script = "ALTER TABLE [dbo].[crmp_forme_juridi] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_forme_juridi] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_forme_juridique]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_lnk_depart_fr
    l_Script = "ALTER TABLE [dbo].[crmp_lnk_depart_fr] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_lnk_depart_fr] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_lnk_depart_fr]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_champ
    l_Script = "ALTER TABLE [dbo].[crmp_meta_champ] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_meta_champ] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_meta_champ]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_list
    l_Script = "ALTER TABLE [dbo].[crmp_meta_list] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_meta_list] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_meta_list]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_list_elt
    l_Script = "ALTER TABLE [dbo].[crmp_meta_list_elt] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_meta_list_elt] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_meta_list_elt]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_motif_cloture
    l_Script = "ALTER TABLE [dbo].[crmp_motif_cloture] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_motif_cloture] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_motif_cloture]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_naf
    l_Script = "ALTER TABLE [dbo].[crmp_naf] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_naf] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_naf]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_naf_division
    l_Script = "ALTER TABLE [dbo].[crmp_naf_division] WITH NOCHECK ADD " & _
   "	CONSTRAINT [PK_crmp_naf_division] PRIMARY KEY CLUSTERED " & _
   "	(" & _
   "		[cod_naf_division]" & _
   "	) ON [PRIMARY] "
    ' crmp_naf_division is keyed by the string cod_naf_division. This statement uses single
    ' spaces, unlike its neighbours, which changes nothing for SQL Server.
    _al_Script.Add(l_Script)

    ' --- Table: crmp_nationalite
    l_Script = "ALTER TABLE [dbo].[crmp_nationalite] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_nationalite] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_nationalite]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_concur
    l_Script = "ALTER TABLE [dbo].[crmp_niv_concur] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_niv_concur] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_niv_concur]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_interet
    l_Script = "ALTER TABLE [dbo].[crmp_niv_interet] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_niv_interet] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_niv_interet]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_origine
    l_Script = "ALTER TABLE [dbo].[crmp_origine] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_origine] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_origine]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_pays
    l_Script = "ALTER TABLE [dbo].[crmp_pays] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_pays] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[cod_pays]" & _
                      "	)  ON [PRIMARY]  "
    ' crmp_pays is keyed by the three-character cod_pays. The 'FR' defaults elsewhere depend on
    ' this key holding a row 'FR'.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_produit_serv
    l_Script = "ALTER TABLE [dbo].[crmp_produit_serv] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_produit_serv] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_produit_serv]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_region_fr
    l_Script = "ALTER TABLE [dbo].[crmp_region_fr] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_region_fr] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[code_region]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_det
    l_Script = "ALTER TABLE [dbo].[crmp_scenario_det] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_scenario_detail] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_scenario_detail]" & _
                      "	)  ON [PRIMARY]  "
    ' This constraint is queued under the name PK_crmp_scenario_detail, while the table is
    ' crmp_scenario_det.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_vent
    l_Script = "ALTER TABLE [dbo].[crmp_scenario_vent] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_scenario_vent] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_scenario_vente]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_score
    l_Script = "ALTER TABLE [dbo].[crmp_score] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_score] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_score]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_activite
    l_Script = "ALTER TABLE [dbo].[crmp_sect_activite] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_sect_activite] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_sect_activite]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_geo
    l_Script = "ALTER TABLE [dbo].[crmp_sect_geo] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_sect_geo] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_sect_geo]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_service
    l_Script = "ALTER TABLE [dbo].[crmp_service] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_service] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_service]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_suivi_affaire
    l_Script = "ALTER TABLE [dbo].[crmp_suivi_affaire] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_suivi_affaire] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_suivi_affaire]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_titre
    l_Script = "ALTER TABLE [dbo].[crmp_titre] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_titre] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_titre]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_action
    l_Script = "ALTER TABLE [dbo].[crmp_type_action] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_type_action] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_type_action]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_etablis
    l_Script = "ALTER TABLE [dbo].[crmp_type_etablis] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_type_etablis] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_type_etablis]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_user
    l_Script = "ALTER TABLE [dbo].[crmp_user] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmp_user] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_user]" & _
                      "	)  ON [PRIMARY]  "
    ' The key id_user is a smallint. Every user reference in crmd_action, crmd_memo,
    ' crmd_doc_header and the crmc_ tables uses smallint to match it.
    _al_Script.Add(l_Script)
    ' --- Table: crms_modif
    l_Script = "ALTER TABLE [dbo].[crms_modif] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crms_modif] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_modif]" & _
                      "	)  ON [PRIMARY]  "
    ' id_modif is a bigint key, which allows far more modifications than the int keys used
    ' elsewhere.
    _al_Script.Add(l_Script)
    ' --- Table: crms_reference_erp
    l_Script = "ALTER TABLE [dbo].[crms_reference_erp] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crms_reference_erp] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_table]," & _
                      "		[id_cle_table]," & _
                      "		[id_colonne]" & _
                      "	)  ON [PRIMARY]  "
    ' Composite key (id_table, id_cle_table, id_colonne). For example, id_table 5, record 120,
    ' column 3 can appear only once, and a second insert of that triple fails.
    _al_Script.Add(l_Script)
    ' --- Table: crms_registre
    l_Script = "ALTER TABLE [dbo].[crms_registre] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crms_registre] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[cle]" & _
                      "	)  ON [PRIMARY]  "
    ' The key on cle alone means a setting name exists once for the whole database, unlike
    ' crmx_base_registre, which repeats keys per base.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_base
    l_Script = "ALTER TABLE [dbo].[crmx_base] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_base] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_base]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmx_base_registre
    l_Script = "ALTER TABLE [dbo].[crmx_base_registre] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_base_registre] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_base]," & _
                      "		[cle]" & _
                      "	)  ON [PRIMARY]  "
    ' The composite key (id_base, cle) lets base 1 and base 2 each hold their own value for the
    ' same key.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_lock
    l_Script = "ALTER TABLE [dbo].[crmx_lock] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_lock] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[type_lock]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmx_modif_histo
    l_Script = "ALTER TABLE [dbo].[crmx_modif_histo] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_modif_histo] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_modif_histo]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)
    ' --- Table: crmx_reference
    l_Script = "ALTER TABLE [dbo].[crmx_reference] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_reference] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_table]," & _
                      "		[id_cle_table]," & _
                      "		[id_colonne]" & _
                      "	)  ON [PRIMARY]  "
    ' crmx_reference has the same composite key as crms_reference_erp. The index on (id_table,
    ' id_session) added later covers lookups by session.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_session
    l_Script = "ALTER TABLE [dbo].[crmx_session] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_session] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[id_session]" & _
                      "	)  ON [PRIMARY]  "
    ' The key id_session is the target of crmx_modif_histo, crmx_reference and crmx_traitement.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_traitement
    l_Script = "ALTER TABLE [dbo].[crmx_traitement] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crmx_traitement] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[code_traitement]" & _
                      "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    ' crmp_relation's key is added here, after crmx_traitement. It must precede the separate
    ' crmd_filiale foreign key to crmp_relation that is queued near the end.
    l_Script = "ALTER TABLE [dbo].[crmp_relation] WITH NOCHECK ADD " & _
                        "	CONSTRAINT [PK_crmp_relation] PRIMARY KEY  CLUSTERED " & _
                        "	(    " & _
                        "[id_relation] " & _
                        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    ' --- Table: crms_registre_text
    l_Script = "ALTER TABLE [dbo].[crms_registre_text] WITH NOCHECK ADD " & _
                      "	CONSTRAINT [PK_crms_registre_text] PRIMARY KEY  CLUSTERED " & _
                      "	(" & _
                      "		[cle]" & _
                      "	)  ON [PRIMARY]  "
    ' This key makes cle unique in crms_registre_text independently of crms_registre, so the same
    ' name may exist in both tables.
    _al_Script.Add(l_Script)

    ' Keys for the tables created last follow. Each comes before the FOREIGN KEY statements that
    ' target it.
    l_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_mode_reglem] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_mode_reglem]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_echeance] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_echeance] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_echeance]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_validite] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_validite] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_validite]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_profil] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_profil] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_profil]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    ' This key covers only the surrogate id_profil_regis. Duplicate (id_profil, cle) pairs are
    ' stopped by the unique index queued later.
    l_Script = "ALTER TABLE [dbo].[crmp_profil_regis] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_profil_regis] PRIMARY KEY  CLUSTERED " & _
        "	([id_profil_regis]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_profil_champ] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_profil_champ] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_profil_champ]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    ' crmd_doc_header is keyed by id_doc. No other table in this list references it.
    l_Script = "ALTER TABLE [dbo].[crmd_doc_header] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmd_doc_header] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_doc]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmd_projet] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmd_projet] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_projet]" & _
        "	)  ON [PRIMARY]  "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_fam_opport] WITH NOCHECK ADD " & _
        "	CONSTRAINT [PK_crmp_fam_opport] PRIMARY KEY  CLUSTERED " & _
        "	(" & _
        "		[id_fam_opport]" & _
        "	)  ON [PRIMARY]  "
    ' crmp_fam_opport's key must exist before crmd_opport_info's foreign key on id_fam_opport,
    ' which is queued later.
    _al_Script.Add(l_Script)


    '-----------------------------------
    ' definition des valeurs par défaut
    '-----------------------------------
    ' --- Table: crmd_action
    l_Script = "ALTER TABLE [dbo].[crmd_action] ADD " & _
                      "	CONSTRAINT [DF_crmd_activite_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_action_id_type_action] DEFAULT (1) FOR [id_famille_action]," & _
                      "	CONSTRAINT [DF_crmd_action_cloture] DEFAULT (0) FOR [id_etat_action]," & _
                      "	CONSTRAINT [DF_crmd_action_recu] DEFAULT (0) FOR [recu]," & _
                      "	CONSTRAINT [DF_crmd_action_priorite] DEFAULT (0) FOR [id_priorite] "
    ' A DEFAULT applies only when an INSERT omits the column or writes DEFAULT, and an explicit
    ' NULL still fails on NOT NULL columns. Here id_famille_action defaults to 1 and
    ' id_etat_action and id_priorite to 0, under constraint names that do not match their columns
    ' (for example DF_crmd_action_id_type_action).
    _al_Script.Add(l_Script)
    ' --- Table: crmd_contact
    l_Script = "ALTER TABLE [dbo].[crmd_contact] ADD " & _
                      "	CONSTRAINT [DF_crmd_contact_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_contact_principal] DEFAULT (0) FOR [principal]," & _
                      "	CONSTRAINT [DF_crmd_contact_principal_etablis] DEFAULT (0) FOR [principal_etablis]," & _
                      "	CONSTRAINT [DF_crmd_contact_decideur] DEFAULT (0) FOR [decideur]," & _
                      "	CONSTRAINT [DF_crmd_contact_signataire] DEFAULT (0) FOR [signataire] "
    ' With these defaults, the four flags and annule can be left out of a contact insert.
    ' id_civilite, id_titre, id_service and id_nationalite still have to be given.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_etablissement
    l_Script = "ALTER TABLE [dbo].[crmd_etablissement] ADD " & _
                      "	CONSTRAINT [DF_crmd_etablissement_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_etablissement_code_departem_fr] DEFAULT (0) FOR [code_departem_fr]," & _
                      "	CONSTRAINT [DF_crmd_etablissement_code_region_fr] DEFAULT (0) FOR [code_region_fr]," & _
                      "	CONSTRAINT [DF_crmd_etablissement_cod_pays] DEFAULT ('FR') FOR [cod_pays]," & _
                      "	CONSTRAINT [DF_crmd_etablissement_id_mode_reglem] DEFAULT(0) FOR [id_mode_reglem]," & _
                      "	CONSTRAINT [DF_crmd_etablissement_id_echeance] DEFAULT(0) FOR [id_echeance] "
    ' code_departem_fr and code_region_fr are nvarchar, so the default 0 is stored as the string
    ' '0'. Because both columns are bound to their French tables, an insert that omits them needs
    ' crmp_departem_fr and crmp_region_fr to hold code '0'. Otherwise the foreign key rejects the
    ' row.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_filiale
    l_Script = "ALTER TABLE [dbo].[crmd_filiale] ADD " & _
                      "	CONSTRAINT [DF_crmd_filiale_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_groupe
    l_Script = "ALTER TABLE [dbo].[crmd_groupe] ADD " & _
                      "	CONSTRAINT [DF_crmd_groupe_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_memo
    l_Script = "ALTER TABLE [dbo].[crmd_memo] ADD " & _
                      "	CONSTRAINT [DF_crmd_memo_id_categorie_memo] DEFAULT (0) FOR [id_categorie_memo]," & _
                      "	CONSTRAINT [DF_crmd_memo_code_couleur] DEFAULT ((-1)) FOR [code_couleur] "
    ' crmd_memo gets no default for annule, so memo inserts must supply it. id_categorie_memo
    ' defaults to 0 and is later bound to crmp_categorie_mem, which then needs a key-0 row.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_conc
    l_Script = "ALTER TABLE [dbo].[crmd_opport_conc] ADD " & _
                      "	CONSTRAINT [DF_crmd_opport_conc_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_etape
    l_Script = "ALTER TABLE [dbo].[crmd_opport_etape] ADD " & _
                      "	CONSTRAINT [DF_crmd_opport_etape_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_info
    l_Script = "ALTER TABLE [dbo].[crmd_opport_info] ADD " & _
                      "	CONSTRAINT [DF_crmd_opport_info_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_opport_info_id_etat_opport] DEFAULT (1) FOR [id_etat_opport]," & _
                      "	CONSTRAINT [DF_crmd_opport_info_id_priorite] DEFAULT (1) FOR [id_priorite] "
    ' id_etat_opport and id_priorite default to 1 here, while crmd_action's id_priorite defaults
    ' to 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_part
    l_Script = "ALTER TABLE [dbo].[crmd_opport_part] ADD " & _
                      "	CONSTRAINT [DF_crmd_opport_part_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_prod
    l_Script = "ALTER TABLE [dbo].[crmd_opport_prod] ADD " & _
                      "	CONSTRAINT [DF_crmd_opport_prod_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_opport_prod_ordre_interet] DEFAULT (1) FOR [ordre_interet] "
    ' ordre_interet defaults to 1, so a product added without an order is first in interest.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_societe
    l_Script = "ALTER TABLE [dbo].[crmd_societe] ADD " & _
                      "	CONSTRAINT [DF_crmd_societe_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_societe_code_depart_fr] DEFAULT (0) FOR [code_departem_fr]," & _
                      "	CONSTRAINT [DF_crmd_societe_code_region_fr] DEFAULT (0) FOR [code_region_fr]," & _
                      "	CONSTRAINT [DF_crmd_societe_cod_pays] DEFAULT ('FR') FOR [cod_pays]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_sect_activite_2] DEFAULT (0) FOR [id_sect_activite_2]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_sect_activite_3] DEFAULT (0) FOR [id_sect_activite_3]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_commercial_2] DEFAULT (0) FOR [id_commercial_2]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_commercial_3] DEFAULT (0) FOR [id_commercial_3]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_mode_reglem] DEFAULT(0) FOR [id_mode_reglem]," & _
                      "	CONSTRAINT [DF_crmd_societe_id_echeance] DEFAULT(0) FOR [id_echeance]," & _
                   "	CONSTRAINT [DF_crmd_societe_id_validite] DEFAULT(0) FOR [id_validite] "
    ' Eleven defaults. Six of them are 0 on foreign-key columns (sect_activite_2/3,
    ' commercial_2/3, mode_reglem, echeance), plus id_validite, also 0. 'FR' goes to cod_pays and
    ' the string '0' to both French code columns. Each such parameter table needs the matching row
    ' for inserts that omit the column.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_ambiance
    l_Script = "ALTER TABLE [dbo].[crmp_ambiance] ADD " & _
                      "	CONSTRAINT [DF_crmp_ambiance_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_ambiance_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie
    l_Script = "ALTER TABLE [dbo].[crmp_categorie] ADD " & _
                      "	CONSTRAINT [DF_crmd_categorie_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_categorie_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie_mem
    l_Script = "ALTER TABLE [dbo].[crmp_categorie_mem] ADD " & _
                      "	CONSTRAINT [DF_crmp_categorie_mem_code_couleur] DEFAULT ((-1)) FOR [code_couleur] "
    ' Only code_couleur gets a default, -1. annule and num_ordre of crmp_categorie_mem must be
    ' supplied.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_civilite
    l_Script = "ALTER TABLE [dbo].[crmp_civilite] ADD " & _
                      "	CONSTRAINT [DF_crmd_civilite_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_civilite_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commercial
    l_Script = "ALTER TABLE [dbo].[crmp_commercial] ADD " & _
                      "	CONSTRAINT [DF_crmd_commercial_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_commercial_num_ordre] DEFAULT (1) FOR [num_ordre]," & _
                      "	CONSTRAINT [DF_crmp_commercial_id_equipecom] DEFAULT (0) FOR [id_equipecom] "
    ' id_equipecom defaults to 0 and is bound to crmp_equipecom later, so that table needs a team
    ' with key 0 for salespeople added without a team.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commune_fr
    l_Script = "ALTER TABLE [dbo].[crmp_commune_fr] ADD " & _
                      "	CONSTRAINT [PK_crmp_commune_fr] PRIMARY KEY  NONCLUSTERED " & _
                      "	(" & _
                      "		[id_commune_fr]" & _
                      "	)  ON [PRIMARY]  "
    ' This is the primary key of crmp_commune_fr, placed among the defaults and declared
    ' NONCLUSTERED. The clustered index on code_postal created below is possible only because this
    ' key is not clustered.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_departem_fr
    l_Script = "ALTER TABLE [dbo].[crmp_departem_fr] ADD " & _
                      "	CONSTRAINT [DF_crmp_departem_fr_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_departem_fr_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_dern_etat
    l_Script = "ALTER TABLE [dbo].[crmp_dern_etat] ADD " & _
                      "	CONSTRAINT [DF_crmd_dern_etat_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_dern_etat_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_env
    l_Script = "ALTER TABLE [dbo].[crmp_env] ADD " & _
                      "	CONSTRAINT [DF_crmp_env_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_env_num_ordre] DEFAULT (1) FOR [num_ordre]," & _
                      "	CONSTRAINT [PK_crmp_env] PRIMARY KEY  NONCLUSTERED " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	)  ON [PRIMARY]  "
    ' Two defaults and the primary key of crmp_env are added in one statement, separated by
    ' commas. The key is NONCLUSTERED and is in place before any FOREIGN KEY to crmp_env.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_equipecom
    l_Script = "ALTER TABLE [dbo].[crmp_equipecom] ADD " & _
                      "	CONSTRAINT [DF_crmp_groupecom_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_equipecom_id_equipecom_rat] DEFAULT ((-1)) FOR [id_equipecom_rat] "
    ' The constraint on annule is named DF_crmp_groupecom_annule. id_equipecom_rat defaults to -1.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_etape_vente
    l_Script = "ALTER TABLE [dbo].[crmp_etape_vente] ADD " & _
                      "	CONSTRAINT [DF_crmp_etape_vente_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_etape_vente_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_forme_juridi
    l_Script = "ALTER TABLE [dbo].[crmp_forme_juridi] ADD " & _
                      "	CONSTRAINT [DF_crmd_forme_juridique_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_forme_juridique_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_champ
    l_Script = "ALTER TABLE [dbo].[crmp_meta_champ] ADD " & _
                      "	CONSTRAINT [DF_crmp_meta_champ_actif] DEFAULT (0) FOR [actif]," & _
                      "	CONSTRAINT [DF_crmp_meta_champ_nb_decimale] DEFAULT (0) FOR [nb_decimale] "
    ' A new field definition starts with actif = 0 and nb_decimale = 0 unless the insert sets
    ' them.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_motif_cloture
    l_Script = "ALTER TABLE [dbo].[crmp_motif_cloture] ADD " & _
                      "	CONSTRAINT [DF_crmp_motif_cloture_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_motif_cloture_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_nationalite
    l_Script = "ALTER TABLE [dbo].[crmp_nationalite] ADD " & _
                      "	CONSTRAINT [DF_crmp_nationalite_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_nationalite_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_concur
    l_Script = "ALTER TABLE [dbo].[crmp_niv_concur] ADD " & _
                      "	CONSTRAINT [DF_crmp_niv_concur_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_niv_concur_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_niv_interet
    l_Script = "ALTER TABLE [dbo].[crmp_niv_interet] ADD " & _
                      "	CONSTRAINT [DF_crmp_niv_interet_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_niv_interet_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_origine
    l_Script = "ALTER TABLE [dbo].[crmp_origine] ADD " & _
                      "	CONSTRAINT [DF_crmd_origine_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_origine_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_pays
    l_Script = "ALTER TABLE [dbo].[crmp_pays] ADD " & _
                      "	CONSTRAINT [DF_crmp_pays_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_pays_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_produit_serv
    l_Script = "ALTER TABLE [dbo].[crmp_produit_serv] ADD " & _
                      "	CONSTRAINT [DF_crmd_produit_serv_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_produit_serv_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_region_fr
    l_Script = "ALTER TABLE [dbo].[crmp_region_fr] ADD " & _
                      "	CONSTRAINT [DF_crmp_region_fr_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_region_fr_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_vent
    l_Script = "ALTER TABLE [dbo].[crmp_scenario_vent] ADD " & _
                      "	CONSTRAINT [DF_crmp_scenario_vent_id_env] DEFAULT (0) FOR [id_env]," & _
                      "	CONSTRAINT [DF_crmp_scenario_vent_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_scenario_vent_num_ordre] DEFAULT (1) FOR [num_ordre] "
    ' id_env defaults to 0, which with the later FK_crmp_scenario_vent_crmp_env requires a
    ' crmp_env row 0 for inserts that omit it.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_score
    l_Script = "ALTER TABLE [dbo].[crmp_score] ADD " & _
                      "	CONSTRAINT [DF_crmp_score_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_score_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_activite
    l_Script = "ALTER TABLE [dbo].[crmp_sect_activite] ADD " & _
                      "	CONSTRAINT [DF_crmd_sect_activite_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_sect_activite_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_geo
    l_Script = "ALTER TABLE [dbo].[crmp_sect_geo] ADD " & _
                      "	CONSTRAINT [DF_crmd_sect_geo_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_sect_geo_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_service
    l_Script = "ALTER TABLE [dbo].[crmp_service] ADD " & _
                      "	CONSTRAINT [DF_crmd_service_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_service_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_suivi_affaire
    l_Script = "ALTER TABLE [dbo].[crmp_suivi_affaire] ADD " & _
                      "	CONSTRAINT [DF_crmd_suivi_affaire_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_suivi_affaire_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_titre
    l_Script = "ALTER TABLE [dbo].[crmp_titre] ADD " & _
                      "	CONSTRAINT [DF_crmd_titre_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmd_titre_id_service] DEFAULT (0) FOR [id_service]," & _
                      "	CONSTRAINT [DF_crmd_titre_num_ordre] DEFAULT (1) FOR [num_ordre] "
    ' id_service defaults to 0 and is later bound to crmp_service, so titles inserted without a
    ' service need a service row 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_action
    l_Script = "ALTER TABLE [dbo].[crmp_type_action] ADD " & _
                      "	CONSTRAINT [DF_crmp_type_action_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_type_action_etat] DEFAULT (0) FOR [id_etat_action]," & _
                      "	CONSTRAINT [DF_crmp_type_action_recu] DEFAULT (0) FOR [recu]," & _
                      "	CONSTRAINT [DF_crmp_fam_action_num_ordre] DEFAULT (1) FOR [num_ordre] "
    ' The num_ordre default is named DF_crmp_fam_action_num_ordre. id_priorite has no default
    ' here, unlike in crmd_action.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_etablis
    l_Script = "ALTER TABLE [dbo].[crmp_type_etablis] ADD " & _
                      "	CONSTRAINT [DF_crmp_type_etablis_annule] DEFAULT (0) FOR [annule]," & _
                      "	CONSTRAINT [DF_crmp_type_etablis_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)

    ' --- Table: crmp_user
    l_Script = "ALTER TABLE [dbo].[crmp_user] ADD " & _
                      "	CONSTRAINT [DF_crmp_user_roles] DEFAULT (0) FOR [roles]," & _
                      "	CONSTRAINT [DF_crmp_user_id_env] DEFAULT (0) FOR [id_env]," & _
                      "	CONSTRAINT [DF_crmp_user_id_commercial] DEFAULT (0) FOR [id_commercial]," & _
                      "	CONSTRAINT [DF_crmp_user_actif] DEFAULT (1) FOR [actif]," & _
                      "	CONSTRAINT [DF_crmp_user_id_suivi_affaire] DEFAULT (0) FOR [id_suivi_affaire]," & _
                      "	CONSTRAINT [DF_crmp_user_id_equipecom_encad] DEFAULT (0) FOR [id_equipecom_encad]," & _
                      "	CONSTRAINT [DF_crmp_user_id_profil] DEFAULT (0) FOR [id_profil] "
    ' All seven defaults are 0 except actif, which is 1. Five of the defaulted ids (env,
    ' commercial, suivi_affaire, equipecom_encad, profil) are bound by foreign keys below, so each
    ' target table needs a key-0 row.
    _al_Script.Add(l_Script)

    ' --- Table: crmx_base
    l_Script = "ALTER TABLE [dbo].[crmx_base] ADD " & _
                      "	CONSTRAINT [DF_crmx_base_actif] DEFAULT (1) FOR [actif]," & _
                      "	CONSTRAINT [DF_crmx_base_id_session_sync] DEFAULT (0) FOR [id_session_sync]," & _
                      "	CONSTRAINT [DF_crmx_base_sync_a_distance] DEFAULT (0) FOR [sync_a_distance]," & _
                      "	CONSTRAINT [DF_crmx_base_type_client] DEFAULT (N'standard') FOR [type_client]," & _
                      "	CONSTRAINT [DF_crmx_base_type_base] DEFAULT (N'sql') FOR [type_moteur] "
    ' The text defaults are N'standard' (8 characters) and N'sql' (3). Both fit the nvarchar(10)
    ' columns type_client and type_moteur. The type_moteur default is named
    ' DF_crmx_base_type_base.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_session
    l_Script = "ALTER TABLE [dbo].[crmx_session] ADD " & _
                      "	CONSTRAINT [DF_crmx_session_session_terminee] DEFAULT (0) FOR [session_terminee]," & _
                      "	CONSTRAINT [DF_crmx_session_nb_modifs_in] DEFAULT (0) FOR [nb_modifs_in]," & _
                      "	CONSTRAINT [DF_crmx_session_nb_modifs_out] DEFAULT (0) FOR [nb_modifs_out]," & _
                      "	CONSTRAINT [DF_crmx_session_message] DEFAULT (N'RAS') FOR [message]," & _
                      "	CONSTRAINT [DF_crmx_session_nb_erreurs] DEFAULT (0) FOR [nb_erreurs]," & _
                      "	CONSTRAINT [DF_crmx_session_message_erreur] DEFAULT (N'-') FOR [message_erreur] "
    ' These defaults let an insert name only id_session, id_base, type_session and date_debut. For
    ' example, a row inserted at date_debut with those four values starts with session_terminee 0,
    ' both counters 0, message 'RAS' and message_erreur '-'.
    _al_Script.Add(l_Script)

    ' crmp_relation gets a default only for annule, so num_icone and num_ordre must be given.
    l_Script = "ALTER TABLE [dbo].[crmp_relation] ADD  " & _
                        "CONSTRAINT [DF_crmp_relation_annule] DEFAULT (0) FOR [annule] "
    _al_Script.Add(l_Script)

    ' The table name is not schema-qualified here, so SQL Server resolves crmd_filiale against the
    ' executing user's default schema. It reaches the dbo table only when that schema is dbo.
    l_Script = "ALTER TABLE crmd_filiale ADD    " & _
                            "CONSTRAINT [DF_crmd_filiale_id_relation] DEFAULT (0) FOR [id_relation] "
    _al_Script.Add(l_Script)

    ' annule 0 and num_ordre 1 are the same pair of defaults used by most older parameter tables.
    l_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] ADD " & _
            "	CONSTRAINT [DF_crmp_mode_reglem_annule] DEFAULT (0) FOR [annule]," & _
            "	CONSTRAINT [DF_crmp_mode_reglem_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_echeance] ADD " & _
            "	CONSTRAINT [DF_crmp_echeance_annule] DEFAULT (0) FOR [annule]," & _
            "	CONSTRAINT [DF_crmp_echeance_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_validite] ADD " & _
            "	CONSTRAINT [DF_crmp_validite_annule] DEFAULT (0) FOR [annule]," & _
            "	CONSTRAINT [DF_crmp_validite_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)

    ' actif defaults to 0, so a profile created without it starts inactive.
    l_Script = "ALTER TABLE [dbo].[crmp_profil] ADD " & _
            "	CONSTRAINT [DF_crmp_profil_actif] DEFAULT (0) FOR [actif] "
    _al_Script.Add(l_Script)

    ' This is the last default. The index phase follows it.
    l_Script = "ALTER TABLE [dbo].[crmp_fam_opport] ADD " & _
            "	CONSTRAINT [DF_crmp_fam_opport_annule] DEFAULT (0) FOR [annule]," & _
            "	CONSTRAINT [DF_crmp_fam_opport_num_ordre] DEFAULT (1) FOR [num_ordre] "
    _al_Script.Add(l_Script)

    '-------------
    ' Exemple d'index
    '-------------

    l_Script = " CREATE  CLUSTERED  INDEX [IX_crmp_commune_fr_1] ON [dbo].[crmp_commune_fr]([code_postal]) ON [PRIMARY]"
    ' A clustered index stores rows of crmp_commune_fr in code_postal order. It is not UNIQUE, so
    ' several towns may share one postal code.
    _al_Script.Add(l_Script)


    ' A plain nonclustered index on ville serves lookups by town name. soundex_ville is not
    ' indexed.
    l_Script = " CREATE  INDEX [IX_crmp_commune_fr_2] ON [dbo].[crmp_commune_fr]([ville]) ON [PRIMARY]"
    _al_Script.Add(l_Script)

    ' Unique on (id_table, id_cle_table). For example, inserting metadata for id_table 3 and
    ' record 42 a second time fails, so callers must update the existing row instead.
    l_Script = " CREATE  UNIQUE  INDEX [IX_crmd_meta_data] ON [dbo].[crmd_meta_data]([id_table], [id_cle_table]) ON [PRIMARY]"
    _al_Script.Add(l_Script)


    ' The leading column code_postal_debut lets SQL Server seek on the start of a range. A search
    ' on code_postal_fin alone cannot seek through this index.
    l_Script = " CREATE  INDEX [IX_crmp_departem_fr_1] ON [dbo].[crmp_departem_fr]([code_postal_debut], [code_postal_fin]) ON [PRIMARY]"
    _al_Script.Add(l_Script)

    ' SQL Server does not index foreign-key columns by itself, so each side of crmp_lnk_depart_fr
    ' gets its own index here.
    l_Script = " CREATE  INDEX [IX_crmp_lnk_depart_fr_a] ON [dbo].[crmp_lnk_depart_fr]([code_departement_a]) ON [PRIMARY]"
    _al_Script.Add(l_Script)

    ' The second index covers lookups that start from code_departement_b.
    l_Script = " CREATE  INDEX [IX_crmp_lnk_depart_fr_b] ON [dbo].[crmp_lnk_depart_fr]([code_departement_b]) ON [PRIMARY]"
    _al_Script.Add(l_Script)

    ' The primary key of crmx_reference starts with id_table but then uses id_cle_table. This
    ' index supports finding the rows of one table within a given session.
    l_Script = " CREATE  INDEX [IX_crmx_reference_1] ON [dbo].[crmx_reference]([id_table], [id_session]) ON [PRIMARY]"
    _al_Script.Add(l_Script)

    ' Unique on (id_profil, cle). For example, profile 2 can hold key 'X' once, and a second
    ' insert of (2, 'X') fails, because the primary key covers only id_profil_regis.
    l_Script = " CREATE  UNIQUE  INDEX [IX_crmp_profil_regis] ON [dbo].[crmp_profil_regis]([id_profil], [cle]) ON [PRIMARY]"
    _al_Script.Add(l_Script)


    '-------------
    ' Exemple de clés étrangères
    '-------------

    '------------- Exemple de clés étrangères
    ' --- Table: crmc_favoris
    l_Script = "ALTER TABLE [dbo].[crmc_favoris] ADD " & _
                      "	CONSTRAINT [FK_favoris_user] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	) "
    ' A bookmark must name an existing crmp_user. Deleting that user fails while the bookmark
    ' remains.
    _al_Script.Add(l_Script)
    ' --- Table: crmc_recents
    l_Script = "ALTER TABLE [dbo].[crmc_recents] ADD " & _
                      "	CONSTRAINT [FK_recents_user] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	) "
    ' crmc_recents gets the same user binding as crmc_favoris, under the constraint name
    ' FK_recents_user.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_action
    l_Script = "ALTER TABLE [dbo].[crmd_action] ADD " & _
                      "	CONSTRAINT [FK_crmd_action_crmd_contact] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_contact]" & _
                      "	) REFERENCES [dbo].[crmd_contact] (" & _
                      "		[id_contact]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmd_etablissement] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_etablissement]" & _
                      "	) REFERENCES [dbo].[crmd_etablissement] (" & _
                      "		[id_etablissement]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmd_opport_info] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	) REFERENCES [dbo].[crmd_opport_info] (" & _
                      "		[id_opport]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmd_societe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmp_type_action] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_type_action]" & _
                      "	) REFERENCES [dbo].[crmp_type_action] (" & _
                      "		[id_type_action]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmp_user_1] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user_creation]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmp_user_2] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user_action]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_action_crmp_user_3] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user_cloture]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	) "
    ' Eight constraints are added in one statement. Three point to crmp_user from different
    ' columns, so each needs its own name (_1, _2, _3). NULLs in id_opport and the user columns
    ' pass unchecked.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_contact
    l_Script = "ALTER TABLE [dbo].[crmd_contact] ADD " & _
                      "	CONSTRAINT [FK_crmd_contact_crmd_etablissement] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_etablissement]" & _
                      "	) REFERENCES [dbo].[crmd_etablissement] (" & _
                      "		[id_etablissement]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmd_societe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmp_civilite] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_civilite]" & _
                      "	) REFERENCES [dbo].[crmp_civilite] (" & _
                      "		[id_civilite]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmp_nationalite] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_nationalite]" & _
                      "	) REFERENCES [dbo].[crmp_nationalite] (" & _
                      "		[id_nationalite]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmp_service] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_service]" & _
                      "	) REFERENCES [dbo].[crmp_service] (" & _
                      "		[id_service]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_contact_crmp_titre] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_titre]" & _
                      "	) REFERENCES [dbo].[crmp_titre] (" & _
                      "		[id_titre]" & _
                      "	) "
    ' Seven constraints. id_societe and id_etablissement are each checked against their own table,
    ' not against each other. A contact cannot be inserted before its company and establishment
    ' exist.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_etablissement
    l_Script = "ALTER TABLE [dbo].[crmd_etablissement] ADD " & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmd_societe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_ambiance] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_ambiance]" & _
                      "	) REFERENCES [dbo].[crmp_ambiance] (" & _
                      "		[id_ambiance]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_departem_fr] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_departem_fr]" & _
                      "	) REFERENCES [dbo].[crmp_departem_fr] (" & _
                      "		[code_departement]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_pays] FOREIGN KEY " & _
                      "	(" & _
                      "		[cod_pays]" & _
                      "	) REFERENCES [dbo].[crmp_pays] (" & _
                      "		[cod_pays]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_region_fr] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_region_fr]" & _
                      "	) REFERENCES [dbo].[crmp_region_fr] (" & _
                      "		[code_region]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_sect_geo] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_sect_geo]" & _
                      "	) REFERENCES [dbo].[crmp_sect_geo] (" & _
                      "		[id_sect_geo]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_type_etablis] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_type_etablis]" & _
                      "	) REFERENCES [dbo].[crmp_type_etablis] (" & _
                      "		[id_type_etablis]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_mode_reglem]" & _
                      "	FOREIGN KEY ( [id_mode_reglem] )" & _
                      "	REFERENCES [dbo].[crmp_mode_reglem] ( [id_mode_reglem] )," & _
                      "	CONSTRAINT [FK_crmd_etablissement_crmp_echeance]" & _
                      "	FOREIGN KEY ( [id_echeance] )" & _
                      "	REFERENCES [dbo].[crmp_echeance] ( [id_echeance] ) "
    ' Ten constraints, the last two written in compact form. Because of the defaults above, an
    ' establishment inserted with only the required columns needs crmp_pays 'FR', departement and
    ' region '0', and key 0 in crmp_mode_reglem and crmp_echeance.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_filiale
    l_Script = "ALTER TABLE [dbo].[crmd_filiale] ADD " & _
                      "	CONSTRAINT [FK_crmd_filiale_crmd_societe_1] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe_mere]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_filiale_crmd_societe_2] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe_filiale]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_filiale_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    ' Both id_societe_mere and id_societe_filiale point to crmd_societe. A company that appears on
    ' either side of a link cannot be deleted while the link exists.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_groupe
    l_Script = "ALTER TABLE [dbo].[crmd_groupe] ADD " & _
                      "	CONSTRAINT [FK_crmd_groupe_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_groupe_crmp_nationalite] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_nationalite]" & _
                      "	) REFERENCES [dbo].[crmp_nationalite] (" & _
                      "		[id_nationalite]" & _
                      "	) "
    ' crmd_groupe must exist before any crmd_societe naming it, and its nationality must exist in
    ' crmp_nationalite.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_memo
    l_Script = "ALTER TABLE [dbo].[crmd_memo] ADD " & _
                      "	CONSTRAINT [FK_crmd_memo_crmp_categorie_mem] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_categorie_memo]" & _
                      "	) REFERENCES [dbo].[crmp_categorie_mem] (" & _
                      "		[id_categorie_memo]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_memo_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_memo_crmp_user] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user_creation]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_memo_crmp_user_2] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_user_modif]" & _
                      "	) REFERENCES [dbo].[crmp_user] (" & _
                      "		[id_user]" & _
                      "	) "
    ' Two constraints bind memo users (creation, modification) to crmp_user. id_categorie_memo is
    ' bound to crmp_categorie_mem, whose key-0 row its default relies on.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_conc
    l_Script = "ALTER TABLE [dbo].[crmd_opport_conc] ADD " & _
                      "	CONSTRAINT [FK_crmd_opport_concur_crmd_contact] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_contact]" & _
                      "	) REFERENCES [dbo].[crmd_contact] (" & _
                      "		[id_contact]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_concur_crmd_opport_info] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	) REFERENCES [dbo].[crmd_opport_info] (" & _
                      "		[id_opport]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_concur_crmd_societe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_concur_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_concur_crmp_niv_concur] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_niv_concur]" & _
                      "	) REFERENCES [dbo].[crmp_niv_concur] (" & _
                      "		[id_niv_concur]" & _
                      "	) "
    ' The constraint names use the prefix FK_crmd_opport_concur, while the table is
    ' crmd_opport_conc.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_etape
    l_Script = "ALTER TABLE [dbo].[crmd_opport_etape] ADD " & _
                      "	CONSTRAINT [FK_crmd_opport_etape_crmd_opport_info] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	) REFERENCES [dbo].[crmd_opport_info] (" & _
                      "		[id_opport]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_etape_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_etape_crmp_etape_vente] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_etape_vente]" & _
                      "	) REFERENCES [dbo].[crmp_etape_vente] (" & _
                      "		[id_etape_vente]" & _
                      "	) "
    ' Each stage row needs an existing opportunity and sale step. The order of stages is not
    ' constrained here.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_info
    l_Script = "ALTER TABLE [dbo].[crmd_opport_info] ADD " & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_commercial] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_commercial]" & _
                      "	) REFERENCES [dbo].[crmp_commercial] (" & _
                      "		[id_commercial]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_etape_vente] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_etape_courante]" & _
                      "	) REFERENCES [dbo].[crmp_etape_vente] (" & _
                      "		[id_etape_vente]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_motif_cloture] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_motif_cloture]" & _
                      "	) REFERENCES [dbo].[crmp_motif_cloture] (" & _
                      "		[id_motif_cloture]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_origine] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_origine]" & _
                      "	) REFERENCES [dbo].[crmp_origine] (" & _
                      "		[id_origine]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_scenario_vent] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_scenario_vente]" & _
                      "	) REFERENCES [dbo].[crmp_scenario_vent] (" & _
                      "		[id_scenario_vente]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmd_projet]" & _
                      "	FOREIGN KEY ( [id_projet] )" & _
                      "	REFERENCES [dbo].[crmd_projet] ( [id_projet] )," & _
                      "	CONSTRAINT [FK_crmd_opport_info_crmp_fam_opport]" & _
                      "	FOREIGN KEY ( [id_fam_opport] )" & _
                      "	REFERENCES [dbo].[crmp_fam_opport] ( [id_fam_opport] ) "
    ' id_etape_courante references crmp_etape_vente(id_etape_vente) under a different column name.
    ' id_etape_courante, id_scenario_vente and id_motif_cloture are nullable, so they are checked
    ' only when set. id_projet and id_fam_opport are always checked.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_part
    l_Script = "ALTER TABLE [dbo].[crmd_opport_part] ADD " & _
                      "	CONSTRAINT [FK_crmd_opport_part_crmd_societe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_societe]" & _
                      "	) REFERENCES [dbo].[crmd_societe] (" & _
                      "		[id_societe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_part_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_parten_crmd_opport_info] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	) REFERENCES [dbo].[crmd_opport_info] (" & _
                      "		[id_opport]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_opport_parten_contact] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_contact]" & _
                      "	) REFERENCES [dbo].[crmd_contact] (" & _
                      "		[id_contact]" & _
                      "	) "
    ' The last constraint is named FK_opport_parten_contact, without the crmd_ prefix.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_opport_prod
    l_Script = "ALTER TABLE [dbo].[crmd_opport_prod] ADD " & _
                      "	CONSTRAINT [FK_crmd_opport_prod_crmd_opport_info] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_opport]" & _
                      "	) REFERENCES [dbo].[crmd_opport_info] (" & _
                      "		[id_opport]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_prod_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_prod_crmp_niv_interet] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_niv_interet]" & _
                      "	) REFERENCES [dbo].[crmp_niv_interet] (" & _
                      "		[id_niv_interet]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_opport_prod_crmp_produit_serv] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_produit_serv]" & _
                      "	) REFERENCES [dbo].[crmp_produit_serv] (" & _
                      "		[id_produit_serv]" & _
                      "	) "
    ' id_produit_serv (smallint) and id_niv_interet (tinyint) match their target key types
    ' exactly, as these foreign keys require.
    _al_Script.Add(l_Script)
    ' --- Table: crmd_societe
    l_Script = "ALTER TABLE [dbo].[crmd_societe] ADD " & _
                      "	CONSTRAINT [FK_crmd_societe_crmd_groupe] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_groupe]" & _
                      "	) REFERENCES [dbo].[crmd_groupe] (" & _
                      "		[id_groupe]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_ambiance] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_ambiance]" & _
                      "	) REFERENCES [dbo].[crmp_ambiance] (" & _
                      "		[id_ambiance]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_categorie] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_categorie]" & _
                      "	) REFERENCES [dbo].[crmp_categorie] (" & _
                      "		[id_categorie]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_commercial] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_commercial]" & _
                      "	) REFERENCES [dbo].[crmp_commercial] (" & _
                      "		[id_commercial]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_commercial_2] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_commercial_2]" & _
                      "	) REFERENCES [dbo].[crmp_commercial] (" & _
                      "		[id_commercial]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_commercial_3] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_commercial_3]" & _
                      "	) REFERENCES [dbo].[crmp_commercial] (" & _
                      "		[id_commercial]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_departem_fr] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_departem_fr]" & _
                      "	) REFERENCES [dbo].[crmp_departem_fr] (" & _
                      "		[code_departement]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_dern_etat] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_dern_etat]" & _
                      "	) REFERENCES [dbo].[crmp_dern_etat] (" & _
                      "		[id_dern_etat]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_forme_juridi] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_forme_juridique]" & _
                      "	) REFERENCES [dbo].[crmp_forme_juridi] (" & _
                      "		[id_forme_juridique]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_naf] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_naf]" & _
                      "	) REFERENCES [dbo].[crmp_naf] (" & _
                      "		[id_naf]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_origine] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_origine]" & _
                      "	) REFERENCES [dbo].[crmp_origine] (" & _
                      "		[id_origine]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_pays] FOREIGN KEY " & _
                      "	(" & _
                      "		[cod_pays]" & _
                      "	) REFERENCES [dbo].[crmp_pays] (" & _
                      "		[cod_pays]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_region_fr] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_region_fr]" & _
                      "	) REFERENCES [dbo].[crmp_region_fr] (" & _
                      "		[code_region]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_score] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_score]" & _
                      "	) REFERENCES [dbo].[crmp_score] (" & _
                      "		[id_score]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_sect_activite_1] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_sect_activite]" & _
                      "	) REFERENCES [dbo].[crmp_sect_activite] (" & _
                      "		[id_sect_activite]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_sect_activite_2] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_sect_activite_2]" & _
                      "	) REFERENCES [dbo].[crmp_sect_activite] (" & _
                      "		[id_sect_activite]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_sect_activite_3] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_sect_activite_3]" & _
                      "	) REFERENCES [dbo].[crmp_sect_activite] (" & _
                      "		[id_sect_activite]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_sect_geo] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_sect_geo]" & _
                      "	) REFERENCES [dbo].[crmp_sect_geo] (" & _
                      "		[id_sect_geo]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_suivi_affaire] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_suivi_affaire]" & _
                      "	) REFERENCES [dbo].[crmp_suivi_affaire] (" & _
                      "		[id_suivi_affaire]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_mode_reglem]" & _
                      "	FOREIGN KEY ( [id_mode_reglem] )" & _
                      "	REFERENCES [dbo].[crmp_mode_reglem] ( [id_mode_reglem] )," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_echeance]" & _
                      "	FOREIGN KEY ( [id_echeance] )" & _
                      "	REFERENCES [dbo].[crmp_echeance] ( [id_echeance] )," & _
                      "	CONSTRAINT [FK_crmd_societe_crmp_validite]" & _
                      "	FOREIGN KEY ( [id_validite] )" & _
                      "	REFERENCES [dbo].[crmp_validite] ( [id_validite] ) "
    ' 23 constraints on crmd_societe. The three commercial columns and the three sector columns
    ' each reference the same key of one parameter table, under suffixes _2/_3 and _1/_2/_3.
    ' Because many defaults are 0 or 'FR', the parameter tables need matching rows before minimal
    ' inserts succeed.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_categorie
    l_Script = "ALTER TABLE [dbo].[crmp_categorie] ADD " & _
                      "	CONSTRAINT [FK_crmp_categorie_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    ' From here on, the foreign keys belong to the parameter tables themselves. Most of them bind
    ' id_env to crmp_env.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_commercial
    l_Script = "ALTER TABLE [dbo].[crmp_commercial] ADD " & _
                      "	CONSTRAINT [FK_crmp_commercial_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_commercial_crmp_equipecom] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_equipecom]" & _
                      "	) REFERENCES [dbo].[crmp_equipecom] (" & _
                      "		[id_equipecom]" & _
                      "	) "
    ' id_equipecom defaults to 0, and this constraint makes team 0 a precondition for salespeople
    ' inserted without a team.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_departem_fr
    l_Script = "ALTER TABLE [dbo].[crmp_departem_fr] ADD " & _
                      "	CONSTRAINT [FK_crmp_departement_fr_crmp_region_fr] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_region]" & _
                      "	) REFERENCES [dbo].[crmp_region_fr] (" & _
                      "		[code_region]" & _
                      "	) "
    ' Each department must name an existing region. crmp_region_fr rows therefore have to be
    ' loaded before crmp_departem_fr rows.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_dern_etat
    l_Script = "ALTER TABLE [dbo].[crmp_dern_etat] ADD " & _
                      "	CONSTRAINT [FK_crmp_dern_etat_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_equipecom
    l_Script = "ALTER TABLE [dbo].[crmp_equipecom] ADD " & _
                      "	CONSTRAINT [FK_crmp_equipecom_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_etape_vente
    l_Script = "ALTER TABLE [dbo].[crmp_etape_vente] ADD " & _
                      "	CONSTRAINT [FK_crmp_etape_vente_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_lnk_depart_fr
    l_Script = "ALTER TABLE [dbo].[crmp_lnk_depart_fr] ADD " & _
                      "	CONSTRAINT [FK_crmp_lnk_depart_fr_crmp_departem_fr_a] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_departement_a]" & _
                      "	) REFERENCES [dbo].[crmp_departem_fr] (" & _
                      "		[code_departement]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_lnk_depart_fr_crmp_departem_fr_b] FOREIGN KEY " & _
                      "	(" & _
                      "		[code_departement_b]" & _
                      "	) REFERENCES [dbo].[crmp_departem_fr] (" & _
                      "		[code_departement]" & _
                      "	) "
    ' Both columns reference crmp_departem_fr(code_departement). A pair can name the same
    ' department twice, because nothing here compares a with b.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_champ
    l_Script = "ALTER TABLE [dbo].[crmp_meta_champ] ADD " & _
                      "	CONSTRAINT [FK_crmp_meta_champ_crmp_meta_list] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_meta_list]" & _
                      "	) REFERENCES [dbo].[crmp_meta_list] (" & _
                      "		[id_meta_list]" & _
                      "	) "
    ' Each field definition must name an existing list through id_meta_list, which is NOT NULL.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_meta_list_elt
    l_Script = "ALTER TABLE [dbo].[crmp_meta_list_elt] ADD " & _
                      "	CONSTRAINT [FK_crmp_meta_list_elt_crmp_meta_list] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_meta_list]" & _
                      "	) REFERENCES [dbo].[crmp_meta_list] (" & _
                      "		[id_meta_list]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_naf
    l_Script = "ALTER TABLE [dbo].[crmp_naf] ADD " & _
                      "	CONSTRAINT [FK_crmp_naf_crmp_naf_division] FOREIGN KEY " & _
                      "	(" & _
                      "		[cod_naf_division]" & _
                      "	) REFERENCES [dbo].[crmp_naf_division] (" & _
                      "		[cod_naf_division]" & _
                      "	) "
    ' crmp_naf_division rows must be loaded before the crmp_naf rows that name them.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_origine
    l_Script = "ALTER TABLE [dbo].[crmp_origine] ADD " & _
                      "	CONSTRAINT [FK_crmp_origine_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_produit_serv
    l_Script = "ALTER TABLE [dbo].[crmp_produit_serv] ADD " & _
                      "	CONSTRAINT [FK_crmp_produit_serv_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_det
    l_Script = "ALTER TABLE [dbo].[crmp_scenario_det] ADD " & _
                      "	CONSTRAINT [FK_crmp_scenario_detail_crmp_etape_vente] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_etape_vente]" & _
                      "	) REFERENCES [dbo].[crmp_etape_vente] (" & _
                      "		[id_etape_vente]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_scenario_detail_crmp_scenario_vent] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_scenario_vente]" & _
                      "	) REFERENCES [dbo].[crmp_scenario_vent] (" & _
                      "		[id_scenario_vente]" & _
                      "	) "
    ' A scenario detail needs both its scenario and its sale step to exist first.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_scenario_vent
    l_Script = "ALTER TABLE [dbo].[crmp_scenario_vent] ADD " & _
                      "	CONSTRAINT [FK_crmp_scenario_vent_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_activite
    l_Script = "ALTER TABLE [dbo].[crmp_sect_activite] ADD " & _
                      "	CONSTRAINT [FK_crmp_sect_activite_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_sect_geo
    l_Script = "ALTER TABLE [dbo].[crmp_sect_geo] ADD " & _
                      "	CONSTRAINT [FK_crmp_sect_geo_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_suivi_affaire
    l_Script = "ALTER TABLE [dbo].[crmp_suivi_affaire] ADD " & _
                      "	CONSTRAINT [FK_crmp_suivi_affaire_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    _al_Script.Add(l_Script)
    ' --- Table: crmp_titre
    l_Script = "ALTER TABLE [dbo].[crmp_titre] ADD " & _
                      "	CONSTRAINT [FK_crmp_titre_crmp_service] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_service]" & _
                      "	) REFERENCES [dbo].[crmp_service] (" & _
                      "		[id_service]" & _
                      "	) "
    ' Binds crmp_titre.id_service. Its default of 0 then requires a service row 0.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_type_action
    l_Script = "ALTER TABLE [dbo].[crmp_type_action] ADD " & _
                      "	CONSTRAINT [FK_crmp_type_action_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	) "
    ' crmp_type_action is bound to crmp_env through id_env, which has no default here.
    _al_Script.Add(l_Script)
    ' --- Table: crmp_user
    l_Script = "ALTER TABLE [dbo].[crmp_user] ADD " & _
                      "	CONSTRAINT [FK_crmp_user_crmp_commercial] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_commercial]" & _
                      "	) REFERENCES [dbo].[crmp_commercial] (" & _
                      "		[id_commercial]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_user_crmp_env] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_env]" & _
                      "	) REFERENCES [dbo].[crmp_env] (" & _
                      "		[id_env]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_user_crmp_equipecom] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_equipecom_encad]" & _
                      "	) REFERENCES [dbo].[crmp_equipecom] (" & _
                      "		[id_equipecom]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_user_crmp_suivi_affaire] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_suivi_affaire]" & _
                      "	) REFERENCES [dbo].[crmp_suivi_affaire] (" & _
                      "		[id_suivi_affaire]" & _
                      "	)," & _
                      "	CONSTRAINT [FK_crmp_user_crmp_profil] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_profil]" & _
                      "	) REFERENCES [dbo].[crmp_profil] (" & _
                      "		[id_profil]" & _
                      "	) "
    ' Five constraints on crmp_user, including id_equipecom_encad, which references
    ' crmp_equipecom(id_equipecom). Every target here matches a default of 0 except crmp_env,
    ' whose default is also 0, so all five tables need a key-0 row.
    _al_Script.Add(l_Script)

    ' This crmd_filiale constraint is added in its own statement, after the primary key on
    ' crmp_relation. Together with the default of 0 on id_relation, it requires a crmp_relation
    ' row 0.
    l_Script = "ALTER TABLE [dbo].[crmd_filiale] ADD " & _
                     "	CONSTRAINT [FK_crmd_filiale_crmp_relation] FOREIGN KEY " & _
                               "	(" & _
                                  "		[id_relation]" & _
                                  "	) REFERENCES [dbo].[crmp_relation] (" & _
                                  "		[id_relation]" & _
             "	)"
    _al_Script.Add(l_Script)

    ' --- Table: crmx_base_registre
    l_Script = "ALTER TABLE [dbo].[crmx_base_registre] ADD " & _
                      "	CONSTRAINT [FK_crmx_base_registre_crmx_base] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_base]" & _
                      "	) REFERENCES [dbo].[crmx_base] (" & _
                      "		[id_base]" & _
                      "	) "
    ' Per-base settings require an existing crmx_base row, so bases must be registered before
    ' their settings.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_lock
    l_Script = "ALTER TABLE [dbo].[crmx_lock] ADD " & _
                      "	CONSTRAINT [FK_crmx_lock_crmx_base] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_base]" & _
                      "	) REFERENCES [dbo].[crmx_base] (" & _
                      "		[id_base]" & _
                      "	) "
    ' A lock row must name an existing base, and a base cannot be deleted while it holds a lock.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_modif_histo
    l_Script = "ALTER TABLE [dbo].[crmx_modif_histo] ADD " & _
                      "	CONSTRAINT [FK_crmx_modif_histo_crmx_session] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_session]" & _
                      "	) REFERENCES [dbo].[crmx_session] (" & _
                      "		[id_session]" & _
                      "	) "
    ' History rows need their crmx_session to exist. Sessions with history cannot be deleted.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_reference
    l_Script = "ALTER TABLE [dbo].[crmx_reference] ADD " & _
                      "	CONSTRAINT [FK_reference_session] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_session]" & _
                      "	) REFERENCES [dbo].[crmx_session] (" & _
                      "		[id_session]" & _
                      "	) "
    ' The constraint name FK_reference_session has no table prefix.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_session
    l_Script = "ALTER TABLE [dbo].[crmx_session] ADD " & _
                      "	CONSTRAINT [FK_crmx_session_crmx_base] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_base]" & _
                      "	) REFERENCES [dbo].[crmx_base] (" & _
                      "		[id_base]" & _
                      "	) "
    ' A session must name an existing crmx_base.
    _al_Script.Add(l_Script)
    ' --- Table: crmx_traitement
    l_Script = "ALTER TABLE [dbo].[crmx_traitement] ADD " & _
                      "	CONSTRAINT [FK_crmx_traitement_crmx_session] FOREIGN KEY " & _
                      "	(" & _
                      "		[id_session]" & _
                      "	) REFERENCES [dbo].[crmx_session] (" & _
                      "		[id_session]" & _
                      "	) "
    ' id_session is nullable, so a traitement without a session passes this check.
    _al_Script.Add(l_Script)

    ' These three statements bind the newer parameter tables to crmp_env in the compact FOREIGN
    ' KEY ( ... ) form.
    l_Script = "ALTER TABLE [dbo].[crmp_mode_reglem] ADD " & _
    "	CONSTRAINT [FK_crmp_mode_reglem_crmp_env] " & _
    "   FOREIGN KEY ( [id_env] )" & _
    "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_echeance] ADD " & _
        "	CONSTRAINT [FK_crmp_echeance_crmp_env] " & _
        "   FOREIGN KEY ( [id_env] )" & _
        "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_validite] ADD " & _
        "	CONSTRAINT [FK_crmp_validite_crmp_env] " & _
        "   FOREIGN KEY ( [id_env] )" & _
        "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
    _al_Script.Add(l_Script)

    ' A profile setting must name an existing crmp_profil.
    l_Script = "ALTER TABLE [dbo].[crmp_profil_regis] ADD " & _
        "	CONSTRAINT [FK_crmp_profil_regis_crmp_profil] FOREIGN KEY " & _
        "	(" & _
        "		[id_profil]" & _
        "	) REFERENCES [dbo].[crmp_profil] (" & _
        "		[id_profil]" & _
        "	) "
    _al_Script.Add(l_Script)

    ' Field permissions must name an existing crmp_profil. Deleting a profile fails while settings
    ' or field permissions still reference it.
    l_Script = "ALTER TABLE [dbo].[crmp_profil_champ] ADD " & _
        "	CONSTRAINT [FK_crmp_profil_champ_crmp_profil] FOREIGN KEY " & _
        "	(" & _
        "		[id_profil]" & _
        "	) REFERENCES [dbo].[crmp_profil] (" & _
        "		[id_profil]" & _
        "	) "
    _al_Script.Add(l_Script)

    ' The constraint names end in _crmp_memo and _crmp_env, while the first targets crmd_memo. A
    ' document therefore needs an existing memo, environment and creating user.
    l_Script = "ALTER TABLE [dbo].[crmd_doc_header] ADD " & _
        "	CONSTRAINT [FK_crmd_doc_header_crmp_memo] " & _
        "	FOREIGN KEY ( [id_memo] )" & _
        "	REFERENCES [dbo].[crmd_memo] ( [id_memo] )," & _
        "	CONSTRAINT [FK_crmd_doc_header_crmp_env] " & _
        "   FOREIGN KEY ( [id_env] )" & _
        "	REFERENCES [dbo].[crmp_env] ( [id_env] )," & _
        "	CONSTRAINT [FK_crmd_doc_header_crmp_user] " & _
        "   FOREIGN KEY ( [id_user_creation] )" & _
        "	REFERENCES [dbo].[crmp_user] ( [id_user] ) "
    _al_Script.Add(l_Script)

    ' Projects are bound to crmp_env, and opportunities must reference an existing project.
    l_Script = "ALTER TABLE [dbo].[crmd_projet] ADD " & _
        "	CONSTRAINT [FK_crmd_projet_crmp_env] " & _
        "   FOREIGN KEY ( [id_env] )" & _
        "	REFERENCES [dbo].[crmp_env] ( [id_env] ) "
    _al_Script.Add(l_Script)

    l_Script = "ALTER TABLE [dbo].[crmp_fam_opport] ADD " & _
        "	CONSTRAINT [FK_crmp_fam_opport_crmp_env] " & _
        "   FOREIGN KEY ( [id_env] )" & _
        "	REFERENCES [dbo].[crmp_env] ( [id_env] )"
    ' The last statement in the list. Every table it touches was created and keyed earlier in the
    ' sequence.
    _al_Script.Add(l_Script)
  End Sub

#End Region


End Class
