' Handles the product lines of an opportunity in table crmd_opport_prod: loading the list or one
' detail, preparing a new row, and adding, updating, removing and reordering rows. Each write
' opens one transaction on the shared g_DataLayer. It records the change through claAppModif, then
' writes through claDataOpportProd, and rolls back at the first failure. Rows are ordered by
' ordre_interet; a removal closes the gap in that order and a swap exchanges two rows' values.
' ErrorMsg is cleared at the start of each write and is filled only when a claAppModif call fails.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel


Public Class claAppOpportProd
    'OBJECTS
    '=======
    Private _Dataopport_prod As claDataOpportProd
    Private _AppModif As claAppModif

    'INTERNAL VARIABLES
    '==================
    Private _Id_Column_Ordre As Integer

    Private _Id_env As Integer
    Private _Id_user As Integer

    'Indicateurs
    '============
    Private _ErrorMsg As String = ""


    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)

        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _Dataopport_prod = New claDataOpportProd(p_Id_env)
        ' _AppModif must exist before f_Init_ColumnId runs, because that method calls it.
        _AppModif = New claAppModif()
        f_Init_ColumnId()

    End Sub

    '__________________________________Indicateurs_________________________________________________________________

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

    ''' <summary>
    ''' Looks up the id of the ordre_interet column in the dsOpportProd0 schema once, so the order
    ''' traces in f_Decaler_Ordre and Echanger_Ordre can name the column by id.
    ''' </summary>
    Private Sub f_Init_ColumnId()

        Dim ds_MetaModele As New dsOpportProd0
        ds_MetaModele.crmd_opport_prod.IdentifyColumns()

        _Id_Column_Ordre = _AppModif.ColumnName_2_IdColumn(ds_MetaModele, "ordre_interet")
        ' A result of -1 means the column was not found; its message stays in ErrorMsg until the
        ' next write clears it.
        If _Id_Column_Ordre = -1 Then
            _ErrorMsg = _AppModif.ErrorMsg
            Exit Sub
        End If

    End Sub
    '_____________________________________FILL______________________________________________________________________

    Public Sub Fill_Liste_opport_prod(ByVal ds As dsOpportProd1, ByVal p_id_opport As Integer)

        ds.Clear()
        _Dataopport_prod.Fill_Liste_opport_prod(ds, p_id_opport)


        Dim Row As dsOpportProd1.crmd_opport_prodRow

        For Each Row In ds.crmd_opport_prod

            ' Each memo_prod is replaced by what StringTools.Get_1stLine returns, so the list
            ' dataset holds only that line and not the full memo.
            Row.memo_prod = StringTools.Get_1stLine(Row.memo_prod)

        Next

    End Sub

    ''' <summary>
    ''' Leaves ds with one new row, initialised by the data layer and linked to the opportunity;
    ''' Add_Detail_opport_prod expects that row at index 0.
    ''' </summary>
    Public Sub New_Detail_opport_prod(ByVal ds As dsOpportProd0, ByVal p_id_opport As Integer)

        ds.Clear()

        Dim Row As dsOpportProd0.crmd_opport_prodRow
        Row = ds.crmd_opport_prod.Newcrmd_opport_prodRow

        _Dataopport_prod.Init_Row_Opport_prod(Row)
        Row.id_opport = p_id_opport
        ds.crmd_opport_prod.Addcrmd_opport_prodRow(Row)


    End Sub

    Public Sub Fill_Detail_opport_prod(ByVal ds As dsOpportProd0, ByVal p_id_opport_prod As Integer)

        ds.Clear()
        _Dataopport_prod.Fill_Detail_opport_prod(ds, p_id_opport_prod)


    End Sub

    '____________________________________ADD_UPDATE_DELETE________________________________________________________
    Public Function Add_Detail_opport_prod(ByVal ds As dsOpportProd0) As Boolean

        ' Only the first row is used; an empty table makes Rows(0) throw before any transaction is
        ' opened.
        Dim Row As dsOpportProd0.crmd_opport_prodRow = ds.crmd_opport_prod.Rows(0)

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        'récupération du compteur
        Row.id_opport_prod = CInt(g_DataLayer.GetNextId(eSchemaTable.crmd_opport_prod))
        ' A counter value of 0 is taken as failure, and ErrorMsg stays empty in that case.
        If Row.id_opport_prod = 0 Then

            g_DataLayer.Rollback()
            Return False

        End If

        'Modif de table --> traçage evol
        If _AppModif.Trace_Add(eSchemaTable.crmd_opport_prod, Row.id_opport_prod) = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If

        'Update de la table
        If _Dataopport_prod.Update_Detail_opport_prod(ds) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        ' The result is that of Commit, so a failed commit returns False even after every step
        ' succeeded.
        Return g_DataLayer.Commit()

    End Function


    Public Function Update_Detail_opport_prod(ByVal ds As dsOpportProd0) As Boolean

        Dim Row As dsOpportProd0.crmd_opport_prodRow = ds.crmd_opport_prod.Rows(0)

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        'Modif de table --> traçage evol
        If _AppModif.Extract_Changes(ds, eSchemaTable.crmd_opport_prod, Row.id_opport_prod, "") = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If

        'Update de la table
        If _Dataopport_prod.Update_Detail_opport_prod(ds) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        Return g_DataLayer.Commit()

    End Function

    ''' <summary>
    ''' Removes one line logically, then lowers by one the ordre_interet of each row in ds ordered
    ''' after p_Num_Ordre_Annule. ds is expected to hold the current list of the same opportunity.
    ''' </summary>
    Public Function Remove_opport_prod(ByVal ds As dsOpportProd1, ByVal p_id_opport_prod As Integer,
                                 ByVal p_Num_Ordre_Annule As Integer) As Boolean


        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()

        'Trace
        If _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_opport_prod, p_id_opport_prod) = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If

        'Annulation
        If _Dataopport_prod.Remove_opport_prod(p_id_opport_prod) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        'Décalage des ordres des opportunités suivantes
        For Each Row As dsOpportProd1.crmd_opport_prodRow In ds.crmd_opport_prod.Rows

            ' Example: with orders 1, 2, 3 and 4 and order 2 removed, rows 3 and 4 become 2 and 3.
            If Row.ordre_interet > p_Num_Ordre_Annule Then

                ' f_Decaler_Ordre has already rolled back on failure, so the loop only returns.
                If f_Decaler_Ordre(Row) = False Then
                    Return False
                End If

            End If

        Next

        Return g_DataLayer.Commit()


    End Function


    ''' <summary>
    ''' Writes ordre_interet - 1 for one row inside the caller's transaction, and rolls that
    ''' transaction back itself on failure; p_Row is not changed here.
    ''' </summary>
    Private Function f_Decaler_Ordre(ByVal p_Row As dsOpportProd1.crmd_opport_prodRow) As Boolean


        'Modif de table --> traçage evol
        If _AppModif.Trace_Update(eSchemaTable.crmd_opport_prod _
            , _Id_Column_Ordre _
            , p_Row.id_opport_prod _
            , p_Row.ordre_interet) = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If


        If _Dataopport_prod.Update_Ordre(p_Row.id_opport_prod, p_Row.ordre_interet - 1) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        Return True

    End Function


    ''' <summary>
    ''' Swaps the ordre_interet of two rows in one transaction, writing both traces before either
    ''' update; for example, rows at 2 and 5 end at 5 and 2.
    ''' </summary>
    Public Function Echanger_Ordre(ByVal p_Row1 As dsOpportProd1.crmd_opport_prodRow _
                                 , ByVal p_Row2 As dsOpportProd1.crmd_opport_prodRow) As Boolean
        f_Raz_indicateurs()


        g_DataLayer.BeginTransaction()

        'Modif de table --> traçage evol
        If _AppModif.Trace_Update(eSchemaTable.crmd_opport_prod, _Id_Column_Ordre _
                                  , p_Row1.id_opport_prod _
                                  , p_Row1.ordre_interet) = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If

        If _AppModif.Trace_Update(eSchemaTable.crmd_opport_prod, _Id_Column_Ordre _
                                  , p_Row2.id_opport_prod _
                                  , p_Row2.ordre_interet) = False Then

            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False

        End If


        ' Neither row object is modified, so the second update still reads row 1's original order
        ' and no temporary value is needed.
        If _Dataopport_prod.Update_Ordre(p_Row1.id_opport_prod, p_Row2.ordre_interet) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        If _Dataopport_prod.Update_Ordre(p_Row2.id_opport_prod, p_Row1.ordre_interet) = False Then

            g_DataLayer.Rollback()
            Return False

        End If

        Return g_DataLayer.Commit()


    End Function
End Class
