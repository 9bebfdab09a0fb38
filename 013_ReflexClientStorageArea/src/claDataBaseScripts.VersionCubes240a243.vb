' Builds SQL Server schema-change statements as strings and appends each one, as a single complete
' statement, to the shared _al_Script list; none of the three loaders runs anything itself. The
' first loader widens crmk_commande with 20 fixed columns plus 100 nullable mesure_erp columns,
' adds columns to crmk_facture, crmk_devis and crmk_commande_ach, and creates three lookup tables,
' each with a unique index. The second loader queues the same statements without the mesure_erp
' columns, and the third queues one statement that removes those 100 columns. Within each loader,
' every CREATE TABLE is appended before the index that refers to it.
Partial Public Class claDataBaseScripts

#Region "Cubes Add-on Scripts"

    ' Script v 2.4.0
    Private Sub LoadScript_Cubes_AddOn_v2_4_0()

        ' Holds one statement at a time. Each block overwrites it, and the Add that follows stores
        ' it in _al_Script, so one list entry is one complete statement.
        Dim l_st_Script As String

        ' The first part adds 20 columns to crmk_commande. Every text column is NOT NULL with
        ' DEFAULT(''), and every numeric one is NOT NULL with DEFAULT(0); SQL Server fills
        ' existing rows with that default, so the ALTER works on a table that already holds data.
        ' decimal(13,3) keeps up to 10 integer digits and 3 decimals, e.g. 9999999999.999, and
        ' decimal(16,5) keeps 11, e.g. 12345678901.12345. Each piece ends with ', ' and the last
        ' with ',' so the concatenated column list stays separated.
        l_st_Script = "ALTER TABLE crmk_commande" & _
                      " ADD " & _
                      " cod_societe_fac       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_fac          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      " cod_postal_fr_fac     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_fac      [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_societe_liv       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_liv          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      " cod_postal_fr_liv     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_liv      [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_qualite_mat       [nvarchar] (15) NOT NULL DEFAULT(''), " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT(''), " & _
                      "qte_lancee            decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "qte_fabriquee         decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "qte_reste_a_fab       decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "fabrication_soldee    [smallint]      NOT NULL DEFAULT(0), " & _
                      "mtt_prx_revient       decimal(16,5)   NOT NULL DEFAULT(0), " & _
                      "cod_amalgame          [nvarchar] (3)  NOT NULL DEFAULT(''),"
        ' Appends the 100 measure columns to the same statement, which then adds 120 columns in
        ' one ALTER. The leading space before mesure_erp_001 separates it from the comma that
        ' closes the first part. These columns have neither NOT NULL nor a default, so existing
        ' rows get NULL in each. decimal(16,6) keeps 10 integer digits and 6 decimals, e.g.
        ' 1234567890.123456.
        l_st_Script = l_st_Script & _
                      " mesure_erp_001        decimal(16,6), " & _
                      "mesure_erp_002        decimal(16,6), " & _
                      "mesure_erp_003        decimal(16,6), " & _
                      "mesure_erp_004        decimal(16,6), " & _
                      "mesure_erp_005        decimal(16,6), " & _
                      "mesure_erp_006        decimal(16,6), " & _
                      "mesure_erp_007        decimal(16,6), " & _
                      "mesure_erp_008        decimal(16,6), " & _
                      "mesure_erp_009        decimal(16,6), " & _
                      "mesure_erp_010        decimal(16,6), " & _
                      "mesure_erp_011        decimal(16,6), " & _
                      "mesure_erp_012        decimal(16,6), " & _
                      "mesure_erp_013        decimal(16,6), " & _
                      "mesure_erp_014        decimal(16,6), " & _
                      "mesure_erp_015        decimal(16,6), " & _
                      "mesure_erp_016        decimal(16,6), " & _
                      "mesure_erp_017        decimal(16,6), " & _
                      "mesure_erp_018        decimal(16,6), " & _
                      "mesure_erp_019        decimal(16,6), " & _
                      "mesure_erp_020        decimal(16,6), " & _
                      "mesure_erp_021        decimal(16,6), " & _
                      "mesure_erp_022        decimal(16,6), " & _
                      "mesure_erp_023        decimal(16,6), " & _
                      "mesure_erp_024        decimal(16,6), " & _
                      "mesure_erp_025        decimal(16,6), " & _
                      "mesure_erp_026        decimal(16,6), " & _
                      "mesure_erp_027        decimal(16,6), " & _
                      "mesure_erp_028        decimal(16,6), " & _
                      "mesure_erp_029        decimal(16,6), " & _
                      "mesure_erp_030        decimal(16,6), " & _
                      "mesure_erp_031        decimal(16,6), " & _
                      "mesure_erp_032        decimal(16,6), " & _
                      "mesure_erp_033        decimal(16,6), " & _
                      "mesure_erp_034        decimal(16,6), " & _
                      "mesure_erp_035        decimal(16,6), " & _
                      "mesure_erp_036        decimal(16,6), " & _
                      "mesure_erp_037        decimal(16,6), " & _
                      "mesure_erp_038        decimal(16,6), " & _
                      "mesure_erp_039        decimal(16,6), " & _
                      "mesure_erp_040        decimal(16,6), " & _
                      "mesure_erp_041        decimal(16,6), " & _
                      "mesure_erp_042        decimal(16,6), " & _
                      "mesure_erp_043        decimal(16,6), " & _
                      "mesure_erp_044        decimal(16,6), " & _
                      "mesure_erp_045        decimal(16,6), " & _
                      "mesure_erp_046        decimal(16,6), " & _
                      "mesure_erp_047        decimal(16,6), " & _
                      "mesure_erp_048        decimal(16,6), " & _
                      "mesure_erp_049        decimal(16,6), " & _
                      "mesure_erp_050        decimal(16,6), " & _
                      "mesure_erp_051        decimal(16,6), " & _
                      "mesure_erp_052        decimal(16,6), " & _
                      "mesure_erp_053        decimal(16,6), " & _
                      "mesure_erp_054        decimal(16,6), " & _
                      "mesure_erp_055        decimal(16,6), " & _
                      "mesure_erp_056        decimal(16,6), " & _
                      "mesure_erp_057        decimal(16,6), " & _
                      "mesure_erp_058        decimal(16,6), " & _
                      "mesure_erp_059        decimal(16,6), " & _
                      "mesure_erp_060        decimal(16,6), " & _
                      "mesure_erp_061        decimal(16,6), " & _
                      "mesure_erp_062        decimal(16,6), " & _
                      "mesure_erp_063        decimal(16,6), " & _
                      "mesure_erp_064        decimal(16,6), " & _
                      "mesure_erp_065        decimal(16,6), " & _
                      "mesure_erp_066        decimal(16,6), " & _
                      "mesure_erp_067        decimal(16,6), " & _
                      "mesure_erp_068        decimal(16,6), " & _
                      "mesure_erp_069        decimal(16,6), " & _
                      "mesure_erp_070        decimal(16,6), " & _
                      "mesure_erp_071        decimal(16,6), " & _
                      "mesure_erp_072        decimal(16,6), " & _
                      "mesure_erp_073        decimal(16,6), " & _
                      "mesure_erp_074        decimal(16,6), " & _
                      "mesure_erp_075        decimal(16,6), " & _
                      "mesure_erp_076        decimal(16,6), " & _
                      "mesure_erp_077        decimal(16,6), " & _
                      "mesure_erp_078        decimal(16,6), " & _
                      "mesure_erp_079        decimal(16,6), " & _
                      "mesure_erp_080        decimal(16,6), " & _
                      "mesure_erp_081        decimal(16,6), " & _
                      "mesure_erp_082        decimal(16,6), " & _
                      "mesure_erp_083        decimal(16,6), " & _
                      "mesure_erp_084        decimal(16,6), " & _
                      "mesure_erp_085        decimal(16,6), " & _
                      "mesure_erp_086        decimal(16,6), " & _
                      "mesure_erp_087        decimal(16,6), " & _
                      "mesure_erp_088        decimal(16,6), " & _
                      "mesure_erp_089        decimal(16,6), " & _
                      "mesure_erp_090        decimal(16,6), " & _
                      "mesure_erp_091        decimal(16,6), " & _
                      "mesure_erp_092        decimal(16,6), " & _
                      "mesure_erp_093        decimal(16,6), " & _
                      "mesure_erp_094        decimal(16,6), " & _
                      "mesure_erp_095        decimal(16,6), " & _
                      "mesure_erp_096        decimal(16,6), " & _
                      "mesure_erp_097        decimal(16,6), " & _
                      "mesure_erp_098        decimal(16,6), " & _
                      "mesure_erp_099        decimal(16,6), " & _
                      "mesure_erp_100        decimal(16,6);"
        ' The whole 120-column ALTER is one entry. If any of its names already exists on
        ' crmk_commande, the statement fails as a unit and none of the 120 columns is added.
        _al_Script.Add(l_st_Script)

        ' Adds ten columns to crmk_facture under the same NOT NULL and empty-string default rule.
        ' cod_sect_geo_fac is 3 characters wide here but 10 on crmk_commande, so only values of up
        ' to 3 characters fit both.
        l_st_Script = "ALTER TABLE crmk_facture" & _
                      " ADD " & _
                      " cod_societe_fac       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_fac          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      "cod_postal_fr_fac     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_fac      [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_qualite_mat       [nvarchar] (15) NOT NULL DEFAULT(''), " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)

        ' crmk_devis receives only cod_commercial_cli, with the same 3-character width and empty
        ' default as on the other tables. It is kept as its own statement.
        l_st_Script = "ALTER TABLE crmk_devis" & _
                      " ADD " & _
                      " cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)

        ' crmk_commande_ach receives only the family, sub-family and client product columns. Their
        ' widths of 3, 3, 20 and 40 characters match the same columns on crmk_commande and
        ' crmk_facture.
        l_st_Script = "ALTER TABLE crmk_commande_ach" & _
                      " ADD " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)


        ' Creates crmk_societe_adr without a primary key, so uniqueness comes only from the index
        ' appended next. date_maj_record is the only nullable column, and the label allows 50
        ' characters.
        l_st_Script = "CREATE TABLE crmk_societe_adr (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_societe_adr [nvarchar] (10) NOT NULL, " & _
                      "lib_societe_adr [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        ' The key is the pair (cod_societe_adr, id_env). Code 'A1' may appear once with id_env 1
        ' and once with id_env 2, but a second 'A1' row with id_env 1 is rejected. The index
        ' refers to the table, so this statement must stay after the CREATE TABLE above.
        l_st_Script = "CREATE UNIQUE INDEX ixk_societe_adr ON crmk_societe_adr(cod_societe_adr, id_env);"
        _al_Script.Add(l_st_Script)

        ' Has the same shape as crmk_societe_adr: a code, a 50-character label and a nullable
        ' update date, scoped by id_env. Its 3-character cod_fam_qual matches the column of that
        ' name added to crmk_commande, crmk_facture and crmk_commande_ach.
        l_st_Script = "CREATE TABLE crmk_fam_qual (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_fam_qual [nvarchar] (3) NOT NULL, " & _
                      "lib_fam_qual [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        ' Unique per (cod_fam_qual, id_env). The table is created empty just before, so no
        ' existing duplicate pair can block the index.
        l_st_Script = "CREATE UNIQUE INDEX ixk_fam_qual ON crmk_fam_qual(cod_fam_qual, id_env);"
        _al_Script.Add(l_st_Script)

        ' Each row carries its parent cod_fam_qual next to its own cod_sous_fam_qual, both 3
        ' characters wide.
        l_st_Script = "CREATE TABLE crmk_sous_fam_qual (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_fam_qual [nvarchar] (3) NOT NULL, " & _
                      " cod_sous_fam_qual [nvarchar] (3) NOT NULL, " & _
                      "lib_sous_fam_qual [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        ' Uses a three-column key. Within one id_env, sub-family '01' may exist under family 'A'
        ' and under family 'B', but not twice under 'A'.
        l_st_Script = "CREATE UNIQUE INDEX ixk_sous_fam_qual ON crmk_sous_fam_qual(cod_fam_qual, cod_sous_fam_qual, id_env);"
        _al_Script.Add(l_st_Script)

    End Sub


    'Script v. 2.4.3
    Private Sub LoadScript_Cubes_AddOn_v2_4_3()

        ' Queues the same statements as the 2.4.0 loader, except that crmk_commande gets only its
        ' 20 fixed columns and none of the mesure_erp columns. Nothing checks whether a column or
        ' table already exists. On a database where the 2.4.0 statements were already applied,
        ' every ADD and CREATE below fails with a duplicate-name error.
        Dim l_st_Script As String

        ' The statement closes with ';' right after cod_amalgame. No second part is appended,
        ' unlike the 2.4.0 version.
        l_st_Script = "ALTER TABLE crmk_commande" & _
                      " ADD " & _
                      " cod_societe_fac       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_fac          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      " cod_postal_fr_fac     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_fac      [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_societe_liv       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_liv          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      " cod_postal_fr_liv     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_liv      [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_qualite_mat       [nvarchar] (15) NOT NULL DEFAULT(''), " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT(''), " & _
                      "qte_lancee            decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "qte_fabriquee         decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "qte_reste_a_fab       decimal(13,3)   NOT NULL DEFAULT(0), " & _
                      "fabrication_soldee    [smallint]      NOT NULL DEFAULT(0), " & _
                      "mtt_prx_revient       decimal(16,5)   NOT NULL DEFAULT(0), " & _
                      "cod_amalgame          [nvarchar] (3)  NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)

        ' Same as the crmk_facture change in the 2.4.0 loader, including the 3-character
        ' cod_sect_geo_fac.
        l_st_Script = "ALTER TABLE crmk_facture" & _
                      " ADD " & _
                      " cod_societe_fac       [nvarchar] (10) NOT NULL DEFAULT(''), " & _
                      "cod_pays_fac          [nvarchar] (2)  NOT NULL DEFAULT(''), " & _
                      "cod_postal_fr_fac     [nvarchar] (6)  NOT NULL DEFAULT(''), " & _
                      "cod_sect_geo_fac      [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_qualite_mat       [nvarchar] (15) NOT NULL DEFAULT(''), " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)

        l_st_Script = "ALTER TABLE crmk_devis" & _
                      " ADD " & _
                      " cod_commercial_cli    [nvarchar] (3)  NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)

        ' Same four columns and widths as the crmk_commande_ach change in the 2.4.0 loader.
        l_st_Script = "ALTER TABLE crmk_commande_ach" & _
                      " ADD " & _
                      "cod_fam_qual          [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "cod_sous_fam_qual     [nvarchar] (3)  NOT NULL DEFAULT(''), " & _
                      "ref_prod_client       [nvarchar] (20) NOT NULL DEFAULT(''), " & _
                      "lib_prod_client       [nvarchar] (40) NOT NULL DEFAULT('');"
        _al_Script.Add(l_st_Script)


        ' The three lookup tables and their indexes are queued in the same table-then-index order
        ' as in 2.4.0, because each index refers to its table.
        l_st_Script = "CREATE TABLE crmk_societe_adr (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_societe_adr [nvarchar] (10) NOT NULL, " & _
                      "lib_societe_adr [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        l_st_Script = "CREATE UNIQUE INDEX ixk_societe_adr ON crmk_societe_adr(cod_societe_adr, id_env);"
        _al_Script.Add(l_st_Script)

        l_st_Script = "CREATE TABLE crmk_fam_qual (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_fam_qual [nvarchar] (3) NOT NULL, " & _
                      "lib_fam_qual [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        l_st_Script = "CREATE UNIQUE INDEX ixk_fam_qual ON crmk_fam_qual(cod_fam_qual, id_env);"
        _al_Script.Add(l_st_Script)

        l_st_Script = "CREATE TABLE crmk_sous_fam_qual (" & _
                      " id_env [smallint] NOT NULL, " & _
                      "cod_fam_qual [nvarchar] (3) NOT NULL, " & _
                      " cod_sous_fam_qual [nvarchar] (3) NOT NULL, " & _
                      "lib_sous_fam_qual [nvarchar] (50) NOT NULL, " & _
                      "date_maj_record [datetime]);"
        _al_Script.Add(l_st_Script)

        ' Same three-column key as in 2.4.0, so a sub-family code repeats only across different
        ' families or id_env values.
        l_st_Script = "CREATE UNIQUE INDEX ixk_sous_fam_qual ON crmk_sous_fam_qual(cod_fam_qual, cod_sous_fam_qual, id_env);"
        _al_Script.Add(l_st_Script)


    End Sub

    ' Script v 2.4.3 - Bis
    Private Sub LoadScript_Cubes_AddOn_v2_4_3_BIS()

        ' Queues one statement that removes all 100 measure columns in a single DROP COLUMN list.
        ' SQL Server treats it as one statement, so if any listed column is absent, the whole drop
        ' fails and no column is removed. That is the case on a table shaped only by the 2.4.3
        ' loader, which never adds them. The 20 fixed columns added beside them in 2.4.0 are not
        ' touched.
        Dim l_st_Script As String

        'Drop columns mesure_erp_001 -> mesure_erp_100 from crmk_commande
        l_st_Script = "ALTER TABLE crmk_commande" & _
                      " DROP COLUMN " & _
                      " mesure_erp_001, mesure_erp_002, mesure_erp_003, mesure_erp_004, mesure_erp_005, mesure_erp_006, mesure_erp_007, mesure_erp_008, mesure_erp_009, " & _
                      " mesure_erp_010, mesure_erp_011, mesure_erp_012, mesure_erp_013, mesure_erp_014, mesure_erp_015, mesure_erp_016, mesure_erp_017, mesure_erp_018, mesure_erp_019, " & _
                      " mesure_erp_020, mesure_erp_021, mesure_erp_022, mesure_erp_023, mesure_erp_024, mesure_erp_025, mesure_erp_026, mesure_erp_027, mesure_erp_028, mesure_erp_029, " & _
                      " mesure_erp_030, mesure_erp_031, mesure_erp_032, mesure_erp_033, mesure_erp_034, mesure_erp_035, mesure_erp_036, mesure_erp_037, mesure_erp_038, mesure_erp_039, " & _
                      " mesure_erp_040, mesure_erp_041, mesure_erp_042, mesure_erp_043, mesure_erp_044, mesure_erp_045, mesure_erp_046, mesure_erp_047, mesure_erp_048, mesure_erp_049, " & _
                      " mesure_erp_050, mesure_erp_051, mesure_erp_052, mesure_erp_053, mesure_erp_054, mesure_erp_055, mesure_erp_056, mesure_erp_057, mesure_erp_058, mesure_erp_059, " & _
                      " mesure_erp_060, mesure_erp_061, mesure_erp_062, mesure_erp_063, mesure_erp_064, mesure_erp_065, mesure_erp_066, mesure_erp_067, mesure_erp_068, mesure_erp_069, " & _
                      " mesure_erp_070, mesure_erp_071, mesure_erp_072, mesure_erp_073, mesure_erp_074, mesure_erp_075, mesure_erp_076, mesure_erp_077, mesure_erp_078, mesure_erp_079, " & _
                      " mesure_erp_080, mesure_erp_081, mesure_erp_082, mesure_erp_083, mesure_erp_084, mesure_erp_085, mesure_erp_086, mesure_erp_087, mesure_erp_088, mesure_erp_089, " & _
                      " mesure_erp_090, mesure_erp_091, mesure_erp_092, mesure_erp_093, mesure_erp_094, mesure_erp_095, mesure_erp_096, mesure_erp_097, mesure_erp_098, mesure_erp_099, " & _
                      " mesure_erp_100; "
        ' Stored as a single list entry like the others. Once the statement runs, any values held
        ' in the dropped columns are gone from crmk_commande.
        _al_Script.Add(l_st_Script)

    End Sub

#End Region

End Class
