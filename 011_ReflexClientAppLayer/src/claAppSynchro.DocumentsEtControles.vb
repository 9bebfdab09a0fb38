#Region "Imports"

Imports System.Windows.Forms
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel

#End Region

Partial Public Class claAppSynchro

#Region ":: VARIABLES PRIVEES"

    ' Objet BAG (Base Active Globale)

    Private _AppMemo As claAppMemo

    ' Gestion de la fenêtre de progression
    Private _EtatProgression As String
    Private _PourcentageProgression As Integer
    Private _ChaineCompteurProgressionSynchro As String

    ''' <summary>
    ''' Number of downloaded bodies between two size checks, set by
    ''' Controle_AutoEpuration_Client.
    ''' </summary>
    Private _Modulo_Controle_Epuration_PJ As Integer

    Private _dsSession As dsSession0
    Private _dsBase As dsBase0

    ' *** Datalayer dédiés à la base de données Documents

#End Region

#Region ":: EVENTS"

    ''' <summary>
    ''' Raised with no data, after the progress fields have been set.
    ''' </summary>
    Public Event RafraichirFenetreProgression As RafraichirFenetreProgressionEventHandler

#End Region

#Region ":: METHODES"

    '---------------------------------------------------------------------------------------
    ' Procedure : Documents_Envoi_Bodys_vers_Client_par_Table
    ' Purpose   : [SERVICE DOCDOWN] Envoi vers le client des docbody des documents téléchargés lors de la session précédente
    '---------------------------------------------------------------------------------------
    '
    Private Function Documents_Envoi_Bodys_vers_Client_par_Table(ByVal p_Id_Table As StorageArea.eSchemaTable) As Boolean

        Dim dsDocBody As dsDocBody0

        Dim w_NbRows As Integer
        Dim w_NumRow As Integer
        Dim w_dsDocH_Memo As New StorageArea.dsDocHeader2
        Dim w_PJ_non_trouve_warning_affiche As Boolean
        Dim w_current_idmemo As Integer = -1

        ' Déclenche la lecture de tous les docheaders non mis à jour
        w_PJ_non_trouve_warning_affiche = False

        Call g_DataLayer.UseBaseCRM()
        ' Documents_AutoEpuration_Client_Intermediaire reuses this _AppMemo without creating
        ' one, so it must be set before the download loop.
        _AppMemo = New claAppMemo(_oBag, p_Id_Table)

        If Not _DataDoc_Cli.Fill_Liste_Id_Body_Manquant_Client(p_Id_Table, w_dsDocH_Memo) Then
            _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
            Documents_Envoi_Bodys_vers_Client_par_Table = False
            Exit Function
        End If

        ' Filtrage des DocHeaders à garder sur la base du filtre mémo
        If p_Id_Table = StorageArea.eSchemaTable.crmd_memo Then

            ' Keeps only the first accepted header for each id_doc; a row equal to the last
            ' kept id_doc is dropped without filtering. This relies on rows with the same
            ' id_doc coming next to each other. A rejected row does not set w_current_idmemo,
            ' so its next duplicate is filtered again.
            For Each w_row_memo As dsDocHeader2.crmd_doc_headerRow In w_dsDocH_Memo.Tables(0).Rows
                If w_row_memo.id_doc = w_current_idmemo Then
                    w_row_memo.Delete()
                Else
                    ' Attention en SP5 : la fonction use_historique du filtre est déclaré à partir de dsCRM et plus dsMemo
                    If _AppMemoFiltre.Filtrer_Memo_par_Table(CInt(p_Id_Table), w_row_memo) Then
                        w_current_idmemo = w_row_memo.id_doc
                    Else
                        w_row_memo.Delete()
                    End If
                End If
            Next

        ElseIf p_Id_Table <> StorageArea.eSchemaTable.crmd_projet Then

            For Each w_row_memo As dsDocHeader2.crmd_doc_headerRow In w_dsDocH_Memo.Tables(0).Rows
                ' Attention en SP5 : la fonction use_historique du filtre est déclaré à partir de dsCRM et plus dsMemo
                If _AppMemoFiltre.Filtrer_Memo_par_Table(CInt(p_Id_Table), w_row_memo) Then
                Else
                    w_row_memo.Delete()
                End If
            Next

        End If

        ' Deleted rows are only removed here. Without this, the count below would include
        ' them, and reading id_doc on a deleted row throws.
        w_dsDocH_Memo.AcceptChanges()

        ' Parcours des DocHeaders pour téléchargement des DocBodys
        Call g_DataLayer.UseBaseDoc()

        ' Counted after filtering, so the progress counter runs over kept headers only.
        w_NbRows = w_dsDocH_Memo.crmd_doc_header.Rows.Count
        w_NumRow = 0

        ' _Modulo_Controle_Epuration_PJ must have been set by Controle_AutoEpuration_Client
        ' before this loop, as Mod by zero throws. _Nb_enr_in only grows on an insert. When it
        ' is 0, the first row triggers a check. While bodies are missing the count does not
        ' move, so a check due at that count runs again on the next row.
        For Each w_row_memo As dsDocHeader2.crmd_doc_headerRow In w_dsDocH_Memo.Tables(0).Rows

            dsDocBody = New dsDocBody0

            ' Compteur progression session CHAINE
            w_NumRow = w_NumRow + 1
            Call ActualiseChaineCompteurFenetreProgression(w_NumRow, w_NbRows)

            ' ----- BD documents locale
            If _Nb_enr_in Mod _Modulo_Controle_Epuration_PJ = 0 Then

                ' Cette méthode utilise la base CRM
                Call Documents_AutoEpuration_Client_Intermediaire()

                ' Réactivation de la base documents
                Call g_DataLayer.UseBaseDoc()

            End If

            ' ----- BD documents serveur
            ' Récupération de la pièce jointe
            If Not _DataDoc_Srv.Fill_Detail_Doc_Body(dsDocBody, w_row_memo.id_doc) Then
                ' A server read failure stops the whole table; bodies already inserted on the
                ' client stay.
                _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
                Documents_Envoi_Bodys_vers_Client_par_Table = False
                Exit Function
            End If

            ' ----- BD documents locale
            If dsDocBody.crmd_doc_body.Rows.Count = 1 Then

                ' Chargement de la ligne dans dset_Cur
                Dim wrow_DocBody_Src As dsDocBody0.crmd_doc_bodyRow
                wrow_DocBody_Src = CType(dsDocBody.crmd_doc_body.Rows(0), dsDocBody0.crmd_doc_bodyRow)

                ' *** Si c'est une ligne nouvelle qui est éventuellement issue du serveur
                wrow_DocBody_Src.SetAdded()

                ' The server row was marked Added just above so that the client update inserts
                ' it as a new body.
                If Not _DataDoc_Cli.Update_Detail_Doc_Body(dsDocBody) Then
                    _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
                    Documents_Envoi_Bodys_vers_Client_par_Table = False
                    Exit Function
                End If

                _Nb_enr_in = _Nb_enr_in + 1

            Else
                ' Missing bodies add only one warning per call, however many are missing. They
                ' are skipped and not counted, and the method still returns True.
                If Not w_PJ_non_trouve_warning_affiche Then
                    Call f_Add_MessageWarning_Session(g_Local.GetText("_#0328", "La pièce jointe #%1 n'existe pas dans la base Documents du serveur", w_row_memo.id_doc))
                    w_PJ_non_trouve_warning_affiche = True
                End If

            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Fetches one body from the server and writes it locally. Progress goes to p_Prog_Base,
    ''' then moves up by p_Prog_Pas three times, capped at 100: base 10 and step 5 give 10, 15,
    ''' 20, 25. Here, a body already on the client or absent from the server is an error, not a
    ''' warning.
    ''' </summary>
    Private Function Documents_Envoi_Un_Body_vers_Client(ByVal p_Id_Doc As Integer, ByVal p_Prog_Base As Integer, ByVal p_Prog_Pas As Integer) As Boolean

        Dim dsDocBody As dsDocBody0

        Dim w_NumRow As Integer
        Dim w_dsDocH_Memo As New StorageArea.dsDocHeader2

        ' Cette méthode est appelée à partir de SDOC -- SPR_2014_03
        Call g_DataLayer.UseBaseDoc()

        ' Both the local and the server layer are switched to the documents base before either
        ' is read.
        Call _DataServeur.UseBaseDoc()

        ' Parcours des DocHeaders pour téléchargement des DocBodys
        dsDocBody = New dsDocBody0

        w_NumRow = p_Prog_Base
        Call ActualiseFenetreProgression(w_NumRow, "")

        ' Test si le docbody n'existe pas déjà
        If Not _DataDoc_Cli.Fill_Detail_Doc_Body(dsDocBody, p_Id_Doc) Then
            _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
            Documents_Envoi_Un_Body_vers_Client = False
            Exit Function
        End If

        If dsDocBody.crmd_doc_body.Rows.Count = 1 Then
            _MessageErreur_Session = g_Local.GetText("_#0329", "La pièce jointe #%1 existe déjà sur le client", p_Id_Doc)
            Documents_Envoi_Un_Body_vers_Client = False
            Exit Function
        End If

        ' ----- BD documents serveur
        w_NumRow = w_NumRow + p_Prog_Pas
        Call ActualiseFenetreProgression(w_NumRow, "")

        ' Récupération de la pièce jointe
        If Not _DataDoc_Srv.Fill_Detail_Doc_Body(dsDocBody, p_Id_Doc) Then
            _MessageErreur_Session = _DataDoc_Srv.ErrorMsg
            Documents_Envoi_Un_Body_vers_Client = False
            Exit Function
        End If

        If dsDocBody.crmd_doc_body.Rows.Count = 0 Then
            _MessageErreur_Session = g_Local.GetText("_#0330", "La pièce jointe #%1 n'a pas été trouvée sur le serveur", p_Id_Doc)
            Documents_Envoi_Un_Body_vers_Client = False
            Exit Function
        End If

        Dim wrow_DocBody_Src As dsDocBody0.crmd_doc_bodyRow
        wrow_DocBody_Src = CType(dsDocBody.crmd_doc_body.Rows(0), dsDocBody0.crmd_doc_bodyRow)
        ' *** Si c'est une ligne nouvelle qui est éventuellement issue du serveur
        wrow_DocBody_Src.SetAdded()

        ' ----- BD documents locale
        w_NumRow = w_NumRow + p_Prog_Pas
        Call ActualiseFenetreProgression(w_NumRow, "")

        If Not _DataDoc_Cli.Update_Detail_Doc_Body(dsDocBody) Then
            _MessageErreur_Session = _DataDoc_Cli.ErrorMsg
            Documents_Envoi_Un_Body_vers_Client = False
            Exit Function
        End If

        w_NumRow = w_NumRow + p_Prog_Pas
        Call ActualiseFenetreProgression(w_NumRow, "")

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the documents base has reached the limit of 3500 Mo (3,584,000 Ko). It
    ''' also sets _Taille_Base_Ko and _Modulo_Controle_Epuration_PJ, and always leaves the CRM
    ''' base active.
    ''' </summary>
    Private Function Controle_AutoEpuration_Client() As Boolean

        _ErrorMsg = ""

        ' Récupération taille modifiable de la base de données (3500 Mo)
        Dim w_Taille_Modif_PJ As Long = ctTailleEpurationBaseDocClientEnMo
        ' Mo to Ko, the unit returned by GetDataBaseSizeKo.
        w_Taille_Modif_PJ = w_Taille_Modif_PJ * 1024

        ' Calcul taille actuelle base de données documents
        Call g_DataLayer.UseBaseDoc()
        Call g_DataLayer.GetDataBaseSizeKo(_Taille_Base_Ko)
        Call g_DataLayer.UseBaseCRM()

        ' Calcul seuil depuis lequel on effectue des contrôles auto-épuration
        ' SPR 1.9.0 - 13/05/2009
        _Modulo_Controle_Epuration_PJ = CInt(Math.Max((w_Taille_Modif_PJ - _Taille_Base_Ko) \ (1024 * 2), 100))

        If _Taille_Base_Ko < w_Taille_Modif_PJ Then

            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Resets the session counters and messages, purges cancelled bodies, then purges old
    ''' attachments when the base is over the limit. It replaces _DataDoc_Cli with a new
    ''' instance.
    ''' </summary>
    Public Sub Effectue_AutoEpuration_Client()
        ' Cette méthode utilise la base CRM
        _Nb_enr_out = 0
        _Nb_enr_in = 0
        _Nb_error = 0
        _Histo_Num_Modif = 0

        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""

        _DataDoc_Cli = New DataLayer.claDataDoc(0, 0, DataLayer.claDataDoc.eModeAffectation.NORMAL)

        Call g_DataLayer.UseBaseDoc()

        Call ActualiseFenetreProgression(30, g_Local.GetText("_#0321", "Epuration des pièces jointes annulées sur la base cliente"))
        ' Epuration des docheaders cliente vers serveur en statut 3
        If Not _DataDoc_Cli.Delete_Doc_Bodys_Annules() Then
            Call f_AffMsg(g_Local.GetText("_#0320", "Une erreur a été rencontrée lors de l'épuration des documents annulés"), MsgBoxStyle.Critical)
            ' Switches back to the CRM base so the method always ends with it active. On the
            ' normal path, Controle_AutoEpuration_Client does the same.
            Call g_DataLayer.UseBaseCRM()
            Exit Sub
        End If

        ' Contrôle du seuil d'auto-épuration
        If Controle_AutoEpuration_Client() Then

            Call ActualiseFenetreProgression(60, g_Local.GetText("_#0331", "Epuration des pièces jointes sur la base client"))

            _AppMemo = New claAppMemo(_oBag, 0)
            _AppMemo.AutoEpuration_PJ(_Taille_Base_Ko)

        End If

    End Sub

    Private Sub Documents_AutoEpuration_Client()
        'NB cette méthode est appelée hors téléchargement de PJ (fin de sync principale)

        If Controle_AutoEpuration_Client() Then

            If _oBag.GlobalInfo.ModeBatch Then
                Call f_AffMsg(g_Local.GetText("_#0331", "Epuration des pièces jointes sur la base client"), MsgBoxStyle.Critical)
            End If

            Call ActualiseFenetreProgression(80, g_Local.GetText("_#0331", "Epuration des pièces jointes sur la base client"))

            _AppMemo = New claAppMemo(_oBag, 0)
            _AppMemo.AutoEpuration_PJ(_Taille_Base_Ko)

        End If

    End Sub

    Private Sub Documents_AutoEpuration_Client_Intermediaire()

        If Controle_AutoEpuration_Client() Then

            If _oBag.GlobalInfo.ModeBatch Then
                Call f_AffMsg(g_Local.GetText("_#0331", "Epuration des pièces jointes sur la base client"), MsgBoxStyle.Critical)
            End If

            ' Cette méthode est appelée à partir de SDOC sous forme de thread
            Dim w_EtatPrecedent As String = _EtatProgression
            Call ActualiseLibelleFenetreProgression("*** " & g_Local.GetText("_#0331", "Epuration des pièces jointes sur la base client") & " ***")

            _AppMemo.AutoEpuration_PJ(_Taille_Base_Ko)

            ' Puts back the label shown before the purge; the percentage and the counter are
            ' not changed.
            Call ActualiseLibelleFenetreProgression(w_EtatPrecedent)

        End If

    End Sub

    ''' <summary>
    ''' Compares the row count and two checksums of the table between client and server,
    ''' restricted to this base's id. On a mismatch, each listed key is merged into the server
    ''' record when one is found; otherwise it is created on the server with its history. Any
    ''' failure returns False at once, and keys already handled stay corrected.
    ''' </summary>
    Public Function Controle_Integrite_IDBase_Client_vers_Serveur(ByVal p_id_table As Integer) As Boolean
        ' Controle de la table $table : IDBase Client

        ' Lancement des checksums Client puis Serveur
        If Not _DataServeur.CheckSum_Integrite(False, CType(p_id_table, StorageArea.eSchemaTable), CType(g_DataLayer.Id_Base, Short)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        If Not _DataServeur.CheckSum_Integrite(True, CType(p_id_table, StorageArea.eSchemaTable), CType(g_DataLayer.Id_Base, Short)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' Test Integrite CRM
        If _DataServeur.Integrite_Cli_Count = _DataServeur.Integrite_Srv_Count AndAlso _
            _DataServeur.Integrite_Cli_Sum_1 = _DataServeur.Integrite_Srv_Sum_1 AndAlso _
            _DataServeur.Integrite_Cli_Sum_2 = _DataServeur.Integrite_Srv_Sum_2 Then

        Else

            ' Construction de la liste des ID_CLE à corriger et correction sur le serveur
            ' Envoi du bilan vers le client
            '   - Suppression sur le client des dernières modifs serveurs
            '   - Comparaison version côté serveur et côté cliente
            '   - Si identique, fusion sur le client (on au cas où des modifications sont à jour)
            '   - Tsoin tsoin si existe pas, on l'envoi
            '   - Sauvegarde des modifs fusionnées sur le serveur

            ' Lancement de la recherche des id_cle à insérer
            Dim w_table_label As String
            w_table_label = StorageArea.claTables.Get_NomTable(CType(p_id_table, StorageArea.eSchemaTable))
            Call ActualiseLibelleFenetreProgression(g_Local.GetText("_#0161", "Auto-correction sur la table :") & w_table_label)

            Call _DataServeur.Initialiser_Liste_Cle_Client(CType(p_id_table, StorageArea.eSchemaTable), CType(g_DataLayer.Id_Base, Short))

            If Not _DataServeur.Construit_Liste_Cle_Client Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If

            Dim w_nb_enr, w_i As Integer

            w_nb_enr = _DataServeur.Cles_a_Creer.Count
            w_i = 0

            For w_pos As Integer = 0 To _DataServeur.Cles_a_Creer.Count - 1

                w_i = w_i + 1
                Call ActualiseChaineCompteurFenetreProgression(w_i, w_nb_enr)

                ' Cette méthode utilise les bases CRM et Validation
                ' Chargement du contenu des dset Client et serveur
                If Not Chargement_Datasets_Client_et_Serveur(CByte(p_id_table), CType(_DataServeur.Cles_a_Creer(w_pos), Integer)) Then
                    Return False
                End If

                ' Cette méthode utilise la base CRM
                If Not Detecte_Conflit_Index_sur_Serveur(CByte(p_id_table)) Then
                    _MessageErreur_Session = "[Internal error] Error in conflict research " & vbCr & "[id_cle_table = " & _DataServeur.Cles_a_Creer(w_pos) & "]"
                    Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Exclamation, "Error")
                    Return False
                End If

                ' Set by Detecte_Conflit_Index_sur_Serveur just above, which must run before
                ' this test.
                If _Flag_Enr_Srv_Trouve Then
                    ' Fusion des données clients sur les données serveur
                    If Not Fusionne_dataset_Client_sur_Serveur(CByte(p_id_table), CType(_DataServeur.Cles_a_Creer(w_pos), Integer), 0) Then
                        Return False
                    End If
                Else

                    ' Initialisation des données clientes à partir des données serveur
                    If Not Create_dataset_Serveur(CByte(p_id_table)) Then
                        Return False
                    End If

                    'Tsoin Tsoin, on met a jour la reference client dans _dset_srv
                    If Not Mise_a_jour_Reference(CType(p_id_table, Short), CType(_DataServeur.Cles_a_Creer(w_pos), Integer), 252, _DataServeur.Id_Session, 0) Then
                        Return False
                    End If

                    If Not Creation_Modif_Histo_Integrite(p_id_table, CType(_DataServeur.Cles_a_Creer(w_pos), Integer)) Then
                        Return False
                    End If

                End If

            Next
        End If

        Return True

    End Function

    ''' <summary>
    ''' Same checksum test, but over all bases (-1). On a mismatch it runs two passes: client
    ''' keys are sent to the server, then server keys are created on the client.
    ''' </summary>
    Public Function Controle_Integrite_Total_Client_et_Serveur(ByVal p_id_table As Integer) As Boolean
        ' Controle de la table $table : Cible Total

        ' Lancement des checksums Client puis Serveur
        If Not _DataServeur.CheckSum_Integrite(False, CType(p_id_table, StorageArea.eSchemaTable), CType(-1, Short)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        If Not _DataServeur.CheckSum_Integrite(True, CType(p_id_table, StorageArea.eSchemaTable), CType(-1, Short)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' Test Integrite CRM
        If _DataServeur.Integrite_Cli_Count = _DataServeur.Integrite_Srv_Count AndAlso _
            _DataServeur.Integrite_Cli_Sum_1 = _DataServeur.Integrite_Srv_Sum_1 AndAlso _
            _DataServeur.Integrite_Cli_Sum_2 = _DataServeur.Integrite_Srv_Sum_2 Then

        Else

            ' Construction de la liste des ID_CLE à corriger et correction sur le serveur
            ' Envoi du bilan vers le client
            '   - Suppression sur le client des dernières modifs serveurs
            '   - Comparaison version côté serveur et côté cliente
            '   - Si identique, fusion sur le client (on au cas où des modifications sont à jour)
            '   - Tsoin tsoin si existe pas, on l'envoi
            '   - Sauvegarde des modifs fusionnées sur le serveur

            ' Lancement de la recherche des id_cle à insérer
            Dim w_table_label As String
            w_table_label = StorageArea.claTables.Get_NomTable(CType(p_id_table, StorageArea.eSchemaTable))
            Call ActualiseLibelleFenetreProgression(g_Local.GetText("_#0161", "Auto-correction sur la table :") & w_table_label)

            Call _DataServeur.Initialiser_Liste_Cle_Client(CType(p_id_table, StorageArea.eSchemaTable), CType(-1, Short))

            If Not _DataServeur.Construit_Liste_Cle_Client Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If

            Dim w_nb_enr, w_i As Integer

            w_nb_enr = _DataServeur.Cles_a_Creer.Count
            w_i = 0

            For w_pos As Integer = 0 To _DataServeur.Cles_a_Creer.Count - 1

                w_i = w_i + 1
                Call ActualiseChaineCompteurFenetreProgression(w_i, w_nb_enr)

                ' Cette méthode utilise les bases CRM et Validation
                ' Chargement du contenu des dset Client et serveur
                If Not Chargement_Datasets_Client_et_Serveur(CByte(p_id_table), CType(_DataServeur.Cles_a_Creer(w_pos), Integer)) Then
                    Return False
                End If

                ' Cette méthode utilise la base CRM
                If p_id_table = eSchemaTable.crmd_societe AndAlso Not Detecte_Conflit_Code_ERP_sur_Serveur("") Then
                    Return False
                End If

                ' Initialisation des données clientes à partir des données serveur
                If Not Create_dataset_Serveur(CByte(p_id_table)) Then
                    Return False
                End If

                ' On met a jour la reference client dans _dset_srv
                If Not Mise_a_jour_Reference(CType(p_id_table, Short), CType(_DataServeur.Cles_a_Creer(w_pos), Integer), 252, _DataServeur.Id_Session, 0) Then
                    Return False
                End If

                If Not Creation_Modif_Histo_Integrite(p_id_table, CType(_DataServeur.Cles_a_Creer(w_pos), Integer)) Then
                    Return False
                End If

            Next

            ' Cles_a_Creer is read again after this rebuild, so the second loop works on
            ' whatever Construit_Liste_Cle_Serveur leaves in it, not on the first list. This
            ' pass updates no progress counter.
            _DataServeur.Initialiser_Liste_Cle_Serveur(CType(p_id_table, StorageArea.eSchemaTable))

            If Not _DataServeur.Construit_Liste_Cle_Serveur Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If

            For w_pos As Integer = 0 To _DataServeur.Cles_a_Creer.Count - 1

                ' Cette méthode utilise les bases CRM et Validation
                ' Chargement du contenu des dset Client et serveur
                If Not Chargement_Datasets_Client_et_Serveur(CByte(p_id_table), CType(_DataServeur.Cles_a_Creer(w_pos), Integer)) Then
                    Return False
                End If

                ' Initialisation des données clientes à partir des données serveur
                If Not Create_dataset_Client(CByte(p_id_table)) Then
                    Return False
                End If

                ' On met a jour la reference client dans _dset_serveur_cur
                If _Flag_BaseCliente_ERP Then
                    If Not Mise_a_jour_Reference_ERP(CType(p_id_table, Short), CType(_DataServeur.Cles_a_Creer(w_pos), Integer), 252, _DataServeur.Id_Session, 0) Then
                        Return False
                    End If
                End If

            Next

        End If

        Return True

    End Function

    '-----------------------------------------------------------------------------
    Private Sub ActualiseFenetreProgression(ByVal p_pourcent As Integer, ByVal p_etat As String)

        ' Values above 100 are capped; values below 0 pass through unchanged. Setting a
        ' percentage also clears the counter string.
        If p_pourcent > 100 Then
            p_pourcent = 100
        End If

        Me._PourcentageProgression = p_pourcent
        Me._EtatProgression = p_etat
        Me._ChaineCompteurProgressionSynchro = ""

        RaiseEvent RafraichirFenetreProgression()

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub ActualiseLibelleFenetreProgression(ByVal p_etat As String)
        ' Uniquement le libellé
        Me._EtatProgression = p_etat

        RaiseEvent RafraichirFenetreProgression()

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub ActualiseChaineCompteurFenetreProgression(ByVal p_NumRowCourante As Integer, ByVal p_NbTotalRows As Integer)
        ' Gestion de l'actualisation du compteur en fonction du nombre total
        ' Et du numéro d'enregistrement courant
        Dim w_a_afficher As Boolean = False

        ' Shows the counter on every row below 20 rows, every 5 below 100, every 10 below 200,
        ' and every 20 otherwise. With 157 rows the last one shown is 150 / 157, since 157 is
        ' not a multiple of 10.
        Dim w_modulo As Short = 1
        If p_NbTotalRows < 20 Then
            w_modulo = 1
        ElseIf p_NbTotalRows < 100 Then
            w_modulo = 5
        ElseIf p_NbTotalRows < 200 Then
            w_modulo = 10
        Else
            w_modulo = 20
        End If

        If p_NumRowCourante Mod w_modulo <> 0 Then
            Exit Sub
        End If

        Me._ChaineCompteurProgressionSynchro = p_NumRowCourante & " / " & p_NbTotalRows

        RaiseEvent RafraichirFenetreProgression()

    End Sub

    ''' <summary>
    ''' A failed unlock counts as a session error and is shown to the user.
    ''' </summary>
    Public Function Suppression_Lock_Synchronisation() As Boolean

        ' Suppression du lock synchronisation
        If Not _DataServeur.Suppression_Lock_Synchronisation() Then
            _Nb_error = _Nb_error + 1
            Call f_AffMsg("Internal error : sync lock cannot be removed.", MsgBoxStyle.Critical, "Error")
            Return False
        End If

        Return True

    End Function

    Private Function Verification_Compatibilité_Versions_Bases() As Boolean

        Dim w_version_base_client As String
        Dim w_version_base_serveur As String

        ' Both sides fall back to "1.0" when the key is missing, so two bases without it pass.
        ' The test is an exact string match, so "1.10" and "1.1" differ.
        w_version_base_client = _DataServeur.ReadRegistry(False, "version_base", "1.0")
        w_version_base_serveur = _DataServeur.ReadRegistry(True, "version_base", "1.0")

        If w_version_base_client <> w_version_base_serveur Then
            _MessageErreur_Session = g_Local.GetText("_#0162", "Opération interrompue : les versions de base de données différent entre le client [%1] et le serveur [%2] !", w_version_base_client, w_version_base_serveur)
            Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True

    End Function

    Private Function Verification_Version_Serveur_A_Jour() As Boolean

        Dim w_version_base_serveur As String
        ' Comparer_Versions must return 0, so a server newer than VersionBaseActuelle also
        ' counts as not up to date.
        w_version_base_serveur = _DataServeur.ReadRegistry(True, "version_base", "1.0")

        ' Version du serveur égale à VERSIONBASEACTUELLE
        ' Le serveur est à jour
        Return StringTools.Comparer_Versions(w_version_base_serveur, StorageArea.claDataBaseScripts.VersionBaseActuelle) = 0

    End Function

    ''' <summary>
    ''' Fills _dsBase, which Creation_Session reads for SYNC and CLBU, so this must run first.
    ''' </summary>
    Private Function Controle_Identification_Base() As Boolean

        Dim w_id_base As Integer
        Dim wrow As dsBase0.crmx_baseRow

        ' SPR 2010_02
        w_id_base = CInt(Val(_DataServeur.ReadRegistry(False, "id_base", "0")))
        ' Val turns a missing or non-numeric id_base into 0. The return value of
        ' Fill_Detail_Base is not checked; an empty result is caught by the row count below.
        _dsBase = New dsBase0
        Call _DataServeur.Fill_Detail_Base(_dsBase, w_id_base)

        If _dsBase.crmx_base.Rows.Count = 0 Then
            _MessageErreur_Session = g_Local.GetText("_#0163", "Opération interrompue : La base locale n'a pas pu être identifiée par le serveur !")
            Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical)
            Return False
        End If

        wrow = CType(_dsBase.crmx_base.Rows(0), dsBase0.crmx_baseRow)

        ' An inactive base may still run a CLBU session, and Creation_Session sets it active
        ' again.
        If Not wrow.actif Then
            If _Type_session <> "CLBU" Then
                _MessageErreur_Session = g_Local.GetText("_#0164", "Cette base n'est plus active : la synchronisation est refusée.") _
                    & vbCr & g_Local.GetText("_#0165", "Contactez votre administrateur.")
                Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical)
                Return False
            End If
        End If

        ' Remote sync permission is required for every session type, including CLBU.
        If Not wrow.sync_a_distance Then
            _MessageErreur_Session = g_Local.GetText("_#0166", "Cette base n'est pas autorisée à se synchroniser : la synchronisation est refusée.") _
                 & vbCr & g_Local.GetText("_#0165", "Contactez votre administrateur.")
            Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical)
            Return False
        End If

        Return True

    End Function

    Private Function Creation_Session() As Boolean

        Dim wrow As dsSession0.crmx_sessionRow
        Dim wrow_base As dsBase0.crmx_baseRow

        ' Identification du type de session
        If _Type_session <> "SYNC" AndAlso _
            _Type_session <> "SDOC" AndAlso _
            _Type_session <> "PASS" AndAlso _
            _Type_session <> "CLBU" AndAlso _
            _Type_session <> "SVBU" AndAlso _
            _Type_session <> "ADUS" AndAlso _
            _Type_session <> "ADPA" AndAlso _
            _Type_session <> "ADPR" Then

            _MessageErreur_Session = "[Internal error] Type de session incorrect : " & _Type_session
            Call f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical)
            Return False
        End If

        ' Récupération du numéro de la session précédente
        If Not _DataServeur.Get_Session_Precedente(CType(g_DataLayer.Id_Base, Short)) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' Déclenche la création d'une nouvelle session
        If Not _DataServeur.Get_Session() Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' Formatage dataset de la table des sessions
        _dsSession = New dsSession0
        wrow = _dsSession.crmx_session.Newcrmx_sessionRow()

        With wrow
            .id_session = _DataServeur.Id_Session
            .id_base = CType(g_DataLayer.Id_Base, Short)
            .type_session = _Type_session
            .session_terminee = False
            .date_debut = DateTimeTools.NowInSeconds()
            .nb_modifs_in = 0
            .nb_modifs_out = 0
            .message = _MessageStatut_session
            .nb_erreurs = 0
            .message_erreur = "-"
        End With

        _dsSession.crmx_session.Addcrmx_sessionRow(wrow)

        ' Mise à jour en base
        If Not _DataServeur.Update_Detail_Session(_dsSession) Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return False
        End If

        ' Reaffectation de la session de démarrage à la base dans la table BASE
        If _Type_session = "SYNC" _
                Or _Type_session = "CLBU" Then
            ' Uses the row loaded by Controle_Identification_Base; if it has not run, Rows(0)
            ' throws. For SYNC and CLBU the base is set active again and tied to this session.
            wrow_base = CType(_dsBase.crmx_base.Rows(0), dsBase0.crmx_baseRow)

            wrow_base.actif = True
            wrow_base.id_session_sync = _DataServeur.Id_Session
            wrow_base.date_session_sync = DateTimeTools.NowInSeconds()
            If Not _DataServeur.Update_Detail_Base(_dsBase) Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return False
            End If
        End If

        Return True

    End Function


#End Region

End Class
