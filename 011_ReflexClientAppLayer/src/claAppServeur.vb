''' <summary>
''' Acts as the application-layer front for one server database, wrapping a single claDataServeur
''' instance that holds the connection settings, server-side registry values, lock details and SQL
''' Agent job operations, and adding user dialogs and display labels on top of them. The constructor
''' first detects the local SQL Server instance, version and edition from the Windows registry. A
''' caller then picks one of the Initialize methods before any data call, and calls Terminate at the
''' end. ERP traceability flags travel through the shared _Tracabilite_ERP_Table array: Fill loads
''' it, the UI edits it, Update writes it back.
''' </summary>
Public Class claAppServeur

    ''' <summary>
    ''' Held only so it can be handed to claAppSynchro when a client base is declared.
    ''' </summary>
    Private _oBag As ReflexClient.StorageArea.claBag
    Private _DataServeur As ReflexClient.DataLayer.claDataServeur
    ''' <summary>
    ''' Used by Fill_Liste_Modif_Histo to turn table and column ids into column names.
    ''' </summary>
    Private _AppModif As claAppModif

    'Bases SQL Server
    Private _SQLServer_Instance As String = ""
    ''' <summary>
    ''' Major version number read from the instance's Setup key; it stays 0 when no matching
    ''' instance key is found or the version text has no dot.
    ''' </summary>
    Private _SQLServer_Version As Integer = 0
    Private _SQLServer_Express_Edition As Boolean = False

    'Tracabilité ERP
    Private _Tracabilite_ERP_Table() As ReflexClient.StorageArea.claStoElement

    'Var diverses
    Private _ErrorMsg As String = ""

    '---------------
    '--- Methods ---
    '---------------

    Public Sub New(ByVal p_oBag As ReflexClient.StorageArea.claBag)
        ' Kept only to pass it on to claAppSynchro in Add_Detail_base_ERP.
        _oBag = p_oBag
        _AppModif = New claAppModif()
        _DataServeur = New ReflexClient.DataLayer.claDataServeur()
        ' Runs in the constructor so that _SQLServer_Instance is already set when
        ' Initialize_ServeurLocal copies it into Srv_Host.
        Detecter_Infos_SQLServeur()
    End Sub

    ReadOnly Property SQLServer_Instance() As String
        Get
            Return _SQLServer_Instance
        End Get
    End Property
    ReadOnly Property SQLServer_Version() As Integer
        Get
            Return _SQLServer_Version
        End Get
    End Property
    ReadOnly Property SQLServer_Express_Edition() As Boolean
        Get
            Return _SQLServer_Express_Edition
        End Get
    End Property
    ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    ''' <summary>
    ''' This and the following read-only properties pass straight through to the data-layer object,
    ''' so they show whatever the Initialize methods and registry writes have left there.
    ''' </summary>
    ReadOnly Property Srv_Host() As String
        Get
            Return _DataServeur.Srv_Host
        End Get
    End Property
    ReadOnly Property Srv_DataBaseName() As String
        Get
            Return _DataServeur.Srv_DataBaseName
        End Get
    End Property
    ReadOnly Property Srv_Organisation() As String
        Get
            Return _DataServeur.Srv_Organisation
        End Get
    End Property
    ReadOnly Property Version_Base() As String
        Get
            Return _DataServeur.Version_Base
        End Get
    End Property
    ReadOnly Property Srv_Base_Description() As String
        Get
            Return _DataServeur.Srv_Base_Description
        End Get
    End Property
    ReadOnly Property Srv_Enabled() As Boolean
        Get
            Return _DataServeur.Srv_Enabled
        End Get
    End Property
    ReadOnly Property Srv_Sauvegarde_Dossier() As String
        Get
            Return _DataServeur.Srv_Sauvegarde_Dossier
        End Get
    End Property
    Property Tracabilite_ERP_Table() As ReflexClient.StorageArea.claStoElement()
        Get
            Return _Tracabilite_ERP_Table
        End Get
        Set(ByVal Value As ReflexClient.StorageArea.claStoElement())
            _Tracabilite_ERP_Table = Value
        End Set
    End Property
    ReadOnly Property Lock_date() As Date
        Get
            Return _DataServeur.Lock_date
        End Get
    End Property
    ReadOnly Property Lock_NomMachine() As String
        Get
            Return _DataServeur.Lock_NomMachine
        End Get
    End Property
    ReadOnly Property Lock_NomProprietaire() As String
        Get
            Return _DataServeur.Lock_NomProprietaire
        End Get
    End Property

    ''' <summary>
    ''' Connects to the server described in the client registry. The steps run in a fixed order:
    ''' client registry setup, then reading host and database name, then opening the connection.
    ''' p_Muet suppresses only the connection-failure box at the end;
    ''' f_Lecture_ParametresServeur_dans_BaseClient still shows its own boxes when a value is
    ''' missing.
    ''' </summary>
    Public Function Initialize_Depuis_ClientDistant(Optional ByVal p_Muet As Boolean = False) As Boolean
        Dim l_Msg As String
        Dim l_Title As String = ""
        l_Msg = ""

        ' Returns False silently here; any message has to come from the data layer.
        If Not _DataServeur.Initialize_Registre_Client Then
            Return False
        End If

        If Not f_Lecture_ParametresServeur_dans_BaseClient() Then
            Return False
        End If
        If Not _DataServeur.Initialize Then
            If Not p_Muet Then
                l_Title = g_Local.GetText("_#0242" _
                          , "Connexion")
                l_Msg = g_Local.GetText("_#0449" _
                        , "La connexion avec la base serveur n'a pas pu être réalisée !")

                ' Appends the data layer's own error text under the localized message so the user
                ' can see why the connection failed.
                l_Msg += vbCrLf & _DataServeur.ErrorMsg
                MsgBox(l_Msg, MsgBoxStyle.Critical, l_Title)
            End If
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Connects to a database on the instance found by Detecter_Infos_SQLServeur, using a fixed
    ''' login. The method has no silent mode, so a failure always shows a message box.
    ''' </summary>
    Public Function Initialize_ServeurLocal(ByVal p_NomBase_ServeurLocal As String) As Boolean
        Dim l_Msg As String
        Dim l_Title As String

        If Not _DataServeur.Initialize_Registre_Client Then
            Return False
        End If

        _DataServeur.Srv_Host = _SQLServer_Instance
        _DataServeur.Srv_DataBaseName = p_NomBase_ServeurLocal
        _DataServeur.Srv_Login = "reflexclient"
        _DataServeur.Srv_Password = ReflexClient.StorageArea.ctPasswordCRM

        ' Tries ctPasswordCRM first and ctPasswordCRM_New only when that attempt fails. Only the
        ' second failure shows a message and returns False.
        If Not _DataServeur.Initialize Then
            _DataServeur.Srv_Password = ReflexClient.StorageArea.ctPasswordCRM_New
            If Not _DataServeur.Initialize Then
                l_Title = g_Local.GetText("_#0242" _
                          , "Connexion")
                l_Msg = g_Local.GetText("_#0449" _
                        , "La connexion avec la base serveur n'a pas pu être réalisée !")
                MsgBox(l_Msg, MsgBoxStyle.Critical, l_Title)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads host and database name from the client registry into the data layer and then sets the
    ''' fixed login and first password. Each empty value stops the method with an untranslated error
    ''' box, so Initialize is never attempted with a blank host or base.
    ''' </summary>
    Private Function f_Lecture_ParametresServeur_dans_BaseClient() As Boolean

        With _DataServeur

            .Srv_Host = .ReadRegistry(False, "srv_host", "")
            If .Srv_Host = "" Then
                MsgBox("Internal error : Server 'host' cannot be found", MsgBoxStyle.Critical, "Error")
                Return False
            End If

            .Srv_DataBaseName = .ReadRegistry(False, "srv_base", "")
            If .Srv_DataBaseName = "" Then
                MsgBox("Internal error : Server 'base' cannot be found", MsgBoxStyle.Critical, "Error")
                Return False
            End If

        End With

        _DataServeur.Srv_Login = "reflexclient"
        _DataServeur.Srv_Password = ReflexClient.StorageArea.ctPasswordCRM

        Return True
    End Function

    Public Sub Terminate()
        _DataServeur.Terminate()
    End Sub

#Region "--------- ERP (dsBase0) ------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Leaves the dataset with exactly one new crmx_base row, filled with defaults by the data
    ''' layer. f_Creation_crmx_base_ERP depends on that row sitting at index 0.
    ''' </summary>
    Public Sub New_Detail_Base(ByVal ds As ReflexClient.StorageArea.dsBase0)
        ds.Clear()
        Dim row As ReflexClient.StorageArea.dsBase0.crmx_baseRow = ds.crmx_base.Newcrmx_baseRow()
        _DataServeur.Init_Row_Base(row)
        ds.crmx_base.Addcrmx_baseRow(row)
    End Sub
    Public Sub Fill_Detail_Base(ByVal ds As ReflexClient.StorageArea.dsBase0, ByVal p_id_base As Integer)
        ds.Clear()
        _DataServeur.Fill_Detail_Base(ds, p_id_base)
    End Sub
    ''' <summary>
    ''' Declares the client base on the server while holding the synchronisation lock, and releases
    ''' the lock after success or failure. If the lock cannot be created, no message is shown here
    ''' and the function returns its default False.
    ''' </summary>
    Public Function Add_Detail_base_ERP(ByVal ds As ReflexClient.StorageArea.dsBase0) As Boolean
        Dim lAppSynchro As claAppSynchro = New claAppSynchro(_oBag, _DataServeur, True)
        Dim l_Msg As String
        If lAppSynchro.Creation_Lock_Synchronisation() Then
            If f_Creation_crmx_base_ERP(ds) Then
                l_Msg = g_Local.GetText("_#0158" _
                        , "La déclaration du poste auprès du serveur a été réalisée avec succès.")
                MsgBox(l_Msg, MsgBoxStyle.Information, "")
                Add_Detail_base_ERP = True
            Else
                l_Msg = g_Local.GetText("_#0159" _
                        , "Echec de la déclaration du poste auprès du serveur !")

                MsgBox(l_Msg, MsgBoxStyle.Critical, "")
                Add_Detail_base_ERP = False
            End If
            lAppSynchro.Suppression_Lock_Synchronisation()
        End If
    End Function
    ''' <summary>
    ''' Asks the data layer for the id to assign, writes it into the first crmx_base row and saves
    ''' the dataset. CShort throws an OverflowException if the assigned id is above 32767. A missing
    ''' row at index 0 also throws here.
    ''' </summary>
    Private Function f_Creation_crmx_base_ERP(ByVal ds As ReflexClient.StorageArea.dsBase0) As Boolean
        If Not _DataServeur.Get_ID_Base() Then
            Return False
        End If
        With CType(ds.crmx_base.Rows(0), ReflexClient.StorageArea.dsBase0.crmx_baseRow)
            .id_base = CShort(_DataServeur.ID_Base_Attribue)
        End With
        Return _DataServeur.Update_Detail_Base(ds)
    End Function
    ''' <summary>
    ''' Saves the dataset as it stands; unlike the creation path, no id is assigned and no lock is
    ''' taken.
    ''' </summary>
    Public Function Update_Detail_base(ByVal ds As ReflexClient.StorageArea.dsBase0) As Boolean
        Return _DataServeur.Update_Detail_Base(ds)
    End Function
    Public Sub Fill_Liste_Base(ByVal ds As ReflexClient.StorageArea.dsBase0)
        ds.Clear()
        _DataServeur.Fill_Liste_Base(ds)
    End Sub

    Public Sub Fill_Liste_Base_ERP(ByVal p_ds_ListeBaseERP As ReflexClient.StorageArea.dsBase0)
        p_ds_ListeBaseERP.Clear()
        _DataServeur.Fill_Liste_Base_ERP(p_ds_ListeBaseERP)
    End Sub

    ''' <summary>
    ''' Fills sessions for the given filters and then derives the display column lib_type_session
    ''' from each row's four-letter type_session code.
    ''' </summary>
    Public Sub Fill_Liste_Session(ByVal ds As ReflexClient.StorageArea.dsSession1,
                                                  ByVal p_Id_Session As Integer, ByVal p_Id_Base As Integer,
                                                  ByVal p_date_debut As Date, ByVal p_date_fin As Date)


        ds.Clear()
        _DataServeur.Fill_Liste_Session(ds, p_Id_Session, p_Id_Base, p_date_debut, p_date_fin)

        For Each l_session_row As ReflexClient.StorageArea.dsSession1.crmx_sessionRow In ds.crmx_session.Rows
            Select Case l_session_row.type_session
                Case "SYNC"
                    l_session_row.lib_type_session = "Synchro"
                Case "SDOC"
                    l_session_row.lib_type_session = "Synchro Doc"
                Case "CLBU"
                    l_session_row.lib_type_session = "Const.Client"
                Case "SVBU"
                    l_session_row.lib_type_session = "Const.Serveur"
                Case "ADUS"
                    l_session_row.lib_type_session = "Admin.Users"
                Case "ADPA"
                    l_session_row.lib_type_session = "Admin.Param"
                Case "ADPR"
                    l_session_row.lib_type_session = "Admin.Profils"
                Case "PASS"
                    l_session_row.lib_type_session = "Chg.Password"
                ' Codes not listed above get an empty label, not the raw code.
                Case Else
                    l_session_row.lib_type_session = ""
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Returns the session id found by the data layer, or 0 when it reports none. Callers therefore
    ''' cannot tell "no session" from a session whose id is 0.
    ''' </summary>
    Public Function Get_Session_la_plus_recente_avec_modifs_serveur() As Integer
        If _DataServeur.Get_Session_la_plus_recente_avec_modifs_serveur() Then
            Return _DataServeur.Id_Session_Sync_Bases
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fills change-history headers and details, then adds display-only text: table names on header
    ''' rows, column names on detail rows, and first-line-only before/after values. AcceptChanges at
    ''' the end makes these derived edits count as unchanged rows.
    ''' </summary>
    Public Sub Fill_Liste_Modif_Histo(ByRef ds As ReflexClient.StorageArea.dsModifHisto2,
                                                          ByVal p_id_session As Integer, ByVal p_id_base As Integer,
                                                          ByVal p_id_table As Integer, ByVal p_id_colonne As Integer,
                                                          ByVal p_id_cle_table As Integer)
        Dim ds_Connu As System.Data.DataSet
        Dim ds_Societe As ReflexClient.StorageArea.dsSociete0
        Dim ds_Contact As ReflexClient.StorageArea.dsContact0
        Dim ds_Action As ReflexClient.StorageArea.dsAction0
        Dim table As ReflexClient.StorageArea.eSchemaTable
        Dim row_d As ReflexClient.StorageArea.dsModifHisto2.crmx_modif_histo_dRow
        Dim row_e As ReflexClient.StorageArea.dsModifHisto2.crmx_modif_histo_eRow
        Dim tab_Sep() As Char = {ChrW(13), ChrW(10)}

        ' Holds the last table id resolved. Starting at 0 forces a lookup on the first detail row
        ' unless that row's id_table is itself 0, in which case the empty DataSet created below is
        ' used.
        table = 0
        ds_Connu = New System.Data.DataSet
        ds_Societe = New ReflexClient.StorageArea.dsSociete0
        ds_Contact = New ReflexClient.StorageArea.dsContact0
        ds_Action = New ReflexClient.StorageArea.dsAction0
        ' Societe, contact and action datasets are built once per call with their columns
        ' identified, so those three tables skip the _AppModif lookup.
        ds_Societe.crmd_societe.IdentifyColumns()
        ds_Contact.crmd_contact.IdentifyColumns()
        ds_Action.crmd_action.IdentifyColumns()

        ds.Clear()

        ' The localized creation label is set on the data layer before the fill call that follows.
        _DataServeur.Text_Creation = g_Local.GetText("_#0139" _
        , "CREATION")

        _DataServeur.Fill_Liste_Modif_Histo(ds, p_id_session, p_id_base, p_id_table, p_id_colonne, p_id_cle_table)

        For Each row_e In ds.crmx_modif_histo_e.Rows
            row_e.lib_table = ReflexClient.StorageArea.claTables.Get_NomTable(row_e.id_table)
        Next

        For Each row_d In ds.crmx_modif_histo_d.Rows

            ' Only column ids below 250 get a column name and value trimming; detail rows at 250
            ' or above are left exactly as filled.
            If row_d.id_colonne < 250 Then

                ' The dataset is looked up again only when id_table changes from the previous row.
                ' Rows grouped by table therefore reuse it; for example ids 1,1,2 trigger two
                ' lookups.
                If row_d.id_table <> table Then
                    Select Case row_d.id_table
                        Case ReflexClient.StorageArea.eSchemaTable.crmd_societe
                            ds_Connu = ds_Societe
                        Case ReflexClient.StorageArea.eSchemaTable.crmd_contact
                            ds_Connu = ds_Contact
                        Case ReflexClient.StorageArea.eSchemaTable.crmd_action
                            ds_Connu = ds_Action
                        Case Else
                            ds_Connu = _AppModif.Get_Dataset_ByIdTable(row_d.id_table)
                    End Select
                    table = row_d.id_table
                End If

                row_d.lib_colonne = _AppModif.IdColumn_2_ColumnName(ds_Connu, row_d.id_colonne)

                ' Multi-line values are passed to Get_1stLine only when they contain a CR or LF
                ' character, so single-line values are never rewritten. Null values are skipped to
                ' avoid reading a DBNull.
                If Not row_d.Isval_avantNull Then
                    If row_d.val_avant.IndexOfAny(tab_Sep) > -1 Then
                        row_d.val_avant = CalreVo.Kernel.StringTools.Get_1stLine(row_d.val_avant)
                    End If
                End If
                If Not row_d.Isval_apresNull Then
                    If row_d.val_apres.IndexOfAny(tab_Sep) > -1 Then
                        row_d.val_apres = CalreVo.Kernel.StringTools.Get_1stLine(row_d.val_apres)
                    End If
                End If

            End If

        Next row_d
        ' Commits the label and trimming edits so that the dataset reports no pending changes to
        ' later update code.
        ds.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Returns the count of purged rows reported by the data layer, or 0 when the purge fails.
    ''' After a successful purge it shrinks the database and reorganizes its indexes in silent mode.
    ''' That mode hides only the success box; shrink or index errors still show messages, and they
    ''' do not change the returned count.
    ''' </summary>
    Public Function Purge_Modif_Histo(ByVal p_date_purge As Date) As Integer

        Purge_Modif_Histo = 0

        If _DataServeur.Purge_Modif_Histo(p_date_purge) Then
            Purge_Modif_Histo = _DataServeur.Result_Count
            ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(_DataServeur.Srv_DataBaseName, True)
        End If

    End Function
    Public Function Fill_Liste_Traitement(ByRef ds As ReflexClient.StorageArea.dsTraitement0) As Boolean
        Return _DataServeur.Fill_Liste_Traitement_Complete(ds)
    End Function

    ''' <summary>
    ''' Builds _SQLServer_Instance as machine name plus instance name, then looks for version and
    ''' edition under the instance's registry entries.
    ''' </summary>
    Private Sub Detecter_Infos_SQLServeur()

        ' ne marche que si l'instance ne contient pas de "\"

        Dim prgRegistry As New CalreVo.Kernel.ClaRegistryBase
        Dim lMgr As CalreVo.Kernel.ClaRegistryManager
        Dim lKey As String = "SOFTWARE\Microsoft\Microsoft SQL Server"
        Dim lSubKeyList As String()
        Dim lLoop As Integer = 0
        Dim lValue As String
        Dim lSQLInstance As String
        Dim lSInstance As String
        Dim lSQLVersion As String = ""
        Dim lSQLEdition As String

        lMgr = New CalreVo.Kernel.ClaRegistryManager
        lMgr.LocalMachine = True

        ' An empty name read here falls back to the built-in default instance.
        lSQLInstance = lMgr.Read("", "SQLServerInstance", "")

        If String.IsNullOrEmpty(lSQLInstance) Then
            ' The comparison below uses the default name without its leading backslash, while the
            ' full instance string adds it after the machine name.
            lSQLInstance = "\SQLEXPRESS_PELVATO".Substring(1) 'éviter le msg de warning de VS 
            _SQLServer_Instance = My.Computer.Name & "\SQLEXPRESS_PELVATO"
        Else
            _SQLServer_Instance = My.Computer.Name & "\" & lSQLInstance
        End If

        ' Reset before the scan, so when no subkey matches the instance, the result is version 0
        ' and a non-Express edition.
        _SQLServer_Version = 0
        _SQLServer_Express_Edition = False

        lSubKeyList = prgRegistry.GetSubKeys(Microsoft.Win32.Registry.LocalMachine, lKey)
        For lLoop = 0 To lSubKeyList.GetUpperBound(0)
            ' Only subkeys beginning with "MSSQL." are checked, and a subkey counts only when its
            ' default value equals the instance name, compared without regard to case.
            If lSubKeyList(lLoop).StartsWith("MSSQL.") Then
                lSInstance = lKey & "\" & lSubKeyList(lLoop)
                lValue = prgRegistry.ReadValue(Microsoft.Win32.Registry.LocalMachine, lSInstance, "", "")
                If String.Compare(lValue, lSQLInstance, True) = 0 Then
                    lSInstance &= "\Setup"
                    lSQLVersion = prgRegistry.ReadValue(Microsoft.Win32.Registry.LocalMachine, lSInstance, "Version", "")
                    If lSQLVersion.Contains(".") Then
                        ' Keeps the text before the first dot as the major version: "12.3.4" gives
                        ' 12.
                        _SQLServer_Version = CInt(lSQLVersion.Substring(0, lSQLVersion.IndexOf(".")))
                    End If
                    lSQLEdition = prgRegistry.ReadValue(Microsoft.Win32.Registry.LocalMachine, lSInstance, "Edition", "")
                    ' Any edition text starting with "Express", in any letter case, marks the
                    ' instance as Express.
                    If lSQLEdition.StartsWith("Express", StringComparison.OrdinalIgnoreCase) Then
                        _SQLServer_Express_Edition = True
                    End If
                    ' Stops at the first matching instance key, so later duplicates are ignored.
                    Exit For
                End If

            End If
        Next

    End Sub

    Public Function Fill_Liste_Table(ByRef ds As System.Data.DataSet) As Boolean

        Return _DataServeur.Fill_Liste_Table(ds)

    End Function
    Public Function Fill_Infos_Base(ByRef ds As System.Data.DataSet) As Boolean

        Return _DataServeur.Fill_Infos_Base(ds)

    End Function
    Public Function Fill_Liste_Fichier(ByRef ds As System.Data.DataSet) As Boolean

        Return _DataServeur.Fill_Liste_Fichier(ds)

    End Function

    Public Sub Init_Table_Tracabilite_ERP()

        ' ReDim with upper bound 10 creates 11 slots, indexed 0 to 10. Each slot pairs a table id
        ' with its name from claTables, and the order here must match the registry keys used in
        ' Fill and Update below.
        ReDim _Tracabilite_ERP_Table(10)
        _Tracabilite_ERP_Table(0) = New ReflexClient.StorageArea.claStoElement(1, ReflexClient.StorageArea.claTables.Get_NomTable(1))       'SOCIETES  'est cens. tjrs en 1er!

        _Tracabilite_ERP_Table(1) = New ReflexClient.StorageArea.claStoElement(3, ReflexClient.StorageArea.claTables.Get_NomTable(3))       'ETABLISSEMENTS contient ds.crmd_telecom
        _Tracabilite_ERP_Table(2) = New ReflexClient.StorageArea.claStoElement(2, ReflexClient.StorageArea.claTables.Get_NomTable(2))       'CONTACTS
        _Tracabilite_ERP_Table(3) = New ReflexClient.StorageArea.claStoElement(4, ReflexClient.StorageArea.claTables.Get_NomTable(4))       'GROUPES
        _Tracabilite_ERP_Table(4) = New ReflexClient.StorageArea.claStoElement(125, ReflexClient.StorageArea.claTables.Get_NomTable(125))     'PROJETS
        _Tracabilite_ERP_Table(5) = New ReflexClient.StorageArea.claStoElement(7, ReflexClient.StorageArea.claTables.Get_NomTable(7))     'OPPORTUNITES
        _Tracabilite_ERP_Table(6) = New ReflexClient.StorageArea.claStoElement(8, ReflexClient.StorageArea.claTables.Get_NomTable(8))     'OPPORTUNITES
        _Tracabilite_ERP_Table(7) = New ReflexClient.StorageArea.claStoElement(43, ReflexClient.StorageArea.claTables.Get_NomTable(43))     'ACTIONS
        _Tracabilite_ERP_Table(8) = New ReflexClient.StorageArea.claStoElement(45, ReflexClient.StorageArea.claTables.Get_NomTable(45))     'MEMOS
        _Tracabilite_ERP_Table(9) = New ReflexClient.StorageArea.claStoElement(50, ReflexClient.StorageArea.claTables.Get_NomTable(50))     'MetaData
        _Tracabilite_ERP_Table(10) = New ReflexClient.StorageArea.claStoElement(100, ReflexClient.StorageArea.claTables.Get_NomTable(100))     'DOC_HEADER

    End Sub

    ''' <summary>
    ''' Rebuilds the array, then sets each slot's Checked flag from the per-base server registry. A
    ''' missing key defaults to "0", which CBool reads as False. Values written by Update are "True"
    ''' or "False", and CBool reads those too.
    ''' </summary>
    Public Sub Fill_Table_Tracabilite_ERP(ByVal p_id_base As Integer)

        Dim l_Reg As ReflexClient.DataLayer.claDataServeur

        ' Called first so the array always has 11 fresh elements before indexing; any edits not
        ' yet saved are discarded.
        Init_Table_Tracabilite_ERP()

        l_Reg = Me._DataServeur

        Me._Tracabilite_ERP_Table(0).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_societe", "0"))
        Me._Tracabilite_ERP_Table(1).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_etablissement", "0"))
        Me._Tracabilite_ERP_Table(2).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_contact", "0"))
        Me._Tracabilite_ERP_Table(3).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_groupe", "0"))
        Me._Tracabilite_ERP_Table(4).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_projet", "0"))

        Me._Tracabilite_ERP_Table(5).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_opport_info", "0"))
        Me._Tracabilite_ERP_Table(6).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_opport_etape", "0"))

        Me._Tracabilite_ERP_Table(7).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_action", "0"))
        Me._Tracabilite_ERP_Table(8).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_memo", "0"))
        Me._Tracabilite_ERP_Table(9).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_meta_data", "0"))
        Me._Tracabilite_ERP_Table(10).Checked = CBool(l_Reg.ReadBaseRegistry(p_id_base, "tracabilite_erp_doc_header", "0"))

        l_Reg = Nothing

    End Sub

    ''' <summary>
    ''' Writes each slot's Checked flag as "True" or "False" under the base's registry keys. It
    ''' assumes the array already holds 11 elements, from Init or Fill or from the property setter;
    ''' a shorter array throws on indexing.
    ''' </summary>
    Public Sub Update_Table_Tracabilite_ERP(ByVal p_id_base As Integer)

        Dim l_Reg As ReflexClient.DataLayer.claDataServeur

        l_Reg = Me._DataServeur

        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_societe", CStr(Me.Tracabilite_ERP_Table(0).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_etablissement", CStr(Me.Tracabilite_ERP_Table(1).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_contact", CStr(Me.Tracabilite_ERP_Table(2).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_groupe", CStr(Me.Tracabilite_ERP_Table(3).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_projet", CStr(Me.Tracabilite_ERP_Table(4).Checked))

        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_opport_info", CStr(Me.Tracabilite_ERP_Table(5).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_opport_etape", CStr(Me.Tracabilite_ERP_Table(6).Checked))

        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_action", CStr(Me.Tracabilite_ERP_Table(7).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_memo", CStr(Me.Tracabilite_ERP_Table(8).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_meta_data", CStr(Me.Tracabilite_ERP_Table(9).Checked))
        l_Reg.WriteBaseRegistry(p_id_base, "tracabilite_erp_doc_header", CStr(Me.Tracabilite_ERP_Table(10).Checked))

        l_Reg = Nothing
    End Sub
#End Region '------------------------------------------------------------------------------------------------------------

#Region "--------- Locks --------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Returns what the data layer reports for the synchronisation lock; the Lock_ properties above
    ''' then expose its date, machine and owner.
    ''' </summary>
    Public Function Read_Lock() As Boolean
        Return _DataServeur.Lecture_Lock_Synchronisation()
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes every row of crmx_lock on the server connection and
    ''' reports how many were removed. A failed delete shows no message.
    ''' </summary>
    Public Sub Remove_Lock()
        Dim l_Msg As String

        l_Msg = g_Local.GetText("_#0193" _
                , "ATTENTION ! Etes-vous certain de vouloir supprimer le lock de synchronisation sur le serveur ?!")

        If MsgBox(l_Msg, MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
            Exit Sub
        End If
        If _DataServeur.Delete_Total_Table("crmx_lock", ReflexClient.StorageArea.eConnexion.cnxServeur) Then
            ' Result_Count is the number of rows deleted: 0 means no lock was set, 1 means one
            ' lock was removed, and 2 or more uses the plural message with the count filled in.
            Select Case _DataServeur.Result_Count
                Case 0
                    l_Msg = g_Local.GetText("_#0194" _
                            , "Il n'y a aucun lock de positionné.")
                    MsgBox(l_Msg, MsgBoxStyle.Information, "")
                Case 1
                    l_Msg = g_Local.GetText("_#0195" _
                            , "Le lock a été supprimé avec succès.")
                    MsgBox(l_Msg, MsgBoxStyle.Information, "")
                Case Is > 1
                    l_Msg = g_Local.GetText("_#0196" _
                            , "%1 locks ont été supprimé avec succès.", CStr(_DataServeur.Result_Count))
                    MsgBox(l_Msg, MsgBoxStyle.Information, "")
            End Select
        End If
    End Sub

#End Region '-------------------------------------------------------------------------------------------------------------

#Region "--------- Registre -----------------------------------------------------------------------------------------"

    Public Sub Enregistrer_BaseDescription(ByVal p_Srv_Base_Description As String)
        _DataServeur.WriteRegistry(True, "srv_base_description", p_Srv_Base_Description)
    End Sub

    Public Sub Enregistrer_Organisation(ByVal p_Srv_Organisation As String)
        _DataServeur.WriteRegistry(True, "srv_base_organisation", p_Srv_Organisation)
    End Sub

    ''' <summary>
    ''' Unlike the two methods above, this one also updates the in-memory value, so ExportXML uses
    ''' the new folder at once.
    ''' </summary>
    Public Sub Enregistrer_SauvegardeDossier(ByVal p_Srv_Sauvegarde_Dossier As String)
        _DataServeur.WriteRegistry(True, "srv_sauvegarde_dossier", p_Srv_Sauvegarde_Dossier)
        _DataServeur.Srv_Sauvegarde_Dossier = p_Srv_Sauvegarde_Dossier
    End Sub

    ''' <summary>
    ''' Flips the in-memory flag first and then stores the new state as "1" or "0".
    ''' </summary>
    Public Sub Basculer_FlagBaseEnabled()
        _DataServeur.Srv_Enabled = Not _DataServeur.Srv_Enabled
        _DataServeur.WriteRegistry(True, "srv_enabled", CStr(IIf(_DataServeur.Srv_Enabled, "1", "0")))
    End Sub

    Public Sub Desactiver_BaseCliente(ByVal p_id_base As Integer)
        _DataServeur.Desactiver_BaseCliente(p_id_base)
    End Sub

    ''' <summary>
    ''' Physically deletes the base only when its id is one below the id Get_ID_Base would hand out
    ''' next, which f_Creation_crmx_base_ERP uses for a new base. For example, with an assigned id
    ''' of 8, base 7 is deleted and base 5 is only deactivated. If Get_ID_Base fails, the method
    ''' does nothing.
    ''' </summary>
    Public Sub Supprimer_BaseCliente(ByVal p_id_base As Integer)
        ' Suppresion uniquement si il s'agit de la dernière base crée dans la base système
        If Not _DataServeur.Get_ID_Base() Then
            Return
        End If
        If p_id_base = (_DataServeur.ID_Base_Attribue - 1) Then
            _DataServeur.Supprimer_BaseCliente(p_id_base)
        Else
            _DataServeur.Desactiver_BaseCliente(p_id_base)
        End If
    End Sub

    Public Function LireRegistre(ByVal p_cle As String, ByVal p_valeur_par_defaut As String) As String
        Return _DataServeur.ReadRegistry(True, p_cle, p_valeur_par_defaut)
    End Function

    Public Sub Enregistrer_Registre(ByVal p_cle As String, ByVal p_valeur As String)
        _DataServeur.WriteRegistry(True, p_cle, p_valeur)
    End Sub

#End Region '-------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The key is the prefix followed by the enum member's name. The stored value is "True" or
    ''' "False", written by SauvegarderOptionCube, and a missing key reads as False.
    ''' </summary>
    Public Function LireOptionCube(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube) As Boolean
        Return CBool(_DataServeur.ReadRegistry(True, "autosync_option_cube" & p_TypeCube.ToString, "False"))
    End Function
    Public Sub SauvegarderOptionCube(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube, ByVal p_Valeur As Boolean)
        _DataServeur.WriteRegistry(True, "autosync_option_cube" & p_TypeCube.ToString, CStr(p_Valeur))
    End Sub

#Region "--------- Table & Misc -------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Creates a folder named from the backup folder, the database name and a timestamp whose
    ''' colons are replaced by dashes. It then exports each table to XML in three groups: the
    ''' regular tables, the system tables, and the document tables.
    ''' </summary>
    Public Sub ExportXML()

        Dim l_tabledefinition As New ReflexClient.StorageArea.claTables
        Dim l_repertoire As String
        Dim l_i, l_j As Short
        Dim l_table As String

        l_repertoire = _DataServeur.Srv_Sauvegarde_Dossier & "\" & _DataServeur.Srv_DataBaseName & _
                                               "-" & Now.ToString("yyyy'-'MM'-'dd'T'HH'-'mm'-'ss")

        If Not System.IO.Directory.Exists(l_repertoire) Then
            System.IO.Directory.CreateDirectory(l_repertoire)
        End If

        With l_tabledefinition

            ' claTables indexes both the regular and the system tables from 1 up to their count.
            For l_i = 1 To .NbTables
                Me.f_ExportXML_DataTable(.Tables(l_i), l_repertoire)
            Next

            .InitTablesSysteme()

            For l_j = 1 To .NbTablesSysteme
                Me.f_ExportXML_DataTable(.TablesSysteme(l_j), l_repertoire)
            Next

            ' The document tables live in another database, so the data layer is switched to it
            ' only for this loop and switched back to the CRM base afterwards.
            Me._DataServeur.UseBaseDoc()

            .InitTablesDoc()

            For Each l_table In .TablesDoc
                Me.f_ExportXML_DataTable(l_table, l_repertoire)
            Next

            Me._DataServeur.UseBaseCRM()

        End With

        MsgBox(g_Local.GetText("_#0126" _
                , "Export XML terminé.") & vbCr & vbCr & _
                g_Local.GetText("_#0220" _
                , "Répertoire d'export créé") & " :" & vbCr & _
                l_repertoire, MsgBoxStyle.Information, "")

    End Sub

    ''' <summary>
    ''' Writes one table to "init_&lt;table&gt;.xml" inside the given folder and returns the data
    ''' layer's success flag.
    ''' </summary>
    Private Function f_ExportXML_DataTable(ByVal p_nom_table As String, ByVal p_nom_repertoire As String) As Boolean
        ' Requiert l'utilisation de la base system
        Dim l_NomFichier As String

        l_NomFichier = p_nom_repertoire & "\init_" & p_nom_table & ".xml"

        Return _DataServeur.ExportDataTableServer_versXML(p_nom_table, l_NomFichier)

    End Function

#End Region '-------------------------------------------------------------------------------------------------------------

    '------------- Sauvegarde / Restauration des bases SQL ----------------------------------------------------------------
    Public Sub BackupBase(ByVal p_NomBase As String)
        Dim lFichierBackup As String
        Dim l_Msg As String
        lFichierBackup = p_NomBase & "_" & Now.ToString("yyyy'-'MM'-'dd'T'HH'-'mm'-'ss") & ".backup"
        If Not _DataServeur.BackupBase(p_NomBase, lFichierBackup) Then
            l_Msg = g_Local.GetText("_#0215" _
                    , "La sauvegarde de la base a rencontré une erreur !")
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return
        End If
        If Not _DataServeur.VerifBackupBase(lFichierBackup) Then
            l_Msg = g_Local.GetText("_#0216" _
                    , "La vérification du fichier de sauvegarde a détecté une anomalie.")
            MsgBox(l_Msg, MsgBoxStyle.Exclamation, "Error")
            Return
        End If
        l_Msg = g_Local.GetText("_#0223" _
                , "La base a été sauvegardée avec succès dans le fichier %1.", lFichierBackup)
        MsgBox(l_Msg, MsgBoxStyle.Information, Nothing)
    End Sub

    ''' <summary>
    ''' Checks an existing backup file and reports the outcome in a message box.
    ''' </summary>
    Public Sub VerifBackupBase(ByVal p_FichierBackup As String)
        Dim l_Msg As String
        If Not _DataServeur.VerifBackupBase(p_FichierBackup) Then
            l_Msg = g_Local.GetText("_#0216" _
                    , "La vérification du fichier de sauvegarde a détecté une anomalie.")
            MsgBox(l_Msg, MsgBoxStyle.Exclamation, "Error")
            Return
        End If
        l_Msg = g_Local.GetText("_#0224" _
                , "La vérification du fichier de sauvegarde s'est terminée avec succès.")
        MsgBox(l_Msg, MsgBoxStyle.Information, Nothing)
    End Sub

    ''' <summary>
    ''' Verifies the file in the given folder before restoring, so a failed check never reaches
    ''' RestoreBase.
    ''' </summary>
    Public Sub RestoreBase(ByVal p_NomBase As String, ByVal p_DossierBackup As String, ByVal p_FichierBackup As String)
        Dim l_Msg As String
        If Not _DataServeur.VerifBackupBase(p_DossierBackup, p_FichierBackup) Then
            l_Msg = g_Local.GetText("_#0216" _
                    , "La vérification du fichier de sauvegarde a détecté une anomalie.")
            MsgBox(l_Msg, MsgBoxStyle.Exclamation, "Error")
            Return
        End If
        If Not _DataServeur.RestoreBase(p_NomBase, p_DossierBackup, p_FichierBackup) Then
            l_Msg = g_Local.GetText("_#0217" _
                    , "La restauration de la base a rencontré une erreur !")
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return
        End If
        l_Msg = g_Local.GetText("_#0225" _
                , "La base a été restaurée avec succès à partir du fichier %1.", p_FichierBackup)
        MsgBox(l_Msg, MsgBoxStyle.Information, Nothing)
    End Sub

#Region "--------- Jobs (système) -----------------------------------------------------------------------------------"

    ''' <summary>
    ''' Fills the job list for the database, then writes translated labels into two columns of the
    ''' first table: the last outcome, set only when last_run_date is not null, and the weekday of
    ''' next_run_date.
    ''' </summary>
    Public Sub Fill_Liste_Jobs(ByRef p_ds As DataSet, ByVal p_NomBase As String)
        Dim l_NextRunDate As Date
        ' On travaille directement sur la table retournée, on ne peut pas atnt créer
        ' une colonne à la table alors on travaille avec le nom mais avec la traduction
        Dim l_Last As String = "lib_last_run_outcome"
        Dim l_next As String = "next_run_day"

        _DataServeur.Fill_Liste_Jobs(p_ds, p_NomBase)

        With p_ds
            For Each lRow As DataRow In .Tables(0).Rows
                ' En valeur nulle pas de date
                If Not IsDBNull(lRow.Item("last_run_date")) Then
                    ' Outcome 0 is shown as an error, 1 as success and 3 as not finished; any
                    ' other code gets the unknown label.
                    Select Case CInt(lRow.Item("last_run_outcome"))
                        Case 0
                            ' Fail
                            lRow.Item(l_Last) = "*** " & g_Local.GetText("_#0226" _
                                    , "En erreur") & " ***"
                        Case 1
                            ' Succeeded
                            lRow.Item(l_Last) = g_Local.GetText("_#0227" _
                                    , "Réussi")
                        Case 3
                            ' Cancel
                            lRow.Item(l_Last) = "*** " & g_Local.GetText("_#0228" _
                                    , "Non terminé") & " ***"
                        Case Else
                            ' Inconnu
                            lRow.Item(l_Last) = "*** " & g_Local.GetText("_#0229" _
                                    , "Inconnu") & " ***"
                    End Select
                End If
                If Not IsDBNull(lRow.Item("next_run_date")) Then
                    l_NextRunDate = CDate(lRow.Item("next_run_date"))
                    ' Every DayOfWeek value has a case, so a non-null next run date always gets a
                    ' day name.
                    Select Case l_NextRunDate.DayOfWeek
                        Case DayOfWeek.Monday
                            lRow.Item(l_next) = g_Local.GetText("_#0230" _
                                    , "Lundi")
                        Case DayOfWeek.Tuesday
                            lRow.Item(l_next) = g_Local.GetText("_#0231" _
                                    , "Mardi")
                        Case DayOfWeek.Wednesday
                            lRow.Item(l_next) = g_Local.GetText("_#0232" _
                                    , "Mercredi")
                        Case DayOfWeek.Thursday
                            lRow.Item(l_next) = g_Local.GetText("_#0233" _
                                    , "Jeudi")
                        Case DayOfWeek.Friday
                            lRow.Item(l_next) = g_Local.GetText("_#0234" _
                                    , "Vendredi")
                        Case DayOfWeek.Saturday
                            lRow.Item(l_next) = g_Local.GetText("_#0235" _
                                    , "Samedi")
                        Case DayOfWeek.Sunday
                            lRow.Item(l_next) = g_Local.GetText("_#0236" _
                                    , "Dimanche")
                    End Select
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Deletes every job listed for the base, one by one, by its "name" column. It stops at the
    ''' first failure, leaving later jobs in place, and shows no message on success.
    ''' </summary>
    Public Sub Delete_Liste_Jobs(ByVal p_NomBase As String)
        Dim l_Msg As String
        Dim ds As New DataSet
        Dim l_Row As DataRow

        _DataServeur.Fill_Liste_Jobs(ds, p_NomBase)
        With ds.Tables(0)
            For Each l_Row In .Rows
                If Not _DataServeur.DeleteJob_BackupBase(p_NomBase, l_Row.Item("name")) Then
                    l_Msg = g_Local.GetText("_#0237" _
                            , "La suppression du job de sauvegarde a rencontré une erreur !")
                    MsgBox(l_Msg, MsgBoxStyle.Exclamation, "Error")
                    Exit Sub
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Each job is tied to one weekday, so a base has at most one job per day. For example, base
    ''' CRM on Monday gives file "CRM_Monday.backup" and job "CRM_Monday.txt", using DayOfWeek's
    ''' English names.
    ''' </summary>
    Public Function CreateJob_BackupBase(ByVal p_NomBase As String, _
                                         ByVal p_DayOfWeek As DayOfWeek, _
                                         ByVal p_Heure As Byte, _
                                         ByVal p_Minute As Byte) As Boolean
        Dim l_FichierBackup As String
        Dim l_NomJob As String
        Dim l_Msg As String
        l_FichierBackup = p_NomBase & "_" & p_DayOfWeek.ToString & ".backup"
        l_NomJob = p_NomBase & "_" & p_DayOfWeek.ToString & ".txt"

        ' A job that already exists for that base and day must be removed first; if its deletion
        ' fails, no new job is created.
        If _DataServeur.Exists_Job(p_NomBase, p_DayOfWeek) Then
            ' delete the job before create it
            If Not _DataServeur.DeleteJob_BackupBase(p_NomBase, p_DayOfWeek) Then
                l_Msg = g_Local.GetText("_#0237" _
                        , "La suppression du job de sauvegarde a rencontré une erreur !")
                MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
                Return False
            End If
        End If

        If Not _DataServeur.CreateJob_BackupBase(p_NomBase, l_FichierBackup, l_NomJob, p_DayOfWeek, p_Heure, p_Minute) Then
            l_Msg = g_Local.GetText("_#0218" _
                    , "La création du job de sauvegarde a rencontré une erreur !")
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return False
        End If
        l_Msg = g_Local.GetText("_#0238" _
                , "La création du job de sauvegarde s'est terminée avec succès.")
        MsgBox(l_Msg, MsgBoxStyle.Information, Nothing)
        Return True
    End Function
    ''' <summary>
    ''' Deletes one job by name and reports success or failure in a message box.
    ''' </summary>
    Public Function DeleteJob_BackupBase(ByVal p_NomBase As String, ByVal p_JobName As String) As Boolean
        Dim l_Msg As String
        If Not _DataServeur.DeleteJob_BackupBase(p_NomBase, p_JobName) Then
            l_Msg = g_Local.GetText("_#0239" _
                    , "La suppression du job a rencontré une erreur !")
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return False
        End If
        l_Msg = g_Local.GetText("_#0240" _
                , "La suppression du job s'est terminée avec succès.")
        MsgBox(l_Msg, MsgBoxStyle.Information, Nothing)
        Return True
    End Function

#End Region  '-----------------------------------------------------------------------------------------------------------

#Region "--------- Maintenance (système) ----------------------------------------------------------------------------"

    ''' <summary>
    ''' Shrinks the database and then reorganizes or rebuilds its indexes, stopping with an error
    ''' box at the first step that fails. p_SilentMode only suppresses the final success box, which
    ''' is how Purge_Modif_Histo calls it.
    ''' </summary>
    Public Function ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(ByVal p_NomBase As String, _
                                                                     Optional ByVal p_SilentMode As Boolean = False) As Boolean
        Dim l_Msg As String
        If Not _DataServeur.ShrinkBase(p_NomBase) Then
            l_Msg = g_Local.GetText("_#0219" _
                    , "La compression de la base %1 a rencontré une erreur !", p_NomBase)
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If Not _DataServeur.Reorganize_Or_rebuild_All_Indexes(p_NomBase) Then
            l_Msg = g_Local.GetText("_#0241" _
                    , "La réorganisation des index de la base %1 a rencontré une erreur !", p_NomBase)
            MsgBox(l_Msg, MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If Not p_SilentMode Then
            l_Msg = g_Local.GetText("_#0272" _
                    , "La compression et réorganisation de la base %1 s'est terminée avec succès.", p_NomBase)
            MsgBox(l_Msg, MsgBoxStyle.Information, "")
        End If
        Return True
    End Function

#End Region  '-----------------------------------------------------------------------------------------------------------

End Class
