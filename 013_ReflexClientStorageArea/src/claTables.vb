' Keeps the lists of table names this storage area works with and translates between table names,
' eSchemaTable members, key kinds and primary-key columns. The constructor fills only the
' parameter and data list. The system, cube and document lists stay empty until the caller runs
' InitTablesSysteme, one of the InitTablesCube_ routines or InitTablesDoc. The three arrays grow
' one slot at a time through private add routines and stay 1-based, with each count equal to its
' array's upper bound. The shared functions are lookups that touch no instance state, and four of
' them show a message box on unknown input before returning a fallback instead of throwing.
Option Strict Off
Option Explicit On

''' <summary>
''' Each instance holds its own name lists, while the shared lookup functions below can be called
''' without creating an object.
''' </summary>
Public Class claTables

    '------------------
    ' declaration des champs 
    '---------------
    'variables table
    Private _Tables() As String
    ''' <summary>
    ''' Count of entries in _Tables and also its upper bound. The add routine grows the array to
    ''' exactly this index, so slot 0 is never filled and names sit at 1 through _NbTables. After
    ''' construction it is 60: 45 parameter names plus 15 data names.
    ''' </summary>
    Private _NbTables As Short

    ''' <summary>
    ''' Index of the last parameter table in _Tables, captured once by f_FinTablesParametre. Entries
    ''' 1 to this value are the crmp_ names (45 after construction). Entries from this value plus
    ''' one up to _NbTables are the crmd_ names (46 to 60).
    ''' </summary>
    Private _NbTablesParametre As Short = 0

    'variables table systeme
    Private _TablesSysteme() As String
    ''' <summary>
    ''' _TablesSysteme stays Nothing and this count stays 0 until InitTablesSysteme runs. The count
    ''' then reaches 11, with the same 1-based layout as _Tables.
    ''' </summary>
    Private _NbTablesSysteme As Short = 0

    'variables table statistiques (cube)
    Private _TablesCube() As String
    ''' <summary>
    ''' The cube names held depend on the last InitTablesCube_ routine called: 5 for the main set,
    ''' 59 for the annex set, 64 for both. Before any of them runs the array is Nothing.
    ''' </summary>
    Private _NbTablesCube As Short = 0

    'variables tables documents
    Private _TablesDoc As New List(Of String)

    '------------------------
    ' definition des proprietes sur les champs
    Public ReadOnly Property NbTables() As Short
        Get
            Return _NbTables
        End Get
    End Property
    ''' <summary>
    ''' Use this value to split Tables into its two groups: a loop over parameter tables runs 1 To
    ''' NbTablesParametre, and one over data tables runs NbTablesParametre + 1 To NbTables.
    ''' </summary>
    Public ReadOnly Property NbTablesParametre() As Short
        Get
            Return _NbTablesParametre
        End Get
    End Property
    ''' <summary>
    ''' Returns the array object itself, so a caller writing into it changes this instance's list.
    ''' Element 0 is Nothing, so loops should start at 1.
    ''' </summary>
    Public ReadOnly Property Tables() As String()
        Get
            Return _Tables
        End Get
    End Property
    ''' <summary>
    ''' Nothing until InitTablesSysteme has been called, so check NbTablesSysteme or test for
    ''' Nothing before indexing.
    ''' </summary>
    Public ReadOnly Property TablesSysteme() As String()
        Get
            Return _TablesSysteme
        End Get
    End Property
    Public ReadOnly Property NbTablesSysteme() As Short
        Get
            Return _NbTablesSysteme
        End Get
    End Property
    ''' <summary>
    ''' Nothing until an InitTablesCube_ routine has run. Read NbTablesCube rather than the array
    ''' length, which is one more than the count.
    ''' </summary>
    Public ReadOnly Property TablesCube() As String()
        Get
            Return _TablesCube
        End Get
    End Property
    Public ReadOnly Property NbTablesCube() As Short
        Get
            Return _NbTablesCube
        End Get
    End Property
    ''' <summary>
    ''' Unlike the arrays, this list exists from construction, is zero-based and has no separate
    ''' count. It is empty until InitTablesDoc fills it.
    ''' </summary>
    Public ReadOnly Property TablesDoc() As List(Of String)
        Get
            Return _TablesDoc
        End Get
    End Property

    '------------------------
    ' definition des methodes 

    '------------------------
    ' constructeur
    Public Sub New()

        ' Only the parameter and data list is built here; the system, cube and document lists need
        ' their own Init calls afterwards.
        InitTables()

    End Sub

    '------------------------
    ' initialisation des tables 
    Private Sub InitTables()
        ' Both counters start at zero because f_AjouteTable sizes the array from _NbTables and
        ' f_FinTablesParametre copies that value.
        _NbTables = 0
        _NbTablesParametre = 0

        '------------------------------------ parametres ------------------------------------
        f_AjouteTable("crmp_env")
        ' The order of these calls fixes each name's index in Tables: crmp_env lands at 1 and
        ' crmp_ambiance at 2, so any code reading Tables by position sees exactly this order.
        f_AjouteTable("crmp_ambiance")
        f_AjouteTable("crmp_civilite")
        f_AjouteTable("crmp_commune_fr")
        f_AjouteTable("crmp_forme_juridi")
        f_AjouteTable("crmp_score")
        f_AjouteTable("crmp_nationalite")
        f_AjouteTable("crmp_type_etablis")
        f_AjouteTable("crmp_niv_concur")
        f_AjouteTable("crmp_niv_interet")
        f_AjouteTable("crmp_pays")
        f_AjouteTable("crmp_region_fr")
        f_AjouteTable("crmp_service")
        f_AjouteTable("crmp_naf_division")
        f_AjouteTable("crmp_meta_list")
        f_AjouteTable("crmp_relation")
        f_AjouteTable("crmp_profil")
        f_AjouteTable("crmp_categorie")
        f_AjouteTable("crmp_dern_etat")
        f_AjouteTable("crmp_etape_vente")
        f_AjouteTable("crmp_motif_cloture")
        f_AjouteTable("crmp_origine")
        f_AjouteTable("crmp_produit_serv")
        f_AjouteTable("crmp_suivi_affaire")
        f_AjouteTable("crmp_sect_activite")
        f_AjouteTable("crmp_sect_geo")
        f_AjouteTable("crmp_scenario_vent")
        f_AjouteTable("crmp_type_action")
        f_AjouteTable("crmp_categorie_mem")
        f_AjouteTable("crmp_equipecom")
        f_AjouteTable("crmp_mode_reglem")
        f_AjouteTable("crmp_echeance")
        f_AjouteTable("crmp_validite")
        f_AjouteTable("crmp_fam_opport")
        f_AjouteTable("crmp_scenario_det")
        f_AjouteTable("crmp_naf")
        f_AjouteTable("crmp_departem_fr")
        f_AjouteTable("crmp_titre")
        f_AjouteTable("crmp_meta_list_elt")
        f_AjouteTable("crmp_meta_champ")
        f_AjouteTable("crmp_commercial")
        f_AjouteTable("crmp_profil_regis")
        f_AjouteTable("crmp_profil_champ")
        f_AjouteTable("crmp_lnk_depart_fr")
        f_AjouteTable("crmp_user")

        ' Must stay between the last crmp_ call and the first crmd_ call, because it records the
        ' current count (45) as the boundary. A parameter table added below this line would be
        ' counted as a data table, and one added above shifts every data index up by one.
        f_FinTablesParametre()
        '-------------------------------------------------------------------------------------
        f_AjouteTable("crmd_groupe")
        ' Every name added in this method, and crms_modif, has a case in both Get_eSchemaTable and
        ' Get_PrimaryKeyTable. A table added here without matching cases there reaches their
        ' message-box branch.
        f_AjouteTable("crmd_meta_data")
        f_AjouteTable("crmd_societe")
        f_AjouteTable("crmd_etablissement")
        f_AjouteTable("crmd_filiale")
        f_AjouteTable("crmd_contact")
        f_AjouteTable("crmd_projet")
        f_AjouteTable("crmd_opport_info")
        f_AjouteTable("crmd_opport_conc")
        f_AjouteTable("crmd_opport_etape")
        f_AjouteTable("crmd_opport_part")
        f_AjouteTable("crmd_opport_prod")
        f_AjouteTable("crmd_action")
        f_AjouteTable("crmd_memo")
        ' All 15 crmd_ names registered here get eTypeCle.CleIDBase from Get_eTypeCle, while every
        ' crmp_ name above falls through to CleSimple.
        f_AjouteTable("crmd_doc_header")
    End Sub

    '------------------------
    'initialisation des tables systemes
    Public Sub InitTablesSysteme()
        ' Resetting the count lets a second call rebuild the list. The first add then ReDims the
        ' array down to two slots, dropping the old tail, and later adds regrow it and overwrite
        ' it, ending again at 11 entries.
        _NbTablesSysteme = 0
        f_AjouteTableSysteme("crms_modif")
        f_AjouteTableSysteme("crms_reference_erp")
        f_AjouteTableSysteme("crms_registre")
        f_AjouteTableSysteme("crms_registre_text")
        ' Of these eleven names, only crms_modif is recognised by Get_eSchemaTable and
        ' Get_PrimaryKeyTable, so the other ten take their unknown-name message branch.
        f_AjouteTableSysteme("crmx_base")
        f_AjouteTableSysteme("crmx_base_registre")
        f_AjouteTableSysteme("crmx_lock")
        f_AjouteTableSysteme("crmx_session")
        f_AjouteTableSysteme("crmx_reference")
        f_AjouteTableSysteme("crmx_modif_histo")
        f_AjouteTableSysteme("crmx_traitement")
    End Sub

    '------------------------
    ' initialisation_des tables du cube
    ' 2 sous-procedures sont prevues, une pour les tables principales (usage frequent),
    ' et l'autre pour les tables annexes (declarations de totaux par famille, par ex.)
    Public Sub InitTablesCube_Totalite()
        ' The main tables go first, so with the full set indices 1 to 5 hold the main tables and 6
        ' to 64 hold the annexes.
        _NbTablesCube = 0
        f_AjouteTablesCube_Principales()
        f_AjouteTablesCube_Annexes()
    End Sub
    ''' <summary>
    ''' Each public cube routine resets the count before adding. Because f_AjouteTableCube resizes
    ''' to the count each time, switching from the full set (64) to this one truncates the array to
    ''' six slots and leaves no annex names behind.
    ''' </summary>
    Public Sub InitTablesCube_Principales()
        _NbTablesCube = 0
        f_AjouteTablesCube_Principales()
    End Sub
    ''' <summary>
    ''' Called alone, this puts the annex names at indices 1 to 59, so crmk_societe sits at 1 here
    ''' but at 6 after InitTablesCube_Totalite. Positions should not be cached across these calls.
    ''' </summary>
    Public Sub InitTablesCube_Annexes()
        _NbTablesCube = 0
        f_AjouteTablesCube_Annexes()
    End Sub

    ''' <summary>
    ''' Called by InitTablesCube_Totalite and InitTablesCube_Principales. It appends without
    ''' resetting, so it relies on its caller having zeroed _NbTablesCube.
    ''' </summary>
    Private Sub f_AjouteTablesCube_Principales()
        'tables modifiables par l'utilisateur
        f_AjouteTableCube("crmk_devis")
        f_AjouteTableCube("crmk_commande")
        f_AjouteTableCube("crmk_facture")
        f_AjouteTableCube("crmk_commande_ach")
        f_AjouteTableCube("crmk_sta_com_fac")
    End Sub

    ''' <summary>
    ''' Appends 59 names after whatever is already held. That is the main set when called from
    ''' InitTablesCube_Totalite and nothing when called from InitTablesCube_Annexes.
    ''' </summary>
    Private Sub f_AjouteTablesCube_Annexes()
        'tables de parametrage
        f_AjouteTableCube("crmk_societe")
        ' Every cube name, main or annex, has a case in Get_NomTable but none in Get_eSchemaTable,
        ' so a cube name cannot be turned back into an eSchemaTable with that function.
        f_AjouteTableCube("crmk_famille")
        f_AjouteTableCube("crmk_sous_famille")
        f_AjouteTableCube("crmk_produit")

        f_AjouteTableCube("crmk_commercial")
        f_AjouteTableCube("crmk_suivi_affaire")
        f_AjouteTableCube("crmk_unite_vente")
        f_AjouteTableCube("crmk_mode_reglem")
        f_AjouteTableCube("crmk_echeance")
        f_AjouteTableCube("crmk_devise")
        f_AjouteTableCube("crmk_type_commande")

        f_AjouteTableCube("crmk_fabricant")
        f_AjouteTableCube("crmk_deviseur")
        f_AjouteTableCube("crmk_type_produit")
        f_AjouteTableCube("crmk_etat_dev")
        f_AjouteTableCube("crmk_motif_eta_dev")
        f_AjouteTableCube("crmk_remise_prix")
        f_AjouteTableCube("crmk_unite_plus")
        f_AjouteTableCube("crmk_stat_1")
        f_AjouteTableCube("crmk_stat_2")
        f_AjouteTableCube("crmk_stat_3")
        f_AjouteTableCube("crmk_stat_4")

        f_AjouteTableCube("crmk_zone_param_c1")
        f_AjouteTableCube("crmk_sect_geo")
        f_AjouteTableCube("crmk_sect_activite")
        f_AjouteTableCube("crmk_categorie")
        f_AjouteTableCube("crmk_cl_zpar1")
        f_AjouteTableCube("crmk_cl_zpar2")
        f_AjouteTableCube("crmk_cl_zpar3")
        f_AjouteTableCube("crmk_groupe_erp")

        f_AjouteTableCube("crmk_fournisseur")
        f_AjouteTableCube("crmk_type_cde_ach")
        f_AjouteTableCube("crmk_param_c1_ach")
        f_AjouteTableCube("crmk_fam_ach")
        f_AjouteTableCube("crmk_sous_fam_ach")
        f_AjouteTableCube("crmk_produit_ach")
        f_AjouteTableCube("crmk_acheteur")
        f_AjouteTableCube("crmk_signataire")
        f_AjouteTableCube("crmk_centre_cout")
        f_AjouteTableCube("crmk_unite_ach")
        f_AjouteTableCube("crmk_unite_uti")
        f_AjouteTableCube("crmk_qualite_mat")
        f_AjouteTableCube("crmk_fam_qual")
        f_AjouteTableCube("crmk_sous_fam_qual")
        f_AjouteTableCube("crmk_societe_adr")

        ' crmk_generique is the one cube table for which GetColonneSupCle returns a column that is
        ' not a cod_fam one.
        f_AjouteTableCube("crmk_generique")
        f_AjouteTableCube("crmk_site")
        f_AjouteTableCube("crmk_statut_rep")
        f_AjouteTableCube("crmk_sfdv")

        f_AjouteTableCube("crmk_produit_fab")
        f_AjouteTableCube("crmk_fam_fab")
        f_AjouteTableCube("crmk_sous_fam_fab")

        f_AjouteTableCube("crmk_compo_com")
        f_AjouteTableCube("crmk_fam_com")
        f_AjouteTableCube("crmk_sous_fam_com")

        f_AjouteTableCube("crmk_compo_tech")
        f_AjouteTableCube("crmk_fam_tech")
        f_AjouteTableCube("crmk_sous_fam_tech")

        f_AjouteTableCube("crmk_cannelure")

    End Sub

    '------------------------
    ' initialisation_des tables documents
    Public Sub InitTablesDoc()
        ' The list is cleared first, so a repeated call rebuilds it with the same entries.
        _TablesDoc.Clear()
        ' The only document table in the list. It has a Get_NomTable case but no case in
        ' Get_eSchemaTable or Get_PrimaryKeyTable.
        _TablesDoc.Add("crmd_doc_body")
    End Sub

    '--------------------
    ' Procedures d'ajout aux tableaux
    Private Sub f_AjouteTable(ByVal p_table As String)
        ' The count is incremented first and the array is then resized to that count. VB array
        ' bounds are inclusive, so the array gets count+1 slots and the new name goes into the
        ' last one, leaving slot 0 empty. Example: starting from 0, the first call makes a
        ' two-slot array and stores the name at index 1.
        _NbTables = _NbTables + 1
        ' ReDim Preserve allocates a new array and copies the existing names on each call, so the
        ' array object changes with every addition.
        ReDim Preserve _Tables(_NbTables)
        _Tables(_NbTables) = p_table
    End Sub

    ''' <summary>
    ''' Records how many names have been added so far. Calling it at any other point moves the
    ''' parameter/data boundary that NbTablesParametre reports.
    ''' </summary>
    Private Sub f_FinTablesParametre()
        _NbTablesParametre = _NbTables
    End Sub

    ''' <summary>
    ''' Same grow-by-one pattern as f_AjouteTable, applied to the system list: after the first call
    ''' crms_modif sits at index 1.
    ''' </summary>
    Private Sub f_AjouteTableSysteme(ByVal p_table As String)
        _NbTablesSysteme = _NbTablesSysteme + 1
        ReDim Preserve _TablesSysteme(_NbTablesSysteme)
        _TablesSysteme(_NbTablesSysteme) = p_table
    End Sub

    ''' <summary>
    ''' Same pattern for the cube list. Since ReDim Preserve sets the size to exactly the new count
    ''' plus one, restarting from a zero count also shrinks an array that an earlier call left
    ''' longer.
    ''' </summary>
    Private Sub f_AjouteTableCube(ByVal p_table As String)
        _NbTablesCube = _NbTablesCube + 1
        ReDim Preserve _TablesCube(_NbTablesCube)
        _TablesCube(_NbTablesCube) = p_table
    End Sub


    '# Conversion entre eSchemaTable et le nom de la table

    Public Shared Function Get_eTypeCle(ByVal p_eSchematable As eSchemaTable) As eTypeCle
        ' Returns CleIDBase for 16 members: the 15 crmd_ data tables registered by InitTables,
        ' plus crms_modif. It returns CleSimple for everything else, including general, every
        ' crmp_ and crmk_ member, and crmd_doc_body.
        Select Case p_eSchematable
            ' NB : on ne gere que les cas astucieux ou strange
            '      et non pas tout
            Case eSchemaTable.crmd_societe : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_contact : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_etablissement : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_groupe : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_filiale : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crms_modif : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_opport_info : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_opport_etape : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_opport_part : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_opport_prod : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_opport_conc : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_action : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_memo : Get_eTypeCle = eTypeCle.CleIDBase
            ' crmd_meta_data is CleIDBase here, yet Get_PrimaryKeyTable sets its flag to False.
            ' The two lookups are separate, so a change to a table's key handling must be made in
            ' both.
            Case eSchemaTable.crmd_meta_data : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_doc_header : Get_eTypeCle = eTypeCle.CleIDBase
            Case eSchemaTable.crmd_projet : Get_eTypeCle = eTypeCle.CleIDBase
            ' Any member not listed lands here without a message, so a new table that needs
            ' CleIDBase silently gets CleSimple unless a case is added above.
            Case Else : Get_eTypeCle = eTypeCle.CleSimple
        End Select
    End Function

    ''' <summary>
    ''' Maps a table name to its eSchemaTable member by literal match. It accepts the same 61 names
    ''' as Get_PrimaryKeyTable, and Get_NomTable maps each result back to the same string.
    ''' </summary>
    Public Shared Function Get_eSchemaTable(ByVal p_nom_table As String) As eSchemaTable
        'NB : si la table n'est pas connue alors le systeme retourne eSchemaTable.general
        Select Case p_nom_table
            ' The cases do not follow the order of InitTables, so search the whole list before
            ' adding a name. Select Case takes the first match, so a duplicate Case would never be
            ' reached.
            Case "crmd_societe" : Get_eSchemaTable = eSchemaTable.crmd_societe
            Case "crmd_contact" : Get_eSchemaTable = eSchemaTable.crmd_contact
            Case "crmd_etablissement" : Get_eSchemaTable = eSchemaTable.crmd_etablissement
            Case "crmd_groupe" : Get_eSchemaTable = eSchemaTable.crmd_groupe
            Case "crmd_filiale" : Get_eSchemaTable = eSchemaTable.crmd_filiale
            Case "crms_modif" : Get_eSchemaTable = eSchemaTable.crms_modif
            Case "crmd_opport_info" : Get_eSchemaTable = eSchemaTable.crmd_opport_info
            Case "crmd_opport_etape" : Get_eSchemaTable = eSchemaTable.crmd_opport_etape
            Case "crmd_opport_prod" : Get_eSchemaTable = eSchemaTable.crmd_opport_prod
            Case "crmd_opport_part" : Get_eSchemaTable = eSchemaTable.crmd_opport_part
            Case "crmd_opport_conc" : Get_eSchemaTable = eSchemaTable.crmd_opport_conc
            Case "crmd_memo" : Get_eSchemaTable = eSchemaTable.crmd_memo
            Case "crmp_forme_juridi" : Get_eSchemaTable = eSchemaTable.crmp_forme_juridi
            Case "crmp_dern_etat" : Get_eSchemaTable = eSchemaTable.crmp_dern_etat
            Case "crmp_categorie" : Get_eSchemaTable = eSchemaTable.crmp_categorie
            Case "crmp_origine" : Get_eSchemaTable = eSchemaTable.crmp_origine
            Case "crmp_sect_activite" : Get_eSchemaTable = eSchemaTable.crmp_sect_activite
            Case "crmp_score" : Get_eSchemaTable = eSchemaTable.crmp_score
            Case "crmp_naf" : Get_eSchemaTable = eSchemaTable.crmp_naf
            Case "crmp_naf_division" : Get_eSchemaTable = eSchemaTable.crmp_naf_division
            Case "crmp_ambiance" : Get_eSchemaTable = eSchemaTable.crmp_ambiance
            Case "crmp_civilite" : Get_eSchemaTable = eSchemaTable.crmp_civilite
            Case "crmp_titre" : Get_eSchemaTable = eSchemaTable.crmp_titre
            Case "crmp_service" : Get_eSchemaTable = eSchemaTable.crmp_service
            Case "crmp_nationalite" : Get_eSchemaTable = eSchemaTable.crmp_nationalite
            Case "crmp_suivi_affaire" : Get_eSchemaTable = eSchemaTable.crmp_suivi_affaire
            Case "crmp_commercial" : Get_eSchemaTable = eSchemaTable.crmp_commercial
            Case "crmp_type_etablis" : Get_eSchemaTable = eSchemaTable.crmp_type_etablis
            Case "crmp_motif_cloture" : Get_eSchemaTable = eSchemaTable.crmp_motif_cloture
            Case "crmp_scenario_vent" : Get_eSchemaTable = eSchemaTable.crmp_scenario_vent
            Case "crmp_produit_serv" : Get_eSchemaTable = eSchemaTable.crmp_produit_serv
            Case "crmd_action" : Get_eSchemaTable = eSchemaTable.crmd_action
            Case "crmp_type_action" : Get_eSchemaTable = eSchemaTable.crmp_type_action
            Case "crmp_niv_interet" : Get_eSchemaTable = eSchemaTable.crmp_niv_interet
            Case "crmp_niv_concur" : Get_eSchemaTable = eSchemaTable.crmp_niv_concur

            Case "crmp_etape_vente" : Get_eSchemaTable = eSchemaTable.crmp_etape_vente
            Case "crmp_pays" : Get_eSchemaTable = eSchemaTable.crmp_pays

            Case "crmp_commune_fr" : Get_eSchemaTable = eSchemaTable.crmp_commune_fr

            Case "crmp_region_fr" : Get_eSchemaTable = eSchemaTable.crmp_region_fr
            Case "crmp_lnk_depart_fr" : Get_eSchemaTable = eSchemaTable.crmp_lnk_depart_fr
            Case "crmp_env" : Get_eSchemaTable = eSchemaTable.crmp_env

            Case "crmp_sect_geo" : Get_eSchemaTable = eSchemaTable.crmp_sect_geo
            Case "crmp_scenario_det" : Get_eSchemaTable = eSchemaTable.crmp_scenario_det

            Case "crmp_departem_fr" : Get_eSchemaTable = eSchemaTable.crmp_departem_fr
            Case "crmp_user" : Get_eSchemaTable = eSchemaTable.crmp_user

            Case "crmp_categorie_mem" : Get_eSchemaTable = eSchemaTable.crmp_categorie_mem

            Case "crmp_meta_champ" : Get_eSchemaTable = eSchemaTable.crmp_meta_champ
            Case "crmp_meta_list" : Get_eSchemaTable = eSchemaTable.crmp_meta_list
            Case "crmp_meta_list_elt" : Get_eSchemaTable = eSchemaTable.crmp_meta_list_elt
            Case "crmd_meta_data" : Get_eSchemaTable = eSchemaTable.crmd_meta_data

            Case "crmp_equipecom" : Get_eSchemaTable = eSchemaTable.crmp_equipecom
            Case "crmp_relation" : Get_eSchemaTable = eSchemaTable.crmp_relation
            Case "crmd_doc_header" : Get_eSchemaTable = eSchemaTable.crmd_doc_header

            Case "crmp_mode_reglem" : Get_eSchemaTable = eSchemaTable.crmp_mode_reglem
            Case "crmp_echeance" : Get_eSchemaTable = eSchemaTable.crmp_echeance
            Case "crmp_validite" : Get_eSchemaTable = eSchemaTable.crmp_validite
            Case "crmp_profil" : Get_eSchemaTable = eSchemaTable.crmp_profil
            Case "crmp_profil_regis" : Get_eSchemaTable = eSchemaTable.crmp_profil_regis
            Case "crmp_profil_champ" : Get_eSchemaTable = eSchemaTable.crmp_profil_champ
            Case "crmd_projet" : Get_eSchemaTable = eSchemaTable.crmd_projet
            Case "crmp_fam_opport" : Get_eSchemaTable = eSchemaTable.crmp_fam_opport
            ' Unknown names land here, including every crmk_ cube name, crmd_doc_body and the
            ' system names other than crms_modif. A Nothing name matches no case and also ends
            ' here.
            Case Else
                ' Example: "crmk_devis" shows this modal message, then returns
                ' eSchemaTable.general, which Get_NomTable turns into an empty string.
                MsgBox("[Internal error in Get_eSchemaTable] Unknown table name : " & p_nom_table)
                ' The fallback is a normal enum value, so a caller that does not check for general
                ' carries on with it.
                Get_eSchemaTable = eSchemaTable.general
        End Select
    End Function

    ''' <summary>
    ''' Maps a member back to its name; the returned text equals the member's own name. It covers
    ''' every name Get_eSchemaTable accepts, plus the cube tables and crmd_doc_body.
    ''' </summary>
    Public Shared Function Get_NomTable(ByVal p_eSchemaTable As eSchemaTable) As String
        Select Case p_eSchemaTable
            ' general yields an empty string, while an unmapped member yields Nothing after the
            ' message. A test with Is Nothing therefore catches only the second case.
            Case eSchemaTable.general : Get_NomTable = "" 'pas de table associee
            Case eSchemaTable.crmd_societe : Get_NomTable = "crmd_societe"
            Case eSchemaTable.crmd_contact : Get_NomTable = "crmd_contact"
            Case eSchemaTable.crmd_etablissement : Get_NomTable = "crmd_etablissement"
            Case eSchemaTable.crmd_groupe : Get_NomTable = "crmd_groupe"
            Case eSchemaTable.crmd_filiale : Get_NomTable = "crmd_filiale"
            Case eSchemaTable.crms_modif : Get_NomTable = "crms_modif"
            'suite...
            Case eSchemaTable.crmd_opport_info : Get_NomTable = "crmd_opport_info"
            Case eSchemaTable.crmd_opport_etape : Get_NomTable = "crmd_opport_etape"
            Case eSchemaTable.crmd_opport_part : Get_NomTable = "crmd_opport_part"
            Case eSchemaTable.crmd_opport_prod : Get_NomTable = "crmd_opport_prod"
            Case eSchemaTable.crmd_opport_conc : Get_NomTable = "crmd_opport_conc"
            Case eSchemaTable.crmd_memo : Get_NomTable = "crmd_memo"

            Case eSchemaTable.crmp_forme_juridi : Get_NomTable = "crmp_forme_juridi"
            Case eSchemaTable.crmp_dern_etat : Get_NomTable = "crmp_dern_etat"
            Case eSchemaTable.crmp_categorie : Get_NomTable = "crmp_categorie"
            Case eSchemaTable.crmp_origine : Get_NomTable = "crmp_origine"
            Case eSchemaTable.crmp_sect_activite : Get_NomTable = "crmp_sect_activite"
            Case eSchemaTable.crmp_score : Get_NomTable = "crmp_score"
            Case eSchemaTable.crmp_naf : Get_NomTable = "crmp_naf"
            Case eSchemaTable.crmp_naf_division : Get_NomTable = "crmp_naf_division"
            Case eSchemaTable.crmp_ambiance : Get_NomTable = "crmp_ambiance"
            Case eSchemaTable.crmp_civilite : Get_NomTable = "crmp_civilite"
            Case eSchemaTable.crmp_titre : Get_NomTable = "crmp_titre"
            Case eSchemaTable.crmp_service : Get_NomTable = "crmp_service"
            Case eSchemaTable.crmp_nationalite : Get_NomTable = "crmp_nationalite"
            Case eSchemaTable.crmp_suivi_affaire : Get_NomTable = "crmp_suivi_affaire"
            Case eSchemaTable.crmp_commercial : Get_NomTable = "crmp_commercial"
            Case eSchemaTable.crmd_action : Get_NomTable = "crmd_action"
            Case eSchemaTable.crmp_type_action : Get_NomTable = "crmp_type_action"

            Case eSchemaTable.crmp_type_etablis : Get_NomTable = "crmp_type_etablis"
            Case eSchemaTable.crmp_motif_cloture : Get_NomTable = "crmp_motif_cloture"
            Case eSchemaTable.crmp_scenario_vent : Get_NomTable = "crmp_scenario_vent"
            Case eSchemaTable.crmp_produit_serv : Get_NomTable = "crmp_produit_serv"

            Case eSchemaTable.crmp_niv_interet : Get_NomTable = "crmp_niv_interet"
            Case eSchemaTable.crmp_niv_concur : Get_NomTable = "crmp_niv_concur"
            Case eSchemaTable.crmp_etape_vente : Get_NomTable = "crmp_etape_vente"

            Case eSchemaTable.crmp_pays : Get_NomTable = "crmp_pays"
            Case eSchemaTable.crmp_commune_fr : Get_NomTable = "crmp_commune_fr"

            Case eSchemaTable.crmp_region_fr : Get_NomTable = "crmp_region_fr"
            Case eSchemaTable.crmp_lnk_depart_fr : Get_NomTable = "crmp_lnk_depart_fr"
            Case eSchemaTable.crmp_env : Get_NomTable = "crmp_env"

            Case eSchemaTable.crmp_sect_geo : Get_NomTable = "crmp_sect_geo"
            Case eSchemaTable.crmp_scenario_det : Get_NomTable = "crmp_scenario_det"

            Case eSchemaTable.crmp_departem_fr : Get_NomTable = "crmp_departem_fr"
            Case eSchemaTable.crmp_user : Get_NomTable = "crmp_user"

            Case eSchemaTable.crmp_categorie_mem : Get_NomTable = "crmp_categorie_mem"

            Case eSchemaTable.crmp_meta_champ : Get_NomTable = "crmp_meta_champ"
            Case eSchemaTable.crmp_meta_list : Get_NomTable = "crmp_meta_list"
            Case eSchemaTable.crmp_meta_list_elt : Get_NomTable = "crmp_meta_list_elt"
            Case eSchemaTable.crmd_meta_data : Get_NomTable = "crmd_meta_data"

            Case eSchemaTable.crmp_equipecom : Get_NomTable = "crmp_equipecom"
            Case eSchemaTable.crmp_relation : Get_NomTable = "crmp_relation"

            ' Cube members are mapped here although Get_eSchemaTable has no cases for them. So the
            ' name-to-member-to-name round trip holds only for crmp_ and crmd_ names (except
            ' crmd_doc_body) and for crms_modif.
            Case eSchemaTable.crmk_commande : Get_NomTable = "crmk_commande"
            Case eSchemaTable.crmk_devis : Get_NomTable = "crmk_devis"
            Case eSchemaTable.crmk_facture : Get_NomTable = "crmk_facture"
            Case eSchemaTable.crmk_commande_ach : Get_NomTable = "crmk_commande_ach"

            Case eSchemaTable.crmk_societe : Get_NomTable = "crmk_societe"
            Case eSchemaTable.crmk_famille : Get_NomTable = "crmk_famille"
            Case eSchemaTable.crmk_sous_famille : Get_NomTable = "crmk_sous_famille"
            Case eSchemaTable.crmk_produit : Get_NomTable = "crmk_produit"
            Case eSchemaTable.crmk_commercial : Get_NomTable = "crmk_commercial"
            Case eSchemaTable.crmk_suivi_affaire : Get_NomTable = "crmk_suivi_affaire"
            Case eSchemaTable.crmk_unite_vente : Get_NomTable = "crmk_unite_vente"
            Case eSchemaTable.crmk_mode_reglem : Get_NomTable = "crmk_mode_reglem"
            Case eSchemaTable.crmk_echeance : Get_NomTable = "crmk_echeance"
            Case eSchemaTable.crmk_devise : Get_NomTable = "crmk_devise"
            Case eSchemaTable.crmk_type_commande : Get_NomTable = "crmk_type_commande"
            Case eSchemaTable.crmk_fabricant : Get_NomTable = "crmk_fabricant"
            Case eSchemaTable.crmk_deviseur : Get_NomTable = "crmk_deviseur"
            Case eSchemaTable.crmk_type_produit : Get_NomTable = "crmk_type_produit"
            Case eSchemaTable.crmk_etat_dev : Get_NomTable = "crmk_etat_dev"
            Case eSchemaTable.crmk_motif_eta_dev : Get_NomTable = "crmk_motif_eta_dev"
            Case eSchemaTable.crmk_remise_prix : Get_NomTable = "crmk_remise_prix"
            Case eSchemaTable.crmk_unite_plus : Get_NomTable = "crmk_unite_plus"
            Case eSchemaTable.crmk_stat_1 : Get_NomTable = "crmk_stat_1"
            Case eSchemaTable.crmk_stat_2 : Get_NomTable = "crmk_stat_2"
            Case eSchemaTable.crmk_stat_3 : Get_NomTable = "crmk_stat_3"
            Case eSchemaTable.crmk_stat_4 : Get_NomTable = "crmk_stat_4"

            Case eSchemaTable.crmk_zone_param_c1 : Get_NomTable = "crmk_zone_param_c1"
            Case eSchemaTable.crmk_sect_geo : Get_NomTable = "crmk_sect_geo"
            Case eSchemaTable.crmk_sect_activite : Get_NomTable = "crmk_sect_activite"
            Case eSchemaTable.crmk_categorie : Get_NomTable = "crmk_categorie"
            Case eSchemaTable.crmk_cl_zpar1 : Get_NomTable = "crmk_cl_zpar1"
            Case eSchemaTable.crmk_cl_zpar2 : Get_NomTable = "crmk_cl_zpar2"
            Case eSchemaTable.crmk_cl_zpar3 : Get_NomTable = "crmk_cl_zpar3"
            Case eSchemaTable.crmk_groupe_erp : Get_NomTable = "crmk_groupe_erp"

            Case eSchemaTable.crmk_fournisseur : Get_NomTable = "crmk_fournisseur"
            Case eSchemaTable.crmk_type_cde_ach : Get_NomTable = "crmk_type_cde_ach"
            Case eSchemaTable.crmk_param_c1_ach : Get_NomTable = "crmk_param_c1_ach"
            Case eSchemaTable.crmk_fam_ach : Get_NomTable = "crmk_fam_ach"
            Case eSchemaTable.crmk_sous_fam_ach : Get_NomTable = "crmk_sous_fam_ach"
            Case eSchemaTable.crmk_produit_ach : Get_NomTable = "crmk_produit_ach"
            Case eSchemaTable.crmk_acheteur : Get_NomTable = "crmk_acheteur"
            Case eSchemaTable.crmk_signataire : Get_NomTable = "crmk_signataire"
            Case eSchemaTable.crmk_centre_cout : Get_NomTable = "crmk_centre_cout"
            Case eSchemaTable.crmk_unite_ach : Get_NomTable = "crmk_unite_ach"
            Case eSchemaTable.crmk_unite_uti : Get_NomTable = "crmk_unite_uti"
            Case eSchemaTable.crmk_qualite_mat : Get_NomTable = "crmk_qualite_mat"
            Case eSchemaTable.crmk_fam_qual : Get_NomTable = "crmk_fam_qual"
            Case eSchemaTable.crmk_sous_fam_qual : Get_NomTable = "crmk_sous_fam_qual"
            Case eSchemaTable.crmk_societe_adr : Get_NomTable = "crmk_societe_adr"
            Case eSchemaTable.crmd_doc_header : Get_NomTable = "crmd_doc_header"
            Case eSchemaTable.crmp_mode_reglem : Get_NomTable = "crmp_mode_reglem"
            Case eSchemaTable.crmp_echeance : Get_NomTable = "crmp_echeance"
            Case eSchemaTable.crmp_validite : Get_NomTable = "crmp_validite"
            Case eSchemaTable.crmp_profil : Get_NomTable = "crmp_profil"
            Case eSchemaTable.crmp_profil_regis : Get_NomTable = "crmp_profil_regis"
            Case eSchemaTable.crmp_profil_champ : Get_NomTable = "crmp_profil_champ"
            Case eSchemaTable.crmd_doc_body : Get_NomTable = "crmd_doc_body"
            Case eSchemaTable.crmk_sta_com_fac : Get_NomTable = "crmk_sta_com_fac"
            Case eSchemaTable.crmk_generique : Get_NomTable = "crmk_generique"
            Case eSchemaTable.crmk_site : Get_NomTable = "crmk_site"
            Case eSchemaTable.crmk_statut_rep : Get_NomTable = "crmk_statut_rep"
            Case eSchemaTable.crmk_sfdv : Get_NomTable = "crmk_sfdv"
            Case eSchemaTable.crmk_produit_fab : Get_NomTable = "crmk_produit_fab"
            Case eSchemaTable.crmk_fam_fab : Get_NomTable = "crmk_fam_fab"
            Case eSchemaTable.crmk_sous_fam_fab : Get_NomTable = "crmk_sous_fam_fab"
            Case eSchemaTable.crmk_compo_com : Get_NomTable = "crmk_compo_com"
            Case eSchemaTable.crmk_fam_com : Get_NomTable = "crmk_fam_com"
            Case eSchemaTable.crmk_sous_fam_com : Get_NomTable = "crmk_sous_fam_com"
            Case eSchemaTable.crmk_compo_tech : Get_NomTable = "crmk_compo_tech"
            Case eSchemaTable.crmk_fam_tech : Get_NomTable = "crmk_fam_tech"
            Case eSchemaTable.crmk_sous_fam_tech : Get_NomTable = "crmk_sous_fam_tech"
            Case eSchemaTable.crmk_cannelure : Get_NomTable = "crmk_cannelure"
            Case eSchemaTable.crmd_projet : Get_NomTable = "crmd_projet"
            Case eSchemaTable.crmp_fam_opport : Get_NomTable = "crmp_fam_opport"
            Case Else
                ' The member is concatenated into the message before Nothing is returned. No crmx_
                ' name appears among these cases.
                MsgBox("[Internal error in Get_NomTable] Unknown eSchemaTable : " & p_eSchemaTable)
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Maps each of the four eSchemaTableLibFix members to a libfix_ table name. The strings do not
    ''' copy the member names: Priorite_Fiche_Action gives libfix_priorite and Etat_Opport gives
    ''' libfix_etatopport, so they cannot be built from the enum text.
    ''' </summary>
    Public Shared Function Get_NomTable_Libfix(ByVal p_eSchemaTableLibFix As eSchemaTableLibFix) As String
        'chaque entree renvoie toujours le nom de la meme table (il s'agit de fusion de tables)
        Select Case p_eSchemaTableLibFix
            Case eSchemaTableLibFix.typerelation : Get_NomTable_Libfix = "libfix_typerelation"
            Case eSchemaTableLibFix.Etat_Opport : Get_NomTable_Libfix = "libfix_etatopport"
            Case eSchemaTableLibFix.potentiel : Get_NomTable_Libfix = "libfix_potentiel"
            Case eSchemaTableLibFix.Priorite_Fiche_Action : Get_NomTable_Libfix = "libfix_priorite"
            ' Any other member shows a message and returns Nothing, not an empty string.
            Case Else
                MsgBox("[Internal error in Get_NomTable_LibFix] Unknown eSchemaTableLibFix : " & p_eSchemaTableLibFix)
                Return Nothing
        End Select
    End Function


    ''' <summary>
    ''' Returns the primary-key column of a table and reports a per-table Boolean through the ByRef
    ''' p_avec_Id_Env. Every branch, including the unknown one, assigns the flag, so the caller's
    ''' variable never keeps its earlier value.
    ''' </summary>
    Public Shared Function Get_PrimaryKeyTable(ByVal p_nom_table As String, ByRef p_avec_Id_Env As Boolean) As String
        ' Examples: "crmd_contact" sets the flag to True and returns "id_contact"; "crmp_pays"
        ' sets it to False and returns "cod_pays".
        Select Case p_nom_table
            Case "crmd_societe" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_societe"
            Case "crmd_contact" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_contact"
            Case "crmd_etablissement" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_etablissement"
            Case "crmd_groupe" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_groupe"
            Case "crmd_filiale" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_filiale"
            ' crms_modif is the only crms_ name handled here, and its flag is False.
            Case "crms_modif" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_modif"
            Case "crmd_opport_info" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_opport"
            Case "crmd_opport_etape" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_opport_etape"
            Case "crmd_opport_part" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_opport_part"
            Case "crmd_opport_prod" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_opport_prod"
            Case "crmd_opport_conc" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_opport_conc"
            Case "crmd_memo" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_memo"
            ' Column names do not always follow the table name. crmp_forme_juridi uses
            ' id_forme_juridique and crmp_scenario_vent uses id_scenario_vente, so the column must
            ' be looked up here rather than built from the table name.
            Case "crmp_forme_juridi" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_forme_juridique"
            Case "crmp_dern_etat" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_dern_etat"
            Case "crmp_categorie" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_categorie"
            Case "crmp_origine" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_origine"
            Case "crmp_sect_activite" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_sect_activite"
            Case "crmp_score" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_score"
            Case "crmp_naf" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_naf"
            ' Some tables are keyed on a code column rather than an id_ column: cod_naf_division
            ' here, and cod_pays, code_region and code_departement below.
            Case "crmp_naf_division" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "cod_naf_division"
            Case "crmp_ambiance" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_ambiance"
            Case "crmp_civilite" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_civilite"
            Case "crmp_titre" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_titre"
            Case "crmp_service" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_service"
            Case "crmd_action" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_action"
            Case "crmp_type_action" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_type_action"
            Case "crmp_nationalite" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_nationalite"
            Case "crmp_suivi_affaire" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_suivi_affaire"
            Case "crmp_commercial" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_commercial"
            Case "crmp_type_etablis" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_type_etablis"
            Case "crmp_motif_cloture" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_motif_cloture"
            Case "crmp_scenario_vent" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_scenario_vente"
            Case "crmp_produit_serv" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_produit_serv"
            Case "crmp_niv_interet" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_niv_interet"
            Case "crmp_niv_concur" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_niv_concur"
            Case "crmp_etape_vente" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_etape_vente"
            Case "crmp_pays" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "cod_pays"
            Case "crmp_commune_fr" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_commune_fr"
            Case "crmp_region_fr" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "code_region"
            Case "crmp_lnk_depart_fr" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_lnk_depart_fr"
            Case "crmp_env" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_env"
            Case "crmp_sect_geo" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_sect_geo"
            Case "crmp_scenario_det" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_scenario_detail"
            Case "crmp_departem_fr" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "code_departement"
            Case "crmp_user" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_user"
            Case "crmp_categorie_mem" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_categorie_memo"
            Case "crmp_meta_champ" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_meta_champ"
            Case "crmp_meta_list" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_meta_list"
            Case "crmp_meta_list_elt" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_meta_list_elt"
            Case "crmd_meta_data" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_meta_data"
            Case "crmp_equipecom" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_equipecom"
            Case "crmp_relation" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_relation"
            Case "crmd_doc_header" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_doc"
            Case "crmp_mode_reglem" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_mode_reglem"
            Case "crmp_echeance" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_echeance"
            Case "crmp_validite" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_validite"
            Case "crmp_profil" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_profil"
            Case "crmp_profil_regis" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_profil_regis"
            Case "crmp_profil_champ" : p_avec_Id_Env = False : Get_PrimaryKeyTable = "id_profil_champ"
            Case "crmd_projet" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_projet"
            Case "crmp_fam_opport" : p_avec_Id_Env = True : Get_PrimaryKeyTable = "id_fam_opport"
            Case Else
                ' Unknown names get the message, the flag False and a Nothing result, so callers
                ' must check for Nothing before using the column name.
                MsgBox("[Internal error in Get_PrimaryKeyTable] Unknown table name : " & p_nom_table)
                p_avec_Id_Env = False
                Return Nothing
        End Select
    End Function



    ''' <summary>
    ''' Returns a column name for seven cube tables and an empty string for any other name. There is
    ''' no message box, so an unknown name is not reported as it is by the lookups above.
    ''' </summary>
    Public Shared Function GetColonneSupCle(ByVal p_NomTable As String) As String
        Select Case p_NomTable
            ' Each crmk_sous_ table is paired with the cod_ column named after its matching family
            ' table. For example, "crmk_sous_fam_ach" gives "cod_fam_ach", and crmk_sous_famille
            ' gives cod_famille.
            Case "crmk_sous_famille" : Return "cod_famille"
            Case "crmk_sous_fam_ach" : Return "cod_fam_ach"
            Case "crmk_sous_fam_qual" : Return "cod_fam_qual"
            Case "crmk_sous_fam_fab" : Return "cod_fam_fab"
            Case "crmk_sous_fam_com" : Return "cod_fam_com"
            Case "crmk_sous_fam_tech" : Return "cod_fam_tech"
            ' The one entry whose column is not a cod_fam one.
            Case "crmk_generique" : Return "typ_generique"
            ' The no-column result here is an empty string, not Nothing, unlike the unknown-input
            ' results of Get_NomTable and Get_PrimaryKeyTable.
            Case Else : Return ""
        End Select

    End Function

End Class
