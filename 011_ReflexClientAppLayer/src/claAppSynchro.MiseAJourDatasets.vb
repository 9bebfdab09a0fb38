' Synchronizes single records between the client database and the server database for
' claAppSynchro. Each table has a pair of typed datasets, a _Cli and a _Srv field, plus a matching
' data-access object on each side. Every method switches on the eSchemaTable id to pick that pair.
' Create methods copy one side into the other and save it, while update and remove methods call
' the data object and copy its ErrorMsg into _MessageErreur_Session on failure. The index check
' loads the server copy and sets _Flag_Enr_Srv_Trouve. The meta-data merge then reuses that loaded
' server row, writing differing client columns into it and logging history, and _Nb_enr_out and
' _Nb_enr_in count each record saved in each direction.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
#End Region
Partial Public Class claAppSynchro
#Region "Mise à jour d'un dataset dans la base du serveur"
    ''' <summary>
    ''' Looks up the server copy of the client record held in row 0 of the client dataset, for the
    ''' meta-data and sales-step tables only. The return value only reports whether the lookup
    ''' itself ran without error (False means _MessageErreur_Session holds the data layer message).
    ''' Whether a server record exists is reported separately through _Flag_Enr_Srv_Trouve, so
    ''' callers must read both.
    ''' </summary>
    Private Function Detecte_Conflit_Index_sur_Serveur(ByVal p_id_table As Byte) As Boolean
        Dim _Index_Cli, _Index_Srv, _Id_Table, _Id_Cle_Table_Srv As Integer
        ' The flag is reset first, so any table outside the two handled cases, or a failed lookup,
        ' leaves it False rather than carrying over the result of a previous record.
        _Flag_Enr_Srv_Trouve = False
        Select Case p_id_table
            Case eSchemaTable.crmd_meta_data 'Table des méta données
                ' For meta data the server lookup key is the pair (id_table, id_cle_table) taken
                ' from the first client row. The client dataset must therefore already hold at
                ' least one row, otherwise Rows(0) throws.
                _Index_Cli = _dsMetaData_Cli.crmd_meta_data.Rows(0).Item("id_table")
                _Id_Cle_Table_Srv = _dsMetaData_Cli.crmd_meta_data.Rows(0).Item("id_cle_table")

                ' A fresh dataset is created on every call so that rows from the previous record
                ' cannot be mistaken for a match. Fusionne_dataset_Client_sur_Serveur later reads
                ' row 0 of this same field as the server record to merge into.
                _dsMetaData_Srv = New dsMetaData0
                ' The server data object is created lazily on first use and then reused for later
                ' records. Update_dataset_serveur and Remove_dataset_serveur call the same field.
                If _DataMetaData_Srv Is Nothing Then
                    _DataMetaData_Srv = New claDataMeta(0, eSchemaTable.general, 2)
                End If
                ' An empty result is not an error here; only a failed call returns False. A
                ' successful call with zero rows simply leaves _Flag_Enr_Srv_Trouve False.
                If _DataMetaData_Srv.Fill_Detail_Meta_Data_ByTableCle(_dsMetaData_Srv, _Index_Cli, _Id_Cle_Table_Srv) = False Then
                    _MessageErreur_Session = _DataMetaData_Srv.ErrorMsg
                    Return False
                End If
                ' Any number of returned rows counts as found. Later code only reads row 0.
                If _dsMetaData_Srv.crmd_meta_data.Rows.Count <> 0 Then
                    _Flag_Enr_Srv_Trouve = True
                End If
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                _Index_Cli = _dsOpportEtape_Cli.crmd_opport_etape.Rows(0).Item("id_opport")
                _Id_Cle_Table_Srv = _dsOpportEtape_Cli.crmd_opport_etape.Rows(0).Item("id_etape_vente")

                _dsOpportEtape_Srv = New dsOpportEtape0
                If _DataOpportEtape_Srv Is Nothing Then
                    _DataOpportEtape_Srv = New claDataOpportEtape(0, 2)
                End If
                If _DataOpportEtape_Srv.Fill_Detail_opport_etape_By_id_etape_vente(_dsOpportEtape_Srv, _Index_Cli, _Id_Cle_Table_Srv) = False Then
                    _MessageErreur_Session = _DataOpportEtape_Srv.ErrorMsg
                    Return False
                End If
                If _dsOpportEtape_Srv.crmd_opport_etape.Rows.Count <> 0 Then
                    _Flag_Enr_Srv_Trouve = True
                End If
            ' Other tables have no index conflict to detect, so the call succeeds with the flag
            ' left False.
            Case Else '
                Return True 'Pas de détection de conflit
        End Select 'Select Case p_id_table
        Return True
    End Function
    ''' <summary>
    ''' Checks whether the ERP code now on the client company (row 0 of _dsSociete_Cli) is already
    ''' assigned on the server to a different company. If so, the client value is put back to
    ''' p_Valeur_Avant, saved on the client, and the user is warned. Returns False only when a data
    ''' call fails; a detected and handled duplicate still returns True. p_Valeur_Avant must not be
    ''' Nothing, because its Length is read when building the message.
    ''' </summary>
    Private Function Detecte_Conflit_Code_ERP_sur_Serveur(ByVal p_Valeur_Avant As String) As Boolean
        Dim _Code_ERP_Dupliquer As String = ""
        Dim _Msg As String = ""
        Dim _Row_Societe_Cli As dsSociete0.crmd_societeRow
        Dim _Res As Boolean

        ' The client dataset must hold at least one company row. Only the first row is checked.
        _Row_Societe_Cli = _dsSociete_Cli.crmd_societe.Rows(0)
        ' A null or empty client code cannot collide with anything, so no server lookup is made.
        If _Row_Societe_Cli.Iscod_societe_erpNull Then Return True
        If String.IsNullOrEmpty(_Row_Societe_Cli.cod_societe_erp) Then Return True
        _Code_ERP_Dupliquer = _Row_Societe_Cli.cod_societe_erp

        If _DataSociete_Srv Is Nothing Then
            _DataSociete_Srv = New claDataSociete(0, 2)
        End If

        ' The server search is scoped by the company's id_env as well as the code. The same code
        ' under another id_env is therefore not treated as a conflict.
        _Res = _DataSociete_Srv.GetId_ByCodSocieteERP(_Row_Societe_Cli.id_env, _Row_Societe_Cli.cod_societe_erp)
        If _Res = False Then
            _MessageErreur_Session = _DataSociete_Srv.ErrorMsg
            Return False
        End If
        ' Both 0 and -1 from Result_Id are treated as "no company with this code on the server".
        If _DataSociete_Srv.Result_Id = 0 Or _DataSociete_Srv.Result_Id = -1 Then
            Return True 'La société avec le code ERP n'existe pas sur le serveur
        End If

        ' Example: client company 42 with code X, server finds 42, no conflict. If the server
        ' finds 17 instead, the code falls through to the revert below.
        If _DataSociete_Srv.Result_Id = _Row_Societe_Cli.id_societe Then Return True 'Le serveur et le client pointe bien sur la même société

        'A ce stade, on sait donc que la même société, sur 2 entité Commune est affectée avec le même code ERP
        '- on annule le code ERP sur la société modifiée sur Reflex Client
        _Row_Societe_Cli.cod_societe_erp = p_Valeur_Avant
        ' The previous value is written to the in-memory row first and then saved through
        ' Update_Code_ERP. The client database thus ends with p_Valeur_Avant, which may be an
        ' empty string when the code had no earlier value.
        _Res = _DataSociete_Cli.Update_Code_ERP(_Row_Societe_Cli.id_societe, _Row_Societe_Cli.cod_societe_erp)
        If _Res = False Then
            _MessageErreur_Session = _DataSociete_Cli.ErrorMsg
            Return False
        End If

        'Construction du message d'erreur pour l'utilisateur
        _Msg = g_Local.GetText("_#0333", "Le code ERP %1 de la société #%2 est déjà affecté sur le serveur à la société #%3", _Code_ERP_Dupliquer, _Row_Societe_Cli.id_societe, _DataSociete_Srv.Result_Id)
        ' The first message line names the duplicated code and both company ids. The second line
        ' depends on whether the revert cleared the code (empty previous value) or restored an
        ' earlier one.
        If p_Valeur_Avant.Length = 0 Then
            _Msg += vbCrLf & g_Local.GetText("_#0334", "Le code ERP de la société #%1 est effacé.", _Row_Societe_Cli.id_societe)
        Else
            _Msg += vbCrLf & g_Local.GetText("_#0335", "Le code ERP de la société #%1 est remplacé par son ancienne valeur (%2).", _Row_Societe_Cli.id_societe, p_Valeur_Avant)
        End If
        ' The warning is shown to the user during synchronization itself, so this method interacts
        ' with the UI.
        f_AffMsg(_Msg, MsgBoxStyle.Exclamation, "")
        Return True 'On retourne "true" car la fonction a été correctement traité
    End Function
    ''' <summary>
    ''' Merges one client record into its server copy. For sales steps the client record is only
    ''' deleted. For meta data each of 30 value columns is compared, differing client values are
    ''' written into the loaded server row, references and history are recorded per changed column,
    ''' the server row is saved once if anything changed, and the client record is then deleted. Any
    ''' other table id does nothing and returns True.
    ''' </summary>
    Private Function Fusionne_dataset_Client_sur_Serveur(ByVal p_id_table As Byte, ByVal p_id_cle_table_client As Integer, ByVal p_id_modif As Integer) As Boolean
        Dim _Index_Cli As Integer
        Dim _Histo_dsModif As dsModif0
        Dim _Histo_rowModif As dsModif0.crms_modifRow
        Dim _nom_colonne As String
        Dim _Cpt_col As Integer
        Dim _Flag_table_a_sauvegarder As Boolean
        Dim _Index_Srv As Integer

        ' Created on every call but used only by the meta-data branch, where a single history row
        ' is reused for every changed column.
        _Histo_dsModif = New dsModif0

        Select Case p_id_table
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                ' Sales steps are not merged column by column. The client copy is simply removed,
                ' and its result is not used to decide the return value.
                Delete_dataset_client(p_id_table, p_id_cle_table_client)
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                ' Relies on _dsMetaData_Srv already holding the server record in row 0, as loaded
                ' by Detecte_Conflit_Index_sur_Serveur. The server id, not p_id_cle_table_client,
                ' is what the history and reference entries point at.
                _Index_Srv = _dsMetaData_Srv.Tables(0).Rows(0).Item("id_meta_data")
                'Construction de l'enregistrement d'historique
                _Histo_rowModif = _Histo_dsModif.crms_modif.Newcrms_modifRow
                _Histo_rowModif.id_modif = p_id_modif
                _Histo_rowModif.id_table = p_id_table
                _Histo_rowModif.id_cle_table = _Index_Srv
                ' Today carries no time part, so all history rows from one run share the same
                ' date.
                _Histo_rowModif.date_modif = Today

                ' Columns are numbered 1 to 30 and named val_champ_1 to val_champ_30. The history
                ' value is read by name, while the merge finds its column through the id_column
                ' extended property. The two refer to the same field only when val_champ_N carries
                ' id_column N.
                For _Cpt_col = 1 To 30 'Boucle sur tous les champs de _dsMetaData 
                    _nom_colonne = "val_champ_" & _Cpt_col
                    _Histo_rowModif.id_colonne = _Cpt_col
                    ' val_text is filled from the server row before the merge call below
                    ' overwrites it. It therefore records the server value as it was before the
                    ' client value replaced it.
                    If IsDBNull(_dsMetaData_Srv.Tables(0).Rows(0).Item(_nom_colonne)) Then
                        _Histo_rowModif.Setval_textNull()
                    Else
                        _Histo_rowModif.val_text = _dsMetaData_Srv.Tables(0).Rows(0).Item(_nom_colonne)
                    End If
                    'Fusionne la colonne Cliente à coté de la colonne Serveur.
                    If Fusionne_Colonne_Client_sur_Serveur(_dsMetaData_Cli, _dsMetaData_Srv, _Cpt_col) = False Then Return False
                    ' _Flag_Fusionne_Colonne_vers_Serveur is set by
                    ' Fusionne_Colonne_Client_sur_Serveur for the column just processed. It must
                    ' be read here, before the next iteration resets it.
                    If _Flag_Fusionne_Colonne_vers_Serveur = True Then
                        _Flag_table_a_sauvegarder = True
                        'Mise à jour de la référence pour empecher de renvoyer au serveur une correction déjà faite sur le client
                        If Mise_a_jour_Reference(p_id_table, _Index_Srv, _Cpt_col, _DataServeur.Id_Session, p_id_modif) = False Then Return False
                        'Enregistrement de l'historique de la modif
                        Creation_Modif_Histo(_Histo_rowModif)
                    End If

                Next _Cpt_col

                ' The server record is saved at most once per call, however many columns changed.
                ' _Nb_enr_out therefore grows by one per record, not per column.
                If _Flag_table_a_sauvegarder = True Then
                    'Modification du dataset sur le serveur
                    If Update_dataset_serveur(p_id_table) = False Then
                        Return False
                    Else
                        _Nb_enr_out += 1
                    End If
                End If
                ' The client copy is removed whether or not any column differed, so an unchanged
                ' record is still cleared from the client after the merge.
                Delete_dataset_client(p_id_table, p_id_cle_table_client)

        End Select 'Select Case p_id_table
        ' Also reached for any table other than the two handled above, which are accepted without
        ' any work.
        Return True
    End Function

#Region "Mise à jour d'un dataset dans la base du serveur"
    ''' <summary>
    ''' Compares one column, identified by its id_column extended property, between row 0 of the
    ''' first table of the client and server datasets. When the client value should win, it is
    ''' written into the server row (in memory only; the caller saves).
    ''' _Flag_Fusionne_Colonne_vers_Serveur tells the caller whether a write happened, and the three
    ''' _Histo_val_*_apres fields hold the written value by kind.
    ''' </summary>
    Private Function Fusionne_Colonne_Client_sur_Serveur(ByVal p_ds_cli As DataSet, ByVal p_ds_srv As DataSet, ByVal p_id_colonne As Byte) As Boolean
        Dim _col_cli As New DataColumn
        Dim _Flag_Id_Col_Trouvee As Boolean
        Dim _Row_cli, _Row_srv As DataRow
        Dim _Table_cli, _Table_srv As DataTable
        Dim _val_cli As Object = Nothing
        Dim _val_srv As Object = Nothing

        ' Reset before the validation checks, so every early False return leaves the flag False
        ' for the caller.
        _Flag_Fusionne_Colonne_vers_Serveur = False

        ' Or evaluates both sides, which is harmless here because both operands are plain Is
        ' Nothing tests.
        If p_ds_cli Is Nothing Or p_ds_srv Is Nothing Then
            f_AffMsg("Internal Error : empty dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_cli.Tables.Count = 0 Or p_ds_srv.Tables.Count = 0 Then
            f_AffMsg("Internal Error : unable to find a table in dataset client or server", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        ' Only the first table of each dataset is considered, and only its first row, matching the
        ' one-record-per-dataset use in this class.
        _Table_cli = p_ds_cli.Tables(0)
        _Table_srv = p_ds_srv.Tables(0)
        If _Table_cli.Rows.Count = 0 Then
            f_AffMsg("Internal Error : unable to find a row in dataset client ", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If _Table_srv.Rows.Count = 0 Then
            f_AffMsg("Internal Error : unable to find a row in dataset server", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        _Row_cli = _Table_cli.Rows(0)
        _Row_srv = _Table_srv.Rows(0)

        _Flag_Id_Col_Trouvee = False
        For Each _col_cli In _Table_cli.Columns
            'On recherche la colonne ayant l'index spécifié
            If _col_cli.ExtendedProperties("id_column") = p_id_colonne Then
                _val_cli = _Row_cli.Item(_col_cli.ColumnName)
                _val_srv = _Row_srv.Item(_col_cli.ColumnName)
                _Flag_Id_Col_Trouvee = True
                ' Exit For leaves _col_cli on the matched column. The write and the data-type
                ' dispatch below depend on that.
                Exit For
            End If
        Next _col_cli
        ' Without a matching column nothing is compared and the caller's merge loop stops with
        ' False.
        If _Flag_Id_Col_Trouvee = False Then
            f_AffMsg("Internal Error : unable to find the column number ", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        'TestIs la colonne client vide ?
        If IsDBNull(_val_cli) Then
            'Ne rien faire
            _Flag_Fusionne_Colonne_vers_Serveur = False
        ElseIf _val_cli = "" OrElse _val_cli = "0" Then
            'Ne rien faire
            _Flag_Fusionne_Colonne_vers_Serveur = False
        ElseIf IsDBNull(_val_srv) Then
            'OK : remplir la colonne serveur du client
            _Flag_Fusionne_Colonne_vers_Serveur = True
        ElseIf _val_cli.ToString <> _val_srv.ToString Then
            'OK : remplir la colonne serveur du client
            _Flag_Fusionne_Colonne_vers_Serveur = True
        End If

        ' The flag is True only when the client value is non-null, is neither "" nor "0", and the
        ' server value is null or differs when both are compared as strings. Example: client
        ' "Paris", server null gives a write; client "0", server "5" gives none, so a zero or
        ' empty client never erases server data; client 12, server "12" compares equal as text and
        ' gives none.
        If _Flag_Fusionne_Colonne_vers_Serveur = True Then
            'Enregistrement de la valeur pour historique
            _Histo_val_entiere_apres = DBNull.Value
            ' All three after-values are cleared first, so only the one matching the column's type
            ' is non-null afterwards.
            _Histo_val_text_apres = DBNull.Value
            _Histo_val_date_apres = DBNull.Value

            ' The server row is updated before the type check. When the unknown-type branch
            ' returns False, the row already holds the client value.
            _Row_srv.Item(_col_cli.ColumnName) = _val_cli
            ' Boolean and every integer width share the integer history slot, strings use the text
            ' slot and DateTime the date slot. The type is compared by identity against the
            ' runtime System types.
            If _col_cli.DataType Is System.Type.GetType("System.String") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_text_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.Boolean") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_entiere_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.Byte") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_entiere_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.Int16") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_entiere_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.Int32") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_entiere_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.Int64") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_entiere_apres = _val_cli
            ElseIf _col_cli.DataType Is System.Type.GetType("System.DateTime") Then
                If Not IsDBNull(_val_cli) Then _Histo_val_date_apres = _val_cli
            Else
                ' Any other column type (for example Decimal or Double) stops the merge with an
                ' error.
                f_AffMsg("Internal error : Unknown datatype not managed", MsgBoxStyle.Critical, "")
                Return False
            End If
        End If

        Return True
    End Function
#End Region

#Region "Création d'un dataset dans la base du serveur"
    ''' <summary>
    ''' Creates the server copy of a record by copying the client dataset of the given table into
    ''' its server field and saving it through Update_dataset_serveur. A successful save adds one to
    ''' _Nb_enr_out. An unknown table id shows an error and returns False before anything is saved.
    ''' </summary>
    Private Function Create_dataset_Serveur(ByVal p_id_table As Byte) As Boolean

        Select Case p_id_table
            Case eSchemaTable.crmd_societe 'Table des sociétés
                If Copy_Dataset(_dsSociete_Cli, _dsSociete_Srv) = False Then Return False
            Case eSchemaTable.crmd_contact 'Table des contacts
                If Copy_Dataset(_dsContact_Cli, _dsContact_Srv) = False Then Return False
            Case eSchemaTable.crmd_etablissement 'Table des établissements
                If Copy_Dataset(_dsEtablis_Cli, _dsEtablis_Srv) = False Then Return False
            Case eSchemaTable.crmd_groupe 'Table des groupes
                If Copy_Dataset(_dsGroupe_Cli, _dsGroupe_Srv) = False Then Return False
            Case eSchemaTable.crmd_filiale 'Table des filiales
                If Copy_Dataset(_dsFiliale_Cli, _dsFiliale_Srv) = False Then Return False
            Case eSchemaTable.crmd_projet 'Table des projets
                If Copy_Dataset(_dsProjet_Cli, _dsProjet_Srv) = False Then Return False
            Case eSchemaTable.crmd_opport_info 'Table des opportunités
                If Copy_Dataset(_dsOpport_Cli, _dsOpport_Srv) = False Then Return False
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                If Copy_Dataset(_dsOpportEtape_Cli, _dsOpportEtape_Srv) = False Then Return False
            Case eSchemaTable.crmd_opport_prod 'La table des produit d'une opport
                If Copy_Dataset(_dsOpportProd_Cli, _dsOpportProd_Srv) = False Then Return False
            Case eSchemaTable.crmd_opport_part 'La table des Participants
                If Copy_Dataset(_dsOpportPart_Cli, _dsOpportPart_Srv) = False Then Return False
            Case eSchemaTable.crmd_opport_conc 'La table des concurrents d'une opport
                If Copy_Dataset(_dsOpportConc_Cli, _dsOpportConc_Srv) = False Then Return False
            Case eSchemaTable.crmd_action 'La table des actions
                If Copy_Dataset(_dsAction_Cli, _dsAction_Srv) = False Then Return False
            Case eSchemaTable.crmd_memo 'La table des memos
                If Copy_Dataset(_dsMemo_Cli, _dsMemo_Srv) = False Then Return False
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                If Copy_Dataset(_dsMetaData_Cli, _dsMetaData_Srv) = False Then Return False
            Case eSchemaTable.crmd_doc_header 'La table des docs Header
                If Copy_Dataset(_dsDocHeader_Cli, _dsDocHeader_Srv) = False Then Return False
                ' The document-header flag is raised as soon as the copy succeeds, so it stays set
                ' even if the save that follows fails.
                _DocHeader_CreaServeurDetectee = True
            Case Else '
                f_AffMsg("Internal error : Unknown id_table : " & p_id_table, MsgBoxStyle.Critical, "Error")
                Return False
        End Select 'Select Case p_id_table
        ' Saving uses the same per-table dispatch as updates, so a failure leaves its message in
        ' _MessageErreur_Session.
        If Update_dataset_serveur(p_id_table) = False Then
            Return False
        Else
            _Nb_enr_out += 1
        End If
        Return True
    End Function
#End Region

#Region "Création d'un dataset dans la base du client"
    ''' <summary>
    ''' Mirror of Create_dataset_Serveur in the other direction. The server dataset of the table is
    ''' copied into its client field and saved through Update_dataset_Client, and a successful save
    ''' adds one to _Nb_enr_in.
    ''' </summary>
    Private Function Create_dataset_Client(ByVal p_id_table As Byte) As Boolean

        Select Case p_id_table
            Case eSchemaTable.crmd_societe 'Table des sociétés
                If Copy_Dataset(_dsSociete_Srv, _dsSociete_Cli) = False Then Return False
            Case eSchemaTable.crmd_contact 'Table des contacts
                If Copy_Dataset(_dsContact_Srv, _dsContact_Cli) = False Then Return False
            Case eSchemaTable.crmd_etablissement 'Table des établissements
                If Copy_Dataset(_dsEtablis_Srv, _dsEtablis_Cli) = False Then Return False
            Case eSchemaTable.crmd_groupe 'Table des groupes
                If Copy_Dataset(_dsGroupe_Srv, _dsGroupe_Cli) = False Then Return False
            Case eSchemaTable.crmd_filiale 'Table des filiales
                If Copy_Dataset(_dsFiliale_Srv, _dsFiliale_Cli) = False Then Return False
            Case eSchemaTable.crmd_projet 'Table des projets
                If Copy_Dataset(_dsProjet_Srv, _dsProjet_Cli) = False Then Return False
            Case eSchemaTable.crmd_opport_info 'Table des opportunités
                If Copy_Dataset(_dsOpport_Srv, _dsOpport_Cli) = False Then Return False
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                If Copy_Dataset(_dsOpportEtape_Srv, _dsOpportEtape_Cli) = False Then Return False
            Case eSchemaTable.crmd_opport_prod 'La table des produit d'une opport
                If Copy_Dataset(_dsOpportProd_Srv, _dsOpportProd_Cli) = False Then Return False
            Case eSchemaTable.crmd_opport_part 'La table des Participants
                If Copy_Dataset(_dsOpportPart_Srv, _dsOpportPart_Cli) = False Then Return False
            Case eSchemaTable.crmd_opport_conc 'La table des concurrents d'une opport
                If Copy_Dataset(_dsOpportConc_Srv, _dsOpportConc_Cli) = False Then Return False
            Case eSchemaTable.crmd_action 'La table des actions
                If Copy_Dataset(_dsAction_Srv, _dsAction_Cli) = False Then Return False
            Case eSchemaTable.crmd_memo 'La table des memos
                If Copy_Dataset(_dsMemo_Srv, _dsMemo_Cli) = False Then Return False
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                If Copy_Dataset(_dsMetaData_Srv, _dsMetaData_Cli) = False Then Return False
            Case eSchemaTable.crmd_doc_header 'La table des docs Header
                If Copy_Dataset(_dsDocHeader_Srv, _dsDocHeader_Cli) = False Then Return False
                ' As on the server side, this flag is raised before the save and is not cleared if
                ' the save fails.
                _DocHeader_CreaClientDetectee = True
            Case Else '
                f_AffMsg("Internal error : Unknown id_table : " & p_id_table, MsgBoxStyle.Critical, "Error")
                Return False
        End Select 'Select Case p_id_table
        ' For memos, Update_dataset_Client also raises _Flag_NouvelleNewsDetectee, so creating a
        ' general memo here flags news.
        If Update_dataset_Client(p_id_table) = False Then
            Return False
        Else
            _Nb_enr_in += 1
        End If
        Return True
    End Function
#End Region

#Region "Update d'un dataset dans la base du serveur"
    ''' <summary>
    ''' Saves the server dataset field of the given table through that table's server data object.
    ''' The function name doubles as the result variable, and any False result copies the object's
    ''' ErrorMsg into _MessageErreur_Session. The matching _Data..._Srv object must already exist,
    ''' because this method never creates one and would throw on Nothing.
    ''' </summary>
    Private Function Update_dataset_serveur(ByVal p_id_table As Byte) As Boolean
        Select Case p_id_table
            Case eSchemaTable.crmd_societe 'Table des sociétés
                ' Each case follows the same pattern, so adding a table means adding a case here,
                ' in Update_dataset_Client, in Remove_dataset_serveur and in both create methods.
                Update_dataset_serveur = _DataSociete_Srv.Update_Detail_Societe(_dsSociete_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataSociete_Srv.ErrorMsg
            Case eSchemaTable.crmd_contact 'Table des contacts
                Update_dataset_serveur = _DataContact_Srv.Update_Detail_Contact(_dsContact_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataContact_Srv.ErrorMsg
            Case eSchemaTable.crmd_etablissement 'Table des établissements
                Update_dataset_serveur = _DataEtablis_Srv.Update_Detail_Etablis(_dsEtablis_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataEtablis_Srv.ErrorMsg
            Case eSchemaTable.crmd_groupe 'Table des groupes
                Update_dataset_serveur = _DataGroupe_Srv.Update_Detail_groupe(_dsGroupe_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataGroupe_Srv.ErrorMsg
            Case eSchemaTable.crmd_filiale 'Table des filiales
                Update_dataset_serveur = _DataFiliale_Srv.Update_Detail_Filiale(_dsFiliale_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataFiliale_Srv.ErrorMsg
            Case eSchemaTable.crmd_projet 'Table des projets
                Update_dataset_serveur = _DataProjet_Srv.Update_Detail_projet(_dsProjet_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataProjet_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_info 'Table des opportunités
                Update_dataset_serveur = _DataOpport_Srv.Update_Detail_opport(_dsOpport_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataOpport_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                Update_dataset_serveur = _DataOpportEtape_Srv.Update_Detail_opport_etape(_dsOpportEtape_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataOpportEtape_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_prod 'La table des produit d'une opport
                Update_dataset_serveur = _DataOpportProd_Srv.Update_Detail_opport_prod(_dsOpportProd_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataOpportProd_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_part 'La table des Participants
                Update_dataset_serveur = _DataOpportPart_Srv.Update_Detail_Opport_Part(_dsOpportPart_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataOpportPart_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_conc 'La table des concurrents d'une opport
                Update_dataset_serveur = _DataOpportConc_Srv.Update_Detail_Opport_Conc(_dsOpportConc_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataOpportConc_Srv.ErrorMsg
            Case eSchemaTable.crmd_action 'La table des actions
                Update_dataset_serveur = _DataAction_Srv.Update_Detail_Action(_dsAction_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataAction_Srv.ErrorMsg
            Case eSchemaTable.crmd_memo 'La table des memos
                Update_dataset_serveur = _DataMemo_Srv.Update_Detail_Memo(_dsMemo_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataMemo_Srv.ErrorMsg
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                Update_dataset_serveur = _DataMetaData_Srv.Update_Detail_Meta_Data(_dsMetaData_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataMetaData_Srv.ErrorMsg
            Case eSchemaTable.crmd_doc_header 'La table des docs Header
                Update_dataset_serveur = _DataDoc_Srv.Update_Detail_Doc_Header(_dsDocHeader_Srv)
                If Update_dataset_serveur = False Then _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
            Case Else
                f_AffMsg("Internal error : Unknown id_table", MsgBoxStyle.Critical, "Error")
                Update_dataset_serveur = False
        End Select 'Select Case p_id_table
        ' An unknown table id shows an error and returns False without touching
        ' _MessageErreur_Session.
        Return Update_dataset_serveur
    End Function
#End Region

#Region "Update d'un dataset dans la base du client"
    ''' <summary>
    ''' Client-side counterpart of Update_dataset_serveur. It saves the client dataset field of the
    ''' given table through its client data object and copies ErrorMsg into _MessageErreur_Session
    ''' on failure. The memo case has the extra news check shown below.
    ''' </summary>
    Private Function Update_dataset_Client(ByVal p_id_table As Byte) As Boolean
        Select Case p_id_table
            Case eSchemaTable.crmd_societe 'Table des sociétés
                Update_dataset_Client = _DataSociete_Cli.Update_Detail_Societe(_dsSociete_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataSociete_Cli.ErrorMsg
            Case eSchemaTable.crmd_contact 'Table des contacts
                Update_dataset_Client = _DataContact_Cli.Update_Detail_Contact(_dsContact_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataContact_Cli.ErrorMsg
            Case eSchemaTable.crmd_etablissement 'Table des établissements
                Update_dataset_Client = _DataEtablis_Cli.Update_Detail_Etablis(_dsEtablis_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataEtablis_Cli.ErrorMsg
            Case eSchemaTable.crmd_groupe 'Table des groupes
                Update_dataset_Client = _DataGroupe_Cli.Update_Detail_groupe(_dsGroupe_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataGroupe_Cli.ErrorMsg
            Case eSchemaTable.crmd_filiale 'Table des filiales
                Update_dataset_Client = _DataFiliale_Cli.Update_Detail_Filiale(_dsFiliale_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataFiliale_Cli.ErrorMsg
            Case eSchemaTable.crmd_projet 'Table des projets
                Update_dataset_Client = _DataProjet_Cli.Update_Detail_projet(_dsProjet_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataProjet_Cli.ErrorMsg
            Case eSchemaTable.crmd_opport_info 'Table des opportunités
                Update_dataset_Client = _DataOpport_Cli.Update_Detail_opport(_dsOpport_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataOpport_Cli.ErrorMsg
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                Update_dataset_Client = _DataOpportEtape_Cli.Update_Detail_opport_etape(_dsOpportEtape_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataOpportEtape_Cli.ErrorMsg
            Case eSchemaTable.crmd_opport_prod 'La table des produit d'une opport
                ' Both statements sit on one line separated by a colon; they run in sequence
                ' exactly as in the other cases.
                Update_dataset_Client = _DataOpportProd_Cli.Update_Detail_opport_prod(_dsOpportProd_Cli) : If Update_dataset_Client = False Then _MessageErreur_Session = _DataOpportProd_Cli.ErrorMsg
            Case eSchemaTable.crmd_opport_part 'La table des Participants
                Update_dataset_Client = _DataOpportPart_Cli.Update_Detail_Opport_Part(_dsOpportPart_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataOpportPart_Cli.ErrorMsg
            Case eSchemaTable.crmd_opport_conc 'La table des concurrents d'une opport
                Update_dataset_Client = _DataOpportConc_Cli.Update_Detail_Opport_Conc(_dsOpportConc_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataOpportConc_Cli.ErrorMsg
            Case eSchemaTable.crmd_action 'La table des actions
                Update_dataset_Client = _DataAction_Cli.Update_Detail_Action(_dsAction_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataAction_Cli.ErrorMsg
            Case eSchemaTable.crmd_memo 'La table des memos
                ' A memo whose id_table is eSchemaTable.general raises _Flag_NouvelleNewsDetectee.
                ' The check runs before the save, so the flag is set even if the save fails. Row 0
                ' must exist.
                If _dsMemo_Cli.crmd_memo.Rows(0).Item("id_table") = eSchemaTable.general Then
                    _Flag_NouvelleNewsDetectee = True
                End If
                Update_dataset_Client = _DataMemo_Cli.Update_Detail_Memo(_dsMemo_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataMemo_Cli.ErrorMsg
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                Update_dataset_Client = _DataMetaData_Cli.Update_Detail_Meta_Data(_dsMetaData_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataMetaData_Cli.ErrorMsg
            Case eSchemaTable.crmd_doc_header 'La table des docs Header
                ' Visual Basic names are case-insensitive, so _DsDocHeader_Cli is the same field
                ' as the _dsDocHeader_Cli filled by Create_dataset_Client.
                Update_dataset_Client = _DataDoc_Cli.Update_Detail_Doc_Header(_DsDocHeader_Cli)
                If Update_dataset_Client = False Then _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
            Case Else
                f_AffMsg("Internal error : Unknown id_table", MsgBoxStyle.Critical, "Error")
                Update_dataset_Client = False
        End Select 'Select Case p_id_table
        Return Update_dataset_Client
    End Function
#End Region

#Region "Remove : suppression d'un dataset dans la base du serveur"
    ''' <summary>
    ''' Deletes one server record by its key through the matching server data object. The key is
    ''' always the single Integer p_id_cle, and a failure copies ErrorMsg into
    ''' _MessageErreur_Session. As with updates, the data object must already exist.
    ''' </summary>
    Private Function Remove_dataset_serveur(ByVal p_id_table As Byte, ByVal p_id_cle As Integer) As Boolean
        Select Case p_id_table
            Case eSchemaTable.crmd_societe 'Table des sociétés
                Remove_dataset_serveur = _DataSociete_Srv.Remove_Societe(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataSociete_Srv.ErrorMsg
            Case eSchemaTable.crmd_contact 'Table des contacts
                Remove_dataset_serveur = _DataContact_Srv.Remove_Contact(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataContact_Srv.ErrorMsg
            Case eSchemaTable.crmd_etablissement 'Table des établissements
                Remove_dataset_serveur = _DataEtablis_Srv.Remove_Etablis(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataEtablis_Srv.ErrorMsg
            Case eSchemaTable.crmd_groupe 'Table des groupes
                Remove_dataset_serveur = _DataGroupe_Srv.Remove_groupe(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataGroupe_Srv.ErrorMsg
            Case eSchemaTable.crmd_filiale 'Table des filiales
                Remove_dataset_serveur = _DataFiliale_Srv.Remove_Filiale(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataFiliale_Srv.ErrorMsg
            Case eSchemaTable.crmd_projet 'Table des projets
                Remove_dataset_serveur = _DataProjet_Srv.Remove_Projet(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataProjet_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_info 'Table des opportunités
                Remove_dataset_serveur = _DataOpport_Srv.Remove_opport(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataOpport_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_etape 'La table des étapes de vente
                Remove_dataset_serveur = _DataOpportEtape_Srv.Remove_opport_etape(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataOpportEtape_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_prod 'La table des produit d'une opport
                Remove_dataset_serveur = _DataOpportProd_Srv.Remove_opport_prod(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataOpportProd_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_part 'La table des Participants
                Remove_dataset_serveur = _DataOpportPart_Srv.Remove_Opport_Part(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataOpportPart_Srv.ErrorMsg
            Case eSchemaTable.crmd_opport_conc 'La table des concurrents d'une opport
                Remove_dataset_serveur = _DataOpportConc_Srv.Remove_Opport_Conc(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataOpportConc_Srv.ErrorMsg
            Case eSchemaTable.crmd_action 'La table des actions
                Remove_dataset_serveur = _DataAction_Srv.Remove_Action(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataAction_Srv.ErrorMsg
            Case eSchemaTable.crmd_memo 'La table des memos
                Remove_dataset_serveur = _DataMemo_Srv.Remove_Memo(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataMemo_Srv.ErrorMsg
            Case eSchemaTable.crmd_meta_data 'La table des méta données
                ' Meta data is removed through its ById call, so p_id_cle must be the id_meta_data
                ' value, not the (id_table, id_cle_table) pair used by the index check.
                Remove_dataset_serveur = _DataMetaData_Srv.Remove_Meta_Data_ById(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataMetaData_Srv.ErrorMsg
            Case eSchemaTable.crmd_doc_header 'La table des docs Header
                Remove_dataset_serveur = _DataDoc_Srv.Remove_Doc_Header(p_id_cle)
                If Remove_dataset_serveur = False Then _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
            ' An unknown table id shows an error and returns False, leaving _MessageErreur_Session
            ' unchanged.
            Case Else
                f_AffMsg("Internal error : Unknown id_table", MsgBoxStyle.Critical, "Error")
                Remove_dataset_serveur = False
        End Select 'Select Case p_id_table
        Return Remove_dataset_serveur
    End Function
#End Region
#End Region
End Class
