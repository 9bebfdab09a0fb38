#Region "Imports"
Imports CalreVo.Kernel
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
#End Region

Partial Public Class claAppSynchro

#Region "Declaration variables"

    '********************
    'Gestion session ADMIN
    '********************

#Region "Declaration variables"

    ' Variable permettant de gerer le fonctionnement <=> Debug ou Production
    ''' <summary>
    ''' Ids of the crms_modif rows whose changes wait in the current key group's server update.
    ''' The list is cleared at each key break.
    ''' </summary>
    Private _tab_IdModif As ArrayList

    'Variables de boucle
    Private _Flag_Creation_Detectee As Boolean
    Private _Flag_Modification_Detectee As Boolean
    Private _Flag_Reparation_Detectee As Boolean
    Private _Flag_RowModif_Modification_Effectuee As Boolean

    'Variables indiquant la présence des enregistrements Client et Serveur
    Private _Flag_Enr_Cli_Trouve As Boolean
    Private _Flag_Enr_Srv_Trouve As Boolean

    'Variables indiquant l'utilisation du code SuperUser
    Private _Flag_Super_User As Boolean

    'Variable d'historique
    Private _Histo_val_entiere_apres As Object
    Private _Histo_val_text_apres As Object
    Private _Histo_val_date_apres As Object

    'Variables de rangement de nb

    'Variables temporaires pour datasets
    Private _dsGenerique_Cli As DataSet
    Private _dsGenerique_Srv As DataSet

#End Region

#End Region

#Region "Functions"

#Region "Fonctions de synchronisation"

#Region "Management session sync PARAMETERS (START)"
    ''' <summary>
    ''' Pushes crmp_user to the server and closes the session. On a send failure the session is
    ''' closed with the error status, and False is returned whatever Termine_Session returns.
    ''' </summary>
    Private Function Termine_Administration_Users_start() As Boolean

        'Non OK : opération non concluante
        If Envoi_Une_table_Parametre_vers_Serveur("crmp_user") = False Then

            f_AffMsg([Global].g_Local.GetText("_#0107", _
                    "Une erreur a été rencontrée lors de la sauvegarde des utilisateurs sur le serveur."), _
                    MsgBoxStyle.Critical, "")

            _MessageStatut_session = "ADMIN USERS ERROR ON SENDING USERS TO SERVER"
            _Nb_error = _Nb_error + 1

            ' Mise a jour de la session
            Termine_Session()

            Return False
        Else
            _MessageStatut_session = "ADMIN USERS OK"
        End If

        'Mise en forme du message de fin
        If Termine_Session() = False Then
            ' Nb erreur mis à jour dans Termine_Session()
            f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation, "")
            Return (False)
        End If

        Return (True)
    End Function
#End Region

#Region "Management session sync PARAMETERS (START)"
    ''' <summary>
    ''' Opens an admin session. The version and identity checks come first and only count an
    ''' error. A session is created only after both pass, so no session is closed when they
    ''' fail. Once the session exists, a failure to receive the parameters closes it through
    ''' Termine_Session.
    ''' </summary>
    Private Function Debute_Administration_Start(ByVal p_Type_Session As String) As Boolean

        _Type_session = p_Type_Session

        ' -----> Edition des paramètres de synchro (v) CLI vs (^) SRV
        ' Vérification de la compatibilité des versions entre la base client et la base serveur
        If Verification_Compatibilité_Versions_Bases() = False Then
            _Nb_error = _Nb_error + 1
            Return (False)
        End If

        ' Vérification de la compatibilité des identifiants entre la base client et la base serveur
        If Controle_Identification_Base() = False Then
            _Nb_error = _Nb_error + 1
            Return (False)
        End If

        ActualiseFenetreProgression(5, [Global].g_Local.GetText("_#0104", _
                    "Création de la session"))


        ' la synchronisation de type paramètres est prioritaire
        _MessageStatut_session = "ADMIN PARAMETERS IN PROGRESS"


        'Création session(Début)
        If Creation_Session() = False Then
            _Nb_error = _Nb_error + 1

            f_AffMsg([Global].g_Local.GetText("_#0108", _
                    "Erreur rencontree en création de session."), _
                    MsgBoxStyle.Exclamation, "")

            Return (False)
        End If


        'Envoi paramètres du Serveur vers Client
        If Envoi_de_Toutes_les_tables_Parametres_vers_Client(2) = False Then

            f_AffMsg([Global].g_Local.GetText("_#0106", _
                    "Une erreur a été rencontrée lors de la récuperation des tables de paramétrage."), _
                    MsgBoxStyle.Critical, "")

            _MessageStatut_session = "ADMIN PARAMETERS ERROR ON RECIEVING PARAMETERS"
            _Nb_error = _Nb_error + 1

            ' Mise a jour de la session
            Termine_Session()

            Return False
        End If

        Return (True)
    End Function

    'Cette méthode signifie la fin du traitement fin1 ou fin2
    Private Function Termine_Administration_Parametres_start(ByVal p_Flag_Modif As Boolean) As Boolean

        ' Uniquement si on doit propager les modifs
        If p_Flag_Modif = True Then

            'Envoi paramètres du Client vers Serveur
            'Non OK : opération non concluante
            If Envoi_de_Toutes_les_tables_Parametres_vers_Serveur() = False Then

                f_AffMsg([Global].g_Local.GetText("_#0109", _
                        "Une erreur a été rencontrée lors de la sauvegarde des paramètres sur le serveur."), _
                        MsgBoxStyle.Critical, "")

                _MessageStatut_session = "ADMIN PARAMETERS ERROR ON SENDING PARAMETERS TO SERVER"
                _Nb_error = _Nb_error + 1

                ' Mise a jour de la session
                Termine_Session()

                Return False
            End If

        End If

        'Execution des traitements en attente
        'Non OK : opération non concluante
        If Traitement_Executer_Session_En_Cours() = False Then

            f_AffMsg([Global].g_Local.GetText("_#0178", _
                    "Une erreur a été rencontrée lors l'éxécution des traitements en attente."), _
                    MsgBoxStyle.Critical, "")

            _MessageStatut_session = "SYNC ERROR ON THE DATABASE UPDATE PROCESS"
            _Nb_error = _Nb_error + 1

            ' Mise a jour de la session
            Termine_Session()

            Return (False)

        End If

        'Faire trapper les erreurs dans traitement
        _MessageStatut_session = "ADMIN PARAMETERS OK"

        'Mise en forme du message de fin
        If Termine_Session() = False Then
            ' Nb erreur mis à jour dans Termine_Session()
            f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation, "")
            Return (False)
        End If

        Return (True)
    End Function
#End Region

#Region "Management sync tables"

    ''' <summary>
    ''' Sends each parameter table in turn and stops at the first failure, leaving later tables
    ''' unsent. _Tables is read from index 1 to _NbTablesParametre, so index 0 is not used here.
    ''' </summary>
    Private Function Envoi_de_Toutes_les_tables_Parametres_vers_Serveur() As Boolean

        Dim wi As Int16

        _BasesProgression = _NomBaseLocale & " ---> " & _DataServeur.Srv_DataBaseName
        ' Traitement table par table
        For wi = 1 To _NbTablesParametre
            ' Progress rises by 2 per table from 11. For example, the 1st table shows 11 and
            ' the 3rd shows 15.
            ActualiseFenetreProgression(9 + 2 * wi, [Global].g_Local.GetText("_#0087", _
                        "Synchronisation de") & " : " & _Tables(wi))


            ' Traitement de cas Spécial : tables silencieuse !
            If _Tables(wi) = "crmp_commune_fr" Then
                If Envoi_de_commune_fr_vers_Serveur() = False Then
                    Return (False)
                End If
            Else
                If Envoi_Une_table_Parametre_vers_Serveur(_Tables(wi)) = False Then
                    Return (False)
                End If
            End If

        Next wi

        Return (True)
    End Function

    ''' <summary>
    ''' Sends crmp_commune_fr only when the two registry versions differ. The defaults differ
    ''' ("0" and "1"), so the table is sent if neither value exists.
    ''' </summary>
    Private Function Envoi_de_commune_fr_vers_Serveur() As Boolean
        Dim sVersionDataClient As String
        Dim sVersionDataServeur As String
        sVersionDataClient = _DataServeur.ReadRegistry(False, "version_data_commune_fr", "0")
        sVersionDataServeur = _DataServeur.ReadRegistry(True, "version_data_commune_fr", "1")

        If sVersionDataClient <> sVersionDataServeur Then

            'Non OK : opération non concluante
            If Envoi_Une_table_Parametre_vers_Serveur("crmp_commune_fr") = False Then
                Return (False)
            End If

            ' Written only after a successful send, so a failed send is tried again next time.
            ' Once the values are equal, later runs skip the table until the value read with
            ' False changes.
            _DataServeur.WriteRegistry(True, "version_data_commune_fr", sVersionDataClient)
        End If

        Return (True)
    End Function
#End Region

#Region "Management generic sync tables"
    ''' <summary>
    ''' Copies one parameter table from the server to the client. The client dataset is cloned
    ''' from the filled server one, so both share its structure without its rows. It is then
    ''' filled from the client before the server data is merged into it.
    ''' </summary>
    Private Function Envoi_Une_table_Parametre_vers_Client(ByVal p_nom_table As String) As Boolean
        ' Chargement du Liste_Generique dans le ds
        '-----------------------------------------
        ' Préparation des datasets ADO.NET
        _dsGenerique_Srv = New DataSet
        ' Charge dans le ds le modèle de données pour l'affichage et la modif de la table Liste_Generique
        _DataServeur.Init_Liste_Generique_Srv(_dsGenerique_Srv, p_nom_table)
        ' Lancement de la requete : charge effectivement le ds
        If _DataServeur.Fill_Liste_Generique_Srv(_dsGenerique_Srv) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If
        ' Repositionnement des colonnes pour un future update
        _DataServeur.Init_Liste_Generique_Srv(_dsGenerique_Srv, p_nom_table)

        ' Créer le dataset Conteneur
        _dsGenerique_Cli = _dsGenerique_Srv.Clone()
        ' Charge dans le ds le modèle de données pour l'affichage et la modif de la table Liste_Generique
        _DataServeur.Init_Liste_Generique_Cli(_dsGenerique_Cli, p_nom_table)

        ' Lancement de la requete : charge effectivement le ds
        If _DataServeur.Fill_Liste_Generique_Cli(_dsGenerique_Cli) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If

        ' Lancement de la synchro paramètres
        If Merge_Dataset_Liste(_dsGenerique_Srv, _dsGenerique_Cli) = False Then
            Return (False)
        End If

        ' Lancement de la requete : mrj de la table source
        If _DataServeur.Update_Liste_Generique_Cli(_dsGenerique_Cli) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If

        ' Libére les datasets inutiles
        _dsGenerique_Cli.Dispose()
        _dsGenerique_Srv.Dispose()

        Return (True)
    End Function

    ''' <summary>
    ''' Mirror of the method above. The client table is read first and merged onto the server
    ''' copy, then the server is updated.
    ''' </summary>
    Private Function Envoi_Une_table_Parametre_vers_Serveur(ByVal p_nom_table As String) As Boolean

        ' Chargement du Liste_Generique dans le ds
        '-----------------------------------------
        ' Préparation des datasets ADO.NET
        _dsGenerique_Cli = New DataSet
        ' Charge dans le ds le modèle de données pour l'affichage et la modif de la table Liste_Generique
        _DataServeur.Init_Liste_Generique_Cli(_dsGenerique_Cli, p_nom_table)
        ' Lancement de la requete : charge effectivement le ds
        If _DataServeur.Fill_Liste_Generique_Cli(_dsGenerique_Cli) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If
        ' Repositionnement des colonnes pour un future update
        _DataServeur.Init_Liste_Generique_Cli(_dsGenerique_Cli, p_nom_table)

        ' Créer le dataset Conteneur
        _dsGenerique_Srv = _dsGenerique_Cli.Clone()
        ' Charge dans le ds le modèle de données pour l'affichage et la modif de la table Liste_Generique
        _DataServeur.Init_Liste_Generique_Srv(_dsGenerique_Srv, p_nom_table)

        ' Lancement de la requete : charge effectivement le ds
        If _DataServeur.Fill_Liste_Generique_Srv(_dsGenerique_Srv) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If

        ' Lancement de la synchro paramètres
        If Merge_Dataset_Liste(_dsGenerique_Cli, _dsGenerique_Srv) = False Then
            Return (False)
        End If

        ' Lancement de la requete : mrj de la table source
        If _DataServeur.Update_Liste_Generique_Srv(_dsGenerique_Srv) = False Then
            _MessageErreur_Session = _DataServeur.ErrorMsg
            Return (False)
        End If

        ' Libére les datasets inutiles
        _dsGenerique_Cli.Dispose()
        _dsGenerique_Srv.Dispose()

        Return (True)
    End Function
#End Region

#Region "Management sync DATA finctions (fin2 SRC = Client)"

    ''' <summary>
    ''' Pushes every pending crms_modif row of one table to the server. Rows are handled in
    ''' groups by id_cle_table, and a group starts whenever the key differs from the previous
    ''' row's key, so rows of one key are expected to be consecutive. A group's server update is
    ''' sent only when the next group starts or after the loop. Its modif rows are removed only
    ''' once that update succeeds. The first failure ends the loop, but crms_modif is still
    ''' updated after the Try block.
    ''' </summary>
    Private Function Envoi_Une_table_Donnees_vers_Serveur(ByVal p_id_table As Integer) As Boolean
        Dim llQuit As Boolean = False
        Dim loDsmodif As New dsModif0

        ' -1 makes the first row always start a new group, as long as no id_cle_table equals
        ' -1.
        Dim li_table_id_ant As Integer = -1

        Dim li_MaxRowModifTotalAsuppr As Integer
        Dim li_MaxRowModifAsuppr As Integer

        Dim li_CtrlPartitionSrc As Integer
        Dim li_CtrlMaxPartitionSource As Integer

        _tab_IdModif = New ArrayList

        'Début des variables de boucle
        _Flag_Creation_Detectee = False
        _Flag_Modification_Detectee = False
        _Flag_Reparation_Detectee = False
        _Flag_RowModif_Modification_Effectuee = False

        'Début des variables indiquant la présence des enregistrements Client et Serveur
        _Flag_Enr_Cli_Trouve = False
        _Flag_Enr_Srv_Trouve = False


        Try

            ' Préparation du dataset
            If _DataServeur.Fill_Liste_Modif(loDsmodif, p_id_table) = False Then
                _MessageErreur_Session = _DataServeur.ErrorMsg
                Return (False)
            End If

            ' Traitement des lignes crms_modif par ordre d'id_cle_table
            li_MaxRowModifTotalAsuppr = loDsmodif.crms_modif.Count
            li_MaxRowModifAsuppr = 0

            ' (MultiSite) on joint la table partitaire et ses enregistrements(Client)
            For Each r_crms_modif1 As dsModif0.crms_modifRow In loDsmodif.crms_modif
                li_MaxRowModifAsuppr += 1
                ActualiseChaineCompteurFenetreProgression(li_MaxRowModifAsuppr, li_MaxRowModifTotalAsuppr)
                ' Per-row reset. The history "after" values go back to DBNull so a row never
                ' inherits the previous row's values, and the change flag tells the
                ' modification handler whether this row changed anything.
                _Flag_RowModif_Modification_Effectuee = False
                _Histo_val_entiere_apres = DBNull.Value
                _Histo_val_text_apres = DBNull.Value
                _Histo_val_date_apres = DBNull.Value

                ' L'enregistrement CRM est traité, par contre il y a eu rupture de cle. Il faut donc
                ' mettre a jour l'enregistrement de la cle precedente avant de continuer
                If r_crms_modif1.id_cle_table <> li_table_id_ant _
                            Or _Flag_Reparation_Detectee = True Then

                    'Modif : En cas de "crms_table fille = crms_table_mere" 
                    'Faire la mise à jour de la Clé Mère, 
                    'avant de passer à la Clé Fille

                    If _Flag_Modification_Detectee Then

                        ' Lancement de la requete : mrj de la table source
                        If Update_dataset_serveur(p_id_table) = False Then
                            ' Clearing the flag keeps the block after the loop from sending
                            ' the same update again. The ids in _tab_IdModif are not deleted,
                            ' so those modif rows stay pending for a later run.
                            _Flag_Modification_Detectee = False
                            ' Ne pas purger le rowmodif clé suivante ==> creation échouée
                            llQuit = True
                            GoTo traitement_suivant
                        End If

                        ' -----> Suppression des lignes crms_modifs associées 
                        For Each li_CtrlPartitionSrc In _tab_IdModif
                            ' Suppression du row crm_modif traite
                            loDsmodif.crms_modif.DeleteByid_modif(li_CtrlPartitionSrc)
                        Next

                        ' Maj compteur création
                        _Nb_enr_out = _Nb_enr_out + 1

                    End If

                    ' Reinialisation des flags de boucle
                    _tab_IdModif.Clear()

                    ' A repair also forces a break on the same key, and the repair flag is
                    ' cleared here once it has done so.
                    _Flag_Creation_Detectee = False
                    _Flag_Modification_Detectee = False
                    _Flag_Reparation_Detectee = False

                    'Reinitialisation des flags d'existence
                    _Flag_Enr_Cli_Trouve = False
                    _Flag_Enr_Srv_Trouve = False

                    ' Modifie le n° de courant
                    li_table_id_ant = r_crms_modif1.id_cle_table

                    ' Chargement des 2 enregistrements de la cle suivante
                    If Chargement_Datasets_Client_et_Serveur(p_id_table, r_crms_modif1.id_cle_table) = False Then
                        ' The datasets for the new key could not be loaded, so the loop stops
                        ' before touching its rows.
                        llQuit = True
                        GoTo traitement_suivant
                    End If

                End If

                'Vérification de la cohérance des données client et serveur avant Insert ou Uodate
                Select Case r_crms_modif1.id_colonne

                    Case 250
                        ' ***************
                        ' *** Création
                        ' ***************

                        ' Fusion de la ligne de la table Generique
                        If Creation_Un_Enregistrement_Serveur(r_crms_modif1) = False Then
                            llQuit = True
                            GoTo traitement_suivant
                        End If

                    ' Column modifications carry a column index from 1 to 200, while 250 marks
                    ' a creation.
                    Case 1 To 200
                        ' *****************
                        ' *** Modification
                        ' *****************

                        ' Fusion de la ligne de la table Generique
                        If Modification_Un_Enregistrement_Serveur(r_crms_modif1) = False Then
                            llQuit = True
                            GoTo traitement_suivant
                        End If

                    ' An unknown column shows an error but does not stop the loop. The row is
                    ' not deleted, so it stays in crms_modif.
                    Case Else

                        _MessageErreur_Session = "Internal error : Unknown id_colonne :" & r_crms_modif1.id_colonne
                        f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "")

                End Select
            Next
' Reached when the loop ends normally and by every GoTo. The pending update of the last group is
' sent only when nothing has failed.
traitement_suivant:

            ' Traitement de la derniere cle
            If _Flag_Modification_Detectee _
                        And llQuit = False Then

                ' Lancement de la requete : mrj de la table source
                If Update_dataset_serveur(p_id_table) = False Then
                    ' On failure the ids of the last group are not deleted, so those rows
                    ' remain pending.
                    llQuit = True
                Else
                    ' -----> Suppression des lignes crms_modifs associées 
                    For Each li_CtrlMaxPartitionSource In _tab_IdModif
                        ' Suppression du row crm_modif traite
                        loDsmodif.crms_modif.DeleteByid_modif(li_CtrlMaxPartitionSource)
                    Next
                    ' Maj compteur création
                    _Nb_enr_out = _Nb_enr_out + 1
                End If

                'Remise à false de la modif dès que traitée
                _Flag_Modification_Detectee = False

            End If

        Catch objException As Exception
            ' li_table_id_ant is the key of the group being handled when the exception
            ' occurred, or -1 if none had started.
            _MessageErreur_Session = "Internal error (table " & p_id_table & " / cle #" & li_table_id_ant & ") : " & vbNewLine & objException.Message & vbNewLine & objException.StackTrace
            llQuit = True
            f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "")
        End Try

        ' --------------- Traitement ok -> suppression définitive de crms_modif
        If _DataServeur.Update_Liste_Modif(loDsmodif) = False Then
            ' MAJ Nb erreurs
            _MessageErreur_Session = _DataServeur.ErrorMsg
            ' The crms_modif update above runs after success, failure and exceptions alike, so
            ' rows already deleted in this run are purged even when the table stops early.
            ' Only this failure adds to _Nb_error in this method.
            _Nb_error = _Nb_error + 1
            llQuit = True
        End If

        If llQuit = True Then
            Return (False)
        End If

        ' -----> Controle d'intégrité dans la table Generique
        If Controle_Integrite_IDBase_Client_vers_Serveur(p_id_table) = False Then
            Return (False)
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Handles one creation row of the current key group. Four conflicts are tested in order: a
    ''' second creation, a creation after a modification, a record missing on the client, and a
    ''' record already on the server. Each one can be ignored through Ignorer_Erreur_Synchro,
    ''' which deletes the row. Otherwise False leaves the row pending and stops the table.
    ''' </summary>
    Private Function Creation_Un_Enregistrement_Serveur(ByRef p_row_modif As dsModif0.crms_modifRow) As Boolean
        Static _Flags_erreurs_synchro() As Boolean

        ' One "Yes to all" choice per conflict kind, indices 0 to 4. Because the array is
        ' Static, it and any choice made stay for later calls on the same instance, across
        ' keys and tables.
        If _Flags_erreurs_synchro Is Nothing Then ReDim _Flags_erreurs_synchro(4)

        If _Flag_Creation_Detectee Then
            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT IN
            ' *** Creation d'un enregistrement inexistant sur le serveur
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : a creation should not be found two times." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            ' Ignoring removes the modif row, so this creation is dropped for good once
            ' crms_modif is updated.
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _Flags_erreurs_synchro(0)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If

        ElseIf _Flag_Modification_Detectee Then
            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT IN
            ' *** Modification d'un enregistrement qui vient d'etre cree
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : a creation should not be found after a modification." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _Flags_erreurs_synchro(1)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If

        ElseIf _Flag_Enr_Cli_Trouve = False Then
            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT IN
            ' *** Creation d'une ligne inexistante sur le client
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : cannot create a server record that do not exists on the client." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _Flags_erreurs_synchro(2)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If

        ElseIf _Flag_Enr_Srv_Trouve = True Then
            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT CONFLIT IN
            ' *** d'une creation d'enreg client alors que l'enreg existe deja sur le serveur     
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : cannot create a server record that already exists." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _Flags_erreurs_synchro(3)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If

        Else
            ' ****************************************************
            ' *** LANCEMENT DES CONTROLES DE CLEES 
            ' *** Creation d'un enr client non synchro sur le serveur 
            ' ****************************************************

            If p_row_modif.id_table = eSchemaTable.crmd_societe Then
                ' Controle validité code ERP
                If Detecte_Conflit_Code_ERP_sur_Serveur("") = False Then Return False
            End If

            ' Controle validité index 
            If Detecte_Conflit_Index_sur_Serveur(p_row_modif.id_table) = False Then
                _MessageErreur_Session = "[Internal error] Error in conflict research " & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
                If Ignorer_Erreur_Synchro(_MessageErreur_Session, _Flags_erreurs_synchro(4)) Then
                    p_row_modif.Delete()
                    Return True
                Else
                    Return False
                End If
            End If

            ' This flag was False on entry to this branch, so only the calls above can have
            ' set it. True means the client record is merged onto that server record instead
            ' of a new one being created.
            If _Flag_Enr_Srv_Trouve = True Then
                ' Fusion de la ligne de la table Generique
                If Fusionne_dataset_Client_sur_Serveur _
                        (p_row_modif.id_table, p_row_modif.id_cle_table, p_row_modif.id_modif) = False Then
                    Return (False)
                End If
            Else
                ' Cr d virtuel de l'enr serveur
                If Create_dataset_Serveur(p_row_modif.id_table) = False Then
                    ' The new server record is marked as a creation, which enables the
                    ' reference update and history row below. After a merge they are skipped
                    ' unless the merge itself set the flag.
                    Return (False)
                End If

                ' _Flag_Creation_Detectee = Gestion automatique de création dans la procedure
                ' Creation_Enregistrement_Serveur

                _Flag_Creation_Detectee = True

            End If

            ' Maj reference de cles 
            If _Flag_Creation_Detectee Then

                ' Mise à jour des références entre enregistrements
                If Mise_a_jour_Reference(p_row_modif.id_table, _
                            p_row_modif.id_cle_table, _
                            p_row_modif.id_colonne, _
                            _DataServeur.Id_Session, _
                            p_row_modif.id_modif) = False Then
                    Return (False)
                End If

                ' Creation de la ligne crms_modif histo
                Creation_Modif_Histo(p_row_modif)

            End If

        End If

        'Deembrayage d'un enr client pour eviter le travail par chunk
        p_row_modif.Delete()

        ' Every successful path deletes the row, so it is purged with the crms_modif update. A
        ' creation is never added to _tab_IdModif.
        Return True
    End Function

    ''' <summary>
    ''' Handles one column modification of the current key group. An applied change is not
    ''' deleted here. Its id_modif is kept in _tab_IdModif, and the row is removed only after
    ''' the group's server update succeeds.
    ''' </summary>
    Private Function Modification_Un_Enregistrement_Serveur(ByRef p_row_modif As dsModif0.crms_modifRow) As Boolean
        Static _flags_erreurs_synchro() As Boolean

        ' Two "Yes to all" slots, kept for the instance's lifetime like the ones in the
        ' creation handler.
        If _flags_erreurs_synchro Is Nothing Then
            ReDim _flags_erreurs_synchro(1)
        End If

        If _Flag_Creation_Detectee Then


            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT
            ' *** Creation puis modification d'un enregistrement
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : a modification should not be found after a creation." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _flags_erreurs_synchro(0)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If

        ElseIf _Flag_Enr_Cli_Trouve = False Then

            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT
            ' *** Modif d'une ligne inexistante sur le client
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : cannot modify a record that do not exists on the client." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            If Ignorer_Erreur_Synchro(_MessageErreur_Session, _flags_erreurs_synchro(1)) Then
                p_row_modif.Delete()
                Return True
            Else
                Return False
            End If
        ElseIf _Flag_Enr_Srv_Trouve = False Then

            ' ****************************************************
            ' *** LANCEMENT DU TRAITEMENT DE CONFLIT
            ' *** Modification d'un enregistrement qui n'existe pas sur le serveur
            ' ****************************************************
            _MessageErreur_Session = "[Internal error] crms_modif : cannot modify a record that do not exists on the server." & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
            f_AffMsg(_MessageErreur_Session, MsgBoxStyle.Critical, "Error")
            ' This conflict does not go through Ignorer_Erreur_Synchro. The user is asked
            ' directly whether to turn the modification into a creation, and answering No
            ' returns False and leaves the row pending.
            If f_AffMsg("[Auto correct] Do you want to create the record on the server ?", _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
                ' modification doit devenir création
                p_row_modif.id_colonne = 253

                ' From here id_colonne is 253, which is neither 250 nor 1 to 200, and that
                ' value is what Mise_a_jour_Reference receives below.
                If p_row_modif.id_table = eSchemaTable.crmd_societe Then
                    ' Controle validité code ERP
                    If Detecte_Conflit_Code_ERP_sur_Serveur("") = False Then Return False
                End If

                ' Controle validité index 
                If Detecte_Conflit_Index_sur_Serveur(p_row_modif.id_table) = False Then
                    ' In this path a failed conflict search stops without offering to ignore
                    ' it.
                    _MessageErreur_Session = "[Internal error] Error in conflict research " & vbNewLine & "[id_modif = " & p_row_modif.id_modif & "]"
                    Return False
                End If

                If _Flag_Enr_Srv_Trouve = True Then
                    ' Fusion de l'enr client avec l'enr serveur existant
                    If Fusionne_dataset_Client_sur_Serveur _
                                (p_row_modif.id_table, p_row_modif.id_cle_table, p_row_modif.id_modif) = False Then
                        Return False
                    End If
                Else
                    ' Cr d virtuel de l'enr serveur
                    If Create_dataset_Serveur(p_row_modif.id_table) = False Then Return False

                    ' Mise à jour des références entre enregistrements
                    If Mise_a_jour_Reference(p_row_modif.id_table, _
                                p_row_modif.id_cle_table, _
                                p_row_modif.id_colonne, _
                                _DataServeur.Id_Session, _
                                p_row_modif.id_modif) = False Then Return False

                    ' Creation de la ligne crms_modif histo
                    If Creation_Modif_Histo_Reparation(p_row_modif.id_table, _
                                                       p_row_modif.id_cle_table, _
                                                       p_row_modif.id_modif) = False Then Return False
                    ' Forces a key break on the next row even if it has the same id_cle_table,
                    ' so the caller reloads both records after the server record has been
                    ' created.
                    _Flag_Reparation_Detectee = True
                End If

                ' Deembrayage de l'enreg client
                p_row_modif.Delete()

                ' The row is deleted directly instead of being kept in _tab_IdModif.
                Return True
            Else
                Return False
            End If
        Else

            ' The ERP code is checked only for column 1 of table 1, against the new text
            ' value.
            If p_row_modif.id_table = eSchemaTable.crmd_societe _
                        And p_row_modif.id_colonne = 1 Then
                If Detecte_Conflit_Code_ERP_sur_Serveur(p_row_modif.val_text) = False Then
                    Return False
                End If
            End If

            ' On veut copier toutes les infos de tte la ligne de crms_modif
            ' Synchro du row de modif : client vers serveur
            If Actualise_dataset_client_ou_serveur(p_row_modif.id_table, _
                                                p_row_modif.id_cle_table, _
                                                p_row_modif.id_colonne, _
                                                True) = False Then
                Return False
            End If

            ' The caller resets this flag for every row, so True reflects a change made while
            ' handling this row.
            If _Flag_RowModif_Modification_Effectuee = True Then

                ' Mise à jour des références entre enregistrements
                If Mise_a_jour_Reference(p_row_modif.id_table, _
                            p_row_modif.id_cle_table, _
                            p_row_modif.id_colonne, _
                            _DataServeur.Id_Session, _
                            p_row_modif.id_modif) = False Then
                    Return (False)
                End If

                ' Creation de la ligne crms_modif histo
                Creation_Modif_Histo(p_row_modif)

                ' Indique que l'enregistrement va etre update
                _Flag_Modification_Detectee = True

                ' Recupere l'id_modif de la ligne traitee
                ' Sauvegarde id_modif du row crms_modif traite
                _tab_IdModif.Add(p_row_modif.id_modif)

            Else
                ' Nothing changed on the server, so the row is dropped at once.
                p_row_modif.Delete()
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Decides whether a sync conflict is skipped. Outside super-user mode, or in batch mode,
    ''' it shows the error and returns False. In super-user mode a slot already set to "Yes to
    ''' all" is skipped silently. Otherwise the user chooses Yes (skip once), Yes to All (skip
    ''' and set the caller's slot) or No.
    ''' </summary>
    Private Function Ignorer_Erreur_Synchro(ByVal p_MessageErreur As String, ByRef p_OuiPourTous As Boolean) As Boolean
        'ParamÈtres  : p_MessageErreur : Message d'erreur dÈtaillÈ
        '            : p_OuiPourTous : 1 => consiégnation de tous les fichiers avec erreur
        '            :                 0 => si ignorÈ PUIS ON "CONSIGNE TOUT"

        If Not _Flag_Super_User _
                    OrElse _oBag.GlobalInfo.ModeBatch Then
            ' Message erreur sur alerte classique ou batch -> ignore l'erreur
            f_AffMsg(p_MessageErreur, MsgBoxStyle.Critical, "Error")
            Return (False)

        Else
            ' Message erreur sur alerte auto -> ignore l'erreur
            If p_OuiPourTous Then
                Return True
            Else
                ' The question is appended to the _MessageErreur_Session field, not to
                ' p_MessageErreur. Callers pass that field, and it keeps the extra text after
                ' the call.
                _MessageErreur_Session = _MessageErreur_Session & vbCr & "Do you want to ignore this error ?"

                Select Case frmMsgBox.ShowMsg(_MessageErreur_Session, "", "Yes", "Yes to All", "No", eMsgBoxIcon.Question, "Error [Super User Mode]")
                    Case eMsgBoxResult.Button2
                        Return (True)

                    ' Other is handled as "Yes to All", and setting the ByRef flag writes into
                    ' the caller's Static array.
                    Case eMsgBoxResult.Button3
                        p_OuiPourTous = True
                        Return (True)

                    Case Else
                        Return (False)
                End Select
            End If

        End If
    End Function

#End Region

#End Region

#End Region

End Class
