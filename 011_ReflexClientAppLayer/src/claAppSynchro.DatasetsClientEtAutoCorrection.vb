' Keeps a client copy and a server copy of one record for each CRM table, and reconciles or
' corrects them. Callers pass a table id from eSchemaTable, and each dispatcher picks the matching
' pair of fields. Removals and deletions go to the client data-layer objects. Column
' reconciliation goes through Difference_entre_deux_colonnes, which copies one column's value from
' one side to the other. Copy_Dataset turns a single loaded row into a pending insert. The two
' AutoCorrectionERP functions normalise a company or establishment row before use. The dataset
' fields must already hold one row on each side before a column is reconciled, and failures report
' through _MessageErreur_Session or a message box.
Option Strict Off
Option Explicit On

Imports CalreVo.Kernel
Imports ReflexClient.StorageArea

Partial Public Class claAppSynchro

    ''' <summary>
    ''' Each entity uses the same four fields: a client dataset and a server dataset holding the
    ''' record under comparison, plus a client and a server data-layer object for that table. The
    ''' dispatchers below select these fields by the eSchemaTable id.
    ''' </summary>
    Private _dsSociete_Cli As dsSociete0
    Private _dsSociete_Srv As dsSociete0
    Private _DataSociete_Cli As DataLayer.claDataSociete
    Private _DataSociete_Srv As DataLayer.claDataSociete

    Private _dsContact_Cli As dsContact0
    Private _dsContact_Srv As dsContact0
    Private _DataContact_Cli As DataLayer.claDataContact
    Private _DataContact_Srv As DataLayer.claDataContact

    Private _dsEtablis_Cli As StorageArea.dsEtablissement0
    Private _dsEtablis_Srv As StorageArea.dsEtablissement0
    Private _DataEtablis_Cli As DataLayer.claDataEtablis
    Private _DataEtablis_Srv As DataLayer.claDataEtablis

    Private _dsGroupe_Cli As StorageArea.dsGroupe0
    Private _dsGroupe_Srv As StorageArea.dsGroupe0
    Private _DataGroupe_Cli As DataLayer.claDataGroupe
    Private _DataGroupe_Srv As DataLayer.claDataGroupe

    Private _dsFiliale_Cli As StorageArea.dsFiliale0
    Private _dsFiliale_Srv As StorageArea.dsFiliale0
    Private _DataFiliale_Cli As DataLayer.claDataFiliale
    Private _DataFiliale_Srv As DataLayer.claDataFiliale

    Private _dsOpport_Cli As StorageArea.dsOpport0
    Private _dsOpport_Srv As StorageArea.dsOpport0
    Private _DataOpport_Cli As DataLayer.claDataOpport
    Private _DataOpport_Srv As DataLayer.claDataOpport

    Private _dsOpportEtape_Cli As StorageArea.dsOpportEtape0
    Private _dsOpportEtape_Srv As StorageArea.dsOpportEtape0
    Private _DataOpportEtape_Cli As DataLayer.claDataOpportEtape
    Private _DataOpportEtape_Srv As DataLayer.claDataOpportEtape

    Private _dsOpportProd_Cli As ReflexClient.StorageArea.dsOpportProd0
    Private _dsOpportProd_Srv As ReflexClient.StorageArea.dsOpportProd0
    Private _DataOpportProd_Cli As DataLayer.claDataOpportProd
    Private _DataOpportProd_Srv As DataLayer.claDataOpportProd

    Private _dsOpportPart_Cli As ReflexClient.StorageArea.dsOpportPart0
    Private _dsOpportPart_Srv As ReflexClient.StorageArea.dsOpportPart0
    Private _DataOpportPart_Cli As DataLayer.claDataOpportPart
    Private _DataOpportPart_Srv As DataLayer.claDataOpportPart

    Private _dsOpportConc_Cli As ReflexClient.StorageArea.dsOpportConc0
    Private _dsOpportConc_Srv As ReflexClient.StorageArea.dsOpportConc0
    Private _DataOpportConc_Cli As DataLayer.claDataOpportConc
    Private _DataOpportConc_Srv As DataLayer.claDataOpportConc

    ''' <summary>
    ''' At class level Dim declares the field as Private, so the action and memo fields have the
    ''' same access as the other groups.
    ''' </summary>
    Dim _dsAction_Cli As dsAction0
    Dim _dsAction_Srv As dsAction0
    Dim _DataAction_Cli As DataLayer.claDataAction
    Dim _DataAction_Srv As DataLayer.claDataAction

    Dim _dsMemo_Cli As StorageArea.dsMemo0
    Dim _dsMemo_Srv As StorageArea.dsMemo0
    Dim _DataMemo_Cli As DataLayer.claDataMemo
    Dim _DataMemo_Srv As DataLayer.claDataMemo

    Private _dsMetaData_Cli As StorageArea.dsMetaData0
    Private _dsMetaData_Srv As StorageArea.dsMetaData0
    Private _DataMetaData_Cli As DataLayer.claDataMeta
    Private _DataMetaData_Srv As DataLayer.claDataMeta

    ''' <summary>
    ''' Document headers have only a client and a server dataset here. Their client removal goes
    ''' through _DataDoc_Cli instead of a field from this group.
    ''' </summary>
    Private _dsDocHeader_Cli As StorageArea.dsDocHeader0
    Private _dsDocHeader_Srv As StorageArea.dsDocHeader0

    Private _dsProjet_Cli As StorageArea.dsProjet0
    Private _dsProjet_Srv As StorageArea.dsProjet0
    Private _DataProjet_Cli As DataLayer.claDataProjet
    Private _DataProjet_Srv As DataLayer.claDataProjet

    ''' <summary>
    ''' Removes the record with key p_id_cle from the client side, using the client data-layer
    ''' object chosen by p_id_table. It returns that object's result. On False, the object's
    ''' ErrorMsg is copied into _MessageErreur_Session so the caller can report it. An unrecognised
    ''' table id shows a critical message and returns False without touching any data.
    ''' </summary>
    Private Function Remove_dataset_client(ByVal p_id_table As Byte, ByVal p_id_cle As Integer) As Boolean

        Select Case p_id_table
            '
            '--------------   SOCIETE  --------------
            '
            Case eSchemaTable.crmd_societe
                ' Every branch follows the same pattern: assign the function result from the
                ' data-layer call, then capture ErrorMsg only when that call failed. On success,
                ' _MessageErreur_Session keeps whatever value it had before.
                Remove_dataset_client = _DataSociete_Cli.Remove_Societe(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataSociete_Cli.ErrorMsg
                End If

                '
                '--------------   CONTACT  --------------
                '
            Case eSchemaTable.crmd_contact
                Remove_dataset_client = _DataContact_Cli.Remove_Contact(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataContact_Cli.ErrorMsg
                End If

                '
                '--------------   ETABLIS  --------------
                '
            Case eSchemaTable.crmd_etablissement
                Remove_dataset_client = _DataEtablis_Cli.Remove_Etablis(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataEtablis_Cli.ErrorMsg
                End If

                '
                '--------------   GROUPE  --------------
                '
            Case eSchemaTable.crmd_groupe
                Remove_dataset_client = _DataGroupe_Cli.Remove_groupe(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataGroupe_Cli.ErrorMsg
                End If

                '
                '--------------  Filiale --------------
                '
            Case eSchemaTable.crmd_filiale
                Remove_dataset_client = _DataFiliale_Cli.Remove_Filiale(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataFiliale_Cli.ErrorMsg
                End If

                '
                '--------------  Projet  --------------
                '
            Case eSchemaTable.crmd_projet
                Remove_dataset_client = _DataProjet_Cli.Remove_Projet(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataProjet_Cli.ErrorMsg
                End If

                '
                '--------------  Opportunite --------------
                '
            Case eSchemaTable.crmd_opport_info
                Remove_dataset_client = _DataOpport_Cli.Remove_opport(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataOpport_Cli.ErrorMsg
                End If

            Case eSchemaTable.crmd_opport_etape
                Remove_dataset_client = _DataOpportEtape_Cli.Remove_opport_etape(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataOpportEtape_Cli.ErrorMsg
                End If

            Case eSchemaTable.crmd_opport_prod
                Remove_dataset_client = _DataOpportProd_Cli.Remove_opport_prod(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataOpportProd_Cli.ErrorMsg
                End If

            Case eSchemaTable.crmd_opport_part
                Remove_dataset_client = _DataOpportPart_Cli.Remove_Opport_Part(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataOpportPart_Cli.ErrorMsg
                End If

            Case eSchemaTable.crmd_opport_conc
                Remove_dataset_client = _DataOpportConc_Cli.Remove_Opport_Conc(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataOpportConc_Cli.ErrorMsg
                End If

                '
                '--------------  Action --------------
                '
            Case eSchemaTable.crmd_action
                Remove_dataset_client = _DataAction_Cli.Remove_Action(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataAction_Cli.ErrorMsg
                End If

                '
                '--------------  Memo --------------
                '
            Case eSchemaTable.crmd_memo
                Remove_dataset_client = _DataMemo_Cli.Remove_Memo(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataMemo_Cli.ErrorMsg
                End If

                '
                '--------------  META DATAS --------------
                '
            Case eSchemaTable.crmd_meta_data
                Remove_dataset_client = _DataMetaData_Cli.Remove_Meta_Data_ById(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataMetaData_Cli.ErrorMsg
                End If

                '
                '--------------  doc  --------------
                '
            Case eSchemaTable.crmd_doc_header
                ' Document headers follow the same error-capture pattern as the other branches,
                ' but through _DataDoc_Cli.
                Remove_dataset_client = _DataDoc_Cli.Remove_Doc_Header(p_id_cle)
                If Remove_dataset_client = False Then
                    _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
                End If

            ' Only the table ids listed above reach a data layer. Any other id, including a valid
            ' one with no case here, ends in this message and a False result.
            Case Else
                f_AffMsg("Internal error : Unknown id_table", MsgBoxStyle.Critical, "Error")
                Return False
        End Select

    End Function


    ''' <summary>
    ''' Handles only two table ids, opportunity steps and metadata, by calling their client
    ''' Delete...ById methods. On failure it copies the object's ErrorMsg into
    ''' _MessageErreur_Session. Every other table id, even one that Remove_dataset_client accepts,
    ''' falls to the Case Else error.
    ''' </summary>
    Private Function Delete_dataset_client(ByVal p_id_table As Byte, ByVal p_id_cle As Integer) As Boolean
        Select Case p_id_table

            Case eSchemaTable.crmd_opport_etape
                Delete_dataset_client = _DataOpportEtape_Cli.Delete_Opport_Etape_ById(p_id_cle)
                If Delete_dataset_client = False Then
                    _MessageErreur_Session = _DataOpportEtape_Cli.ErrorMsg
                End If

            Case eSchemaTable.crmd_meta_data
                Delete_dataset_client = _DataMetaData_Cli.Delete_Meta_Data_ById(p_id_cle)
                If Delete_dataset_client = False Then
                    _MessageErreur_Session = _DataMetaData_Cli.ErrorMsg
                End If


            ' Any table without a Delete branch shows this message and returns False.
            Case Else
                f_AffMsg("Internal error : Delete_dataset_client, unknown id_table", MsgBoxStyle.Critical, "Error")
                Return False

        End Select

    End Function


    ''' <summary>
    ''' Reconciles one column of one table's record between the client and server datasets. The
    ''' direction comes from p_modifie_srv: True writes the client value into the server row, False
    ''' writes the server value into the client row. The result is Difference_entre_deux_colonnes'
    ''' result, or False for an unknown table. p_id_colonne is an Integer, but the callee takes a
    ''' Byte, so with Option Strict Off a value above 255 raises an overflow at the call.
    ''' </summary>
    Private Function Actualise_dataset_client_ou_serveur(ByVal p_id_table As Byte, ByVal p_id_cle As Integer, ByVal p_id_colonne As Integer, ByVal p_modifie_srv As Boolean) As Boolean

        Select Case p_id_table

            '
            '--------------   SOCIETE  --------------
            '
            Case eSchemaTable.crmd_societe
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsSociete_Cli, _dsSociete_Srv, p_id_colonne, p_modifie_srv)


                '
                '--------------   CONTACT  --------------
                '
            Case eSchemaTable.crmd_contact
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsContact_Cli, _dsContact_Srv, p_id_colonne, p_modifie_srv)


                '
                '--------------   ETABLIS  --------------
                '
            Case eSchemaTable.crmd_etablissement
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsEtablis_Cli, _dsEtablis_Srv, p_id_colonne, p_modifie_srv)
                '
                '--------------   GROUPE  --------------
                '
            Case eSchemaTable.crmd_groupe
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsGroupe_Cli, _dsGroupe_Srv, p_id_colonne, p_modifie_srv)
                '
                '--------------   FILIALE  --------------
                '
            Case eSchemaTable.crmd_filiale
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsFiliale_Cli, _dsFiliale_Srv, p_id_colonne, p_modifie_srv)

                '
                '--------------   PROJET  --------------
                '
            Case eSchemaTable.crmd_projet
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsProjet_Cli, _dsProjet_Srv, p_id_colonne, p_modifie_srv)

                '
                '--------------   OPPORTUNITE  --------------
                '
            Case eSchemaTable.crmd_opport_info
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsOpport_Cli, _dsOpport_Srv, p_id_colonne, p_modifie_srv)

            Case eSchemaTable.crmd_opport_etape
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsOpportEtape_Cli, _dsOpportEtape_Srv, p_id_colonne, p_modifie_srv)
            Case eSchemaTable.crmd_opport_prod
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsOpportProd_Cli, _dsOpportProd_Srv, p_id_colonne, p_modifie_srv)
            Case eSchemaTable.crmd_opport_part
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsOpportPart_Cli, _dsOpportPart_Srv, p_id_colonne, p_modifie_srv)
            Case eSchemaTable.crmd_opport_conc
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsOpportConc_Cli, _dsOpportConc_Srv, p_id_colonne, p_modifie_srv)
                '
                '--------------   ACTION  --------------
                '
            Case eSchemaTable.crmd_action
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsAction_Cli, _dsAction_Srv, p_id_colonne, p_modifie_srv)
                '
                '--------------   MEMO  --------------
                '
            Case eSchemaTable.crmd_memo
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsMemo_Cli, _dsMemo_Srv, p_id_colonne, p_modifie_srv)

                '
                '--------------  META DATAS
                '
            Case eSchemaTable.crmd_meta_data
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsMetaData_Cli, _dsMetaData_Srv, p_id_colonne, p_modifie_srv)
                '
                '--------------  STOCKAGE DOC
                '
            Case eSchemaTable.crmd_doc_header
                ' For document headers, column id 200 also raises one of two flags, chosen by the
                ' direction. The flag is set before the comparison and whether or not the values
                ' differ. For example, id 200 with p_modifie_srv True sets
                ' _DocHeader_AnnuServeurDetectee.
                If p_id_colonne = 200 Then
                    If p_modifie_srv Then
                        _DocHeader_AnnuServeurDetectee = True
                    Else
                        _DocHeader_AnnuClientDetectee = True
                    End If
                End If
                ' Column 200 and every other document-header column are then reconciled as for any
                ' other table.
                Actualise_dataset_client_ou_serveur = Difference_entre_deux_colonnes(_dsDocHeader_Cli, _dsDocHeader_Srv, p_id_colonne, p_modifie_srv)

            ' An unknown table id is shown in the message and gives False, so the caller can stop
            ' processing that change.
            Case Else
                f_AffMsg("Internal error : Unknown id_table : " & p_id_table, MsgBoxStyle.Critical, "Error")
                Return False

        End Select

    End Function


    ''' <summary>
    ''' Finds the column whose ExtendedProperties "id_column" equals p_id_colonne, compares its
    ''' values in the first row of each dataset's first table, and overwrites the receiving side if
    ''' they differ. It returns True whenever the checks pass, whether or not anything was written.
    ''' It returns False, after a message box, for a missing dataset, missing table, empty table or
    ''' unknown column id.
    ''' </summary>
    Private Function Difference_entre_deux_colonnes(ByVal p_ds_cli As DataSet, ByVal p_ds_srv As DataSet, ByVal p_id_colonne As Byte, ByVal p_modifie_srv As Boolean) As Boolean
        ' Compare une colonne dans le dataset client et dataset serveur
        ' met à jour le dataset recevant (cli per defaut ou srv si p_modifie_srv=true) en fonction de l'autre 

        Dim _coli As DataColumn = New DataColumn
        Dim _coli_trouvee As Boolean
        Dim _Modif As Boolean
        Dim _rowcli As DataRow
        Dim _rowsrv As DataRow
        Dim _row_table1 As DataTable
        Dim _row_table2 As DataTable
        Dim _val_cli = Nothing
        Dim _val_srv = Nothing

        '*******CONTROLES PREALABLE 
        If p_ds_cli Is Nothing Or p_ds_srv Is Nothing Then
            f_AffMsg("Internal Error : empty dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        'contrôle existence table
        If (p_ds_cli.Tables.Count = 0 Or p_ds_srv.Tables.Count = 0) Then
            f_AffMsg("Internal Error : unable to find a table in dataset client or server", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        ' Only the first table of each dataset is looked at. Extra tables are ignored.
        _row_table1 = p_ds_cli.Tables(0)
        _row_table2 = p_ds_srv.Tables(0)
        'contrôle existence d'une ligne  dans chaque table 
        If (_row_table1.Rows.Count = 0) Then
            f_AffMsg("Internal Error : unable to find a row in dataset client ", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If (_row_table2.Rows.Count = 0) Then
            f_AffMsg("Internal Error : unable to find a row in dataset server", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        ' The comparison is limited to row 0 on each side, so both datasets are expected to hold
        ' the single record being reconciled.
        _rowcli = _row_table1.Rows(0)
        _rowsrv = _row_table2.Rows(0)

        '***** recherche colonne dans les 2 jeux d'enregistrements et si existante transfert des datas **********

        _coli_trouvee = False  'à vrai si la colonne est trouvée

        ' The column is looked up in the client table only, and its ColumnName is then used on the
        ' server row. The server table therefore needs a column of the same name. After Exit For,
        ' _coli still refers to the matched column, and the write-back and type tests below rely
        ' on that.
        For Each _coli In _row_table1.Columns
            If _coli.ExtendedProperties.Item("id_column") = p_id_colonne Then
                _val_cli = _rowcli.Item(_coli.ColumnName)
                _val_srv = _rowsrv.Item(_coli.ColumnName)
                _coli_trouvee = True
                Exit For
            End If
        Next

        ' Without this guard, the code below would read _coli as the last column in the loop and
        ' _val_cli as Nothing, and would compare the wrong data.
        If _coli_trouvee = False Then
            f_AffMsg("Internal Error : unable to find the column number ", MsgBoxStyle.Critical, "Error")
            Return False
        End If


        ' Null on one side only always counts as a change. Null on both sides counts as no change.
        ' Otherwise the values are compared as text.
        _Modif = False
        If IsDBNull(_val_cli) Then
            If Not (IsDBNull(_val_srv)) Then
                _Modif = True
            End If
        Else
            If IsDBNull(_val_srv) Then
                _Modif = True
            Else
                ' Because the comparison uses ToString, values of different types with the same
                ' text, such as the integer 5 and the string "5", are treated as equal. Two dates
                ' are equal when their string forms match.
                If _val_cli.ToString <> _val_srv.ToString Then 'MODIF
                    _Modif = True
                End If
            End If
        End If


        ' When a difference is found, only the receiving row changes. The sending row is left as
        ' it was.
        If _Modif Then
            If p_modifie_srv Then ' mis à jour du serveur
                ' After the server row is written, the new non-null client value is kept in a
                ' class-level history field chosen by column type. Text goes to
                ' _Histo_val_text_apres, Boolean and all integer widths go to
                ' _Histo_val_entiere_apres, and DateTime goes to _Histo_val_date_apres. A null
                ' client value leaves the history fields unchanged.
                _rowsrv.Item(_coli.ColumnName) = _val_cli
                If _coli.DataType Is System.Type.GetType("System.String") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_text_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.Boolean") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_entiere_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.Byte") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_entiere_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.Int16") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_entiere_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.Int32") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_entiere_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.Int64") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_entiere_apres = _val_cli
                ElseIf _coli.DataType Is System.Type.GetType("System.DateTime") Then
                    If Not (IsDBNull(_val_cli)) Then _Histo_val_date_apres = _val_cli
                Else
                    ' For any other column type, the server row has already been updated and the
                    ' flags below are still set. Only the history value is not recorded.
                    f_AffMsg("Internal error : Unknown datatype not managed", MsgBoxStyle.Critical, "")
                End If
            Else  ' mis à jour du client
                ' In the client direction, no history field is touched. The server value, DBNull
                ' included, simply replaces the client value.
                _rowcli.Item(_coli.ColumnName) = _val_srv
            End If

            ' Both flags are only ever set to True here and never cleared, so once a difference is
            ' seen they stay True across later calls in this class part.
            _Flag_Modification_Detectee = True
            _Flag_RowModif_Modification_Effectuee = True

        End If

        ' True means the comparison ran, not that a value changed. Callers read the flags above to
        ' learn whether a write happened.
        Return True
    End Function

    ''' <summary>
    ''' The source row keeps its values but is accepted before the import, so any pending changes on
    ''' it are committed as a side effect.
    ''' </summary>
    Private Function Copy_Dataset(ByVal p_ds_src As DataSet, ByVal p_ds_des As DataSet) As Boolean
        ' Recopy le contenu du dataset source dans le dataset destination
        ' ATTENTION il n'y a pas de controle de cohérence entre la source et la destination :
        ' la structure doit être identique
        ' le DS source doit être composé d'un dataset à une table et contenant un enregistrement
        ' le dataset destination doit être vide
        ' Après l'opération, la nouvelle ligne du DS destination est marquée à ajoutée (SetAdded)

        Dim _rowdes As DataRow
        Dim _rowsrc As DataRow
        Dim _tablesrc As DataTable
        Dim _tabledes As DataTable

        If (p_ds_src Is Nothing) Then
            f_AffMsg("[Copy_Dataset] Internal Error : empty source dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If (p_ds_des Is Nothing) Then
            f_AffMsg("[Copy_Dataset] Internal Error : empty destination dataset encountered", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        'contrôle existence table
        If p_ds_src.Tables.Count = 0 Then
            f_AffMsg("[Copy_Dataset] Internal Error : unable to find any table in source dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If p_ds_des.Tables.Count = 0 Then
            f_AffMsg("[Copy_Dataset] Internal Error : unable to find any table in destination dataset", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        _tablesrc = p_ds_src.Tables(0)
        _tabledes = p_ds_des.Tables(0)

        'contrôle existence d'un enregistrement  dans le dataset source vide a dest
        If _tablesrc.Rows.Count <> 1 Then
            f_AffMsg("[Copy_Dataset] Internal Error : Source Dataset is empty ", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        'contrôle vacuité dataset dest
        If _tabledes.Rows.Count <> 0 Then
            f_AffMsg("[Copy_Dataset] Internal Error : Destination dataset is not empty ", MsgBoxStyle.Critical, "Error")
            Return False
        End If


        _rowsrc = _tablesrc.Rows(0)
        ' ImportRow carries the row state across, and SetAdded works only on an Unchanged row.
        ' Accepting the source first makes the imported copy Unchanged, so SetAdded can mark it as
        ' a pending insert.
        _rowsrc.AcceptChanges()
        _tabledes.ImportRow(_rowsrc)
        _rowdes = _tabledes.Rows(0)
        ' As an Added row, the copy will be inserted, not updated, when the destination dataset is
        ' next saved through a data adapter.
        _rowdes.SetAdded()

        Return True

    End Function

    ''' <summary>
    ''' Normalises the first company row in place. It validates the id columns, clamps coded values,
    ''' replaces null text fields with empty strings, trims text, refreshes the soundex from the
    ''' company name, and aligns the country, department and region codes. It returns True when
    ''' there is no row or the row was corrected. It returns False when an id check or the French
    ''' postal-code lookup fails, and corrections already applied stay in the row.
    ''' </summary>
    Public Function AutoCorrectionERP_Detail_Societe(ByVal ds As dsSociete0) As Boolean
        ' Enlève les blancs en fin de chaine


        Dim _claModif As New claAppModif
        Dim _row As dsSociete0.crmd_societeRow
        Dim _Cla_Application_geo As claAppGeo
        Dim _soundex As New CalreVo.Kernel.claSoundex
        Dim _new_soundex As String

        'si aucune société (au premier lancement)
        If ds.crmd_societe.Rows.Count = 0 Then Return True

        ' Only row 0 is corrected. Any further rows in crmd_societe are left as they are.
        _row = ds.crmd_societe.Rows(0)

        ' on ne corrige pas sur les ID car ces colonnes doivent être renseigné correctement (int 32)
        If Not ControleID("id_societe", _row.id_societe, "id_societe", _row.id_societe) Then Return False
        If Not ControleID("id_env", _row.id_env, "id_societe", _row.id_societe) Then Return False

        ' Any non-zero annule becomes 1, and 0 and 1 are kept. For example, 5 becomes 1.
        If CInt(_row.annule) <> 0 Then If CInt(_row.annule) <> 1 Then _row.annule = 1

        ' id_type_relation is clamped into 1..6 by resetting any out-of-range value to 1. For
        ' example, 0 or 7 become 1, while 4 is kept.
        If _row.id_type_relation < 1 Then
            _row.id_type_relation = 1
        ElseIf _row.id_type_relation > 6 Then
            _row.id_type_relation = 1
        End If

        ' In each of these lines, a null field becomes an empty string and a non-null one is
        ' passed to TrimFinAlpha. Fields such as memo_groupe or code_departem_fr are only
        ' defaulted, not trimmed.
        If _row.Iscod_societe_erpNull Then _row.cod_societe_erp = "" Else TrimFinAlpha(_row.cod_societe_erp)
        TrimFinAlpha(_row.lib_societe)
        If _row.IssoundexNull Then _row.soundex = ""
        ' The soundex is recomputed from the trimmed lib_societe and cut to the soundex column's
        ' MaxLength. It is written only when it differs, so an up-to-date row gets no write. The
        ' earlier null-to-empty step makes the comparison work on a string.
        _new_soundex = _soundex.CalcSpellingSoundex(_row.lib_societe, _row.crmd_societeTable.soundexColumn.MaxLength)
        If _row.soundex <> _new_soundex Then _row.soundex = _new_soundex

        If _row.Isadresse_1Null Then _row.adresse_1 = "" Else TrimFinAlpha(_row.adresse_1)
        If _row.Isadresse_2Null Then _row.adresse_2 = "" Else TrimFinAlpha(_row.adresse_2)
        If _row.Isadresse_3Null Then _row.adresse_3 = "" Else TrimFinAlpha(_row.adresse_3)
        If _row.Iscode_postalNull Then _row.code_postal = "" Else TrimFinAlpha(_row.code_postal)
        If _row.Iscode_departem_frNull Then _row.code_departem_fr = ""
        If _row.Iscode_region_frNull Then _row.code_region_fr = ""
        If _row.IsvilleNull Then _row.ville = "" Else TrimFinAlpha(_row.ville)
        If _row.Isetat_provinceNull Then _row.etat_province = "" Else TrimFinAlpha(_row.etat_province)
        If _row.Isteleph_principNull Then _row.teleph_princip = "" Else TrimFinAlpha(_row.teleph_princip)
        If _row.Isteleph_secondNull Then _row.teleph_second = "" Else TrimFinAlpha(_row.teleph_second)

        If _row.IsfaxNull Then _row.fax = "" Else TrimFinAlpha(_row.fax)
        If _row.IsemailNull Then _row.email = "" Else TrimFinAlpha(_row.email)
        If _row.Issite_webNull Then _row.site_web = "" Else TrimFinAlpha(_row.site_web)
        If _row.Ismemo_groupeNull Then _row.memo_groupe = ""
        If _row.Ismem_origin_contactNull Then _row.mem_origin_contact = ""

        If _row.Ismem_sect_activiteNull Then _row.mem_sect_activite = ""
        If _row.Iscod_sirenNull Then _row.cod_siren = "" Else TrimFinAlpha(_row.cod_siren)
        If _row.Ismemo_financierNull Then _row.memo_financier = ""


        ' An empty country code defaults to "FR". A non-empty one is trimmed before the country
        ' checks below.
        If _row.cod_pays.Length = 0 Then
            _row.cod_pays = "FR"
        Else
            TrimFinAlpha(_row.cod_pays)
        End If

        ' The geo helper is built for the row's environment. For a French country, department and
        ' region are derived from the postal code and written only where they differ.
        _Cla_Application_geo = New claAppGeo(_row.id_env)
        If claAppGeo.EstUnPaysFrancais(_row.cod_pays) Then
            With _Cla_Application_geo
                ' A failed postal-code lookup ends the correction with False, and the changes made
                ' above stay in the row.
                If Not .Get_DepartementRegion(_row.code_postal) Then Return False
                If _row.code_departem_fr <> .Cod_departem_fr Then
                    _row.code_departem_fr = .Cod_departem_fr
                End If
                If _row.code_region_fr <> .Cod_region_fr Then
                    _row.code_region_fr = .Cod_region_fr
                End If
            End With
        Else
            ' For a non-French country, an unknown code is replaced by "0", and department and
            ' region are both forced to "0" whatever they held. For example, a known foreign code
            ' keeps its value but gets "0" and "0".
            If Not _Cla_Application_geo.Existe_Pays(_row.cod_pays) Then
                _row.cod_pays = "0"
            End If
            If _row.code_departem_fr <> "0" Then
                _row.code_departem_fr = "0"
            End If
            If _row.code_region_fr <> "0" Then
                _row.code_region_fr = "0"
            End If
        End If

        ' Reaching here means the row passed every check and now holds the normalised values.
        Return True
    End Function



    ''' <summary>
    ''' Does for the first establishment row what AutoCorrectionERP_Detail_Societe does for a
    ''' company. It checks the ids, clamps annule, replaces null text fields with empty strings,
    ''' trims text and aligns country, department and region. It has no soundex or relation-type
    ''' step, and it also validates the parent id_societe. It returns True for an empty table or a
    ''' corrected row, and False when an id check or the French postal-code lookup fails.
    ''' </summary>
    Public Function AutoCorrectionERP_Detail_Etablissement(ByVal ds As dsEtablissement0) As Boolean

        Dim _claModif As New claAppModif
        Dim _row As dsEtablissement0.crmd_etablissementRow
        Dim _Cla_Application_geo As claAppGeo

        'si aucun établissement (au premier lancement)
        If ds.crmd_etablissement.Rows.Count = 0 Then Return True

        ' Only row 0 is corrected. Any further establishment rows are left unchanged.
        _row = ds.crmd_etablissement.Rows(0)

        ' contrôle de cohérence
        If Not ControleID("id_etablissement", _row.id_etablissement, "id_etablissement", _row.id_etablissement) Then Return False
        If Not ControleID("id_env", _row.id_env, "id_etablissement", _row.id_etablissement) Then Return False
        ' The parent company id is validated as well, and the establishment id is passed as the
        ' key for each check.
        If Not ControleID("id_societe", _row.id_societe, "id_etablissement", _row.id_etablissement) Then Return False

        ' As for companies, any non-zero annule is set to 1. For example, 3 becomes 1.
        If CInt(_row.annule) <> 0 Then If CInt(_row.annule) <> 1 Then _row.annule = 1

        If _row.Iscod_etablis_erpNull Then _row.cod_etablis_erp = "" Else TrimFinAlpha(_row.cod_etablis_erp)
        TrimFinAlpha(_row.lib_etablis)
        If _row.Isadresse_1Null Then _row.adresse_1 = "" Else TrimFinAlpha(_row.adresse_1)
        If _row.Isadresse_2Null Then _row.adresse_2 = "" Else TrimFinAlpha(_row.adresse_2)
        If _row.Isadresse_3Null Then _row.adresse_3 = "" Else TrimFinAlpha(_row.adresse_3)
        If _row.Iscode_postalNull Then _row.code_postal = "" Else TrimFinAlpha(_row.code_postal)
        If _row.Iscode_departem_frNull Then _row.code_departem_fr = ""
        If _row.Iscode_region_frNull Then _row.code_region_fr = ""
        If _row.IsvilleNull Then _row.ville = "" Else TrimFinAlpha(_row.ville)
        If _row.Isetat_provinceNull Then _row.etat_province = "" Else TrimFinAlpha(_row.etat_province)
        If _row.Isteleph_principNull Then _row.teleph_princip = "" Else TrimFinAlpha(_row.teleph_princip)
        If _row.Isteleph_secondNull Then _row.teleph_second = "" Else TrimFinAlpha(_row.teleph_second)
        If _row.IsfaxNull Then _row.fax = "" Else TrimFinAlpha(_row.fax)
        If _row.IsemailNull Then _row.email = "" Else TrimFinAlpha(_row.email)
        ' cod_fin_siret follows the same rule as the other text fields: an empty string if null,
        ' otherwise trimmed.
        If _row.Iscod_fin_siretNull Then _row.cod_fin_siret = "" Else TrimFinAlpha(_row.cod_fin_siret)

        ' An empty country code becomes "FR". Otherwise it is trimmed before the French or foreign
        ' branch is chosen.
        If _row.cod_pays.Length = 0 Then
            _row.cod_pays = "FR"
        Else
            TrimFinAlpha(_row.cod_pays)
        End If

        ' A French country derives department and region from the postal code. Any other country
        ' forces both to "0", and an unknown country code also becomes "0".
        _Cla_Application_geo = New claAppGeo(_row.id_env)
        If claAppGeo.EstUnPaysFrancais(_row.cod_pays) Then
            With _Cla_Application_geo
                If Not .Get_DepartementRegion(_row.code_postal) Then Return False
                If _row.code_departem_fr <> .Cod_departem_fr Then
                    _row.code_departem_fr = .Cod_departem_fr
                End If
                If _row.code_region_fr <> .Cod_region_fr Then
                    _row.code_region_fr = .Cod_region_fr
                End If
            End With
        Else
            If Not _Cla_Application_geo.Existe_Pays(_row.cod_pays) Then
                _row.cod_pays = "0"
            End If
            If _row.code_departem_fr <> "0" Then
                _row.code_departem_fr = "0"
            End If
            If _row.code_region_fr <> "0" Then
                _row.code_region_fr = "0"
            End If
        End If

        ' True means every id check passed and the row now holds the corrected values.
        Return True

    End Function


End Class
