' Declares a client database to the server and moves parameter tables, registry values and data
' tables between the server and the local database. The public entry points open the connection
' with Initialize, check that the server is enabled and that its version is current, read the
' server options, and close the connection with Terminate. A declaration must run in order:
' Debute_DeclarationBaseCliente creates a synchronisation lock and leaves the connection open,
' Effectue_DeclarationBaseCliente or its ERP variant registers the base, and
' Termine_DeclarationBaseCliente removes the lock and disconnects. The private transfer methods
' copy parameter tables, copy selected registry keys, and push then pull data tables in a fixed
' sequence. Each transfer step updates the progress gauge and stops at the first failure.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Partial Public Class claAppSynchro
    'local variable(s) to hold property value(s)

    Private _BasesProgression As String
    ''' <summary>
    ''' Base identifier that the ERP declaration passes to WriteBaseRegistry; this file only reads
    ''' it.
    ''' </summary>
    Private _ID_Base_Attribue As Integer
    ''' <summary>
    ''' When True, most progress steps show a localized table label; when False they pass empty
    ''' text. The notes and attachment steps show their label either way.
    ''' </summary>
    Private _Flag_SynchroAvecCRM As Boolean

    ''' <summary>
    ''' Cleared at the start of Controle_Version_Serveur and filled only on its failure paths, so
    ''' callers read it after a False result.
    ''' </summary>
    Private _ErrorMsg As String
    ''' <summary>
    ''' Upper bound of the parameter-table loop; the loop reads _Tables from index 1 to this count,
    ''' so index 0 is never used here.
    ''' </summary>
    Private _NbTablesParametre As Short
    ''' <summary>
    ''' Parameter table names, read by index from 1 to _NbTablesParametre; the array must hold at
    ''' least _NbTablesParametre + 1 elements.
    ''' </summary>
    Private _Tables() As String

#Region "Base"

    ''' <summary>
    ''' Silent counterpart of TesterConnexionServeur: shows no message box and reports the reason
    ''' through _ErrorMsg. Terminate is called on every path after a successful Initialize, but not
    ''' when Initialize itself fails.
    ''' </summary>
    Public Function Controle_Version_Serveur() As Boolean
        _ErrorMsg = ""

        If Not Me.Initialize() Then
            _ErrorMsg = g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.")
            Controle_Version_Serveur = False
            Exit Function
        End If

        ' Only a reachable server gets the version check, so a failure here always needs the
        ' Terminate that follows.
        If Not Me.Verification_Version_Serveur_A_Jour() Then
            _ErrorMsg = g_Local.GetText("_#0253", "La base serveur doit auparavant être mise à jour.")
            Me.Terminate()
            Controle_Version_Serveur = False
            Exit Function
        End If

        Me.Terminate()

        Controle_Version_Serveur = True
    End Function

    ''' <summary>
    ''' First step of a declaration. On success the connection stays open and the lock is held, so
    ''' the caller must later call Termine_DeclarationBaseCliente. Every failure is shown to the
    ''' user in a critical message box. The result is the outcome of Creation_Lock_Synchronisation.
    ''' </summary>
    Public Function Debute_DeclarationBaseCliente() As Boolean
        Dim l_Msg1 As String
        Dim l_Msg2 As String

        ' Resets the session counters and messages so the session report covers only this run.
        _Nb_error = 0
        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""

        If Not Me.Initialize() Then
            f_AffMsg(g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.") + vbCr + g_Local.GetText("_#0454", "Veuillez vérifier votre connexion réseau et la disponibilité de ce serveur."), MsgBoxStyle.Critical, "")
            Debute_DeclarationBaseCliente = False
            Exit Function
        End If

        ' A reachable server can still be flagged as disabled (maintenance); that state refuses
        ' the declaration and closes the connection.
        If Not _DataServeur.Srv_Enabled Then
            l_Msg1 = g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.")
            l_Msg2 = g_Local.GetText("_#0198", "Le serveur est actuellement en maintenance.")
            f_AffMsg(l_Msg1 & vbCrLf & l_Msg2, MsgBoxStyle.Critical, "")
            Me.Terminate()
            Debute_DeclarationBaseCliente = False
            Exit Function
        End If

        If Not Me.Verification_Version_Serveur_A_Jour() Then
            l_Msg2 = g_Local.GetText("_#0159", "Echec de la déclaration du poste auprès du serveur !") + vbCrLf + g_Local.GetText("_#0253", "La base serveur doit auparavant être mise à jour.")
            f_AffMsg(l_Msg2, MsgBoxStyle.Critical, "")
            Me.Terminate()
            Debute_DeclarationBaseCliente = False
            Exit Function
        End If

        ' Server options and cube options are read before the lock is taken, using the connection
        ' that is still open.
        Me.f_Lire_Options_Serveur()
        Me.f_Lire_OptionsCube_Serveur()

        Debute_DeclarationBaseCliente = Me.Creation_Lock_Synchronisation()
    End Function

    ''' <summary>
    ''' Runs between Debute_ and Termine_DeclarationBaseCliente. p_mode_silencieux suppresses only
    ''' the success message; a failure is always shown.
    ''' </summary>
    Public Function Effectue_DeclarationBaseCliente(ByVal p_nom_base As String, ByVal p_nom_machine As String, ByVal p_nom_proprietaire As String, _
                                                    ByVal p_mode_silencieux As Boolean) As Boolean
        Dim l_Bool As Boolean = False

        If Me.Creation_crmx_base(p_nom_base, p_nom_machine, p_nom_proprietaire) Then
            If Not p_mode_silencieux Then
                f_AffMsg(g_Local.GetText("_#0158", "La déclaration du poste auprès du serveur a été réalisée avec succès."), MsgBoxStyle.Information, "")
            End If
            l_Bool = True
        Else
            f_AffMsg(g_Local.GetText("_#0159", "Echec de la déclaration du poste auprès du serveur !"), MsgBoxStyle.Critical, "")
        End If

        Effectue_DeclarationBaseCliente = l_Bool
    End Function

    ''' <summary>
    ''' ERP variant of the declaration. It always shows the success message, and after a successful
    ''' Creation_crmx_base_ERP it stores two traceability settings for the base in
    ''' _ID_Base_Attribue.
    ''' </summary>
    Public Function Effectue_DeclarationBaseClienteERP(ByVal p_nom_base As String, ByVal p_nom_machine As String, ByVal p_datasourcename As String, ByVal p_nom_erp As String) As Boolean
        Dim l_Bool As Boolean = False

        If Me.Creation_crmx_base_ERP(p_nom_base, p_nom_machine, p_datasourcename, p_nom_erp) Then
            ' CStr(True) yields the string "True", which is what gets stored for both keys.
            Me._DataServeur.WriteBaseRegistry(_ID_Base_Attribue, "tracabilite_erp_societe", CStr(True))
            Me._DataServeur.WriteBaseRegistry(_ID_Base_Attribue, "tracabilite_erp_contact", CStr(True))

            f_AffMsg(g_Local.GetText("_#0158", "La déclaration du poste auprès du serveur a été réalisée avec succès."), MsgBoxStyle.Information, "")
            l_Bool = True
        Else
            f_AffMsg(g_Local.GetText("_#0159", "Echec de la déclaration du poste auprès du serveur !"), MsgBoxStyle.Critical, "")
        End If

        Effectue_DeclarationBaseClienteERP = l_Bool
    End Function

    ''' <summary>
    ''' Removes the lock before Terminate, so the lock is deleted while the session opened by
    ''' Debute_DeclarationBaseCliente is still active.
    ''' </summary>
    Public Sub Termine_DeclarationBaseCliente()
        Me.Suppression_Lock_Synchronisation()
        Me.Terminate()
    End Sub

    ''' <summary>
    ''' p_Muet suppresses every message box; p_Disponible makes a server in maintenance count as a
    ''' failure. For example, with p_Muet = True and p_Disponible = False, a reachable server in
    ''' maintenance returns True without any message. On success the options are refreshed and the
    ''' connection is closed again.
    ''' </summary>
    Public Function TesterConnexionServeur(ByVal p_Muet As Boolean, ByVal p_Disponible As Boolean) As Boolean
        Dim l_Titre As String
        Dim l_Msg1 As String
        Dim l_Msg2 As String

        l_Msg1 = g_Local.GetText("_#0242", "Connexion")
        l_Titre = l_Msg1

        ' On a connection failure the detail from _DataServeur.ErrorMsg is appended after a blank
        ' line, and Terminate is not called.
        If Not Me.Initialize() Then
            If Not p_Muet Then
                l_Msg1 = g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.")
                l_Msg1 = l_Msg1 & vbCrLf & vbCrLf & _DataServeur.ErrorMsg
                f_AffMsg(l_Msg1, MsgBoxStyle.Critical, l_Titre)
            End If
            Return False
        End If

        If p_Disponible AndAlso Not _DataServeur.Srv_Enabled Then
            If Not p_Muet Then
                l_Msg1 = g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.")
                l_Msg2 = g_Local.GetText("_#0198", "Le serveur est actuellement en maintenance.")
                f_AffMsg(l_Msg1 & vbCrLf & l_Msg2, MsgBoxStyle.Critical, l_Titre)
            End If

            Me.Terminate()
            Return False
        End If

        Me.f_Lire_Options_Serveur()
        Me.f_Lire_OptionsCube_Serveur()

        Me.Terminate()

        If Not p_Muet Then
            l_Msg1 = g_Local.GetText("_#0160", "La connexion avec le serveur a été réalisée avec succès.")
            f_AffMsg(l_Msg1, MsgBoxStyle.Information, l_Titre)
        End If
        Return True
    End Function


    ''' <summary>
    ''' Reads from the registry side selected by True, returning p_valeur_par_defaut when the key is
    ''' absent; _DataServeur must already be set up.
    ''' </summary>
    Public Function LireRegistre(ByVal p_cle As String, ByVal p_valeur_par_defaut As String) As String
        Return Me._DataServeur.ReadRegistry(True, p_cle, p_valeur_par_defaut)
    End Function

    ''' <summary>
    ''' Copies each parameter table named in _Tables and returns False at the first table that
    ''' fails, so later tables are skipped. The gauge position is 9 + i * p_increment_jauge; with an
    ''' increment of 3 the fourth table shows 9 + 4 * 3 = 21.
    ''' </summary>
    Private Function Envoi_de_Toutes_les_tables_Parametres_vers_Client(ByVal p_increment_jauge As Byte) As Boolean

        Dim l_CodePayServeur As String
        Dim l_CodePayClient As String
        ' Label shown by the gauge for the direction of this phase: server base name, arrow, local
        ' base name.
        _BasesProgression = Me._DataServeur.Srv_DataBaseName & " ---> " & _NomBaseLocale

        Dim i As Short

        For i = 1 To _NbTablesParametre
            Me.ActualiseFenetreProgression(9 + (i * p_increment_jauge), IIf(_Flag_SynchroAvecCRM = True, g_Local.GetText("_#0087", "Synchronisation de") & " : " & _Tables(i), ""))

            ' The commune table is sent only when the two version values differ. The defaults are
            ' "0" and "1", so when neither key exists the table is always sent. After a successful
            ' send, the True-side value is written to the False side; the values then match, and
            ' the next run skips this table until one of them changes.
            If _Tables(i) = "crmp_commune_fr" Then
                l_CodePayServeur = Me._DataServeur.ReadRegistry(False, "version_data_commune_fr", "0")
                l_CodePayClient = Me._DataServeur.ReadRegistry(True, "version_data_commune_fr", "1")
                If l_CodePayServeur <> l_CodePayClient Then
                    If Not Me.Envoi_Une_table_Parametre_vers_Client(_Tables(i)) Then
                        Return False
                    End If
                    Me._DataServeur.WriteRegistry(False, "version_data_commune_fr", l_CodePayClient)
                End If
            Else
                ' Every other parameter table is sent unconditionally on each run.
                If Not Me.Envoi_Une_table_Parametre_vers_Client(_Tables(i)) Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Copies a fixed list of preference keys from the True-flag registry to the False-flag
    ''' registry. A key that is missing on the read side is written with its default. For example,
    ''' an absent warning delay becomes "30" and an absent currency symbol becomes "€". Keys whose
    ''' default is empty are written as empty.
    ''' </summary>
    Private Sub Envoi_du_registre_vers_Client()
        Dim l_ValeurRegistre As String
        Dim l_TypeCube As StorageArea.eTypeCube
        Dim l_CleRegistre As String

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_nb_jours_warning_synchro", "30")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_nb_jours_warning_synchro", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_symb_devise", "€")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_symb_devise", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_nb_jours_warning_password", "0")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_nb_jours_warning_password", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_opport_indic_lib", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_opport_indic_lib", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_opport_indic_unite", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_opport_indic_unite", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_opport_indic_calcule_lib", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_opport_indic_calcule_lib", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_smtpserver", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_smtpserver", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_adminname", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_adminname", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "autosync_pref_adminemail", "")
        Me._DataServeur.WriteRegistry(False, "autosync_pref_adminemail", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "srv_base_description", "")
        Me._DataServeur.WriteRegistry(False, "srv_base_description", l_ValeurRegistre)

        l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, "srv_base_organisation", "")
        Me._DataServeur.WriteRegistry(False, "srv_base_organisation", l_ValeurRegistre)

        ' One option key per licensed cube type, named from the enum member through ToString, with
        ' "False" written when the source key is absent.
        For Each l_TypeCube In claAppCubeProvider.Liste_Cube_Licence
            l_CleRegistre = "autosync_option_cube" & l_TypeCube.ToString

            l_ValeurRegistre = Me._DataServeur.ReadRegistry(True, l_CleRegistre, "False")
            Me._DataServeur.WriteRegistry(False, l_CleRegistre, l_ValeurRegistre)
        Next

        ' Only these four tables have their CRC key copied.
        Me.Envoi_Cle_Crc_vers_Client(StorageArea.eSchemaTable.crmd_societe)
        ' Same copy for the other three tables; any table left off this list keeps its CRC key
        ' unchanged on the False side.
        Me.Envoi_Cle_Crc_vers_Client(StorageArea.eSchemaTable.crmd_contact)
        Me.Envoi_Cle_Crc_vers_Client(StorageArea.eSchemaTable.crmd_opport_info)
        Me.Envoi_Cle_Crc_vers_Client(StorageArea.eSchemaTable.crmp_type_action)
    End Sub

    ''' <summary>
    ''' Copies one table's CRC key. The key is built with &amp;, which turns the enum into its
    ''' numeric value, whereas the cube keys above use ToString and get the member name. An empty or
    ''' absent source value is skipped, so the target key is never overwritten with an empty string.
    ''' </summary>
    Private Sub Envoi_Cle_Crc_vers_Client(ByVal p_IdTable As StorageArea.eSchemaTable)
        Dim l_ValeurCle As String

        l_ValeurCle = Me._DataServeur.ReadRegistry(True, "autosync_crc_" & p_IdTable, "")

        If l_ValeurCle.Length > 0 Then
            Me._DataServeur.WriteRegistry(False, "autosync_crc_" & p_IdTable, l_ValeurCle)
        End If
    End Sub

    ''' <summary>
    ''' Pushes local data tables to the server in a fixed order: groups, meta data, companies,
    ''' establishments, subsidiaries, contacts, projects, opportunities and their four detail
    ''' tables, actions, notes, then attachment headers. The gauge moves from 50 to 74, and the
    ''' first table that fails ends the push with False. The pull method uses the same tables in the
    ''' same order.
    ''' </summary>
    Private Function Envoi_Toutes_les_tables_Donnees_vers_Serveur() As Boolean
        Dim l_Bool As Boolean

        Dim l_Msg As String = g_Local.GetText("_#0088", "Envoi des modifications") + " : "

        'Jauge de progression
        _BasesProgression = _NomBaseLocale & " ---> " & Me._DataServeur.Srv_DataBaseName

        ' The progress arrow points from the local base to the server for this push phase.
        Me.ActualiseFenetreProgression(50, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0089", "groupes"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_groupe)

        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(52, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0090", "meta données"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_meta_data)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If


        Me.ActualiseFenetreProgression(53, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0091", "sociétes"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_societe)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(54, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0092", "établissements"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_etablissement)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(56, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0093", "filiales"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_Vers_Serveur(StorageArea.eSchemaTable.crmd_filiale)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If


        Me.ActualiseFenetreProgression(58, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0094", "Contacts"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_contact)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(59, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0378", "Projets"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_projet)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(60, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0095", "Opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_opport_info)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(62, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0096", "étapes opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_opport_etape)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(64, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0097", "concurrences opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_Vers_Serveur(StorageArea.eSchemaTable.crmd_opport_conc)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(66, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0098", "partenariats opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_Vers_Serveur(StorageArea.eSchemaTable.crmd_opport_part)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(68, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0099", "produits et services opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_opport_prod)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(70, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0100", "actions"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_action)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        ' Unlike the steps above, the notes and attachment steps always show their label, whatever
        ' _Flag_SynchroAvecCRM holds.
        Me.ActualiseFenetreProgression(72, l_Msg & g_Local.GetText("_#0101", "notes"))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_memo)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(74, l_Msg & g_Local.GetText("_#0318", "pièces jointes"))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Serveur(StorageArea.eSchemaTable.crmd_doc_header)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Serveur = False
            Exit Function
        End If

        Envoi_Toutes_les_tables_Donnees_vers_Serveur = True
    End Function

    ''' <summary>
    ''' Pulls server data tables into the local base in the same order as the push, moving the gauge
    ''' from 75 to 94 so it continues after the push range. It returns False at the first table that
    ''' fails, and the tables after it are not received.
    ''' </summary>
    Private Function Envoi_Toutes_les_tables_Donnees_vers_Client() As Boolean
        Dim l_Bool As Boolean

        Dim l_Msg As String = g_Local.GetText("_#0102", "Réception des modifications") + " : "

        'Jauge de progression
        _BasesProgression = _DataServeur.Srv_DataBaseName & " ---> " & _NomBaseLocale

        ' The groups step comes first here, as it does in the push, keeping both directions
        ' aligned table by table.
        Me.ActualiseFenetreProgression(75, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0089", "groupes"), ""))

        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_groupe)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(76, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0090", "meta données"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_meta_data)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(77, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0091", "sociétes"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_societe)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(78, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0092", "établissements"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_etablissement)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(80, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0093", "filiales"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_Vers_Client(StorageArea.eSchemaTable.crmd_filiale)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If


        Me.ActualiseFenetreProgression(82, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0094", "Contacts"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_contact)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(83, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0378", "Projets"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_projet)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(84, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0095", "Opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_opport_info)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(86, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0096", "étapes opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_opport_etape)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(87, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0103", "concurrence opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_opport_conc)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(88, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0110", "partenariat opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_opport_part)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(89, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0099", "produits et services opportunités"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_opport_prod)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(90, IIf(_Flag_SynchroAvecCRM = True, l_Msg & g_Local.GetText("_#0100", "actions"), ""))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_action)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        ' As in the push, notes and attachment headers show their label even when
        ' _Flag_SynchroAvecCRM is False.
        Me.ActualiseFenetreProgression(92, l_Msg & g_Local.GetText("_#0101", "notes"))
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_memo)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Me.ActualiseFenetreProgression(94, l_Msg & g_Local.GetText("_#0319", "entêtes pièces jointes"))
        ' Last step; reaching the True assignment below means every table in the sequence was
        ' received.
        l_Bool = Me.Envoi_Une_table_Donnees_vers_Client(StorageArea.eSchemaTable.crmd_doc_header)
        If Not l_Bool Then
            Envoi_Toutes_les_tables_Donnees_vers_Client = False
            Exit Function
        End If

        Envoi_Toutes_les_tables_Donnees_vers_Client = True
    End Function

#End Region

End Class
