Option Explicit On
Imports System.Data.SqlClient

Imports VB = Microsoft.VisualBasic
Imports CalreVo.DataLayer
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.tFctInt_vstrLevier
Imports CalreVo.Common.Utils


#Region "Description"
'''
''' Couches d'application
''' /!\ Module de SYNCHRONISATION (codé par priorité plus tardive en D07)
'''
'''
''' </summary>
#End Region
Partial Public Class claAppSynchro

    '_Nb_error reflète le nombre de d'erreur rencontrée au cours de la synchronisation
    Dim _NbTables As Short
    '------ Regroupement des corrections liées à des contrôles d'intégrités des données.

    Public Function AutoCorrectionERP_Detail_Contact(ByVal ds As dsContact0) As Boolean
        Dim _AppModif As New claAppModif()
        Dim _Sdx As New CalreVo.Kernel.claSoundex

        If ds.crmd_contact.Rows.Count > 0 Then
            Dim row As dsContact0.crmd_contactRow = ds.crmd_contact(0)
            ' The first id that is not positive stops the correction and returns False. The
            ' fields after it are left untouched. Only the first crmd_contact row is
            ' corrected, and an empty table returns True unchanged.
            If Not ControleID("id_contact", row.id_contact, "id_contact", row.id_contact) Then Return False
            If Not ControleID("id_env", row.id_env, "id_contact", row.id_contact) Then Return False
            ' Any value other than 0 or 1 is normalised to True.
            If CInt(row.annule) <> 0 AndAlso CInt(row.annule) <> 1 Then row.annule = True
            TrimFinAlpha(row.nom)
            ' A null column of a typed row throws when it is read. Each optional field is
            ' therefore set to "" instead of being trimmed, and later code can concatenate and
            ' compare it without null checks.
            If row.IsprenomNull() Then
                row.prenom = ""
            Else
                TrimFinAlpha(row.prenom)
            End If
            If row.IssoundexNull() Then row.soundex = ""
            ' The soundex is computed over "nom prenom" and is limited to the column's
            ' MaxLength so it fits the column. prenom and soundex are made non-null above, so
            ' both the concatenation and the comparison below can be evaluated.
            Dim l_soundex As String = _Sdx.CalcSpellingSoundex(row.nom & " " & row.prenom, row.crmd_contactTable.soundexColumn.MaxLength)
            If row.soundex <> l_soundex Then row.soundex = l_soundex

            If CInt(row.principal) <> 0 AndAlso CInt(row.principal) <> 1 Then row.principal = True
            If CInt(row.principal_etablis) <> 0 AndAlso CInt(row.principal_etablis) <> 1 Then row.principal_etablis = True
            If CInt(row.decideur) <> 0 AndAlso CInt(row.decideur) <> 1 Then row.decideur = True
            If CInt(row.signataire) <> 0 AndAlso CInt(row.signataire) <> 1 Then row.signataire = True
            If row.Istelephone_1Null() Then
                row.telephone_1 = ""
            Else
                TrimFinAlpha(row.telephone_1)
            End If


            If row.Istelephone_2Null() Then
                row.telephone_2 = ""
            Else
                TrimFinAlpha(row.telephone_2)
            End If


            If row.Istelephone_persoNull() Then
                row.telephone_perso = ""
            Else
                TrimFinAlpha(row.telephone_perso)
            End If


            If row.Isportable_proNull() Then
                row.portable_pro = ""
            Else
                TrimFinAlpha(row.portable_pro)
            End If

            If row.Isportable_persoNull() Then
                row.portable_perso = ""
            Else
                TrimFinAlpha(row.portable_perso)
            End If


            If row.IsfaxNull() Then
                row.fax = ""
            Else
                TrimFinAlpha(row.fax)
            End If


            If row.Isemail_proNull() Then
                row.email_pro = ""
            Else
                TrimFinAlpha(row.email_pro)
            End If


            If row.Isemail_persoNull() Then
                row.email_perso = ""
            Else
                TrimFinAlpha(row.email_perso)
            End If

            If row.IspagerNull() Then
                row.pager = ""
            Else
                TrimFinAlpha(row.pager)
            End If


            If row.Isnom_assistantNull() Then
                row.nom_assistant = ""
            Else
                TrimFinAlpha(row.nom_assistant)
            End If


            If row.Isprenom_assistantNull() Then
                row.prenom_assistant = ""
            Else
                TrimFinAlpha(row.prenom_assistant)
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' When a row property such as row.nom is passed ByRef, VB copies it into a temporary and
    ''' writes it back after the call, so the trimmed value reaches the row. Only trailing
    ''' whitespace is removed. For example, "Dupont  " becomes "Dupont" and "  Dupont" is left
    ''' as it is. The argument must not be Nothing, because TrimEnd would then throw.
    ''' </summary>
    Private Sub TrimFinAlpha(ByRef row_chaine As String)
        If row_chaine.TrimEnd() <> row_chaine Then row_chaine = row_chaine.TrimEnd()
    End Sub

    Private Function ControleID(ByVal p_nom_zone_id As String, ByVal row_id As Integer, ByVal p_nom_zone_cle As String, ByVal p_cle As Integer) As Boolean
        If row_id <= 0 Then
            ' For example: "id_env  must be greater than zero (id_contact = 42)".
            f_AffMsg("Internal error : " & p_nom_zone_id & "  must be greater than zero " & "(" & p_nom_zone_cle & " = " & p_cle & ")", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Internal error")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The steps run in this order: version check, base identification, session creation,
    ''' purge, table copy, then session end. Failures before the session is created only count
    ''' the error, since there is no session to end. Every later failure sets the error status
    ''' first and then ends the session.
    ''' </summary>
    Private Function Reconstruction_Complete_du_Serveur_start() As Boolean
        _Type_session = "SVBU"
        If Not Verification_Compatibilité_Versions_Bases() Then
            _Nb_error += 1
            Return False
        End If
        If Not Controle_Identification_Base() Then
            _Nb_error += 1
            Return False
        End If

        ActualiseFenetreProgression(5, g_Local.GetText("_#0104", "Création de la session"))
        ' The status is set before the session is created. Each exit path replaces it before
        ' Termine_Session is called.
        _MessageStatut_session = "SERVER BUILD IN PROGRESS"
        If Not Creation_Session() Then
            _Nb_error += 1
            f_AffMsg(g_Local.GetText("_#0108", "Erreur rencontree en création de session."), MsgBoxStyle.Exclamation, "")
            Return False
        Else
            '-------------------------------
            ' Epuration avant Reconstruction
            '-------------------------------
            If Not Epuration_Complete_pour_Reconstruction_Serveur() Then
                f_AffMsg(g_Local.GetText("_#0173", "Une erreur a été rencontrée lors de l'épuration des tables."), MsgBoxStyle.Exclamation, "")
                _MessageStatut_session = "SERVER BUILD IN ERROR"
                _Nb_error += 1
                If Not Termine_Session() Then f_AffMsg("Internal error : Terminating session #1", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Return False
            End If
            '------------------------
            ' Reconstruction Serveur
            '------------------------
            If Not Reconstruction_de_Toutes_les_tables_du_Serveur() Then
                f_AffMsg(g_Local.GetText("_#0174", "Une erreur a été rencontrée lors de la reconstruction du serveur"), MsgBoxStyle.Exclamation, "")
                _MessageStatut_session = "SERVER BUILD IN ERROR"
                _Nb_error += 1
                If Not Termine_Session() Then f_AffMsg("Internal error : Terminating session #1", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Return False
            End If
            '-------------------------
            ' Fin normal du traitement
            '-------------------------
            _MessageStatut_session = "SERVER BUILD OK"
            If Not Termine_Session() Then
                ' On this path a failure returns False without adding to _Nb_error.
                f_AffMsg("Internal error : Terminating session #1", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' This follows the same sequence as the server rebuild, except that the client tables are
    ''' purged and filled from the server.
    ''' </summary>
    Private Function Reconstruction_Complete_du_Client_start() As Boolean
        _Type_session = "CLBU"
        If Not Verification_Compatibilité_Versions_Bases() Then
            _Nb_error += 1
            Return False
        End If
        If Not Controle_Identification_Base() Then
            _Nb_error += 1
            Return False
        End If

        ActualiseFenetreProgression(5, g_Local.GetText("_#0104", "Création de la session"))
        _MessageStatut_session = "CLIENT BUILD IN PROGRESS"
        If Not Creation_Session() Then
            _Nb_error += 1
            f_AffMsg(g_Local.GetText("_#0108", "Erreur rencontree en création de session."), MsgBoxStyle.Exclamation, "")
            Return False
        Else
            '-------------------------------
            ' Epuration avant Reconstruction
            '-------------------------------
            If Not Epuration_Complete_pour_Reconstruction_Client() Then
                f_AffMsg(g_Local.GetText("_#0173", "Une erreur a été rencontrée lors de l'épuration des tables."), MsgBoxStyle.Exclamation, "")
                _MessageStatut_session = "CLIENT BUILD IN ERROR"
                _Nb_error += 1
                If Not Termine_Session() Then f_AffMsg("Internal error : Terminating session #1", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Return False
            End If

            '------------------------------
            ' Reconstruction Poste Commercial
            '------------------------------
            If Not Reconstruction_de_Toutes_les_tables_du_Client() Then
                f_AffMsg(g_Local.GetText("_#0175", "Une erreur a été rencontrée lors de l'initialisation du poste client."), MsgBoxStyle.Critical, "")
                _MessageStatut_session = "CLIENT BUILD IN ERROR"
                _Nb_error += 1
                If Not Termine_Session() Then f_AffMsg("Internal error : Terminating session #1", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Return False
            End If

            ' The registry is sent only after every table has been copied, and before the
            ' session ends.
            Envoi_du_registre_vers_Client()

            '-------------------------
            ' Fin normal du traitement
            '-------------------------
            _MessageStatut_session = "CLIENT BUILD OK"
            If Not Termine_Session() Then
                f_AffMsg("Internal error : Terminating session #1", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Return False
            End If
        End If
        Return True
    End Function


    Private Function Epuration_Complete_pour_Reconstruction_Serveur() As Boolean
        Dim i As Short
        Dim l_prefixe As String
        l_prefixe = g_Local.GetText("_#0176", "Epuration de") & " : "
        'Remarque : l'ordre utilisé pour l'épuration a été déterminé pour éviter que l'épuration
        '           ne bloque pas à cause d'une contrainte de la base (ex : FK).
        '           Cet ordre (inverse de l'ordre par défaut de reconstruction) a quand même l'inconvénient de provoquer
        '           la suppression des valeurs par défaut (ex : Litiges, filiale, ...).
        '           L'avantage est que les tables suivantes nous sont diponibles pour être utilisées dans la reconstruction.
        '           ex : crmp_region, crmp_sous_region, ...
        '
        ' IMPORTANT : Toute table ajoutée doit être attachée (dans le shéma de priorité)
        '             à une des tables déjà présentes : Pour cette raison le schéma de
        '             de base a été choisi comme schéma de reconstruction.
        '
        ActualiseFenetreProgression(7, l_prefixe & "crmx_reference")
        ' crmx_reference is emptied first, because the rebuild writes a reference for every
        ' row it copies back.
        If Not _DataServeur.Delete_Total_Table("crmx_reference", eConnexion.cnxServeur) Then Return False
        ActualiseFenetreProgression(7, l_prefixe & "crms_modif")
        ' This purge runs on the client connection, so a server rebuild also empties the
        ' client's crms_modif.
        If Not _DataServeur.Delete_Total_Table("crms_modif", eConnexion.cnxCliente) Then Return False
        ' Tables are purged in reverse of their rebuild order so that dependent rows go before
        ' the rows they point to. _Tables is read from 1 to _NbTables, so index 0 is never
        ' used.
        For i = _NbTables To 1 Step -1
            ' Progress runs from 9 upward, after the two fixed tables at 7. With _NbTables =
            ' 30, i = 30 gives 9 and i = 1 gives 38.
            ActualiseFenetreProgression(9 + _NbTables - i, l_prefixe & _Tables(i))
            ' When the flag is set, crmp_commune_fr is skipped both here and in the rebuild
            ' loop, so its existing rows are kept on both sides. Both loops must skip it
            ' together.
            If _Flag_Ignorer_commune_fr AndAlso _Tables(i) = "crmp_commune_fr" Then
                Continue For
            End If
            If Not _DataServeur.Delete_Total_Table(_Tables(i), eConnexion.cnxServeur) Then Return False
        Next
        Return True
    End Function


    Private Function Epuration_Complete_pour_Reconstruction_Client() As Boolean
        Dim i As Short
        Dim l_prefixe As String

        l_prefixe = g_Local.GetText("_#0176", "Epuration de") & " : "
        '
        '  Récupère le Resultat final dans crms_modif
        '
        ActualiseFenetreProgression(7, l_prefixe & "crms_modif")
        ' The client purge empties crms_modif, crmc_favoris and crmc_recents before the
        ' ordered tables.
        If Not _DataServeur.Delete_Total_Table("crms_modif", eConnexion.cnxCliente) Then Return False

        ActualiseFenetreProgression(8, l_prefixe & "crmc_favoris")
        If Not _DataServeur.Delete_Total_Table("crmc_favoris", eConnexion.cnxCliente) Then Return False
        ActualiseFenetreProgression(9, l_prefixe & "crmc_recents")
        If Not _DataServeur.Delete_Total_Table("crmc_recents", eConnexion.cnxCliente) Then Return False

        'Remarque : l'ordre utilisé pour l'épuration a été déterminé pour éviter que l'épuration
        '           ne bloque pas à cause d'une contrainte de la base (ex : FK).
        '           Cet ordre (inverse de l'ordre par défaut de reconstruction) a quand même l'inconvénient de provoquer
        '           la suppression des valeurs par défaut (ex : Litiges, filiale, ...).
        '           L'avantage est que les tables suivantes nous sont diponibles pour être utilisées dans la reconstruction.
        '           ex : t_region, t_res_sous_region,
        '
        ' IMPORTANT : Toute table ajoutée doit être attachée (dans le shéma de priorité)
        '             à une des tables déjà présentes : Pour cette raison le schéma de
        '             de base a été choisi comme schéma de reconstruction.
        '

        For i = _NbTables To 1 Step -1
            ' The offset is 10 rather than 9 because the three fixed tables above use steps 7
            ' to 9.
            ActualiseFenetreProgression(10 + _NbTables - i, l_prefixe & _Tables(i))
            If _Flag_Ignorer_commune_fr AndAlso _Tables(i) = "crmp_commune_fr" Then
                Continue For
            End If
            If Not _DataServeur.Delete_Total_Table(_Tables(i), eConnexion.cnxCliente) Then Return False
        Next
        Return True
    End Function


    Private Function Reconstruction_de_Toutes_les_tables_du_Serveur() As Boolean
        Dim i As Short
        Dim l_prefixe As String

        l_prefixe = g_Local.GetText("_#0177", "Recopie de") & " : "
        For i = 1 To _NbTables
            ' Copy progress starts at 51 for the first table, which comes after the purge
            ' steps.
            ActualiseFenetreProgression(40 + 10 + i, l_prefixe & _Tables(i))
            If _Flag_Ignorer_commune_fr AndAlso _Tables(i) = "crmp_commune_fr" Then
                Continue For
            End If
            If Not Reconstruction_d_une_table_du_Serveur(_Tables(i)) Then Return False
        Next

        Return True
    End Function


    Private Function Reconstruction_de_Toutes_les_tables_du_Client() As Boolean
        Dim i As Short
        Dim l_prefixe As String

        l_prefixe = g_Local.GetText("_#0177", "Recopie de") & " : "
        For i = 1 To _NbTables
            ' For the client, progress is capped at 90. i = 39 gives 89, and every i from 40
            ' on gives 90.
            ActualiseFenetreProgression(CInt(IIf(i < 40, 40 + 10 + i, 90)), l_prefixe & _Tables(i))
            If _Flag_Ignorer_commune_fr AndAlso _Tables(i) = "crmp_commune_fr" Then
                Continue For
            End If
            If Not Reconstruction_d_une_table_du_Client(_Tables(i)) Then Return False
        Next
        Return True
    End Function


    ' Création maintenance complète - 040109.
    Private Function Reconstruction_d_une_table_du_Serveur(ByVal p_nom_table As String) As Boolean
        Dim l_row As DataRow
        '
        ' Récupère l'ensemble des données "clientes" et "serveurs" dans
        ' _dsGenerique_Cli pour la mise à jour de la base "cliente" (copie Serveur)
        ' et dans _dsGenerique_Srv pour la mise à jour de la base "serveur" (remplacement complet)
        '
        _dsGenerique_Cli = New DataSet() ' Créonns un dataset
        _DataServeur.Init_Liste_Generique_Cli(_dsGenerique_Cli, p_nom_table)
        If Not _DataServeur.Fill_Liste_Generique_Cli(_dsGenerique_Cli) Then Return False

        'Initialisation du dsGenerique_Srv
        _dsGenerique_Srv = _dsGenerique_Cli.Clone()
        _DataServeur.Init_Liste_Generique_Srv(_dsGenerique_Srv, p_nom_table)
        ' Copy_Dataset_Liste refuses a destination that already holds rows, so the server
        ' table must have been emptied by the purge before this fill. If the purge skipped the
        ' table, copying any client row fails here.
        If Not _DataServeur.Fill_Liste_Generique_Srv(_dsGenerique_Srv) Then Return False
        '
        ' Recopie _dsGenerique_Cli dans _dsGenerique_Srv
        '
        If Not Copy_Dataset_Liste(_dsGenerique_Cli, _dsGenerique_Srv) Then Return False
        _DataServeur.Update_Liste_Generique_Srv(_dsGenerique_Srv)
        ' Création 130118
        Dim l_eSchemaTable As eSchemaTable = claTables.Get_eSchemaTable(p_nom_table)
        ' References are recorded only for tables with a simple key. The first column of each
        ' row is taken as that key; a code key (crmp_pays, crmp_region_fr, crmp_departem_fr,
        ' crmp_naf_division) has no place in crmx_reference.
        Select Case claTables.Get_eTypeCle(l_eSchemaTable)
            Case eTypeCle.CleSimple
                If _dsGenerique_Srv.Tables(0).Columns(0).DataType Is GetType(String) Then Exit Select
                For Each l_row In _dsGenerique_Srv.Tables(0).Rows
                    ' A failed reference stops the rebuild of this table and returns False.
                    If Not Mise_a_jour_Reference(CShort(l_eSchemaTable), CInt(l_row(0)), 251, _DataServeur.Id_Session, 0) Then Return False
                Next
        End Select
        '
        ' liberation 1 table
        '
        _dsGenerique_Cli.Dispose()
        _dsGenerique_Srv.Dispose()
        Return True
    End Function


    ' Création maintenance complète - 040109.
    Private Function Reconstruction_d_une_table_du_Client(ByVal p_nom_table As String) As Boolean
        '
        ' Récupère l'ensemble des données "serveurs" dans _dsGenerique_Srv pour
        ' la mise à jour de la base "client" (remplacement complet)
        '
        _dsGenerique_Srv = New DataSet() ' Créonns un dataset

        _DataServeur.Init_Liste_Generique_Srv(_dsGenerique_Srv, p_nom_table)
        If Not _DataServeur.Fill_Liste_Generique_Srv(_dsGenerique_Srv) Then Return False
        '
        ' Modif 011009. CLIENT <-> SERVEUR
        '
        _dsGenerique_Cli = _dsGenerique_Srv.Clone()
        _DataServeur.Init_Liste_Generique_Cli(_dsGenerique_Cli, p_nom_table)
        If Not Copy_Dataset_Liste(_dsGenerique_Srv, _dsGenerique_Cli) Then Return False
        _DataServeur.Update_Liste_Generique_Cli(_dsGenerique_Cli)
        _dsGenerique_Cli.Dispose()
        _dsGenerique_Srv.Dispose()
        Return True
    End Function


    ''' <summary>
    ''' Only the first table of each dataset is used. It returns False and shows a message when
    ''' either dataset is Nothing or has no table.
    ''' </summary>
    Private Function Copy_Dataset_Liste(ByVal p_ds_src As DataSet, ByVal p_ds_des As DataSet) As Boolean
        Dim l_dt_src As DataTable
        Dim l_dt_des As DataTable
        Dim l_new_row As DataRow
        Dim l_row As DataRow
        Dim l_col As DataColumn

        If p_ds_src Is Nothing Then
            f_AffMsg("[Copy_Dataset_Liste] Internal Error : empty source dataset encountered", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Return False
        End If
        If p_ds_des Is Nothing Then
            f_AffMsg("[Copy_Dataset_Liste] Internal Error : empty destination dataset encountered", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Return False
        End If
        If p_ds_src.Tables.Count = 0 Then
            f_AffMsg("[Copy_Dataset_Liste] Internal Error : unable to find any table in source dataset", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Return False
        Else
            l_dt_src = p_ds_src.Tables(0)
        End If
        If p_ds_des.Tables.Count = 0 Then
            f_AffMsg("[Copy_Dataset_Liste] Internal Error : unable to find any table in destination dataset", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Return False
        Else
            l_dt_des = p_ds_des.Tables(0)
        End If
        ' An empty source returns True before the destination is checked, so an empty list
        ' never counts as an error even if the destination holds rows.
        If l_dt_src.Rows.Count = 0 Then Return True ' liste vide pas d'erreur déroutée
        If l_dt_des.Rows.Count <> 0 Then
            f_AffMsg("[Copy_Dataset_Liste] Internal Error : Destination dataset is not empty ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Return False
        End If

        ' Values are copied by source column name. Every column of the source table must
        ' therefore exist in the destination table, otherwise the assignment throws.
        For Each l_row In l_dt_src.Rows
            l_new_row = l_dt_des.NewRow()
            For Each l_col In l_dt_src.Columns
                l_new_row(l_col.ColumnName) = l_row(l_col.ColumnName)
            Next
            l_dt_des.Rows.Add(l_new_row)
        Next

        Return True
    End Function


    Function Fill_Liste_Traitement(ByRef ds As dsTraitement0) As Boolean
        Return _DataServeur.Fill_Liste_Traitement_Complete(ds)
    End Function

    Public Delegate Sub RafraichirFenetreProgressionEventHandler()

End Class
