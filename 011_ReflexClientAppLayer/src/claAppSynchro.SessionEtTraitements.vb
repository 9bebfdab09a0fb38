' Partial class that closes a synchronisation session and manages the stored SQL treatments
' replayed during synchronisation. Termine_Session writes the session totals to the server,
' records the last sync date for some session types and builds the text report. The treatment
' methods all save through Traitement_Mise_a_jour, which inserts or updates one row per treatment
' code in the current server session. The two executors replay that SQL: the current session's
' treatments run on both the server and client connections, and treatments between the previous
' and current session run on the client only. The history methods add crmx_modif_histo rows
' numbered by a running per-session counter.
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Partial Public Class claAppSynchro

#Region "Session"
    'session
    Dim _PhaseProgression As String
    ''' <summary>
    ''' Running counter used to build unique "RAZ_" treatment codes. It is only ever incremented
    ''' here, so codes stay distinct for the life of this instance.
    ''' </summary>
    Dim _Traitement_Compteur_RAZ As Integer
    ''' <summary>
    ''' Running counter for "MAN_" manual treatment codes. It is kept apart from the RAZ counter, so
    ''' both sequences start at 00001.
    ''' </summary>
    Dim _Traitement_Compteur_MAN As Integer

    ''' <summary>
    ''' Fills the single session row (row 0 of _dsSession, which must already be loaded) with end
    ''' time, duration, counters and messages, then saves it. It returns False only if that save
    ''' fails; in that case no registry write happens and the report is not built.
    ''' </summary>
    Private Function Termine_Session() As Boolean
        Dim lrowSession As dsSession0.crmx_sessionRow
        lrowSession = _dsSession.crmx_session.Rows.Item(0)
        With lrowSession
            .session_terminee = True
            .date_fin = DateTimeTools.NowInSeconds()
            ' date_fin minus date_debut is a TimeSpan, so a start of 10:00:00 and an end of
            ' 10:02:30 give duree = 150.
            .duree = CInt((.date_fin - .date_debut).TotalSeconds)
            .nb_modifs_in = _Nb_enr_in
            .nb_modifs_out = _Nb_enr_out
            .nb_erreurs = _Nb_error
            .message = _MessageStatut_session
            .message_erreur = _MessageErreur_Session
            ' A warning is kept inside message_erreur even when there is no error. Its CrLf breaks
            ' become " * " so the stored text stays on one line.
            If _MessageWarning_session.Length > 0 Then
                .message_erreur &= " (!) " & _MessageWarning_session.Replace(ControlChars.CrLf, " * ")
            End If
        End With
        If _DataServeur.Update_Detail_Session(_dsSession) = False Then
            Return False
        End If


        ' The last sync date is written to the registry only for the SYNC, CLBU and SVBU session
        ' types. Any other type, SDOC among them, leaves it as it was.
        Select Case _Type_session
            Case "SYNC", "CLBU", "SVBU"
                _DataServeur.WriteRegistry(False, "user_date_derniere_synchro", DateTimeTools.DateTimeToISO(lrowSession.date_fin))
        End Select

        _CompteRendu_session = _PhaseProgression
        ' Document sessions are shown as "DOC <base>" so they can be told apart from a data sync
        ' of the same local base.
        Dim lsNomBase As String = IIf(_Type_session = "SDOC", "DOC " & _NomBaseLocale, _NomBaseLocale)
        If _Nb_error > 0 Then
            _CompteRendu_session &= " " & g_Local.GetText("_#0167", "Synchronisation de la base %1 en echec", lsNomBase)
            _CompteRendu_session &= ControlChars.CrLf & g_Local.GetText("_#0168", "Erreur rencontrée") & " : " & _MessageStatut_session & ControlChars.CrLf & ControlChars.CrLf
        Else
            _CompteRendu_session &= " " & g_Local.GetText("_#0169", "Synchronisation de la base %1 réussie", lsNomBase) & ControlChars.CrLf
        End If
        _CompteRendu_session &= "   " & g_Local.GetText("_#0170", " Nombre d'enregistrements exportés") & " : " & CStr(_Nb_enr_out) & ControlChars.CrLf
        _CompteRendu_session &= "   " & g_Local.GetText("_#0171", " Nombre d'enregistrements importés") & " : " & CStr(_Nb_enr_in) & ControlChars.CrLf
        ' The warning block appears in the report only when there are no errors. On error, the
        ' report shows the error status line instead.
        If _Nb_error = 0 AndAlso _MessageWarning_session.Length > 0 Then
            _CompteRendu_session &= "   " & g_Local.GetText("_#0332", "AVERTISSEMENT : ") & " : " & ControlChars.CrLf & _MessageWarning_session & ControlChars.CrLf
        End If


        ' The separator line is added only in interactive mode. In batch mode the report ends
        ' right after the counters and warning.
        If _oBag.GlobalInfo.ModeBatch = False Then
            _CompteRendu_session &= _Trait_separation_msg
        End If

        Return True
    End Function

    ''' <summary>
    ''' Inserts or updates the crmx_reference row for one table, key and column, stamping it with
    ''' the session and modif ids given. If Fill returns several rows, only the first is updated. On
    ''' any server failure the server's message is copied into _MessageErreur_Session.
    ''' </summary>
    Private Function Mise_a_jour_Reference(ByVal p_id_table As Int16, ByVal p_id_cle_table As Int32, ByVal p_id_colonne As Int16, ByVal p_id_session As Integer, ByVal p_id_modif As Integer) As Boolean
        Dim ldsReference As dsReference0
        Dim lrowReference As dsReference0.crmx_referenceRow

        ldsReference = New dsReference0
        If Not _DataServeur.Fill_Detail_Reference(ldsReference, p_id_table, p_id_cle_table, p_id_colonne) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' No row exists for this table, key and column, so a new one is built with the full key.
        ' Otherwise only the session and modif stamps change.
        If ldsReference.crmx_reference.Rows.Count = 0 Then
            lrowReference = ldsReference.crmx_reference.Newcrmx_referenceRow
            With lrowReference
                .id_table = p_id_table
                .id_cle_table = p_id_cle_table
                .id_colonne = p_id_colonne
                .id_session = p_id_session
                .id_modif = p_id_modif
            End With
            ldsReference.crmx_reference.Addcrmx_referenceRow(lrowReference)
        Else
            lrowReference = ldsReference.crmx_reference.Rows.Item(0)
            With lrowReference
                .id_session = p_id_session
                .id_modif = p_id_modif
            End With
        End If

        If Not _DataServeur.Update_Detail_Reference(ldsReference) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The order matters. The second and third calls both read Id_Session_Sync_Bases, which the
    ''' first call sets. Processing stops at the first failure, so treatments are not purged if the
    ''' reference purge fails.
    ''' </summary>
    Private Function Epuration_Automatique_Tables_Reference_et_Traitement() As Boolean


        'Récupérer la premiere en plus vielle Session parmis toutes les synchro des bases
        If _DataServeur.Get_Session_la_plus_vielle_parmis_les_Bases() = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        'Effacer les reference anterieures a cette date
        If _DataServeur.Epure_Reference_Anterieure_a_Session(_DataServeur.Id_Session_Sync_Bases) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        'Effacer les traitement anterieures a cette date
        If _DataServeur.Epure_Traitement_Anterieur_a_Session(_DataServeur.Id_Session_Sync_Bases) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' The code depends only on table and field, for example table 12 and field 3 give
    ''' "RAZ_META_12_3". Calling it again for the same field therefore updates the existing
    ''' treatment and moves it to the current session instead of adding another.
    ''' </summary>
    Public Function Mise_a_jour_traitement_RAZ_Meta(ByVal p_id_table As Integer, ByVal p_num_champ As Integer) As Boolean
        Dim lCode_traitement As String
        Dim lRequete As String

        lCode_traitement = "RAZ_META_" & p_id_table & "_" & p_num_champ
        lRequete = _DataServeur.Get_Requete_Traitement_RAZ_Meta(p_id_table, p_num_champ)

        Return Traitement_Mise_a_jour(lCode_traitement, lRequete)
    End Function

    ''' <summary>
    ''' Checks a treatment's SQL on the server by appending " AND 1=2", which makes the condition
    ''' always false, so no row is affected. The input must therefore end in a WHERE condition. Only
    ''' a thrown exception counts as a failure, and its message is left in _ErrorMsg.
    ''' </summary>
    Public Function Tester_Syntaxe_Traitement(ByVal p_Chaine_SQL As String) As Boolean

        _ErrorMsg = ""
        p_Chaine_SQL &= " AND 1=2"

        Try
            _DataServeur.Execute_Traitement(p_Chaine_SQL, eConnexion.cnxServeur)
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

        Return True
    End Function
#End Region

#Region "Traitements"

    ''' <summary>
    ''' Registers one RAZ treatment for each table and column that references the cancelled
    ''' parameter table, so that p_id_annule gets replaced by p_id_remplacement. p_id_table is
    ''' compared with CStr of the eSchemaTable value, meaning the numeric id as text. The first
    ''' failure returns False, but treatments already saved by earlier calls in the same case stay
    ''' saved.
    ''' </summary>
    Public Function Traitement_Annuler_Parametre(ByVal p_id_table As String, ByVal p_id_annule As Integer, ByVal p_id_remplacement As Integer) As Boolean

        Dim liNumeric_table As String


        liNumeric_table = p_id_table

        Select Case liNumeric_table
            Case CStr(eSchemaTable.crmp_ambiance)

                'mettre les reference a jour pour la sync 
                If Traitement_Ajouter_RAZ("crmd_societe", "id_ambiance", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_etablissement", "id_ambiance", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_categorie)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_categorie", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_suivi_affaire)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_suivi_affaire", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmp_user", "id_suivi_affaire", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            ' Each of the three sector columns of crmd_societe gets its own treatment, so one
            ' cancellation here uses three RAZ counter values.
            Case CStr(eSchemaTable.crmp_sect_activite)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_sect_activite", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_societe", "id_sect_activite_2", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_societe", "id_sect_activite_3", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_sect_geo)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_sect_geo", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_etablissement", "id_sect_geo", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_origine)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_origine", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_opport_info", "id_origine", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_dern_etat)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_dern_etat", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_civilite)
                If Traitement_Ajouter_RAZ("crmd_contact", "id_civilite", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_service)
                If Traitement_Ajouter_RAZ("crmd_contact", "id_service", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

                If Traitement_Ajouter_RAZ("crmp_titre", "id_service", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If


            Case CStr(eSchemaTable.crmp_titre)
                If Traitement_Ajouter_RAZ("crmd_contact", "id_titre", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_forme_juridi)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_forme_juridique", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_relation)
                If Traitement_Ajouter_RAZ("crmd_filiale", "id_relation", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_score)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_score", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_type_etablis)
                If Traitement_Ajouter_RAZ("crmd_etablissement", "id_type_etablis", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_niv_concur)

                If Traitement_Ajouter_RAZ("crmd_opport_conc", "id_niv_concur", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_niv_interet)
                If Traitement_Ajouter_RAZ("crmd_opport_prod", "id_niv_interet", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If


            Case CStr(eSchemaTable.crmp_nationalite)
                If Traitement_Ajouter_RAZ("crmd_contact", "id_nationalite", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_groupe", "id_nationalite", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_fam_opport)
                If Traitement_Ajouter_RAZ("crmd_opport_info", "id_fam_opport", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_produit_serv)
                If Traitement_Ajouter_RAZ("crmd_opport_prod", "id_produit_serv", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            ' The commercial table has the most references: one user column, one opportunity
            ' column and three company columns, giving five treatments.
            Case CStr(eSchemaTable.crmp_commercial)
                If Traitement_Ajouter_RAZ("crmp_user", "id_commercial", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

                If Traitement_Ajouter_RAZ("crmd_opport_info", "id_commercial", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_societe", "id_commercial", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_societe", "id_commercial_2", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_societe", "id_commercial_3", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_mode_reglem)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_mode_reglem", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_etablissement", "id_mode_reglem", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If


            Case CStr(eSchemaTable.crmp_echeance)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_echeance", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If
                If Traitement_Ajouter_RAZ("crmd_etablissement", "id_echeance", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_validite)
                If Traitement_Ajouter_RAZ("crmd_societe", "id_validite", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_categorie_mem)
                If Traitement_Ajouter_RAZ("crmd_memo", "id_categorie_memo", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_type_action)
                If Traitement_Ajouter_RAZ("crmd_action", "id_type_action", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_scenario_vent)
                If Traitement_Ajouter_RAZ("crmd_opport_info", "id_scenario_vente", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If

            Case CStr(eSchemaTable.crmp_motif_cloture)
                If Traitement_Ajouter_RAZ("crmd_opport_info", "id_motif_cloture", p_id_annule, p_id_remplacement) = False Then
                    Return False
                End If


            ' An unknown table id shows a critical message box and saves nothing for this call.
            Case Else

                f_AffMsg("[Internal error] Unknown parametrer table to cancel", MsgBoxStyle.Critical, "")
                Return False
        End Select


        Return True
    End Function

    ''' <summary>
    ''' Builds the code from the session id, the zero-padded RAZ counter and the table name. With
    ''' session 42, counter 3 and crmd_societe it gives "RAZ_42_00003_crmd_societe". PadLeft only
    ''' pads and never truncates, so counter 123456 stays "123456". The SQL text itself comes from
    ''' the server layer.
    ''' </summary>
    Private Function Traitement_Ajouter_RAZ(ByVal p_nom_table_reference As String, ByVal p_nom_colonne_annulee As String, ByVal p_id_annule As Integer, ByVal p_id_remplacement As Integer) As Boolean
        Dim lCode_traitement As String
        Dim lRequete As String

        _Traitement_Compteur_RAZ = _Traitement_Compteur_RAZ + 1
        lCode_traitement = "RAZ_" & _DataServeur.Id_Session & "_" & _Traitement_Compteur_RAZ.ToString.PadLeft(5, "0"c) & "_" & p_nom_table_reference
        lRequete = _DataServeur.Get_Requete_Traitement_Supprime_Reference_Parametre(p_nom_table_reference, p_nom_colonne_annulee, p_id_annule, p_id_remplacement)

        Return Traitement_Mise_a_jour(lCode_traitement, lRequete)
    End Function

    ''' <summary>
    ''' Manual treatments get "MAN_&lt;session&gt;_&lt;counter&gt;" codes, for example
    ''' "MAN_42_00007". That prefix is what the modify and delete methods below check for.
    ''' </summary>
    Public Function Traitement_Ajouter_Manuel(ByVal p_requete_sql As String) As Boolean
        Dim lCode_traitement As String = ""

        _Traitement_Compteur_MAN = _Traitement_Compteur_MAN + 1
        lCode_traitement = "MAN_" & _DataServeur.Id_Session & "_" & _Traitement_Compteur_MAN.ToString.PadLeft(5, "0"c)

        Return Traitement_Mise_a_jour(lCode_traitement, p_requete_sql)
    End Function

    Public Function Traitement_Modifier_Manuel(ByVal p_code_traitement As String, ByVal p_requete_sql As String) As Boolean
        ' Only codes starting with "MAN" may be changed this way. RAZ and RAZ_META treatments are
        ' refused with an error message, and nothing is saved.
        If p_code_traitement.StartsWith("MAN") = False Then
            _MessageErreur_Session = "Internal Error - can not modify : traitement " & p_code_traitement
            Return False
        End If

        Return Traitement_Mise_a_jour(p_code_traitement, p_requete_sql)
    End Function

    ''' <summary>
    ''' Like the modify check, this prefix test stops generated RAZ treatments from being deleted
    ''' from here.
    ''' </summary>
    Public Function Traitement_Supprimer_Manuel(ByVal p_code_traitement As String) As Boolean

        If p_code_traitement.StartsWith("MAN") = False Then
            _MessageErreur_Session = "Internal Error - can not delete : traitement " & p_code_traitement
            Return False
        End If

        If _DataServeur.Delete_Traitement(p_code_traitement) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Central save routine for every treatment. It looks the code up and then either inserts a new
    ''' row or overwrites the SQL of the existing one. In both cases id_session is set to the
    ''' current session, so an edited treatment is attached to this session even if it was created
    ''' earlier.
    ''' </summary>
    Private Function Traitement_Mise_a_jour(ByVal p_code_traitement As String, ByVal p_requete_sql As String) As Boolean
        Dim ldsTraitement As dsTraitement0
        Dim lrowTraitement As dsTraitement0.crmx_traitementRow

        ldsTraitement = New dsTraitement0
        If Not _DataServeur.Fill_Detail_Traitement(ldsTraitement, p_code_traitement) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        If ldsTraitement.crmx_traitement.Rows.Count = 0 Then
            lrowTraitement = ldsTraitement.crmx_traitement.Newcrmx_traitementRow
            With lrowTraitement
                .code_traitement = p_code_traitement
                .id_session = _DataServeur.Id_Session
                .requete_sql = p_requete_sql
            End With
            ldsTraitement.crmx_traitement.Addcrmx_traitementRow(lrowTraitement)
        Else
            lrowTraitement = ldsTraitement.crmx_traitement.Rows.Item(0)
            With lrowTraitement
                .id_session = _DataServeur.Id_Session
                .requete_sql = p_requete_sql
            End With
        End If

        If Not _DataServeur.Update_Detail_Traitement(ldsTraitement) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Loads every treatment of the current session and runs each one first on the server
    ''' connection and then on the client connection.
    ''' </summary>
    Private Function Traitement_Executer_Session_En_Cours() As Boolean

        Dim ldsTraitement As dsTraitement0

        ldsTraitement = New dsTraitement0
        If Not _DataServeur.Fill_Liste_Traitement_1_Session(ldsTraitement, _DataServeur.Id_Session) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        For Each lrowTraitement As dsTraitement0.crmx_traitementRow In ldsTraitement.crmx_traitement
            ' appliquer la requete dans MobileBase ET dans ReflexBase
            If Not _DataServeur.Execute_Traitement(lrowTraitement.requete_sql, eConnexion.cnxServeur) Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If
            If Not _DataServeur.Execute_Traitement(lrowTraitement.requete_sql, eConnexion.cnxCliente) Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If
        Next lrowTraitement


        Return True

    End Function

    ''' <summary>
    ''' Replays on the client only those treatments the server lists between the previous session id
    ''' and the current one, so the local base catches up with changes made meanwhile. The order is
    ''' the one the server returns, and processing stops at the first failure.
    ''' </summary>
    Private Function Traitement_Executer_Sur_Client_Entre_2_Sessions() As Boolean

        Dim ldsTraitement As dsTraitement0
        Dim lrowTraitement As dsTraitement0.crmx_traitementRow

        ' The progress window is set to 49 with the treatment label before loading.
        ActualiseFenetreProgression(49, g_Local.GetText("_#0172", "Traitements de modifications des données."))
        ldsTraitement = New dsTraitement0
        If Not _DataServeur.Fill_Liste_Traitement_entre_2_Sessions(ldsTraitement, _DataServeur.Id_Session_Precedente, _DataServeur.Id_Session) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        For Each lrowTraitement In ldsTraitement.crmx_traitement
            If Not _DataServeur.Execute_Traitement(lrowTraitement.requete_sql, eConnexion.cnxCliente) Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If
        Next lrowTraitement

        Return True

    End Function
#End Region

    ''' <summary>
    ''' Adds one history row for a modification. The "before" values come from p_row_modif, and the
    ''' "after" values come from the _Histo_val_*_apres fields, which must be set before the call.
    ''' DBNull in those fields stores a null.
    ''' </summary>
    Private Function Creation_Modif_Histo(ByVal p_row_modif As dsModif0.crms_modifRow) As Boolean
        Dim ldsModif_Histo As dsModifHisto0
        Dim lrowModif_Histo As dsModifHisto0.crmx_modif_histoRow

        ' Get_Modif_Histo supplies the new Id_Modif_Histo used as the key below. It has to be
        ' called before the row is built.
        If Not _DataServeur.Get_Modif_Histo() Then
            'le message d'erreur est déjà renseigné
            Return False
        End If

        ' Gives the sequence number of this entry within the session. It is incremented before the
        ' save, so a failed save still uses up a number.
        _Histo_Num_Modif = _Histo_Num_Modif + 1

        ldsModif_Histo = New dsModifHisto0
        lrowModif_Histo = ldsModif_Histo.crmx_modif_histo.Newcrmx_modif_histoRow
        With lrowModif_Histo
            .id_modif_histo = _DataServeur.Id_Modif_Histo
            .id_session = _DataServeur.Id_Session
            .num_modif_session = _Histo_Num_Modif
            .id_modif = p_row_modif.id_modif
            .id_table = p_row_modif.id_table
            .id_cle_table = p_row_modif.id_cle_table
            .id_colonne = p_row_modif.id_colonne
            .date_modif = p_row_modif.date_modif


            If p_row_modif.Isval_entiereNull Then
                .Setval_entiere_avantNull()
            Else
                .val_entiere_avant = p_row_modif.val_entiere
            End If

            If IsDBNull(_Histo_val_entiere_apres) Then
                .Setval_entiere_apresNull()
            Else
                ' CType throws if the stored after value is not convertible to Integer. The same
                ' applies to the text and date conversions below.
                .val_entiere_apres = CType(_Histo_val_entiere_apres, Integer)
            End If


            If p_row_modif.Isval_textNull Then
                .Setval_text_avantNull()
            Else
                .val_text_avant = p_row_modif.val_text
            End If

            If IsDBNull(_Histo_val_text_apres) Then
                .Setval_text_apresNull()
            Else
                .val_text_apres = CType(_Histo_val_text_apres, String)

            End If


            If p_row_modif.Isval_datetimeNull Then
                .Setval_datetime_avantNull()
            Else
                .val_datetime_avant = p_row_modif.val_datetime
            End If

            If IsDBNull(_Histo_val_date_apres) Then
                .Setval_datetime_apresNull()
            Else
                .val_datetime_apres = CType(_Histo_val_date_apres, Date)

            End If

        End With
        ldsModif_Histo.crmx_modif_histo.Addcrmx_modif_histoRow(lrowModif_Histo)
        ' A failed save returns False, and _MessageErreur_Session is left as it was.
        If _DataServeur.Update_Detail_Modif_Histo(ldsModif_Histo) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Records an entry for a table and key that is not tied to any modification: id_modif is 0,
    ''' id_colonne is the fixed value 252, the date is the current time and all before and after
    ''' values are null. It shares the id source and the session counter with Creation_Modif_Histo.
    ''' </summary>
    Private Function Creation_Modif_Histo_Integrite(ByVal p_id_table As Integer, ByVal p_id_cle_table As Integer) As Boolean
        Dim ldsModif_Histo As dsModifHisto0
        Dim lrowModif_Histo As dsModifHisto0.crmx_modif_histoRow

        If Not _DataServeur.Get_Modif_Histo() Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        _Histo_Num_Modif = _Histo_Num_Modif + 1

        ldsModif_Histo = New dsModifHisto0
        lrowModif_Histo = ldsModif_Histo.crmx_modif_histo.Newcrmx_modif_histoRow
        With lrowModif_Histo
            .id_modif_histo = _DataServeur.Id_Modif_Histo
            .id_session = _DataServeur.Id_Session
            .num_modif_session = _Histo_Num_Modif
            .id_modif = 0
            .id_table = p_id_table
            .id_cle_table = p_id_cle_table
            .id_colonne = 252
            .date_modif = DateTimeTools.NowInSeconds


            .Setval_entiere_avantNull()
            .Setval_entiere_apresNull()

            .Setval_text_avantNull()
            .Setval_text_apresNull()

            .Setval_datetime_avantNull()
            .Setval_datetime_apresNull()

        End With
        ldsModif_Histo.crmx_modif_histo.Addcrmx_modif_histoRow(lrowModif_Histo)
        ' Unlike Creation_Modif_Histo, a failed save here copies the server's message into
        ' _MessageErreur_Session.
        If _DataServeur.Update_Detail_Modif_Histo(ldsModif_Histo) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        Return True
    End Function

End Class
