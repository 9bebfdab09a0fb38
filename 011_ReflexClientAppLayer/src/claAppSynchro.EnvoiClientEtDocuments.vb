' Replays logged synchronisation changes between a client database and a server database.
' Reference rows logged between two sessions are applied to client records one table at a time,
' and document bodies are purged, sent to the server or received on the client. Each session entry
' point first resets the shared counters and messages and checks both databases. It then builds
' the client and server document accessors and runs its phases in a fixed order, stopping at the
' first failure. The helpers switch the data layers between the CRM base and the document base,
' and both layers are set back to the CRM base once the work is done. Results and errors travel
' through shared fields such as _Nb_enr_in, _Nb_enr_out and _MessageErreur_Session, in addition to
' the Boolean return values.
#Region "Options"
Option Strict Off
Option Explicit On
#End Region

Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports VSKernel9.ClaTraceFile

Partial Public Class claAppSynchro

    ''' <summary>
    ''' Filter object rebuilt on every receive call from the session bag and the requested level, so
    ''' it is available to the per-table transfers that follow it within the same call.
    ''' </summary>
    Private _AppMemoFiltre As ReflexClient.AppLayer.claAppMemoFiltre



    ''' <summary>
    ''' Last server database size in Ko, as read by GetDataBaseSizeKo during the send-to-server loop
    ''' and compared against the warning and stop thresholds there.
    ''' </summary>
    Private _Taille_Base_Ko As Long

    '--- Compte rendu de session

    ' Nouvelle génération
    Private _DataDoc_Cli As claDataDoc
    ''' <summary>
    ''' Both document accessors are recreated at the start of each document session (last
    ''' constructor argument 1 for the client, 2 for the server), so every body helper must run
    ''' after that point.
    ''' </summary>
    Private _DataDoc_Srv As claDataDoc

    '-- BEGIN TR4-8204 TEH-4425 [SYNCHRO] contrôle paramètratif de synchronisation 
    Private Function Envoi_Une_table_Donnees_vers_Client(ByVal p_id_table As Integer) As Boolean
        ' Traite attention aux doublons persistants lors de la synchro-receive (création en doublon puis un get retourne 2 records)
        Dim l_reqresult As Boolean
        ' Static, so its values survive between calls. Each slot records whether the ignore prompt
        ' for one error kind has already been handled: 0 is create-on-existing, 1 is client record
        ' missing, 2 is server record missing, 3 is unknown column.
        Static l_DejaAffLibelleIgnorerSynchro(3) As Boolean

        Dim l_ds As New dsReference0

        Dim l_cpt_row As Integer
        Dim l_nb_row As Integer
        Dim l_indice_row As Integer
        ' Sentinel that differs from any real key, so the very first row always triggers the
        ' record-change branch and loads its datasets.
        Dim l_last_id_cle_table As Integer = -1

        Dim l_row As dsReference0.crmx_referenceRow

        ' Shared flags describe the record currently being processed; they are cleared here so
        ' that state left by a previous table cannot leak into this one.
        _Flag_Creation_Detectee = False
        _Flag_Modification_Detectee = False
        _Flag_RowModif_Modification_Effectuee = False
        _Flag_Enr_Cli_Trouve = False
        _Flag_Enr_Srv_Trouve = False

        ' The failure text is copied from the server layer so the caller can report why the change
        ' list could not be read.
        If _DataServeur.Fill_Liste_Reference_entre_2_Sessions(l_ds, CShort(p_id_table), _DataServeur.Id_Session_Precedente, _DataServeur.Id_Session) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Envoi_Une_table_Donnees_vers_Client = False : Exit Function
        End If

        l_nb_row = l_ds.crmx_reference.Count
        l_indice_row = 0
        ' Control-break loop: rows are treated as groups sharing one id_cle_table. If a key
        ' reappears after a different key, it starts a new group and its datasets are loaded
        ' again.
        For Each l_row In l_ds.crmx_reference
            l_indice_row += 1
            _Flag_RowModif_Modification_Effectuee = False

            Me.ActualiseChaineCompteurFenetreProgression(l_indice_row, l_nb_row)

            'Gestion de la rupture d'enreg
            If l_row.id_cle_table <> l_last_id_cle_table Then

                ' Pending column changes of the previous key are written to the client before the
                ' next key is loaded. Without this, they would be lost when the next key's
                ' datasets are loaded. _Nb_enr_in therefore counts records, not columns.
                If _Flag_Modification_Detectee = True Then
                    ' Dernier update d'une modif sur le client pour l'enr précedent
                    If Update_dataset_Client(CByte(p_id_table)) = False Then
                        Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                    End If

                    _Nb_enr_in = (_Nb_enr_in + 1)
                End If

                _Flag_Creation_Detectee = False
                _Flag_Modification_Detectee = False
                _Flag_Enr_Cli_Trouve = False
                _Flag_Enr_Srv_Trouve = False

                l_last_id_cle_table = l_row.id_cle_table

                ' Loads the client and server copies of this record. The found flags tested below
                ' are only meaningful after this call.
                If Chargement_Datasets_Client_et_Serveur(CByte(p_id_table), l_row.id_cle_table) = False Then
                    Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                End If


            End If
            '-----------------------------------------------------------
            'Select Case des id_flag

            ' 1 au 200 = normal
            ' 251       = création
            ' 253       = suppression

            If _Flag_Creation_Detectee = True Then
                ' Once a creation has been applied for this key, the remaining rows of the same
                ' key are not replayed; for example rows (42,251),(42,5),(42,7) create record 42
                ' once and skip columns 5 and 7.
                l_reqresult = True
            Else

                Select Case l_row.id_colonne
                    '-------------------------------------------------------------------------------
                    Case 250, 251, 252, 253     'Flag de création ou destruction client ou full ou down

                        If _Flag_Modification_Detectee = True Then
                            _MessageErreur_Session = "Internal Warning : Update flag found before create flag." _
                            & Chr(13) & "[id_table = " & l_row.id_table _
                            & " id_cle_table = " & l_row.id_cle_table & "]"
                            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Warning")
                        End If
                        If _Flag_Modification_Detectee = True Then
                            _MessageErreur_Session = "Internal Warning : Delete flag found before create flag." _
                            & Chr(13) & "[id_table = " & l_row.id_table _
                            & " id_cle_table = " & l_row.id_cle_table & "]"
                            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Warning")
                        End If

                        ' Column 250 on a record that already exists on the client is an error.
                        ' The user may choose to ignore it, in which case only this row is
                        ' skipped.
                        If (_Flag_Enr_Cli_Trouve = True) And (l_row.id_colonne = 250) Then
                            _MessageErreur_Session = "[Internal error] : cannot create a client record that already exists." _
                            & Chr(13) & "[id_table = " & l_row.id_table _
                            & " id_cle_table = " & l_row.id_cle_table & "]"
                            If Ignorer_Erreur_Synchro(_MessageErreur_Session, l_DejaAffLibelleIgnorerSynchro(0)) = True Then
                                Continue For
                            Else
                                Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                            End If
                        End If

                        ' Columns 251 to 253 on an existing client record are skipped as
                        ' redundant. Otherwise the record is created, the ERP reference is updated
                        ' for ERP client bases, and the creation flag suppresses the remaining
                        ' rows of this key.
                        If _Flag_Enr_Cli_Trouve = True And (l_row.id_colonne = 251 Or l_row.id_colonne = 252 Or l_row.id_colonne = 253) Then
                            '--- Inutile
                            Continue For

                        Else
                            l_reqresult = Create_dataset_Client(CByte(p_id_table))
                            If l_reqresult = False Then
                                Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                            End If

                            If _Flag_BaseCliente_ERP = True Then
                                If Mise_a_jour_Reference_ERP( _
                                           l_row.id_table _
                                         , l_row.id_cle_table _
                                         , l_row.id_colonne _
                                         , l_row.id_session _
                                         , l_row.id_modif) = False Then
                                    Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                                End If
                            End If

                            _Flag_Creation_Detectee = True
                        End If
                    ' A column change is applied only when both the client and the server copy of
                    ' the record were found. Each missing side has its own ignorable error, so an
                    ' ignored row leaves the record's other rows still processed.
                    Case 1 To 200
                        '----------------------------------
                        If _Flag_Enr_Cli_Trouve = False Then
                            _MessageErreur_Session = "[Internal error] : cannot modify a record that do not exists on the client." _
                            & Chr(13) & "[Reference: id_table=" & l_row.id_table _
                            & " id_cle_table=" & l_row.id_cle_table _
                            & " id_colonne=" & l_row.id_colonne & "]"
                            If Ignorer_Erreur_Synchro(_MessageErreur_Session, l_DejaAffLibelleIgnorerSynchro(1)) = True Then
                                Continue For
                            Else
                                Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                            End If

                        End If

                        If _Flag_Enr_Srv_Trouve = False Then
                            _MessageErreur_Session = "[Internal error] : cannot modify a record that do not exists on the server." _
                            & Chr(13) & "[Reference: id_table=" & l_row.id_table _
                            & " id_cle_table=" & l_row.id_cle_table _
                            & " id_colonne=" & l_row.id_colonne & "]"
                            If Ignorer_Erreur_Synchro(_MessageErreur_Session, l_DejaAffLibelleIgnorerSynchro(2)) = True Then
                                Continue For
                            Else
                                Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                            End If

                        End If
                        '----------------------------------
                        ' NORMAL
                        l_reqresult = Actualise_dataset_client_ou_serveur(CByte(p_id_table), l_row.id_cle_table, l_row.id_colonne, False)

                        If l_reqresult = False Then
                            Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                        End If

                        If _Flag_BaseCliente_ERP = True Then
                            If Mise_a_jour_Reference_ERP( _
                                        l_row.id_table _
                                        , l_row.id_cle_table _
                                        , l_row.id_colonne _
                                        , l_row.id_session _
                                        , l_row.id_modif) = False Then
                                Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                            End If
                        End If
                        '----------------------------------
                    Case Else
                        '----------------------------------
                        _MessageErreur_Session = "Internal error : Unknown id_colonne :" & l_row.id_colonne
                        ' Any id_colonne outside 1 to 200 and 250 to 253 (for example 0, 220 or
                        ' 254) falls here and can be ignored row by row.
                        If Ignorer_Erreur_Synchro(_MessageErreur_Session, l_DejaAffLibelleIgnorerSynchro(3)) = True Then
                            Continue For
                        Else
                            Envoi_Une_table_Donnees_vers_Client = False : Exit Function
                        End If

                End Select
            End If

            '---------------------------------------------------------

        Next l_row

        ' The loop only flushes a record when the key changes, so the last record's pending update
        ' must be written here after the final row.
        If _Flag_Modification_Detectee = True Then
            ' Dernier update d'une modif sur le client
            If Update_dataset_Client(CByte(p_id_table)) = False Then
                Return False
            End If

            _Nb_enr_in = _Nb_enr_in + 1
            _Flag_Modification_Detectee = False
        End If


        'Controle_Integrite_Modif_Bases_Client_et_Serveur (mise à jour des records de controle)
        If Controle_Integrite_Total_Client_et_Serveur(p_id_table) = False Then
            Return False
        End If

        Return True
    End Function
    '-- END TR4-8204 TEH-4425 [SYNCHRO] contrôle paramètratif de synchronisation 
#Region "Merge Documents"

    ''' <summary>
    ''' Merges the first table of the source dataset into the first table of the destination
    ''' dataset, using column 0 as the key. Rows.Find needs a primary key on the table searched, and
    ''' every source column name must exist in the destination.
    ''' </summary>
    Private Function Merge_Dataset_Liste(ByVal p_ds_src As DataSet, ByVal p_ds_des As DataSet) As Boolean
        ' Pour la 1ère table uniquement (la table header de la liste)
        ' Test de l'existence des enregs srv dans la liste des records en local
        ' check des différences attributs à attributs (a voir si des 2 doivent etre pris en erreur)
        ' Test de l'existence des enregs local dans la liste des records du serveur

        Dim l_col As DataColumn
        Dim l_Modif As Boolean
        Dim l_row_Des As DataRow
        Dim l_row_Src As DataRow
        Dim l_Tab_Id_Table As DataTable
        Dim l_Tab_Id_Table_Src As DataTable

        ' Null datasets or datasets without tables are reported and shown, then rejected before
        ' any row is touched.
        If p_ds_src Is Nothing Then
            _MessageErreur_Session = "[Merge_Dataset_Liste] Internal Error : empty source dataset encountered"
            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Error")
            Return (False)
        End If

        If p_ds_des Is Nothing Then
            _MessageErreur_Session = "[Merge_Dataset_Liste] Internal Error : empty destination dataset encountered"
            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Error")
            Return (False)
        End If

        If p_ds_src.Tables.Count = 0 Then
            _MessageErreur_Session = "[Merge_Dataset_Liste] Internal Error : unable to find any table in source dataset"
            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Error")
            Return (False)
        End If
        l_Tab_Id_Table_Src = p_ds_src.Tables(0)

        If p_ds_des.Tables.Count = 0 Then
            _MessageErreur_Session = "[Merge_Dataset_Liste] Internal Error : unable to find any table in destination dataset"
            Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Error")
            Return (False)
        End If
        l_Tab_Id_Table = p_ds_des.Tables(0)

        '--------------------------------------------------------------------
        ' Bcle sur les enregs de la table source pour merge dans la table destination
        ' Aucun test d'égalité d'enreg n'est fait ici
        ' Une recherche est faite pour retrouver  l'enreg : si absent il est
        ' dupliqué de source vers destination
        ' si present : les différences sont forcée dans l'enreg trouvé

        ' Il n'y a pas de sens a tester l'égalité entre 2 résultats de requete datatable (liste de doc)
        ' 
        For Each l_row_Src In l_Tab_Id_Table_Src.Rows

            ' Lookup is by the value of column 0 of the source row, matched against the
            ' destination primary key.
            l_row_Des = l_Tab_Id_Table.Rows.Find(l_row_Src.Item(0))

            If l_row_Des Is Nothing Then
                ' A rajouter en local
                l_row_Des = l_Tab_Id_Table.NewRow
                For Each l_col In l_Tab_Id_Table_Src.Columns
                    l_row_Des.Item(l_col.ColumnName) = l_row_Src.Item(l_col.ColumnName)
                Next l_col
                l_Tab_Id_Table.Rows.Add(l_row_Des)

            Else
                'Sinon : Test des différences et update du row
                For Each l_col In l_Tab_Id_Table_Src.Columns
                    l_Modif = False

                    ' Values are compared as strings, and DBNull on one side only counts as a
                    ' difference; for example 1 and "1" are equal here, so only differing columns
                    ' are written and the row state changes only when something differs.
                    If IsDBNull(l_row_Des.Item(l_col.ColumnName)) Then
                        If _
                        IsDBNull(l_row_Src.Item(l_col.ColumnName)) = False Then
                            l_Modif = True
                        End If
                    Else
                        If IsDBNull(l_row_Src.Item(l_col.ColumnName)) Then
                            l_Modif = True
                        Else
                            If l_row_Des.Item(l_col.ColumnName).ToString <> l_row_Src.Item(l_col.ColumnName).ToString Then
                                l_Modif = True
                            End If
                        End If
                    End If

                    If l_Modif = True Then
                        l_row_Des.Item(l_col.ColumnName) = l_row_Src.Item(l_col.ColumnName)
                    End If
                Next l_col
            End If
        Next l_row_Src

        '----------------------------------------------------------------
        '--- si nb_row_Src = nb_row_Des : pas besoin de boucler ain, on gagne en perf
        '--- si nb_row_Src > nb_row_Des : impossible, on a déjà trt
        '--- si nb_row_Src < nb_row_Des : traitement à faire car loop sr des éléments à supr
        If l_Tab_Id_Table.Rows.Count <> l_Tab_Id_Table_Src.Rows.Count Then
            ' Supprimer les enregs (des enregs supprimés par d'autres connexions)
            ' On ne comprend pas pr quoi cette partie n'était pas commentée, ceci pose des pb de synchro
            ' On peut imaginer un traitement où un element (client) peut être supprimé par idiot par une autre 
            ' personne depuis l'outil client, le doc reste dans CRM mais le serveur va PURGER ce doc all serveru, et dès lors le
            ' redescendrait pas car non présent lors de la synchro suivante.

            For Each l_row_Des In l_Tab_Id_Table.Rows
                ' Retrouve l'enreg source correspondant
                l_row_Src = l_Tab_Id_Table_Src.Rows.Find(l_row_Des.Item(0))

                ' Destination rows whose key no longer exists in the source are marked deleted,
                ' mirroring removals made elsewhere.
                If l_row_Src Is Nothing Then
                    l_row_Des.Delete()
                End If
            Next l_row_Des
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Synchronises only the listed documents, without creating or closing a session record.
    ''' Progress runs from 20 over a 60-point span shared among the documents.
    ''' </summary>
    Public Function Effectue_Session_Synchro_Documents_Ponctuelle(ByVal p_Tab_Id_Doc As List(Of Integer)) As Boolean
        Dim l_result As Boolean = True
        Dim l_cpt_doc As Integer
        Dim l_progression As Integer
        Dim l_pas_doc As Integer
        Dim l_pas_body As Integer

        _Nb_enr_out = 0
        _Nb_enr_in = 0
        _Nb_error = 0
        _Histo_Num_Modif = 0
        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""

        Me.ActualiseFenetreProgression(10, "")

        ' These early returns happen before any base switch, so the data layers keep their current
        ' base.
        If Verification_Compatibilité_Versions_Bases() = False Then
            Return (False)
        End If

        If Controle_Identification_Base() = False Then
            Return (False)
        End If

        _DataDoc_Cli = New claDataDoc(0, eSchemaTable.general, 1)
        _DataDoc_Srv = New claDataDoc(0, eSchemaTable.general, 2)

        l_progression = 20
        ' Math.Max avoids dividing by zero on an empty list. With 7 documents, each gets 60\7 = 8
        ' points and each body step gets 8\4 = 2, so progress after document k is 20 + 8k.
        l_pas_doc = 60 \ Math.Max(p_Tab_Id_Doc.Count, 1)
        l_pas_body = l_pas_doc \ 4
        l_cpt_doc = 0
        For Each l_id_doc As Integer In p_Tab_Id_Doc
            l_result = Documents_Envoi_Un_Body_vers_Client(l_id_doc, l_progression, l_pas_body)
            ' Stops at the first failing document; the documents already sent stay sent.
            If l_result = False Then Exit For

            l_cpt_doc = l_cpt_doc + 1
            l_progression = 20 + l_pas_doc * l_cpt_doc
        Next

        ' The report carries the last error text, which stays empty when every document succeeded.
        _CompteRendu_session = _MessageErreur_Session

        ' Both layers are set back to the CRM base whether the loop succeeded or not.
        Global.g_DataLayer.UseBaseCRM()
        _DataServeur.UseBaseCRM()

        Return l_result
    End Function

    ''' <summary>
    ''' Full document session. After the checks it creates a session, then runs three phases, each
    ''' only when its header flag is set: purge cancelled bodies, send bodies to the server, receive
    ''' bodies on the client. p_Niveau is passed to the receive phase.
    ''' </summary>
    Public Function Effectue_Session_Synchro_Documents(ByVal p_Niveau As Short) As Boolean

        _Nb_enr_out = 0
        _Nb_enr_in = 0
        _Nb_error = 0
        _Histo_Num_Modif = 0
        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""
        _Type_session = "SDOC"

        ' Failures before Creation_Session count an error but do not call Termine_Session, because
        ' no session exists yet.
        If Verification_Compatibilité_Versions_Bases() = False Then
            _Nb_error = _Nb_error + 1
            Return (False)
        End If

        If Controle_Identification_Base() = False Then
            _Nb_error = _Nb_error + 1
            Return (False)
        End If

        Me.ActualiseFenetreProgression(5, g_Local.GetText("_#0104", "Création de la session"))
        _MessageStatut_session = "SDOC IN PROGRESS"

        If Creation_Session() = False Then
            _Nb_error = _Nb_error + 1
            Me.f_AffMsg(g_Local.GetText("_#0105", "Erreur rencontree en creation de session."), MsgBoxStyle.Exclamation, "")
            Return (False)
        End If

        _DataDoc_Cli = New claDataDoc(0, eSchemaTable.general, 1)
        _DataDoc_Srv = New claDataDoc(0, eSchemaTable.general, 2)

        '--- Epuration des pièces jointes annulées
        If _DocHeader_AnnuClientDetectee OrElse _DocHeader_AnnuServeurDetectee Then
            If Documents_Epuration_Bodys_Annules() = False Then
                Me.f_AffMsg(g_Local.GetText("_#0320", "Une erreur a été rencontrée lors de l'épuration des documents annulés"), MsgBoxStyle.Critical, "")
                _MessageStatut_session = "SDOC ERROR ON BODY SUPRESS"
                _Nb_error = _Nb_error + 1
                Global.g_DataLayer.UseBaseCRM()
                _DataServeur.UseBaseCRM()
                Termine_Session()
                Return (False)
            End If
        End If

        '--- Envoi des pièces jointes vers le serveur
        If _DocHeader_CreaServeurDetectee Then
            If Documents_Envoi_Bodys_vers_Serveur() = False Then
                ' An empty status means the send failed without a specific reason, so a generic
                ' message is shown. Otherwise a specific status such as a full server was already
                ' set, and its detailed error message is shown instead.
                If _MessageStatut_session.Length = 0 Then
                    _MessageStatut_session = "SDOC ERROR ON SENDING TO SERVER"
                    Me.f_AffMsg(g_Local.GetText("_#0179", "Une erreur a été rencontrée lors de l'envoi des données vers le serveur"), MsgBoxStyle.Critical, "")
                Else
                    Me.f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Exclamation, "")
                End If
                _Nb_error = _Nb_error + 1
                Global.g_DataLayer.UseBaseCRM()
                _DataServeur.UseBaseCRM()
                Termine_Session()
                Return (False)
            End If
        End If

        '--- Réception des pièces jointes sur le client
        If _DocHeader_CreaClientDetectee Then
            ' Automatic client purge runs before receiving, and again afterwards only when at
            ' least one record arrived.
            Documents_AutoEpuration_Client()
            If Documents_Envoi_Bodys_vers_Client(p_Niveau) = False Then
                Me.f_AffMsg(g_Local.GetText("_#0180", "Une erreur a été rencontrée lors de l'envoi des données vers le client"), MsgBoxStyle.Exclamation, "")
                _MessageStatut_session = "SDOC ERROR ON SENDING TO CLIENT"
                _Nb_error = _Nb_error + 1
                Global.g_DataLayer.UseBaseCRM()
                _DataServeur.UseBaseCRM()
                Termine_Session()
                Return (False)
            End If
            If _Nb_enr_in > 0 Then
                Documents_AutoEpuration_Client()
            End If
        End If

        Global.g_DataLayer.UseBaseCRM()
        _DataServeur.UseBaseCRM()

        ' The status is set to OK before Termine_Session so that the closed session records
        ' success.
        _MessageStatut_session = "SDOC OK"
        If Termine_Session() = False Then
            Me.f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation, "Error")
            Return (False)
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Both layers must be on the document base to delete bodies. The client is purged first, and a
    ''' client failure prevents the server purge.
    ''' </summary>
    Private Function Documents_Epuration_Bodys_Annules() As Boolean

        Global.g_DataLayer.UseBaseDoc()
        _DataServeur.UseBaseDoc()

        If _DocHeader_AnnuClientDetectee = True Then
            Me.ActualiseFenetreProgression(10, g_Local.GetText("_#0321", "Epuration des pièces jointes annulées sur la base cliente"))
            If _DataDoc_Cli.Delete_Doc_Bodys_Annules() = False Then
                _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
                Return (False)
            End If
        End If

        If _DocHeader_AnnuServeurDetectee = True Then
            Me.ActualiseFenetreProgression(15, g_Local.GetText("_#0322", "Epuration des pièces jointes annulées sur la base serveur"))
            If _DataDoc_Srv.Delete_Doc_Bodys_Annules() = False Then
                _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
                Return (False)
            End If
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Sends bodies missing on the server. Their ids are read with the server layer on the CRM
    ''' base, then each client body is copied into the server document base and logged in the
    ''' history.
    ''' </summary>
    Private Function Documents_Envoi_Bodys_vers_Serveur() As Boolean

        Dim l_ds_Body As dsDocBody0
        Dim l_dt_Id_Body As System.Data.DataTable
        Dim l_nb_Body As Integer
        Dim l_cpt_Body As Integer
        Dim l_Dataset_Id_Body As DataSet = New DataSet
        Dim l_trace_base_size As Boolean
        Dim l_fre_base_Size_stop_Trans As Long
        Dim l_fre_base_Size_warning_stop_Trans As Long
        Dim l_trace_each_multiple_of_x As Integer
        Dim l_trace_every_14_minutes As Boolean
        Dim l_nb_enr_body As Integer
        Dim l_row As dsDocBody0.crmd_doc_bodyRow
        Dim l_row_Id_Body As DataRow

        Dim l_Str As String

        ' Both thresholds are in Ko to match _Taille_Base_Ko: 3500 Mo times 1024 for the warning,
        ' and the maximum size constant in Mo times 1024 for the stop.
        l_fre_base_Size_warning_stop_Trans = 3500 : l_fre_base_Size_warning_stop_Trans = l_fre_base_Size_warning_stop_Trans * 1024
        l_fre_base_Size_stop_Trans = ctTailleMaxBaseDocServerEnMo : l_fre_base_Size_stop_Trans = l_fre_base_Size_stop_Trans * 1024

        l_nb_enr_body = 0
        ' Size checks run on the first body and then on every multiple of this interval. It starts
        ' at 5 and is recomputed after each check.
        l_trace_each_multiple_of_x = 5
        l_trace_every_14_minutes = False

        If _oBag.GlobalInfo.ModeBatch = True Then
            '--- Envoi des documents de la base client vers la base serveur
            Me.f_AffMsg(g_Local.GetText("_#0323", "Envoi des documents de la base client vers la base serveur"), MsgBoxStyle.Critical, "")
        End If

        Me.ActualiseFenetreProgression(20, g_Local.GetText("_#0323", "Envoi des documents de la base client vers la base serveur")) ' on force la valeur à 20 pour renforcer l'effet du libellé

        _DataServeur.UseBaseCRM()
        ' Lists the bodies missing on the server; an empty list ends the phase successfully
        ' without switching bases.
        If _DataDoc_Srv.Fill_Liste_Id_Body_Manquant_Serveur(l_Dataset_Id_Body) = False Then
            _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
            Return (False)
        End If

        l_nb_Body = l_Dataset_Id_Body.Tables(0).Rows.Count
        If l_nb_Body = 0 Then Return (True)

        ' Both layers move to the document base: client bodies are read from it and server bodies
        ' are written to it.
        Global.g_DataLayer.UseBaseDoc()
        _DataServeur.UseBaseDoc()
        l_cpt_Body = 0
        For Each l_row_Id_Body In l_Dataset_Id_Body.Tables(0).Rows

            l_ds_Body = New dsDocBody0
            If _DataDoc_Cli.Fill_Detail_Doc_Body(l_ds_Body, CInt(l_row_Id_Body.Item("id_doc"))) = False Then
                _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
                Return (False)
            End If
            ' Only an id that yields exactly one body row is sent and counted; other results are
            ' skipped silently.
            If l_ds_Body.crmd_doc_body.Rows.Count = 1 Then

                l_row = l_ds_Body.crmd_doc_body(0)

                l_cpt_Body = l_cpt_Body + 1
                ActualiseChaineCompteurFenetreProgression(l_cpt_Body, l_nb_Body)

                ' réaliser le test de la taille sur la base serveur : si la taille dépasse 3500 mo : mettre un warning à l'utilisateur
                ' en précisant que si la taille maxi est dépassée, la session ne passera plus.

                If _DataServeur.SQLServer_IsExpress = True Then

                    If l_cpt_Body = 1 OrElse l_cpt_Body Mod l_trace_each_multiple_of_x = 0 Then

                        _DataServeur.GetDataBaseSizeKo(_Taille_Base_Ko)

                        ' Exceeding the stop threshold aborts the phase with a full-server status.
                        ' The message says the export was impossible when this happens on the
                        ' first body, and interrupted when it happens later.
                        If _Taille_Base_Ko > l_fre_base_Size_stop_Trans Then
                            _MessageStatut_session = "SDOC ERROR SERVER IS FULL"
                            If l_cpt_Body = 1 Then
                                _MessageErreur_Session = g_Local.GetText("_#0324", "L'export des pièces jointes vers le serveur est impossible : La taille maximale de la base est atteinte")
                            Else
                                _MessageErreur_Session = g_Local.GetText("_#0325", "L'export des pièces jointes vers le serveur a été interrompu : La taille maximale de la base est atteinte")
                            End If

                            Return False
                        End If

                        If _Taille_Base_Ko > l_fre_base_Size_warning_stop_Trans Then
                            ' base proche de la taille maximale : warning
                            If l_trace_every_14_minutes = False Then
                                Me.f_Add_MessageWarning_Session(g_Local.GetText("_#0326", "La taille maximale de la base serveur va bientôt être atteinte (%1/%2 Mo)", _
                                    CStr(_Taille_Base_Ko \ 1024), CStr(ctTailleMaxBaseDocServerEnMo)))
                                l_trace_every_14_minutes = True
                            End If

                            ' The check interval shrinks as the free room shrinks: room in Ko
                            ' divided by 2048. For example, a 3,000,000 Ko base below the warning
                            ' level gives (3,584,000 - 3,000,000)\2048 = 285, so the next check is
                            ' at the 285th body. The floor is 5 near the limit and 10 otherwise.
                            l_trace_each_multiple_of_x = Math.Max((l_fre_base_Size_stop_Trans - _Taille_Base_Ko) \ 2048, 5)
                        Else
                            l_trace_each_multiple_of_x = Math.Max((l_fre_base_Size_warning_stop_Trans - _Taille_Base_Ko) \ 2048, 10)
                        End If
                    End If
                End If

                ' Marks the freshly loaded row as added so that the server update inserts it
                ' rather than treating it as unchanged.
                l_row.SetAdded()

                If _DataDoc_Srv.Update_Detail_Doc_Body(l_ds_Body) = False Then
                    _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
                    Return (False)
                End If

                ' The history entry is written with the server layer on the CRM base, which is
                ' then switched back to the document base for the next body.
                _DataServeur.UseBaseCRM()
                Call Creation_Modif_Histo_Doc_Body(l_row)
                _DataServeur.UseBaseDoc()

                _Nb_enr_out = _Nb_enr_out + 1
            End If
            l_ds_Body = Nothing

        Next l_row_Id_Body
        Return (True)

    End Function

    ''' <summary>
    ''' Receives bodies on the client one table group at a time, in a fixed order. The client layer
    ''' stays on the CRM base while the server layer reads from the document base.
    ''' </summary>
    Private Function Documents_Envoi_Bodys_vers_Client _
    (ByVal p_Niveau As Short) As Boolean
        Dim l_cpt_Body As Integer
        Dim l_cpt_Body_out As Integer

        '--- Réception de documents @1
        If _oBag.GlobalInfo.ModeBatch = True Then Me.f_AffMsg(g_Local.GetText("_#0327", "Réception de documents '%1'", ""), MsgBoxStyle.Critical, "")

        Global.g_DataLayer.UseBaseCRM()
        _DataServeur.UseBaseDoc()

        ' The filter is rebuilt from the requested level before any table is processed, so every
        ' table in this call uses the same filter.
        _AppMemoFiltre = New claAppMemoFiltre(_oBag, p_Niveau)
        Me.ActualiseFenetreProgression(25, g_Local.GetText("_#0327", "Réception de documents '%1'", "News"))
        ' The seven table groups run in order, with progress rising from 25 to 80. The first
        ' failing group stops the receive and leaves later groups unprocessed.
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.general) = False Then
            Return (False)
        End If
        Me.ActualiseFenetreProgression(30, g_Local.GetText("_#0327", "Réception de documents '%1'", "Société"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_societe) = False Then
            Return (False)
        End If
        Me.ActualiseFenetreProgression(40, g_Local.GetText("_#0327", "Réception de documents '%1'", "Groupe"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_groupe) = False Then
            Return (False)
        End If
        Me.ActualiseFenetreProgression(50, g_Local.GetText("_#0327", "Réception de documents '%1'", "Etablissement"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_etablissement) = False Then
            Return (False)
        End If
        Me.ActualiseFenetreProgression(60, g_Local.GetText("_#0327", "Réception de documents '%1'", "Contact"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_contact) = False Then
            Return (False)
        End If

        Me.ActualiseFenetreProgression(70, g_Local.GetText("_#0327", "Réception de documents '%1'", "Opportunité"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_opport_info) = False Then
            Return (False)
        End If
        Me.ActualiseFenetreProgression(80, g_Local.GetText("_#0327", "Réception de documents '%1'", "Action"))
        If Documents_Envoi_Bodys_vers_Client_par_Table(eSchemaTable.crmd_action) = False Then
            Return (False)
        End If

        Return (True)
    End Function

#End Region
End Class
