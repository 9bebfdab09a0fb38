' Maintains the synchronisation bookkeeping on the server and loads single records for comparison.
' The history helpers ask _DataServeur for a fresh history id and number each row with the session
' counter _Histo_Num_Modif. The crmx_base helpers ask for a new base id and store it in
' _ID_Base_Attribue only after the row is saved. Mise_a_jour_Reference_ERP records the latest
' session and modif ids per table, key and column. Chargement_Datasets_Client_et_Serveur fills a
' client and a server dataset for one key and sets the two found flags, which callers read
' afterwards.
Imports AltaRelXL60
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports CalreVo.ClientServeur.WcfCRM
Imports VSOD_Kernel.Tools
Partial Public Class claAppSynchro

    ''' <summary>
    ''' Writes one creation entry to the server history. It first gets a new history id through
    ''' _DataServeur, then increments the session counter. It builds a one-row dsModifHisto0 with
    ''' pseudo-column 253 and no before or after values, and sends it with
    ''' Update_Detail_Modif_Histo. Returns False and copies _DataServeur.ErrorMsg into
    ''' _MessageErreur_Session if either server call fails.
    ''' </summary>
    Private Function Creation_Modif_Histo_Reparation(ByVal p_id_table As Integer, _
                                                ByVal p_id_cle_table As Integer, _
                                                ByVal p_id_modif As Integer) As Boolean
        'Créé une ligne dans la table histo des modifications
        'Cette fonction est appellée au cours de la synchro-reparation quand le DataLog du serveur 
        'est different de celui du poste Client

        'On recupere l'id de la derniere modif cree en base serveur

        If (Not _DataServeur.Get_Modif_Histo) <> 0 Then
            ' Reached when the Get_Modif_Histo check reports failure; no counter or row has been
            ' touched yet.
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If
        ' Creation_Modif_Histo_Doc_Body shares this counter, so both number their rows in one
        ' sequence within the session. The counter is bumped before the update, so a failed update
        ' still uses up a number; for example, 4 becomes 5 even if the row is never saved.
        _Histo_Num_Modif = _Histo_Num_Modif + 1
        Dim l_dsModifHisto As New dsModifHisto0
        Dim l_Row_ModifHisto As dsModifHisto0.crmx_modif_histoRow
        With l_dsModifHisto
            l_Row_ModifHisto = .crmx_modif_histo.Newcrmx_modif_histoRow
            With l_Row_ModifHisto
                ' Read from _DataServeur right after Get_Modif_Histo, so that call must stay
                ' first; reordering would reuse whatever id the object held before.
                .id_modif_histo = _DataServeur.Id_Modif_Histo
                .id_session = _DataServeur.Id_Session
                .num_modif_session = _Histo_Num_Modif
                ' Unlike the document-body variant, the caller supplies the modif id, so the entry
                ' can be tied to the repaired change.
                .id_modif = p_id_modif
                .id_table = p_id_table
                .id_cle_table = p_id_cle_table
                ' The document-body variant uses 250 instead, so the two kinds of creation entry
                ' can be told apart in crmx_modif_histo.
                .id_colonne = 253 'id pseudo-colonne pour creation
                ' Full timestamp to the second; the document-body variant stores only the day.
                .date_modif = DateTimeTools.NowInSeconds
                ' A creation entry carries no old or new value, so all six before/after columns
                ' are explicitly set to null rather than left at their defaults.
                .Setval_entiere_avantNull()
                .Setval_entiere_apresNull()
                .Setval_text_avantNull()
                .Setval_text_apresNull()
                .Setval_datetime_avantNull()
                .Setval_datetime_apresNull()
            End With
            .crmx_modif_histo.Addcrmx_modif_histoRow(l_Row_ModifHisto)
        End With
        ' The dataset holds only the new row, so only this entry is sent to the server.
        If Not (_DataServeur.Update_Detail_Modif_Histo(l_dsModifHisto)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Writes a creation entry for a document body row during document pre-send. It is keyed on the
    ''' row's id_doc under table crmd_doc_body, and it follows the same steps as
    ''' Creation_Modif_Histo_Reparation. Unlike that method, it leaves _MessageErreur_Session
    ''' unchanged on failure, so a caller reading it sees an earlier message.
    ''' </summary>
    Private Function Creation_Modif_Histo_Doc_Body(ByVal p_row_body As dsDocBody0.crmd_doc_bodyRow) As Boolean
        'Créé une ligne dans la table histo des modifications
        'Cette fonction est appellée lors du pre-envoi d'un document
        'ou le poste a cree plus de lignes de corps que le serveur

        'On recupere l'id de la derniere modif cree en base serveur
        If (Not _DataServeur.Get_Modif_Histo) <> 0 Then Return False

        ' The counter is shared with Creation_Modif_Histo_Reparation and is incremented before the
        ' save, so a failed save still uses up a number.
        _Histo_Num_Modif = _Histo_Num_Modif + 1
        Dim l_dsModifHisto As New dsModifHisto0
        Dim l_Row_ModifHisto As dsModifHisto0.crmx_modif_histoRow
        With l_dsModifHisto
            l_Row_ModifHisto = .crmx_modif_histo.Newcrmx_modif_histoRow
            With l_Row_ModifHisto
                .id_modif_histo = _DataServeur.Id_Modif_Histo
                .id_session = _DataServeur.Id_Session
                .num_modif_session = _Histo_Num_Modif
                'pas de connaissance de l'id de modif -> 0 par defaut
                .id_modif = 0
                .id_table = eSchemaTable.crmd_doc_body
                ' Key is the document id, not a body line id, so several body rows of one document
                ' produce entries with the same id_cle_table.
                .id_cle_table = p_row_body.id_doc
                .id_colonne = 250 'id pseudo-colonne pour creation
                ' Today has its time part at midnight, so entries written on the same day all
                ' carry the same date_modif.
                .date_modif = Today
                .Setval_entiere_avantNull()
                .Setval_entiere_apresNull()
                .Setval_text_avantNull()
                .Setval_text_apresNull()
                .Setval_datetime_avantNull()
                .Setval_datetime_apresNull()
            End With
            .crmx_modif_histo.Addcrmx_modif_histoRow(l_Row_ModifHisto)
        End With
        ' Failure here returns False without recording the server's error text.
        If Not (_DataServeur.Update_Detail_Modif_Histo(l_dsModifHisto)) Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Registers a standard client base in crmx_base. It gets a new id from the server, replaces
    ''' _dsBase with a fresh dataset holding one row, and saves it with Update_Detail_Base. The
    ''' attributed id is copied to _ID_Base_Attribue only once the save succeeds. If Get_ID_Base
    ''' fails, nothing is built and _dsBase keeps its previous content.
    ''' </summary>
    Private Function Creation_crmx_base(ByVal p_nom_base As String, _
                                        ByVal p_nom_machine As String, _
                                        ByVal p_nom_proprietaire As String) As Boolean
        'Créé un enreg dans la table crmx_base
        'Cette fonction est appellée au cours des preparations d'une base cliente

        If Not (_DataServeur.Get_ID_Base) Then Return False

        ' A new dataset on each call, so a previous base row in _dsBase is never sent again.
        _dsBase = New dsBase0

        Dim l_Row_Base As dsBase0.crmx_baseRow

        l_Row_Base = _dsBase.crmx_base.Newcrmx_baseRow
        ' Init_Row_Base runs before the With block, so any of the columns set below override what
        ' it put there; the remaining columns keep its values.
        _DataServeur.Init_Row_Base(l_Row_Base)
        With l_Row_Base
            .id_base = _DataServeur.ID_Base_Attribue
            .nom_base = p_nom_base
            .nom_machine = p_nom_machine
            .nom_proprietaire = p_nom_proprietaire
            ' Existe_Base_ERP treats every active row whose type_client is not exactly "standard"
            ' as an ERP base, so this value keeps the row out of that check.
            .type_client = "standard"
            .type_moteur = "sql"
        End With
        _dsBase.crmx_base.Addcrmx_baseRow(l_Row_Base)
        If Not (_DataServeur.Update_Detail_Base(_dsBase)) Then Return False

        ' Left unchanged when the save fails, so callers still see the previous id in that case.
        _ID_Base_Attribue = _DataServeur.ID_Base_Attribue
        Return True

    End Function

    ''' <summary>
    ''' Registers an ERP client base in crmx_base, using the same sequence as Creation_crmx_base:
    ''' new id, fresh _dsBase, Init_Row_Base, save, then copy the id. It also fills the data source,
    ''' database name and connection credentials. The ERP name is stored both as owner and as
    ''' type_client.
    ''' </summary>
    Private Function Creation_crmx_base_ERP(ByVal p_nom_base As String, _
                                            ByVal p_nom_machine As String, _
                                            ByVal p_datasourcename As String, _
                                            ByVal p_nom_erp As String) As Boolean
        'Créé un enreg dans la table crmx_base
        'Cette fonction est appellée au cours des preparations d'une base ERP cliente

        If Not (_DataServeur.Get_ID_Base) Then Return False

        _dsBase = New dsBase0

        Dim l_Row_Base As dsBase0.crmx_baseRow

        l_Row_Base = _dsBase.crmx_base.Newcrmx_baseRow
        _DataServeur.Init_Row_Base(l_Row_Base)
        With l_Row_Base
            .id_base = _DataServeur.ID_Base_Attribue
            .nom_base = p_nom_base
            .nom_machine = p_nom_machine
            .nom_proprietaire = p_nom_erp
            ' Any ERP name other than "standard" makes this row count for Existe_Base_ERP once it
            ' is active.
            .type_client = p_nom_erp
            .type_moteur = "sql"
            .datasourcename = p_datasourcename
            ' The database name repeats p_nom_base; the data source is kept separately in
            ' datasourcename.
            .databasename = p_nom_base
            .login = "reflexclient"
            .password = "PASSWORD_PLACEHOLDER"
        End With
        _dsBase.crmx_base.Addcrmx_baseRow(l_Row_Base)
        If Not (_DataServeur.Update_Detail_Base(_dsBase)) Then Return False

        ' Set only after a successful save, as in Creation_crmx_base.
        _ID_Base_Attribue = _DataServeur.ID_Base_Attribue
        Return True

    End Function

    ''' <summary>
    ''' Loads every crmx_base row from the server and returns True at the first one that is active
    ''' and not of type "standard". It returns False when no row matches, including when the list
    ''' comes back empty. The fill result is not checked, so a failed fill that leaves the table
    ''' empty also gives False.
    ''' </summary>
    Public Function Existe_Base_ERP() As Boolean
        'retourne un boolean pour savoir si il existe une base client sous ERP dans crmx_base
        Dim l_dsBase As dsBase0
        Dim row_base As dsBase0.crmx_baseRow
        Dim l_Flag_Trouve As Boolean = False

        l_dsBase = New dsBase0
        _DataServeur.Fill_Liste_Base(l_dsBase)

        For Each row_base In l_dsBase.crmx_base.Rows
            ' Comparison binds tighter than Not, so this reads as (type_client is not "standard")
            ' And actif. And does not short-circuit, so both sides are evaluated for each row.
            If Not row_base.type_client = "standard" And row_base.actif Then
                l_Flag_Trouve = True
                Exit For
            End If
        Next
        Return l_Flag_Trouve
    End Function

    ''' <summary>
    ''' Records, per table, key and column, the session and modif that last touched the value.
    ''' Tables not in _Liste_Table_Tracabilite_ERP are skipped and reported as success without any
    ''' server call. Otherwise it loads the existing reference, inserts a row when none exists, or
    ''' updates session and modif on the existing one, then saves. A load failure sets
    ''' _MessageErreur_Session; a save failure does not.
    ''' </summary>
    Private Function Mise_a_jour_Reference_ERP(ByVal p_id_table As Int16, _
                                               ByVal p_id_cle_table As Int32, _
                                               ByVal p_id_colonne As Int16, _
                                               ByVal p_id_session As Int32, _
                                               ByVal p_id_modif As Int32) As Boolean
        Dim l_dsReferenceERP As dsReferenceErp0
        Dim l_Row_ReferenceERP As dsReferenceErp0.crms_reference_erpRow


        'test si la table n'est pas a traitee pour la Reference ERP
        If Not (_Liste_Table_Tracabilite_ERP.Contains(CType(p_id_table, eSchemaTable))) Then Return True

        l_dsReferenceERP = New dsReferenceErp0
        ' Reads only the reference for this exact table, key and column, so the dataset holds
        ' either nothing or the matching entry.
        If Not (_DataServeur.Fill_Detail_Reference_ERP(l_dsReferenceERP, p_id_table, p_id_cle_table, p_id_colonne)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If
        ' Worked case: the first traced change to column 5 of key 42 inserts a row (table, 42, 5,
        ' session, modif). A later call with session 7 and modif 15 reaches the Else branch and
        ' overwrites only those two ids.
        If l_dsReferenceERP.crms_reference_erp.Rows.Count = 0 Then
            l_Row_ReferenceERP = l_dsReferenceERP.crms_reference_erp.Newcrms_reference_erpRow
            With l_Row_ReferenceERP
                .id_table = p_id_table
                .id_cle_table = p_id_cle_table
                .id_colonne = p_id_colonne
                .id_session = p_id_session
                .id_modif = p_id_modif
            End With
            l_dsReferenceERP.crms_reference_erp.Addcrms_reference_erpRow(l_Row_ReferenceERP)
        Else
            ' Only the first row is updated; table, key and column are kept as loaded.
            l_Row_ReferenceERP = l_dsReferenceERP.crms_reference_erp.Rows(0)
            With l_Row_ReferenceERP
                .id_session = p_id_session
                .id_modif = p_id_modif
            End With
        End If
        ' Saves the inserted or modified row in one call; the dataset's row state tells the server
        ' layer which of the two it is.
        If Not (_DataServeur.Update_Detail_Reference_ERP(l_dsReferenceERP)) Then       'l_dsReferenceERP on le sauvegarde en table serveur
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' For one table id and key, fills a fresh client dataset and a fresh server dataset. It sets
    ''' _Flag_Enr_Cli_Trouve and _Flag_Enr_Srv_Trouve from their row counts, then calls
    ''' IdentifyColumns on the client table. The data-access objects are created once, on first use,
    ''' and reused on later calls. The _Cli object is built with a last argument of 1 and the _Srv
    ''' one with 2. The datasets are always replaced, so a caller sees only the record of the latest
    ''' call. It returns True even when neither side has the record; callers must check the flags.
    ''' </summary>
    Private Function Chargement_Datasets_Client_et_Serveur(ByVal p_id_table As Byte, ByVal p_id_cle As Int32) As Boolean
        '-----------------------------------------------------------
        ' Charge dans 2 DataSets (Client et Serveur) les données 
        ' à traiter:
        '  - SYNCHRO Application : id_cle de la ligne ERP_SI traitée
        '  - SYNCHRO Réparation : id_cle de la ligne Modif_Histo traitée
        '-----------------------------------------------------------
        Select Case p_id_table
            Case eSchemaTable.crmd_societe  'Societe
                _dsSociete_Cli = New dsSociete0
                ' Created lazily and kept for later calls, so only the dataset is rebuilt each
                ' time.
                If _DataSociete_Cli Is Nothing Then _DataSociete_Cli = New ReflexClient.DataLayer.claDataSociete(0, 1)
                If Not (_DataSociete_Cli.Fill_Detail_Societe(_dsSociete_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataSociete_Cli.ErrorMsg
                    Return False
                Else
                    ' A fill that succeeds but finds no row is not an error: for example, a key
                    ' deleted on the client gives zero rows and the flag becomes False.
                    _Flag_Enr_Cli_Trouve = (Not _dsSociete_Cli.crmd_societe.Rows.Count = 0)
                End If
                _dsSociete_Srv = New dsSociete0
                If _DataSociete_Srv Is Nothing Then _DataSociete_Srv = New ReflexClient.DataLayer.claDataSociete(0, 2)
                ' The server side is loaded even when the client row is missing, so both flags
                ' reflect real presence. If this fill fails, the client flag already holds the new
                ' value while the server flag keeps the previous call's value.
                If Not (_DataSociete_Srv.Fill_Detail_Societe(_dsSociete_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataSociete_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsSociete_Srv.crmd_societe.Rows.Count = 0)
                End If

                ' Runs whether or not a client row was found, and only on the client table; the
                ' server dataset is left as filled.
                _dsSociete_Cli.crmd_societe.IdentifyColumns()
                'AUTOCORRECTION DETAIL SOCIETE
                If _Flag_BaseCliente_ERP Then
                    If Not (_Flag_Enr_Cli_Trouve) Then
                        'Si l'enreg n'existe pas dans la base client
                        'On n'a rien a corriger
                    Else
                        ' A correction failure shows a critical message and returns False without
                        ' setting _MessageErreur_Session.
                        If Not (AutoCorrectionERP_Detail_Societe(_dsSociete_Cli)) Then
                            f_AffMsg("Internal error in : AutoCorrectionERP_Detail_Societe", MsgBoxStyle.Critical, "")
                            Return False
                        End If
                    End If
                End If
            Case eSchemaTable.crmd_contact  'Contact
                _dsContact_Cli = New dsContact0
                If _DataContact_Cli Is Nothing Then _DataContact_Cli = New ReflexClient.DataLayer.claDataContact(0, 1)
                If Not (_DataContact_Cli.Fill_Detail_Contact(_dsContact_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataContact_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsContact_Cli.crmd_contact.Rows.Count = 0)
                End If
                _dsContact_Srv = New dsContact0
                If _DataContact_Srv Is Nothing Then _DataContact_Srv = New ReflexClient.DataLayer.claDataContact(0, 2)
                If Not (_DataContact_Srv.Fill_Detail_Contact(_dsContact_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataContact_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsContact_Srv.crmd_contact.Rows.Count = 0)
                End If

                _dsContact_Cli.crmd_contact.IdentifyColumns()
                'AUTOCORRECTION DETAIL CONTACT
                If _Flag_BaseCliente_ERP Then
                    If Not (_Flag_Enr_Cli_Trouve) Then
                        'Si l'enreg n'existe pas dans la base client
                        'On n'a rien a corriger (le contact se créé avec son id id_contact_ext)
                    Else
                        If Not (AutoCorrectionERP_Detail_Contact(_dsContact_Cli)) Then
                            f_AffMsg("Internal error in : AutoCorrectionERP_Detail_Contact", MsgBoxStyle.Critical, "")
                            Return False
                        End If
                    End If
                End If
            Case eSchemaTable.crmd_etablissement  'Etablissement
                _dsEtablis_Cli = New dsEtablissement0
                If _DataEtablis_Cli Is Nothing Then _DataEtablis_Cli = New ReflexClient.DataLayer.claDataEtablis(0, 1)
                If Not (_DataEtablis_Cli.Fill_Detail_Etablis(_dsEtablis_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataEtablis_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsEtablis_Cli.crmd_etablissement.Rows.Count = 0)
                End If
                _dsEtablis_Srv = New dsEtablissement0
                If _DataEtablis_Srv Is Nothing Then _DataEtablis_Srv = New ReflexClient.DataLayer.claDataEtablis(0, 2)
                If Not (_DataEtablis_Srv.Fill_Detail_Etablis(_dsEtablis_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataEtablis_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsEtablis_Srv.crmd_etablissement.Rows.Count = 0)
                End If

                _dsEtablis_Cli.crmd_etablissement.IdentifyColumns()
                'AUTOCORRECTION DETAIL ETABLISSEMENT
                If _Flag_BaseCliente_ERP Then
                    If Not (_Flag_Enr_Cli_Trouve) Then
                        'Si l'enreg n'existe pas dans la base client
                        'On n'a rien a corriger (L'etablissement se créé avec son id_societe=id_societe_ext)
                    Else
                        If Not (AutoCorrectionERP_Detail_Etablissement(_dsEtablis_Cli)) Then
                            f_AffMsg("Internal error in : AutoCorrectionERP_Detail_Etablissement", MsgBoxStyle.Critical, "")
                            Return False
                        End If
                    End If
                End If
            ' Same load pattern as societe, with no ERP autocorrection step.
            Case eSchemaTable.crmd_groupe  'Groupe
                _dsGroupe_Cli = New dsGroupe0
                If _DataGroupe_Cli Is Nothing Then _DataGroupe_Cli = New ReflexClient.DataLayer.claDataGroupe(0, 1)
                If Not (_DataGroupe_Cli.Fill_Detail_groupe(_dsGroupe_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataGroupe_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsGroupe_Cli.crmd_groupe.Rows.Count = 0)
                End If
                _dsGroupe_Srv = New dsGroupe0
                If _DataGroupe_Srv Is Nothing Then _DataGroupe_Srv = New ReflexClient.DataLayer.claDataGroupe(0, 2)
                If Not (_DataGroupe_Srv.Fill_Detail_groupe(_dsGroupe_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataGroupe_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsGroupe_Srv.crmd_groupe.Rows.Count = 0)
                End If

                _dsGroupe_Cli.crmd_groupe.IdentifyColumns()

            Case eSchemaTable.crmd_filiale  'Filiale
                _dsFiliale_Cli = New dsFiliale0
                If _DataFiliale_Cli Is Nothing Then _DataFiliale_Cli = New ReflexClient.DataLayer.claDataFiliale(0, 1)
                If Not (_DataFiliale_Cli.Fill_Detail_Filiale(_dsFiliale_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataFiliale_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsFiliale_Cli.crmd_filiale.Rows.Count = 0)
                End If
                _dsFiliale_Srv = New dsFiliale0
                If _DataFiliale_Srv Is Nothing Then _DataFiliale_Srv = New ReflexClient.DataLayer.claDataFiliale(0, 2)
                If Not (_DataFiliale_Srv.Fill_Detail_Filiale(_dsFiliale_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataFiliale_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsFiliale_Srv.crmd_filiale.Rows.Count = 0)
                End If

                _dsFiliale_Cli.crmd_filiale.IdentifyColumns()

            Case eSchemaTable.crmd_projet 'Projet
                _dsProjet_Cli = New dsProjet0
                If _DataProjet_Cli Is Nothing Then _DataProjet_Cli = New ReflexClient.DataLayer.claDataProjet(0, 1)
                If Not (_DataProjet_Cli.Fill_Detail_projet(_dsProjet_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataProjet_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsProjet_Cli.crmd_projet.Rows.Count = 0)
                End If
                _dsProjet_Srv = New dsProjet0
                If _DataProjet_Srv Is Nothing Then _DataProjet_Srv = New ReflexClient.DataLayer.claDataProjet(0, 2)
                If Not (_DataProjet_Srv.Fill_Detail_projet(_dsProjet_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataProjet_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsProjet_Srv.crmd_projet.Rows.Count = 0)
                End If

                _dsProjet_Cli.crmd_projet.IdentifyColumns()

            ' The key is looked up in crmd_opport_info, the table behind the opportunity case.
            Case eSchemaTable.crmd_opport_info  'Opportunité
                _dsOpport_Cli = New dsOpport0
                If _DataOpport_Cli Is Nothing Then _DataOpport_Cli = New ReflexClient.DataLayer.claDataOpport(0, 1)
                If Not (_DataOpport_Cli.Fill_Detail_opport(_dsOpport_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpport_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsOpport_Cli.crmd_opport_info.Rows.Count = 0)
                End If
                _dsOpport_Srv = New dsOpport0
                If _DataOpport_Srv Is Nothing Then _DataOpport_Srv = New ReflexClient.DataLayer.claDataOpport(0, 2)
                If Not (_DataOpport_Srv.Fill_Detail_opport(_dsOpport_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpport_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsOpport_Srv.crmd_opport_info.Rows.Count = 0)
                End If

                _dsOpport_Cli.crmd_opport_info.IdentifyColumns()

            Case eSchemaTable.crmd_opport_etape  'OpportEtape
                _dsOpportEtape_Cli = New dsOpportEtape0
                If _DataOpportEtape_Cli Is Nothing Then _DataOpportEtape_Cli = New ReflexClient.DataLayer.claDataOpportEtape(0, 1)
                If Not (_DataOpportEtape_Cli.Fill_Detail_opport_etape(_dsOpportEtape_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportEtape_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsOpportEtape_Cli.crmd_opport_etape.Rows.Count = 0)
                End If
                _dsOpportEtape_Srv = New dsOpportEtape0
                If _DataOpportEtape_Srv Is Nothing Then _DataOpportEtape_Srv = New ReflexClient.DataLayer.claDataOpportEtape(0, 2)
                If Not (_DataOpportEtape_Srv.Fill_Detail_opport_etape(_dsOpportEtape_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportEtape_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsOpportEtape_Srv.crmd_opport_etape.Rows.Count = 0)
                End If

                _dsOpportEtape_Cli.crmd_opport_etape.IdentifyColumns()

            Case eSchemaTable.crmd_opport_prod  'OpportProd
                _dsOpportProd_Cli = New dsOpportProd0
                If _DataOpportProd_Cli Is Nothing Then _DataOpportProd_Cli = New ReflexClient.DataLayer.claDataOpportProd(0, 1)
                If Not (_DataOpportProd_Cli.Fill_Detail_opport_prod(_dsOpportProd_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportProd_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsOpportProd_Cli.crmd_opport_prod.Rows.Count = 0)
                End If
                _dsOpportProd_Srv = New dsOpportProd0
                If _DataOpportProd_Srv Is Nothing Then _DataOpportProd_Srv = New ReflexClient.DataLayer.claDataOpportProd(0, 2)
                If Not (_DataOpportProd_Srv.Fill_Detail_opport_prod(_dsOpportProd_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportProd_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsOpportProd_Srv.crmd_opport_prod.Rows.Count = 0)
                End If

                _dsOpportProd_Cli.crmd_opport_prod.IdentifyColumns()

            Case eSchemaTable.crmd_opport_part  'OpportPart
                _dsOpportPart_Cli = New dsOpportPart0
                If _DataOpportPart_Cli Is Nothing Then _DataOpportPart_Cli = New ReflexClient.DataLayer.claDataOpportPart(0, 1)
                If Not (_DataOpportPart_Cli.Fill_Detail_Opport_Part(_dsOpportPart_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportPart_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsOpportPart_Cli.crmd_opport_part.Rows.Count = 0)
                End If
                _dsOpportPart_Srv = New dsOpportPart0
                If _DataOpportPart_Srv Is Nothing Then _DataOpportPart_Srv = New ReflexClient.DataLayer.claDataOpportPart(0, 2)
                If Not (_DataOpportPart_Srv.Fill_Detail_Opport_Part(_dsOpportPart_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportPart_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsOpportPart_Srv.crmd_opport_part.Rows.Count = 0)
                End If

                _dsOpportPart_Cli.crmd_opport_part.IdentifyColumns()

            Case eSchemaTable.crmd_opport_conc 'OpportConc
                _dsOpportConc_Cli = New dsOpportConc0
                If _DataOpportConc_Cli Is Nothing Then _DataOpportConc_Cli = New ReflexClient.DataLayer.claDataOpportConc(0, 1)
                If Not (_DataOpportConc_Cli.Fill_Detail_Opport_Conc(_dsOpportConc_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportConc_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsOpportConc_Cli.crmd_opport_conc.Rows.Count = 0)
                End If
                _dsOpportConc_Srv = New dsOpportConc0
                If _DataOpportConc_Srv Is Nothing Then _DataOpportConc_Srv = New ReflexClient.DataLayer.claDataOpportConc(0, 2)
                If Not (_DataOpportConc_Srv.Fill_Detail_Opport_Conc(_dsOpportConc_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataOpportConc_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsOpportConc_Srv.crmd_opport_conc.Rows.Count = 0)
                End If

                _dsOpportConc_Cli.crmd_opport_conc.IdentifyColumns()

            Case eSchemaTable.crmd_action  'Action
                _dsAction_Cli = New dsAction0
                ' The action data objects take an extra context argument, passed as
                ' eSchemaContexteAction.aucun for both sides.
                If _DataAction_Cli Is Nothing Then _DataAction_Cli = New ReflexClient.DataLayer.claDataAction(0, eSchemaContexteAction.aucun, 1)
                If Not (_DataAction_Cli.Fill_Detail_Action(_dsAction_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataAction_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsAction_Cli.crmd_action.Rows.Count = 0)
                End If
                _dsAction_Srv = New dsAction0
                If _DataAction_Srv Is Nothing Then _DataAction_Srv = New ReflexClient.DataLayer.claDataAction(0, eSchemaContexteAction.aucun, 2)
                If Not (_DataAction_Srv.Fill_Detail_Action(_dsAction_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataAction_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsAction_Srv.crmd_action.Rows.Count = 0)
                End If

                _dsAction_Cli.crmd_action.IdentifyColumns()

            Case eSchemaTable.crmd_memo  'Memo
                _dsMemo_Cli = New dsMemo0
                ' Memo and meta data objects take two leading zeros instead of one before the
                ' client/server argument.
                If _DataMemo_Cli Is Nothing Then _DataMemo_Cli = New ReflexClient.DataLayer.claDataMemo(0, 0, 1)
                If Not (_DataMemo_Cli.Fill_Detail_Memo(_dsMemo_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataMemo_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsMemo_Cli.crmd_memo.Rows.Count = 0)
                End If
                _dsMemo_Srv = New dsMemo0
                If _DataMemo_Srv Is Nothing Then _DataMemo_Srv = New ReflexClient.DataLayer.claDataMemo(0, 0, 2)
                If Not (_DataMemo_Srv.Fill_Detail_Memo(_dsMemo_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataMemo_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsMemo_Srv.crmd_memo.Rows.Count = 0)
                End If

                _dsMemo_Cli.crmd_memo.IdentifyColumns()

            Case eSchemaTable.crmd_meta_data  'MetaData
                _dsMetaData_Cli = New dsMetaData0
                If _DataMetaData_Cli Is Nothing Then _DataMetaData_Cli = New ReflexClient.DataLayer.claDataMeta(0, 0, 1)
                ' Meta data is fetched by its id through Fill_Detail_Meta_Data_ById, matching the
                ' key passed in.
                If Not (_DataMetaData_Cli.Fill_Detail_Meta_Data_ById(_dsMetaData_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataMetaData_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsMetaData_Cli.crmd_meta_data.Rows.Count = 0)
                End If
                _dsMetaData_Srv = New dsMetaData0
                If _DataMetaData_Srv Is Nothing Then _DataMetaData_Srv = New ReflexClient.DataLayer.claDataMeta(0, 0, 2)
                If Not (_DataMetaData_Srv.Fill_Detail_Meta_Data_ById(_dsMetaData_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataMetaData_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsMetaData_Srv.crmd_meta_data.Rows.Count = 0)
                End If

                _dsMetaData_Cli.crmd_meta_data.IdentifyColumns()
            Case eSchemaTable.crmd_doc_header 'Doc

                'les tables crmd_docXXX sont ajoutees dans _dstmpReparation
                'avant la lecture de la vue v_repar_modif dans claAppSynchroReparation2.VSOD_GetTachesAtraiter.
                'Car elles referencent directement des id_cle_table (cf idcletble_rattach_doc2)

                _dsDocHeader_Cli = New dsDocHeader0
                ' Only the document header is loaded here; body rows are not read by this method.
                If _DataDoc_Cli Is Nothing Then _DataDoc_Cli = New ReflexClient.DataLayer.claDataDoc(0, 0, 1)
                If Not (_DataDoc_Cli.Fill_Detail_Doc_Header(_dsDocHeader_Cli, p_id_cle)) Then
                    _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Cli_Trouve = (Not _dsDocHeader_Cli.crmd_doc_header.Rows.Count = 0)
                End If
                _dsDocHeader_Srv = New dsDocHeader0
                If _DataDoc_Srv Is Nothing Then _DataDoc_Srv = New ReflexClient.DataLayer.claDataDoc(0, 0, 2)
                If Not (_DataDoc_Srv.Fill_Detail_Doc_Header(_dsDocHeader_Srv, p_id_cle)) Then
                    _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
                    Return False
                Else
                    _Flag_Enr_Srv_Trouve = (Not _dsDocHeader_Srv.crmd_doc_header.Rows.Count = 0)
                End If

                _dsDocHeader_Cli.crmd_doc_header.IdentifyColumns()
            ' Any table id not listed above, for example a reference table, ends here. It shows
            ' the id in a critical message and returns False before any dataset is touched.
            Case Else
                f_AffMsg("Internal error : Chargement_Datasets_Client_et_Serveur." & _
                         "Unknown id_table : " & p_id_table, MsgBoxStyle.Critical, _
                         "Error")
                Return False
        End Select
        ' Success means both loads ran, not that the record exists on either side.
        Return True
    End Function

End Class
