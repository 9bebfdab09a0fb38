' Builds two batches of SQL Server schema statements as plain strings and appends them to the
' class's shared _al_Script list. LoadScript_Cubes_AddOn_v1_1_0 can first drop six crmk_vp_
' tables. It then creates the wide crmk_devis, crmk_commande and crmk_facture tables and a set of
' code-and-label tables, followed by all their indexes. LoadScript_Cubes_AddOn_v1_1_1 adds five
' more code-and-label tables, each followed by its own unique index. Neither method runs SQL; both
' only append, so statements reach the list in the order written.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class claDataBaseScripts

    'Tableau de chaines associe a la base de donnees

    Private Sub LoadScript_Cubes_AddOn_v1_1_0(ByVal p_SupprimeTable_v1_0_4 As Boolean)

        ' One string buffer is reused for every statement. Each value is built in full, then added
        ' before the buffer is reassigned. VB strings are immutable, so reassigning l_s does not
        ' change entries already in _al_Script. No statement checks whether an object already
        ' exists. Running this batch on a database that already has these crmk_ tables makes each
        ' CREATE TABLE and CREATE INDEX fail.
        Dim l_s As String

        ' Only when the flag is True are the six crmk_vp_ drops appended, and they go in ahead of
        ' every CREATE in this batch. On SQL Server a plain DROP TABLE on a missing table raises
        ' an error, so True fits only a database that still holds all six tables. With False, the
        ' batch starts directly with crmk_devis.
        If p_SupprimeTable_v1_0_4 = True Then
            l_s = "DROP TABLE crmk_vp_commercial"
            ' Each DROP is its own list entry with no trailing semicolon. The CREATE strings below
            ' do end in "; ", which is harmless because each entry still holds one statement.
            _al_Script.Add(l_s)
            l_s = "DROP TABLE crmk_vp_facturation"
            _al_Script.Add(l_s)
            l_s = "DROP TABLE crmk_vp_famille"
            _al_Script.Add(l_s)
            l_s = "DROP TABLE crmk_vp_produit"
            _al_Script.Add(l_s)
            l_s = "DROP TABLE crmk_vp_societe"
            _al_Script.Add(l_s)
            l_s = "DROP TABLE crmk_vp_sous_famille"
            _al_Script.Add(l_s)
        End If

        ' There is no PRIMARY KEY here, and none of the cod_ columns declares a foreign key.
        ' Uniqueness comes only from ixk_devis further down, and nothing in the schema checks that
        ' a code exists in its crmk_ lookup table. Only date_decision, date_edition,
        ' date_remise_prix and date_commande accept NULL; every other column needs a value on
        ' insert. decimal(6,2) tops out at 9999.99, so 12345.00 in zone_param_znum2 overflows.
        ' decimal(13,2) allows 11 integer digits, up to 99,999,999,999.99. [tinyint] columns hold
        ' 0 to 255 and lig_devis as smallint holds up to 32767.
        l_s = " CREATE TABLE crmk_devis " & _
                  "(   id_env             [tinyint]  NOT NULL, " & _
                  " num_devis          [nvarchar] (10) NOT NULL, " & _
                  " lig_devis          [smallint] NOT NULL, " & _
                  " num_bloc_data      [nvarchar] (5)  NOT NULL, " & _
                  " annule             [tinyint]  NOT NULL,  " & _
                  " representatif      [tinyint]  NOT NULL, " & _
                  " renouvellement     [tinyint]  NOT NULL, " & _
                  " devis_accepte      [tinyint]  NOT NULL, " & _
                  " date_maj_record    [datetime] NOT NULL,   " & _
                  " num_affaire        [nvarchar] (10) NOT NULL, " & _
                  " lig_affaire        [smallint] NOT NULL,  " & _
                  " lib_affaire        [nvarchar] (50) NOT NULL,  " & _
                  " cod_societe        [nvarchar] (6) NOT NULL,  " & _
                  " cod_groupe_erp     [nvarchar] (6) NOT NULL,  " & _
                  " reference_client   [nvarchar] (20) NOT NULL,  " & _
                  " cod_type_produit   [nvarchar] (3) NOT NULL,  " & _
                  " cod_produit        [nvarchar] (15) NOT NULL,  " & _
                  " lib_devis_1        [nvarchar] (50) NOT NULL,  " & _
                  " lib_devis_2        [nvarchar] (50) NOT NULL,  " & _
                  " zone_param_znum1   integer NOT NULL,  " & _
                  " zone_param_znum2   decimal(6,2) NOT NULL,  " & _
                  " zone_param_znum3   decimal(6,2) NOT NULL,  " & _
                  " cod_cl_zpar1       [nvarchar] (3) NOT NULL,   " & _
                  " date_modification  [datetime]  NOT NULL,  " & _
                  " date_fin_validite  [datetime]  NOT NULL,  " & _
                  " date_decision      [datetime] ,  " & _
                  " date_edition       [datetime] ,  " & _
                  " date_remise_prix   [datetime] ,  " & _
                  " date_commande      [datetime] ,  " & _
                  " num_dossier        [nvarchar] (12) NOT NULL,   " & _
                  "  cod_deviseur       [nvarchar] (3) NOT NULL,  " & _
                  " cod_commercial     [nvarchar] (3) NOT NULL,  " & _
                  " cod_fabricant      [nvarchar] (3) NOT NULL,  " & _
                  " cod_suivi_affaire  [nvarchar] (3) NOT NULL,  " & _
                  " cod_etat_dev       [nvarchar] (3) NOT NULL,  " & _
                  " cod_motif_eta_dev  [nvarchar] (3) NOT NULL,  " & _
                  " cod_devise         [nvarchar] (3) NOT NULL,  " & _
                  " cod_remise_prix    [nvarchar] (3) NOT NULL,  " & _
                  " cod_unite_plus     [nvarchar] (3) NOT NULL,  " & _
                  "   cod_pays           [nvarchar] (2) NOT NULL, " & _
                  " cod_postal_fr      [nvarchar] (6) NOT NULL, " & _
                  " cod_sect_geo       [nvarchar] (3) NOT NULL, " & _
                  " cod_sect_activite  [nvarchar] (3) NOT NULL, " & _
                  " cod_categorie      [nvarchar] (3) NOT NULL, " & _
                  " cod_naf            [nvarchar] (5) NOT NULL,  " & _
                  "  qte_devisee        decimal(13,3) NOT NULL,  " & _
                  " qte_remise_prix    decimal(13,3) NOT NULL,  " & _
                  " qte_unite_plus     decimal(13,3) NOT NULL,  " & _
                  "   p_rev_matiere      decimal(13,2) NOT NULL,  " & _
                  " p_rev_fabrication  decimal(13,2) NOT NULL,  " & _
                  " p_rev_sous_trait   decimal(13,2) NOT NULL,  " & _
                  " p_rev_port         decimal(13,2) NOT NULL,  " & _
                  " p_rev_frais        decimal(13,2) NOT NULL,  " & _
                  "     p_ven_matiere      decimal(13,2) NOT NULL,  " & _
                  " p_ven_fabrication  decimal(13,2) NOT NULL,  " & _
                  " p_ven_sous_trait   decimal(13,2) NOT NULL,  " & _
                  " p_ven_port         decimal(13,2) NOT NULL,  " & _
                  " p_ven_marge_sup    decimal(13,2) NOT NULL,  " & _
                  "    p_rev_total        decimal(13,2) NOT NULL,  " & _
                  " p_ven_total        decimal(13,2) NOT NULL,  " & _
                  " p_remis_total      decimal(13,2) NOT NULL,  " & _
                  " p_negocie_total    decimal(13,2) NOT NULL,  " & _
                  " p_remis_qrp        decimal(13,2) NOT NULL,  " & _
                  " p_negocie_qrp      decimal(13,2) NOT NULL,  " & _
                  "     marge_brute        decimal(13,2) NOT NULL,  " & _
                  " marge_ciale        decimal(13,2) NOT NULL,  " & _
                  "   p_ven_qplus        decimal(13,2) NOT NULL,  " & _
                  " p_remis_qplus      decimal(13,2) NOT NULL,  " & _
                  " p_negocie_qplus    decimal(13,2) NOT NULL,  " & _
                  "   p_rev_frais1       decimal(13,2) NOT NULL,  " & _
                  " p_ven_frais1       decimal(13,2) NOT NULL,  " & _
                  " p_remis_frais1     decimal(13,2) NOT NULL,  " & _
                  " p_negocie_frais1   decimal(13,2) NOT NULL,  " & _
                  "   p_rev_frais2       decimal(13,2) NOT NULL,  " & _
                  " p_ven_frais2       decimal(13,2) NOT NULL,  " & _
                  " p_remis_frais2     decimal(13,2) NOT NULL,  " & _
                  " p_negocie_frais2   decimal(13,2) NOT NULL,  " & _
                  "   mtt_commission     decimal(13,2) NOT NULL  " & _
                  "); "
        ' This table's indexes are not created next to it. They are appended after every CREATE
        ' TABLE in this method, so when the list runs in order each index finds its table already
        ' present.
        _al_Script.Add(l_s)

        ' Amount columns use decimal(18,2), which has 16 integer digits. The rates taux_remise and
        ' taux_escompte are decimal(5,2), so they stop at 999.99. prix_vente_dev is decimal(16,5):
        ' 11 integer digits and 5 decimals, so 12.345678 is rounded to 12.34568. The key columns
        ' num_commande nvarchar(10) and lig_commande smallint must stay the same width and type as
        ' the matching pair in crmk_facture.
        l_s = " CREATE TABLE crmk_commande " & _
                   "(   id_env [tinyint] NOT NULL, " & _
                  "  num_commande [nvarchar] (10) NOT NULL, " & _
                  "  lig_commande [smallint] NOT NULL, " & _
                  "  num_bloc_data [nvarchar] (5)  NOT NULL, " & _
                  "  annule [smallint] NOT NULL, " & _
                  "  date_maj_record [datetime]  NOT NULL,    " & _
                  "  facture_avoir [nvarchar] (1) NOT NULL,   cod_societe [nvarchar] (6) NOT NULL,  " & _
                  " cod_groupe_erp [nvarchar] (6) NOT NULL,  " & _
                  " date_commande [datetime]  NOT NULL,  " & _
                  " reference_client [nvarchar] (15) NOT NULL,  " & _
                  " reference_liaison [nvarchar] (15) NOT NULL,   " & _
                  "cod_type_commande [nvarchar] (3) NOT NULL,  " & _
                  " cod_mode_reglem [nvarchar] (3) NOT NULL,  " & _
                  " cod_echeance [nvarchar] (3) NOT NULL,  " & _
                  " lib_ent_commande [nvarchar] (50) NOT NULL,  " & _
                  " cod_zone_param_c1 [nvarchar] (3) NOT NULL,	  cod_cl_zpar1      [nvarchar] (3) NOT NULL,   " & _
                  "    cod_famille [nvarchar] (3) NOT NULL,  " & _
                  " cod_sous_famille [nvarchar] (3) NOT NULL,  " & _
                  " cod_produit [nvarchar] (15) NOT NULL,   " & _
                  " lib_lig_commande [nvarchar] (50) NOT NULL,  " & _
                  " cod_commercial [nvarchar] (3) NOT NULL,  " & _
                  " cod_suivi_affaire [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_1 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_2 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_3 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_4 [nvarchar] (3) NOT NULL,  " & _
                  " date_liv_souhaitee [datetime]  NOT NULL,  " & _
                  " date_liv_confirmee [datetime]  NOT NULL,  " & _
                  " commande_soldee [tinyint] NOT NULL,    " & _
                  "  cod_pays          [nvarchar] (2) NOT NULL, " & _
                  " cod_postal_fr     [nvarchar] (6) NOT NULL, " & _
                  " cod_sect_geo      [nvarchar] (3) NOT NULL, " & _
                  " cod_sect_activite [nvarchar] (3) NOT NULL, " & _
                  " cod_categorie     [nvarchar] (3) NOT NULL, " & _
                  " cod_naf           [nvarchar] (5) NOT NULL,    " & _
                  "  prix_vente_dev decimal(16,5) NOT NULL,  " & _
                  " cod_devise [nvarchar] (3) NOT NULL,   " & _
                  " cod_unite_vente [nvarchar] (3) NOT NULL,  " & _
                  " taux_remise decimal(5,2) NOT NULL,  " & _
                  " taux_escompte decimal(5,2) NOT NULL,   " & _
                  "   mtt_cde_brut_dev decimal(18,2) NOT NULL,  " & _
                  " mtt_cde_rist_dev decimal(18,2) NOT NULL,  " & _
                  " mtt_cde_net_dev decimal(18,2) NOT NULL,     " & _
                  "   qte_commandee decimal(13,3) NOT NULL,  " & _
                  " qte_livree decimal(13,3) NOT NULL,  " & _
                  " qte_facturee decimal(13,3) NOT NULL,  " & _
                  " qte_retournee decimal(13,3) NOT NULL,  " & _
                  " qte_reste_a_liv decimal(13,3) NOT NULL, " & _
                  " qte_reste_a_fac decimal(13,3) NOT NULL,    " & _
                  "   mtt_cde_brut decimal(18,2) NOT NULL,  " & _
                  " mtt_cde_rist decimal(18,2) NOT NULL,  " & _
                  "   mtt_cde_net decimal(18,2) NOT NULL,    " & _
                  "   mtt_liv_brut decimal(18,2) NOT NULL,  " & _
                  " mtt_liv_rist decimal(18,2) NOT NULL,  " & _
                  "   mtt_liv_net decimal(18,2) NOT NULL,    " & _
                  "   mtt_fac_brut decimal(18,2) NOT NULL,  " & _
                  " mtt_fac_rist decimal(18,2) NOT NULL,  " & _
                  "   mtt_fac_net decimal(18,2) NOT NULL,    " & _
                  "   mtt_ret_brut decimal(18,2) NOT NULL,  " & _
                  " mtt_ret_rist decimal(18,2) NOT NULL,  " & _
                  "   mtt_ret_net decimal(18,2) NOT NULL,    " & _
                  "   mtt_rsta_liv_brut decimal(18,2) NOT NULL, " & _
                  " mtt_rsta_liv_rist decimal(18,2) NOT NULL, " & _
                  " mtt_rsta_liv_net  decimal(18,2) NOT NULL, " & _
                  " mtt_rsta_fac_brut decimal(18,2) NOT NULL, " & _
                  " mtt_rsta_fac_rist decimal(18,2) NOT NULL, " & _
                  " mtt_rsta_fac_net  decimal(18,2) NOT NULL,  " & _
                  "    poids_uni_brut decimal(10,3) NOT NULL,  " & _
                  " poids_uni_net decimal(10,3) NOT NULL,  " & _
                  " surface_uni_brute decimal(10,3) NOT NULL,  " & _
                  " surface_uni_nette decimal(10,3) NOT NULL  " & _
                  "); "
        _al_Script.Add(l_s)

        ' num_commande and lig_commande repeat the key columns of crmk_commande with the same
        ' types, but no foreign key ties them, so an invoice line can cite an order line that does
        ' not exist. Here date_maj_record is NOT NULL because ixk_facture_3 clusters on it. The
        ' code columns are nvarchar(3), except cod_produit (15), cod_societe and cod_groupe_erp
        ' (6), cod_pays (2) and cod_naf (5). They must keep the same widths as the lookup columns
        ' they match.
        l_s = " CREATE TABLE crmk_facture " & _
                  "(   id_env [tinyint] NOT NULL, " & _
                  "  num_facture [nvarchar] (10) NOT NULL, " & _
                  "  lig_facture [smallint]  NOT NULL, " & _
                  "  num_bloc_data [nvarchar] (5)  NOT NULL, " & _
                  "  date_maj_record [datetime]  NOT NULL,    " & _
                  "  facture_avoir [nvarchar] (1) NOT NULL,   cod_societe [nvarchar] (6) NOT NULL,  " & _
                  " cod_groupe_erp [nvarchar] (6) NOT NULL,  " & _
                  " date_facture [datetime]  NOT NULL,  " & _
                  " cod_mode_reglem [nvarchar] (3) NOT NULL,  " & _
                  " cod_echeance [nvarchar] (3) NOT NULL,  " & _
                  " date_echeance [datetime]  NOT NULL,  " & _
                  " cod_suivi_affaire [nvarchar] (3) NOT NULL,    " & _
                  "   num_commande [nvarchar] (10) NOT NULL,  " & _
                  " lig_commande [smallint] NOT NULL,  " & _
                  " cod_famille [nvarchar] (3) NOT NULL,  " & _
                  " cod_sous_famille [nvarchar] (3) NOT NULL,  " & _
                  " cod_produit [nvarchar] (15) NOT NULL,   " & _
                  " lib_lig_commande [nvarchar] (50) NOT NULL,  " & _
                  " cod_commercial [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_1 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_2 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_3 [nvarchar] (3) NOT NULL,  " & _
                  " cod_stat_4 [nvarchar] (3) NOT NULL,  " & _
                  " cod_zone_param_c1 [nvarchar] (3) NOT NULL,  " & _
                   "  cod_pays          [nvarchar] (2) NOT NULL, " & _
                  " cod_postal_fr     [nvarchar] (6) NOT NULL, " & _
                  " cod_sect_geo      [nvarchar] (3) NOT NULL, " & _
                  " cod_sect_activite [nvarchar] (3) NOT NULL, " & _
                  " cod_categorie     [nvarchar] (3) NOT NULL, " & _
                  " cod_cl_zpar1      [nvarchar] (3) NOT NULL, " & _
                  " cod_naf           [nvarchar] (5) NOT NULL,  " & _
                  "   cod_devise [nvarchar] (3) NOT NULL,  " & _
                  " prix_vente_dev decimal(16,5) NOT NULL,  " & _
                  " cod_unite_vente [nvarchar] (3) NOT NULL,  " & _
                  " taux_remise decimal(5,2) NOT NULL,  " & _
                  " taux_escompte decimal(5,2) NOT NULL,   " & _
                  "   mtt_fac_brut_dev decimal(18,2) NOT NULL,  " & _
                  " mtt_fac_rist_dev decimal(18,2) NOT NULL,  " & _
                  " mtt_fac_net_dev  decimal(18,2) NOT NULL,   " & _
                  "   qte_facturee decimal(13,3) NOT NULL,   " & _
                  "   mtt_fac_brut decimal(18,2) NOT NULL,  " & _
                  " mtt_fac_rist decimal(18,2) NOT NULL,  " & _
                  " mtt_fac_net  decimal(18,2) NOT NULL,  " & _
                  " mtt_base_commis decimal(18,2) NOT NULL, " & _
                  " mtt_commission decimal(18,2) NOT NULL,   " & _
                  " poids_uni_brut decimal(10,3) NOT NULL,  " & _
                  " poids_uni_net  decimal(10,3) NOT NULL,  " & _
                  " surface_uni_brute decimal(10,3) NOT NULL,  " & _
                  " surface_uni_nette decimal(10,3) NOT NULL  " & _
                  "); "
        _al_Script.Add(l_s)

        ' Every code-and-label table that follows has this shape: id_env, a code column, a label
        ' of up to 50 characters, and date_maj_record. Here date_maj_record is nullable, unlike in
        ' the three wide tables. cod_societe is nvarchar(6) to match the column of the same name
        ' in crmk_devis, crmk_commande and crmk_facture. On SQL Server a longer value is rejected
        ' rather than cut under default settings.
        l_s = " CREATE TABLE crmk_societe " & _
                  "(   id_env [tinyint] NOT NULL, " & _
                  "  cod_societe [nvarchar] (6) NOT NULL, " & _
                  "  lib_societe [nvarchar] (50) NOT NULL,  " & _
                  " date_maj_record [datetime]   " & _
                  "); "
        _al_Script.Add(l_s)


        l_s = " CREATE TABLE crmk_famille " & _
                   "(   id_env [tinyint] NOT NULL, " & _
                  "  cod_famille [nvarchar] (3) NOT NULL, " & _
                  "  lib_famille [nvarchar] (50) NOT NULL,  " & _
                  " date_maj_record [datetime]   " & _
                   "); "
        _al_Script.Add(l_s)

        ' The code is two-level, and ixk_sous_famille keys on cod_famille plus cod_sous_famille.
        ' The same cod_sous_famille, say 'A01', can therefore appear once under family 'F1' and
        ' again under 'F2' for the same id_env.
        l_s = " CREATE TABLE crmk_sous_famille " & _
              "(   id_env [tinyint] NOT NULL, " & _
             "  cod_famille [nvarchar] (3) NOT NULL,   " & _
             " cod_sous_famille [nvarchar] (3) NOT NULL,  " & _
             " lib_sous_famille [nvarchar] (50) NOT NULL,  " & _
             " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)

        ' cod_produit is nvarchar(15), the width also used in crmk_devis, crmk_commande and
        ' crmk_facture. Widening it in one place only would let the wide tables hold codes this
        ' table cannot.
        l_s = " CREATE TABLE crmk_produit " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_produit [nvarchar] (15) NOT NULL,  " & _
         " lib_produit [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)

        l_s = " CREATE TABLE crmk_commercial " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_commercial [nvarchar] (3) NOT NULL,  " & _
         " lib_commercial [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)


        l_s = " CREATE TABLE crmk_suivi_affaire " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_suivi_affaire [nvarchar] (3) NOT NULL,  " & _
         " lib_suivi_affaire [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)

        ' The remaining code tables all use nvarchar(3) codes, matching the three-character cod_
        ' columns of the wide tables. Their order in the list does not matter among themselves,
        ' because no table references another.
        l_s = " CREATE TABLE crmk_unite_vente " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_unite_vente [nvarchar] (3) NOT NULL,  " & _
         " lib_unite_vente [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_mode_reglem " & _
            "(   id_env [tinyint] NOT NULL, " & _
           "  cod_mode_reglem [nvarchar] (3) NOT NULL,  " & _
           " lib_mode_reglem [nvarchar] (50) NOT NULL,  " & _
           " date_maj_record [datetime]   " & _
            " ); "
        _al_Script.Add(l_s)

        l_s = " CREATE TABLE crmk_echeance " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_echeance [nvarchar] (3) NOT NULL,  " & _
         " lib_echeance [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_devise " & _
            "(   id_env [tinyint] NOT NULL, " & _
           "  cod_devise [nvarchar] (3) NOT NULL,  " & _
           " lib_devise [nvarchar] (50) NOT NULL,  " & _
           " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)

        l_s = " CREATE TABLE crmk_type_commande " & _
            "(   id_env [tinyint] NOT NULL, " & _
           "  cod_type_commande [nvarchar] (3) NOT NULL,  " & _
           " lib_type_commande [nvarchar] (50) NOT NULL,  " & _
           " date_maj_record [datetime]   " & _
             "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_fabricant " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_fabricant [nvarchar] (3) NOT NULL,  " & _
         " lib_fabricant [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_deviseur " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_deviseur [nvarchar] (3) NOT NULL,  " & _
         " lib_deviseur [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_type_produit " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_type_produit [nvarchar] (3) NOT NULL,  " & _
         " lib_type_produit [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_etat_dev " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_etat_dev [nvarchar] (3) NOT NULL,  " & _
         " lib_etat_dev [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_motif_eta_dev " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_motif_eta_dev [nvarchar] (3) NOT NULL,  " & _
         " lib_motif_eta_dev [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_remise_prix " & _
          "(   id_env [tinyint] NOT NULL, " & _
         "  cod_remise_prix [nvarchar] (3) NOT NULL,  " & _
         " lib_remise_prix [nvarchar] (50) NOT NULL,  " & _
         " date_maj_record [datetime]   " & _
           "); "
        _al_Script.Add(l_s)
        l_s = " CREATE TABLE crmk_unite_plus " & _
            "(   id_env [tinyint] NOT NULL, " & _
           "  cod_unite_plus [nvarchar] (3) NOT NULL,  " & _
           " lib_unite_plus [nvarchar] (50) NOT NULL,  " & _
           " date_maj_record [datetime]   " & _
         "); "
        _al_Script.Add(l_s)


        ' Key order is num_devis, then lig_devis, then id_env. Inserting ('D1', 1, env 1) and
        ' ('D1', 1, env 2) succeeds, but a second ('D1', 1, env 1) is rejected. The same quote
        ' line can therefore exist once per id_env value, and at most 256 such values fit in a
        ' tinyint.
        l_s = " CREATE UNIQUE INDEX ixk_devis " & _
                 " ON crmk_devis ( num_devis, lig_devis, id_env ) " & _
                 " ;  "
        _al_Script.Add(l_s)
        ' This is a plain, non-unique index on num_bloc_data, so many rows may share one value. It
        ' only serves lookups by that column.
        l_s = " CREATE INDEX ixk_devis_1 " & _
                 " ON crmk_devis ( num_bloc_data ) " & _
                 " ;  "
        _al_Script.Add(l_s)
        ' This is the table's single clustered index, so rows are stored in date_maj_record order.
        ' It is not unique, and on SQL Server duplicate dates get an internal uniquifier rather
        ' than an error. It is created after the unique nonclustered index. On a just-created
        ' empty table that costs nothing, but on a filled table the clustered build would rebuild
        ' the other indexes.
        l_s = " CREATE CLUSTERED INDEX ixk_devis_2 " & _
                " ON crmk_devis ( date_maj_record ) " & _
                " ;  "
        _al_Script.Add(l_s)

        ' This is the same three-index pattern as crmk_devis: a unique key ending in id_env, a
        ' non-unique index on num_bloc_data, and a clustered index on date_maj_record. The tab
        ' inside the string is only whitespace to SQL.
        l_s = " CREATE UNIQUE INDEX ixk_commande " & _
               " ON crmk_commande	( " & _
               " num_commande, lig_commande, id_env ) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE INDEX ixk_commande_1 " & _
            " ON crmk_commande( num_bloc_data ) " & _
            " ;  "
        _al_Script.Add(l_s)

        l_s = " CREATE CLUSTERED INDEX ixk_commande_2 " & _
            " ON crmk_commande( date_maj_record ) " & _
            " ;  "
        _al_Script.Add(l_s)

        ' The index names skip from ixk_facture to ixk_facture_2 and ixk_facture_3. Any script
        ' that drops or alters these indexes must use these exact names, not the _1 and _2 pattern
        ' of the other two wide tables.
        l_s = " CREATE UNIQUE INDEX ixk_facture " & _
               " ON crmk_facture( num_facture, lig_facture, id_env	) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE INDEX ixk_facture_2 " & _
                  " ON crmk_facture( num_bloc_data ) " & _
                  " ;  "
        _al_Script.Add(l_s)

        ' date_maj_record is NOT NULL in crmk_facture, so every row has a value in this clustered
        ' key. It orders the table by that column, as ixk_devis_2 and ixk_commande_2 do for the
        ' other two.
        l_s = " CREATE CLUSTERED INDEX ixk_facture_3 " & _
             " ON crmk_facture( date_maj_record ) " & _
             " ;  "
        _al_Script.Add(l_s)

        ' The code tables get only a unique nonclustered index and no clustered one, so SQL Server
        ' keeps them as heaps. Each index ends in id_env, which lets one code repeat across
        ' environments but not within one.
        l_s = " CREATE UNIQUE INDEX ixk_societe " & _
                 " ON crmk_societe( cod_societe, id_env	) " & _
                 " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_famille " & _
                " ON crmk_famille( cod_famille, id_env ) " & _
                " ;  "
        _al_Script.Add(l_s)

        ' The composite key must list cod_famille before cod_sous_famille. Uniqueness would hold
        ' in either order, but this order also supports searches by family alone.
        l_s = " CREATE UNIQUE INDEX ixk_sous_famille " & _
                 " ON crmk_sous_famille( cod_famille, cod_sous_famille, id_env	) " & _
                 " ;  "
        _al_Script.Add(l_s)

        l_s = " CREATE UNIQUE INDEX ixk_produit " & _
                  " ON crmk_produit( cod_produit, id_env	) " & _
                  " ;  "
        _al_Script.Add(l_s)

        l_s = " CREATE UNIQUE INDEX ixk_commercial " & _
                  " ON crmk_commercial(  cod_commercial, id_env	) " & _
                  " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_suivi_affaire " & _
                    " ON crmk_suivi_affaire(  cod_suivi_affaire, id_env	) " & _
                    " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_unite_vente " & _
                " ON crmk_unite_vente(  cod_unite_vente, id_env	) " & _
                " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_mode_reglem " & _
               " ON crmk_mode_reglem( cod_mode_reglem, id_env	) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_echeance " & _
                " ON crmk_echeance(  cod_echeance, id_env	) " & _
                 " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_devise " & _
               " ON crmk_devise(  cod_devise, id_env ) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_type_commande " & _
               " ON crmk_type_commande( cod_type_commande, id_env ) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_fabricant " & _
              " ON crmk_fabricant(  cod_fabricant, id_env	) " & _
              " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_deviseur " & _
              " ON crmk_deviseur(  cod_deviseur, id_env	) " & _
              " ;  "
        _al_Script.Add(l_s)

        l_s = " CREATE UNIQUE INDEX ixk_type_produit " & _
                " ON crmk_type_produit( cod_type_produit, id_env ) " & _
                 " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_etat_dev " & _
               " ON crmk_etat_dev( cod_etat_dev, id_env ) " & _
               " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_motif_eta_dev " & _
                " ON crmk_motif_eta_dev( cod_motif_eta_dev, id_env ) " & _
                " ;  "
        _al_Script.Add(l_s)
        l_s = " CREATE UNIQUE INDEX ixk_remise_prix " & _
                " ON crmk_remise_prix( cod_remise_prix, id_env ) " & _
                " ;  "
        _al_Script.Add(l_s)
        ' This is the last statement of this batch. With the flag False it is the 64th entry this
        ' method appends, counting 24 tables and 40 indexes; with True it is the 70th. It is added
        ' as the batch's final entry.
        l_s = " CREATE UNIQUE INDEX ixk_unite_plus " & _
                  " ON crmk_unite_plus( cod_unite_plus, id_env ) " & _
                  " ;  "
        _al_Script.Add(l_s)

    End Sub

    ''' <summary>
    ''' Appends ten statements: five more code-and-label tables (crmk_stat_1 to crmk_stat_4 and
    ''' crmk_zone_param_c1), each directly followed by its unique index. Their code columns are
    ''' nvarchar(3), matching cod_stat_1 to cod_stat_4 and cod_zone_param_c1 in crmk_commande and
    ''' crmk_facture. As in the first batch, there is no existence check, so a second run fails on
    ''' CREATE TABLE.
    ''' </summary>
    Private Sub LoadScript_Cubes_AddOn_v1_1_1()

        Dim l_s As String

        ' This has the same shape as the first batch's code tables, with a nullable
        ' date_maj_record. [DateTime] differs from [datetime] only in case, which SQL Server
        ' ignores for type names.
        l_s = "CREATE TABLE crmk_stat_1 ( " & _
               "id_env     [tinyint] NOT NULL, " & _
               " cod_stat_1 [nvarchar] (3) NOT NULL, " & _
               " lib_stat_1 [nvarchar] (50) NOT NULL, " & _
               " date_maj_record [DateTime] " & _
               "); "
        _al_Script.Add(l_s)

        ' Here each index is appended right after its own table, not after all tables. That is
        ' enough, because each index references only the table just created.
        l_s = "CREATE UNIQUE INDEX ixk_stat_1 " & _
                         " ON crmk_stat_1( cod_stat_1, id_env ) " & _
                          " ; "
        _al_Script.Add(l_s)

        ' This is the same layout as crmk_stat_1. A cod_stat_2 value is unique only together with
        ' id_env.
        l_s = "CREATE TABLE crmk_stat_2 ( " & _
           "id_env     [tinyint] NOT NULL, " & _
           " cod_stat_2 [nvarchar] (3) NOT NULL, " & _
           " lib_stat_2 [nvarchar] (50) NOT NULL, " & _
            " date_maj_record [DateTime] " & _
           "); "
        _al_Script.Add(l_s)

        l_s = "CREATE UNIQUE INDEX ixk_stat_2 " & _
                       " ON crmk_stat_2( cod_stat_2, id_env ) " & _
                        " ; "
        _al_Script.Add(l_s)

        ' crmk_stat_3 repeats the pattern. Any width change to cod_stat_3 has to match cod_stat_3
        ' in crmk_commande and crmk_facture.
        l_s = "CREATE TABLE crmk_stat_3 ( " & _
          "id_env     [tinyint] NOT NULL, " & _
          " cod_stat_3 [nvarchar] (3) NOT NULL, " & _
          " lib_stat_3 [nvarchar] (50) NOT NULL, " & _
           " date_maj_record [DateTime] " & _
          "); "
        _al_Script.Add(l_s)

        l_s = "CREATE UNIQUE INDEX ixk_stat_3 " & _
                       " ON crmk_stat_3( cod_stat_3, id_env ) " & _
                        " ; "
        _al_Script.Add(l_s)

        ' crmk_stat_4 is the last of the four numbered statistic code tables.
        l_s = "CREATE TABLE crmk_stat_4 ( " & _
         "id_env     [tinyint] NOT NULL, " & _
         " cod_stat_4 [nvarchar] (3) NOT NULL, " & _
         " lib_stat_4 [nvarchar] (50) NOT NULL, " & _
                 " date_maj_record [DateTime] " & _
         "); "
        _al_Script.Add(l_s)

        l_s = "CREATE UNIQUE INDEX ixk_stat_4 " & _
                      " ON crmk_stat_4( cod_stat_4, id_env ) " & _
                       " ; "
        _al_Script.Add(l_s)

        ' The width of cod_zone_param_c1 matches the column of that name in crmk_commande and
        ' crmk_facture. No foreign key enforces that those values exist here.
        l_s = "CREATE TABLE crmk_zone_param_c1 ( " & _
               " id_env [tinyint] NOT NULL, " & _
                " cod_zone_param_c1 [nvarchar] (3) NOT NULL, " & _
                 " lib_zone_param_c1 [nvarchar] (50) NOT NULL, " & _
                  "  date_maj_record [DateTime] " & _
                 "); "
        _al_Script.Add(l_s)

        ' This is the final entry of this batch and, like the other indexes, ends its key in
        ' id_env. It is only a nonclustered unique index, so crmk_zone_param_c1 stays a heap.
        l_s = " CREATE UNIQUE INDEX ixk_zone_param_c1 " & _
                             " ON crmk_zone_param_c1( cod_zone_param_c1, id_env ) " & _
                              " ;  "
        _al_Script.Add(l_s)

    End Sub

End Class
