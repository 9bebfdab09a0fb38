' Handles the memos (notes) attached to records and the files attached to those memos. Memo rows
' are loaded, created, updated and removed through _DataMemo. Attachments are zipped, checked by
' MD5 and stored as a header row and a body row through _DataDoc. Every write brackets its steps
' in one g_DataLayer transaction and records each change through _AppModif. Header rows live in
' the base selected by UseBaseCRM and bodies in the one selected by UseBaseDoc, so every method
' that touches a body must switch back with UseBaseCRM afterwards, including on failure. Failures
' are reported by returning False, with a text in ErrorMsg when one is available.
Imports CalreVo.Doc
Imports CalreVo.Kernel

Public Class claAppMemo

#Region "Propriétés"
    ''' <summary>
    ''' Audit helper: every add, update and logical removal below calls it inside the open
    ''' transaction before the data write, and copies its ErrorMsg into _ErrorMsg when it fails.
    ''' </summary>
    Private _AppModif As claAppModif
    Private _DataMemo As DataLayer.claDataMemo
    Private _DataDoc As DataLayer.claDataDoc
    Private _DataSociete As DataLayer.claDataSociete
    Private _oBag As StorageArea.claBag
    Private _Id_env As Int32
    Private _Id_user As Int32
    ''' <summary>
    ''' Last failure text. Public write methods clear it first, so after a False result it holds
    ''' only that call's message, or stays empty when the failing layer gave none.
    ''' </summary>
    Private _ErrorMsg As String = ""
    Private _Today As DateTime
    Private _Now As DateTime

#End Region

#Region "Constructeur"
    ''' <summary>
    ''' Notes de toutes les tables (liste générale des notes).
    ''' </summary>
    Sub New(ByVal p_oBag As StorageArea.claBag)
        ' The single-argument form scopes the memo and document layers to eSchemaTable.general
        ' rather than to one table.
        MyClass.New(p_oBag, StorageArea.eSchemaTable.general)
    End Sub

    ''' <summary>
    ''' Environment and user are read once from the bag's profile and stamped on every row this
    ''' instance creates or modifies. The memo and document layers are scoped to p_Id_Table, but the
    ''' company layer is not.
    ''' </summary>
    Sub New(ByVal p_oBag As StorageArea.claBag, ByVal p_Id_Table As StorageArea.eSchemaTable)

        _oBag = p_oBag
        _Id_env = p_oBag.UserProfile.Id_Env
        _Id_user = p_oBag.UserProfile.Id_User

        _DataMemo = New DataLayer.claDataMemo(_Id_env, p_Id_Table)
        _DataDoc = New DataLayer.claDataDoc(_Id_env, p_Id_Table)
        _DataSociete = New DataLayer.claDataSociete(_Id_env)

        _AppModif = New claAppModif
    End Sub
#End Region

#Region "Gestion erreurs"
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property
    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub
#End Region

#Region "MEMO"
    ''' <summary>
    ''' Loads the memos of one record key together with their attachment headers into the same
    ''' dataset.
    ''' </summary>
    Public Sub Fill_Liste_Memo(ByVal ds As StorageArea.dsMemo1, ByVal p_id_cle As Int32)

        Dim row As StorageArea.dsMemo1.crmd_memoRow

        ' Clearing first keeps rows from an earlier key from mixing with the new ones.
        ds.Clear()
        _DataMemo.Fill_Liste_Memo(ds, p_id_cle, #12/31/2999#)
        _DataDoc.Fill_Liste_Doc_Header_ByCleTable(ds, p_id_cle)
        For Each row In ds.crmd_memo.Rows
            ' premiere_ligne is a display column computed here from the memo text.
            row.premiere_ligne = StringTools.Get_1stLine(row.memo)
        Next
        ' Accepting changes makes the computed premiere_ligne values count as loaded data, so they
        ' are not sent back as pending edits.
        ds.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Builds the general notes list. Each memo is resolved to the record it belongs to, a caption
    ''' is built in objet_concerne, and the list filters are recomputed per row. Memos whose record
    ''' or company cannot be found are dropped from the result.
    ''' </summary>
    Public Sub Fill_Liste_Notes(ByRef p_dsMemo As StorageArea.dsMemo2, ByRef p_dsSociete As StorageArea.dsSociete1, _
                                ByRef p_dsOpport As StorageArea.dsOpport1, ByRef p_dsAction As StorageArea.dsAction1, _
                                ByRef p_dsContact As StorageArea.dsContact1, ByRef p_dsGroupe As StorageArea.dsGroupe1)

        Dim row As StorageArea.dsMemo2.crmd_memoRow
        Dim rowSociete As StorageArea.dsMemo2.crmd_societeRow
        Dim rowEtablis As StorageArea.dsMemo2.crmd_etablissementRow
        Dim rowContact As StorageArea.dsMemo2.crmd_contactRow
        Dim rowGroupe As StorageArea.dsMemo2.crmd_groupeRow
        Dim rowActions As StorageArea.dsMemo2.crmd_actionRow
        Dim rowOppor As StorageArea.dsMemo2.crmd_opport_infoRow
        Dim dtSocietes As StorageArea.dsMemo2.crmd_societeRow()
        ' One filter helper serves every row of the loop.
        Dim oAppMemoFiltre As New AppLayer.claAppMemoFiltre(_oBag, 2)


        p_dsMemo.Clear()
        ' If the load fails, the method leaves with p_dsMemo already cleared, so the caller sees
        ' an empty list.
        If _DataMemo.Fill_Liste_Notes(p_dsMemo, p_dsSociete, p_dsOpport, p_dsAction, p_dsContact, p_dsGroupe) = False Then
            Exit Sub
        End If

        For Each row In p_dsMemo.crmd_memo.Rows
            ' Reset on each row so a company found for an earlier memo never reaches
            ' Filtrer_Memo_pour_Liste for a memo that has none.
            rowSociete = Nothing
            Select Case row.id_table
                Case StorageArea.eSchemaTable.crmd_societe
                    rowSociete = row.getSociete
                    If rowSociete Is Nothing Then
                        row.Delete()
                    Else
                        row.objet_concerne = rowSociete.lib_societe
                    End If

                ' A memo on an establishment is shown under its company. id_cle_table is
                ' overwritten with the company id, so the listed row points to the company, not to
                ' the establishment.
                Case StorageArea.eSchemaTable.crmd_etablissement
                    rowEtablis = row.getEtablissement
                    If rowEtablis Is Nothing = True Then
                        row.Delete()
                    Else
                        rowSociete = rowEtablis.getSociete
                        If rowSociete Is Nothing Then
                            row.Delete()
                        Else
                            row.objet_concerne = String.Concat(rowSociete.lib_societe, " - ", rowEtablis.lib_etablis)
                            row.id_cle_table = rowSociete.id_societe
                        End If
                    End If
                    rowEtablis = Nothing

                Case StorageArea.eSchemaTable.crmd_groupe
                    rowGroupe = row.getGroupe
                    If rowGroupe Is Nothing Then
                        row.Delete()
                    Else
                        row.objet_concerne = rowGroupe.lib_groupe
                    End If
                    rowGroupe = Nothing

                Case StorageArea.eSchemaTable.crmd_contact
                    rowContact = row.getContact
                    If rowContact Is Nothing Then
                        row.Delete()
                    Else
                        ' A contact with id_societe of zero or less has no company. It gets the
                        ' localized "no company" caption, and rowSociete stays Nothing for the
                        ' filter call below.
                        If rowContact.id_societe > 0 Then
                            rowSociete = rowContact.getSociete
                            If rowSociete Is Nothing Then
                                row.Delete()
                            Else
                                row.objet_concerne = String.Concat(rowSociete.lib_societe, " - ", rowContact.nom_prenom_contact)
                            End If
                        Else
                            row.objet_concerne = String.Concat("<", g_Local.GetText("_#0122", "Sans société"), "> - ", rowContact.nom_prenom_contact)
                        End If
                    End If
                    rowContact = Nothing

                Case StorageArea.eSchemaTable.crmd_opport_info
                    rowOppor = row.getOpportunite
                    If rowOppor Is Nothing Then
                        row.Delete()
                    Else
                        rowSociete = rowOppor.getSociete
                        If rowSociete Is Nothing Then
                            row.Delete()
                        Else
                            row.objet_concerne = String.Concat(rowSociete.lib_societe, " - ", rowOppor.objet)
                        End If
                    End If
                    rowOppor = Nothing

                Case StorageArea.eSchemaTable.crmd_action
                    rowActions = row.getAction
                    If rowActions Is Nothing Then
                        row.Delete()
                    Else
                        ' Actions follow the same company rule as contacts: for example an action
                        ' with id_societe 0 and objet "Relance" is shown as "<Sans société> -
                        ' Relance" when the localized text is the default.
                        If rowActions.id_societe > 0 Then
                            rowSociete = rowActions.getSociete
                            If rowSociete Is Nothing Then
                                row.Delete()
                            Else
                                row.objet_concerne = String.Concat(rowSociete.lib_societe, " - ", rowActions.objet)
                            End If
                        Else
                            row.objet_concerne = String.Concat("<", g_Local.GetText("_#0122", "Sans société"), "> - ", rowActions.objet)
                        End If
                    End If
                    rowActions = Nothing
            End Select

            ' On déclare forcément pas visible pour l'utilisateur
            ' puisque il ne doit pas pouvoir les lister
            If row.RowState <> DataRowState.Deleted Then
                ' All three visibility flags start False. Only Filtrer_Memo_pour_Liste can turn
                ' them on.
                row.filtre_mes = False
                row.filtre_equipe = False
                row.filtre_tous = False

                ' A group memo is filtered once per company of the group, so it becomes visible if
                ' any of those companies allows it. Other memos are filtered once against the
                ' company found above, or against Nothing.
                If row.id_table = StorageArea.eSchemaTable.crmd_groupe Then
                    dtSocietes = row.getSocieteOfGroupe
                    For Each rowSociete In dtSocietes
                        oAppMemoFiltre.Filtrer_Memo_pour_Liste(row, rowSociete)
                    Next
                Else
                    oAppMemoFiltre.Filtrer_Memo_pour_Liste(row, rowSociete)
                End If

                row.premiere_ligne = StringTools.Get_1stLine(row.memo)
            End If
        Next

        ' Commits the edits and physically removes the rows marked Deleted, so the caller only
        ' receives resolved notes.
        p_dsMemo.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Prepares an unsaved memo row for record p_id_cle in a cleared dataset. The row stays in the
    ''' Added state with no id_memo until Add_Detail_Memo saves it.
    ''' </summary>
    Public Sub New_Detail_Memo(ByVal ds As StorageArea.dsMemo0, ByVal p_id_cle As Int32)

        Dim row As StorageArea.dsMemo0.crmd_memoRow

        ds.Clear()

        row = ds.crmd_memo.Newcrmd_memoRow
        _DataMemo.Init_Row_Memo(row)
        row.id_cle_table = p_id_cle
        row.id_user_creation = _Id_user
        row.id_user_modif = _Id_user
        ' Modification date is set equal to creation so a fresh memo starts with both stamps
        ' identical, at minute precision.
        row.date_creation = DateTimeTools.NowInMinutes
        row.date_modif = row.date_creation

        ds.crmd_memo.Addcrmd_memoRow(row)

        Exit Sub
    End Sub
    Public Sub Fill_Detail_Memo(ByVal ds As StorageArea.dsMemo0, ByVal p_id_Memo As Int32)
        ds.Clear()
        _DataMemo.Fill_Detail_Memo(ds, p_id_Memo)
    End Sub
    ''' <summary>
    ''' Saves the new memo built by New_Detail_Memo. The dataset must hold the row at index 0.
    ''' </summary>
    Public Function Add_Detail_Memo(ByVal ds As StorageArea.dsMemo0) As Boolean
        Dim row As StorageArea.dsMemo0.crmd_memoRow
        row = ds.crmd_memo.Rows(0)

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' The id is assigned before tracing and saving so both use the same key. A result of 0
        ' means no id could be obtained and the transaction is abandoned.
        row.id_memo = g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmd_memo)
        If row.id_memo = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If

        If _AppModif.Trace_Add(StorageArea.eSchemaTable.crmd_memo, row.id_memo) = False Then
            Me._ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataMemo.Update_Detail_Memo(ds) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The result is that of the commit, so a failed commit also returns False.
        Return g_DataLayer.Commit

    End Function
    ''' <summary>
    ''' Saves edits to the memo at row 0 and records the changed values in the audit trail within
    ''' one transaction.
    ''' </summary>
    Public Function Update_Detail_Memo(ByVal ds As StorageArea.dsMemo0) As Boolean
        Dim row As StorageArea.dsMemo0.crmd_memoRow
        row = ds.crmd_memo.Rows(0)

        f_Raz_indicateurs()

        ' The stamps are set before Extract_Changes so the new modification date and user are part
        ' of the traced changes.
        row.date_modif = DateTimeTools.NowInMinutes
        row.id_user_modif = _Id_user

        g_DataLayer.BeginTransaction()
        If _AppModif.Extract_Changes(ds, StorageArea.eSchemaTable.crmd_memo, row.id_memo, "") = False Then
            Me._ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataMemo.Update_Detail_Memo(ds) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit
    End Function
    ''' <summary>
    ''' Records a modification of the memo caused by something other than its text, such as a new
    ''' attachment. It opens no transaction of its own and relies on the caller's.
    ''' </summary>
    Public Function Actualiser_Modif_Memo(ByVal ds As StorageArea.dsMemo0, ByVal p_Date_Modif As DateTime) As Boolean
        Dim row As StorageArea.dsMemo0.crmd_memoRow
        row = ds.crmd_memo.Rows(0)

        f_Raz_indicateurs()

        ' The two trace calls pass the column ids stored in each column's "id_column" extended
        ' property, with the values the row holds before the base update below.
        _AppModif.Trace_Update(StorageArea.eSchemaTable.crmd_memo, ds.crmd_memo.id_user_modifColumn.ExtendedProperties.Item("id_column"), row.id_memo, row.id_user_modif)
        _AppModif.Trace_Update(StorageArea.eSchemaTable.crmd_memo, ds.crmd_memo.date_modifColumn.ExtendedProperties.Item("id_column"), row.id_memo, row.date_modif)

        ' Only the memo's modifier and date are updated in the base: the user is this instance's
        ' user and the date is the one given by the caller, not the current time.
        _DataMemo.Actualiser_Modif_Memo(row.id_memo, _Id_user, p_Date_Modif)

    End Function
    ''' <summary>
    ''' Logically removes a memo and every attachment of it as one transaction: audit trace, memo
    ''' removal, then each attachment.
    ''' </summary>
    Public Function Remove_Memo(ByVal p_id_Memo As Int32) As Boolean

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        If _AppModif.Trace_Logical_Remove(StorageArea.eSchemaTable.crmd_memo, p_id_Memo) = False Then
            Me._ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataMemo.Remove_Memo(p_id_Memo) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        If f_Remove_Toutes_PJ_Memo(p_id_Memo) = False Then
            g_DataLayer.Rollback()
            ' An attachment removal can fail while the document base is still selected, so the CRM
            ' base is reselected after the rollback.
            g_DataLayer.UseBaseCRM()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

#End Region

#Region "Pièces jointes"
    ''' <summary>
    ''' Lists the attachment headers of one memo, replacing whatever the dataset held.
    ''' </summary>
    Public Sub Fill_Liste_PJ(ByVal ds As StorageArea.dsDocHeader1, ByVal p_id_memo As Int32)
        ds.Clear()
        _DataDoc.Fill_Liste_Doc_Header_ByIdMemo(ds, p_id_memo)
    End Sub
    ''' <summary>
    ''' Attaches a file from disk to the saved memo at row 0 of ds. The size is checked from the
    ''' file information before any data is read.
    ''' </summary>
    Public Function Add_PJ_Fichier(ByVal ds As StorageArea.dsMemo0, ByVal p_Chemin As String) As Boolean
        f_Raz_indicateurs()

        Dim infoFichier As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(p_Chemin)

        If infoFichier.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0123", "Le fichier ne peut pas être vide")
            Return False
        End If

        ' The limit is 2097152 bytes. The message fills %1 with 2097152 / (1024 * 1024) = 2.
        If infoFichier.Length > 2097152 Then
            _ErrorMsg = g_Local.GetText("_#0124", "La taille du fichier dépasse la limite autorisée de %1 Mo", 2097152 / (1024 * 1024))
            Return False
        End If

        Return f_Add_PJ(ds, p_Chemin, Nothing, True)

    End Function
    ''' <summary>
    ''' Same checks and storage as Add_PJ_Fichier, but the content comes from p_Donnees_Ori.
    ''' p_Chemin only supplies the stored file name and extension.
    ''' </summary>
    Public Function Add_PJ_Buffer(ByVal ds As StorageArea.dsMemo0, ByVal p_Chemin As String, ByRef p_Donnees_Ori() As Byte) As Boolean

        f_Raz_indicateurs()

        If p_Donnees_Ori.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0123", "Le fichier ne peut pas être vide")
            Return False
        End If

        If p_Donnees_Ori.Length > 2097152 Then
            _ErrorMsg = g_Local.GetText("_#0124", "La taille du fichier dépasse la limite autorisée de %1 Mo", 2097152 / (1024 * 1024))
            Return False
        End If

        Return f_Add_PJ(ds, p_Chemin, p_Donnees_Ori, False)

    End Function



    ''' <summary>
    ''' Common storage path for both attachment sources. The content is zipped and the zip is proved
    ''' to restore the exact original bytes before anything is written. Then the header, the body,
    ''' the audit trace and the memo's modification stamp are saved in one transaction.
    ''' </summary>
    Private Function f_Add_PJ(ByVal ds As StorageArea.dsMemo0, ByVal p_Chemin As String, ByRef p_Donnees_Ori() As Byte, ByVal p_Lire_Fichier As Boolean) As Boolean

        Dim rowMemo As StorageArea.dsMemo0.crmd_memoRow
        Dim rowHeader As StorageArea.dsDocHeader0.crmd_doc_headerRow
        Dim rowBody As StorageArea.dsDocBody0.crmd_doc_bodyRow

        Dim Crc_Ori As String
        Dim Taille_Ori As Int32
        Dim Data_zip() As Byte
        Dim Crc_zip As String
        Dim Taille_zip As Int32
        Dim Crc_Uzip As String

        Dim oDocHeader As New StorageArea.dsDocHeader0
        Dim dtBody As New StorageArea.dsDocBody0

        rowMemo = ds.crmd_memo.Rows(0)
        ' The memo must already be saved, since the header is keyed on its id_memo.
        If rowMemo.id_memo = 0 Then
            _ErrorMsg = "Internal Error (claAppMemo.f_Add_PJ) : id Memo = 0"
            Return False
        End If

        Dim oCompDoc As New claDocument(My.Computer.FileSystem.GetName(p_Chemin))

        Try

            If p_Lire_Fichier Then
                oCompDoc.ChargerDonnees(p_Chemin, False)
            Else
                oCompDoc.ChargerDonnees(p_Donnees_Ori, False)
            End If

            ' MD5 and size of the original content are kept both to store in the body and to check
            ' the round trip below.
            Crc_Ori = oCompDoc.GetChaineMD5
            Taille_Ori = oCompDoc.Donnees.Length

            If oCompDoc.CompresserZIP = False Then
                _ErrorMsg = g_Local.GetText("_#0221", "Une erreur s'est produite lors de la compression du fichier") & " : " & vbCrLf & oCompDoc.Message_Erreur
                Return False
            End If

            ' The zipped bytes and their MD5 and size are captured before the check decompresses
            ' the same document object.
            Data_zip = oCompDoc.Donnees
            Crc_zip = oCompDoc.GetChaineMD5
            Taille_zip = oCompDoc.Donnees.Length

            If oCompDoc.DecompresserZIP = False Then
                _ErrorMsg = g_Local.GetText("_#0243", "Une erreur s'est produite lors du controle de décompression du fichier") & " : " & vbCrLf & oCompDoc.Message_Erreur
                Return False
            End If

            Crc_Uzip = oCompDoc.GetChaineMD5
            ' If the decompressed content's MD5 differs from the original's, the zip is rejected
            ' rather than stored. All failures up to here return before the transaction starts, so
            ' nothing needs rolling back.
            If Crc_Uzip <> Crc_Ori Then
                _ErrorMsg = g_Local.GetText("_#0243", "Une erreur s'est produite lors du controle de décompression du fichier") & " : " & vbCrLf & g_Local.GetText("_#0285", "Le fichier n'est pas identique à l'original")
                Return False
            End If
        Catch ex As Exception
            _ErrorMsg = g_Local.GetText("_#0221", "Une erreur s'est produite lors de la compression du fichier") & " : " & ex.Message
            Return False
        End Try

        g_DataLayer.BeginTransaction()

        rowHeader = oDocHeader.crmd_doc_header.InitNewRow()
        With rowHeader
            .id_env = rowMemo.id_env
            .id_memo = rowMemo.id_memo
            .id_table = rowMemo.id_table
            .id_cle_table = rowMemo.id_cle_table
            .taille_ori = Taille_Ori
            .date_creation = DateTimeTools.NowInMinutes
            .date_consultation = .date_creation
            .id_user_creation = CShort(_Id_user)
            ' The name is split into base name and extension: for "rapport.pdf" the extension is
            ' ".pdf", nom_fichier becomes "rapport" and extension_doc becomes "pdf". A name with
            ' no extension is kept whole, and extension_doc stays empty.
            .extension_doc = My.Computer.FileSystem.GetFileInfo(p_Chemin).Extension
            .nom_fichier = My.Computer.FileSystem.GetName(p_Chemin)
            .nom_fichier = .nom_fichier.Substring(0, .nom_fichier.Length - .extension_doc.Length)
            If .extension_doc.Length > 0 Then
                .extension_doc = .extension_doc.Substring(1)
            End If
        End With

        ' A zero id means no id was obtained. The header is then discarded with the transaction.
        rowHeader.id_doc = CInt(g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmd_doc_header))
        If rowHeader.id_doc = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If


        oDocHeader.crmd_doc_header.Addcrmd_doc_headerRow(rowHeader)

        ' The body carries the zipped data with both MD5 values and sizes. Extract_PJ later checks
        ' the restored content against crc_ori.
        rowBody = dtBody.crmd_doc_body.InitNewRow
        With rowBody
            .id_doc = rowHeader.id_doc
            .data_bin = Data_zip
            .crc_ori = Crc_Ori
            .crc_zip = Crc_zip
            .taille_ori = Taille_Ori
            .taille_zip = Taille_zip
        End With

        dtBody.crmd_doc_body.Addcrmd_doc_bodyRow(rowBody)

        If _DataDoc.Update_Detail_Doc_Header(oDocHeader) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The header is written in the CRM base, the body in the document base, and the CRM base
        ' is selected again before the audit trace and the memo update.
        g_DataLayer.UseBaseDoc()

        If _DataDoc.Update_Detail_Doc_Body(dtBody) = False Then
            g_DataLayer.Rollback()
            g_DataLayer.UseBaseCRM()
            Return False
        End If

        g_DataLayer.UseBaseCRM()

        If _AppModif.Trace_Add(StorageArea.eSchemaTable.crmd_doc_header, rowHeader.id_doc) = False Then
            Me._ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        ' Adding an attachment also counts as a modification of the memo, dated with the header's
        ' creation time. Its return value is not checked.
        Actualiser_Modif_Memo(ds, rowHeader.date_creation)

        Return g_DataLayer.Commit

    End Function

    ''' <summary>
    ''' Removes one attachment in its own transaction.
    ''' </summary>
    Public Function Remove_PJ(ByVal p_id_Doc As Int32) As Boolean
        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        If f_Remove_1_PJ(p_id_Doc) = False Then
            g_DataLayer.Rollback()
            ' f_Remove_1_PJ may fail with the document base still selected, so the CRM base is
            ' reselected.
            g_DataLayer.UseBaseCRM()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

    ''' <summary>
    ''' Removes every attachment of a memo and stops at the first failure. It opens no transaction:
    ''' Remove_Memo's transaction covers it. A memo with no attachments returns True.
    ''' </summary>
    Private Function f_Remove_Toutes_PJ_Memo(ByVal p_id_Memo As Int32) As Boolean
        Dim ds As New StorageArea.dsDocHeader1
        _DataDoc.Fill_Liste_Doc_Header_ByIdMemo(ds, p_id_Memo)

        For Each row As StorageArea.dsDocHeader1.crmd_doc_headerRow In ds.crmd_doc_header.Rows
            If f_Remove_1_PJ(row.id_doc) = False Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Removes one attachment: audit trace and header removal in the CRM base, then body deletion
    ''' in the document base. The caller owns the transaction. A failure of the body deletion
    ''' returns with the document base still selected.
    ''' </summary>
    Private Function f_Remove_1_PJ(ByVal p_Id_Doc As Int32) As Boolean

        If _AppModif.Trace_Logical_Remove(StorageArea.eSchemaTable.crmd_doc_header, p_Id_Doc) = False Then
            Me._ErrorMsg = _AppModif.ErrorMsg
            Return False
        End If

        If _DataDoc.Remove_Doc_Header(p_Id_Doc) = False Then
            Return False
        End If

        g_DataLayer.UseBaseDoc()
        If _DataDoc.Delete_Doc_Body(p_Id_Doc) = False Then
            Return False
        End If
        g_DataLayer.UseBaseCRM()

        Return True
    End Function


    ''' <summary>
    ''' Convenience overload that takes the identifiers and names from a header row of the
    ''' attachments list.
    ''' </summary>
    Public Function Extract_PJ_To_TempFile(ByVal p_Row As StorageArea.dsDocHeader1.crmd_doc_headerRow, ByRef p_NomFichier_Temp As String) As Boolean

        Return Extract_PJ_To_TempFile(p_Row.id_doc, p_Row.nom_fichier, p_Row.extension_doc, p_NomFichier_Temp)

    End Function

    ''' <summary>
    ''' Gives a local copy of an attachment for opening, and returns its path through
    ''' p_NomFichier_Temp.
    ''' </summary>
    Public Function Extract_PJ_To_TempFile(ByVal p_id_doc As Integer, ByVal p_nom_fichier As String, ByVal p_extension_doc As String, ByRef p_NomFichier_Temp As String) As Boolean

        Dim PathTemp As String

        PathTemp = My.Computer.FileSystem.SpecialDirectories.Temp & "\ReflexClient\"

        'Vérifier si le répertoire temporaire existe
        If My.Computer.FileSystem.DirectoryExists(PathTemp) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(PathTemp)
            Catch ex As Exception
                _ErrorMsg = "Internal Error (create temp directory) : " & ex.Message
                Return False
            End Try
        End If

        ' The document id is part of the name so two attachments with the same file name do not
        ' collide: name "rapport", id 42 and extension "pdf" give "rapport.42.pdf" in the temp
        ' folder.
        p_NomFichier_Temp = PathTemp & "\" & p_nom_fichier & "." & p_id_doc & "." & p_extension_doc

        ' An existing copy is reused without reading the base again. Only its consultation date is
        ' refreshed, which Extract_PJ does itself on a new extraction.
        If My.Computer.FileSystem.FileExists(p_NomFichier_Temp) = False Then
            If Me.Extract_PJ(p_id_doc, p_NomFichier_Temp, True) = False Then
                Return False
            End If
        Else
            _DataDoc.Actualiser_Date_Consultation_Doc(p_id_doc, CalreVo.Kernel.DateTimeTools.NowInMinutes)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Restores an attachment to p_Chemin. The stored zip is read from the document base,
    ''' decompressed, checked against the stored original MD5, then saved. p_Ecraser is passed to
    ''' the save to allow overwriting.
    ''' </summary>
    Public Function Extract_PJ(ByVal p_Id_Doc As Int32, ByVal p_Chemin As String, ByVal p_Ecraser As Boolean) As Boolean
        Dim Crc_ori As String
        Dim rowBody As StorageArea.dsDocBody0.crmd_doc_bodyRow
        Dim dt As New StorageArea.dsDocBody0

        Dim oCompDoc As claDocument

        _ErrorMsg = ""

        g_DataLayer.UseBaseDoc()
        ' The CRM base is reselected on both the failure and the success path.
        If _DataDoc.Fill_Detail_Doc_Body(dt, p_Id_Doc) = False Then
            g_DataLayer.UseBaseCRM()
            Return False
        End If
        g_DataLayer.UseBaseCRM()

        If dt.crmd_doc_body.Rows.Count = 0 Then
            _ErrorMsg = "Internal Error (Extract_PJ) : Row Doc_Body not found"
            Return False
        End If
        rowBody = dt.crmd_doc_body.Rows(0)

        oCompDoc = New claDocument(My.Computer.FileSystem.GetName(p_Chemin))

        Try
            oCompDoc.ChargerDonnees(rowBody.data_bin, True)
            If oCompDoc.DecompresserZIP = False Then
                _ErrorMsg = g_Local.GetText("_#0286", "Une erreur s'est produite lors de la décompression du fichier") & " : " & vbCrLf & oCompDoc.Message_Erreur
                Return False
            End If
            Crc_ori = oCompDoc.GetChaineMD5
            ' A mismatch with crc_ori means the restored bytes differ from what was attached, so
            ' no file is written.
            If Crc_ori <> rowBody.crc_ori Then
                _ErrorMsg = g_Local.GetText("_#0286", "Une erreur s'est produite lors de la décompression du fichier") & " : " & vbCrLf & g_Local.GetText("_#0285", "Le fichier n'est pas identique à l'original")
                Return False
            End If

            If oCompDoc.EnregistrerFichier(p_Chemin, p_Ecraser) = False Then
                _ErrorMsg = g_Local.GetText("_#0287", "Une erreur s'est produite lors de l'enregistrement du fichier") & " : " & vbCrLf & oCompDoc.Message_Erreur
                Return False
            End If
        Catch ex As Exception
            _ErrorMsg = g_Local.GetText("_#0243", "Une erreur s'est produite lors du controle de décompression du fichier") & " : " & ex.Message
            Return False
        End Try

        ' The consultation date is updated only after a successful save.
        _DataDoc.Actualiser_Date_Consultation_Doc(p_Id_Doc, CalreVo.Kernel.DateTimeTools.NowInMinutes)

        Return True
    End Function

    ''' <summary>
    ''' Frees document storage by dropping attachment bodies until the remaining size given in
    ''' kilobytes falls below a threshold. The threshold is a constant expressed in megabytes and
    ''' converted to kilobytes here.
    ''' </summary>
    Public Sub AutoEpuration_PJ(ByVal p_Taille_Base_Ko As Int64)
        Dim ds As New System.Data.DataSet
        Dim dr As System.Data.DataRow
        Dim OctetsATrouver As Double
        Dim Seuil As Double

        _ErrorMsg = ""

        OctetsATrouver = p_Taille_Base_Ko
        Seuil = StorageArea.ctTailleEpurationBaseDocClientEnMo
        ' Example: a constant of 4 gives 4 * 1024 = 4096.
        Seuil *= 1024

        g_DataLayer.UseBaseCRM()
        If _DataDoc.Fill_Liste_Id_Body_Taille(ds) = False Then
            Exit Sub
        End If

        ' Rows are processed in the order the list returns them. Each body is deleted in the
        ' document base, then its header is updated through Epurer_Doc_Header in the CRM base. The
        ' results of both calls are not checked.
        For Each dr In ds.Tables(0).Rows
            g_DataLayer.UseBaseDoc()
            _DataDoc.Delete_Doc_Body(dr.Item("id_doc"))
            g_DataLayer.UseBaseCRM()
            _DataDoc.Epurer_Doc_Header(dr.Item("id_doc"))

            ' Each removed body lowers the remaining amount by taille_zip / 1024. Starting from
            ' 5000 with a 4096 threshold, the loop stops after the first body that brings the
            ' total below 4096, and otherwise runs through all the rows.
            OctetsATrouver -= (dr.Item("taille_zip") / 1024)

            If OctetsATrouver < Seuil Then
                Exit Sub
            End If
        Next


    End Sub

#End Region

End Class
