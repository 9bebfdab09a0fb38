Partial Public Class claDataBaseScripts

#Region "LoadScript_CreateTables_Cubes_DerniereVersion"

    ''' <summary>
    ''' Appends to _al_Script, in run order, one SQL Server statement per entry. First come every
    ''' CREATE TABLE, then the clustered indexes, primary keys and num_bloc_data indexes. The index
    ''' and key statements name tables created earlier in the same list, so they must stay after
    ''' them. No statement checks for existing objects, so the list expects a database where none of
    ''' these tables, indexes or constraint names exist yet. Names carry no schema, so the objects
    ''' land in the connecting user's default schema. No foreign key links any of these tables.
    ''' </summary>
    Private Sub LoadScript_CreateTables_Cubes_DerniereVersion()

        ' str_Script is set back to an empty string before each statement. Without that reset,
        ' each entry would carry every earlier statement in front of it and fail on repeating a
        ' CREATE TABLE. .NET strings are immutable, so appending to str_Script after an Add never
        ' changes an entry already stored.
        Dim str_Script As String

        '*****************************************
        'TABLE : crmk_devis
        'Devis \ dimensions + faits + mesures
        '*****************************************

        str_Script = ""
        ' The fragments are joined with no separator of their own. Every fragment must therefore
        ' end with a space or with a comma and space; otherwise the next column name fuses with
        ' the previous token, as in "NOT NULLnum_devis". Spaces used for alignment inside the
        ' quotes have no effect on the SQL.
        str_Script += " CREATE TABLE crmk_devis ( "
        ' id_env is tinyint, from 0 to 255; a value outside that range fails the insert with an
        ' arithmetic overflow. It is the first column of every primary key in this list.
        str_Script += "  id_env             [tinyint]  NOT NULL, "
        ' num_devis is nvarchar(10): up to 10 characters, stored at 2 bytes each. Under the usual
        ' ANSI_WARNINGS ON, a longer value fails the insert with a truncation error rather than
        ' being cut.
        str_Script += "  num_devis          [nvarchar] (10) NOT NULL, "
        ' lig_devis is smallint, from -32,768 to 32,767, and is the third column of PK_devis. A
        ' quote line number above 32,767 fails the insert with an arithmetic overflow. The same
        ' lig_devis may appear under many num_devis values, because only the whole triple with
        ' id_env and num_devis has to be unique.
        str_Script += "  lig_devis          [smallint] NOT NULL, "
        ' num_bloc_data holds at most 5 characters and is the only column of the non-unique index
        ' ixk_devis_1 created further down. Any number of quote lines may share one block value,
        ' and a 6-character value fails the insert.
        str_Script += "  num_bloc_data      [nvarchar] (5)  NOT NULL, "
        ' annule is tinyint (0 to 255) in crmk_devis and smallint in crmk_commande,
        ' crmk_commande_2 and crmk_commande_ach.
        str_Script += "  annule             [tinyint]  NOT NULL, "
        ' datetime keeps time in steps of about one three-hundredth of a second, so values end in
        ' .000, .003 or .007. Two updates a few milliseconds apart can therefore store the same
        ' date_maj_record.
        str_Script += "   date_maj_record    [datetime] NOT NULL, "
        ' num_affaire and lig_affaire have the same nvarchar(10) and smallint shape as num_devis
        ' and lig_devis. They belong to no key or index, so several quote lines may name the same
        ' affaire line, and no constraint checks that this line exists anywhere.
        str_Script += "    num_affaire        [nvarchar] (10) NOT NULL, "
        str_Script += "  lig_affaire        [smallint] NOT NULL, "
        ' lib_affaire, lib_devis_1 and lib_devis_2 are NOT NULL labels of up to 50 characters. NOT
        ' NULL rejects only NULL, so a loader with no label to give can still store an empty
        ' string.
        str_Script += "   lib_affaire        [nvarchar] (50) NOT NULL, "
        str_Script += "   cod_societe        [nvarchar] (10) NOT NULL, "
        ' reference_client allows 20 characters in crmk_devis and only 15 in crmk_commande. A
        ' reference of 16 to 20 characters that fits here fails an insert into crmk_commande, so
        ' code that copies it between the two tables has to respect the smaller width.
        str_Script += "   reference_client   [nvarchar] (20) NOT NULL, "
        str_Script += "   cod_type_produit   [nvarchar] (10) NOT NULL, "
        ' cod_produit is nvarchar(15), the same width as the key column of crmk_produit, so any
        ' product code stored here also fits a crmk_produit row. cod_type_produit, at 10
        ' characters, likewise matches the key of crmk_type_produit.
        str_Script += "   cod_produit        [nvarchar] (15) NOT NULL, "
        str_Script += "   lib_devis_1        [nvarchar] (50) NOT NULL, "
        str_Script += "   lib_devis_2        [nvarchar] (50) NOT NULL, "
        ' integer is SQL Server int, from -2,147,483,648 to 2,147,483,647.
        str_Script += "   zone_param_znum1   integer NOT NULL, "
        ' decimal(6,2) keeps 4 integer digits, so the largest value is 9,999.99 and 10,000
        ' overflows.
        str_Script += "   zone_param_znum2   decimal(6,2) NOT NULL, "
        ' zone_param_znum3 has the same decimal(6,2) range as zone_param_znum2, up to 9,999.99. Of
        ' the three zone_param_znum columns, only zone_param_znum1 is an integer.
        str_Script += "   zone_param_znum3   decimal(6,2) NOT NULL, "
        ' date_modification and date_fin_validite are NOT NULL, unlike the four dates that follow,
        ' so every quote line must carry both. datetime accepts 1753-01-01 through 9999-12-31, so
        ' a .NET DateTime.MinValue of year 1 sent as a parameter fails the insert with an overflow
        ' instead of being stored.
        str_Script += "     date_modification  [datetime]  NOT NULL, "
        str_Script += "   date_fin_validite  [datetime]  NOT NULL, "
        ' date_decision, date_edition, date_remise_prix and date_commande state no nullability, so
        ' they accept NULL only when the session default allows it. Every other crmk_devis column
        ' is NOT NULL and none declares a DEFAULT. An insert must therefore supply a value for
        ' each of them or it fails.
        str_Script += "   date_decision      [datetime] , "
        str_Script += "   date_edition       [datetime] , "
        str_Script += "   date_remise_prix   [datetime] , "
        str_Script += "   date_commande      [datetime] , "
        ' num_dossier is 12 characters wide, two more than num_devis and num_affaire, and belongs
        ' to no key or index.
        str_Script += "   num_dossier        [nvarchar] (12) NOT NULL, "
        ' cod_deviseur, cod_commercial, cod_fabricant, cod_suivi_affaire, cod_etat_dev,
        ' cod_motif_eta_dev and cod_remise_prix are 10 characters, and cod_devise and
        ' cod_unite_plus are 3. Each matches the key width of its crmk_ lookup table. No foreign
        ' key joins them, so an unknown code is stored as given, and a report that joins to the
        ' lookup drops or blanks that row depending on the join type.
        str_Script += "     cod_deviseur       [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_commercial     [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_fabricant      [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_suivi_affaire  [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_etat_dev       [nvarchar] (10) NOT NULL, "
        ' crmk_motif_eta_dev is keyed on (id_env, cod_motif_eta_dev) alone, without cod_etat_dev.
        ' A reason code therefore has one label per environment, whatever state code is stored
        ' beside it on this line.
        str_Script += "   cod_motif_eta_dev  [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_devise         [nvarchar] (3) NOT NULL, "
        str_Script += "   cod_remise_prix    [nvarchar] (10) NOT NULL, "
        str_Script += "   cod_unite_plus     [nvarchar] (3) NOT NULL, "
        ' decimal(13,3) keeps 10 integer digits and 3 decimals, up to 9,999,999,999.999.
        str_Script += "     qte_devisee        decimal(13,3) NOT NULL, "
        ' qte_remise_prix and qte_unite_plus share the decimal(13,3) range of qte_devisee. A
        ' quantity with a fourth decimal, such as 1.2345, is rounded to 1.235 on insert.
        str_Script += "   qte_remise_prix    decimal(13,3) NOT NULL, "
        str_Script += "   qte_unite_plus     decimal(13,3) NOT NULL, "
        ' decimal(13,2) keeps 11 integer digits, up to 99,999,999,999.99. Extra decimals are
        ' rounded, so 12.345 is stored as 12.35.
        str_Script += "     p_rev_matiere      decimal(13,2) NOT NULL, "
        str_Script += "   p_rev_fabrication  decimal(13,2) NOT NULL, "
        str_Script += "   p_rev_sous_trait   decimal(13,2) NOT NULL, "
        str_Script += "   p_rev_port         decimal(13,2) NOT NULL, "
        str_Script += "   p_rev_frais        decimal(13,2) NOT NULL, "
        str_Script += "       p_ven_matiere      decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_fabrication  decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_sous_trait   decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_port         decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_marge_sup    decimal(13,2) NOT NULL, "
        ' p_rev_total, p_ven_total, p_remis_total and p_negocie_total are plain stored decimals.
        ' No CHECK constraint or computed column ties a total to the detail price columns above,
        ' so each total holds whatever the loader writes, and changing a detail value later leaves
        ' the total as it was.
        str_Script += "      p_rev_total        decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_total        decimal(13,2) NOT NULL, "
        str_Script += "   p_remis_total      decimal(13,2) NOT NULL, "
        str_Script += "   p_negocie_total    decimal(13,2) NOT NULL, "
        str_Script += "   p_remis_qrp        decimal(13,2) NOT NULL, "
        str_Script += "   p_negocie_qrp      decimal(13,2) NOT NULL, "
        ' marge_brute and marge_ciale use the signed decimal(13,2) range, so a negative margin
        ' down to -99,999,999,999.99 is stored as given.
        str_Script += "       marge_brute        decimal(13,2) NOT NULL, "
        str_Script += "   marge_ciale        decimal(13,2) NOT NULL, "
        ' The qplus, frais1 and frais2 groups each repeat the ven, remis and negocie columns, and
        ' frais1 and frais2 add a rev column. All are decimal(13,2) NOT NULL with no default, so a
        ' line with nothing to put there still needs an explicit value such as 0.
        str_Script += "     p_ven_qplus        decimal(13,2) NOT NULL, "
        str_Script += "   p_remis_qplus      decimal(13,2) NOT NULL, "
        str_Script += "   p_negocie_qplus    decimal(13,2) NOT NULL, "
        str_Script += "     p_rev_frais1       decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_frais1       decimal(13,2) NOT NULL, "
        str_Script += "   p_remis_frais1     decimal(13,2) NOT NULL, "
        str_Script += "   p_negocie_frais1   decimal(13,2) NOT NULL, "
        str_Script += "     p_rev_frais2       decimal(13,2) NOT NULL, "
        str_Script += "   p_ven_frais2       decimal(13,2) NOT NULL, "
        str_Script += "   p_remis_frais2     decimal(13,2) NOT NULL, "
        str_Script += "   p_negocie_frais2   decimal(13,2) NOT NULL, "
        ' mtt_commission is decimal(13,2) here but decimal(18,2) in crmk_facture. An amount of
        ' 1,000,000,000,000 needs 13 integer digits, so it fits an invoice line and overflows a
        ' quote line.
        str_Script += "     mtt_commission     decimal(13,2) NOT NULL, "
        ' cod_pays takes at most 2 characters and cod_postal_fr at most 6. The same widths recur
        ' in the order, invoice and purchase tables and in their _fac, _liv and _cde variants, so
        ' a value that fits one of them fits all.
        str_Script += "     cod_pays           [nvarchar] (2) NOT NULL, "
        str_Script += "  cod_postal_fr      [nvarchar] (6) NOT NULL, "
        ' cod_sect_geo, cod_sect_activite and cod_categorie are 10 characters, the key widths of
        ' crmk_sect_geo, crmk_sect_activite and crmk_categorie.
        str_Script += "  cod_sect_geo       [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_sect_activite  [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_categorie      [nvarchar] (10) NOT NULL, "
        ' cod_cl_zpar1 to cod_cl_zpar3 are 3 characters each and match the keys of crmk_cl_zpar1
        ' to crmk_cl_zpar3. A 4-character code fails here as well as in the lookup table.
        str_Script += "  cod_cl_zpar1       [nvarchar] (3) NOT NULL, "
        str_Script += "  cod_cl_zpar2       [nvarchar] (3) NOT NULL, "
        str_Script += "  cod_cl_zpar3       [nvarchar] (3) NOT NULL, "
        str_Script += "  cod_naf            [nvarchar] (6) NOT NULL, "
        ' devis_accepte, representatif and renouvellement are tinyint with no CHECK, so the table
        ' accepts any value from 0 to 255. Nothing here limits them to 0 and 1, and code that
        ' reads them as flags decides for itself how to treat a 2.
        str_Script += "  devis_accepte      [tinyint]  NOT NULL, "
        ' cod_groupe_erp matches the 10-character key of crmk_groupe_erp. The same column appears
        ' with this width in crmk_commande, crmk_facture and crmk_sta_com_fac.
        str_Script += "  cod_groupe_erp     [nvarchar] (10) NOT NULL, "
        str_Script += "  representatif      [tinyint]  NOT NULL, "
        str_Script += "  renouvellement     [tinyint]  NOT NULL, "

        ' The five axe_conf and five mesure_conf columns state no nullability, here and in every
        ' other fact table. A loader that leaves them out relies on the session default allowing
        ' NULL.
        str_Script += "  axe_conf_1         [nvarchar] (50), "
        ' axe_conf_1 to axe_conf_5 take text up to 50 characters each, and mesure_conf_1 to
        ' mesure_conf_5 below take numbers. If the session made them nullable, a query reading
        ' them back has to handle NULL in any of the ten, for example in a SUM or a GROUP BY.
        str_Script += "  axe_conf_2         [nvarchar] (50), "
        str_Script += "  axe_conf_3         [nvarchar] (50), "
        str_Script += "  axe_conf_4         [nvarchar] (50), "
        str_Script += "  axe_conf_5         [nvarchar] (50), "
        ' decimal(19,3) keeps 16 integer digits and 3 decimals. Precision 19 is the highest that
        ' still fits in 9 bytes.
        str_Script += "  mesure_conf_1      [decimal]  (19,3), "
        ' A decimal of precision 10 to 19 takes 9 bytes, so the five mesure_conf columns add up to
        ' 45 bytes per row whenever all are filled.
        str_Script += "  mesure_conf_2      [decimal]  (19,3), "
        str_Script += "  mesure_conf_3      [decimal]  (19,3), "
        str_Script += "  mesure_conf_4      [decimal]  (19,3), "
        str_Script += "  mesure_conf_5      [decimal]  (19,3), "

        ' This is the last column, so it carries no trailing comma: SQL Server rejects a comma
        ' right before the closing parenthesis. A column added after it needs a comma appended to
        ' this line, and the new last line must have none.
        str_Script += "    cod_commercial_cli [nvarchar] (3) NOT NULL  "
        ' The closing parenthesis and semicolon stand in a fragment of their own. Columns can
        ' therefore be reordered above it without touching the end of the statement, as long as
        ' only the last one lacks its comma.
        str_Script += "  ); "

        ' The stored entry is the whole CREATE TABLE for crmk_devis as one string ending in a
        ' semicolon, one statement per entry.
        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_commande
        'Commande \ dimensions + faits + mesures
        '*****************************************

        str_Script = ""
        ' Its key, added later, is (id_env, num_commande, lig_commande), and it is clustered on
        ' date_maj_record. Every column except axe_conf and mesure_conf is NOT NULL with no
        ' DEFAULT.
        str_Script += " CREATE TABLE crmk_commande ( "
        ' id_env, num_commande and lig_commande have the same names and types as the first three
        ' columns of crmk_commande_2: tinyint, nvarchar(10) and smallint. A join on all three can
        ' therefore use both primary keys without any conversion.
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  num_commande [nvarchar] (10) NOT NULL, "
        ' lig_commande is smallint, so an order keeps at most 32,767 positive line numbers.
        ' crmk_facture and crmk_sta_com_fac declare their own lig_commande with the same type, and
        ' a line number that fits here fits there.
        str_Script += "  lig_commande [smallint] NOT NULL, "
        str_Script += "  num_bloc_data [nvarchar] (5)  NOT NULL, "
        ' annule is smallint here, from -32,768 to 32,767, where crmk_devis uses tinyint. A value
        ' such as 300 fits an order line but fails on a quote line.
        str_Script += "  annule [smallint] NOT NULL, "
        ' date_maj_record is NOT NULL and becomes the key of the clustered index ixk_commande_2.
        ' Rows are therefore stored in update-time order, and a scan for recent updates reads a
        ' contiguous range.
        str_Script += "  date_maj_record [datetime]  NOT NULL,  "
        ' This fragment adds only whitespace, as do the blank and tab-only fragments at 142, 156,
        ' 375 and similar lines. Removing them leaves the SQL unchanged.
        str_Script += " "
        ' facture_avoir holds a single character, and a two-character value fails the insert.
        ' crmk_facture and crmk_sta_com_fac declare it the same way.
        str_Script += "  facture_avoir [nvarchar] (1) NOT NULL, "
        str_Script += "  cod_societe [nvarchar] (10) NOT NULL, "
        str_Script += "  date_commande [datetime]  NOT NULL, "
        ' reference_client and reference_liaison are each limited to 15 characters here, five
        ' fewer than reference_client in crmk_devis.
        str_Script += "  reference_client [nvarchar] (15) NOT NULL, "
        str_Script += "  reference_liaison [nvarchar] (15) NOT NULL, "
        ' cod_type_commande, cod_mode_reglem and cod_echeance are 10 characters, the key widths of
        ' crmk_type_commande, crmk_mode_reglem and crmk_echeance.
        str_Script += "  cod_type_commande [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_mode_reglem [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_echeance [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_ent_commande [nvarchar] (50) NOT NULL, "
        ' cod_zone_param_c1 is 3 characters, the width of crmk_zone_param_c1's key. crmk_facture
        ' and crmk_sta_com_fac use the same width.
        str_Script += "  cod_zone_param_c1 [nvarchar] (3) NOT NULL, "
        str_Script += "	  "
        str_Script += "  cod_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_sous_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_produit [nvarchar] (15) NOT NULL,  "
        ' lib_lig_commande holds up to 50 characters, and crmk_commande_ach, crmk_facture and
        ' crmk_sta_com_fac give their lib_lig_commande the same width, so a label copied between
        ' them never overflows.
        str_Script += "  lib_lig_commande [nvarchar] (50) NOT NULL, "
        str_Script += "  cod_commercial [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_suivi_affaire [nvarchar] (10) NOT NULL, "
        ' cod_stat_1 to cod_stat_4 are 10 characters and match the keys of crmk_stat_1 to
        ' crmk_stat_4. Each statistic column has its own lookup table, so the same code may carry
        ' a different label in each.
        str_Script += "  cod_stat_1 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_2 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_3 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_4 [nvarchar] (10) NOT NULL, "
        ' date_liv_souhaitee and date_liv_confirmee are NOT NULL with no default, so every order
        ' line needs a date value in both, even if no delivery date has been confirmed yet.
        str_Script += "  date_liv_souhaitee [datetime]  NOT NULL, "
        str_Script += "  date_liv_confirmee [datetime]  NOT NULL, "
        ' commande_soldee is tinyint here and smallint in crmk_commande_ach. The same column name
        ' accepts 0 to 255 on a sales order and -32,768 to 32,767 on a purchase order.
        str_Script += "  commande_soldee [tinyint] NOT NULL,  "
        str_Script += " "
        ' decimal(16,5) keeps 11 integer digits and 5 decimals, up to 99,999,999,999.99999.
        str_Script += "  prix_vente_dev decimal(16,5) NOT NULL, "
        str_Script += "  cod_devise [nvarchar] (3) NOT NULL,  "
        ' cod_unite_vente is 3 characters, the width of crmk_unite_vente's key, and cod_devise
        ' just above is 3 characters like crmk_devise's key.
        str_Script += "  cod_unite_vente [nvarchar] (3) NOT NULL, "
        ' taux_remise and taux_escompte are decimal(5,2), up to 999.99. A rate of 100.00 fits,
        ' while 1,000 overflows.
        str_Script += "  taux_remise decimal(5,2) NOT NULL, "
        str_Script += "  taux_escompte decimal(5,2) NOT NULL,  "
        ' decimal(18,2) amounts keep 16 integer digits, up to 9,999,999,999,999,999.99.
        str_Script += "  mtt_cde_brut_dev decimal(18,2) NOT NULL, "
        ' mtt_cde_brut_dev, mtt_cde_rist_dev and mtt_cde_net_dev are independent NOT NULL columns.
        ' No constraint requires the net amount to equal brut minus rist, so the figures stored
        ' are exactly the ones the loader supplies.
        str_Script += "  mtt_cde_rist_dev decimal(18,2) NOT NULL, "
        str_Script += "  mtt_cde_net_dev decimal(18,2) NOT NULL,  "
        ' The four qte_ columns share decimal(13,3), up to 9,999,999,999.999. The type is signed,
        ' so negative quantities are accepted as they come.
        str_Script += "  qte_commandee decimal(13,3) NOT NULL, "
        str_Script += "  qte_livree decimal(13,3) NOT NULL, "
        str_Script += "  qte_facturee decimal(13,3) NOT NULL, "
        str_Script += "  qte_retournee decimal(13,3) NOT NULL,  "
        ' mtt_cde, mtt_liv, mtt_fac and mtt_ret each come as brut, rist and net, twelve
        ' decimal(18,2) columns in all. At 9 bytes each they take 108 bytes of every row.
        str_Script += "  mtt_cde_brut decimal(18,2) NOT NULL, "
        str_Script += "  mtt_cde_rist decimal(18,2) NOT NULL, "
        str_Script += "    mtt_cde_net decimal(18,2) NOT NULL, "
        str_Script += "    mtt_liv_brut decimal(18,2) NOT NULL, "
        str_Script += "  mtt_liv_rist decimal(18,2) NOT NULL, "
        str_Script += "    mtt_liv_net decimal(18,2) NOT NULL, "
        str_Script += "    mtt_fac_brut decimal(18,2) NOT NULL, "
        str_Script += "  mtt_fac_rist decimal(18,2) NOT NULL, "
        str_Script += "    mtt_fac_net decimal(18,2) NOT NULL, "
        str_Script += "    mtt_ret_brut decimal(18,2) NOT NULL, "
        str_Script += "  mtt_ret_rist decimal(18,2) NOT NULL, "
        str_Script += "    mtt_ret_net decimal(18,2) NOT NULL, "
        ' decimal(10,3) keeps 7 integer digits, up to 9,999,999.999.
        str_Script += "    poids_uni_brut decimal(10,3) NOT NULL, "
        ' poids_uni_net, surface_uni_brute and surface_uni_nette share the decimal(10,3) range of
        ' poids_uni_brut, so 10,000,000 overflows any of them.
        str_Script += "  poids_uni_net decimal(10,3) NOT NULL, "
        str_Script += "  surface_uni_brute decimal(10,3) NOT NULL, "
        str_Script += "  surface_uni_nette decimal(10,3) NOT NULL,  "
        ' cod_pays opens the customer location and classification codes. From here to cod_naf the
        ' widths match those of crmk_devis: 2, 6, 10, 10, 10, 3, 3, 3 and 6 characters.
        str_Script += "  cod_pays          [nvarchar] (2) NOT NULL, "
        ' This fragment and the ones after it start with no leading space. They parse only because
        ' the previous fragment ends with a comma and space.
        str_Script += "cod_postal_fr     [nvarchar] (6) NOT NULL, "
        str_Script += "cod_sect_geo      [nvarchar] (10) NOT NULL, "
        str_Script += "cod_sect_activite [nvarchar] (10) NOT NULL, "
        str_Script += "cod_categorie     [nvarchar] (10) NOT NULL, "
        str_Script += "cod_cl_zpar1      [nvarchar] (3) NOT NULL, "
        str_Script += "cod_cl_zpar2      [nvarchar] (3) NOT NULL, "
        str_Script += "cod_cl_zpar3      [nvarchar] (3) NOT NULL, "
        str_Script += "cod_naf           [nvarchar] (6) NOT NULL, "
        ' qte_reste_a_liv and qte_reste_a_fac are stored, not computed. They keep whatever the
        ' loader wrote even when qte_commandee, qte_livree or qte_facturee on the same row change
        ' later.
        str_Script += "qte_reste_a_liv   decimal(13,3) NOT NULL, "
        str_Script += "qte_reste_a_fac   decimal(13,3) NOT NULL, "
        ' The six mtt_rsta_ amounts are decimal(18,2) like the other amounts. The liv and fac
        ' groups each have brut, rist and net, and, as with qte_reste_a_liv, nothing derives them
        ' from the other columns.
        str_Script += "mtt_rsta_liv_brut decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_liv_rist decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_liv_net  decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_brut decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_rist decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_net  decimal(18,2) NOT NULL, "
        str_Script += "cod_groupe_erp    [nvarchar] (10) NOT NULL, "
        ' cde_commerciale and cde_production are tinyint NOT NULL. The table does not restrict
        ' them to 0 or 1, and it does not stop both from being set on one line.
        str_Script += "cde_commerciale   [tinyint] NOT NULL, "
        str_Script += "cde_production    [tinyint] NOT NULL, "

        ' In this table the ten configurable columns sit in the middle of the column list, not
        ' near the end as in crmk_devis. Inserts that name their columns are unaffected, but an
        ' INSERT without a column list has to follow this exact order.
        str_Script += "axe_conf_1         [nvarchar] (50), "
        str_Script += "axe_conf_2         [nvarchar] (50), "
        str_Script += "axe_conf_3         [nvarchar] (50), "
        str_Script += "axe_conf_4         [nvarchar] (50), "
        str_Script += "axe_conf_5         [nvarchar] (50), "
        str_Script += "mesure_conf_1      [decimal]  (19,3), "
        str_Script += "mesure_conf_2      [decimal]  (19,3), "
        str_Script += "mesure_conf_3      [decimal]  (19,3), "
        str_Script += "mesure_conf_4      [decimal]  (19,3), "
        str_Script += "mesure_conf_5      [decimal]  (19,3), "

        ' The leading space is harmless. The _fac group, and the _liv group after it, repeat the
        ' customer, country, postal code and sector widths of the plain columns: 10, 2, 6 and 10
        ' characters.
        str_Script += " cod_societe_fac       [nvarchar] (10) NOT NULL, "
        str_Script += "cod_pays_fac          [nvarchar] (2) NOT NULL,  "
        str_Script += "cod_postal_fr_fac     [nvarchar] (6) NOT NULL, "
        str_Script += "cod_sect_geo_fac      [nvarchar] (10) NOT NULL, "
        str_Script += "cod_societe_liv       [nvarchar] (10) NOT NULL, "
        str_Script += "cod_pays_liv          [nvarchar] (2) NOT NULL,  "
        str_Script += "cod_postal_fr_liv     [nvarchar] (6) NOT NULL, "
        str_Script += "cod_sect_geo_liv      [nvarchar] (10) NOT NULL, "
        ' cod_commercial_cli is 3 characters here, as in crmk_devis and crmk_facture, while
        ' crmk_sta_com_fac gives it 10. A 4- to 10-character value fits only that last table.
        str_Script += "cod_commercial_cli    [nvarchar] (3) NOT NULL, "
        ' cod_qualite_mat is 15 characters, the key width of crmk_qualite_mat. cod_fam_qual and
        ' cod_sous_fam_qual are 3 characters each, matching crmk_fam_qual and the two-code key of
        ' crmk_sous_fam_qual.
        str_Script += "cod_qualite_mat       [nvarchar] (15) NOT NULL, "
        str_Script += "cod_fam_qual          [nvarchar] (3) NOT NULL, "
        str_Script += "cod_sous_fam_qual     [nvarchar] (3) NOT NULL, "
        ' ref_prod_client allows 20 characters and lib_prod_client 40. crmk_facture,
        ' crmk_commande_ach and crmk_sta_com_fac use the same widths.
        str_Script += "ref_prod_client       [nvarchar] (20) NOT NULL, "
        str_Script += "lib_prod_client       [nvarchar] (40) NOT NULL, "
        ' qte_lancee, qte_fabriquee and qte_reste_a_fab are stored decimal(13,3) values. Like
        ' qte_reste_a_liv, the remaining quantity is not computed from the other two.
        str_Script += "qte_lancee            decimal(13,3) NOT NULL, "
        str_Script += "qte_fabriquee         decimal(13,3) NOT NULL, "
        str_Script += "qte_reste_a_fab       decimal(13,3) NOT NULL, "
        ' fabrication_soldee is smallint while commande_soldee on the same row is tinyint, so the
        ' two columns accept different ranges of values.
        str_Script += "fabrication_soldee    [smallint] NOT NULL, "
        ' mtt_prx_revient keeps 5 decimals, like prix_vente_dev, so 12.123456 is stored as
        ' 12.12346.
        str_Script += "mtt_prx_revient       decimal(16,5) NOT NULL, "
        str_Script += "cod_amalgame          [nvarchar] (3) NOT NULL, "
        ' date_histo and date_cloture are NOT NULL with no default, so every line needs a value in
        ' both. dossier_histo and dossier_clos are tinyint columns that accept anything from 0 to
        ' 255.
        str_Script += "date_histo            [datetime]  NOT NULL, "
        str_Script += "date_cloture          [datetime]  NOT NULL, "
        str_Script += "dossier_histo         [tinyint] NOT NULL, "
        ' This is the last column and has no trailing comma; the closing parenthesis follows in
        ' the next fragment.
        str_Script += "dossier_clos          [tinyint] NOT NULL"
        str_Script += " ); "

        ' The crmk_commande statement becomes the second entry, right after crmk_devis. Its
        ' indexes and key are added much later in the list, so between the two points the table
        ' has no constraint beyond NOT NULL.
        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_commande_2
        'Commande \ mesures généralistes
        '*****************************************

        str_Script = ""
        ' This table holds only the key columns, annule, num_bloc_data, date_maj_record and the
        ' hundred mesure_erp columns. It pairs with crmk_commande by key.
        str_Script += " CREATE TABLE crmk_commande_2 ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        ' These three columns match crmk_commande's key, and they form the clustered primary key
        ' added later.
        str_Script += "  num_commande [nvarchar] (10) NOT NULL, "
        str_Script += "  lig_commande [smallint] NOT NULL, "
        ' num_bloc_data is stored separately here and indexed by ixk_commande_2_1. Nothing forces
        ' it to equal the num_bloc_data of the matching crmk_commande row.
        str_Script += "  num_bloc_data [nvarchar] (5)  NOT NULL, "
        ' annule is smallint, as in crmk_commande. No constraint ties the two tables' values
        ' together either.
        str_Script += "  annule [smallint] NOT NULL, "
        ' date_maj_record is NOT NULL here but carries no index in this table, whereas it is the
        ' clustered key of crmk_commande.
        str_Script += "  date_maj_record [datetime]  NOT NULL,  "

        ' mesure_erp_001 to mesure_erp_100 are decimal(16,6): 10 integer digits and 6 decimals, up
        ' to 9,999,999,999.999999. Each takes 9 bytes, so the hundred columns use up to 900 bytes
        ' of SQL Server's 8,060-byte in-row limit per row. They state no nullability, so the
        ' session default decides whether they take NULL.
        str_Script += "  mesure_erp_001        decimal(16,6), "
        ' Names run from 001 to 100 with zero padding, so sorting the column names as text gives
        ' the same order as their numbers. mesure_erp_010 sorts after mesure_erp_009, whereas an
        ' unpadded mesure_erp_10 would sort before mesure_erp_9.
        str_Script += "  mesure_erp_002        decimal(16,6), "
        str_Script += "  mesure_erp_003        decimal(16,6), "
        str_Script += "  mesure_erp_004        decimal(16,6), "
        str_Script += "  mesure_erp_005        decimal(16,6), "
        str_Script += "  mesure_erp_006        decimal(16,6), "
        str_Script += "  mesure_erp_007        decimal(16,6), "
        str_Script += "  mesure_erp_008        decimal(16,6), "
        str_Script += "  mesure_erp_009        decimal(16,6), "
        str_Script += "  mesure_erp_010        decimal(16,6), "
        ' A value with more than six decimals is rounded to six, so 0.1234567 is stored as
        ' 0.123457. A value of 12,345,678,901 overflows, because it needs 11 integer digits and
        ' the type allows 10.
        str_Script += "  mesure_erp_011        decimal(16,6), "
        str_Script += "  mesure_erp_012        decimal(16,6), "
        str_Script += "  mesure_erp_013        decimal(16,6), "
        str_Script += "  mesure_erp_014        decimal(16,6), "
        str_Script += "  mesure_erp_015        decimal(16,6), "
        str_Script += "  mesure_erp_016        decimal(16,6), "
        str_Script += "  mesure_erp_017        decimal(16,6), "
        str_Script += "  mesure_erp_018        decimal(16,6), "
        str_Script += "  mesure_erp_019        decimal(16,6), "
        str_Script += "  mesure_erp_020        decimal(16,6), "
        str_Script += "  mesure_erp_021        decimal(16,6), "
        str_Script += "  mesure_erp_022        decimal(16,6), "
        str_Script += "  mesure_erp_023        decimal(16,6), "
        str_Script += "  mesure_erp_024        decimal(16,6), "
        str_Script += "  mesure_erp_025        decimal(16,6), "
        str_Script += "  mesure_erp_026        decimal(16,6), "
        str_Script += "  mesure_erp_027        decimal(16,6), "
        str_Script += "  mesure_erp_028        decimal(16,6), "
        str_Script += "  mesure_erp_029        decimal(16,6), "
        str_Script += "  mesure_erp_030        decimal(16,6), "
        str_Script += "  mesure_erp_031        decimal(16,6), "
        str_Script += "  mesure_erp_032        decimal(16,6), "
        str_Script += "  mesure_erp_033        decimal(16,6), "
        str_Script += "  mesure_erp_034        decimal(16,6), "
        str_Script += "  mesure_erp_035        decimal(16,6), "
        str_Script += "  mesure_erp_036        decimal(16,6), "
        str_Script += "  mesure_erp_037        decimal(16,6), "
        str_Script += "  mesure_erp_038        decimal(16,6), "
        str_Script += "  mesure_erp_039        decimal(16,6), "
        str_Script += "  mesure_erp_040        decimal(16,6), "
        str_Script += "  mesure_erp_041        decimal(16,6), "
        str_Script += "  mesure_erp_042        decimal(16,6), "
        str_Script += "  mesure_erp_043        decimal(16,6), "
        str_Script += "  mesure_erp_044        decimal(16,6), "
        str_Script += "  mesure_erp_045        decimal(16,6), "
        str_Script += "  mesure_erp_046        decimal(16,6), "
        str_Script += "  mesure_erp_047        decimal(16,6), "
        str_Script += "  mesure_erp_048        decimal(16,6), "
        str_Script += "  mesure_erp_049        decimal(16,6), "
        str_Script += "  mesure_erp_050        decimal(16,6), "
        str_Script += "  mesure_erp_051        decimal(16,6), "
        str_Script += "  mesure_erp_052        decimal(16,6), "
        str_Script += "  mesure_erp_053        decimal(16,6), "
        str_Script += "  mesure_erp_054        decimal(16,6), "
        str_Script += "  mesure_erp_055        decimal(16,6), "
        str_Script += "  mesure_erp_056        decimal(16,6), "
        str_Script += "  mesure_erp_057        decimal(16,6), "
        str_Script += "  mesure_erp_058        decimal(16,6), "
        str_Script += "  mesure_erp_059        decimal(16,6), "
        str_Script += "  mesure_erp_060        decimal(16,6), "
        str_Script += "  mesure_erp_061        decimal(16,6), "
        str_Script += "  mesure_erp_062        decimal(16,6), "
        str_Script += "  mesure_erp_063        decimal(16,6), "
        str_Script += "  mesure_erp_064        decimal(16,6), "
        str_Script += "  mesure_erp_065        decimal(16,6), "
        str_Script += "  mesure_erp_066        decimal(16,6), "
        str_Script += "  mesure_erp_067        decimal(16,6), "
        str_Script += "  mesure_erp_068        decimal(16,6), "
        str_Script += "  mesure_erp_069        decimal(16,6), "
        str_Script += "  mesure_erp_070        decimal(16,6), "
        str_Script += "  mesure_erp_071        decimal(16,6), "
        str_Script += "  mesure_erp_072        decimal(16,6), "
        str_Script += "  mesure_erp_073        decimal(16,6), "
        str_Script += "  mesure_erp_074        decimal(16,6), "
        str_Script += "  mesure_erp_075        decimal(16,6), "
        str_Script += "  mesure_erp_076        decimal(16,6), "
        str_Script += "  mesure_erp_077        decimal(16,6), "
        str_Script += "  mesure_erp_078        decimal(16,6), "
        str_Script += "  mesure_erp_079        decimal(16,6), "
        str_Script += "  mesure_erp_080        decimal(16,6), "
        str_Script += "  mesure_erp_081        decimal(16,6), "
        str_Script += "  mesure_erp_082        decimal(16,6), "
        str_Script += "  mesure_erp_083        decimal(16,6), "
        str_Script += "  mesure_erp_084        decimal(16,6), "
        str_Script += "  mesure_erp_085        decimal(16,6), "
        str_Script += "  mesure_erp_086        decimal(16,6), "
        str_Script += "  mesure_erp_087        decimal(16,6), "
        str_Script += "  mesure_erp_088        decimal(16,6), "
        str_Script += "  mesure_erp_089        decimal(16,6), "
        str_Script += "  mesure_erp_090        decimal(16,6), "
        str_Script += "  mesure_erp_091        decimal(16,6), "
        str_Script += "  mesure_erp_092        decimal(16,6), "
        str_Script += "  mesure_erp_093        decimal(16,6), "
        str_Script += "  mesure_erp_094        decimal(16,6), "
        str_Script += "  mesure_erp_095        decimal(16,6), "
        str_Script += "  mesure_erp_096        decimal(16,6), "
        str_Script += "  mesure_erp_097        decimal(16,6), "
        str_Script += "  mesure_erp_098        decimal(16,6), "
        str_Script += "  mesure_erp_099        decimal(16,6), "
        ' This is the last column and has no trailing comma. Adding mesure_erp_101 means putting a
        ' comma on this line first.
        str_Script += "  mesure_erp_100        decimal(16,6) "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_facture
        'Facture \ dimensions + faits + mesures
        '*****************************************

        str_Script = ""
        ' Its key is (id_env, num_facture, lig_facture), and it is clustered on date_maj_record.
        ' Unlike crmk_commande, this table has no annule column.
        str_Script += " CREATE TABLE crmk_facture ( "
        ' id_env, num_facture and lig_facture have the order key's types, tinyint, nvarchar(10)
        ' and smallint, and form PK_facture. They must stay NOT NULL for that key to be added.
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  num_facture [nvarchar] (10) NOT NULL, "
        ' lig_facture is smallint, so an invoice keeps positive line numbers up to 32,767.
        str_Script += "  lig_facture [smallint]  NOT NULL, "
        str_Script += "  num_bloc_data [nvarchar] (5)  NOT NULL, "
        ' date_maj_record is NOT NULL here and carries the clustered index added later.
        str_Script += "  date_maj_record [datetime]  NOT NULL,   "
        str_Script += " "
        str_Script += "  facture_avoir [nvarchar] (1) NOT NULL, "
        str_Script += "  cod_societe [nvarchar] (10) NOT NULL, "
        ' date_facture and date_echeance are NOT NULL with no default, so every invoice line must
        ' carry both dates within the datetime range from 1753 to 9999.
        str_Script += "  date_facture [datetime]  NOT NULL, "
        ' cod_mode_reglem and cod_echeance are 10 characters, as in the order tables and in the
        ' keys of crmk_mode_reglem and crmk_echeance.
        str_Script += "  cod_mode_reglem [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_echeance [nvarchar] (10) NOT NULL, "
        str_Script += "  date_echeance [datetime]  NOT NULL, "
        str_Script += "  cod_suivi_affaire [nvarchar] (10) NOT NULL,  "
        str_Script += " "
        ' num_commande and lig_commande are plain columns here, not part of the key and not backed
        ' by a foreign key. Several invoice lines may point at the same order line, and nothing
        ' requires that order line to exist in crmk_commande.
        str_Script += "  num_commande [nvarchar] (10) NOT NULL, "
        str_Script += "  lig_commande [smallint] NOT NULL, "
        ' cod_famille, cod_sous_famille and cod_produit keep the order widths of 10, 10 and 15
        ' characters. lib_lig_commande reuses the order label's name and width.
        str_Script += "  cod_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_sous_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_produit [nvarchar] (15) NOT NULL,  "
        str_Script += "   lib_lig_commande [nvarchar] (50) NOT NULL, "
        str_Script += "  cod_commercial [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_1 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_2 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_3 [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_stat_4 [nvarchar] (10) NOT NULL, "
        str_Script += "  "
        ' cod_devise comes before prix_vente_dev here but after it in crmk_commande. The order
        ' matters only to an INSERT without a column list.
        str_Script += "  cod_devise [nvarchar] (3) NOT NULL, "
        str_Script += "  prix_vente_dev decimal(16,5) NOT NULL, "
        str_Script += "  cod_unite_vente [nvarchar] (3) NOT NULL, "
        str_Script += "  taux_remise decimal(5,2) NOT NULL, "
        str_Script += "  taux_escompte decimal(5,2) NOT NULL,  "
        str_Script += "   "
        ' The invoice carries only fac amounts, in a _dev set and a plain set. crmk_commande
        ' carries separate cde, liv, fac and ret sets.
        str_Script += "  mtt_fac_brut_dev decimal(18,2) NOT NULL, "
        str_Script += "  mtt_fac_rist_dev decimal(18,2) NOT NULL, "
        str_Script += "  mtt_fac_net_dev  decimal(18,2) NOT NULL, "
        str_Script += "   "
        ' qte_facturee is the only quantity column of the invoice line, decimal(13,3). Unlike
        ' crmk_commande, the table has no ordered, delivered or returned quantity.
        str_Script += "  qte_facturee decimal(13,3) NOT NULL,  "
        str_Script += "   "
        str_Script += "  mtt_fac_brut decimal(18,2) NOT NULL, "
        str_Script += "  mtt_fac_rist decimal(18,2) NOT NULL, "
        str_Script += "  mtt_fac_net  decimal(18,2) NOT NULL, "
        str_Script += "  "
        ' The poids and surface columns repeat crmk_commande's decimal(10,3) unit weights and
        ' surfaces, with the same 9,999,999.999 ceiling.
        str_Script += "  poids_uni_brut decimal(10,3) NOT NULL, "
        str_Script += "  poids_uni_net  decimal(10,3) NOT NULL, "
        str_Script += "  surface_uni_brute decimal(10,3) NOT NULL, "
        str_Script += "  surface_uni_nette decimal(10,3) NOT NULL,  "
        str_Script += " "
        ' This fragment starts without a space and follows a whitespace-only fragment, so its
        ' first token stays apart from the previous one only through those spaces. The country to
        ' NAF codes keep the widths used in crmk_commande.
        str_Script += "cod_pays          [nvarchar] (2) NOT NULL, "
        str_Script += " cod_postal_fr     [nvarchar] (6) NOT NULL, "
        str_Script += " cod_sect_geo      [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sect_activite [nvarchar] (10) NOT NULL, "
        str_Script += " cod_categorie     [nvarchar] (10) NOT NULL, "
        str_Script += " cod_cl_zpar1      [nvarchar] (3) NOT NULL, "
        str_Script += " cod_cl_zpar2      [nvarchar] (3) NOT NULL, "
        str_Script += " cod_cl_zpar3      [nvarchar] (3) NOT NULL, "
        str_Script += " cod_naf           [nvarchar] (6) NOT NULL, "
        ' cod_zone_param_c1 sits among the customer codes here, while crmk_commande declares it
        ' near the top. Its width is 3 characters in both.
        str_Script += " cod_zone_param_c1 [nvarchar] (3) NOT NULL, "
        ' mtt_base_commis and mtt_commission are plain stored amounts. No constraint checks one
        ' against the other, so a commission larger than its base is stored as given.
        str_Script += " mtt_base_commis decimal(18,2) NOT NULL, "
        str_Script += " mtt_commission decimal(18,2) NOT NULL, "
        str_Script += " cod_groupe_erp [nvarchar] (10) NOT NULL, "

        ' The ten configurable columns come before the _fac columns, as in crmk_commande, and have
        ' the same types.
        str_Script += " axe_conf_1         [nvarchar] (50), "
        str_Script += " axe_conf_2         [nvarchar] (50), "
        str_Script += " axe_conf_3         [nvarchar] (50), "
        str_Script += " axe_conf_4         [nvarchar] (50), "
        str_Script += " axe_conf_5         [nvarchar] (50), "
        str_Script += " mesure_conf_1      [decimal]  (19,3), "
        str_Script += " mesure_conf_2      [decimal]  (19,3), "
        str_Script += " mesure_conf_3      [decimal]  (19,3), "
        str_Script += " mesure_conf_4      [decimal]  (19,3), "
        str_Script += " mesure_conf_5      [decimal]  (19,3), "

        str_Script += "  "
        ' The invoice keeps only the _fac address group and has no _liv group, unlike
        ' crmk_commande.
        str_Script += " cod_societe_fac    [nvarchar] (10) NOT NULL, "
        str_Script += " cod_pays_fac       [nvarchar] (2)  NOT NULL, "
        str_Script += " cod_postal_fr_fac  [nvarchar] (6)  NOT NULL, "
        ' cod_sect_geo_fac is 3 characters here, against 10 for the same column in crmk_commande
        ' and crmk_sta_com_fac and for the key of crmk_sect_geo. A sector code of 4 to 10
        ' characters fits those but fails here.
        str_Script += " cod_sect_geo_fac   [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_commercial_cli [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_qualite_mat    [nvarchar] (15) NOT NULL, "
        str_Script += " cod_fam_qual       [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_sous_fam_qual  [nvarchar] (3)  NOT NULL, "
        str_Script += " ref_prod_client    [nvarchar] (20) NOT NULL, "
        str_Script += " lib_prod_client    [nvarchar] (40) NOT NULL, "
        str_Script += "  "
        ' pourc_reglement is decimal(6,3): up to 999.999 with three decimals kept, so 33.3333 is
        ' stored as 33.333.
        str_Script += " pourc_reglement    decimal(6,3)    NOT NULL, "
        ' date_reglement is NOT NULL with no default, so every row needs a date value there.
        ' facture_reglee after it holds one character.
        str_Script += " date_reglement     [datetime]      NOT NULL, "
        ' This is the last column and has no trailing comma. A new column after it needs a comma
        ' here.
        str_Script += " facture_reglee     [nvarchar] (1)  NOT NULL "
        str_Script += " ); "

        _al_Script.Add(str_Script)


        '*****************************************
        'TABLE : crmk_commande_ach
        '*****************************************

        str_Script = ""

        ' Types here are written without brackets, such as tinyint and nvarchar(10). SQL Server
        ' reads them exactly like [tinyint] and [nvarchar] (10) elsewhere, and this table mixes
        ' both forms.
        str_Script += "CREATE TABLE crmk_commande_ach ( id_env tinyint NOT NULL, "
        ' num_commande_ach and lig_commande_ach use the nvarchar(10) and smallint shape of the
        ' sales order key under their own names. Together with id_env they form PK_commande_ach.
        str_Script += "num_commande_ach     nvarchar(10) NOT NULL, "
        str_Script += "lig_commande_ach     smallint NOT NULL, "
        ' num_bloc_data is indexed by the non-unique ixk_commande_ach_1, added after the clustered
        ' index on date_maj_record.
        str_Script += "num_bloc_data        nvarchar(5)  NOT NULL, "
        ' annule is smallint, as in crmk_commande and crmk_commande_2, and not tinyint as in
        ' crmk_devis.
        str_Script += "annule               smallint NOT NULL, "
        str_Script += "date_maj_record      datetime  NOT NULL, "
        ' cod_fournisseur is 10 characters, the width of crmk_fournisseur's key.
        str_Script += "cod_fournisseur      nvarchar(10) NOT NULL, "
        str_Script += "date_commande        datetime  NOT NULL, "
        ' ref_fournisseur takes up to 15 characters, the same as reference_client in
        ' crmk_commande.
        str_Script += "ref_fournisseur      nvarchar(15) NOT NULL, "
        ' cod_type_cde_ach is 10 characters and cod_param_c1_ach is 3. They match the keys of
        ' crmk_type_cde_ach and crmk_param_c1_ach.
        str_Script += "cod_type_cde_ach     nvarchar(10) NOT NULL, "
        str_Script += "cod_param_c1_ach     nvarchar(3) NOT NULL, "
        str_Script += "cod_mode_reglem      nvarchar(10) NOT NULL, "
        str_Script += "cod_echeance         nvarchar(10) NOT NULL, "
        ' cod_fam_ach and cod_sous_fam_ach fit the two-code key of crmk_sous_fam_ach.
        ' cod_produit_ach is 15 characters, like the key of crmk_produit_ach.
        str_Script += "cod_fam_ach          nvarchar(10) NOT NULL, "
        str_Script += "cod_sous_fam_ach     nvarchar(10) NOT NULL, "
        str_Script += "cod_produit_ach      nvarchar(15) NOT NULL, "
        str_Script += "lib_lig_commande     nvarchar(50) NOT NULL, "
        ' num_of_affectation allows 50 characters, far wider than num_commande_ach's 10, and
        ' belongs to no key or index.
        str_Script += "num_of_affectation   nvarchar(50) NOT NULL, "
        ' cod_acheteur and cod_signataire are 10 characters, the key widths of crmk_acheteur and
        ' crmk_signataire.
        str_Script += "cod_acheteur         nvarchar(10) NOT NULL, "
        str_Script += "cod_signataire       nvarchar(10) NOT NULL, "
        str_Script += "cod_stat_1           nvarchar(10) NOT NULL, "
        str_Script += "cod_stat_2           nvarchar(10) NOT NULL, "
        str_Script += "cod_stat_3           nvarchar(10) NOT NULL, "
        str_Script += "cod_stat_4           nvarchar(10) NOT NULL, "
        ' cod_centre_cout is 10 characters, matching crmk_centre_cout. num_sect_analytiq, also 10,
        ' has no lookup table in this list.
        str_Script += "cod_centre_cout      nvarchar(10) NOT NULL, "
        str_Script += "num_sect_analytiq    nvarchar(10) NOT NULL, "
        ' longueur, largeur_laize and poids_uni share decimal(10,3), up to 9,999,999.999.
        str_Script += "longueur             decimal(10,3) NOT NULL, "
        str_Script += "largeur_laize        decimal(10,3) NOT NULL, "
        str_Script += "poids_uni            decimal(10,3) NOT NULL, "
        str_Script += "cod_qualite_mat      nvarchar(15)  NOT NULL, "
        ' date_liv_souhaite and date_liv_confirme drop the final e of crmk_commande's
        ' date_liv_souhaitee and date_liv_confirmee. A query written for both tables has to use
        ' each table's own spelling.
        str_Script += "date_liv_souhaite    datetime  NOT NULL, "
        str_Script += " date_liv_confirme    datetime  NOT NULL, "
        str_Script += "date_liv_reelle      datetime  NOT NULL, "
        ' commande_soldee is smallint here and tinyint in crmk_commande.
        str_Script += "commande_soldee      smallint  NOT NULL, "
        ' prix_ach_dev keeps five decimals, up to 99,999,999,999.99999, so 1.234567 is stored as
        ' 1.23457.
        str_Script += "prix_ach_dev         decimal(16,5) NOT NULL, "
        str_Script += "cod_devise           nvarchar(3) NOT NULL, "
        ' cod_unite_uti and cod_unite_ach are 3 characters, the key widths of crmk_unite_uti and
        ' crmk_unite_ach.
        str_Script += "cod_unite_uti        nvarchar(3) NOT NULL, "
        str_Script += "cod_unite_ach        nvarchar(3) NOT NULL, "
        ' coef_conv_uti_ach is decimal(13,5): 8 integer digits, up to 99,999,999.99999.
        str_Script += "coef_conv_uti_ach    decimal(13,5) NOT NULL, "
        ' taux_remise is decimal(5,2), up to 999.99. This table has no taux_escompte column.
        str_Script += "taux_remise          decimal(5,2) NOT NULL, "
        ' The amount columns follow crmk_commande's layout of cde, liv, fac and ret sets. The six
        ' mtt_rsta_ columns come right after the ret set here.
        str_Script += "mtt_cde_brut_dev     decimal(18,2) NOT NULL, "
        str_Script += "mtt_cde_rist_dev     decimal(18,2) NOT NULL, "
        str_Script += "mtt_cde_net_dev      decimal(18,2) NOT NULL, "
        str_Script += "qte_commandee        decimal(13,3) NOT NULL, "
        str_Script += "qte_livree           decimal(13,3) NOT NULL, "
        str_Script += "qte_facturee         decimal(13,3) NOT NULL, "
        str_Script += "qte_retournee        decimal(13,3) NOT NULL, "
        ' qte_reste_a_liv and qte_reste_a_fac sit right after the other quantities here, while
        ' crmk_commande places them after cod_naf. Only an INSERT without a column list depends on
        ' that position.
        str_Script += "qte_reste_a_liv      decimal(13,3) NOT NULL, "
        str_Script += "qte_reste_a_fac      decimal(13,3) NOT NULL, "
        str_Script += "mtt_cde_brut         decimal(18,2) NOT NULL, "
        str_Script += "mtt_cde_rist         decimal(18,2) NOT NULL, "
        str_Script += "mtt_cde_net          decimal(18,2) NOT NULL, "
        str_Script += "mtt_liv_brut         decimal(18,2) NOT NULL, "
        str_Script += "mtt_liv_rist         decimal(18,2) NOT NULL, "
        str_Script += "mtt_liv_net          decimal(18,2) NOT NULL, "
        str_Script += "mtt_fac_brut         decimal(18,2) NOT NULL, "
        str_Script += "mtt_fac_rist         decimal(18,2) NOT NULL, "
        str_Script += "mtt_fac_net          decimal(18,2) NOT NULL, "
        str_Script += "mtt_ret_brut         decimal(18,2) NOT NULL, "
        str_Script += "mtt_ret_rist         decimal(18,2) NOT NULL, "
        str_Script += "mtt_ret_net          decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_liv_brut    decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_liv_rist    decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_liv_net     decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_brut    decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_rist    decimal(18,2) NOT NULL, "
        str_Script += "mtt_rsta_fac_net     decimal(18,2) NOT NULL, "
        ' The customer codes stop at cod_naf. This table has no cod_cl_zpar columns and no
        ' cod_groupe_erp, so a query shared with crmk_commande cannot select them here.
        str_Script += "cod_pays             nvarchar(2) NOT NULL, "
        str_Script += "cod_postal_fr        nvarchar(6) NOT NULL, "
        str_Script += "cod_sect_geo         nvarchar(10) NOT NULL, "
        str_Script += "cod_sect_activite    nvarchar(10) NOT NULL, "
        str_Script += "cod_categorie        nvarchar(10) NOT NULL, "
        str_Script += "cod_naf              nvarchar(6) NOT NULL, "

        str_Script += "axe_conf_1           nvarchar(50), "
        str_Script += "axe_conf_2           nvarchar(50), "
        str_Script += "axe_conf_3           nvarchar(50), "
        str_Script += "axe_conf_4           nvarchar(50), "
        str_Script += "axe_conf_5           nvarchar(50), "
        str_Script += "mesure_conf_1        decimal(19,3), "
        str_Script += "mesure_conf_2        decimal(19,3), "
        str_Script += "mesure_conf_3        decimal(19,3), "
        str_Script += "mesure_conf_4        decimal(19,3), "
        str_Script += "mesure_conf_5        decimal(19,3), "

        ' The bracketed form starts again here. It declares the same types as the unbracketed
        ' lines above.
        str_Script += " cod_fam_qual          [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_sous_fam_qual     [nvarchar] (3)  NOT NULL, "
        ' ref_prod_client and lib_prod_client keep the 20 and 40 widths of the sales tables.
        str_Script += " ref_prod_client       [nvarchar] (20) NOT NULL, "
        str_Script += " lib_prod_client       [nvarchar] (40) NOT NULL, "
        ' The closing parenthesis and semicolon share this fragment with the last column. A new
        ' column goes before cod_societe, or this line needs splitting and a comma added.
        str_Script += " cod_societe           [nvarchar] (10) NOT NULL);"

        _al_Script.Add(str_Script)


        '*****************************************
        'TABLE : crmk_sta_com_fac
        'Stastique commande facture 
        '*****************************************

        str_Script = ""
        ' Its key is (id_env, num_facture, lig_facture, lig_nomenclature), and it is clustered on
        ' date_maj_record.
        str_Script += " CREATE TABLE crmk_sta_com_fac ( "
        ' The leading spaces vary from one fragment to the next, and SQL Server ignores them.
        str_Script += "  id_env            [tinyint]  NOT NULL, "
        ' num_facture and lig_facture have the types of crmk_facture's columns, nvarchar(10) and
        ' smallint. A join on them plus id_env lines up with the first three columns of
        ' PK_sta_com_fac and with all of PK_facture.
        str_Script += " num_facture       [nvarchar] (10) NOT NULL, "
        str_Script += " lig_facture       [smallint] NOT NULL, "
        ' lig_nomenclature belongs to the primary key added later, so it must stay NOT NULL and
        ' differ between rows of the same invoice line.
        str_Script += " lig_nomenclature  [smallint] NOT NULL, "
        ' num_bloc_data is indexed by ixk_sta_com_fac_1, created after the clustered index on
        ' date_maj_record.
        str_Script += " num_bloc_data     [nvarchar] (5) NOT NULL, "
        str_Script += " date_maj_record   [datetime] NOT NULL,  "
        str_Script += "  "
        ' num_commande and lig_commande are plain columns here, as in crmk_facture, and belong to
        ' no key.
        str_Script += " num_commande      [nvarchar] (10) NOT NULL, "
        str_Script += " lig_commande      [smallint] NOT NULL, "
        str_Script += " facture_avoir     [nvarchar] (1) NOT NULL, "
        str_Script += " date_facture      [datetime] NOT NULL, "
        str_Script += " date_echeance     [datetime] NOT NULL, "
        str_Script += " cod_mode_reglem   [nvarchar] (10) NOT NULL, "
        str_Script += "  cod_echeance      [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' pourc_reglement, date_reglement and facture_reglee repeat the last three columns of
        ' crmk_facture with the same types. A settlement percentage of 1,000 overflows both.
        str_Script += " pourc_reglement   decimal(6,3)   NOT NULL, "
        str_Script += " date_reglement    [datetime]     NOT NULL, "
        str_Script += " facture_reglee    [nvarchar] (1) NOT NULL,  "
        str_Script += "  "
        ' cod_societe, cod_suivi_affaire, cod_zone_param_c1 and cod_type_commande keep
        ' crmk_commande's widths of 10, 10, 3 and 10 characters.
        str_Script += " cod_societe       [nvarchar] (10) NOT NULL, "
        str_Script += " cod_suivi_affaire [nvarchar] (10) NOT NULL, "
        str_Script += " cod_zone_param_c1 [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_type_commande [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' The classification codes match crmk_commande, but this table has no plain cod_pays,
        ' cod_postal_fr or cod_sect_geo. Locations come only in the three suffixed groups below.
        str_Script += " cod_sect_activite [nvarchar] (10) NOT NULL, "
        str_Script += " cod_categorie     [nvarchar] (10) NOT NULL, "
        str_Script += " cod_cl_zpar1      [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_cl_zpar2      [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_cl_zpar3      [nvarchar] (3)  NOT NULL, "
        str_Script += " cod_naf           [nvarchar] (6)  NOT NULL, "
        str_Script += " cod_groupe_erp    [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' Three location groups follow, with _cde, _liv and _fac suffixes. Each has a customer
        ' code of 10 characters, a country of 2, a postal code of 6 and a sector of 10.
        str_Script += " cod_societe_cde   [nvarchar] (10) NOT NULL, "
        str_Script += " cod_pays_cde      [nvarchar] (2)  NOT NULL, "
        str_Script += " cod_postal_fr_cde [nvarchar] (6)  NOT NULL, "
        str_Script += " cod_sect_geo_cde  [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        str_Script += " cod_societe_liv   [nvarchar] (10) NOT NULL, "
        str_Script += " cod_pays_liv      [nvarchar] (2)  NOT NULL, "
        str_Script += " cod_postal_fr_liv [nvarchar] (6)  NOT NULL, "
        str_Script += " cod_sect_geo_liv  [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        str_Script += " cod_societe_fac   [nvarchar] (10) NOT NULL, "
        str_Script += " cod_pays_fac      [nvarchar] (2)  NOT NULL, "
        str_Script += " cod_postal_fr_fac [nvarchar] (6)  NOT NULL, "
        str_Script += " cod_sect_geo_fac  [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' commercial, site, statut_rep and sfdv each come twice, plain and with _cli, and all
        ' eight columns are 10 characters wide.
        str_Script += " cod_commercial    [nvarchar] (10) NOT NULL, "
        str_Script += " cod_commercial_cli [nvarchar] (10) NOT NULL, "
        ' cod_site, cod_statut_rep and cod_sfdv match the 10-character keys of crmk_site,
        ' crmk_statut_rep and crmk_sfdv, and so do their _cli twins.
        str_Script += " cod_site          [nvarchar] (10) NOT NULL, "
        str_Script += " cod_site_cli      [nvarchar] (10) NOT NULL, "
        str_Script += " cod_statut_rep    [nvarchar] (10) NOT NULL, "
        str_Script += " cod_statut_rep_cli [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sfdv          [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sfdv_cli      [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' type_article takes 3 characters, and no table in this list is keyed on it.
        str_Script += " type_article      [nvarchar] (3) NOT NULL, "
        ' The product is described four ways, as fac, fab, compo_com and compo_tech. Each has a
        ' 15-character code and 10-character family and sub-family codes.
        str_Script += " cod_produit_fac   [nvarchar] (15) NOT NULL, "
        str_Script += " cod_fam_fac       [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sous_fam_fac  [nvarchar] (10) NOT NULL, "
        ' cod_produit_fab, cod_compo_com and cod_compo_tech match the 15-character keys of
        ' crmk_produit_fab, crmk_compo_com and crmk_compo_tech.
        str_Script += " cod_produit_fab   [nvarchar] (15) NOT NULL, "
        ' The fab, com and tech family tables have a smallint id_env while this table's id_env is
        ' tinyint. A join converts the tinyint implicitly, so values 0 to 255 match in both.
        str_Script += " cod_fam_fab       [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sous_fam_fab  [nvarchar] (10) NOT NULL, "
        str_Script += " cod_compo_com     [nvarchar] (15) NOT NULL, "
        str_Script += " cod_fam_com       [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sous_fam_com  [nvarchar] (10) NOT NULL, "
        str_Script += " cod_compo_tech    [nvarchar] (15) NOT NULL, "
        str_Script += " cod_fam_tech      [nvarchar] (10) NOT NULL, "
        str_Script += " cod_sous_fam_tech [nvarchar] (10) NOT NULL,  "
        ' cod_cannelure matches crmk_cannelure's 10-character key.
        str_Script += " cod_cannelure     [nvarchar] (10) NOT NULL, "
        str_Script += " ref_prod_client   [nvarchar] (20) NOT NULL, "
        str_Script += " lib_prod_client   [nvarchar] (40) NOT NULL, "
        str_Script += " lib_lig_commande  [nvarchar] (50) NOT NULL, "
        ' cod_stat_1 to cod_stat_4 keep the 10-character width used in the order and invoice
        ' tables and in crmk_stat_1 to crmk_stat_4.
        str_Script += " cod_stat_1        [nvarchar] (10) NOT NULL, "
        str_Script += " cod_stat_2        [nvarchar] (10) NOT NULL, "
        str_Script += " cod_stat_3        [nvarchar] (10) NOT NULL, "
        str_Script += " cod_stat_4        [nvarchar] (10) NOT NULL,  "
        str_Script += "  "
        ' mtt_fac_brut, mtt_fac_rist, mtt_fac_net, mtt_pr_prev and mtt_pr_reel are decimal(18,2),
        ' the invoice amount range. No constraint relates them to one another.
        str_Script += " mtt_fac_brut      decimal(18,2) NOT NULL, "
        str_Script += " mtt_fac_rist      decimal(18,2) NOT NULL, "
        str_Script += " mtt_fac_net       decimal(18,2) NOT NULL, "
        str_Script += " mtt_pr_prev       decimal(18,2) NOT NULL, "
        str_Script += " mtt_pr_reel       decimal(18,2) NOT NULL,  "
        str_Script += "  "
        ' qte_facturee_pf and qte_facturee_ens are separate decimal(13,3) quantities. The table
        ' does not compute either one from the other or from coef_nomenclature.
        str_Script += " qte_facturee_pf   decimal(13,3) NOT NULL, "
        str_Script += " qte_facturee_ens  decimal(13,3) NOT NULL, "
        ' coef_nomenclature is decimal(5,2), up to 999.99. Rounding applies, so 0.125 is stored as
        ' 0.13.
        str_Script += " coef_nomenclature decimal(5,2)  NOT NULL,  "
        str_Script += "  "
        ' poids_brut, poids_net, surface_brute and surface_nette are decimal(10,3) and are named
        ' without the _uni of crmk_facture's columns.
        str_Script += " poids_brut        decimal(10,3) NOT NULL, "
        str_Script += " poids_net         decimal(10,3) NOT NULL, "
        str_Script += " surface_brute     decimal(10,3) NOT NULL, "
        str_Script += " surface_nette     decimal(10,3) NOT NULL,  "
        str_Script += "  "
        ' These margin, cost and tariff amounts keep three decimals, unlike the two-decimal
        ' amounts above, so 10.0005 is stored as 10.001 here but would be 10.00 in mtt_fac_net.
        str_Script += " mtt_marge_theo     decimal(13,3) NOT NULL, "
        str_Script += " mtt_marge_repli    decimal(13,3) NOT NULL, "
        str_Script += " mtt_cout_matiere   decimal(13,3) NOT NULL, "
        ' A lower-case not null means the same as NOT NULL, because SQL Server keywords are not
        ' case-sensitive.
        str_Script += " mtt_frais_variable decimal(13,3) not null, "
        str_Script += " mtt_frais_transp   decimal(13,3) not null, "
        str_Script += " mtt_tarif_normal   decimal(13,3) not null, "
        str_Script += " mtt_tarif_mini     decimal(13,3) not null, "
        str_Script += " mtt_marge_matiere  decimal(13,3) not null, "
        str_Script += " mtt_contribution   decimal(13,3) not null, "
        str_Script += " mtt_avant_hausse   decimal(13,3) not null, "
        str_Script += " mtt_val_ajoutee    decimal(13,3) not null, "
        ' tps_prevu_ond to tps_realise_tra share decimal(13,3), up to 9,999,999,999.999. They are
        ' stored figures with no constraint between planned and actual values.
        str_Script += " tps_prevu_ond      decimal(13,3) not null, "
        str_Script += " tps_realise_ond    decimal(13,3) not null, "
        str_Script += " tps_prevu_tra      decimal(13,3) not null, "
        str_Script += " tps_realise_tra    decimal(13,3) not null,  "

        str_Script += " axe_conf_1         [nvarchar] (50), "
        str_Script += " axe_conf_2         [nvarchar] (50), "
        str_Script += " axe_conf_3         [nvarchar] (50), "
        str_Script += " axe_conf_4         [nvarchar] (50), "
        str_Script += " axe_conf_5         [nvarchar] (50), "
        str_Script += " mesure_conf_1      [decimal]  (19,3), "
        str_Script += " mesure_conf_2      [decimal]  (19,3), "
        str_Script += " mesure_conf_3      [decimal]  (19,3), "
        str_Script += " mesure_conf_4      [decimal]  (19,3), "
        ' This is the last column and has no trailing comma.
        str_Script += " mesure_conf_5      [decimal]  (19,3) "
        str_Script += " ); "

        _al_Script.Add(str_Script)


        '*****************************************
        'TABLE : crmk_societe
        '*****************************************                

        str_Script = ""
        ' Every lookup table below has this shape: id_env, one or more code columns, a NOT NULL
        ' label, and a date_maj_record with no stated nullability. The key added later is (id_env,
        ' code columns). cod_societe is nvarchar(10) here, the same as in the fact tables.
        str_Script += " CREATE TABLE crmk_societe ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_societe [nvarchar] (10) NOT NULL, "
        ' lib_societe is NOT NULL, so a row needs a label, though an empty string passes. Every
        ' lookup table below gives its label the same 50 characters.
        str_Script += "  lib_societe [nvarchar] (50) NOT NULL, "
        ' date_maj_record states neither NULL nor NOT NULL. Whether it accepts NULL is therefore
        ' decided by the session's ANSI_NULL_DFLT settings when the table is created, not by this
        ' text. The same holds for date_maj_record in every lookup table below. It is outside the
        ' primary key, so the key can be added either way.
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_famille
        '*****************************************                

        str_Script = ""
        ' Each lookup table exists without a key until its ALTER runs in the key section below.
        ' Rows inserted in between could repeat a code, and the later ALTER would then fail on
        ' them.
        str_Script += " CREATE TABLE crmk_famille ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_famille [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sous_famille
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_sous_famille ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        ' crmk_sous_famille repeats cod_famille beside its own code, both 10 characters, because
        ' its key spans the pair.
        str_Script += "  cod_famille [nvarchar] (10) NOT NULL,  "
        str_Script += "  cod_sous_famille [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_sous_famille [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_produit
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_produit ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        ' cod_produit is 15 characters, wider than the 10 of most codes, and matches cod_produit
        ' in crmk_devis, crmk_commande and crmk_facture.
        str_Script += "  cod_produit [nvarchar] (15) NOT NULL, "
        str_Script += "  lib_produit [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_commercial
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_commercial ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_commercial [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_commercial [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_suivi_affaire
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_suivi_affaire ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_suivi_affaire [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_suivi_affaire [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_unite_vente
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_unite_vente ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        ' cod_unite_vente is 3 characters, like cod_devise, cod_unite_plus, cod_unite_ach and
        ' cod_unite_uti in their own lookup tables.
        str_Script += "  cod_unite_vente [nvarchar] (3) NOT NULL, "
        str_Script += "  lib_unite_vente [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_mode_reglem
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_mode_reglem ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_mode_reglem [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_mode_reglem [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]   "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_echeance
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_echeance ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_echeance [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_echeance [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_devise
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_devise ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        ' cod_devise is 3 characters, matching every cod_devise column of the fact tables.
        str_Script += "  cod_devise [nvarchar] (3) NOT NULL, "
        str_Script += "  lib_devise [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_type_commande
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_type_commande ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_type_commande [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_type_commande [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fabricant
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_fabricant ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_fabricant [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_fabricant [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_deviseur
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_deviseur ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_deviseur [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_deviseur [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_type_produit
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_type_produit ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_type_produit [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_type_produit [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_etat_dev
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_etat_dev ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_etat_dev [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_etat_dev [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_motif_eta_dev
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_motif_eta_dev ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_motif_eta_dev [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_motif_eta_dev [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_remise_prix
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_remise_prix ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_remise_prix [nvarchar] (10) NOT NULL, "
        str_Script += "  lib_remise_prix [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_unite_plus
        '*****************************************                

        str_Script = ""
        str_Script += " CREATE TABLE crmk_unite_plus ( "
        str_Script += "  id_env [tinyint] NOT NULL, "
        str_Script += "  cod_unite_plus [nvarchar] (3) NOT NULL, "
        str_Script += "  lib_unite_plus [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [datetime]  "
        str_Script += " ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_stat_1
        '*****************************************                

        str_Script = ""
        ' From crmk_stat_1 on, the fragments start without a leading space. Each one still follows
        ' a fragment that ends in a space, so the SQL reads the same.
        str_Script += "CREATE TABLE crmk_stat_1 ( "
        str_Script += "id_env     [tinyint] NOT NULL, "
        str_Script += "cod_stat_1 [nvarchar] (10) NOT NULL, "
        str_Script += "lib_stat_1 [nvarchar] (50) NOT NULL, "
        ' The last column and the closing parenthesis share one fragment here. A new column
        ' therefore goes on its own line before date_maj_record, or a comma has to be inserted
        ' ahead of the parenthesis.
        str_Script += "date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_stat_2
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_stat_2 ( "
        str_Script += "id_env     [tinyint] NOT NULL, "
        str_Script += "cod_stat_2 [nvarchar] (10) NOT NULL, "
        str_Script += "lib_stat_2 [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_stat_3
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_stat_3 ( "
        str_Script += "id_env     [tinyint] NOT NULL, "
        str_Script += "cod_stat_3 [nvarchar] (10) NOT NULL, "
        str_Script += "lib_stat_3 [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_stat_4
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_stat_4 ( "
        str_Script += "id_env     [tinyint] NOT NULL, "
        str_Script += "cod_stat_4 [nvarchar] (10) NOT NULL, "
        str_Script += "lib_stat_4 [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_zone_param_c1
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_zone_param_c1 ( "
        str_Script += " id_env [tinyint] NOT NULL, "
        ' cod_zone_param_c1 is 3 characters, the width of the cod_zone_param_c1 columns in the
        ' order, invoice and statistics tables.
        str_Script += " cod_zone_param_c1 [nvarchar] (3) NOT NULL, "
        str_Script += " lib_zone_param_c1 [nvarchar] (50) NOT NULL, "
        str_Script += "  date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sect_geo
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sect_geo ( "
        str_Script += " id_env          [tinyint] NOT NULL, "
        ' This fragment ends in a comma with no space, and the next one starts with a space, which
        ' keeps the column names apart. A fragment inserted between them must keep a space on one
        ' side.
        str_Script += " cod_sect_geo    [nvarchar] (10) NOT NULL,"
        str_Script += " lib_sect_geo    [nvarchar] (50) NOT NULL,"
        str_Script += " date_maj_record [DateTime] );"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sect_activite
        '*****************************************

        str_Script = ""
        ' The opening parenthesis has no space after it, and the next fragment starts with one, so
        ' the SQL reads "( id_env".
        str_Script += "CREATE TABLE crmk_sect_activite ("
        str_Script += " id_env            [tinyint] NOT NULL,"
        str_Script += " cod_sect_activite [nvarchar] (10) NOT NULL,"
        str_Script += " lib_sect_activite [nvarchar] (50) NOT NULL,"
        str_Script += " date_maj_record   [DateTime] );"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_categorie
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_categorie ( "
        str_Script += " id_env          [tinyint] NOT NULL,"
        str_Script += " cod_categorie   [nvarchar] (10) NOT NULL,"
        str_Script += " lib_categorie   [nvarchar] (50) NOT NULL, "
        str_Script += " date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_cl_zpar1
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_cl_zpar1 ( "
        str_Script += " id_env          [tinyint] NOT NULL,"
        str_Script += " cod_cl_zpar1    [nvarchar] (3) NOT NULL,"
        str_Script += " lib_cl_zpar1    [nvarchar] (50) NOT NULL, "
        str_Script += " date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_cl_zpar2
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_cl_zpar2 ( "
        str_Script += " id_env          [tinyint] NOT NULL,"
        str_Script += " cod_cl_zpar2    [nvarchar] (3) NOT NULL,"
        str_Script += " lib_cl_zpar2    [nvarchar] (50) NOT NULL, "
        str_Script += " date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_cl_zpar3
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_cl_zpar3 ( "
        str_Script += " id_env          [tinyint] NOT NULL,"
        str_Script += " cod_cl_zpar3    [nvarchar] (3) NOT NULL,"
        str_Script += " lib_cl_zpar3    [nvarchar] (50) NOT NULL, "
        str_Script += " date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_groupe_erp
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_groupe_erp ( "
        str_Script += " id_env          [tinyint] NOT NULL,"
        str_Script += " cod_groupe_erp  [nvarchar] (10) NOT NULL,"
        str_Script += " lib_groupe_erp  [nvarchar] (50) NOT NULL, "
        str_Script += " date_maj_record [DateTime] ); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fournisseur
        '*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fournisseur ( "
        ' crmk_fournisseur opens the purchase lookup tables, written with unbracketed types. Like
        ' the rest, it gets its key later on (id_env, code).
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_fournisseur nvarchar(10) NOT NULL, "
        str_Script += "lib_fournisseur nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime ); "

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_type_cde_ach
        ''*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_type_cde_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_type_cde_ach nvarchar(10) NOT NULL, "
        str_Script += "lib_type_cde_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_param_c1_ach
        ''*****************************************                

        str_Script = ""
        str_Script += "CREATE TABLE crmk_param_c1_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_param_c1_ach nvarchar(3) NOT NULL, "
        str_Script += "lib_param_c1_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_fam_ach
        ''*****************************************      

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fam_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_fam_ach nvarchar(10) NOT NULL, "
        str_Script += "lib_fam_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_sous_fam_ach
        ''*****************************************                

        str_Script = ""
        ' cod_fam_ach is part of this table's key together with cod_sous_fam_ach.
        str_Script += "CREATE TABLE crmk_sous_fam_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_fam_ach nvarchar(10) NOT NULL, "
        str_Script += "cod_sous_fam_ach nvarchar(10) NOT NULL, "
        str_Script += "lib_sous_fam_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_produit_ach
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_produit_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        ' cod_produit_ach is 15 characters, the width of cod_produit_ach in crmk_commande_ach.
        str_Script += "cod_produit_ach nvarchar(15) NOT NULL, "
        str_Script += "lib_produit_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_acheteur
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_acheteur ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_acheteur nvarchar(10) NOT NULL, "
        str_Script += "lib_acheteur nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_signataire
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_signataire ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_signataire nvarchar(10) NOT NULL, "
        str_Script += "lib_signataire nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_centre_cout
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_centre_cout ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_centre_cout nvarchar(10) NOT NULL, "
        str_Script += "lib_centre_cout nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_unite_ach
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_unite_ach ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_unite_ach nvarchar(3) NOT NULL, "
        str_Script += "lib_unite_ach nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        ''TABLE : crmk_unite_uti
        ''*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_unite_uti ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_unite_uti nvarchar(3) NOT NULL, "
        str_Script += "lib_unite_uti nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_qualite_mat
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_qualite_mat ( "
        str_Script += "id_env tinyint NOT NULL, "
        ' cod_qualite_mat is 15 characters, the width used in crmk_commande, crmk_facture and
        ' crmk_commande_ach.
        str_Script += "cod_qualite_mat nvarchar(15) NOT NULL, "
        str_Script += "lib_qualite_mat nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_societe_adr
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_societe_adr ( "
        ' id_env is smallint in this table, in crmk_fam_qual and crmk_sous_fam_qual, and in the
        ' fab, com and tech family tables. It accepts -32,768 to 32,767.
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_societe_adr [nvarchar] (10) NOT NULL, "
        str_Script += "lib_societe_adr [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fam_qual
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fam_qual ( "
        ' With a smallint id_env and a 3-character code, a PK_fam_qual key takes 2 bytes plus up
        ' to 6, so at most 8 bytes.
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_qual [nvarchar] (3) NOT NULL, "
        str_Script += "lib_fam_qual [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]); "

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sous_fam_qual
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sous_fam_qual ( "
        str_Script += "id_env [smallint] NOT NULL, "
        ' crmk_sous_fam_qual keeps cod_fam_qual beside its own code, both 3 characters, because
        ' its key covers both.
        str_Script += "cod_fam_qual [nvarchar] (3) NOT NULL, "
        str_Script += "cod_sous_fam_qual [nvarchar] (3) NOT NULL, "
        str_Script += "lib_sous_fam_qual [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]); "

        _al_Script.Add(str_Script)


        '*****************************************
        'TABLE : crmk_generique
        '*****************************************

        str_Script = ""
        ' typ_generique and cod_generique are both nvarchar(3), and the key covers both.
        str_Script += "CREATE TABLE crmk_generique ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "typ_generique nvarchar(3) NOT NULL, "
        str_Script += "cod_generique nvarchar(3) NOT NULL, "
        str_Script += "lib_generique nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_site
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_site ( "
        str_Script += "id_env tinyint NOT NULL, "
        ' cod_site is 10 characters and matches crmk_sta_com_fac's cod_site and cod_site_cli.
        str_Script += "cod_site nvarchar(10) NOT NULL, "
        str_Script += "lib_site nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_statut_rep
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_statut_rep ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_statut_rep nvarchar(10) NOT NULL, "
        str_Script += "lib_statut_rep nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sfdv
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sfdv ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_sfdv nvarchar(10) NOT NULL, "
        str_Script += "lib_sfdv nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_cannelure
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_cannelure ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_cannelure nvarchar(10) NOT NULL, "
        str_Script += "lib_cannelure nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fam_fab
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fam_fab ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_fab [nvarchar] (10) NOT NULL, "
        str_Script += "lib_fam_fab [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sous_fam_fab
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sous_fam_fab ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_fab [nvarchar] (10) NOT NULL, "
        str_Script += "cod_sous_fam_fab [nvarchar] (10) NOT NULL, "
        str_Script += "lib_sous_fam_fab [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fam_com
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fam_com ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_com [nvarchar] (10) NOT NULL, "
        str_Script += "lib_fam_com [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sous_fam_com
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sous_fam_com ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_com [nvarchar] (10) NOT NULL, "
        str_Script += "cod_sous_fam_com [nvarchar] (10) NOT NULL, "
        str_Script += "lib_sous_fam_com [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_fam_tech
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_fam_tech ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_tech [nvarchar] (10) NOT NULL, "
        str_Script += "lib_fam_tech [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_sous_fam_tech
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_sous_fam_tech ( "
        str_Script += "id_env [smallint] NOT NULL, "
        str_Script += "cod_fam_tech [nvarchar] (10) NOT NULL, "
        str_Script += "cod_sous_fam_tech [nvarchar] (10) NOT NULL, "
        str_Script += "lib_sous_fam_tech [nvarchar] (50) NOT NULL, "
        str_Script += "date_maj_record [datetime]);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_produit_fab
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_produit_fab ( "
        ' crmk_produit_fab goes back to a tinyint id_env. Among the fab tables, crmk_produit_fab
        ' therefore accepts 0 to 255, while crmk_fam_fab and crmk_sous_fam_fab accept -32,768 to
        ' 32,767.
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_produit_fab nvarchar(15) NOT NULL, "
        str_Script += "lib_produit_fab nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_compo_tech
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_compo_tech ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_compo_tech nvarchar(15) NOT NULL, "
        str_Script += "lib_compo_tech nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        'TABLE : crmk_compo_com
        '*****************************************

        str_Script = ""
        str_Script += "CREATE TABLE crmk_compo_com ( "
        str_Script += "id_env tinyint NOT NULL, "
        str_Script += "cod_compo_com nvarchar(15) NOT NULL, "
        str_Script += "lib_compo_com nvarchar(50) NOT NULL, "
        str_Script += "date_maj_record datetime);"

        _al_Script.Add(str_Script)

        '*****************************************
        '*****************************************
        '*****************************************
        '*****************************************
        'CREATION INDEX  + CONTRAINTES
        '*****************************************
        '*****************************************
        '*****************************************
        '*****************************************

        '*****************************************
        'index crmk_devis_2
        '*****************************************

        str_Script = ""
        ' The clustered index on date_maj_record is built before the primary key and the
        ' num_bloc_data index of the same table. A table holds only one clustered index, and every
        ' nonclustered index stores the clustering key in its rows. Building the clustered one
        ' first means SQL Server does not have to rebuild the other two when it arrives.
        ' crmk_commande, crmk_commande_ach, crmk_facture and crmk_sta_com_fac below follow the
        ' same order, and it should be kept.
        str_Script += " CREATE CLUSTERED INDEX ixk_devis_2 " _
           + " ON crmk_devis ( date_maj_record ) " _
           + " ;  "

        ' This is the first entry after the CREATE TABLE statements. From here on, each entry
        ' changes a table created earlier, so moving one of these entries above its table's CREATE
        ' TABLE makes it fail.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_devis
        '*****************************************

        str_Script = ""
        ' The key is NONCLUSTERED because ixk_devis_2 already holds the table's only clustered
        ' slot, so asking for CLUSTERED here would make the ALTER fail. SQL Server requires every
        ' primary key column to be NOT NULL, which id_env, num_devis and lig_devis are in the
        ' CREATE TABLE; none of them may become nullable. The ALTER also fails if existing rows
        ' already share an (id_env, num_devis, lig_devis) triple, and WITH CHECK does not relax
        ' that. ON [PRIMARY] puts this key's index on the PRIMARY filegroup, which every SQL
        ' Server database has.
        str_Script += " ALTER TABLE crmk_devis WITH CHECK ADD " _
           + "CONSTRAINT PK_devis PRIMARY KEY NONCLUSTERED " _
           + "(id_env, num_devis, lig_devis)" _
           + " ON [PRIMARY]; "

        ' Each PK_devis key takes up to 23 bytes of data: 1 for id_env, up to 20 for the
        ' 10-character num_devis at 2 bytes each, and 2 for lig_devis.
        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_devis_1
        '*****************************************

        str_Script = ""
        ' ixk_devis_1 is nonclustered and not unique, so many rows may share a num_bloc_data
        ' value. Its rows carry the clustering key of ixk_devis_2, which is why it comes after
        ' that index.
        str_Script += " CREATE INDEX ixk_devis_1 " _
           + " ON crmk_devis ( num_bloc_data ) " _
           + " ;  "

        ' The three crmk_devis statements end here. crmk_commande follows with the same three
        ' kinds of statement in the same order.
        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_commande_2
        '*****************************************

        str_Script = ""
        ' The clustered index on date_maj_record is not unique. For rows that share a value, SQL
        ' Server adds a hidden 4-byte uniquifier, so equal update times are accepted.
        str_Script += " CREATE CLUSTERED INDEX ixk_commande_2 " _
           + " ON crmk_commande( date_maj_record ) " _
           + " ;  "

        ' ixk_commande_2 is an index on crmk_commande, despite its name. The table crmk_commande_2
        ' gets PK_commande_2 and ixk_commande_2_1 instead.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_commande
        '*****************************************

        str_Script = ""
        ' NONCLUSTERED for the same reason as PK_devis: ixk_commande_2 already clusters
        ' crmk_commande on date_maj_record.
        str_Script += " ALTER TABLE crmk_commande WITH CHECK ADD " _
           + "CONSTRAINT PK_commande PRIMARY KEY NONCLUSTERED " _
           + "(id_env, num_commande, lig_commande)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_commande_1
        '*****************************************

        str_Script = ""
        ' ixk_commande_1 is nonclustered and not unique, so each of its rows also carries the
        ' date_maj_record clustering key, plus the uniquifier where dates repeat.
        str_Script += " CREATE INDEX ixk_commande_1 " _
           + " ON crmk_commande( num_bloc_data ) " _
           + " ;  "

        ' After this entry, crmk_commande has three indexes: the clustered ixk_commande_2 and the
        ' nonclustered PK_commande and ixk_commande_1.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_commande_2
        '*****************************************

        str_Script = ""
        ' crmk_commande_2 gets no clustered index on date_maj_record, so its primary key takes the
        ' clustered slot instead. It keys on the same three columns as PK_commande. Within one
        ' environment each order line therefore appears at most once in each table, and rows of
        ' the two tables pair up one to one by key. While this key is clustered, a CREATE
        ' CLUSTERED INDEX on this table would fail.
        str_Script += " ALTER TABLE crmk_commande_2 WITH CHECK ADD " _
           + "CONSTRAINT PK_commande_2 PRIMARY KEY CLUSTERED " _
           + "(id_env, num_commande, lig_commande)" _
           + " ON [PRIMARY]; "

        ' The key of PK_commande_2 takes up to 23 bytes, like PK_commande. Because it is
        ' clustered, those bytes are also copied into every row of ixk_commande_2_1.
        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_commande_2_1
        '*****************************************

        str_Script = ""
        ' Nonclustered and not unique. Its rows carry the clustered primary key (id_env,
        ' num_commande, lig_commande).
        str_Script += " CREATE INDEX ixk_commande_2_1 " _
           + " ON crmk_commande_2( num_bloc_data ) " _
           + " ;  "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_commande_ach_2
        '*****************************************

        str_Script = ""
        ' Same order as for crmk_devis: clustered index first, then the nonclustered key, then the
        ' num_bloc_data index.
        str_Script += " CREATE CLUSTERED INDEX ixk_commande_ach_2 " _
           + " ON crmk_commande_ach( date_maj_record ) " _
           + " ;  "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_commande_ach
        '*****************************************

        str_Script = ""
        ' The key uses num_commande_ach and lig_commande_ach, both NOT NULL. It is nonclustered
        ' because ixk_commande_ach_2 holds the clustered slot.
        str_Script += " ALTER TABLE crmk_commande_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_commande_ach PRIMARY KEY NONCLUSTERED " _
           + "(id_env, num_commande_ach, lig_commande_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_commande_ach_1
        '*****************************************

        str_Script = ""
        ' This string starts with no leading space, which makes no difference because the
        ' statement is an entry of its own.
        str_Script += "CREATE INDEX ixk_commande_ach_1 " _
           + " ON crmk_commande_ach( num_bloc_data ) " _
           + " ; "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_facture_2
        '*****************************************

        str_Script = ""
        ' Created before PK_facture, which can then only be nonclustered.
        str_Script += " CREATE CLUSTERED INDEX ixk_facture_2 " _
           + " ON crmk_facture( date_maj_record ) " _
           + " ;  "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_facture
        '*****************************************

        str_Script = ""
        ' PK_facture's columns, id_env, num_facture and lig_facture, are all NOT NULL in
        ' crmk_facture, as a primary key requires.
        str_Script += " ALTER TABLE crmk_facture WITH CHECK ADD " _
           + "CONSTRAINT PK_facture PRIMARY KEY NONCLUSTERED " _
           + "(id_env, num_facture, lig_facture)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_facture_1
        '*****************************************

        str_Script = ""
        ' ixk_facture_1 finishes the crmk_facture statements. It is nonclustered and not unique,
        ' like the other num_bloc_data indexes.
        str_Script += " CREATE INDEX ixk_facture_1 " _
           + " ON crmk_facture( num_bloc_data ) " _
           + " ;  "

        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_sta_com_fac_2
        '*****************************************

        str_Script = ""
        ' Created before PK_sta_com_fac and ixk_sta_com_fac_1, so both are built once against this
        ' clustering key.
        str_Script += " CREATE CLUSTERED INDEX ixk_sta_com_fac_2 " _
           + " ON crmk_sta_com_fac( date_maj_record ) " _
           + " ;  "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sta_com_fac
        '*****************************************

        str_Script = ""
        ' The key adds lig_nomenclature to (id_env, num_facture, lig_facture), so one invoice line
        ' may have several rows here, one per lig_nomenclature value. Two rows of the same invoice
        ' line with equal lig_nomenclature fail the insert on this key.
        str_Script += " ALTER TABLE crmk_sta_com_fac WITH CHECK ADD " _
           + "CONSTRAINT PK_sta_com_fac PRIMARY KEY NONCLUSTERED " _
           + "(id_env, num_facture, lig_facture, lig_nomenclature)" _
           + " ON [PRIMARY]; "

        ' Each PK_sta_com_fac key takes up to 25 bytes of data: 1 for id_env, up to 20 for
        ' num_facture, and 2 each for lig_facture and lig_nomenclature.
        _al_Script.Add(str_Script)

        '*****************************************
        'index crmk_sta_com_fac_1
        '*****************************************

        str_Script = ""
        str_Script += " CREATE INDEX ixk_sta_com_fac_1 " _
           + " ON crmk_sta_com_fac( num_bloc_data ) " _
           + " ;  "

        ' This is the last statement for a fact table. Every entry after it adds a clustered
        ' primary key to one lookup table.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_acheteur
        '*****************************************

        str_Script = ""
        ' Lookup tables take a CLUSTERED primary key on (id_env, code) because they have no other
        ' clustered index, so rows are stored in key order. The same code may appear in different
        ' environments, but the same code twice in one environment fails. The key index goes on
        ' the PRIMARY filegroup.
        str_Script += " ALTER TABLE crmk_acheteur WITH CHECK ADD " _
           + "CONSTRAINT PK_acheteur PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_acheteur)" _
           + " ON [PRIMARY]; "

        ' The lookup keys follow the alphabetical order of table names, not the order of creation.
        ' Each ALTER touches only its own table, so their relative order does not matter as long
        ' as all of them come after the CREATE TABLE entries.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_categorie
        '*****************************************

        str_Script = ""
        ' With a 10-character code, each PK_categorie key takes up to 21 bytes: 1 for id_env and
        ' 20 for cod_categorie.
        str_Script += " ALTER TABLE crmk_categorie WITH CHECK ADD " _
           + "CONSTRAINT PK_categorie PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_categorie)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_centre_cout
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_centre_cout WITH CHECK ADD " _
           + "CONSTRAINT PK_centre_cout PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_centre_cout)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_cl_zpar1
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_cl_zpar1 WITH CHECK ADD " _
           + "CONSTRAINT PK_cl_zpar1 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_cl_zpar1)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_cl_zpar2
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_cl_zpar2 WITH CHECK ADD " _
           + "CONSTRAINT PK_cl_zpar2 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_cl_zpar2)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_cl_zpar3
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_cl_zpar3 WITH CHECK ADD " _
           + "CONSTRAINT PK_cl_zpar3 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_cl_zpar3)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_commercial
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_commercial WITH CHECK ADD " _
           + "CONSTRAINT PK_commercial PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_commercial)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_devise
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_devise WITH CHECK ADD " _
           + "CONSTRAINT PK_devise PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_devise)" _
           + " ON [PRIMARY]; "

        ' cod_devise is 3 characters, so each PK_devise key takes at most 1 plus 6 bytes, 7 in
        ' all.
        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_deviseur
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_deviseur WITH CHECK ADD " _
           + "CONSTRAINT PK_deviseur PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_deviseur)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_echeance
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_echeance WITH CHECK ADD " _
           + "CONSTRAINT PK_echeance PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_echeance)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_etat_dev
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_etat_dev WITH CHECK ADD " _
           + "CONSTRAINT PK_etat_dev PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_etat_dev)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fabricant
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_fabricant WITH CHECK ADD " _
           + "CONSTRAINT PK_fabricant PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fabricant)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fam_ach
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_fam_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_fam_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fam_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fam_qual
        '*****************************************

        str_Script = ""
        ' PK_fam_qual starts with a smallint id_env, one of the few lookup keys that do, so rows
        ' are ordered first by that 2-byte value.
        str_Script += " ALTER TABLE crmk_fam_qual WITH CHECK ADD " _
           + "CONSTRAINT PK_fam_qual PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fam_qual)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_famille
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_famille WITH CHECK ADD " _
           + "CONSTRAINT PK_famille PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_famille)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fournisseur
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_fournisseur WITH CHECK ADD " _
           + "CONSTRAINT PK_fournisseur PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fournisseur)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_groupe_erp
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_groupe_erp WITH CHECK ADD " _
           + "CONSTRAINT PK_groupe_erp PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_groupe_erp)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_mode_reglem
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_mode_reglem WITH CHECK ADD " _
           + "CONSTRAINT PK_mode_reglem PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_mode_reglem)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_motif_eta_dev
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_motif_eta_dev WITH CHECK ADD " _
           + "CONSTRAINT PK_motif_eta_dev PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_motif_eta_dev)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_param_c1_ach
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_param_c1_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_param_c1_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_param_c1_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_produit
        '*****************************************

        str_Script = ""
        ' A PK_produit key can reach 31 bytes: 1 for id_env and up to 30 for the 15-character
        ' cod_produit.
        str_Script += " ALTER TABLE crmk_produit WITH CHECK ADD " _
           + "CONSTRAINT PK_produit PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_produit)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_produit_ach
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_produit_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_produit_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_produit_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_qualite_mat
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_qualite_mat WITH CHECK ADD " _
           + "CONSTRAINT PK_qualite_mat PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_qualite_mat)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_remise_prix
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_remise_prix WITH CHECK ADD " _
           + "CONSTRAINT PK_remise_prix PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_remise_prix)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sect_activite
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_sect_activite WITH CHECK ADD " _
           + "CONSTRAINT PK_sect_activite PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_sect_activite)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sect_geo
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_sect_geo WITH CHECK ADD " _
           + "CONSTRAINT PK_sect_geo PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_sect_geo)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_signataire
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_signataire WITH CHECK ADD " _
           + "CONSTRAINT PK_signataire PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_signataire)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_societe
        '*****************************************

        str_Script = ""
        ' No foreign key points at PK_societe. Deleting or renaming a crmk_societe row leaves the
        ' cod_societe values in the fact tables untouched and neither blocks nor cascades.
        str_Script += " ALTER TABLE crmk_societe WITH CHECK ADD " _
           + "CONSTRAINT PK_societe PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_societe)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_societe_adr
        '*****************************************

        str_Script = ""
        ' PK_societe_adr is built on a smallint id_env, so its keys take 2 bytes for the
        ' environment plus up to 20 for cod_societe_adr.
        str_Script += " ALTER TABLE crmk_societe_adr WITH CHECK ADD " _
           + "CONSTRAINT PK_societe_adr PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_societe_adr)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_fam_ach
        '*****************************************

        str_Script = ""
        ' The key includes cod_fam_ach, so the same cod_sous_fam_ach may exist once under each
        ' family. A lookup by sub-family code alone can return several rows, and joins must match
        ' on id_env, cod_fam_ach and cod_sous_fam_ach together.
        str_Script += " ALTER TABLE crmk_sous_fam_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_fam_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fam_ach, cod_sous_fam_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_fam_qual
        '*****************************************

        str_Script = ""
        ' The key runs on family then sub-family. A cod_sous_fam_qual value is unique only within
        ' its cod_fam_qual and id_env.
        str_Script += " ALTER TABLE crmk_sous_fam_qual WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_fam_qual PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_fam_qual, cod_sous_fam_qual)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_famille
        '*****************************************

        str_Script = ""
        ' A cod_sous_famille value is unique only within its cod_famille and id_env. Joins from
        ' the fact tables need both codes.
        str_Script += " ALTER TABLE crmk_sous_famille WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_famille PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_famille, cod_sous_famille)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_stat_1
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_stat_1 WITH CHECK ADD " _
           + "CONSTRAINT PK_stat_1 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_stat_1)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_stat_2
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_stat_2 WITH CHECK ADD " _
           + "CONSTRAINT PK_stat_2 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_stat_2)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_stat_3
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_stat_3 WITH CHECK ADD " _
           + "CONSTRAINT PK_stat_3 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_stat_3)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_stat_4
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_stat_4 WITH CHECK ADD " _
           + "CONSTRAINT PK_stat_4 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_stat_4)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_suivi_affaire
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_suivi_affaire WITH CHECK ADD " _
           + "CONSTRAINT PK_suivi_affaire PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_suivi_affaire)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_type_cde_ach
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_type_cde_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_type_cde_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_type_cde_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_type_commande
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_type_commande WITH CHECK ADD " _
           + "CONSTRAINT PK_type_commande PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_type_commande)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_type_produit
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_type_produit WITH CHECK ADD " _
           + "CONSTRAINT PK_type_produit PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_type_produit)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_unite_ach
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_unite_ach WITH CHECK ADD " _
           + "CONSTRAINT PK_unite_ach PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_unite_ach)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_unite_plus
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_unite_plus WITH CHECK ADD " _
           + "CONSTRAINT PK_unite_plus PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_unite_plus)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_unite_uti
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_unite_uti WITH CHECK ADD " _
           + "CONSTRAINT PK_unite_uti PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_unite_uti)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_unite_vente
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_unite_vente WITH CHECK ADD " _
           + "CONSTRAINT PK_unite_vente PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_unite_vente)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_zone_param_c1
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_zone_param_c1 WITH CHECK ADD " _
           + "CONSTRAINT PK_zone_param_c1 PRIMARY KEY CLUSTERED " _
           + "(id_env, cod_zone_param_c1)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_generique
        '*****************************************

        str_Script = ""
        ' The key spans typ_generique and cod_generique. One code value may therefore appear once
        ' per type in each environment, and a lookup by cod_generique alone can match several
        ' rows.
        str_Script += " ALTER TABLE crmk_generique WITH CHECK ADD " _
           + "CONSTRAINT PK_generique PRIMARY KEY CLUSTERED " _
           + "(id_env,typ_generique,cod_generique)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_site
        '*****************************************

        str_Script = ""
        ' The column lists from here on have no space after the commas, and SQL Server parses them
        ' the same way.
        str_Script += " ALTER TABLE crmk_site WITH CHECK ADD " _
           + "CONSTRAINT PK_site PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_site)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_statut_rep
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_statut_rep WITH CHECK ADD " _
           + "CONSTRAINT PK_statut_rep PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_statut_rep)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sfdv
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_sfdv WITH CHECK ADD " _
           + "CONSTRAINT PK_sfdv PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_sfdv)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_cannelure
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_cannelure WITH CHECK ADD " _
           + "CONSTRAINT PK_cannelure PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_cannelure)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fam_fab
        '*****************************************

        str_Script = ""
        ' The statements from here to crmk_sous_fam_tech end in "];" with no trailing space. Each
        ' is its own entry, so nothing follows it in the same string.
        str_Script += " ALTER TABLE crmk_fam_fab WITH CHECK ADD " _
           + "CONSTRAINT PK_fam_fab PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_fab)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_fam_fab
        '*****************************************

        str_Script = ""
        ' A cod_sous_fam_fab value is unique only within its cod_fam_fab and id_env.
        str_Script += " ALTER TABLE crmk_sous_fam_fab WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_fam_fab PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_fab,cod_sous_fam_fab)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fam_com
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_fam_com WITH CHECK ADD " _
           + "CONSTRAINT PK_fam_com PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_com)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_fam_com
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_sous_fam_com WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_fam_com PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_com,cod_sous_fam_com)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_fam_tech
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_fam_tech WITH CHECK ADD " _
           + "CONSTRAINT PK_fam_tech PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_tech)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_sous_fam_tech
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_sous_fam_tech WITH CHECK ADD " _
           + "CONSTRAINT PK_sous_fam_tech PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_fam_tech,cod_sous_fam_tech)" _
           + " ON [PRIMARY];"

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_produit_fab
        '*****************************************

        str_Script = ""
        ' PK_produit_fab is built on a tinyint id_env, while the keys of crmk_fam_fab and
        ' crmk_sous_fam_fab start with a smallint one.
        str_Script += " ALTER TABLE crmk_produit_fab WITH CHECK ADD " _
           + "CONSTRAINT PK_produit_fab PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_produit_fab)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_compo_tech
        '*****************************************

        str_Script = ""
        str_Script += " ALTER TABLE crmk_compo_tech WITH CHECK ADD " _
           + "CONSTRAINT PK_compo_tech PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_compo_tech)" _
           + " ON [PRIMARY]; "

        _al_Script.Add(str_Script)

        '*****************************************
        'CLE primaire : crmk_compo_com
        '*****************************************

        str_Script = ""
        ' Constraint names such as PK_compo_com must be unique within the schema. A table added to
        ' this list needs its own PK_ name, or its ALTER fails.
        str_Script += " ALTER TABLE crmk_compo_com WITH CHECK ADD " _
           + "CONSTRAINT PK_compo_com PRIMARY KEY CLUSTERED " _
           + "(id_env,cod_compo_com)" _
           + " ON [PRIMARY]; "

        ' With this last entry the list holds one CREATE TABLE per table above, then the fact
        ' table indexes and keys, then the lookup keys. Running the entries in list order builds
        ' the whole set of tables.
        _al_Script.Add(str_Script)


    End Sub

#End Region


End Class
