Imports Calrevo.Data

Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsProj

''' <summary>
''' Data access for opportunity records. Each instance is bound to one environment id and to one of
''' the two global connections. It prepares its detail and cross-reference adapters once, in the
''' constructor, and then serves fills, updates, soft deletes, counts and a user-configurable list.
''' Scalar results are not returned directly: they are left in the Result_* fields. Each failure
''' branch goes through f_Catch_Error, which raises.
''' </summary>
Public Class claDataOpport

    ''' <summary>
    ''' Environment id fixed at construction. Init_Row_Opport writes it into new rows, and it is
    ''' concatenated into the WHERE clauses of the list, code/label, lookup-by-objet and
    ''' parametrable queries. The Count_* queries carry no environment condition.
    ''' </summary>
    Private _Id_env As Int32
    ''' <summary>
    ''' Builds the adapters and commands over the connection chosen in the constructor. Every query
    ''' in the class goes through it except Get_ColumnList.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider

    ''' <summary>
    ''' Rebuilt on each Fill_Liste_opport call because its SQL text depends on the salesperson
    ''' arguments. It stays Nothing until the first such call.
    ''' </summary>
    Private _DataAdapter_Liste As claDataAdapter
    ''' <summary>
    ''' Built once by f_Initialiser_Adapter_Detail. Fill_Detail_opport and Update_Detail_opport both
    ''' use it, so a row is read and written back through the same parameter mappings.
    ''' </summary>
    Private _DataAdapter_Detail As claDataAdapter
    Private _DataAdapter_Xref_Societe As claDataAdapter
    Private _DataAdapter_Xref_Contact As claDataAdapter

    ''' <summary>
    ''' Field-choice table that every step of the parametrable list consults through FieldChecked.
    ''' It must be assigned before Fill_Liste_Parametrable_Opportunites is called, because that
    ''' method reads it on its first step.
    ''' </summary>
    Private _dt_Champs As dsListeConfig.dtListeChampDataTable
    ''' <summary>
    ''' When False, the default, the parametrable list and its count add op.annule = 0 to their
    ''' WHERE clause.
    ''' </summary>
    Private _ListeParam_InclureAnnules As Boolean = False
    ''' <summary>
    ''' Raw SQL condition appended after " AND " to the parametrable WHERE clause when not empty.
    ''' The aliases op, opv, ope and so are always joined; other aliases exist only when their field
    ''' is checked.
    ''' </summary>
    Private _ListeParam_Filtre As String = ""

    ''' <summary>
    ''' Output slots for the scalar methods. f_Raz_Result zeroes them at the start of each such
    ''' call, so a caller must read them before making the next one.
    ''' </summary>
    Private _Result_Id As Int32
    Private _Result_Libelle As String
    Private _Result_Count As Int32
    ''' <summary>
    ''' Text of the last parametrable SQL. It is stored before execution so that f_Catch_Error can
    ''' append it to the error message.
    ''' </summary>
    Private _Result_Request As String = ""
    ''' <summary>
    ''' Built by f_Catch_Error. It remains readable on the instance after the raised error has been
    ''' caught.
    ''' </summary>
    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' Uses connection number 1.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Int32)
        Me.New(p_Id_env, 1)
    End Sub
    Public Sub New(ByVal p_Id_env As Int32, ByVal p_num_connexion As Byte)
        ' Only 1 and 2 are accepted. Any other value raises through f_Catch_Error before the
        ' adapters are built, so the New call itself fails.
        Select Case p_num_connexion
            Case 1
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                Me._DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                Me.f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        Me._Id_env = p_Id_env

        ' The three fixed adapters are prepared here once. Their SQL never changes afterwards;
        ' only their select parameter values do.
        Me.f_Initialiser_Adapter_Detail()
        Me.f_Initialiser_Adapter_Xref_Societe()
        Me.f_Initialiser_Adapter_Xref_Contact()
    End Sub

#Region " Properties "

    Public ReadOnly Property Result_Id() As Int32
        Get
            Return Me._Result_Id
        End Get
    End Property
    Public ReadOnly Property Result_Libelle() As String
        Get
            Return Me._Result_Libelle
        End Get
    End Property
    Public ReadOnly Property Result_Count() As Int32
        Get
            Return Me._Result_Count
        End Get
    End Property
    Public ReadOnly Property Result_Request() As String
        Get
            Return Me._Result_Request
        End Get
    End Property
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
    Public Property dt_Champs() As dsListeConfig.dtListeChampDataTable
        Get
            Return Me._dt_Champs
        End Get
        Set(ByVal Value As dsListeConfig.dtListeChampDataTable)
            Me._dt_Champs = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Builds the message, stores it in _ErrorMsg and raises it with code vbObjectError + 513, the
    ''' phase as Source and the message as Description. Control therefore leaves the calling method
    ''' through an exception.
    ''' </summary>
    Private Sub f_Catch_Error( _
   ByVal p_ErrorMsg As String, _
    ByVal p_ErrorPhase As String)

        ' For example, message "timeout" in phase "Fill_Xref_Societe" gives "timeout", a line
        ' break, then "Phase   : ClaDataOpport / Fill_Xref_Societe".
        Me._ErrorMsg = p_ErrorMsg + ControlChars.CrLf + "Phase   : ClaDataOpport / " + p_ErrorPhase
        ' The request line is added only when a parametrable query has stored its SQL since the
        ' last f_Raz_Result.
        If Not String.IsNullOrEmpty(Me._Result_Request) Then
            Me._ErrorMsg += ControlChars.CrLf + "Request : " + Me._Result_Request
        End If
        Err.Raise(vbObjectError + 513, p_ErrorPhase, Me._ErrorMsg)

    End Sub

    ''' <summary>
    ''' Clears every result slot and the error message. It is called before each query that reports
    ''' through Result_Id, Result_Count or Result_Request.
    ''' </summary>
    Private Sub f_Raz_Result()
        Me._Result_Id = 0
        Me._Result_Libelle = ""
        Me._Result_Count = 0
        Me._Result_Request = ""
        Me._ErrorMsg = ""
    End Sub

    ''' <summary>
    ''' Prepares the single-row adapter on crmd_opport_info. The select parameter picks the row by
    ''' id_opport, the write parameters list the editable columns, and BuildWriteCommands runs after
    ''' every registration, which it uses to build the commands.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail()

        Me._DataAdapter_Detail = Me._DataObjectProvider.NewDataAdapter
        ' Maps the result to crmd_opport_info, so filled rows land in the dsOpport0 table that
        ' Init_Row_Opport and Update_Cloture_opport work on.
        Me._DataAdapter_Detail.AddTableMappings("crmd_opport_info")
        With Me._DataAdapter_Detail
            ' The same @id_opport name appears as the select parameter, as an insert parameter and
            ' as the WHERE parameter, each registered through its own call.
            .AddSelectParameter("@id_opport", "id_opport", eDataType.Integer)
            .SelectText = "SELECT * FROM crmd_opport_info WHERE id_opport = @id_opport "
            .AddWriteParameter("@annule", "annule", eDataType.Boolean)
            .AddWriteParameter("@objet", "objet", eDataType.Text)
            .AddWriteParameter("@id_commercial", "id_commercial", eDataType.Integer)
            .AddWriteParameter("@id_scenario_vente", "id_scenario_vente", eDataType.Integer)
            .AddWriteParameter("@id_etablissement", "id_etablissement", eDataType.Integer)
            .AddWriteParameter("@id_contact", "id_contact", eDataType.Integer)
            .AddWriteParameter("@id_etat_opport", "id_etat_opport", eDataType.Smallint)
            .AddWriteParameter("@id_priorite", "id_priorite", eDataType.Smallint)
            .AddWriteParameter("@id_etape_courante", "id_etape_courante", eDataType.Integer)
            .AddWriteParameter("@id_origine", "id_origine", eDataType.Integer)
            .AddWriteParameter("@memo_origine", "memo_origine", eDataType.Text)
            .AddWriteParameter("@date_cloture", "date_cloture", eDataType.Date)
            .AddWriteParameter("@id_motif_cloture", "id_motif_cloture", eDataType.Smallint)
            .AddWriteParameter("@id_projet", "id_projet", eDataType.Integer)
            .AddWriteParameter("@id_fam_opport", "id_fam_opport", eDataType.Integer)
            ' id_env, id_opport, id_societe and date_creation are registered through
            ' AddInsertParameter, apart from the AddWriteParameter list above.
            .AddInsertParameter("@id_env", "id_env", eDataType.Smallint)
            .AddInsertParameter("@id_opport", "id_opport", eDataType.Integer)
            .AddInsertParameter("@id_societe", "id_societe", eDataType.Integer)
            .AddInsertParameter("@date_creation", "date_creation", eDataType.Date)
            .AddWhereParameter("@id_opport", "id_opport", eDataType.Integer)
            .BuildWriteCommands()
        End With

    End Sub
    ''' <summary>
    ''' Lists the opportunities linked to one company through three UNION branches: those whose own
    ''' id_societe matches, those where the company appears in crmd_opport_part, and those where it
    ''' appears in crmd_opport_conc. Each branch tags its rows with its own id_type_relation
    ''' literal.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Xref_Societe()
        Me._DataAdapter_Xref_Societe = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Xref_Societe
            ' All branches must keep the same columns in the same order, because UNION matches
            ' columns by position.
            .SelectText = "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '3' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += " FROM crmd_opport_info op"
            ' The inner joins on the current step and its crmd_opport_etape row leave out any
            ' opportunity that has no matching step row. Fill_Liste_opport uses outer joins there
            ' instead.
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText += " WHERE op.id_societe = @id_societe and op.annule = 0"
            ' UNION removes only rows equal in every column. Because id_type_relation differs per
            ' branch, an opportunity that matches two branches appears once per branch.
            .SelectText += " UNION "
            .SelectText += "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '5' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += " FROM crmd_opport_part pa"
            .SelectText += " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            ' A link row counts only when neither the link nor the opportunity is cancelled.
            .SelectText += " WHERE pa.id_societe = @id_societe and pa.annule = 0 and op.annule = 0"
            .SelectText += " UNION "
            .SelectText += "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '6' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += " FROM crmd_opport_conc co"
            .SelectText += " JOIN crmd_opport_info op ON co.id_opport = op.id_opport"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText += " WHERE co.id_societe = @id_societe and co.annule = 0 and op.annule = 0"
            .AddTableMappings("crmd_opport_info")
            ' Fill_Xref_Societe only sets @id_societe before each fill; the text and mapping stay
            ' as built here.
            .AddSelectParameter("@id_societe", "id_societe", eDataType.Integer)
        End With
    End Sub
    ''' <summary>
    ''' Same three-branch UNION as the company version, keyed on id_contact in crmd_opport_info,
    ''' crmd_opport_part and crmd_opport_conc, with project and family columns added to every
    ''' branch.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Xref_Contact()
        Me._DataAdapter_Xref_Contact = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Xref_Contact
            .SelectText = "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '3' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += ", op.id_projet, pj.lib_projet, op.id_fam_opport, fo.lib_fam_opport"
            .SelectText += " FROM crmd_opport_info op"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            ' Project and family are outer-joined, so an opportunity whose id_projet or
            ' id_fam_opport has no matching row still appears, with null labels.
            .SelectText += " LEFT OUTER JOIN crmd_projet pj ON op.id_projet = pj.id_projet"
            .SelectText += " LEFT OUTER JOIN crmp_fam_opport fo ON op.id_fam_opport = fo.id_fam_opport"
            .SelectText += " WHERE op.id_contact = @id_contact and op.annule = 0"
            .SelectText += " UNION "
            .SelectText += "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '5' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += ", op.id_projet, pj.lib_projet, op.id_fam_opport, fo.lib_fam_opport"
            .SelectText += " FROM crmd_opport_part pa"
            .SelectText += " JOIN crmd_opport_info op ON pa.id_opport = op.id_opport"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText += " LEFT OUTER JOIN crmd_projet pj ON op.id_projet = pj.id_projet"
            .SelectText += " LEFT OUTER JOIN crmp_fam_opport fo ON op.id_fam_opport = fo.id_fam_opport"
            .SelectText += " WHERE pa.id_contact = @id_contact and pa.annule = 0 and op.annule = 0"
            .SelectText += " UNION "
            .SelectText += "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, ev.num_ordre, ev.lib_etape_vente, et.probabilite"
            .SelectText += ", et.montant, et.montant_pondere, et.date_sign_prevue, '6' as id_type_relation, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += ", op.id_projet, pj.lib_projet, op.id_fam_opport, fo.lib_fam_opport"
            .SelectText += " FROM crmd_opport_conc co"
            .SelectText += " JOIN crmd_opport_info op ON co.id_opport = op.id_opport"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            .SelectText += " JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += "                           AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText += " LEFT OUTER JOIN crmd_projet pj ON op.id_projet = pj.id_projet"
            .SelectText += " LEFT OUTER JOIN crmp_fam_opport fo ON op.id_fam_opport = fo.id_fam_opport"
            .SelectText += " WHERE co.id_contact = @id_contact and co.annule = 0 and op.annule = 0"
            .AddTableMappings("crmd_opport_info")
            .AddSelectParameter("@id_contact", "id_contact", eDataType.Integer)
        End With
    End Sub

    ''' <summary>
    ''' Sets defaults on a new row: this instance's environment, not cancelled, empty texts,
    ''' scenario and priority 1, and zero for every other id including id_opport.
    ''' </summary>
    Public Sub Init_Row_Opport(ByVal Row As dsOpport0.crmd_opport_infoRow)
        With Row
            .id_env = Me._Id_env
            .id_opport = 0
            .annule = False
            .objet = ""
            .id_commercial = 0
            .id_scenario_vente = 1
            .id_societe = 0
            .id_etablissement = 0
            .id_contact = 0
            .id_etat_opport = 0
            .id_priorite = 1
            'Attention : id_etape_courante doit etre affecte par le caller, car dependant
            '            du scenario de vente choisi
            .id_etape_courante = 0
            .id_origine = 0
            .memo_origine = ""
            ' Today carries no time part, so date_creation holds midnight of the current day.
            .date_creation = Today
            .id_motif_cloture = 0
            .id_projet = 0
            .id_fam_opport = 0
        End With
    End Sub

    Public Function Fill_Detail_opport(ByVal ds As dsOpport0, ByVal p_id_opport As Int32) As Boolean
        With Me._DataAdapter_Detail
            .SelectParameters("@id_opport") = p_id_opport
            If Not .Fill(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Detail_opport")
                Return False
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Sends the changes pending in ds through the detail adapter's commands, so the rows must
    ''' carry the columns registered in f_Initialiser_Adapter_Detail.
    ''' </summary>
    Public Function Update_Detail_opport(ByVal ds As dsOpport0) As Boolean
        With Me._DataAdapter_Detail
            If Not .Update(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Update_Detail_opport")
                Return False
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Sets the company id and fills ds through the prebuilt cross-reference adapter. Rows go to
    ''' the crmd_opport_info mapping of dsOpport1.
    ''' </summary>
    Public Function Fill_Xref_Societe(ByVal ds As dsOpport1, ByVal p_id_societe As Int32) As Boolean
        With Me._DataAdapter_Xref_Societe
            .SelectParameters("@id_societe") = p_id_societe
            If Not .Fill(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Xref_Societe")
                Return False
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Works like Fill_Xref_Societe, but through the contact adapter.
    ''' </summary>
    Public Function Fill_Xref_Contact(ByVal ds As dsOpport1, ByVal p_id_contact As Int32) As Boolean
        With Me._DataAdapter_Xref_Contact
            .SelectParameters("@id_contact") = p_id_contact
            If Not .Fill(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Xref_Contact")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Changes only id_etape_courante with a direct UPDATE, outside any dataset. A dataset filled
    ''' earlier keeps the old step until it is refilled.
    ''' </summary>
    Public Function Update_Etape_courante(ByVal p_Id_Opport As Int32, ByVal p_value As Int32) As Boolean
        With Me._DataObjectProvider.NewDataCommand
            ' For example, (42, 7) gives "UPDATE crmd_opport_info SET id_etape_courante = 7 WHERE
            ' id_opport = 42".
            .CommandText = "UPDATE crmd_opport_info SET id_etape_courante = " + p_value.ToString() + " WHERE id_opport = " + p_Id_Opport.ToString
            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "Update_Etape_courante")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Writes only the closing columns of the first row of ds: id_etat_opport, id_motif_cloture and
    ''' date_cloture. Other edits in that row are not sent.
    ''' </summary>
    Public Function Update_Cloture_opport(ByVal ds As dsOpport0) As Boolean
        Dim Row As dsOpport0.crmd_opport_infoRow
        ' An empty crmd_opport_info table makes Rows(0) throw before any SQL runs.
        Row = DirectCast(ds.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)
        With Me._DataObjectProvider.NewDataCommand()
            ' Numbers are concatenated as text and the date goes through SQLvalue_Date. Reading
            ' date_cloture from a typed row whose value is DBNull throws, so the date must be set
            ' first.
            .CommandText = "UPDATE crmd_opport_info SET" _
            & " id_etat_opport = " + Row.id_etat_opport.ToString _
            & ", id_motif_cloture = " + Row.id_motif_cloture.ToString _
            & ", date_cloture = " + Me._DataObjectProvider.SQLvalue_Date(Row.date_cloture) _
            & " WHERE id_opport = " + Row.id_opport.ToString
            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "Update_Cloture_opport")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Builds a fresh adapter per call because the WHERE clause depends on the arguments. It then
    ''' fills dsOpport1 with opportunities and their company, step, salesperson, project and family
    ''' labels.
    ''' </summary>
    Public Function Fill_Liste_opport(ByVal ds As dsOpport1, ByVal p_Id_Commercial As Int32, ByVal p_Id_Suivi_Affaire As Int32) As Boolean
        Me._DataAdapter_Liste = Me._DataObjectProvider.NewDataAdapter
        With Me._DataAdapter_Liste
            .SelectText = "SELECT op.id_opport, op.objet, op.id_etat_opport, op.id_priorite"
            .SelectText += ", op.id_societe, so.lib_societe, so.id_groupe, op.id_etablissement, op.id_contact"
            .SelectText += ", op.id_commercial, cm.lib_commercial, ev.num_ordre, ev.lib_etape_vente"
            .SelectText += ", et.probabilite, et.montant, et.montant_pondere, et.date_sign_prevue, op.annule"
            .SelectText += ", so.id_commercial AS id_commercial_soc, so.id_commercial_2 AS id_commercial_2_soc"
            .SelectText += ", so.id_commercial_3 AS id_commercial_3_soc, so.id_suivi_affaire AS id_suivi_affaire_soc"
            .SelectText += ", op.id_projet, pj.lib_projet, op.id_fam_opport, fo.lib_fam_opport"
            .SelectText += " FROM crmd_opport_info op"
            .SelectText += " JOIN crmd_societe so ON op.id_societe = so.id_societe "
            ' Outer joins on the step tables keep opportunities that have no matching step; their
            ' step columns come back null.
            .SelectText += " LEFT OUTER JOIN crmp_etape_vente ev ON op.id_etape_courante = ev.id_etape_vente"
            .SelectText += " LEFT OUTER JOIN crmd_opport_etape et ON (op.id_opport = et.id_opport"
            .SelectText += " AND ev.id_etape_vente = et.id_etape_vente)"
            .SelectText += " LEFT OUTER JOIN crmp_commercial cm ON op.id_commercial = cm.id_commercial"
            .SelectText += " LEFT OUTER JOIN crmd_projet pj ON op.id_projet = pj.id_projet"
            .SelectText += " LEFT OUTER JOIN crmp_fam_opport fo ON op.id_fam_opport = fo.id_fam_opport"
            ' The row with id_opport 0 passes whatever the environment or salesperson filter.
            ' Every other row must belong to this instance's environment.
            .SelectText += " WHERE op.id_opport = 0 OR (op.id_env = " + Me._Id_env.ToString
            ' With p_Id_Commercial at 0 or below, no salesperson filter is added and
            ' p_Id_Suivi_Affaire is ignored.
            If p_Id_Commercial > 0 Then
                .SelectText += " AND (op.id_commercial = " + p_Id_Commercial.ToString
                .SelectText += " OR so.id_commercial = " + p_Id_Commercial.ToString
                .SelectText += " OR so.id_commercial_2 = " + p_Id_Commercial.ToString
                .SelectText += " OR so.id_commercial_3 = " + p_Id_Commercial.ToString
                ' For commercial 7 and suivi 3 in environment 2, the clause reads "WHERE
                ' op.id_opport = 0 OR (op.id_env = 2 AND (op.id_commercial = 7 OR so.id_commercial
                ' = 7 OR so.id_commercial_2 = 7 OR so.id_commercial_3 = 7 OR so.id_suivi_affaire =
                ' 3))".
                .SelectText += " OR so.id_suivi_affaire = " + p_Id_Suivi_Affaire.ToString + ")"
            End If
            ' Closes the parenthesis opened after OR in both cases, so the id_opport = 0
            ' alternative stands outside the environment test.
            .SelectText += ")"

            .AddTableMappings("crmd_opport_info")
            If Not .Fill(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_opport")
                Return False
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Fills ds with code/libelle pairs taken from id_opport and objet, for non-cancelled
    ''' opportunities of the environment, sorted by label.
    ''' </summary>
    Public Function Fill_Liste_Opport_CodeLibelle(ByRef ds As DataSet, ByVal p_Filtre As String) As Boolean
        Dim vo_da_code As claDataAdapter
        ' A new adapter is made per call because the WHERE text varies with p_Filtre.
        vo_da_code = Me._DataObjectProvider.NewFillAdapter
        Me.f_Raz_Result()

        With vo_da_code
            .SelectText = "SELECT id_opport AS code, objet AS libelle FROM crmd_opport_info" _
                            + " WHERE id_env = " + Me._Id_env.ToString + " AND annule=0"
            ' An empty or Nothing filter adds nothing. "id_projet = 5" gives "... AND annule=0 AND
            ' id_projet = 5 ORDER BY libelle", so the filter must be a valid condition on
            ' crmd_opport_info columns.
            If Not String.IsNullOrEmpty(p_Filtre) Then
                .SelectText += " AND " + p_Filtre
            End If
            ' Sorts on the libelle alias rather than on objet.
            .SelectText += " ORDER BY libelle"
            .AddTableMappings("crmd_opport_info")
            If Not .Fill(ds) Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Opport_CodeLibelle")
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Soft delete: sets annule = 1 and clears id_projet. The row then drops out of every query
    ''' here that filters annule = 0.
    ''' </summary>
    Public Function Remove_opport(ByVal p_id_opport As Int32) As Boolean

        With Me._DataObjectProvider.NewDataCommand
            ' Clearing id_projet also removes the opportunity from Count_ByIdProjet for its former
            ' project.
            .CommandText = "UPDATE crmd_opport_info SET annule = 1, id_projet = 0 WHERE id_opport = " + p_id_opport.ToString
            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "Remove_opport")
                Return False
            End If
        End With
        Return True

    End Function

    ''' <summary>
    ''' Resets annule only, so a project link cleared by Remove_opport stays cleared.
    ''' </summary>
    Public Function UnRemove_opport(ByVal p_id_opport As Int32) As Boolean

        With Me._DataObjectProvider.NewDataCommand
            .CommandText = "UPDATE crmd_opport_info SET annule = 0 WHERE id_opport = " + p_id_opport.ToString
            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "UnRemove_opport")
                Return False
            End If
        End With
        Return True

    End Function
    ''' <summary>
    ''' Looks up an opportunity by objet, ignoring case by upper-casing both sides, among
    ''' non-cancelled rows of the environment. It returns True whether or not a row is found.
    ''' </summary>
    Public Function GetId_ByObjet(ByVal Objet As String) As Boolean
        Dim vo_dc As claDataCommand
        vo_dc = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With vo_dc
            ' Objet.ToUpper throws on Nothing, so the argument must be a string.
            .CommandText = "SELECT id_opport FROM crmd_opport_info " _
            & "WHERE UPPER(objet) = " + Me._DataObjectProvider.SQLvalue_String(Objet.ToUpper) + " AND id_env = " + Me._Id_env.ToString() + " AND annule = 0"

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "GetId_ByObjet")
                Return False
            End If
            ' When nothing matches, Result_Id keeps the 0 set by f_Raz_Result. That 0 is how the
            ' caller tells "not found" from "found".
            If .NotFound Then Return True
            Me._Result_Id = CType(.Result, Int32)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Counts non-cancelled opportunities of a company. The number is left in Result_Count; the
    ''' return value only signals success.
    ''' </summary>
    Public Function Count_ByIdSociete(ByVal id_Societe As Int32) As Boolean
        Dim vo_dc As claDataCommand
        vo_dc = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With vo_dc
            ' There is no id_env condition, so rows of every environment are counted.
            .CommandText = "SELECT count(*) FROM crmd_opport_info" _
            + " WHERE id_societe = " + id_Societe.ToString + " AND annule = 0"
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "Count_ByIdSociete")
                Return False
            End If
            Me._Result_Count = CType(.Result, Int32)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Counts by id_etablissement. The number is read from Result_Count, not from the return value.
    ''' </summary>
    Public Function Count_ByIdEtablis(ByVal id_Etablissement As Int32) As Int32
        Dim vo_dc As claDataCommand
        vo_dc = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With vo_dc
            .CommandText = "SELECT count(*) FROM crmd_opport_info" _
            + " WHERE id_etablissement = " + id_Etablissement.ToString + " AND annule = 0"
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "Count_ByIdEtablissement")
                Return 0
            End If
            Me._Result_Count = CType(.Result, Int32)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Counts by id_contact. The number is in Result_Count.
    ''' </summary>
    Public Function Count_ByIdContact(ByVal id_Contact As Int32) As Int32
        Dim vo_dc As claDataCommand
        vo_dc = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()
        With vo_dc
            .CommandText = "SELECT count(*) FROM crmd_opport_info" _
            + " WHERE id_contact = " + id_Contact.ToString + " AND annule = 0"
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "Count_ByIdContact")
                Return 0
            End If
            Me._Result_Count = CType(.Result, Int32)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Counts by id_projet. The number is in Result_Count.
    ''' </summary>
    Public Function Count_ByIdProjet(ByVal p_id_Projet As Int32) As Int32
        Dim vo_dc As claDataCommand
        vo_dc = Me._DataObjectProvider.NewDataCommand
        Me.f_Raz_Result()

        With vo_dc
            .CommandText = "SELECT count(*) FROM crmd_opport_info" _
            + " WHERE id_projet = " + p_id_Projet.ToString + " AND annule = 0"

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "Count_ByIdProjet")
                Return 0
            End If
            Me._Result_Count = CType(.Result, Int32)
        End With

        Return True

    End Function

#Region " Liste parametrable "

    ' Retourne la liste des noms de colonne de la table "crmd_opport".
    Public Function Get_ColumnList() As ArrayList

        ' Reads the column names of crmd_opport through g_Cnx1 directly, whichever connection the
        ' constructor chose. It returns them lower-cased, in the order the fill gives them.
        Dim l_Colonnes As New ArrayList
        Dim l_ColonnesMinuscules As New ArrayList
        Dim Column As String

        g_Cnx1.FillColumnList("crmd_opport", l_Colonnes)

        For Each Column In l_Colonnes
            l_ColonnesMinuscules.Add(Column.ToLower)
        Next

        Return l_ColonnesMinuscules

    End Function


    ''' <summary>
    ''' Appends one entry per column of p_dt that the field-choice table marks checked, prefixed
    ''' with p_alias and followed by a comma, to both the SELECT and GROUP BY strings.
    ''' </summary>
    Private Sub ListeParam_ConstruireChampsSimples( _
    ByRef p_dt As DataTable, _
    ByRef p_lis_tabou As List(Of String), _
    ByRef p_sql_select As String, _
    ByRef p_sql_groupby As String, _
    ByVal p_alias As String)

        Dim Col As DataColumn
        Dim vl_Champ As String = ""

        For Each Col In p_dt.Columns
            If Me._dt_Champs.FieldChecked(Col.ColumnName) Then
                ' p_lis_tabou is shared across calls. When two tables offer the same column name,
                ' only the first table processed contributes it.
                If Not p_lis_tabou.Contains(Col.ColumnName) Then
                    ' Columns starting with memo_ or mem_ are cast to varchar(max) and re-aliased
                    ' to their own name. For example, memo_origine with alias op gives
                    ' "CAST(op.memo_origine AS varchar(max)) AS memo_origine,".
                    If Col.ColumnName.StartsWith("memo_") OrElse Col.ColumnName.StartsWith("mem_") Then
                        ' The group-by entry uses the same cast expression, not the alias.
                        vl_Champ = "CAST(" + p_alias + "." + Col.ColumnName + " AS varchar(max))"
                        p_sql_select += vl_Champ + " AS " + Col.ColumnName + ","
                        p_sql_groupby += vl_Champ + ","
                    Else
                        ' Other columns keep their own name, for example "op.objet,".
                        vl_Champ = p_alias + "." + Col.ColumnName
                        p_sql_select += vl_Champ + ","
                        p_sql_groupby += vl_Champ + ","
                    End If
                    ' Recording the name after emitting it is what blocks a later table from
                    ' emitting it again.
                    p_lis_tabou.Add(Col.ColumnName)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds the columns of product slot p_ordre: product id, label and memo from the
    ''' crmd_opport_prod row whose ordre_interet equals p_ordre, plus the interest level id and
    ''' label. Aliases carry the slot number, for example mp2, ps2 and ni2 for slot 2, so the slots
    ''' can be joined side by side.
    ''' </summary>
    Private Sub ListeParam_ConstruireChampsProduit( _
        ByRef p_sql_select As String, _
        ByRef p_sql_groupby As String, _
        ByRef p_sql_join As String, _
        ByVal p_ordre As Short)

        Dim vl_join_dim1 As Boolean = False
        Dim vl_join_dim1_In_dim2 As Boolean = False
        Dim vl_join_dim2 As Boolean = False

        ' Checking any of the three product fields selects all three product columns and turns on
        ' both the mp and ps joins.
        If Me._dt_Champs.FieldChecked("id_produit_serv_" + p_ordre.ToString) _
        OrElse Me._dt_Champs.FieldChecked("lib_produit_serv_" + p_ordre.ToString) _
        OrElse Me._dt_Champs.FieldChecked("memo_prod_" + p_ordre.ToString) Then
            ' For slot 1 this adds "mp1.id_produit_serv AS id_produit_serv_1, ps1.lib_produit_serv
            ' AS lib_produit_serv_1, mp1.memo_prod AS memo_prod_1,".
            p_sql_select += String.Format( _
                "mp{0}.id_produit_serv AS id_produit_serv_{0}, ps{0}.lib_produit_serv AS lib_produit_serv_{0}, mp{0}.memo_prod AS memo_prod_{0},", _
                p_ordre)
            p_sql_groupby += String.Format( _
                "mp{0}.id_opport_prod, mp{0}.lib_opport_prod, mp{0}.memo_prod,", _
                p_ordre)
            vl_join_dim1 = True
            vl_join_dim1_In_dim2 = True
        End If
        ' The interest fields need mp and the crmp_niv_interet join, but not the product
        ' catalogue.
        If Me._dt_Champs.FieldChecked("id_niv_interet_" + p_ordre.ToString) OrElse Me._dt_Champs.FieldChecked("lib_niv_interet_" + p_ordre.ToString) Then
            p_sql_select += String.Format( _
                "mp{0}.id_niv_interet AS id_niv_interet_{0}, ni{0}.lib_niv_interet AS lib_niv_interet_{0},", _
                p_ordre)
            p_sql_groupby += String.Format( _
                "mp{0}.id_niv_interet, mp{0}.lib_niv_interet", _
                p_ordre)
            vl_join_dim1 = True
            vl_join_dim2 = True
        End If

        ' Joins are added after both checks, and mp first, because ps and ni join on mp columns.
        ' Each join is added at most once per slot even when both groups are chosen.
        If vl_join_dim1 Then
            p_sql_join += String.Format( _
                "LEFT OUTER JOIN crmd_opport_prod mp{0} ON (op.id_opport = mp{0}.id_opport AND mp{0}.ordre_interet = {0}) ", _
                p_ordre)
        End If
        If vl_join_dim1_In_dim2 Then
            p_sql_join += String.Format( _
                "LEFT OUTER JOIN crmp_produit_serv ps{0} ON mp{0}.id_produit_serv = ps{0}.id_produit_serv ", _
                p_ordre)
        End If
        If vl_join_dim2 Then
            p_sql_join += String.Format( _
                "LEFT OUTER JOIN crmp_niv_interet ni{0} ON mp{0}.id_niv_interet = ni{0}.id_niv_interet ", _
                p_ordre)
        End If

    End Sub

    ''' <summary>
    ''' Builds and runs the user-configurable opportunity list. For each field marked in dt_Champs
    ''' it adds a select column, a group-by entry and, where a label lives in another table, a LEFT
    ''' OUTER JOIN. It then applies the environment, cancelled and user filters. p_Demande_Requete
    ''' chooses between a count into Result_Count, a fill of ds, or building the text into
    ''' Result_Request only.
    ''' </summary>
    Public Function Fill_Liste_Parametrable_Opportunites( _
    ByVal ds As DataSet, _
    ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean

        ' Empty typed tables used only for their column lists, which
        ' ListeParam_ConstruireChampsSimples walks to find checked fields.
        Dim dt_Opportunite As New dsOpport0.crmd_opport_infoDataTable
        Dim dt_Societe As New dsSociete0.crmd_societeDataTable
        Dim dt_Etablissement As New dsEtablissement0.crmd_etablissementDataTable
        ' Shared by the opportunity and company passes, so a column name already taken from op is
        ' not selected again from so.
        Dim lis_tabou As New List(Of String)

        ' These names are matched as they stand. The geo list is matched with an "_etablis" suffix
        ' instead: field "ville_etablis" selects "et.ville AS ville_etablis".
        Dim tab_Etablis_Champs_Simples() As String = {"lib_etablis", "cod_etablis_erp", "id_type_etablis"}
        Dim tab_Geo_Champs_Simples() As String = {"adresse_1", "adresse_2", "adresse_3", "code_postal" _
                                                  , "code_departem_fr", "code_region_fr", "ville", "etat_province" _
                                                  , "cod_pays", "id_sect_geo", "teleph_princip", "teleph_second", "fax", "email"}
        Dim champs_etablis_inclus As Boolean = False
        ' Columns of the current step's crmd_opport_etape row, read through the ope alias.
        Dim tab_Etape_Champs_Simples() As String = {"date_deb_etape", "date_echean_etape", "montant" _
                                                    , "probabilite", "montant_pondere", "date_sign_prevue", "memo_etape"}
        Dim champs_etape_inclus As Boolean = False
        Dim vl_Champ As String = ""
        Dim vl_GroupBy As Boolean = False
        Dim vl_Champs_Select As String = ""
        Dim vl_Champs_GroupBy As String = ""
        Dim vl_Champs_Join As String = ""
        Dim vl_Champs_Join_Etablis As String = ""
        Dim vl_Champs_Where As String = ""

        '--- Champs de recuperation
        Dim ii_Champ_Simple As Int32
        Dim ii_Champ_Geo As Int32
        Dim ii_Champ_Produit As Int32
        Dim ii_Champ_Etape As Int32

        Dim vo_Com As claDataCommand
        Dim vo_Adp As claDataAdapter

        '--- Pour chaque table associee, la jointure doit elle etre effectuee ?

        '--- Jointure etape courante
        vl_Champs_Join += "LEFT OUTER JOIN crmp_etape_vente opv ON op.id_etape_courante = opv.id_etape_vente LEFT OUTER JOIN crmd_opport_etape ope ON (op.id_opport = ope.id_opport AND opv.id_etape_vente = ope.id_etape_vente) "

        ' The opv/ope join added just above is unconditional, so step columns and user filters can
        ' always refer to ope.
        With Me
            '--- Champs directs de la table Opportunite
            .ListeParam_ConstruireChampsSimples(dt_Opportunite, lis_tabou, vl_Champs_Select, vl_Champs_GroupBy, "op")
            '--- Champs meme niveau avec jointure
            If Me._dt_Champs.FieldChecked("lib_scenario_vente") Then
                ' Each lookup label follows the same pattern: the same text goes to SELECT and
                ' GROUP BY, and its join is added only when the label is checked.
                vl_Champ = "svt.lib_scenario_vente,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_scenario_vent svt ON op.id_scenario_vente = svt.id_scenario_vente "
            End If
            If Me._dt_Champs.FieldChecked("lib_nationalite") Then
                vl_Champ = "na.lib_nationalite,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_nationalite na ON op.id_nationalite = na.id_nationalite "
            End If
            If Me._dt_Champs.FieldChecked("lib_motif_cloture") Then
                vl_Champ = "mcl.lib_motif_cloture,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_motif_cloture mcl ON op.id_motif_cloture = mcl.id_motif_cloture "
            End If
            If Me._dt_Champs.FieldChecked("lib_origine") Then
                vl_Champ = "ori.lib_origine,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_origine ori ON op.id_origine = ori.id_origine "
            End If
            If Me._dt_Champs.FieldChecked("lib_fam_opport") Then
                vl_Champ = "fo.lib_fam_opport,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_fam_opport fo ON op.id_fam_opport = fo.id_fam_opport "
            End If
            '--- Commercial de l'opportunite
            If Me._dt_Champs.FieldChecked("id_commercial_op") Then
                vl_Champ = "op.id_commercial AS id_commercial_op,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
            End If
            If Me._dt_Champs.FieldChecked("lib_commercial_op") Then
                vl_Champ = "cmo.lib_commercial AS lib_commercial_op,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_commercial cmo ON op.id_commercial = cmo.id_commercial "
            End If

            '--- Champs de la societe
            vl_Champs_Join += "LEFT OUTER JOIN crmd_societe so ON (op.id_societe = so.id_societe AND so.annule = 0) "
            ' The so join added just above is unconditional, and it tests so.annule = 0 inside the
            ' ON clause. An opportunity whose company is cancelled is therefore kept, with null
            ' company columns.
            .ListeParam_ConstruireChampsSimples(dt_Societe, lis_tabou, vl_Champs_Select, vl_Champs_GroupBy, "so")
            '--- Champs meme niveau avec jointure
            If Me._dt_Champs.FieldChecked("lib_groupe") Then
                vl_Champ = "gr.lib_groupe,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmd_groupe gr ON so.id_groupe = gr.id_groupe "
            End If
            If Me._dt_Champs.FieldChecked("lib_dern_etat") Then
                vl_Champ = "de.lib_dern_etat,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
            End If
            If Me._dt_Champs.FieldChecked("lib_suivi_affaire") Then
                vl_Champ = "af.lib_suivi_affaire,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_suivi_affaire af ON so.id_suivi_affaire = af.id_suivi_affaire "
            End If
            If Me._dt_Champs.FieldChecked("lib_categorie") Then
                vl_Champ = "ca.lib_categorie,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_categorie ca ON so.id_categorie = ca.id_categorie "
            End If
            If Me._dt_Champs.FieldChecked("lib_forme_juridi") Then
                vl_Champ = "ju.lib_forme_juridi,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_forme_juridi ju ON so.id_forme_juridique = ju.id_forme_juridique "
            End If
            If Me._dt_Champs.FieldChecked("lib_ambiance") Then
                vl_Champ = "am.lib_ambiance,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_ambiance am ON so.id_ambiance = am.id_ambiance "
            End If
            If Me._dt_Champs.FieldChecked("lib_validite") Then
                vl_Champ = "va.lib_validite,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_validite va ON so.id_validite = va.id_validite "
            End If
            If Me._dt_Champs.FieldChecked("lib_commercial") Then
                vl_Champ = "cm1.lib_commercial,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_commercial cm1 ON so.id_commercial = cm1.id_commercial "
            End If
            If Me._dt_Champs.FieldChecked("lib_commercial_2") Then
                ' The second and third salesperson labels all come from a lib_commercial column,
                ' so SELECT aliases them. GROUP BY repeats the bare expression because it cannot
                ' use a SELECT alias.
                vl_Champs_Select += "cm2.lib_commercial AS lib_commercial_2,"
                vl_Champs_GroupBy += "cm2.lib_commercial,"
                vl_Champs_Join += "LEFT OUTER JOIN crmp_commercial cm2 ON so.id_commercial_2 = cm2.id_commercial "
            End If
            If Me._dt_Champs.FieldChecked("lib_commercial_3") Then
                vl_Champs_Select += "cm3.lib_commercial AS lib_commercial_3,"
                vl_Champs_GroupBy += "cm3.lib_commercial,"
                vl_Champs_Join += "LEFT OUTER JOIN crmp_commercial cm3 ON so.id_commercial_3 = cm3.id_commercial "
            End If
            If Me._dt_Champs.FieldChecked("lib_sect_activite") Then
                vl_Champ = "sa1.lib_sect_activite,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_sect_activite sa1 ON so.id_sect_activite = sa1.id_sect_activite "
            End If
            If Me._dt_Champs.FieldChecked("lib_sect_activite_2") Then
                vl_Champs_Select += "sa2.lib_sect_activite AS lib_sect_activite_2,"
                vl_Champs_GroupBy += "sa2.lib_sect_activite,"
                vl_Champs_Join += "LEFT OUTER JOIN crmp_sect_activite sa2 ON so.id_sect_activite_2 = sa2.id_sect_activite "
            End If
            If Me._dt_Champs.FieldChecked("lib_sect_activite_3") Then
                vl_Champs_Select += "sa3.lib_sect_activite AS lib_sect_activite_3,"
                vl_Champs_GroupBy += "sa3.lib_sect_activite,"
                vl_Champs_Join += "LEFT OUTER JOIN crmp_sect_activite sa3 ON so.id_sect_activite_3 = sa3.id_sect_activite "
            End If
            If Me._dt_Champs.FieldChecked("cod_naf_division") OrElse Me._dt_Champs.FieldChecked("cod_naf") _
            OrElse Me._dt_Champs.FieldChecked("lib_naf") Then
                ' The three NAF fields share one join, added once if any of them is checked. Their
                ' columns are written without an alias prefix.
                If Me._dt_Champs.FieldChecked("cod_naf_division") Then
                    vl_Champ = "cod_naf_division,"
                    vl_Champs_Select += vl_Champ
                    vl_Champs_GroupBy += vl_Champ
                End If
                If Me._dt_Champs.FieldChecked("cod_naf") Then
                    vl_Champ = "cod_naf,"
                    vl_Champs_Select += vl_Champ
                    vl_Champs_GroupBy += vl_Champ
                End If
                If Me._dt_Champs.FieldChecked("lib_naf") Then
                    vl_Champ = "lib_naf,"
                    vl_Champs_Select += vl_Champ
                    vl_Champs_GroupBy += vl_Champ
                End If
                vl_Champs_Join += "LEFT OUTER JOIN crmp_naf naf ON so.id_naf = naf.id_naf "
            End If
            If Me._dt_Champs.FieldChecked("lib_departement") Then
                vl_Champ = "dep.lib_departement,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_departem_fr dep ON so.code_departem_fr = dep.code_departement "
            End If
            If Me._dt_Champs.FieldChecked("lib_region") Then
                vl_Champ = "reg.lib_region,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_region_fr reg ON so.code_region_fr = reg.code_region "
            End If
            If Me._dt_Champs.FieldChecked("lib_pays") Then
                vl_Champ = "pa.lib_pays,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_pays pa ON so.cod_pays = pa.cod_pays "
            End If
            If Me._dt_Champs.FieldChecked("lib_sect_geo") Then
                vl_Champ = "sg.lib_sect_geo,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmp_sect_geo sg  ON so.id_sect_geo = sg.id_sect_geo "
            End If

            '--- Champs de l'etablissement
            claDataMeta.Construire_SQL_Liste_Parametrable(Me._dt_Champs, vl_Champs_Select, vl_Champs_GroupBy, vl_Champs_Join, 1, "op.id_societe")

            '--- Champs simples
            For ii_Champ_Simple = 0 To tab_Etablis_Champs_Simples.Length - 1
                ' These fields are prefixed "et.", but the et join itself is added further down,
                ' once champs_etablis_inclus shows at least one was chosen.
                If Me._dt_Champs.FieldChecked(tab_Etablis_Champs_Simples(ii_Champ_Simple)) Then
                    vl_Champ = "et." + tab_Etablis_Champs_Simples(ii_Champ_Simple) + ","
                    vl_Champs_Select += vl_Champ
                    vl_Champs_GroupBy += vl_Champ
                    champs_etablis_inclus = True
                End If
            Next
            '--- Champs geo
            For ii_Champ_Geo = 0 To tab_Geo_Champs_Simples.Length - 1
                ' Geo fields are matched as "<name>_etablis" and selected under that alias, so
                ' they do not collide with the company's columns of the same name.
                If Me._dt_Champs.FieldChecked(tab_Geo_Champs_Simples(ii_Champ_Geo) + "_etablis") Then
                    vl_Champ = "et." + tab_Geo_Champs_Simples(ii_Champ_Geo)
                    vl_Champs_Select += vl_Champ + " AS " + tab_Geo_Champs_Simples(ii_Champ_Geo) + "_etablis,"
                    vl_Champs_GroupBy += vl_Champ + ","
                    champs_etablis_inclus = True
                End If
            Next
            '--- Champs avec jointure
            If Me._dt_Champs.FieldChecked("lib_type_etablis") Then
                vl_Champ = "tet.lib_type_etablis,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                ' Joins that go through et are gathered in vl_Champs_Join_Etablis so they can
                ' follow the et join they depend on.
                vl_Champs_Join_Etablis += "LEFT OUTER JOIN crmp_type_etablis tet ON et.id_type_etablis = tet.id_type_etablis "
                champs_etablis_inclus = True
            End If
            If Me._dt_Champs.FieldChecked("lib_departement_etablis") Then
                vl_Champ = "dep2.lib_departement"
                vl_Champs_Select += vl_Champ + " AS lib_departement_etablis,"
                vl_Champs_GroupBy += vl_Champ + ","
                vl_Champs_Join_Etablis += "LEFT OUTER JOIN crmp_departem_fr dep2 ON et.code_departem_fr = dep2.code_departement "
                champs_etablis_inclus = True
            End If
            If Me._dt_Champs.FieldChecked("lib_region_etablis") Then
                vl_Champ = "reg2.lib_region"
                vl_Champs_Select += vl_Champ + " AS lib_region_etablis,"
                vl_Champs_GroupBy += vl_Champ + ","
                vl_Champs_Join_Etablis += "LEFT OUTER JOIN crmp_region_fr reg2 ON et.code_region_fr = reg2.code_region "
                champs_etablis_inclus = True
            End If
            If Me._dt_Champs.FieldChecked("lib_pays_etablis") Then
                vl_Champ = "pa2.lib_pays"
                vl_Champs_Select += vl_Champ + " AS lib_pays_etablis,"
                vl_Champs_GroupBy += vl_Champ + ","
                vl_Champs_Join_Etablis += "LEFT OUTER JOIN crmp_pays pa2 ON et.cod_pays = pa2.cod_pays "
                champs_etablis_inclus = True
            End If
            If Me._dt_Champs.FieldChecked("lib_sect_geo_etablis") Then
                vl_Champ = "sg2.lib_sect_geo"
                vl_Champs_Select += vl_Champ + " AS lib_sect_geo_etablis,"
                vl_Champs_GroupBy += vl_Champ + ","
                vl_Champs_Join_Etablis += "LEFT OUTER JOIN crmp_sect_geo sg2 ON et.id_sect_geo = sg2.id_sect_geo "
                champs_etablis_inclus = True
            End If
            ' If no establishment field is checked, neither et nor its lookups are joined.
            If champs_etablis_inclus Then
                '--- Jointure etablissement
                vl_Champs_Join += "LEFT OUTER JOIN crmd_etablissement et ON (op.id_etablissement = et.id_etablissement AND et.annule = 0) "
                ' The lookups are appended after the et join because they reference et columns.
                vl_Champs_Join += vl_Champs_Join_Etablis
            End If

            '--- Champs Produit (3 dimensions)
            For ii_Champ_Produit = 1 To 3
                ' Runs slots 1, 2 and 3. Slot 3, for example, joins crmd_opport_prod mp3 with
                ' ordre_interet = 3.
                ListeParam_ConstruireChampsProduit(vl_Champs_Select, vl_Champs_GroupBy, vl_Champs_Join, ii_Champ_Produit)
            Next

            '--- Champs de l'etape
            For ii_Champ_Etape = 0 To tab_Etape_Champs_Simples.Length - 1
                ' These read the always-joined ope alias, so they need no join of their own.
                If Me._dt_Champs.FieldChecked(tab_Etape_Champs_Simples(ii_Champ_Etape)) Then
                    vl_Champ = "ope." + tab_Etape_Champs_Simples(ii_Champ_Etape) + ","
                    vl_Champs_Select += vl_Champ
                    vl_Champs_GroupBy += vl_Champ
                End If
            Next
            ' The step label and its order number use a second join of crmp_etape_vente under
            ' alias etv. It is added once if either field is checked and joins on the same key as
            ' opv.
            If Me._dt_Champs.FieldChecked("lib_etape_vente") Then
                vl_Champ = "etv.lib_etape_vente,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                champs_etape_inclus = True
            End If
            If Me._dt_Champs.FieldChecked("num_etape_vente") Then
                vl_Champ = "etv.num_ordre AS num_etape_vente,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                champs_etape_inclus = True
            End If
            If champs_etape_inclus Then
                vl_Champs_Join += "LEFT OUTER JOIN crmp_etape_vente etv ON op.id_etape_courante = etv.id_etape_vente "
            End If

            '--- Projet
            If Me._dt_Champs.FieldChecked("lib_projet") Then
                ' The pj join is added only here, so a user filter naming pj works only when
                ' lib_projet is checked.
                vl_Champ = "pj.lib_projet,"
                vl_Champs_Select += vl_Champ
                vl_Champs_GroupBy += vl_Champ
                vl_Champs_Join += "LEFT OUTER JOIN crmd_projet pj ON op.id_projet = pj.id_projet "
            End If

            '--- Clause where : filtre environnement
            vl_Champs_Where += "op.id_env = " + Me._Id_env.ToString
            '--- Clause where : exclure les lignes annulees ?
            If Not Me._ListeParam_InclureAnnules Then
                ' When ListeParam_InclureAnnules is True this condition is left out, and cancelled
                ' opportunities are listed and counted too.
                vl_Champs_Where += " AND op.annule = 0 "
            End If
            '--- Clause where : filtre utilisateur
            If Me._ListeParam_Filtre.Length > 0 Then
                ' Appended verbatim after AND.
                vl_Champs_Where += " AND " + Me._ListeParam_Filtre
            End If

            '--- Retirer la virgule de fin
            vl_Champs_Select = vl_Champs_Select.TrimEnd(" "c, ","c)
            vl_Champs_GroupBy = vl_Champs_GroupBy.TrimEnd(" "c, ","c)

            '--- Requete count
            .f_Raz_Result()
            ' Count mode uses the same joins and WHERE as the select and returns before any
            ' adapter is created.
            If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Count Then
                vo_Com = Me._DataObjectProvider.NewDataCommand
                With vo_Com
                    .CommandText = "SELECT count(*) FROM crmd_opport_info op "
                    .CommandText += vl_Champs_Join
                    .CommandText += " WHERE " + vl_Champs_Where
                    ' Stored before execution so that a failure message from f_Catch_Error
                    ' includes the SQL.
                    Me._Result_Request = .CommandText
                    If Not .ExecuteScalar() Then
                        Me.f_Catch_Error(.ErrorMsg, "")
                        Return False
                    End If
                    Me._Result_Count = CType(.Result, Int32)
                    Return True
                End With
            End If

            '--- Requete select
            vo_Adp = Me._DataObjectProvider.NewDataAdapter
            With vo_Adp
                ' The FROM always starts with op; every later join text depends on that alias.
                .SelectText = "SELECT " + vl_Champs_Select + " FROM crmd_opport_info op "
                .SelectText += vl_Champs_Join
                .SelectText += " WHERE " + vl_Champs_Where
                If vl_GroupBy Then
                    .SelectText += " GROUP BY " + vl_Champs_GroupBy
                End If
                ' Rows land in a table named dt_liste in ds.
                .AddTableMappings("dt_liste")
                Me._Result_Request = .SelectText
                ' Only renvoyer_Enregistrements fills ds. SelectPageSuivante, or any other value
                ' besides renvoyer_Count, returns True with the query text left in Result_Request.
                Select Case p_Demande_Requete
                    Case eDemandeRequeteSQL.renvoyer_Enregistrements
                        If Not .Fill(ds) Then
                            Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Parametrable_Opportunites")
                            Return False
                        End If
                    Case eDemandeRequeteSQL.SelectPageSuivante
                End Select
            End With

            Return True

        End With

    End Function

    ''' <summary>
    ''' Maps a field name to a fragment meant to follow a column name, and appends the same numbers,
    ''' each followed by a comma, to p_Filtre. For example, "mtt_opp_ouvert_gagne" returns " IN
    ''' (0,5)" and turns "" into "0,5,". Repeated calls keep appending, so p_Filtre can come to hold
    ''' "0,0,5,".
    ''' </summary>
    Private Function f_Construire_Filtre_Opportunites( _
    ByVal p_FieldName As String, _
    ByRef p_Filtre As String) As String

        Dim vl_Result As String

        Select Case p_FieldName
            ' Both names in one Case get the same fragment.
            Case "mtt_opp_ouvert", "mttpon_opp_ouvert"
                vl_Result = "=0"
                p_Filtre += "0,"
            Case "mtt_opp_gagne"
                vl_Result = "=5"
                p_Filtre += "5,"
            Case "mtt_opp_ouvert_gagne", "mttpon_opp_ouvert_gagne"
                vl_Result = " IN (0,5)"
                p_Filtre += "0,5,"
            Case "mtt_opp_abandon"
                vl_Result = "=3"
                p_Filtre += "3,"
            Case "mtt_opp_perdu"
                vl_Result = "=4"
                p_Filtre += "4,"
            Case "mtt_opp_abandon_perdu"
                vl_Result = " IN (3,4)"
                p_Filtre += "3,4,"
            ' An unknown name returns a bracketed marker containing the name and leaves p_Filtre
            ' unchanged.
            Case Else
                vl_Result = "[ERREUR FILTRE OPPORTUNITE " + p_FieldName + "]"
        End Select

        Return vl_Result

    End Function

#End Region

End Class
