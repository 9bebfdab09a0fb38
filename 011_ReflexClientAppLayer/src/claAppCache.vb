' Keeps the lookup lists a client session needs for one environment id. The constructor can build
' fixed label arrays from g_Local texts, plus small id/libelle DataTables made from them. Each ds_
' property and Get_Lib_ function loads its typed DataSet on first use through claDataGenerique,
' then reuses the cached instance. The Fill_Liste_CodeLibelle_ methods either delegate to
' claDataCache or turn a fixed array into a code/libelle table in the caller's DataSet.
' Get_SQL_LibFix turns the same arrays into an SQL CASE expression. Both data objects are created
' in the constructor, before any list can load, and VoirAnnules is pushed to both.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer

Public Class claAppCache

    '--- BL StorageArea 
    ' Toutes les variables privées
    Private _ds_FormeJuridi As dsFormeJuridi0
    Private _ds_DernEtat As dsDernEtat0
    Private _ds_Categorie As dsCategorie0
    Private _ds_Origine As dsOrigine0
    Private _ds_SectActivite As dsSectActivite0
    Private _ds_Score As dsScore0
    Private _ds_NafDivision As dsNafDivision0
    Private _ds_Naf As dsNaf0
    Private _ds_Ambiance As dsAmbiance0
    Private _ds_Civilite As dsCivilite0
    Private _ds_Titre As dsTitre0
    Private _ds_Service As dsService0
    Private _ds_Nationalite As dsNationalite0
    Private _ds_SuiviAffaire As dsSuiviAffaire0
    Private _ds_Commercial As dsCommercial0
    Private _ds_TypeEtablis As dsTypeEtablis0
    Private _ds_MotifCloture As dsMotifCloture0
    Private _ds_ScenarioVent As dsScenarioVent0
    Private _ds_ProduitServ As dsProduitServ0
    Private _ds_NivInteret As dsNivInteret0
    Private _ds_NivConcur As dsNivConcur0
    Private _ds_EtapeVente As dsEtapeVente0
    Private _ds_TypeAction As dsTypeAction0
    Private _ds_CategorieMem As dsCategorieMem0
    Private _ds_Relation As dsRelation0
    Private _ds_Validite As dsValidite0
    Private _ds_ModeReglement As dsModeReglem0
    Private _ds_Echeance As dsEcheance0
    ''' <summary>
    ''' Unlike the others, this is an untyped DataSet, built by Fill_Liste_User with a single
    ''' "crmp_user" table of string code and libelle columns.
    ''' </summary>
    Private _ds_User As DataSet
    Private _ds_FamOpport As dsFamOpport0


    ' libelles fixes
    Private _LibFix_TypeRelation(6) As String
    Private _LibFix_Potentiel(5) As String
    Private _LibFix_EtatOpport(5) As String
    Private _LibFix_Priorite(2) As String
    Private _LibFix_FamilleAction(6) As String
    Private _LibFix_Recu(6) As String
    Private _LibFix_Emis(6) As String
    Private _LibFix_EtatAction(3) As String

    ' tables de libellés fixes
    Private _dt_Potentiel As DataTable
    Private _dt_EtatOpport As DataTable
    Private _dt_Priorite As DataTable
    Private _dt_FamilleAction As DataTable
    Private _dt_EtatAction As DataTable


    ''' <summary>
    ''' All database reads in this class go through these two objects, both created with the
    ''' environment id, except the user list, which uses claDataUser.
    ''' </summary>
    Private _DataCache As claDataCache
    Private _DataGenerique As claDataGenerique
    Private _Id_env As Integer
    Private _Id_user As Integer
    ''' <summary>
    ''' Changed only through the VoirAnnules property, which also copies the value into both data
    ''' objects.
    ''' </summary>
    Private _VoirAnnules As Boolean = False
    ''' <summary>
    ''' Gates the fixed label lists in the constructor and most of the eager loads in
    ''' Fill_Listes_frontales. It does not gate the lazy ds_ properties or the Get_Lib_ functions.
    ''' </summary>
    Private _ChargerDonneesGRC As Boolean = True

    ''' <summary>
    ''' Returned by the Get_Lib_ functions, and placed in both slots by Get_Cod_Lib_Naf, when the
    ''' requested id has no row in the cached table.
    ''' </summary>
    Const TEXT_ERROR As String = "* Critical Error *"

    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' The data objects are created first so the lazy properties work whatever the flag is. When
    ''' p_ChargerDonneesGRC is False, every fixed array keeps only Nothing entries and every dt_
    ''' table stays Nothing. The code-label helpers then produce empty tables, and Get_SQL_LibFix
    ''' emits a CASE with no WHEN branch, because both skip null or empty slots.
    ''' </summary>
    Sub New(ByVal p_Id_env As Integer, _
            ByVal p_Id_user As Integer, _
            Optional ByVal p_ChargerDonneesGRC As Boolean = True)

        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _DataCache = New claDataCache(p_Id_env)
        _DataGenerique = New claDataGenerique(p_Id_env)
        _ChargerDonneesGRC = p_ChargerDonneesGRC

        ' Alimenter les listes fixes
        If _ChargerDonneesGRC Then
            f_Fill_Liste_TypeRelation()
            f_Fill_Liste_Potentiel()
            f_Fill_Liste_EtatOpport()
            f_Fill_Liste_Priorite()
            f_Fill_Liste_FamilleAction()
            f_Fill_Liste_EtatAction()
        End If
    End Sub

    ''' <summary>
    ''' Only slots 1 to 6 are filled, and slot 0 stays Nothing. Consumers that start at index 0
    ''' still skip it, because they ignore null or empty entries.
    ''' </summary>
    Private Sub f_Fill_Liste_TypeRelation()
        _LibFix_TypeRelation(1) = g_Local.GetText("_#0002", "Suspect")
        _LibFix_TypeRelation(2) = g_Local.GetText("_#0003", "Prospect")
        _LibFix_TypeRelation(3) = g_Local.GetText("_#0004", "Client")
        _LibFix_TypeRelation(4) = g_Local.GetText("_#0005", "Fournisseur")
        _LibFix_TypeRelation(5) = g_Local.GetText("_#0006", "Partenaire")
        _LibFix_TypeRelation(6) = g_Local.GetText("_#0007", "Concurrent")

    End Sub

    ''' <summary>
    ''' Slot 0 holds the "non renseigné" text wrapped in "&lt;" and "&gt;", and slots 1 to 5 hold
    ''' the levels. No slot is left empty here.
    ''' </summary>
    Private Sub f_Fill_Liste_Potentiel()
        Dim i As Integer, dr As DataRow

        ' The bracketed entry becomes row id 0 in dt_Potentiel. Fill_Liste_CodeLibelle_Potentiel
        ' starts at index 1, so it leaves this entry out of the code/libelle table, while
        ' Get_SQL_LibFix still emits WHEN 0 for it.
        _LibFix_Potentiel(0) = "<" & g_Local.GetText("_#0001", "non renseigné") & ">"
        _LibFix_Potentiel(1) = g_Local.GetText("_#0027", "Aucun")
        _LibFix_Potentiel(2) = g_Local.GetText("_#0028", "Faible")
        _LibFix_Potentiel(3) = g_Local.GetText("_#0029", "Normal")
        _LibFix_Potentiel(4) = g_Local.GetText("_#0030", "Elevé")
        _LibFix_Potentiel(5) = g_Local.GetText("_#0031", "Tres élevé")

        _dt_Potentiel = New DataTable
        With _dt_Potentiel
            ' The id column is typed Byte. The Integer loop counter is converted on assignment,
            ' which holds as long as the array upper bound stays at 255 or below.
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' The loop bound comes from the array, so the table always has one row per slot. Here
            ' that is 6 rows, ids 0 to 5.
            For i = 0 To _LibFix_Potentiel.GetUpperBound(0)
                dr = .NewRow
                dr("id") = i
                dr("libelle") = _LibFix_Potentiel(i)
                .Rows.Add(dr)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Slots 1 and 2 are empty strings, so only 0, 3, 4 and 5 carry a label.
    ''' </summary>
    Private Sub f_Fill_Liste_EtatOpport()
        Dim i As Integer, dr As DataRow

        _LibFix_EtatOpport(0) = g_Local.GetText("_#0032", "Ouvert")
        ' dt_EtatOpport still gets rows 1 and 2 with an empty libelle, because its loop does not
        ' filter. The code-label helper and Get_SQL_LibFix skip them. For example, the SQL gets
        ' WHEN 0, 3, 4 and 5 only, so stored values 1 or 2 fall through to the ELSE text.
        _LibFix_EtatOpport(1) = ""
        _LibFix_EtatOpport(2) = ""
        _LibFix_EtatOpport(3) = g_Local.GetText("_#0033", "Abandonné")
        _LibFix_EtatOpport(4) = g_Local.GetText("_#0034", "Perdu")
        _LibFix_EtatOpport(5) = g_Local.GetText("_#0035", "Gagné")

        _dt_EtatOpport = New DataTable
        With _dt_EtatOpport
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            For i = 0 To _LibFix_EtatOpport.GetUpperBound(0)
                dr = .NewRow
                dr("id") = i
                dr("libelle") = _LibFix_EtatOpport(i)
                .Rows.Add(dr)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Three levels, ids 0 to 2, all filled. Slot 0 reuses text key _#0028, which Potentiel slot 2
    ''' also uses.
    ''' </summary>
    Private Sub f_Fill_Liste_Priorite()
        Dim i As Integer, dr As DataRow

        _LibFix_Priorite(0) = g_Local.GetText("_#0028", "Faible")
        _LibFix_Priorite(1) = g_Local.GetText("_#0036", "Normale")
        _LibFix_Priorite(2) = g_Local.GetText("_#0037", "Elevée")

        _dt_Priorite = New DataTable
        With _dt_Priorite
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            For i = 0 To _LibFix_Priorite.GetUpperBound(0)
                dr = .NewRow
                dr("id") = i
                dr("libelle") = _LibFix_Priorite(i)
                .Rows.Add(dr)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Fills three parallel arrays indexed by the same family id. For family 4, the label is
    ''' _LibFix_FamilleAction(4), the incoming wording is _LibFix_Recu(4) and the outgoing wording
    ''' is _LibFix_Emis(4). Slot 0 is empty in all three arrays.
    ''' </summary>
    Private Sub f_Fill_Liste_FamilleAction()
        Dim i As Integer, dr As DataRow

        _LibFix_FamilleAction(0) = ""
        _LibFix_FamilleAction(1) = g_Local.GetText("_#0061", "Appel téléphonique")
        _LibFix_FamilleAction(2) = g_Local.GetText("_#0062", "Courrier")
        _LibFix_FamilleAction(3) = g_Local.GetText("_#0063", "Fax")
        _LibFix_FamilleAction(4) = g_Local.GetText("_#0064", "Mail")
        _LibFix_FamilleAction(5) = g_Local.GetText("_#0065", "Rendez-vous")
        _LibFix_FamilleAction(6) = g_Local.GetText("_#0066", "Evénement/Tâche")

        _LibFix_Recu(0) = ""
        _LibFix_Recu(1) = g_Local.GetText("_#0067", "Entrant")
        ' Families 2, 3 and 4 share the same incoming text key, and further down the same outgoing
        ' key, so only families 1, 5 and 6 have distinct direction wording.
        _LibFix_Recu(2) = g_Local.GetText("_#0069", "Reçu")
        _LibFix_Recu(3) = g_Local.GetText("_#0069", "Reçu")
        _LibFix_Recu(4) = g_Local.GetText("_#0069", "Reçu")
        _LibFix_Recu(5) = g_Local.GetText("_#0071", "Dans nos locaux")
        _LibFix_Recu(6) = g_Local.GetText("_#0073", "Evénement")

        _LibFix_Emis(0) = ""
        _LibFix_Emis(1) = g_Local.GetText("_#0068", "Sortant")
        _LibFix_Emis(2) = g_Local.GetText("_#0070", "Envoyé")
        _LibFix_Emis(3) = g_Local.GetText("_#0070", "Envoyé")
        _LibFix_Emis(4) = g_Local.GetText("_#0070", "Envoyé")
        _LibFix_Emis(5) = g_Local.GetText("_#0072", "Extérieur")
        _LibFix_Emis(6) = g_Local.GetText("_#0074", "Tâche")

        _dt_FamilleAction = New DataTable
        With _dt_FamilleAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            ' Starts at 1 rather than 0, so the empty slot 0 never becomes a row. dt_FamilleAction
            ' holds ids 1 to 6 only, unlike the other dt_ tables, which start at id 0.
            For i = 1 To _LibFix_FamilleAction.GetUpperBound(0)
                dr = .NewRow
                dr("id") = i
                dr("libelle") = _LibFix_FamilleAction(i)
                .Rows.Add(dr)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Four states, ids 0 to 3. Slot 2 reuses key _#0033, which EtatOpport slot 3 also uses.
    ''' </summary>
    Private Sub f_Fill_Liste_EtatAction()
        Dim i As Integer, dr As DataRow

        _LibFix_EtatAction(0) = g_Local.GetText("_#0075", "A faire")
        _LibFix_EtatAction(1) = g_Local.GetText("_#0076", "En cours")
        _LibFix_EtatAction(2) = g_Local.GetText("_#0033", "Abandonné")
        _LibFix_EtatAction(3) = g_Local.GetText("_#0077", "Terminé")

        _dt_EtatAction = New DataTable
        With _dt_EtatAction
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))
            For i = 0 To _LibFix_EtatAction.GetUpperBound(0)
                dr = .NewRow
                dr("id") = i
                dr("libelle") = _LibFix_EtatAction(i)
                .Rows.Add(dr)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Clears whatever the DataSet already holds, then hands it to _DataGenerique in three steps:
    ''' set up the list adapter using the name of the first table, add an ordering on num_ordre,
    ''' then fill. The DataSet must already contain at least one table, since Tables(0) is read
    ''' before any fill. Only the NAF division and NAF lists use this path.
    ''' </summary>
    Private Sub f_Fill_Liste_Generique(ByVal ds As DataSet)
        ds.Clear()
        With _DataGenerique
            .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)
            .Ajouter_Orderby_Adapter_Liste(ds, "num_ordre")
            .Fill_Liste(ds)
        End With
    End Sub

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    ''' <summary>
    ''' The setter copies the flag into both data objects but does not clear or reload any cached
    ''' ds_ list. Only datasets filled after the change see the new value.
    ''' </summary>
    Public Property VoirAnnules() As Boolean
        Get
            Return _VoirAnnules
        End Get
        Set(ByVal Value As Boolean)
            _VoirAnnules = Value
            _DataGenerique.VoirAnnules() = Value
            _DataCache.VoirAnnules() = Value
        End Set
    End Property
    ''' <summary>
    ''' The LibFix_ properties hand out the live arrays, not copies. A caller that writes into one
    ''' changes what the dt_-independent consumers see afterwards, namely Get_SQL_LibFix and the
    ''' code-label helpers.
    ''' </summary>
    Public ReadOnly Property LibFix_TypeRelation() As String()
        Get
            Return _LibFix_TypeRelation
        End Get
    End Property
    Public ReadOnly Property LibFix_potentiel() As String()
        Get
            Return _LibFix_Potentiel
        End Get
    End Property
    Public ReadOnly Property LibFix_EtatOpport() As String()
        Get
            Return _LibFix_EtatOpport
        End Get
    End Property
    Public ReadOnly Property LibFix_Priorite() As String()
        Get
            Return _LibFix_Priorite
        End Get
    End Property
    Public ReadOnly Property LibFix_FamilleAction() As String()
        Get
            Return _LibFix_FamilleAction
        End Get
    End Property
    Public ReadOnly Property LibFix_Recu() As String()
        Get
            Return _LibFix_Recu
        End Get
    End Property
    Public ReadOnly Property LibFix_Emis() As String()
        Get
            Return _LibFix_Emis
        End Get
    End Property
    Public ReadOnly Property LibFix_EtatAction() As String()
        Get
            Return _LibFix_EtatAction
        End Get
    End Property
    ''' <summary>
    ''' These return the shared tables built in the constructor, or Nothing when fixed lists were
    ''' not loaded.
    ''' </summary>
    Public ReadOnly Property dt_EtatOpport() As DataTable
        Get
            Return _dt_EtatOpport
        End Get
    End Property
    Public ReadOnly Property dt_Priorite() As DataTable
        Get
            Return _dt_Priorite
        End Get
    End Property
    Public ReadOnly Property dt_Potentiel() As DataTable
        Get
            Return _dt_Potentiel
        End Get
    End Property
    Public ReadOnly Property dt_FamilleAction() As DataTable
        Get
            Return _dt_FamilleAction
        End Get
    End Property
    Public ReadOnly Property dt_EtatAction() As DataTable
        Get
            Return _dt_EtatAction
        End Get
    End Property
    ''' <summary>
    ''' Lazy load: the first read fills the dataset from the database, and every later read returns
    ''' that same instance until Fill_Listes_frontales replaces it.
    ''' </summary>
    Public ReadOnly Property ds_FamOpport() As dsFamOpport0
        Get
            If _ds_FamOpport Is Nothing Then Fill_Liste_Fam_Opport()
            Return _ds_FamOpport
        End Get
    End Property

    Public ReadOnly Property ds_FormeJuridique() As dsFormeJuridi0
        Get
            If _ds_FormeJuridi Is Nothing Then Fill_Liste_FormeJuridique()
            Return _ds_FormeJuridi
        End Get
    End Property
    Public ReadOnly Property ds_DernEtat() As dsDernEtat0
        Get
            If _ds_DernEtat Is Nothing Then Fill_Liste_DernEtat()
            Return _ds_DernEtat
        End Get
    End Property

    Public ReadOnly Property ds_Categorie() As dsCategorie0
        Get
            If _ds_Categorie Is Nothing Then Fill_Liste_Categorie()
            Return _ds_Categorie
        End Get
    End Property

    Public ReadOnly Property ds_Origine() As dsOrigine0
        Get
            If _ds_Origine Is Nothing Then Fill_Liste_Origine()
            Return _ds_Origine
        End Get
    End Property

    Public ReadOnly Property ds_SectActivite() As dsSectActivite0
        Get
            If _ds_SectActivite Is Nothing Then Fill_Liste_SectActivite()
            Return _ds_SectActivite
        End Get
    End Property
    Public ReadOnly Property ds_Score() As dsScore0
        Get
            If _ds_Score Is Nothing Then Fill_Liste_Score()
            Return _ds_Score
        End Get
    End Property
    Public ReadOnly Property ds_NafDivision() As dsNafDivision0
        Get
            If _ds_NafDivision Is Nothing Then Fill_Liste_NafDivision()
            Return _ds_NafDivision
        End Get
    End Property
    Public ReadOnly Property ds_Naf() As dsNaf0
        Get
            If _ds_Naf Is Nothing Then Fill_Liste_Naf()
            Return _ds_Naf
        End Get
    End Property
    Public ReadOnly Property ds_Ambiance() As dsAmbiance0
        Get
            If _ds_Ambiance Is Nothing Then Fill_Liste_Ambiance()
            Return _ds_Ambiance
        End Get
    End Property
    Public ReadOnly Property ds_Civilite() As dsCivilite0
        Get
            If _ds_Civilite Is Nothing Then Fill_Liste_Civilite()
            Return _ds_Civilite
        End Get
    End Property
    Public ReadOnly Property ds_Titre() As dsTitre0
        Get
            If _ds_Titre Is Nothing Then Fill_Liste_Titre()
            Return _ds_Titre
        End Get
    End Property
    Public ReadOnly Property ds_Service() As dsService0
        Get
            If _ds_Service Is Nothing Then Fill_Liste_Service()
            Return _ds_Service
        End Get
    End Property
    Public ReadOnly Property ds_Nationalite() As dsNationalite0
        Get
            If _ds_Nationalite Is Nothing Then Fill_Liste_Nationalite()
            Return _ds_Nationalite
        End Get
    End Property
    Public ReadOnly Property ds_SuiviAffaire() As dsSuiviAffaire0
        Get
            If _ds_SuiviAffaire Is Nothing Then Fill_Liste_SuiviAffaire()
            Return _ds_SuiviAffaire
        End Get
    End Property
    Public ReadOnly Property ds_Commercial() As dsCommercial0
        Get
            If _ds_Commercial Is Nothing Then Fill_Liste_Commercial()
            Return _ds_Commercial
        End Get
    End Property
    Public ReadOnly Property ds_TypeEtablis() As dsTypeEtablis0
        Get
            If _ds_TypeEtablis Is Nothing Then Fill_Liste_TypeEtablis()
            Return _ds_TypeEtablis
        End Get
    End Property
    Public ReadOnly Property ds_MotifCloture() As dsMotifCloture0
        Get
            If _ds_MotifCloture Is Nothing Then Fill_Liste_MotifCloture()
            Return _ds_MotifCloture
        End Get
    End Property
    Public ReadOnly Property ds_ScenarioVent() As dsScenarioVent0
        Get
            If _ds_ScenarioVent Is Nothing Then Fill_Liste_ScenarioVent()
            Return _ds_ScenarioVent
        End Get
    End Property
    Public ReadOnly Property ds_ProduitServ() As dsProduitServ0
        Get
            If _ds_ProduitServ Is Nothing Then Fill_Liste_ProduitServ()
            Return _ds_ProduitServ
        End Get
    End Property
    Public ReadOnly Property ds_NivInteret() As dsNivInteret0
        Get
            If _ds_NivInteret Is Nothing Then Fill_Liste_NivInteret()
            Return _ds_NivInteret
        End Get
    End Property
    Public ReadOnly Property ds_NivConcur() As dsNivConcur0
        Get
            If _ds_NivConcur Is Nothing Then Fill_Liste_NivConcur()
            Return _ds_NivConcur
        End Get
    End Property
    Public ReadOnly Property ds_EtapeVente() As dsEtapeVente0
        Get
            If _ds_EtapeVente Is Nothing Then Fill_Liste_EtapeVente()
            Return _ds_EtapeVente
        End Get
    End Property
    Public ReadOnly Property ds_TypeAction() As dsTypeAction0
        Get
            If _ds_TypeAction Is Nothing Then Fill_Liste_TypeAction()
            Return _ds_TypeAction
        End Get
    End Property
    Public ReadOnly Property ds_CategorieMem() As dsCategorieMem0
        Get
            If _ds_CategorieMem Is Nothing Then Fill_Liste_CategorieMem()
            Return _ds_CategorieMem
        End Get
    End Property
    Public ReadOnly Property ds_Relation() As dsRelation0
        Get
            If _ds_Relation Is Nothing Then Fill_Liste_Relation()
            Return _ds_Relation
        End Get
    End Property
    Public ReadOnly Property ds_Echeance() As dsEcheance0
        Get
            If _ds_Echeance Is Nothing Then Fill_Liste_Echeance()
            Return _ds_Echeance
        End Get
    End Property
    Public ReadOnly Property ds_Mode_Reglement() As dsModeReglem0
        Get
            If _ds_ModeReglement Is Nothing Then Fill_Liste_Mode_Reglement()
            Return _ds_ModeReglement
        End Get
    End Property
    Public ReadOnly Property ds_Validite() As dsValidite0
        Get
            If _ds_Validite Is Nothing Then Fill_Liste_Validite()
            Return _ds_Validite
        End Get
    End Property
    ''' <summary>
    ''' Same lazy pattern, but the fill also inserts a leading "0" row (see Fill_Liste_User).
    ''' </summary>
    Public ReadOnly Property ds_User() As DataSet
        Get
            If _ds_User Is Nothing Then Fill_Liste_User()
            Return _ds_User
        End Get
    End Property
    ''' <summary>
    ''' Maps a schema enum to the matching ds_ property, so asking for a list that has not been
    ''' loaded triggers its load. The typed datasets are returned as plain DataSet. The user list
    ''' has no case here.
    ''' </summary>
    Public Function Get_Dataset(ByVal Id_Table As eSchemaTable) As DataSet
        Select Case Id_Table
            Case eSchemaTable.crmp_forme_juridi
                Return ds_FormeJuridique
            Case eSchemaTable.crmp_dern_etat
                Return ds_DernEtat
            Case eSchemaTable.crmp_categorie
                Return ds_Categorie
            Case eSchemaTable.crmp_origine
                Return ds_Origine
            Case eSchemaTable.crmp_sect_activite
                Return ds_SectActivite
            Case eSchemaTable.crmp_score
                Return ds_Score
            Case eSchemaTable.crmp_naf_division
                Return ds_NafDivision
            Case eSchemaTable.crmp_naf
                Return ds_Naf
            Case eSchemaTable.crmp_ambiance
                Return ds_Ambiance
            Case eSchemaTable.crmp_civilite
                Return ds_Civilite
            Case eSchemaTable.crmp_titre
                Return ds_Titre
            Case eSchemaTable.crmp_service
                Return ds_Service
            Case eSchemaTable.crmp_nationalite
                Return ds_Nationalite
            Case eSchemaTable.crmp_suivi_affaire
                Return ds_SuiviAffaire
            Case eSchemaTable.crmp_commercial
                Return ds_Commercial
            Case eSchemaTable.crmp_type_etablis
                Return ds_TypeEtablis
            Case eSchemaTable.crmp_motif_cloture
                Return ds_MotifCloture
            Case eSchemaTable.crmp_scenario_vent
                Return ds_ScenarioVent
            Case eSchemaTable.crmp_produit_serv
                Return ds_ProduitServ
            Case eSchemaTable.crmp_niv_interet
                Return ds_NivInteret
            Case eSchemaTable.crmp_niv_concur
                Return ds_NivConcur
            Case eSchemaTable.crmp_etape_vente
                Return ds_EtapeVente
            Case eSchemaTable.crmp_type_action
                Return ds_TypeAction
            Case eSchemaTable.crmp_categorie_mem
                Return ds_CategorieMem
            Case eSchemaTable.crmp_relation
                Return ds_Relation
            Case eSchemaTable.crmp_mode_reglem
                Return ds_Mode_Reglement
            Case eSchemaTable.crmp_echeance
                Return ds_Echeance
            Case eSchemaTable.crmp_validite
                Return ds_Validite
            Case eSchemaTable.crmp_fam_opport
                Return ds_FamOpport

            ' Any other enum value yields Nothing, so callers must test the result before use.
            Case Else
                Return Nothing
        End Select
    End Function


    ''' <summary>Fill Listes frontales (pour select SQL)</summary>
    ''' <remarks>Liste données frontales : Dataset esclave (identifiant de lien)</remarks>
    Public Sub Fill_Listes_frontales()
        ' Each Fill_Liste_ routine below builds a new DataSet instance even if one is already
        ' cached. A caller still holding the old reference from a ds_ property keeps the stale
        ' instance. The category memo list and the user list are reloaded whatever the flag is.
        If _ChargerDonneesGRC Then
            Fill_Liste_Commercial()
            Fill_Liste_SuiviAffaire()
            Fill_Liste_Categorie()
            Fill_Liste_DernEtat()
            Fill_Liste_EtapeVente()
            Fill_Liste_SectActivite()
            Fill_Liste_Ambiance()
            Fill_Liste_Origine()
            Fill_Liste_FormeJuridique()
            Fill_Liste_Score()
            Fill_Liste_Fam_Opport()
        End If
        Fill_Liste_CategorieMem()
        Fill_Liste_User()
    End Sub

    ''' <summary>
    ''' Every private Fill_Liste_ routine follows the same pattern: allocate a new typed DataSet,
    ''' store it in the field, then have _DataGenerique fill it by table name. The avec_Env variant
    ''' also receives the id column name, and the sans_Env variant receives only the table name.
    ''' </summary>
    Private Sub Fill_Liste_FormeJuridique()
        _ds_FormeJuridi = New dsFormeJuridi0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_FormeJuridi, "crmp_forme_juridi")
    End Sub
    Private Sub Fill_Liste_DernEtat()
        _ds_DernEtat = New dsDernEtat0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_DernEtat, "crmp_dern_etat", "id_dern_etat")
    End Sub
    Private Sub Fill_Liste_Categorie()
        _ds_Categorie = New dsCategorie0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_Categorie, "crmp_categorie", "id_categorie")
    End Sub

    Private Sub Fill_Liste_Origine()
        _ds_Origine = New dsOrigine0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_Origine, "crmp_origine", "id_origine")
    End Sub
    Private Sub Fill_Liste_SectActivite()
        _ds_SectActivite = New dsSectActivite0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_SectActivite, "crmp_sect_activite", "id_sect_activite")
    End Sub

    Private Sub Fill_Liste_Score()
        _ds_Score = New dsScore0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Score, "crmp_score")
    End Sub

    ''' <summary>
    ''' NAF divisions and NAF codes go through f_Fill_Liste_Generique instead, so they come back
    ''' ordered by num_ordre.
    ''' </summary>
    Private Sub Fill_Liste_NafDivision()
        _ds_NafDivision = New dsNafDivision0
        f_Fill_Liste_Generique(_ds_NafDivision)
    End Sub

    Private Sub Fill_Liste_Naf()
        _ds_Naf = New dsNaf0
        f_Fill_Liste_Generique(_ds_Naf)
    End Sub

    Private Sub Fill_Liste_Ambiance()
        _ds_Ambiance = New dsAmbiance0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Ambiance, "crmp_ambiance")
    End Sub
    Private Sub Fill_Liste_Civilite()
        _ds_Civilite = New dsCivilite0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Civilite, "crmp_civilite")
    End Sub

    Private Sub Fill_Liste_Titre()
        _ds_Titre = New dsTitre0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Titre, "crmp_titre")
    End Sub
    Private Sub Fill_Liste_Service()
        _ds_Service = New dsService0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Service, "crmp_service")
    End Sub
    Private Sub Fill_Liste_Nationalite()
        _ds_Nationalite = New dsNationalite0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Nationalite, "crmp_nationalite")
    End Sub

    Private Sub Fill_Liste_SuiviAffaire()
        _ds_SuiviAffaire = New dsSuiviAffaire0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_SuiviAffaire, "crmp_suivi_affaire", "id_suivi_affaire")
    End Sub

    Private Sub Fill_Liste_Commercial()
        _ds_Commercial = New dsCommercial0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_Commercial, "crmp_commercial", "id_commercial")
    End Sub

    Private Sub Fill_Liste_TypeEtablis()
        _ds_TypeEtablis = New dsTypeEtablis0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_TypeEtablis, "crmp_type_etablis")
    End Sub
    Private Sub Fill_Liste_MotifCloture()
        _ds_MotifCloture = New dsMotifCloture0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_MotifCloture, "crmp_motif_cloture")
    End Sub
    Private Sub Fill_Liste_ScenarioVent()
        _ds_ScenarioVent = New dsScenarioVent0
        ' The id column name passed here is id_scenario_vente, not a name built from the table
        ' suffix. Get_Lib_ScenarioVent looks rows up by that same column.
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_ScenarioVent, "crmp_scenario_vent", "id_scenario_vente")
    End Sub
    Private Sub Fill_Liste_ProduitServ()
        _ds_ProduitServ = New dsProduitServ0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_ProduitServ, "crmp_produit_serv", "id_produit_serv")
    End Sub
    Private Sub Fill_Liste_NivInteret()
        _ds_NivInteret = New dsNivInteret0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_NivInteret, "crmp_niv_interet")
    End Sub
    Private Sub Fill_Liste_NivConcur()
        _ds_NivConcur = New dsNivConcur0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_NivConcur, "crmp_niv_concur")
    End Sub
    Private Sub Fill_Liste_EtapeVente()
        _ds_EtapeVente = New dsEtapeVente0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_EtapeVente, "crmp_etape_vente", "id_etape_vente")
    End Sub
    Private Sub Fill_Liste_TypeAction()
        _ds_TypeAction = New dsTypeAction0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_TypeAction, "crmp_type_action", "id_type_action")
    End Sub
    Private Sub Fill_Liste_CategorieMem()
        _ds_CategorieMem = New dsCategorieMem0
        ' As with scenarios, the key column id_categorie_memo does not follow the table suffix.
        ' Get_Lib_CategorieMem and Get_couleur_CategorieMem search by it.
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_CategorieMem, "crmp_categorie_mem", "id_categorie_memo")
    End Sub
    Private Sub Fill_Liste_Relation()
        _ds_Relation = New dsRelation0
        _DataGenerique.Fill_Liste_Rapide_sans_Env(_ds_Relation, "crmp_relation")
    End Sub

    Private Sub Fill_Liste_Validite()
        _ds_Validite = New dsValidite0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_Validite, "crmp_validite", "id_validite")
    End Sub
    Private Sub Fill_Liste_Echeance()
        _ds_Echeance = New dsEcheance0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_Echeance, "crmp_echeance", "id_echeance")
    End Sub
    Private Sub Fill_Liste_Mode_Reglement()
        _ds_ModeReglement = New dsModeReglem0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_ModeReglement, "crmp_mode_reglem", "id_mode_reglem")
    End Sub
    Private Sub Fill_Liste_Fam_Opport()
        _ds_FamOpport = New dsFamOpport0
        _DataGenerique.Fill_Liste_Rapide_avec_Env(_ds_FamOpport, "crmp_fam_opport", "id_fam_opport")
    End Sub

    ''' <summary>
    ''' These public fillers clear the caller's DataSet and delegate to _DataCache. They neither
    ''' read nor replace any cached ds_ field.
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle_Naf(ByVal ds As DataSet)
        ds.Clear()
        _DataCache.Fill_Liste_CodeLibelle_Naf(ds)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_NafDivision(ByVal ds As DataSet)
        ds.Clear()
        _DataCache.Fill_Liste_CodeLibelle_NafDivision(ds)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_FormeJuridi(ByVal ds As DataSet)
        ds.Clear()
        _DataCache.Fill_Liste_CodeLibelle_FormeJuridi(ds)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_ScenarioVent(ByVal ds As DataSet)
        ds.Clear()
        _DataCache.Fill_Liste_CodeLibelle_ScenarioVent(ds)
    End Sub
    ''' <summary>
    ''' Builds a new table named p_nom_table with string code and libelle columns, one row per array
    ''' slot from p_indice_base up to the upper bound, skipping Nothing and empty entries. The code
    ''' is the slot index as text. Unlike the other fillers it does not clear ds first. Adding a
    ''' second table with the same name to the same DataSet raises DataSet's duplicate-name error,
    ''' so a reused DataSet must be cleared of that table by the caller.
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle_Generique(ByRef ds As DataSet, _
                                                ByVal p_libfix() As String, _
                                                ByVal p_nom_table As String, _
                                                ByVal p_indice_base As Integer)
        Dim dt As New DataTable(p_nom_table), dr As DataRow, i As Integer

        With dt
            .Columns.Add("code", Type.GetType("System.String"))
            .Columns.Add("libelle", Type.GetType("System.String"))

            For i = p_indice_base To p_libfix.GetUpperBound(0)
                ' The filter is what drops unset or blank slots. For example, EtatOpport from base
                ' 0 yields codes "0", "3", "4" and "5".
                If Not String.IsNullOrEmpty(p_libfix(i)) Then
                    dr = .NewRow
                    dr("code") = i.ToString
                    dr("libelle") = p_libfix(i)
                    .Rows.Add(dr)
                End If
            Next
        End With

        ds.Tables.Add(dt)
    End Sub

    ''' <summary>
    ''' Starting at 0 changes nothing here, because slot 0 of this array is Nothing and gets
    ''' skipped. The codes produced are "1" to "6".
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle_TypeRelation(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_TypeRelation, _
                                         "libfix_typerelation", _
                                         0)
    End Sub
    ''' <summary>
    ''' Base 1 leaves out the bracketed placeholder at slot 0, giving codes "1" to "5".
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle_Potentiel(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_Potentiel, _
                                         "libfix_potentiel", _
                                         1)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_Priorite(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_Priorite, _
                                         "libfix_priorite", _
                                         0)
    End Sub
    ''' <summary>
    ''' Base 1 skips the empty slot 0, giving codes "1" to "6" with the family labels only. The Recu
    ''' and Emis wordings are not included.
    ''' </summary>
    Public Sub Fill_Liste_CodeLibelle_FamilleAction(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_FamilleAction, _
                                         "libfix_familleaction", _
                                         1)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_EtatAction(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_EtatAction, _
                                         "libfix_etataction", _
                                         0)
    End Sub
    Public Sub Fill_Liste_CodeLibelle_EtatOpport(ByVal ds As DataSet)
        Fill_Liste_CodeLibelle_Generique(ds, _
                                         _LibFix_EtatOpport, _
                                         "libfix_etatopport", _
                                         0)
    End Sub

    ''' <summary>
    ''' Public, and it replaces _ds_User on every call. The "0" row with the all-users text is added
    ''' to the table before claDataUser.Fill_Liste_CodeLibelle receives the DataSet. claDataUser is
    ''' built without the environment id that the other data objects receive.
    ''' </summary>
    Public Sub Fill_Liste_User()
        Dim dtCodeLib As New DataTable("crmp_user"), drCodeLib As DataRow
        Dim cda As claDataUser

        With dtCodeLib
            .Columns.Add("code", Type.GetType("System.String"))
            .Columns.Add("libelle", Type.GetType("System.String"))
        End With
        _ds_User = New DataSet
        _ds_User.Tables.Add(dtCodeLib)
        drCodeLib = dtCodeLib.NewRow
        drCodeLib("code") = "0"
        drCodeLib("libelle") = g_Local.GetText("_#0349", "Tous les utilisateurs")
        dtCodeLib.Rows.Add(drCodeLib)
        cda = New claDataUser
        cda.Fill_Liste_CodeLibelle(_ds_User)
    End Sub
    ''' <summary>
    ''' Builds a select-list fragment of the form "CASE &lt;p_col_id&gt; WHEN i THEN '&lt;label&gt;'
    ''' ... ELSE '&lt;Internal error&gt;' END AS &lt;p_col_lib&gt;". Only four fixed lists are
    ''' supported, and any other value returns a bracketed marker string instead of SQL. Both column
    ''' arguments are inserted into the text exactly as given.
    ''' </summary>
    Public Function Get_SQL_LibFix(ByVal p_id_TableLibFix As eSchemaTableLibFix, _
                                   ByVal p_col_id As String, _
                                   ByVal p_col_lib As String) _
                                    As String
        Dim l_tab_libfix() As String
        Dim l_sql_libfix As String
        Dim i As Integer

        Select Case p_id_TableLibFix
            Case eSchemaTableLibFix.Etat_Opport
                l_tab_libfix = _LibFix_EtatOpport
            Case eSchemaTableLibFix.Potentiel
                l_tab_libfix = _LibFix_Potentiel
            Case eSchemaTableLibFix.Priorite_Fiche_Action
                l_tab_libfix = _LibFix_Priorite
            Case eSchemaTableLibFix.TypeRelation
                l_tab_libfix = _LibFix_TypeRelation
            Case Else
                Return "<Internal Error - libfix>"
        End Select

        ' With the Priorite labels and arguments "prio" and "lib_prio", this produces CASE prio
        ' WHEN 0 THEN '<label 0>' WHEN 1 THEN '<label 1>' WHEN 2 THEN '<label 2>' ELSE '<Internal
        ' error>' END AS lib_prio.
        l_sql_libfix = "CASE " & p_col_id
        For i = 0 To l_tab_libfix.GetUpperBound(0)
            If Not String.IsNullOrEmpty(l_tab_libfix(i)) Then
                ' Doubling single quotes keeps a label such as one containing an apostrophe inside
                ' its SQL string literal. Null or empty slots produce no WHEN branch, so their
                ' values reach the ELSE text.
                l_sql_libfix &= " WHEN " & i.ToString & " THEN '" & l_tab_libfix(i).Replace("'", "''") & "'"
            End If
        Next
        l_sql_libfix &= " ELSE '<Internal error>' END AS " & p_col_lib

        Return l_sql_libfix
    End Function
    ''' <summary>
    ''' Public overload that shares its name with the parameterless private loader. It clears and
    ''' fills the caller's DataSet through _DataCache and leaves _ds_NafDivision untouched.
    ''' </summary>
    Public Sub Fill_Liste_NafDivision(ByVal ds As dsNafDivision0)
        ds.Clear()
        _DataCache.Fill_Liste_NafDivision(ds)
    End Sub
    ''' <summary>
    ''' Same as above, but it fills only the NAF rows for the given division code.
    ''' </summary>
    Public Sub Fill_Liste_Naf_ByDivision(ByVal ds As dsNaf0, ByVal p_cod_naf_division As String)
        ds.Clear()
        _DataCache.Fill_Liste_Naf_ByDivision(ds, p_cod_naf_division)
    End Sub

    ''' <summary>
    ''' p_sort_libelle is passed through to _DataCache, which chooses whether the type actions come
    ''' back ordered by label.
    ''' </summary>
    Public Sub Fill_Liste_TypeAction_ByFamille(ByVal ds As dsTypeAction0, ByVal p_id_Famille_action As Integer, ByVal p_sort_libelle As Boolean)
        ds.Clear()
        _DataCache.Fill_Liste_TypeAction_ByFamille(ds, p_id_Famille_action, p_sort_libelle)
    End Sub
    ''' <summary>
    ''' Every Get_Lib_ function follows this pattern: load the cached dataset if it is still
    ''' Nothing, look the row up by primary key with the typed FindBy method, and return TEXT_ERROR
    ''' when no row matches. These functions load on demand whatever the flag is, and they share the
    ''' same cached instance as the ds_ properties.
    ''' </summary>
    Public Function Get_Lib_FormeJuridique(ByVal id_forme_juridique As Integer) As String
        Dim drA As dsFormeJuridi0.crmp_forme_juridiRow

        If _ds_FormeJuridi Is Nothing Then
            Fill_Liste_FormeJuridique()
        End If

        drA = _ds_FormeJuridi.crmp_forme_juridi.FindByid_forme_juridique(id_forme_juridique)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_forme_juridi

    End Function

    Public Function Get_Lib_DernEtat(ByVal Id_Dern_etat As Integer) As String
        Dim drA As dsDernEtat0.crmp_dern_etatRow

        If _ds_DernEtat Is Nothing Then
            Fill_Liste_DernEtat()
        End If

        drA = _ds_DernEtat.crmp_dern_etat.FindByid_dern_etat(Id_Dern_etat)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_dern_etat

    End Function

    Public Function Get_Lib_Categorie(ByVal Id_ds_Categorie As Integer) As String
        Dim drA As dsCategorie0.crmp_categorieRow

        If _ds_Categorie Is Nothing Then
            Fill_Liste_Categorie()
        End If

        drA = _ds_Categorie.crmp_categorie.FindByid_categorie(Id_ds_Categorie)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_categorie

    End Function

    Public Function Get_Lib_Origine(ByVal Id_ds_Origine As Integer) As String
        Dim drA As dsOrigine0.crmp_origineRow

        If _ds_Origine Is Nothing Then
            Fill_Liste_Origine()
        End If

        drA = _ds_Origine.crmp_origine.FindByid_origine(Id_ds_Origine)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_origine

    End Function

    Public Function Get_Lib_SectActivite(ByVal Id_ds_SectActivite As Integer) As String
        Dim drA As dsSectActivite0.crmp_sect_activiteRow

        If _ds_SectActivite Is Nothing Then
            Fill_Liste_SectActivite()
        End If

        drA = _ds_SectActivite.crmp_sect_activite.FindByid_sect_activite(Id_ds_SectActivite)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_sect_activite

    End Function

    Public Function Get_Lib_Score(ByVal Id_ds_Score As Integer) As String
        Dim drA As dsScore0.crmp_scoreRow

        If _ds_Score Is Nothing Then
            Fill_Liste_Score()
        End If

        ' CByte converts the Integer id to the Byte key type, so an id outside 0 to 255 raises an
        ' overflow error before any lookup, instead of returning TEXT_ERROR.
        drA = _ds_Score.crmp_score.FindByid_score(CByte(Id_ds_Score))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_score
    End Function

    ''' <summary>
    ''' Returns a two-element array: element 0 is the NAF code and element 1 is its label. Both
    ''' elements are TEXT_ERROR when the id is not found.
    ''' </summary>
    Public Function Get_Cod_Lib_Naf(ByVal Id_ds_Naf As Integer) As String()
        Dim ret(1) As String
        Dim drA As dsNaf0.crmp_nafRow

        If _ds_Naf Is Nothing Then
            Fill_Liste_Naf()
        End If

        ' CShort means an id outside the Short range raises an overflow error rather than reaching
        ' the not-found branch.
        drA = _ds_Naf.crmp_naf.FindByid_naf(CShort(Id_ds_Naf))

        If drA Is Nothing Then
            ret(0) = TEXT_ERROR
            ret(1) = TEXT_ERROR
            Return ret
        End If

        ret(0) = drA.cod_naf
        ret(1) = drA.lib_naf
        Return ret
    End Function

    Public Function Get_Lib_Ambiance(ByVal Id_ds_Ambiance As Integer) As String
        Dim drA As dsAmbiance0.crmp_ambianceRow

        If _ds_Ambiance Is Nothing Then
            Fill_Liste_Ambiance()
        End If

        ' Same Byte conversion as the score lookup: ids above 255 or below 0 throw before FindBy
        ' runs.
        drA = _ds_Ambiance.crmp_ambiance.FindByid_ambiance(CByte(Id_ds_Ambiance))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_ambiance
    End Function

    Public Function Get_Lib_Civilite(ByVal Id_ds_Civilite As Integer) As String
        Dim drA As dsCivilite0.crmp_civiliteRow

        If _ds_Civilite Is Nothing Then
            Fill_Liste_Civilite()
        End If

        drA = _ds_Civilite.crmp_civilite.FindByid_civilite(Id_ds_Civilite)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_civilite

    End Function

    Public Function Get_Lib_Titre(ByVal Id_ds_Titre As Integer) As String
        Dim drA As dsTitre0.crmp_titreRow

        If _ds_Titre Is Nothing Then
            Fill_Liste_Titre()
        End If

        drA = _ds_Titre.crmp_titre.FindByid_titre(Id_ds_Titre)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_titre
    End Function
    ''' <summary>
    ''' Uses the same cached title table as Get_Lib_Titre but returns the title's id_service. A
    ''' missing title gives 0, not TEXT_ERROR.
    ''' </summary>
    Public Function Get_IdService_Titre(ByVal Id_ds_Titre As Integer) As Integer
        Dim drA As dsTitre0.crmp_titreRow

        If _ds_Titre Is Nothing Then
            Fill_Liste_Titre()
        End If

        drA = _ds_Titre.crmp_titre.FindByid_titre(Id_ds_Titre)

        If drA Is Nothing Then Return 0
        Return drA.id_service
    End Function
    Public Function Get_Lib_Service(ByVal id_ds_Service As Integer) As String
        Dim drA As dsService0.crmp_serviceRow

        If _ds_Service Is Nothing Then
            Fill_Liste_Service()
        End If

        drA = _ds_Service.crmp_service.FindByid_service(id_ds_Service)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_service
    End Function

    Public Function Get_Lib_Nationalite(ByVal Id_ds_Nationalite As Integer) As String
        Dim drA As dsNationalite0.crmp_nationaliteRow

        If _ds_Nationalite Is Nothing Then
            Fill_Liste_Nationalite()
        End If

        ' The nationality key is a Short, so out-of-range ids fail in CShort before the lookup.
        drA = _ds_Nationalite.crmp_nationalite.FindByid_nationalite(CShort(Id_ds_Nationalite))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_nationalite
    End Function

    Public Function Get_Lib_SuiviAffaire(ByVal Id_ds_SuiviAffaire As Integer) As String
        Dim drA As dsSuiviAffaire0.crmp_suivi_affaireRow

        If _ds_SuiviAffaire Is Nothing Then
            Fill_Liste_SuiviAffaire()
        End If

        drA = _ds_SuiviAffaire.crmp_suivi_affaire.FindByid_suivi_affaire(Id_ds_SuiviAffaire)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_suivi_affaire
    End Function

    Public Function Get_Lib_Commercial(ByVal Id_ds_Commercial As Integer) As String
        Dim drA As dsCommercial0.crmp_commercialRow

        If _ds_Commercial Is Nothing Then
            Fill_Liste_Commercial()
        End If

        drA = _ds_Commercial.crmp_commercial.FindByid_commercial(Id_ds_Commercial)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_commercial
    End Function

    Public Function Get_Lib_TypeEtablis(ByVal Id_Type_etablis As Integer) As String
        Dim drA As dsTypeEtablis0.crmp_type_etablisRow

        If _ds_TypeEtablis Is Nothing Then
            Fill_Liste_TypeEtablis()
        End If

        ' CType to Byte behaves like CByte here, so ids outside 0 to 255 throw rather than
        ' returning TEXT_ERROR. Closure reasons, interest levels and competition levels further
        ' down use the same conversion.
        drA = _ds_TypeEtablis.crmp_type_etablis.FindByid_type_etablis(CType(Id_Type_etablis, Byte))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_type_etablis
    End Function

    Public Function Get_Lib_MotifCloture(ByVal Id_Motif_cloture As Integer) As String
        Dim drA As dsMotifCloture0.crmp_motif_clotureRow

        If _ds_MotifCloture Is Nothing Then
            Fill_Liste_MotifCloture()
        End If

        drA = _ds_MotifCloture.crmp_motif_cloture.FindByid_motif_cloture(CType(Id_Motif_cloture, Byte))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_motif_cloture
    End Function

    Public Function Get_Lib_ScenarioVent(ByVal Id_ds_Scenario_Vente As Integer) As String
        Dim drA As dsScenarioVent0.crmp_scenario_ventRow

        If _ds_ScenarioVent Is Nothing Then
            Fill_Liste_ScenarioVent()
        End If

        drA = _ds_ScenarioVent.crmp_scenario_vent.FindByid_scenario_vente(Id_ds_Scenario_Vente)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_scenario_vente
    End Function

    Public Function Get_Lib_ProduitServ(ByVal Id_Produit_serv As Integer) As String
        Dim drA As dsProduitServ0.crmp_produit_servRow

        If _ds_ProduitServ Is Nothing Then
            Fill_Liste_ProduitServ()
        End If

        ' The product/service key is a Short, converted with CType. Values outside the Short range
        ' throw.
        drA = _ds_ProduitServ.crmp_produit_serv.FindByid_produit_serv(CType(Id_Produit_serv, Short))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_produit_serv
    End Function

    Public Function Get_Lib_NivInteret(ByVal Id_ds_Niv_interet As Integer) As String
        Dim drA As dsNivInteret0.crmp_niv_interetRow

        If _ds_NivInteret Is Nothing Then
            Fill_Liste_NivInteret()
        End If

        drA = _ds_NivInteret.crmp_niv_interet.FindByid_niv_interet(CType(Id_ds_Niv_interet, Byte))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_niv_interet
    End Function

    Public Function Get_Lib_NivConcur(ByVal Id_ds_Niv_Concur As Integer) As String
        Dim drA As dsNivConcur0.crmp_niv_concurRow

        If _ds_NivConcur Is Nothing Then
            Fill_Liste_NivConcur()
        End If

        drA = _ds_NivConcur.crmp_niv_concur.FindByid_niv_concur(CType(Id_ds_Niv_Concur, Byte))

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_niv_concur
    End Function

    Public Function Get_Lib_EtapeVente(ByVal Id_ds_Etape_vente As Integer) As String
        Dim drA As dsEtapeVente0.crmp_etape_venteRow

        If _ds_EtapeVente Is Nothing Then
            Fill_Liste_EtapeVente()
        End If

        drA = _ds_EtapeVente.crmp_etape_vente.FindByid_etape_vente(Id_ds_Etape_vente)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_etape_vente
    End Function

    Public Function Get_Lib_TypeAction(ByVal Id_ds_Type_Action As Integer) As String
        Dim drA As dsTypeAction0.crmp_type_actionRow

        If _ds_TypeAction Is Nothing Then
            Fill_Liste_TypeAction()
        End If

        drA = _ds_TypeAction.crmp_type_action.FindByid_type_action(Id_ds_Type_Action)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_type_action
    End Function

    Public Function Get_Lib_CategorieMem(ByVal Id_ds_CategorieMem As Integer) As String
        Dim drA As dsCategorieMem0.crmp_categorie_memRow

        If _ds_CategorieMem Is Nothing Then
            Fill_Liste_CategorieMem()
        End If

        drA = _ds_CategorieMem.crmp_categorie_mem.FindByid_categorie_memo(Id_ds_CategorieMem)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_categorie_memo
    End Function
    ''' <summary>
    ''' Reads code_couleur from the same cached memo category row that Get_Lib_CategorieMem uses. An
    ''' unknown id returns 0 rather than an error text, so callers cannot tell a missing category
    ''' from a stored value of 0.
    ''' </summary>
    Public Function Get_couleur_CategorieMem(ByVal Id_ds_CategorieMem As Integer) As Integer
        Dim drA As dsCategorieMem0.crmp_categorie_memRow

        If _ds_CategorieMem Is Nothing Then
            Fill_Liste_CategorieMem()
        End If

        drA = _ds_CategorieMem.crmp_categorie_mem.FindByid_categorie_memo(Id_ds_CategorieMem)

        If drA Is Nothing Then
            Return 0
        End If
        Return drA.code_couleur
    End Function

    Public Function Get_Lib_Relation(ByVal Id_ds_Relation As Integer) As String
        Dim drA As dsRelation0.crmp_relationRow

        If _ds_Relation Is Nothing Then
            Fill_Liste_Relation()
        End If

        drA = _ds_Relation.crmp_relation.FindByid_relation(Id_ds_Relation)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_relation
    End Function

    ''' <summary>
    ''' Same load-then-FindBy pattern, on the opportunity family table that ds_FamOpport and
    ''' Fill_Listes_frontales also fill.
    ''' </summary>
    Public Function Get_Lib_Fam_Opport(ByVal Id_ds_FamOpport As Integer) As String
        Dim drA As dsFamOpport0.crmp_fam_opportRow

        If _ds_FamOpport Is Nothing Then
            Fill_Liste_Fam_Opport()
        End If

        drA = _ds_FamOpport.crmp_fam_opport.FindByid_fam_opport(Id_ds_FamOpport)

        If drA Is Nothing Then
            Return TEXT_ERROR
        End If

        Return drA.lib_fam_opport
    End Function
End Class
