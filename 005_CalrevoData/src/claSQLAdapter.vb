' Adapts a SqlDataAdapter to the claDataAdapter contract for SQL Server, owning a select, insert,
' update and delete command that share the connection's SqlConnection. Callers add table mappings
' and parameter specs. BuildWriteCommands and BuildDeleteCommand then generate INSERT, UPDATE and
' DELETE text from those specs, using the first mapping's dataset table as the table name. Fill
' and Update copy the stored SQL text, timeout, pending transaction and select parameter values
' into the commands on every run. On failure they return False with the message in _ErrorMsg
' rather than throwing.
Imports System.Text
Imports System.Data.SqlClient

Public Class claSQLAdapter

    Inherits claDataAdapter
    ''' <summary>
    ''' Runs the four commands below. Its TableMappings decide which dataset table each result set
    ''' fills.
    ''' </summary>
    Private m_oSQLAdapter As New SqlDataAdapter
    Private m_oSQLSelect As New SqlCommand
    Private m_oSQLInsert As New SqlCommand
    Private m_oSQLUpdate As New SqlCommand
    Private m_oSQLDelete As New SqlCommand

    ''' <summary>
    ''' Binds all four commands to the connection's SqlConnection and plugs them into the adapter
    ''' once; later calls only change their text, transaction and parameter values. 900 is in
    ''' seconds, the unit of SqlCommand.CommandTimeout.
    ''' </summary>
    Public Sub New(ByVal Connection As claSQLConnection)
        MyBase.New(Connection)
        _TimeOut = 900
        m_oSQLSelect.Connection = Connection.SQLConnection
        m_oSQLUpdate.Connection = Connection.SQLConnection
        m_oSQLInsert.Connection = Connection.SQLConnection
        m_oSQLDelete.Connection = Connection.SQLConnection
        m_oSQLAdapter.SelectCommand = m_oSQLSelect
        m_oSQLAdapter.UpdateCommand = m_oSQLUpdate
        m_oSQLAdapter.InsertCommand = m_oSQLInsert
        m_oSQLAdapter.DeleteCommand = m_oSQLDelete
        _Connection = Connection
    End Sub

    ''' <summary>
    ''' Loads the dataset from _SelectText. The transaction is set or cleared on every call because
    ''' the command object is reused. SqlClient rejects a command that is not enlisted while a local
    ''' transaction is pending on its connection.
    ''' </summary>
    Public Overrides Function Fill(ByVal p_Dataset As System.Data.DataSet) As Boolean
        _ErrorMsg = ""
        m_oSQLSelect.CommandText = _SelectText
        If _Connection.TransactionStarted() Then
            m_oSQLSelect.Transaction = CType(_Connection, claSQLConnection).SQLTransaction
        Else
            m_oSQLSelect.Transaction = Nothing
        End If
        m_oSQLSelect.CommandTimeout = _TimeOut

        ' Before the query runs, values stored in _ValSelectParameters under each parameter's
        ' lowercased name are pushed into the matching select parameter. Keys and parameter names
        ' match because AddSelectParameter registers both from the same string.
        If _ValSelectParameters.Count > 0 Then
            Dim l_iterator As IDictionaryEnumerator
            l_iterator = _ValSelectParameters.GetEnumerator()
            While l_iterator.MoveNext()
                m_oSQLSelect.Parameters.Item(l_iterator.Key).value = l_iterator.Value
            End While
        End If

        Dim p_value As Boolean
        ' The connection's SetErrorMsg turns a SqlException into the message; any other error
        ' keeps its own message. Either way the result is False.
        Try
            Me.m_oSQLAdapter.Fill(p_Dataset)
            p_value = True
        Catch myex As SqlException
            _ErrorMsg = CType(_Connection, claSQLConnection).SetErrorMsg(myex)
            p_value = False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            p_value = False
        End Try

        Return p_value
    End Function

    ''' <summary>
    ''' Writes the dataset's added, changed and deleted rows back through the three write commands.
    ''' It first does the same per-call refresh of text, transaction and timeout as Fill.
    ''' </summary>
    Public Overrides Function Update(ByVal p_Dataset As System.Data.DataSet) As Boolean
        _ErrorMsg = ""
        m_oSQLUpdate.CommandText = _UpdateText
        m_oSQLInsert.CommandText = _InsertText
        m_oSQLDelete.CommandText = _DeleteText
        If _Connection.TransactionStarted Then
            m_oSQLUpdate.Transaction = CType(_Connection, claSQLConnection).SQLTransaction
            m_oSQLInsert.Transaction = CType(_Connection, claSQLConnection).SQLTransaction
            m_oSQLDelete.Transaction = CType(_Connection, claSQLConnection).SQLTransaction
        Else
            m_oSQLUpdate.Transaction = Nothing
            m_oSQLInsert.Transaction = Nothing
            m_oSQLDelete.Transaction = Nothing
        End If
        m_oSQLUpdate.CommandTimeout = _TimeOut
        m_oSQLInsert.CommandTimeout = _TimeOut
        m_oSQLDelete.CommandTimeout = _TimeOut

        Dim p_value As Boolean
        Try
            Me.m_oSQLAdapter.Update(p_Dataset)
            p_value = True
        Catch myex As SqlException
            _ErrorMsg = CType(_Connection, claSQLConnection).SetErrorMsg(myex)
            p_value = False
        Catch ex As Exception
            Me._ErrorMsg = ex.Message
            p_value = False
        End Try
        Return p_value
    End Function

    ''' <summary>
    ''' The counter is raised before the name is built, so Table is used only when that increment
    ''' reaches zero; otherwise Table1, Table2 and so on follow. These match the names
    ''' SqlDataAdapter gives to successive result sets of one query, and the first mapping also
    ''' names the table in the generated SQL.
    ''' </summary>
    Public Overrides Sub AddTableMappings(ByVal DatasetTable As String)
        _IdxTableMappings += 1
        Dim p_Sourcetable As String = CStr(IIf(_IdxTableMappings = 0, "Table", "Table" & _IdxTableMappings.ToString))
        m_oSQLAdapter.TableMappings.Add(p_Sourcetable, DatasetTable)
    End Sub

    ''' <summary>
    ''' The trimmed, lowercased name also becomes a key in _ValSelectParameters with an empty value,
    ''' so values must be stored under that lowercase key before Fill. Original binds the parameter
    ''' to the row's originally loaded value instead of its current one.
    ''' </summary>
    Public Overrides Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim l_Param As New SqlParameter
        l_Param.ParameterName = Name.Trim.ToLower
        l_Param.SqlDbType = claSQLConnection.SQLDataType(Type)
        l_Param.SourceColumn = Column.Trim
        l_Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))
        m_oSQLSelect.Parameters.Add(l_Param)
        _ValSelectParameters.Add(l_Param.ParameterName, "")

    End Sub

    ''' <summary>
    ''' Update parameters added here become the SET list in BuildWriteCommands, in the order added.
    ''' </summary>
    Public Overrides Sub AddUpdateParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim l_Param As New SqlParameter
        l_Param.ParameterName = Name.Trim.ToLower
        l_Param.SqlDbType = claSQLConnection.SQLDataType(Type)
        l_Param.SourceColumn = Column.Trim
        l_Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))
        m_oSQLUpdate.Parameters.Add(l_Param)

    End Sub

    ''' <summary>
    ''' Each insert parameter supplies one column and one value in the generated INSERT, in the
    ''' order added.
    ''' </summary>
    Public Overrides Sub AddInsertParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim l_Param As New SqlParameter
        l_Param.ParameterName = Name.Trim.ToLower
        l_Param.SqlDbType = claSQLConnection.SQLDataType(Type)
        l_Param.SourceColumn = Column.Trim
        l_Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))
        m_oSQLInsert.Parameters.Add(l_Param)

    End Sub

    Public Overrides Sub AddDeleteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim l_Param As New SqlParameter
        l_Param.ParameterName = Name.Trim.ToLower
        l_Param.SqlDbType = claSQLConnection.SQLDataType(Type)
        l_Param.SourceColumn = Column.Trim
        l_Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))
        m_oSQLDelete.Parameters.Add(l_Param)
    End Sub

    ''' <summary>
    ''' Creates two separate SqlParameter objects, one per command, since a SqlParameter can belong
    ''' to only one parameter collection.
    ''' </summary>
    Public Overrides Sub AddWriteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Me.AddInsertParameter(Name, Column, Type, Original)
        Me.AddUpdateParameter(Name, Column, Type, Original)
    End Sub

    ''' <summary>
    ''' Only records the spec. BuildWriteCommands and BuildDeleteCommand each turn it into their own
    ''' SqlParameter, so one key column serves both the UPDATE and the DELETE WHERE clause.
    ''' </summary>
    Public Overrides Sub AddWhereParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim oBag As New claBagParameter
        oBag.Name = Name.Trim.ToLower
        oBag.type = Type
        oBag.Column = Column.Trim
        oBag.Original = Original
        _BagWhereParameters.Add(oBag)
    End Sub

    ''' <summary>
    ''' Builds the SQL from the parameters present at call time, so all parameters and at least one
    ''' table mapping must be added first. With no mapping nothing is built.
    ''' </summary>
    Public Overrides Sub BuildWriteCommands()

        Dim i As Integer  'counter
        Dim oBag As claBagParameter
        Dim l_iParam As SqlParameter

        If m_oSQLAdapter.TableMappings.Count = 0 Then
            Exit Sub
        End If

        ' Columns come from SourceColumn and values from ParameterName, in matching order.
        ' Parameters @id on Id and @name on Name for table Client give INSERT INTO Client
        ' (Id,Name) VALUES (@id,@name).
        If m_oSQLInsert.Parameters.Count > 0 Then
            Dim l_Sql As New StringBuilder("INSERT INTO ")
            l_Sql.Append(m_oSQLAdapter.TableMappings(0).DataSetTable)
            With Me.m_oSQLInsert
                l_Sql.Append(" (")
                l_Sql.Append(.Parameters(0).SourceColumn)
                For i = 1 To .Parameters.Count - 1
                    l_Sql.Append(",")
                    l_Sql.Append(.Parameters(i).SourceColumn)
                Next
                l_Sql.Append(") VALUES (")
                l_Sql.Append(.Parameters(0).ParameterName)
                For i = 1 To .Parameters.Count - 1
                    l_Sql.Append(",")
                    l_Sql.Append(.Parameters(i).ParameterName)
                Next
                l_Sql.Append(")")
            End With
            Me.InsertText = l_Sql.ToString
        End If

        ' An UPDATE is built only when there are both SET parameters and at least one WHERE spec,
        ' so a whole table is never updated. SET parameter @name on Name plus WHERE spec @id on Id
        ' gives UPDATE Client SET Name=@name WHERE Id=@id.
        If m_oSQLUpdate.Parameters.Count > 0 AndAlso _
            _BagWhereParameters.Count > 0 Then

            Dim l_Sql1 As New StringBuilder
            Dim l_Sql2 As New StringBuilder

            With Me.m_oSQLUpdate
                For i = 0 To .Parameters.Count - 1
                    If l_Sql1.Length = 0 Then
                        l_Sql1.Append(" SET ")
                        l_Sql1.Append(.Parameters(i).SourceColumn)
                        l_Sql1.Append("=")
                        l_Sql1.Append(.Parameters(i).ParameterName)
                    Else
                        l_Sql1.Append(",")
                        l_Sql1.Append(.Parameters(i).SourceColumn)
                        l_Sql1.Append("=")
                        l_Sql1.Append(.Parameters(i).ParameterName)
                    End If
                Next
            End With

            Dim e As System.Collections.IEnumerator = Me._BagWhereParameters.GetEnumerator()
            Do While e.MoveNext()
                oBag = CType(e.Current, claBagParameter)
                If l_Sql2.Length = 0 Then
                    l_Sql2.Append(" WHERE ")
                    l_Sql2.Append(oBag.Column)
                    l_Sql2.Append("=")
                    l_Sql2.Append(oBag.Name)
                Else
                    l_Sql2.Append(" AND ")
                    l_Sql2.Append(oBag.Column)
                    l_Sql2.Append("=")
                    l_Sql2.Append(oBag.Name)
                End If
                ' WHERE parameters are appended after the SET parameters. SqlClient binds by name,
                ' so their position does not affect execution.
                l_iParam = New SqlParameter
                l_iParam.ParameterName = oBag.Name
                l_iParam.SqlDbType = claSQLConnection.SQLDataType(oBag.type)
                l_iParam.SourceColumn = oBag.Column
                l_iParam.SourceVersion = CInt(IIf(oBag.Original, DataRowVersion.Original, DataRowVersion.Current))
                m_oSQLUpdate.Parameters.Add(l_iParam)
            Loop
            Me.UpdateText = "UPDATE " & m_oSQLAdapter.TableMappings.Item(0).DataSetTable & l_Sql1.ToString & l_Sql2.ToString
        End If

    End Sub

    Public Overrides Sub BuildDeleteCommand()
        Dim l_iParam As SqlParameter
        Dim oBag As claBagParameter

        If m_oSQLAdapter.TableMappings.Count = 0 Then
            Exit Sub
        End If

        If _BagWhereParameters.Count > 0 Then
            Dim l_Sql1 As New StringBuilder
            Dim l_Sql2 As New StringBuilder
            Dim e As System.Collections.IEnumerator = Me._BagWhereParameters.GetEnumerator()
            Do While e.MoveNext()
                oBag = CType(e.Current, claBagParameter)
                If l_Sql2.Length = 0 Then
                    l_Sql2.Append(" WHERE ")
                    l_Sql2.Append(oBag.Column)
                    l_Sql2.Append("=")
                    l_Sql2.Append(oBag.Name)
                Else
                    l_Sql2.Append(" AND ")
                    l_Sql2.Append(oBag.Column)
                    l_Sql2.Append("=")
                    l_Sql2.Append(oBag.Name)
                End If
                l_iParam = New SqlParameter
                l_iParam.ParameterName = oBag.Name
                l_iParam.SqlDbType = claSQLConnection.SQLDataType(oBag.type)
                l_iParam.SourceColumn = oBag.Column
                l_iParam.SourceVersion = CInt(IIf(oBag.Original, DataRowVersion.Original, DataRowVersion.Current))
                m_oSQLDelete.Parameters.Add(l_iParam)
            Loop
            Me.DeleteText = "DELETE FROM " & m_oSQLAdapter.TableMappings.Item(0).DataSetTable & l_Sql1.ToString & l_Sql2.ToString
        End If
    End Sub

End Class
