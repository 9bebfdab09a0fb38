Imports CalreVo.Kernel

''' <summary>
''' Classe de gestion de la table z_modif
''' </summary>
''' <remarks></remarks>
Partial Public Class claAppModif

    Private _DataModif As DataLayer.claDataModif

    Private _ErrorMsg As String = ""

    Public Sub New()
        ' Each instance owns its own data-layer object.
        _DataModif = New DataLayer.claDataModif
    End Sub

#Region "GETTER"

    ''' <summary>
    ''' Récupération d'une erreur applicative ou technique
    ''' </summary>
    ''' <value>N/A</value>
    ''' <returns>Chaine décrivant l'erreur</returns>
    ''' <remarks>N/A</remarks>
    Public ReadOnly Property ErrorMsg() As String
        Get
            ' This holds the text of the last reported error.
            Return _ErrorMsg
        End Get
    End Property

#End Region

#Region "PRIVATE"

    ''' <summary>
    ''' Remise à zéro de tous les indicateurs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

    ''' <summary>
    ''' Procédure de gestion d'une erreur technique
    ''' </summary>
    ''' <param name="ErrorPhase">Fonction ayant déclenchée l'erreur</param>
    ''' <remarks></remarks>
    Private Sub f_Catch_Error(ByVal ErrorPhase As String)
        Dim l_msg As String
        l_msg = _ErrorMsg & vbCrLf & _
                "Phase: " & ErrorPhase & vbCrLf
        ' Errors are shown in a modal message box as well as kept in ErrorMsg, so a failing
        ' lookup blocks until the user closes it.
        MsgBox(l_msg)
    End Sub

#End Region

#Region "PUBLIC - ENREGISTRER LES MODIFICATIONS"

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un changement de chaine pour un ID(Table,Col,Cle)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_column">ID de la colonne</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <param name="p_val">valeur de la chaine modifiée</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Update(ByVal p_id_table As StorageArea.eSchemaTable, _
                                 ByVal p_id_column As Integer, _
                                 ByVal p_id_cle_table As Integer, _
                                 ByVal p_val As String) As Boolean

        ' Add_Row_Modif takes three value slots (text, integer, date). Each overload fills
        ' exactly one and passes DBNull for the others, and Fill_Liste_Modif relies on this to
        ' pick the value it displays.
        Return Add_Row_Modif(p_id_table, p_id_column, p_id_cle_table, p_val, Convert.DBNull, Convert.DBNull)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un changement de Int pour un ID(Table,Col,Cle)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_column">ID de la colonne</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <param name="p_val">valeur de la chaine modifiée</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Update(ByVal p_id_table As StorageArea.eSchemaTable, _
                                 ByVal p_id_column As Integer, _
                                 ByVal p_id_cle_table As Integer, _
                                 ByVal p_val As Integer) As Boolean

        Return Add_Row_Modif(p_id_table, p_id_column, p_id_cle_table, Convert.DBNull, p_val, Convert.DBNull)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un changement de Bool pour un ID(Table,Col,Cle)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_column">ID de la colonne</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <param name="p_val">valeur de la chaine modifiée</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Update(ByVal p_id_table As StorageArea.eSchemaTable, _
                                 ByVal p_id_column As Integer, _
                                 ByVal p_id_cle_table As Integer, _
                                 ByVal p_val As Boolean) As Boolean

        ' A Boolean goes into the same slot as the Integer overload, so the slot alone does
        ' not tell the two apart; the list later shows it through val_entiere.ToString.
        Return Add_Row_Modif(p_id_table, p_id_column, p_id_cle_table, Convert.DBNull, p_val, Convert.DBNull)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un changement de date pour un ID(Table,Col,Cle)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_column">ID de la colonne</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <param name="p_val">valeur de la chaine modifiée</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Update(ByVal p_id_table As StorageArea.eSchemaTable, _
                                 ByVal p_id_column As Integer, _
                                 ByVal p_id_cle_table As Integer, _
                                 ByVal p_val As Date) As Boolean

        Return Add_Row_Modif(p_id_table, p_id_column, p_id_cle_table, Convert.DBNull, Convert.DBNull, p_val)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un ajout pour un ID(Table,Col,Cle)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Add(ByVal p_id_table As StorageArea.eSchemaTable, _
                              ByVal p_id_cle_table As Integer) As Boolean

        ' Column id 250 marks a creation. IdColumn_2_ColumnName, Fill_Liste_Colonnes_Modif and
        ' Enregistrement_Est_Synchroniser all rely on this same value, so change them
        ' together.
        Return Add_Row_Modif(p_id_table, 250, p_id_cle_table, Convert.DBNull, Convert.DBNull, Convert.DBNull)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un remove logique pour un Id de table (actif=0)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Logical_Remove(ByVal p_id_table As StorageArea.eSchemaTable, _
                                         ByVal p_id_cle_table As Integer) As Boolean

        ' Logical remove and unremove share column id 200 and store the new actif state (False
        ' or True) in the same value slot as integers. 200 is not among the reserved ids of
        ' IdColumn_2_ColumnName, so its label comes from the schema lookup.
        Return Add_Row_Modif(p_id_table, 200, p_id_cle_table, Convert.DBNull, False, Convert.DBNull)

    End Function

    ''' <summary>
    ''' Enregistre dans la table z_modif : Un unremove logique pour un Id de table (actif=1)
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Trace_Logical_UnRemove(ByVal p_id_table As StorageArea.eSchemaTable, _
                                           ByVal p_id_cle_table As Integer) As Boolean

        Return Add_Row_Modif(p_id_table, 200, p_id_cle_table, Convert.DBNull, True, Convert.DBNull)

    End Function

#End Region

#Region "PUBLIC - UTILITAIRES"

    ''' <summary>
    ''' Retourne l'Identifiant d'une colonne d'une DataTable par rapport à un nom de colonne
    ''' </summary>
    ''' <param name="ds">DataSet visé (DataSet désigné par son schéma XSD : dsSociete, dsContact,...)</param>
    ''' <param name="p_ColumnName">Nom de la colonne recherchée</param>
    ''' <returns>Identifiant de colonne. -1 = nom de colonne "inconnu" dans notre CRM </returns>
    ''' <remarks></remarks>
    Public Function ColumnName_2_IdColumn(ByVal ds As DataSet, ByVal p_ColumnName As String) As Integer

        Dim dt As DataTable
        Dim dc As DataColumn
        Dim colName As String
        Dim IdColumn As Integer = -1
        Dim BoolTrouvProperty As Boolean

        '----------------------------------------------------------
        ' Contrôles
        '----------------------------------------------------------
        If ds Is Nothing Then
            ' _ErrorMsg must be set before f_Catch_Error is called, because that method builds
            ' its message from it.
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "DataSet non initialisé."
            f_Catch_Error("ColumnName_2_IdColumn") : Return -1
        End If

        If ds.Tables.Count = 0 Then
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "Aucune DataTable dans le DataSet."
            f_Catch_Error("ColumnName_2_IdColumn") : Return -1
        End If

        '----------------------------------------------------------
        ' Récupération de la DataTable (c'est la seule ... de notre DataSet "schéma")
        '----------------------------------------------------------
        dt = ds.Tables.Item(0)

        ' Vérif que la propriété ExtendedProperties de la dataTable contient bien l'ID de la table
        BoolTrouvProperty = False
        ' This only checks that at least one column carries a positive id_column; it does not
        ' verify the rest.
        For Each dc In dt.Columns
            ' A column without the id_column extended property gives Nothing, which CInt turns
            ' into 0, so such a column never counts as identified; a non-numeric value would
            ' throw instead.
            IdColumn = CInt(dc.ExtendedProperties("id_column"))
            If IdColumn > 0 Then
                BoolTrouvProperty = True
                Exit For
            End If
        Next
        If BoolTrouvProperty = False Then
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "DataTable [" & dt.TableName & "] : Propriété [Id_Column] non trouvée."
            f_Catch_Error("ColumnName_2_IdColumn") : Return -1
        End If

        '----------------------------------------------------------
        ' Boucle de recherche de la colonne
        '----------------------------------------------------------
        colName = p_ColumnName.ToUpper
        ' The reset is needed because the check loop above left the table's first positive id
        ' in IdColumn; without it, a missing name would return that id instead of -1.
        IdColumn = -1

        For Each dc In dt.Columns
            ' The match ignores case, since both names are uppercased, and the message below
            ' shows the uppercased name.
            If dc.ColumnName.ToUpper = colName Then
                IdColumn = CInt(dc.ExtendedProperties("id_column"))
                Exit For
            End If
        Next

        ' si pas trouvé, log lié au fait que le nom de colonne utilisé par le CRM n'est pas dispo dans le CRM schéma
        If IdColumn = -1 Then
            _ErrorMsg = "claAppModif Internal Error" & vbCrLf & _
                        "DataTable [" & dt.TableName & "] : " & "Colonne [" & colName & "] non trouvée."
            f_Catch_Error("ColumnName_2_IdColumn")
        End If

        ' A column that matches by name but has no id_column property yields 0 here, not -1,
        ' and no message is shown, so callers should treat 0 as unknown too.
        Return IdColumn

    End Function

    ''' <summary>
    ''' Retourne le nom de colonne d'une DataTable par rapport à un numéro de colonne
    ''' </summary>
    ''' <param name="ds">DataSet visé (DataSet désigné par son schéma XSD : dsSociete, dsContact,...)</param>
    ''' <param name="p_Id_Column">Identifiant de colonne</param>
    ''' <returns>Nom de la colonne SQL.  "?" si l'identifiant de colonne n'a pas été trouvé</returns>
    ''' <remarks></remarks>
    Public Function IdColumn_2_ColumnName(ByVal ds As DataSet, ByVal p_Id_Column As Byte) As String

        Dim dt As DataTable
        Dim dc As DataColumn
        Dim colName As String
        Dim IdColumn As Integer = -1
        Dim BoolTrouvProperty As Boolean

        colName = ""

        '----------------------------------------------------------
        ' traitement des IdColumn non standard
        '----------------------------------------------------------
        Select Case p_Id_Column
            ' Reserved ids are answered before the DataSet is checked, so they get a label
            ' even when ds is Nothing or empty. Example: 230 gives "? (230)" and 251 gives the
            ' CREATION label followed by " (251)".
            Case Is = 0, 201 To 249, Is = 254, Is = 255
                Return "? (" & p_Id_Column & ")"
            Case Is = 250
                ' Ids 250 to 253 all show the CREATION label with their number, but Trace_Add
                ' here writes only 250.
                Return g_Local.GetText("_#0139", "CREATION") & " (250)"
            Case Is = 251
                Return g_Local.GetText("_#0139", "CREATION") & " (251)"
            Case Is = 252
                Return g_Local.GetText("_#0139", "CREATION") & " (252)"
            Case Is = 253
                Return g_Local.GetText("_#0139", "CREATION") & " (253)"
        End Select

        '----------------------------------------------------------
        ' Contrôles
        '----------------------------------------------------------
        If ds Is Nothing Then
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "DataSet non initialisé."
            f_Catch_Error("ColumnName_2_IdColumn") : Return ""
        End If

        If ds.Tables.Count = 0 Then
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "Aucune DataTable dans le DataSet."
            f_Catch_Error("IdColumn_2_ColumnName") : Return ""
        End If

        '----------------------------------------------------------
        ' Récupération de la DataTable (c'est la seule ... de notre DataSet "schéma")
        '----------------------------------------------------------
        dt = ds.Tables.Item(0)

        ' Vérif que la propriété ExtendedProperties de la dataTable contient bien l'ID de la table
        BoolTrouvProperty = False
        For Each dc In dt.Columns
            IdColumn = CInt(dc.ExtendedProperties("id_column"))
            If IdColumn > 0 Then
                BoolTrouvProperty = True
                Exit For
            End If
        Next
        If BoolTrouvProperty = False Then
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "DataTable [" & dt.TableName & "] : Propriété [Id_Column] non trouvée."
            f_Catch_Error("IdColumn_2_ColumnName") : Return ""
        End If

        '----------------------------------------------------------
        ' Boucle de recherche de la colonne
        '----------------------------------------------------------
        colName = ""

        For Each dc In dt.Columns
            ' Columns lacking the property read as 0, and 0 is already answered by the
            ' reserved ids above, so those columns never match here.
            IdColumn = CInt(dc.ExtendedProperties("id_column"))
            If IdColumn = p_Id_Column Then
                colName = dc.ColumnName
                Exit For
            End If
        Next

        ' si pas trouvé, log lié au fait que l'id de colonne passé n'est pas identifié dans le CRM schéma
        If colName.Length = 0 Then
            colName = "? (" & p_Id_Column & ")"
        End If

        Return colName

    End Function

#End Region

#Region "PUBLIC - LISTE MODIFS"

    ''' <summary>
    ''' Retourne le dataset correspondant à la table passée en paramètre
    ''' </summary>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <returns>ds du type ds****0()</returns>
    ''' <remarks></remarks>
    Public Function Get_Dataset_ByIdTable(ByVal p_id_table As StorageArea.eSchemaTable) As DataSet

        Dim ds As DataSet

        Select Case p_id_table

            Case Is = StorageArea.eSchemaTable.crmd_societe
                ' Every call builds a fresh typed DataSet. The lookups read only Tables(0), so
                ' the table on which IdentifyColumns is called must be Tables(0) for them to
                ' see its column ids.
                ds = New StorageArea.dsSociete0 : CType(ds, StorageArea.dsSociete0).crmd_societe.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_contact
                ds = New StorageArea.dsContact0 : CType(ds, StorageArea.dsContact0).crmd_contact.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_etablissement
                ds = New StorageArea.dsEtablissement0 : CType(ds, StorageArea.dsEtablissement0).crmd_etablissement.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_groupe
                ds = New StorageArea.dsGroupe0 : CType(ds, StorageArea.dsGroupe0).crmd_groupe.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_filiale
                ds = New StorageArea.dsFiliale0 : CType(ds, StorageArea.dsFiliale0).crmd_filiale.IdentifyColumns()

            Case Is = StorageArea.eSchemaTable.crmd_opport_info
                ds = New StorageArea.dsOpport0 : CType(ds, StorageArea.dsOpport0).crmd_opport_info.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_opport_etape
                ds = New StorageArea.dsOpportEtape0 : CType(ds, StorageArea.dsOpportEtape0).crmd_opport_etape.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_opport_prod
                ds = New StorageArea.dsOpportProd0 : CType(ds, StorageArea.dsOpportProd0).crmd_opport_prod.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_opport_part
                ds = New StorageArea.dsOpportPart0 : CType(ds, StorageArea.dsOpportPart0).crmd_opport_part.IdentifyColumns()
            Case Is = StorageArea.eSchemaTable.crmd_opport_conc
                ds = New StorageArea.dsOpportConc0 : CType(ds, StorageArea.dsOpportConc0).crmd_opport_conc.IdentifyColumns()

            Case Is = StorageArea.eSchemaTable.crmd_action
                ds = New StorageArea.dsAction0 : CType(ds, StorageArea.dsAction0).crmd_action.IdentifyColumns()

            Case Is = StorageArea.eSchemaTable.crmd_memo
                ds = New StorageArea.dsMemo0 : CType(ds, StorageArea.dsMemo0).crmd_memo.IdentifyColumns()

            Case Is = StorageArea.eSchemaTable.crmd_meta_data
                ds = New StorageArea.dsMetaData0 : CType(ds, StorageArea.dsMetaData0).crmd_meta_data.IdentifyColumns()

            Case Is = StorageArea.eSchemaTable.crmd_doc_header
                ds = New StorageArea.dsDocHeader0 : CType(ds, StorageArea.dsDocHeader0).crmd_doc_header.IdentifyColumns()

            Case Else
                ' An unknown table id gives an empty DataSet, which the lookup methods treat
                ' as an error and report with a message box.
                ds = New DataSet
        End Select

        Return ds

    End Function

    Public Sub Fill_Liste_Tables_Modif(ByRef dt As DataTable)

        Dim dr As DataRow

        ' Clear removes rows only. The Columns.Add calls below throw if the table already has
        ' an "id" or "libelle" column, so the table passed in must have no columns.
        dt.Clear()

        ' création de la structure de la datatable
        With dt
            ' The id column is a Byte, so every table id listed must fit in 0 to 255.
            .Columns.Add("id", GetType(System.Byte))
            .Columns.Add("libelle", GetType(System.String))

            ' enregistrement "toutes les tables"
            dr = .NewRow
            dr.Item("id") = 0
            dr.Item("libelle") = g_Local.GetText("_#0140", "Toutes les tables")
            .Rows.Add(dr)

            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_societe : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_contact : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_etablissement : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_groupe : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_filiale : .Rows.Add(dr)

            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_opport_info : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_opport_etape : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_opport_prod : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_opport_part : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_opport_conc : .Rows.Add(dr)

            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_action : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_memo : .Rows.Add(dr)
            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_meta_data : .Rows.Add(dr)

            dr = .NewRow : dr.Item("id") = StorageArea.eSchemaTable.crmd_doc_header : .Rows.Add(dr)

        End With

        For Each dr In dt.Rows
            ' Row 0 is the "all tables" entry and keeps its localized label. The others get
            ' their name from Get_NomTable, which takes a Short.
            If dr.Item("id") > 0 Then
                dr.Item("libelle") = StorageArea.claTables.Get_NomTable(CShort(dr.Item("id")))
            End If
        Next

    End Sub

    Public Sub Fill_Liste_Colonnes_Modif(ByVal dt_liste As DataTable, ByVal p_id_table As StorageArea.eSchemaTable)

        Dim dr As DataRow
        Dim dc As DataColumn
        Dim dt As DataTable
        Dim ds As DataSet
        Dim idColumn As Integer

        ' The same rule applies as in Fill_Liste_Tables_Modif: the table must have no columns
        ' yet, since Clear leaves existing ones in place.
        dt_liste.Clear()

        ' création de la structure de la datatable
        With dt_liste
            .Columns.Add("id", GetType(System.Byte))
            .Columns.Add("libelle", GetType(System.String))
            ' enregistrement "toute les colonnes"
            dr = dt_liste.NewRow
            dr.Item("id") = 0
            dr.Item("libelle") = g_Local.GetText("_#0141", "Toutes les colonnes")
            dt_liste.Rows.Add(dr)
        End With

        ' si id table = 0 (reflex) alors on ne rempli pas la liste des colonnes
        If p_id_table = 0 Then Exit Sub

        ' rempli la liste des colonnes de la table passée en paramètre
        dr = dt_liste.NewRow
        ' The creation entry uses id 250, the same column id Trace_Add writes, so filtering on
        ' it shows creations.
        dr.Item("id") = 250
        dr.Item("libelle") = "<" & g_Local.GetText("_#0139", "CREATION") & ">"
        dt_liste.Rows.Add(dr)

        ' récupération de la datatable de la table passée en paramètre
        ds = Get_Dataset_ByIdTable(p_id_table)

        ' Contrôles
        If ds.Tables.Count = 0 Then
            ' This is reached for table ids that Get_Dataset_ByIdTable does not know, since it
            ' then returns an empty DataSet.
            _ErrorMsg = "ClaAppModif Internal Error" & vbCrLf & _
                        "Aucune DataTable dans le DataSet."
            f_Catch_Error("Fill_Liste_Colonnes_Modif") : Exit Sub
        End If

        dt = ds.Tables(0)

        For Each dc In dt.Columns
            ' Columns without an id_column property read as 0 and are left out of the list.
            idColumn = dc.ExtendedProperties("id_column")
            If idColumn > 0 Then
                ' enregistrer la colonne dans la liste
                dr = dt_liste.NewRow
                ' This is stored in a Byte column, so a column id above 255 would fail here.
                dr.Item("id") = idColumn
                dr.Item("libelle") = dc.ColumnName
                dt_liste.Rows.Add(dr)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rempli la z_modif en fonction des paramètres utilisés
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <param name="p_id_table"></param>
    ''' <param name="p_id_colonne"></param>
    ''' <param name="p_id_cle_table"></param>
    ''' <remarks></remarks>
    Public Sub Fill_Liste_Modif(ByVal ds As StorageArea.dsModif2, _
                                ByVal p_id_table As Integer, _
                                ByVal p_id_colonne As Integer, _
                                ByVal p_id_cle_table As Integer)

        Dim dr As StorageArea.dsModif2.crms_modif_dRow
        Dim dr_e As StorageArea.dsModif2.crms_modif_eRow
        Dim dsSchema As New DataSet
        ' This starts at 0 with an empty DataSet. A row whose table id is 0 keeps that empty
        ' schema, and any non-reserved column id then raises the "Aucune DataTable" message
        ' box.
        Dim id_table_courante As StorageArea.eSchemaTable = 0

        ' vider les datatables concernées
        ds.Clear()

        ' remplir les datatables concernées
        _DataModif.Fill_Liste_Modif(ds, p_id_table, p_id_colonne, p_id_cle_table)

        ' boucler sur la table des enregistrements
        For Each dr_e In ds.crms_modif_e.Rows

            ' ajout des libellés des tables
            dr_e.lib_table = StorageArea.claTables.Get_NomTable(dr_e.id_table)

        Next

        ' boucler sur la table des détails
        For Each dr In ds.crms_modif_d.Rows

            ' récupération du dataset
            If dr.id_table <> id_table_courante Then
                ' The schema DataSet is rebuilt only when the table id changes. Detail rows
                ' grouped by table build each schema once; interleaved tables rebuild it on
                ' every switch.
                dsSchema = Get_Dataset_ByIdTable(dr.id_table)
                id_table_courante = dr.id_table
            End If

            ' dr.id_colonne is handed to a Byte parameter, so only ids from 0 to 255 can be
            ' converted.
            dr.lib_colonne = Me.IdColumn_2_ColumnName(dsSchema, dr.id_colonne)

            'Alim de la colonne "val_avant" pour les lignes détaillées (du fait que l'on a plusieurs types de colonnes de valeurs)
            If Not dr.Isval_textNull Then
                ' The first non-null slot wins, in the order text, integer, date. When all
                ' three are null, as on creation rows, val_avant stays null.
                dr.val_avant = StringTools.Get_1stLine(dr.val_text)
            ElseIf Not dr.Isval_entiereNull Then
                dr.val_avant = dr.val_entiere.ToString
            ElseIf Not dr.Isval_datetimeNull Then
                ' Dates are shown as day/month/year followed by 24-hour hours:minutes, with
                ' seconds dropped.
                dr.val_avant = dr.val_datetime.ToString("dd/MM/yyyy HH:mm")
            Else
                dr.Setval_avantNull()
            End If

        Next

        ' This marks the labels written above as original values, so the dataset reports no
        ' pending changes.
        ds.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Rempli la z_modif pour les erreurs et les OK vers l'ERP
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Sub Fill_Liste_ReferenceERP(ByVal ds As StorageArea.dsReferenceERP1)

        Dim dr As StorageArea.dsReferenceERP1.crms_reference_erpRow
        Dim dsSchema As New DataSet
        Dim id_table_courante As StorageArea.eSchemaTable = 0

        ' vider les datatables concernées
        ds.Clear()

        ' remplir les datatables concernées
        _DataModif.Fill_Liste_ReferenceERP(ds)

        ' boucler sur la table des détails
        For Each dr In ds.crms_reference_erp.Rows

            ' ajout des libellés de tables
            dr.lib_table = StorageArea.claTables.Get_NomTable(dr.id_table)

            ' récupération du dataset
            If dr.id_table <> id_table_courante Then
                ' This is the same caching as in Fill_Liste_Modif. A table id unknown to
                ' Get_Dataset_ByIdTable yields an empty DataSet, so each of its rows with a
                ' non-reserved column id raises its own message box.
                dsSchema = Get_Dataset_ByIdTable(dr.id_table)
                id_table_courante = dr.id_table
            End If

            dr.lib_colonne = Me.IdColumn_2_ColumnName(dsSchema, dr.id_colonne)

        Next

        ' As in Fill_Liste_Modif, the added labels must not appear as pending changes.
        ds.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Permet de savoir si un enregistrement est présent dans la table Z_MODIF
    ''' </summary>
    ''' <param name="p_idTable"></param>
    ''' <param name="p_idColumn"></param>
    ''' <param name="p_idIdentifiant"></param>
    ''' <returns>False : si enregistrement présent dans Z_MODIF (donc pas synchro), True sinon</returns>
    ''' <remarks></remarks>
    Public Function Enregistrement_Est_Synchroniser(ByVal p_idTable As Integer, _
                                                    ByVal p_idColumn As Integer, _
                                                    ByVal p_idIdentifiant As Integer) As Boolean

        ' cas de création sur le poste : dans ce cas, l'enregistrement n'a jamais été envoyé à l'ERP
        If _DataModif.Cherche_Enregistrement(p_idTable, _
                                             250, _
                                             p_idIdentifiant) > 0 Then Return False

        ' cas classique : l'enregistrement est présent dans la Z_MODIF
        If _DataModif.Cherche_Enregistrement(p_idTable, _
                                             p_idColumn, _
                                             p_idIdentifiant) > 0 Then Return False

        ' This is reached only when the record has neither a creation entry (column 250) nor
        ' an entry for the requested column. A record created locally counts as unsynchronised
        ' whichever column is asked.
        Return True

    End Function

#End Region

End Class
