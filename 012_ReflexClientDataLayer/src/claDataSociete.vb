Imports ReflexClient.StorageArea
Imports Calrevo.Data

''' <summary>
''' Data access for crmd_societe rows scoped to one id_env. The constructor picks a connection, then
''' prepares the detail adapter and the four opportunity-based list adapters once, so each Fill_*
''' method only sets a parameter and fills. Scalar helpers reset, then store their outcome in the
''' Result_* fields. Every failure path goes through f_Catch_Error, which raises an error instead of
''' relying on the Boolean return.
''' </summary>
Public Class claDataSociete
    ''' <summary>
    ''' Environment id stamped on new rows by Init_Row_Societe. It also restricts the full list, the
    ''' parametric list and the lookup by name.
    ''' </summary>
    Private _Id_env As Integer
    ''' <summary>
    ''' Provider bound to g_Cnx1 or g_Cnx2. Every adapter and command in this class is created from
    ''' it, except in Get_ColumnList, which reads through g_Cnx1 directly.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider
    ''' <summary>
    ''' Created again on every Fill_Liste_Societes call rather than in the constructor, so it stays
    ''' Nothing until that method has run once.
    ''' </summary>
    Private _DataAdapter_Liste As claDataAdapter
    ''' <summary>
    ''' These four list adapters are prepared once in the constructor. They share the same column
    ''' list and joins and differ only in the subquery that chooses which companies appear.
    ''' </summary>
    Private _DataAdapter_Liste_Concurrents As claDataAdapter
    Private _DataAdapter_Liste_Partenaires As claDataAdapter
    Private _DataAdapter_Liste_Concurrents_Groupe As claDataAdapter
    Private _DataAdapter_Liste_Partenaires_Groupe As claDataAdapter
    ''' <summary>
    ''' Single-company adapter: it selects rows by id_societe and also carries the write, insert and
    ''' where parameters that Update_Detail_Societe relies on.
    ''' </summary>
    Private _DataAdapter_Detail As claDataAdapter
    ''' <summary>
    ''' Field selection for the parametric list. FieldChecked is called on it for every candidate
    ''' column, so it must be assigned before Fill_Liste_Parametrable_Societes runs.
    ''' </summary>
    Private _dt_Champs As dsListeConfig.dtListeChampDataTable
    ''' <summary>
    ''' When False, the parametric list adds so.annule = 0 to its WHERE clause, so cancelled
    ''' companies are left out.
    ''' </summary>
    Private _ListeParam_InclureAnnules As Boolean = False
    ''' <summary>
    ''' SQL condition appended after AND to the parametric list's WHERE clause. It may only use
    ''' aliases whose join is present for the chosen fields, e.g. gr only when lib_groupe is
    ''' checked. An empty string adds nothing.
    ''' </summary>
    Private _ListeParam_Filtre As String = "" 'pas de filtre

    'Codes de resultats
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    ''' <summary>
    ''' Set by Count_ByIdGroupe and by the parametric list in count mode. It is reset to 0 before
    ''' each of those runs.
    ''' </summary>
    Private _Result_Count As Integer
    ''' <summary>
    ''' Last SQL text built by Fill_Liste_Parametrable_Societes. f_Catch_Error appends it to error
    ''' messages whenever it is not empty.
    ''' </summary>
    Private _Result_Request As String = ""
    ''' <summary>
    ''' Holds the composed message from f_Catch_Error. f_Raz_Result clears it.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer)
        ' Connection number 1 is the default.
        Me.New(p_Id_env, 1)
    End Sub

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)
        ' Only 1 and 2 are accepted. Any other number reaches f_Catch_Error, which raises, so
        ' construction fails before any adapter is prepared.
        Select Case p_num_connexion
            Case 1
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                Call f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        ' The provider has to exist before the initialisers below run, because each one calls
        ' NewDataAdapter on it.
        Me._Id_env = p_Id_env
        Call f_Initialiser_Adapter_Detail()
        Call f_Initialiser_Adapter_Liste_Concurrents()
        Call f_Initialiser_Adapter_Liste_Partenaires()
        Call f_Initialiser_Adapter_Liste_Concurrents_Groupe()
        Call f_Initialiser_Adapter_Liste_Partenaires_Groupe()
    End Sub

    ''' <summary>
    ''' Id found by GetId_ByLibelle or GetId_ByCodSocieteERP. Both reset results first, so it reads
    ''' 0 when no row matched.
    ''' </summary>
    Public ReadOnly Property Result_Id() As Integer
        Get
            Return Me._Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_Libelle() As String
        Get
            Return Me._Result_Libelle
        End Get
    End Property

    ''' <summary>
    ''' Read it after a True return from Count_ByIdGroupe or from the parametric list in count mode.
    ''' </summary>
    Public ReadOnly Property Result_Count() As Integer
        Get
            Return Me._Result_Count
        End Get
    End Property

    ''' <summary>
    ''' Also useful with a parametric-list mode other than count or records, which only builds the
    ''' SQL and stores it here.
    ''' </summary>
    Public ReadOnly Property Result_Request() As String
        Get
            Return Me._Result_Request
        End Get
    End Property

    ''' <summary>
    ''' Filled just before f_Catch_Error raises, so a caller that catches the error can read the
    ''' same text here.
    ''' </summary>
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property

    Public Property ListeParam_InclureAnnules() As Boolean
        Get
            Return Me._ListeParam_InclureAnnules
        End Get
        Set(ByVal Value As Boolean)
            Me._ListeParam_InclureAnnules = Value
        End Set
    End Property

    Public Property ListeParam_Filtre() As String
        Get
            Return Me._ListeParam_Filtre
        End Get
        Set(ByVal Value As String)
            Me._ListeParam_Filtre = Value
        End Set
    End Property

    ''' <summary>
    ''' The typed table consulted through FieldChecked when the parametric list decides which
    ''' columns and joins to include.
    ''' </summary>
    Public Property dt_Champs() As dsListeConfig.dtListeChampDataTable
        Get
            Return Me._dt_Champs
        End Get
        Set(ByVal Value As dsListeConfig.dtListeChampDataTable)
            Me._dt_Champs = Value
        End Set
    End Property

#Region "méthodes privées"

    ''' <summary>
    ''' Composes "&lt;error&gt;", a new line, "Phase   : ClaDataSocietes / &lt;phase&gt;" and, if
    ''' any, a Request line. It keeps that text in ErrorMsg, then raises it with Err.Raise using
    ''' vbObjectError + 513. Err.Raise throws, so the caller receives an exception carrying this
    ''' message.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        Me._ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataSocietes / " & p_ErrorPhase
        ' _Result_Request is only cleared by f_Raz_Result. In methods that do not reset it, the
        ' Request line shows whichever SQL was stored last.
        If Not String.IsNullOrEmpty(Me._Result_Request) Then
            Me._ErrorMsg = Me._ErrorMsg & vbCrLf & "Request : " & Me._Result_Request
        End If
        Err.Raise(vbObjectError + 513, p_ErrorPhase, Me._ErrorMsg)
    End Sub

    ''' <summary>
    ''' Called at the start of each scalar lookup, and before the parametric list stores its SQL.
    ''' This way Result_Id and Result_Count always describe the latest call.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _Result_Request = ""
        _ErrorMsg = ""
    End Sub

    Private Sub f_Initialiser_Adapter_Detail()
        _DataAdapter_Detail = Me._DataObjectProvider.NewDataAdapter
        Dim ad As claDataAdapter = Me._DataAdapter_Detail
        ' Maps fetched rows to the crmd_societe table, so Fill populates dsSociete0.crmd_societe.
        ad.AddTableMappings("crmd_societe")
        ad.AddSelectParameter("@id_societe", "id_societe", eDataType.Integer, False)
        ' SELECT * means the fetched column set follows the database table. The typed table has to
        ' accept whatever columns the table currently has.
        ad.SelectText = "SELECT * FROM crmd_societe WHERE id_societe = @id_societe "
        ' The write parameters run from annule to id_validite. id_env, id_societe and
        ' date_creation are registered below only through AddInsertParameter, so they are not part
        ' of this write list.
        ad.AddWriteParameter("@annule", "annule", eDataType.Boolean, False)
        ad.AddWriteParameter("@cod_societe_erp", "cod_societe_erp", eDataType.String, False)
        ad.AddWriteParameter("@lib_societe", "lib_societe", eDataType.String, False)
        ad.AddWriteParameter("@soundex", "soundex", eDataType.String, False)
        ad.AddWriteParameter("@adresse_1", "adresse_1", eDataType.String, False)
        ad.AddWriteParameter("@adresse_2", "adresse_2", eDataType.String, False)
        ad.AddWriteParameter("@adresse_3", "adresse_3", eDataType.String, False)
        ad.AddWriteParameter("@code_postal", "code_postal", eDataType.String, False)
        ad.AddWriteParameter("@code_departem_fr", "code_departem_fr", eDataType.String, False)
        ad.AddWriteParameter("@code_region_fr", "code_region_fr", eDataType.String, False)
        ad.AddWriteParameter("@ville", "ville", eDataType.String, False)
        ad.AddWriteParameter("@etat_province", "etat_province", eDataType.String, False)
        ad.AddWriteParameter("@cod_pays", "cod_pays", eDataType.String, False)
        ad.AddWriteParameter("@teleph_princip", "teleph_princip", eDataType.String, False)
        ad.AddWriteParameter("@teleph_second", "teleph_second", eDataType.String, False)
        ad.AddWriteParameter("@fax", "fax", eDataType.String, False)
        ad.AddWriteParameter("@email", "email", eDataType.String, False)
        ad.AddWriteParameter("@site_web", "site_web", eDataType.String, False)
        ad.AddWriteParameter("@id_groupe", "id_groupe", eDataType.Integer, False)
        ad.AddWriteParameter("@memo_groupe", "memo_groupe", eDataType.Text, False)
        ad.AddWriteParameter("@id_type_relation", "id_type_relation", eDataType.Tinyint, False)
        ad.AddWriteParameter("@id_forme_juridique", "id_forme_juridique", eDataType.Integer, False)
        ad.AddWriteParameter("@id_ambiance", "id_ambiance", eDataType.Tinyint, False)
        ad.AddWriteParameter("@id_potentiel", "id_potentiel", eDataType.Tinyint, False)
        ad.AddWriteParameter("@id_dern_etat", "id_dern_etat", eDataType.Integer, False)
        ad.AddWriteParameter("@id_sect_geo", "id_sect_geo", eDataType.Integer, False)
        ad.AddWriteParameter("@id_categorie", "id_categorie", eDataType.Integer, False)
        ad.AddWriteParameter("@id_origine", "id_origine", eDataType.Integer, False)
        ad.AddWriteParameter("@mem_origin_contact", "mem_origin_contact", eDataType.Text, False)
        ad.AddWriteParameter("@id_sect_activite", "id_sect_activite", eDataType.Integer, False)
        ad.AddWriteParameter("@id_sect_activite_2", "id_sect_activite_2", eDataType.Integer, False)
        ad.AddWriteParameter("@id_sect_activite_3", "id_sect_activite_3", eDataType.Integer, False)
        ad.AddWriteParameter("@mem_sect_activite", "mem_sect_activite", eDataType.Text, False)
        ad.AddWriteParameter("@id_naf", "id_naf", eDataType.SmallInt, False)
        ad.AddWriteParameter("@cod_siren", "cod_siren", eDataType.String, False)
        ad.AddWriteParameter("@id_suivi_affaire", "id_suivi_affaire", eDataType.Integer, False)
        ad.AddWriteParameter("@id_commercial", "id_commercial", eDataType.Integer, False)
        ad.AddWriteParameter("@effectif", "effectif", eDataType.Integer, False)
        ad.AddWriteParameter("@dern_ca_connu", "dern_ca_connu", eDataType.Integer, False)
        ad.AddWriteParameter("@annee_dern_ca", "annee_dern_ca", eDataType.SmallInt, False)
        ad.AddWriteParameter("@dern_res_net_connu", "dern_res_net_connu", eDataType.Integer, False)
        ad.AddWriteParameter("@annee_dern_res", "annee_dern_res", eDataType.SmallInt, False)
        ad.AddWriteParameter("@id_score", "id_score", eDataType.Tinyint, False)
        ad.AddWriteParameter("@annee_score", "annee_score", eDataType.SmallInt, False)
        ad.AddWriteParameter("@memo_financier", "memo_financier", eDataType.Text, False)
        ad.AddWriteParameter("@cod_fin_siret", "cod_fin_siret", eDataType.String, False)
        ad.AddWriteParameter("@id_commercial_2", "id_commercial_2", eDataType.Integer, False)
        ad.AddWriteParameter("@id_commercial_3", "id_commercial_3", eDataType.Integer, False)
        ad.AddWriteParameter("@montant_plafond", "montant_plafond", eDataType.Integer, False)
        ad.AddWriteParameter("@montant_encours", "montant_encours", eDataType.Integer, False)
        ad.AddWriteParameter("@id_mode_reglem", "id_mode_reglem", eDataType.Integer, False)
        ad.AddWriteParameter("@id_echeance", "id_echeance", eDataType.Integer, False)
        ad.AddWriteParameter("@id_validite", "id_validite", eDataType.Integer, False)

        ad.AddInsertParameter("@id_env", "id_env", eDataType.Tinyint, False)
        ad.AddInsertParameter("@id_societe", "id_societe", eDataType.Integer, False)
        ad.AddInsertParameter("@date_creation", "date_creation", eDataType.Date, False)
        ' Writes are keyed on id_societe through this where parameter.
        ad.AddWhereParameter("@id_societe", "id_societe", eDataType.Integer, False)
        ' Called only once every select, write, insert and where parameter has been registered.
        ad.BuildWriteCommands()
    End Sub


    Private Sub f_Initialiser_Adapter_Liste_Concurrents()
        Me._DataAdapter_Liste_Concurrents = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste_Concurrents
            .SelectText = "SELECT so.id_societe, so.lib_societe, so.code_postal, so.ville, so.id_suivi_affaire,"
            .SelectText &= " sa.lib_sect_activite, so.id_potentiel, so.id_groupe, gr.lib_groupe, so.id_type_relation,"
            .SelectText &= " so.id_sect_geo, sg.lib_sect_geo, so.code_departem_fr, so.code_region_fr, so.cod_pays,"
            .SelectText &= " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.soundex, de.lib_dern_etat "
            .SelectText &= " FROM crmd_societe so"
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            .SelectText &= " WHERE so.id_societe IN ("
            .SelectText &= " SELECT DISTINCT co.id_societe FROM crmd_opport_conc co"
            .SelectText &= " JOIN crmd_opport_info op ON co.id_opport = op.id_opport"
            .SelectText &= " WHERE op.id_societe = @id_societe"
            .SelectText &= " AND op.annule = 0 AND co.annule = 0"
            .SelectText &= ")"
            .AddSelectParameter("@id_societe", "id_societe", eDataType.Integer, False)
            ' The result goes into the crmd_societe table of dsSociete1, the same table that
            ' Fill_Liste_Societes fills.
            .AddTableMappings("crmd_societe")
        End With
    End Sub

    ''' <summary>
    ''' Same shape as the competitor list, but drawn from crmd_opport_part with pa.annule = 0.
    ''' Example: if company 12 has two live opportunities that each name company 40 in
    ''' crmd_opport_part, company 40 is returned once.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Partenaires()
        Me._DataAdapter_Liste_Partenaires = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste_Partenaires
            .SelectText = "SELECT so.id_societe, so.lib_societe, so.code_postal, so.ville, so.id_suivi_affaire,"
            .SelectText &= " sa.lib_sect_activite, so.id_potentiel, so.id_groupe, gr.lib_groupe, so.id_type_relation,"
            .SelectText &= " so.id_sect_geo, sg.lib_sect_geo, so.code_departem_fr, so.code_region_fr, so.cod_pays,"
            .SelectText &= " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.soundex, de.lib_dern_etat "
            .SelectText &= " FROM crmd_societe so"
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            .SelectText &= " WHERE so.id_societe IN ("
            .SelectText &= " SELECT DISTINCT pa.id_societe FROM crmd_opport_part pa"
            .SelectText &= " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport"
            .SelectText &= " WHERE op.id_societe = @id_societe"
            .SelectText &= " AND op.annule = 0 AND pa.annule = 0"
            .SelectText &= ")"
            .AddSelectParameter("@id_societe", "id_societe", eDataType.Integer, False)
            .AddTableMappings("crmd_societe")
        End With
    End Sub

    Private Sub f_Initialiser_Adapter_Liste_Concurrents_Groupe()
        Me._DataAdapter_Liste_Concurrents_Groupe = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste_Concurrents_Groupe
            .SelectText = "SELECT so.id_societe, so.lib_societe, so.code_postal, so.ville, so.id_suivi_affaire,"
            .SelectText &= " sa.lib_sect_activite, so.id_potentiel, so.id_groupe, gr.lib_groupe, so.id_type_relation,"
            .SelectText &= " so.id_sect_geo, sg.lib_sect_geo, so.code_departem_fr, so.code_region_fr, so.cod_pays,"
            .SelectText &= " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.soundex, de.lib_dern_etat "
            .SelectText &= " FROM crmd_societe so"
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            .SelectText &= " WHERE so.id_societe IN ("
            .SelectText &= " SELECT DISTINCT co.id_societe FROM crmd_opport_conc co"
            .SelectText &= " JOIN crmd_opport_info op ON co.id_opport = op.id_opport"
            .SelectText &= " JOIN crmd_societe s2 ON op.id_societe = s2.id_societe"
            .SelectText &= " WHERE s2.id_groupe = @id_groupe"
            .SelectText &= " AND op.annule = 0 AND co.annule = 0"
            .SelectText &= ")"
            .AddSelectParameter("@id_groupe", "id_groupe", eDataType.Integer, False)
            .AddTableMappings("crmd_societe")
        End With
    End Sub

    ''' <summary>
    ''' Group version of the partner list. It is built like the competitor group list, through the
    ''' s2 join on the opportunity owner, but reads crmd_opport_part.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Partenaires_Groupe()
        Me._DataAdapter_Liste_Partenaires_Groupe = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste_Partenaires_Groupe
            .SelectText = "SELECT so.id_societe, so.lib_societe, so.code_postal, so.ville, so.id_suivi_affaire,"
            .SelectText &= " sa.lib_sect_activite, so.id_potentiel, so.id_groupe, gr.lib_groupe, so.id_type_relation,"
            .SelectText &= " so.id_sect_geo, sg.lib_sect_geo, so.code_departem_fr, so.code_region_fr, so.cod_pays,"
            .SelectText &= " so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.soundex, de.lib_dern_etat "
            .SelectText &= " FROM crmd_societe so"
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            .SelectText &= " WHERE so.id_societe IN ("
            .SelectText &= " SELECT DISTINCT pa.id_societe FROM crmd_opport_part pa"
            .SelectText &= " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport"
            .SelectText &= " JOIN crmd_societe s2 ON op.id_societe = s2.id_societe"
            .SelectText &= " WHERE s2.id_groupe = @id_groupe"
            .SelectText &= " AND op.annule = 0 AND pa.annule = 0"
            .SelectText &= ")"
            .AddSelectParameter("@id_groupe", "id_groupe", eDataType.Integer, False)
            .AddTableMappings("crmd_societe")
        End With
    End Sub
#End Region

#Region "Méthodes publiques"
    ''' <summary>
    ''' Gives every column of a new row a non-null default: the current environment, id_societe 0,
    ''' empty strings, zeros, "0" for the department and region codes, "FR" for the country and
    ''' Today (date only) for creation. Checked column by column, every write and insert parameter
    ''' of the detail adapter gets a value here. A new row therefore reaches Update_Detail_Societe
    ''' without DBNull in those columns.
    ''' </summary>
    Public Sub Init_Row_Societe(ByVal Row As dsSociete0.crmd_societeRow)
        With Row
            .id_env = Me._Id_env
            .id_societe = 0
            .annule = False
            .cod_societe_erp = ""
            .lib_societe = ""
            .soundex = ""
            .adresse_1 = ""
            .adresse_2 = ""
            .adresse_3 = ""
            .code_postal = ""
            .code_departem_fr = "0"
            .code_region_fr = "0"
            .ville = ""
            .etat_province = ""
            .cod_pays = "FR"
            .teleph_princip = ""
            .teleph_second = ""
            .fax = ""
            .email = ""
            .site_web = ""
            .id_groupe = 0
            .memo_groupe = ""
            .id_type_relation = 0
            .id_forme_juridique = 0
            .id_ambiance = 0
            .id_potentiel = 0
            .id_dern_etat = 0
            .id_sect_geo = 0
            .id_categorie = 0
            .id_origine = 0
            .mem_origin_contact = ""
            .id_sect_activite = 0
            .id_sect_activite_2 = 0
            .id_sect_activite_3 = 0
            .mem_sect_activite = ""
            .id_naf = 0
            .cod_siren = ""
            .id_suivi_affaire = 0
            .id_commercial = 0
            .effectif = 0
            .dern_ca_connu = 0
            .annee_dern_ca = 0
            .dern_res_net_connu = 0
            .annee_dern_res = 0
            .id_score = 0
            .annee_score = 0
            .memo_financier = ""
            .date_creation = Today
            .cod_fin_siret = ""
            .id_commercial_2 = 0
            .id_commercial_3 = 0
            .montant_plafond = 0
            .montant_encours = 0
            .id_mode_reglem = 0
            .id_echeance = 0
            .id_validite = 0
        End With
    End Sub

    ''' <summary>
    ''' Recherche les informations détaillées d'une société
    ''' </summary>
    Public Function Fill_Detail_Societe(ByVal ds As dsSociete0, ByVal p_id_societe As Integer) As Boolean
        With Me._DataAdapter_Detail
            ' Only this parameter value changes from call to call; the SELECT text was fixed in
            ' the constructor.
            .SelectParameters("@id_societe") = p_id_societe
            If Not .Fill(ds) Then
                ' The adapter's own ErrorMsg becomes the message, and the phase text carries the
                ' requested id for diagnosis.
                Call f_Catch_Error(.ErrorMsg, "Fill_Detail_Societe : id=" & p_id_societe)
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Met à jour les informations détaillées d'une société
    ''' </summary>
    Public Function Update_Detail_Societe(ByVal ds As dsSociete0) As Boolean
        With Me._DataAdapter_Detail
            ' Uses the write commands that f_Initialiser_Adapter_Detail built from the registered
            ' write, insert and where parameters.
            If Not .Update(ds) Then
                ' The phase text reads the first crmd_societe row's id, so ds is expected to hold
                ' at least one row when a write fails.
                Call f_Catch_Error(.ErrorMsg, "Update_Detail_Societe : id=" & ds.crmd_societe(0).id_societe)
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Récupère la liste de toutes les sociétés de la base
    ''' </summary>
    Public Function Fill_Liste_Societes(ByVal ds As dsSociete1) As Boolean
        ' A new fill adapter is created on each call. The SELECT text and table mapping are
        ' therefore set up fresh, not appended to those of a previous call.
        Me._DataAdapter_Liste = Me._DataObjectProvider.NewFillAdapter
        With Me._DataAdapter_Liste
            .SelectText = "SELECT so.id_societe, so.lib_societe, so.code_postal, so.ville,"
            .SelectText &= " sa.lib_sect_activite, so.id_potentiel, so.id_groupe,"
            .SelectText &= " so.id_sect_geo, sg.lib_sect_geo, so.code_departem_fr, so.code_region_fr, so.cod_pays,"
            .SelectText &= " so.soundex, gr.lib_groupe, so.id_type_relation, so.annule, "
            .SelectText &= " so.id_commercial, cm.lib_commercial, so.id_commercial_2, so.id_commercial_3, "
            .SelectText &= " so.id_dern_etat, de.lib_dern_etat, "
            .SelectText &= " so.id_suivi_affaire, af.lib_suivi_affaire, so.id_categorie, ca.lib_categorie "
            .SelectText &= " FROM crmd_societe so "
            .SelectText &= " LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            .SelectText &= " LEFT OUTER JOIN crmp_sect_activite sa ON so.id_sect_activite = sa.id_sect_activite "
            .SelectText &= " LEFT OUTER JOIN crmp_commercial cm ON so.id_commercial = cm.id_commercial "
            .SelectText &= " LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            .SelectText &= " LEFT OUTER JOIN crmp_suivi_affaire af ON so.id_suivi_affaire = af.id_suivi_affaire "
            .SelectText &= " LEFT OUTER JOIN crmp_categorie ca ON so.id_categorie = ca.id_categorie "
            ' The environment id is concatenated as a number. The row with id_societe 0 is
            ' returned whatever its environment. There is no annule condition, so cancelled
            ' companies are included, with their annule column selected for the caller to test.
            .SelectText &= " WHERE so.id_societe = 0 OR so.id_env = " & Me._Id_env.ToString
            .AddTableMappings("crmd_societe")
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Societes")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Récupère la liste des concurrents de la société
    ''' </summary>
    Public Function Fill_Liste_Concurrents(ByVal ds As dsSociete1, ByVal p_id_societe As Integer) As Boolean
        With Me._DataAdapter_Liste_Concurrents
            ' Reuses the adapter prepared in the constructor; only @id_societe is replaced before
            ' the fill.
            .SelectParameters("@id_societe") = p_id_societe
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Concurrents")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Récupère la liste des partenaires de la société
    ''' </summary>
    Public Function Fill_Liste_Partenaires(ByVal ds As dsSociete1, ByVal p_id_societe As Integer) As Boolean
        With Me._DataAdapter_Liste_Partenaires
            ' Same pattern as the competitor list: only the owner id changes, and the partner
            ' subquery was fixed in the constructor.
            .SelectParameters("@id_societe") = p_id_societe
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Partenaires")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Récupère la liste des concurrents du groupe
    ''' </summary>
    Public Function Fill_Liste_Concurrents_Groupe(ByVal ds As dsSociete1, ByVal p_id_groupe As Integer) As Boolean
        With Me._DataAdapter_Liste_Concurrents_Groupe
            ' The group id replaces @id_groupe. It is compared with the id_groupe of the company
            ' owning each opportunity, not of the listed company.
            .SelectParameters("@id_groupe") = p_id_groupe
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Concurrents_Groupe")
                Return False
            End If
        End With
        Return True
    End Function


    ''' <summary>
    ''' Récupère la liste des partenaires du groupe
    ''' </summary>
    Public Function Fill_Liste_Partenaires_Groupe(ByVal ds As dsSociete1, ByVal p_id_groupe As Integer) As Boolean
        With Me._DataAdapter_Liste_Partenaires_Groupe
            ' Group id of the opportunity owners, matched through the s2 join prepared in
            ' f_Initialiser_Adapter_Liste_Partenaires_Groupe.
            .SelectParameters("@id_groupe") = p_id_groupe
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_Partenaires_Groupe")
                Return False
            End If
        End With
        Return True
    End Function


    Public Function Remove_Societe(ByVal p_id_Societe As Integer) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        With dc
            ' Sets annule = 1 and also clears id_groupe to 0, while the row itself is kept.
            ' Afterwards the company no longer counts in Count_ByIdGroupe for its former group. It
            ' also leaves the parametric list unless InclureAnnules is set.
            .CommandText = "UPDATE crmd_societe SET annule = 1 ,id_groupe = 0 WHERE id_societe = " & p_id_Societe.ToString
            If Not .ExecuteNonQuery() Then
                Call Me.f_Catch_Error(.ErrorMsg, "Remove_Societe")
                Return False
            End If
        End With
        Return True
    End Function

    Public Function UnRemove_Societe(ByVal p_id_Societe As Integer) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        With dc
            ' Sets annule back to 0, but id_groupe is also written as 0, so a group link cleared
            ' by Remove_Societe is not restored.
            .CommandText = "UPDATE crmd_societe SET annule = 0 ,id_groupe = 0 WHERE id_societe = " & p_id_Societe.ToString
            If Not .ExecuteNonQuery() Then
                Call Me.f_Catch_Error(.ErrorMsg, "UnRemove_Societe")
                Return False
            End If
        End With
        Return True
    End Function

    Public Function Update_TypeRelation(ByVal p_id_Societe As Integer, ByVal p_IdTypeRelation As Integer) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        With dc
            ' Both ids are integers formatted into the SQL text. No result field is reset or set
            ' by this method.
            .CommandText = "UPDATE crmd_societe SET id_type_relation = " & p_IdTypeRelation.ToString & " WHERE id_societe = " & p_id_Societe.ToString
            If Not .ExecuteNonQuery() Then
                Call Me.f_Catch_Error(.ErrorMsg, "Update_TypeRelation")
                Return False
            End If
        End With
        Return True
    End Function

    Public Function Update_Code_ERP(ByVal p_id_Societe As Integer, ByVal p_CodeERP As String) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        With dc
            ' The ERP code is passed through the provider's SQLvalue_String before it is placed in
            ' the statement. The id is concatenated as an integer.
            .CommandText = "UPDATE crmd_societe SET cod_societe_erp = " _
                & Me._DataObjectProvider.SQLvalue_String(p_CodeERP) _
                & " WHERE id_societe = " & p_id_Societe.ToString
            If Not .ExecuteNonQuery() Then
                Call Me.f_Catch_Error(.ErrorMsg, "Update_CodeERP")
                Return False
            End If
        End With
        Return True
    End Function

    Public Function Count_ByIdGroupe(ByVal id_groupe As Integer) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With dc
            ' Counts only non-cancelled companies in the group; no id_env condition applies here.
            ' The return value reports success, and the number itself is read from Result_Count.
            .CommandText = "SELECT count(*) FROM crmd_societe WHERE id_groupe = " _
                 & id_groupe.ToString & " AND annule = 0"
            If Not .ExecuteScalar Then
                Call Me.f_Catch_Error(.ErrorMsg, "Count_ByIdGroupe")
                Return False
            End If
            ' count(*) always yields one value, so Result holds 0 rather than nothing when the
            ' group is empty.
            Me._Result_Count = CType(.Result, Integer)
        End With
        Return True
    End Function

    Public Function GetId_ByLibelle(ByVal Lib_Societe As String) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With dc
            ' The match ignores case: the argument is uppercased in .NET and the column with UPPER
            ' in SQL. Only non-cancelled rows of this environment match. With several matches, TOP
            ' 1 without ORDER BY returns one of them with no order guaranteed.
            .CommandText = "SELECT TOP 1 id_societe FROM crmd_societe WHERE UPPER(lib_societe) = " _
                & Me._DataObjectProvider.SQLvalue_String(Lib_Societe.ToUpper) _
                & " AND id_env = " & Me._Id_env.ToString _
                & " AND annule = 0"
            If Not .ExecuteScalar Then
                Call Me.f_Catch_Error(.ErrorMsg, "GetId_ByLibelle")
                Return False
            End If
            ' When no row matches, the method still returns True and Result_Id keeps the 0 set by
            ' f_Raz_Result. Callers tell "not found" apart by testing Result_Id = 0, not the
            ' return value.
            If .NotFound = True Then Return True
            Me._Result_Id = CType(.Result, Integer)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Retourne l'id_societe correspondant à un cod_societe_erp donné
    ''' </summary>
    Public Function GetId_ByCodSocieteERP(ByVal p_Id_Env As Integer, ByVal Cod_societe_erp As String) As Boolean
        Dim dc As claDataCommand = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With dc
            ' Uses the p_Id_Env argument rather than _Id_env, so it can look in another
            ' environment. The annule column is not tested, so cancelled companies can be found
            ' too. Matching ignores case in the same way as GetId_ByLibelle.
            .CommandText = "SELECT TOP 1 id_societe FROM crmd_societe WHERE UPPER(cod_societe_erp) = " _
                & Me._DataObjectProvider.SQLvalue_String(Cod_societe_erp.ToUpper) _
                & " AND id_env = " & p_Id_Env.ToString
            If Not .ExecuteScalar Then
                Call Me.f_Catch_Error(.ErrorMsg, "GetId_ByCodSocieteERP")
                Return False
            End If
            If .NotFound = True Then Return True
            Me._Result_Id = CType(.Result, Integer)
        End With
        Return True
    End Function

    Public Function Get_ColumnList() As ArrayList
        Dim l_Colonnes As New ArrayList
        Dim l_ColonnesMinuscules As New ArrayList
        ' Reads the column names through g_Cnx1 whatever connection number the constructor
        ' received.
        g_Cnx1.FillColumnList("crmd_societe", l_Colonnes)
        Dim l_Colonne As String
        For Each l_Colonne In l_Colonnes
            ' Each name is lowercased, e.g. "ID_Societe" becomes "id_societe", so callers can
            ' compare against lowercase field names.
            l_ColonnesMinuscules.Add(l_Colonne.ToLower)
        Next
        Return l_ColonnesMinuscules
    End Function

    ''' <summary>
    '''récupère les données pour la liste des sociétés tabulaire
    ''' </summary>
    Public Function Fill_Liste_Parametrable_Societes(ByVal ds As System.Data.DataSet, _
        ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean
        'Cette méthode se compose en 3 parties : 
        '   1ère partie : remplissage des champs qui seront retournés par la requête (paramètre @ChampsSelect)
        '   2ème partie : remplissage des clauses du From nécessaires à la jointure des requêtes (@ClauseFrom)
        '   3ème partie : exécution des requêtes proprement dites, soit en fill dans la dataTable globale de la listeTabulaire,
        '                 soit en Count pour la détermination du nombre de lignes totales sans la table des champs.

        'Déclaration de variables génériques utilisées dans les traitements----------------------------------
        Dim dt_journal As dsSociete0.crmd_societeDataTable = New dsSociete0.crmd_societeDataTable
        ' Collects the opportunity state codes needed by every checked amount column.
        ' f_Construire_Filtre_Opportunites fills it, and it is then trimmed into the IN list of
        ' the opportunity join.
        Dim str_filtre_opport As String = ""
        Dim col As DataColumn
        Dim str_temp As String
        Dim dc As claDataCommand
        Dim da As claDataAdapter
        'Déclaration des variables pour la 1ère partie de la méthode----------------------------------
        Dim ChampSelect As String = ""
        ' ChampsSelect holds the same expressions as ChampSelect but without AS aliases, and
        ' becomes the GROUP BY list. The SUM columns are added only to ChampSelect, so they never
        ' enter the GROUP BY.
        Dim ChampsSelect As String = ""
        ' Join fragments, each ending with a space so they can be concatenated directly after
        ' "FROM crmd_societe so ".
        Dim ClauseFrom As String = ""
        Dim ClauseWhere As String = ""
        ' Set together with AjouterInfoOpportunites in the amount loop. This one adds the GROUP
        ' BY; the other adds the opportunity joins.
        Dim AffichageOpportunite As Boolean = False
        Dim AjouterInfoOpportunites As Boolean = False
        ' Eight amount columns, each matched by a case of f_Construire_Filtre_Opportunites. Names
        ' starting with "mttpon" sum ope.montant_pondere; the rest sum ope.montant.
        Dim cols_opports() As String = {"mtt_opp_ouvert", "mttpon_opp_ouvert", _
                                        "mtt_opp_gagne", "mtt_opp_ouvert_gagne", "mttpon_opp_ouvert_gagne", _
                                        "mtt_opp_abandon", "mtt_opp_perdu", "mtt_opp_abandon_perdu"}
        Dim ind_col_opport As Integer
        Dim str_filtre_oper As String
        '1ère partie : Sélection des champs qui seront "select"ionnés dans la requête sur la table des sociétés----------
        For Each col In dt_journal.Columns
            ' Every column of the typed crmd_societe table is a candidate. It is read from alias
            ' so, and only when _dt_Champs marks it checked.
            If _dt_Champs.FieldChecked(col.ColumnName) Then
                'NB : lors du 1er accès à la fiche société, le dataset est conditionné de telle manière
                'que toutes les colonnes sont nuses, puis les champs sélectionnés par le jeux d'essai sont récupérés 
                'dans la base via la fonction  Fill_Detail_Societe. La fonction globale Fill_Liste_Parametrable_Societes 
                'est donc appelée pour chaque société en cours de consultation, mais les données sont lues dan sle dataset !!
                '----------------------------------------------------------------------------------------------------------

                'cas particulier du traitement pour les champs MEMO---------------------------------------------
                If col.ColumnName.StartsWith("memo_") OrElse col.ColumnName.StartsWith("mem_") Then
                    ' Columns named memo_ or mem_ (memo_groupe does not start with "mem_", hence
                    ' both tests) are cast to varchar(max) and aliased back to their own name.
                    ' Text-type columns cannot be grouped in SQL Server, and ChampsSelect receives
                    ' the same cast so the GROUP BY matches the select.
                    str_temp = "CAST(so." & col.ColumnName & " AS varchar(max))"
                    ChampSelect = ChampSelect & str_temp & " AS " & col.ColumnName & ","
                    ChampsSelect = ChampsSelect & str_temp & ","
                Else
                    str_temp = "so." & col.ColumnName & ","
                    ChampSelect = ChampSelect & str_temp
                    ChampsSelect = ChampsSelect & str_temp
                End If
            End If
        Next
        'Récupération des champs provenant des autres tables-----------------------------------------------
        If _dt_Champs.FieldChecked("lib_groupe") Then
            ' Each lookup label brings its own alias and LEFT OUTER JOIN, so the FROM clause only
            ' grows for labels that are shown. Companies without a matching lookup row still
            ' appear, with a null label.
            str_temp = "gr.lib_groupe,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
        End If
        If _dt_Champs.FieldChecked("lib_sect_geo") Then
            str_temp = "sg.lib_sect_geo,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
        End If
        If _dt_Champs.FieldChecked("lib_dern_etat") Then
            str_temp = "de.lib_dern_etat,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
        End If
        If _dt_Champs.FieldChecked("lib_suivi_affaire") Then
            str_temp = "af.lib_suivi_affaire,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_suivi_affaire af ON so.id_suivi_affaire = af.id_suivi_affaire "
        End If
        If _dt_Champs.FieldChecked("lib_categorie") Then
            str_temp = "ca.lib_categorie,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_categorie ca ON so.id_categorie = ca.id_categorie "
        End If
        If _dt_Champs.FieldChecked("lib_forme_juridi") Then
            str_temp = "ju.lib_forme_juridi,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_forme_juridi ju ON so.id_forme_juridique = ju.id_forme_juridique "
        End If
        If _dt_Champs.FieldChecked("lib_ambiance") Then
            str_temp = "am.lib_ambiance,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_ambiance am ON so.id_ambiance = am.id_ambiance "
        End If
        If _dt_Champs.FieldChecked("lib_origine") Then
            str_temp = "ori.lib_origine,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_origine ori ON so.id_origine = ori.id_origine "
        End If
        If _dt_Champs.FieldChecked("lib_score") Then
            str_temp = "sc.lib_score,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_score sc ON so.id_score = sc.id_score "
        End If
        If _dt_Champs.FieldChecked("lib_departement") Then
            str_temp = "dep.lib_departement,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_departem_fr dep ON so.code_departem_fr = dep.code_departement "
        End If
        If _dt_Champs.FieldChecked("lib_region") Then
            str_temp = "reg.lib_region,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_region_fr reg ON so.code_region_fr = reg.code_region "
        End If
        If _dt_Champs.FieldChecked("lib_pays") Then
            str_temp = "pa.lib_pays,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_pays pa ON so.cod_pays = pa.cod_pays "
        End If
        If _dt_Champs.FieldChecked("lib_commercial") Then
            str_temp = "cm1.lib_commercial,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_commercial cm1 ON so.id_commercial = cm1.id_commercial "
        End If
        If _dt_Champs.FieldChecked("lib_commercial_2") Then
            ' The second and third salesperson labels come from the same crmp_commercial table
            ' under aliases cm2 and cm3. ChampSelect renames them lib_commercial_2 and
            ' lib_commercial_3 so they do not clash with lib_commercial; ChampsSelect groups on
            ' the plain expressions.
            ChampSelect = ChampSelect & "cm2.lib_commercial AS lib_commercial_2,"
            ChampsSelect = ChampsSelect & "cm2.lib_commercial,"
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_commercial cm2 ON so.id_commercial_2 = cm2.id_commercial "
        End If
        If _dt_Champs.FieldChecked("lib_commercial_3") Then
            ChampSelect = ChampSelect & "cm3.lib_commercial AS lib_commercial_3,"
            ChampsSelect = ChampsSelect & "cm3.lib_commercial,"
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_commercial cm3 ON so.id_commercial_3 = cm3.id_commercial "
        End If
        If _dt_Champs.FieldChecked("lib_sect_activite") Then
            str_temp = "sa1.lib_sect_activite,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_sect_activite sa1 ON so.id_sect_activite = sa1.id_sect_activite "
        End If
        If _dt_Champs.FieldChecked("lib_sect_activite_2") Then
            ' Same aliasing scheme as the salespersons: sa2 and sa3 read crmp_sect_activite again,
            ' renamed so the three sector labels stay distinct.
            ChampSelect = ChampSelect & "sa2.lib_sect_activite AS lib_sect_activite_2,"
            ChampsSelect = ChampsSelect & "sa2.lib_sect_activite,"
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_sect_activite sa2 ON so.id_sect_activite_2 = sa2.id_sect_activite "
        End If
        If _dt_Champs.FieldChecked("lib_sect_activite_3") Then
            ChampSelect = ChampSelect & "sa3.lib_sect_activite AS lib_sect_activite_3,"
            ChampsSelect = ChampsSelect & "sa3.lib_sect_activite,"
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_sect_activite sa3 ON so.id_sect_activite_3 = sa3.id_sect_activite "
        End If
        If _dt_Champs.FieldChecked("lib_mode_reglem") Then
            str_temp = "mr.lib_mode_reglem,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_mode_reglem mr ON so.id_mode_reglem = mr.id_mode_reglem "
        End If
        If _dt_Champs.FieldChecked("lib_echeance") Then
            str_temp = "ec.lib_echeance,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_echeance ec ON so.id_echeance = ec.id_echeance "
        End If
        If _dt_Champs.FieldChecked("lib_validite") Then
            str_temp = "va.lib_validite,"
            ChampSelect = ChampSelect & str_temp
            ChampsSelect = ChampsSelect & str_temp
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_validite va ON so.id_validite = va.id_validite "
        End If
        ' Any of the three NAF fields brings in a single join to crmp_naf. The chosen columns are
        ' written without an alias prefix.
        If _dt_Champs.FieldChecked("cod_naf_division") OrElse _dt_Champs.FieldChecked("cod_naf") OrElse _
           _dt_Champs.FieldChecked("lib_naf") Then
            If _dt_Champs.FieldChecked("cod_naf_division") Then
                ChampSelect = ChampSelect & "cod_naf_division,"
                ChampsSelect = ChampsSelect & "cod_naf_division,"
            End If
            If _dt_Champs.FieldChecked("cod_naf") Then
                ChampSelect = ChampSelect & "cod_naf,"
                ChampsSelect = ChampsSelect & "cod_naf,"
            End If
            If _dt_Champs.FieldChecked("lib_naf") Then
                ChampSelect = ChampSelect & "lib_naf,"
                ChampsSelect = ChampsSelect & "lib_naf,"
            End If
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_naf naf ON so.id_naf = naf.id_naf "
        End If
        If _dt_Champs.FieldChecked("nom_contact") OrElse _dt_Champs.FieldChecked("prenom_contact") OrElse _
           _dt_Champs.FieldChecked("civilite_contact") Then
            ' Checking any one of the three contact fields selects all three, since they share one
            ' join. Only a non-cancelled contact flagged principal is joined, and ISNULL turns a
            ' missing name or first name into an empty string.
            ChampSelect = ChampSelect & "ISNULL(co.nom,'') AS nom_contact,ISNULL(co.prenom,'') AS prenom_contact,civ.lib_civilite AS civilite_contact,"
            ChampsSelect = ChampsSelect & "co.nom,co.prenom,civ.lib_civilite,"
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmd_contact co ON (so.id_societe = co.id_societe AND co.principal = 1 AND co.annule = 0) LEFT OUTER JOIN crmp_civilite civ ON (co.id_civilite = civ.id_civilite AND civ.annule = 0) "
        End If
        'opport : on boucle sur toutes les colonnes d'opportunités
        str_filtre_opport = ""
        'Pour le comptage (DemandeRequeteSQL=Count) : pas besoin de tout cela
        If p_Demande_Requete <> eDemandeRequeteSQL.renvoyer_Count Then
            'Rempli la String avec le critère par défaut des opportunités si aucun autre critère n'est précisé
            For ind_col_opport = 0 To cols_opports.Length - 1
                ' This loop is skipped in count mode, so the count query never joins the
                ' opportunity tables.
                If _dt_Champs.FieldChecked(cols_opports(ind_col_opport)) Then
                    str_temp = CStr(IIf(cols_opports(ind_col_opport).StartsWith("mttpon"), "ope.montant_pondere", "ope.montant"))
                    ' Returns the condition on opi.id_etat_opport for this column and appends its
                    ' codes to str_filtre_opport. Example with mtt_opp_ouvert and mtt_opp_gagne
                    ' checked: the conditions are "=0" and "=5", str_filtre_opport becomes "0,5,",
                    ' and the first select reads SUM(CASE WHEN opi.id_etat_opport=0 THEN
                    ' ope.montant END) AS mtt_opp_ouvert.
                    str_filtre_oper = Me.f_Construire_Filtre_Opportunites(cols_opports(ind_col_opport), str_filtre_opport)
                    ChampSelect = ChampSelect & "SUM(CASE WHEN opi.id_etat_opport" & str_filtre_oper & _
                        " THEN " & str_temp & " END) AS " & cols_opports(ind_col_opport) & ","
                    AjouterInfoOpportunites = True
                    AffichageOpportunite = True
                End If
            Next
        End If

        If AjouterInfoOpportunites Then
            ' Joins only non-cancelled opportunities whose state is in the collected list. The
            ' trailing comma is trimmed, so "0,5," becomes IN (0,5); a repeat such as "0,0,5" from
            ' overlapping columns does not change the IN test. One company can have several
            ' opportunities, so these joins multiply rows, and the GROUP BY collapses them back.
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmd_opport_info opi ON (so.id_societe = opi.id_societe" & _
                " AND opi.annule = 0 AND opi.id_etat_opport IN (" & _
                str_filtre_opport.TrimEnd(","c) & ")) "
            ' Joins the step row for the opportunity's current step, so the summed amounts are
            ' those recorded at that step. An opportunity with no such row contributes null, which
            ' SUM ignores.
            ClauseFrom = ClauseFrom & "LEFT OUTER JOIN crmp_etape_vente opv ON opi.id_etape_courante = opv.id_etape_vente" & _
                " LEFT OUTER JOIN crmd_opport_etape ope ON (opi.id_opport = ope.id_opport AND opv.id_etape_vente = ope.id_etape_vente) "
        End If
        'Construction de la clause de jointure avec les tables de langues si nécessaire 
        Call claDataMeta.Construire_SQL_Liste_Parametrable(_dt_Champs, ChampSelect, ChampsSelect, ClauseFrom, _
             DataModuleEnum.eDataMetaModule.SOCIETE, _
             "so.id_societe")
        'Construction de la 2nde partie de la condition WHERE : exclusion des éléments supprimés
        'Phase 1 : éléments annulés ou non -------------------------------------------------------------------------
        ClauseWhere = "so.id_env = " & Me._Id_env.ToString
        ' Environment filtering always applies; cancelled companies are excluded unless
        ' ListeParam_InclureAnnules is True.
        If Not Me._ListeParam_InclureAnnules Then
            ClauseWhere = ClauseWhere & " AND so.annule = 0 "
        End If
        If _ListeParam_Filtre.Length > 0 Then
            ' The filter text is inserted verbatim after AND, so it must be a complete condition
            ' by itself.
            ClauseWhere = ClauseWhere & " AND " & _ListeParam_Filtre
        End If
        'Correction du décalage des champs dans la requête
        ChampSelect = ChampSelect.TrimEnd(" "c, ","c)
        ' Every fragment ends with a comma, so the last comma is removed, e.g.
        ' "so.id_societe,so.lib_societe," becomes "so.id_societe,so.lib_societe". This runs after
        ' claDataMeta has been given both strings, so anything appended there is trimmed the same
        ' way.
        ChampsSelect = ChampsSelect.TrimEnd(" "c, ","c)
        ' Resetting here, before _Result_Request is assigned below, keeps the stored SQL; a reset
        ' placed after those assignments would wipe it.
        Call f_Raz_Result()
        '3ème partie (Exécution de la requête proprement dite )
        If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Count Then
            'On récupère le nombre total d'éléments;
            dc = Me._DataObjectProvider.NewDataCommand
            ' Count mode reuses the list's FROM and WHERE but selects count(*), so ChampSelect and
            ' ChampsSelect are not used.
            With dc
                .CommandText = "SELECT count(*) FROM crmd_societe so "
                .CommandText &= ClauseFrom
                .CommandText &= " WHERE " & ClauseWhere
                ' The SQL is stored before execution so that, if the count fails, f_Catch_Error
                ' includes it in its message.
                Me._Result_Request = .CommandText
                If Not .ExecuteScalar() Then
                    Call Me.f_Catch_Error(.ErrorMsg, "")
                    Return False
                Else
                    Me._Result_Count = CType(.Result, Integer)
                End If
            End With
            Return True
        Else 'méthode du fill
            da = Me._DataObjectProvider.NewDataAdapter
            With da
                'Construction du select
                .SelectText = " SELECT " & ChampSelect & " FROM crmd_societe so "
                .SelectText &= ClauseFrom
                .SelectText &= " WHERE " & ClauseWhere
                ' GROUP BY is added only when SUM columns exist; otherwise the list is a plain
                ' select with one row per joined combination.
                If AffichageOpportunite Then
                    .SelectText &= " GROUP BY " & ChampsSelect
                End If
                ' The rows land in the table named "dt_liste" of the given DataSet.
                .AddTableMappings("dt_liste")
                ' Stored before any fill, so it is available both for error messages and for
                ' callers that only wanted the SQL.
                Me._Result_Request = .SelectText
                ' Any mode other than renvoyer_Enregistrements reaching this point stops here: the
                ' SQL is built and kept in Result_Request but never run, and the method returns
                ' True.
                If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then
                    'On remplit uniquement la 1ère table qui correspond à un select simple des données
                    If Not .Fill(ds) Then
                        Call Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Parametrable_Societes")
                        Return False
                    End If
                End If
            End With
            Return True
        End If

    End Function

    ''' <summary>
    ''' Maps one amount column name to its state condition. By reference, it also appends the codes
    ''' used to p_Filtre, so the opportunity join fetches exactly the states the checked columns
    ''' need.
    ''' </summary>
    Private Function f_Construire_Filtre_Opportunites(ByVal p_FieldName As String, _
    ByRef p_Filtre As String) As String
        Dim str_temp As String
        Select Case p_FieldName
            Case "mtt_opp_ouvert", "mttpon_opp_ouvert"
                str_temp = "=0"
                p_Filtre &= "0,"
            Case "mtt_opp_gagne"
                str_temp = "=5"
                p_Filtre &= "5,"
            ' The combined columns take the codes of their two single-state counterparts, both in
            ' the condition and in the filter list.
            Case "mtt_opp_ouvert_gagne", "mttpon_opp_ouvert_gagne"
                str_temp = " IN (0,5)"
                p_Filtre &= "0,5,"
            Case "mtt_opp_abandon"
                str_temp = "=3"
                p_Filtre &= "3,"
            Case "mtt_opp_perdu"
                str_temp = "=4"
                p_Filtre &= "4,"
            Case "mtt_opp_abandon_perdu"
                str_temp = " IN (3,4)"
                p_Filtre &= "3,4,"
            ' Only reachable for names outside the eight listed in cols_opports. It returns a
            ' bracketed marker and adds nothing to p_Filtre.
            Case Else
                str_temp = "[ERREUR FILTRE OPPORTUNITE " & p_FieldName & "]"
        End Select
        Return str_temp
    End Function

#End Region

End Class
