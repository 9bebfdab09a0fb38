' Fills and saves DataSets against Oracle by wrapping one OracleDataAdapter whose select, insert,
' update and delete commands share the wrapped connection. Fill and Update turn "@" placeholders
' in the base class's SQL text into ":" bind markers and attach the open transaction if there is
' one. Neither throws on database errors; each returns False and leaves the text in _ErrorMsg.
' Callers register parameters with the Add methods and table names with AddTableMappings.
' BuildWriteCommands and BuildDeleteCommand then generate INSERT, UPDATE and DELETE text from
' those registrations, so the mappings and parameters must exist before either builder runs.
Imports System.Data.OracleClient

Public Class claOraAdapter
    Inherits claDataAdapter

    ''' <summary>
    ''' The four commands below are created once per adapter, and the constructor attaches them to
    ''' this adapter, so parameters added to them persist across every Fill and Update call.
    ''' </summary>
    Private _oOracleAdapter As OracleDataAdapter = New OracleDataAdapter
    Private _oOracleSelect As OracleCommand = New OracleCommand
    Private _oOracleInsert As OracleCommand = New OracleCommand
    Private _oOracleUpdate As OracleCommand = New OracleCommand
    Private _oOracleDelete As OracleCommand = New OracleCommand

    Sub New(ByVal Connection As claOraConnection)
        MyBase.New(Connection)
        ' Each command allows 900 seconds (15 minutes) before timing out.
        _oOracleSelect.CommandTimeout = 900
        _oOracleUpdate.CommandTimeout = 900
        _oOracleInsert.CommandTimeout = 900
        _oOracleDelete.CommandTimeout = 900

        ' All four commands share the wrapped connection's OracleConnection, so opening or closing
        ' it is left to claOraConnection.
        _oOracleSelect.Connection = Connection.OracleConnection
        _oOracleUpdate.Connection = Connection.OracleConnection
        _oOracleInsert.Connection = Connection.OracleConnection
        _oOracleDelete.Connection = Connection.OracleConnection

        _oOracleAdapter.SelectCommand = _oOracleSelect
        _oOracleAdapter.UpdateCommand = _oOracleUpdate
        _oOracleAdapter.InsertCommand = _oOracleInsert
        _oOracleAdapter.DeleteCommand = _oOracleDelete

        ' Fill, Update and the parameter methods later DirectCast this field to claOraConnection,
        ' which holds because the constructor only accepts that type.
        _Connection = Connection
    End Sub

    Public Overrides Function Fill(ByVal p_Dataset As DataSet) As Boolean
        Dim Dt As DataTable = p_Dataset.Tables(0)

        _ErrorMsg = ""
        ' Converts SQL Server style markers to Oracle bind markers, e.g. "WHERE id=@id" becomes
        ' "WHERE id=:id".
        _oOracleSelect.CommandText = Me._SelectText.Replace("@", ":")

        ' Setting Nothing in the else branch clears a transaction left on the command by an
        ' earlier call made while a transaction was open.
        If _Connection.TransactionStarted = True Then
            _oOracleSelect.Transaction = DirectCast(_Connection, claOraConnection).OracleTransaction
        Else
            _oOracleSelect.Transaction = Nothing
        End If

        ' Keys are the trimmed, lower-cased names given to AddSelectParameter, still carrying "@",
        ' so "@" is stripped to match the OracleParameter names. This loop runs outside the Try,
        ' so a key with no matching parameter raises an exception to the caller instead of setting
        ' _ErrorMsg.
        If _ValSelectParameters.Count > 0 Then
            Dim _enum As IDictionaryEnumerator = _ValSelectParameters.GetEnumerator
            Do While _enum.MoveNext
                _oOracleSelect.Parameters(_enum.Key.Replace("@", "")).value = _enum.Value
            Loop
        End If

        Try
            ' Result sets land in DataSet tables according to the mappings added by
            ' AddTableMappings.
            _oOracleAdapter.Fill(p_Dataset)
            Return True
        Catch oOraex As OracleException
            ' OracleException text is formatted by the connection's SetErrorMsg; any other
            ' exception keeps its own message.
            _ErrorMsg = DirectCast(_Connection, claOraConnection).SetErrorMsg(oOraex)
            Return False
        Catch Ex As Exception
            _ErrorMsg = Ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Update(ByVal p_Dataset As DataSet) As Boolean
        ' Works on a deep copy, so the blank and euro substitutions below never alter the caller's
        ' data, and the row states that the adapter accepts after saving belong to the copy.
        Dim _Dataset As DataSet = p_Dataset.Copy
        Dim _dtr As DataRow
        Dim _Dtc As DataColumn
        Dim _Dt As DataTable = _Dataset.Tables(0)

        _ErrorMsg = ""
        ' All three texts are converted even when one is empty; the adapter only runs a command if
        ' rows in that state exist.
        _oOracleUpdate.CommandText = Me._UpdateText.Replace("@", ":")
        _oOracleInsert.CommandText = Me._InsertText.Replace("@", ":")
        _oOracleDelete.CommandText = Me._DeleteText.Replace("@", ":")

        If _Connection.TransactionStarted = True Then
            _oOracleUpdate.Transaction = DirectCast(_Connection, claOraConnection).OracleTransaction
            _oOracleInsert.Transaction = DirectCast(_Connection, claOraConnection).OracleTransaction
            _oOracleDelete.Transaction = DirectCast(_Connection, claOraConnection).OracleTransaction
        Else
            _oOracleUpdate.Transaction = Nothing
            _oOracleInsert.Transaction = Nothing
            _oOracleDelete.Transaction = Nothing
        End If

        'Empty strings in added or modified rows are replaced by a space for Oracle
        For Each _dtr In _Dt.Rows
            ' Only added and modified rows are sent as values; deleted rows are matched through
            ' the where parameters only.
            If _dtr.RowState = DataRowState.Added Or _dtr.RowState = DataRowState.Modified Then
                For Each _Dtc In _Dt.Columns
                    ' Oracle stores a zero-length string as NULL, so "" becomes " " to keep the
                    ' value non-null; DBNull values are left as they are.
                    If _Dtc.DataType Is GetType(String) AndAlso Not IsDBNull(_dtr.Item(_Dtc.ColumnName)) AndAlso _dtr.Item(_Dtc.ColumnName).ToString.Length = 0 Then
                        _dtr.Item(_Dtc.ColumnName) = " "
                    End If
                Next
            End If
        Next

        'This condition is for the euro character in the field.
        'This character is used in PrileZa, but is not displayed properly in Oracle.
        'This would give problems at updates as Oracle does not recognize this character,
        'neither with OraOLEDB nor with System.Data.OracleClient.OracleConnection etc.
        If DirectCast(Me._Connection, claOraConnection).DataContext = eDataContext.PrileZa Then
            For Each _dtr In _Dt.Rows
                If _dtr.RowState = DataRowState.Added Or _dtr.RowState = DataRowState.Modified Then
                    For Each _Dtc In _Dt.Columns
                        ' Every euro sign in a string value is replaced by the character Chr(199)
                        ' returns, e.g. "10 €" keeps "10 " followed by that character.
                        If _Dtc.DataType Is GetType(String) AndAlso Not IsDBNull(_dtr.Item(_Dtc.ColumnName)) AndAlso _dtr.Item(_Dtc.ColumnName).ToString.IndexOf("€") > -1 Then
                            _dtr.Item(_Dtc.ColumnName) = _dtr.Item(_Dtc.ColumnName).ToString.Replace("€", Chr(199))
                        End If
                    Next
                End If
            Next
        End If

        Try
            ' The adapter picks insert, update or delete per row from its RowState and reads
            ' parameter values through each parameter's SourceColumn and SourceVersion.
            _oOracleAdapter.Update(_Dataset)
            Return True
        Catch oOraEx As OracleException
            _ErrorMsg = DirectCast(_Connection, claOraConnection).SetErrorMsg(oOraEx)
            Return False
        Catch Ex As Exception
            _ErrorMsg = Ex.Message
            Return False
        End Try
    End Function

    Public Overrides Sub AddTableMappings(ByVal DatasetTable As String)
        ' The counter is raised before use, so "Table" is chosen only when it reaches 0; from 1
        ' onward sources are "Table1", "Table2", and so on, the names the adapter gives to a
        ' batch's second and later result sets.
        _IdxTableMappings += 1
        Dim TableSource As String = CType(IIf(_IdxTableMappings = 0, "Table", "Table" & _IdxTableMappings.ToString), String)
        _oOracleAdapter.TableMappings.Add(TableSource, DatasetTable)
    End Sub

    Public Overrides Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim OraParam As New OracleParameter
        ' " @CustId " becomes the parameter "custid"; the dictionary key below keeps the "@"
        ' ("@custid"), which Fill strips again.
        OraParam.ParameterName = Name.Trim.ToLower.Replace("@", "")
        OraParam.OracleType = claOraConnection.OracleDataType(Type)
        OraParam.SourceColumn = Column.Trim
        OraParam.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOracleSelect.Parameters.Add(OraParam)
        ' The value starts as an empty string and is what Fill assigns to the parameter unless the
        ' caller has since replaced it.
        _ValSelectParameters.Add(Name.Trim.ToLower, "")
    End Sub

    Public Overrides Sub AddUpdateParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim OraParam As New OracleParameter
        OraParam.ParameterName = Name.Trim.ToLower.Replace("@", "")
        OraParam.OracleType = claOraConnection.OracleDataType(Type)
        OraParam.SourceColumn = Column.Trim
        OraParam.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        ' Only insert and update parameters get their size set by the connection; select and
        ' delete parameters keep the default.
        DirectCast(_Connection, claOraConnection).Set_size_Parameter(OraParam)
        _oOracleUpdate.Parameters.Add(OraParam)
    End Sub
    Public Overrides Sub AddInsertParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim OraParam As New OracleParameter
        OraParam.ParameterName = Name.Trim.ToLower.Replace("@", "")
        OraParam.OracleType = claOraConnection.OracleDataType(Type)
        OraParam.SourceColumn = Column.Trim
        OraParam.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        DirectCast(_Connection, claOraConnection).Set_size_Parameter(OraParam)
        _oOracleInsert.Parameters.Add(OraParam)
    End Sub

    Public Overrides Sub AddDeleteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim OraParam As New OracleParameter
        OraParam.ParameterName = Name.Trim.ToLower.Replace("@", "")
        OraParam.OracleType = claOraConnection.OracleDataType(Type)
        OraParam.SourceColumn = Column.Trim
        OraParam.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOracleDelete.Parameters.Add(OraParam)
    End Sub

    Public Overrides Sub AddWriteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        ' The same column is registered on both commands, so one call covers the INSERT column
        ' list and the UPDATE SET list.
        AddInsertParameter(Name, Column, Type, Original)
        AddUpdateParameter(Name, Column, Type, Original)
    End Sub

    Public Overrides Sub AddWhereParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        ' Where parameters are only kept here; the builders turn each into a separate
        ' OracleParameter on the update and on the delete command.
        Dim _clsBagParameter As New claBagParameter
        _clsBagParameter.Name = Name.Trim.ToLower.Replace("@", "")
        _clsBagParameter.type = Type
        _clsBagParameter.Column = Column.Trim
        _clsBagParameter.Original = Original

        _BagWhereParameters.Add(_clsBagParameter)
    End Sub

    Public Overrides Sub BuildWriteCommands()
        Dim IdField As Integer
        Dim _oBagWhere As claBagParameter
        Dim OraParam As OracleParameter

        'If the Adapter has no tablemappings, it is useless to continue trying to build Write Commands without a table.
        If _oOracleAdapter.TableMappings.Count = 0 Then Exit Sub

        ' ===========================================================
        ' Insert Command
        ' ===========================================================

        If _oOracleInsert.Parameters.Count > 0 Then

            ' Column list and VALUES list follow the same parameter order, e.g. custid/CUST_ID and
            ' name/NAME on table CUSTOMER give "INSERT INTO CUSTOMER (CUST_ID,NAME) VALUES
            ' (:custid,:name)".
            With _oOracleInsert

                ' Insert Command
                Dim _sBagInsert As New Text.StringBuilder("INSERT INTO ")
                Dim _sBagInsertParameter As New Text.StringBuilder

                ' The table name comes from the first mapping's DataSet table, so that name must
                ' also be the database table name.
                _sBagInsert.Append(_oOracleAdapter.TableMappings(0).DataSetTable)
                _sBagInsert.Append(" (")
                _sBagInsert.Append(.Parameters(0).SourceColumn)

                For IdField = 1 To .Parameters.Count - 1
                    _sBagInsert.Append(",")
                    _sBagInsert.Append(.Parameters(IdField).SourceColumn)
                Next

                _sBagInsert.Append(") VALUES (:")
                _sBagInsert.Append(.Parameters(0).ParameterName)

                For IdField = 1 To .Parameters.Count - 1
                    _sBagInsert.Append(",:")
                    _sBagInsert.Append(.Parameters(IdField).ParameterName)
                Next

                _sBagInsert.Append(")")

                ' The text already uses ":" markers, so the "@" replacement in Update leaves it
                ' unchanged.
                InsertText = _sBagInsert.ToString

            End With

        End If

        ' ===========================================================
        ' Update Command
        ' ===========================================================

        If _oOracleUpdate.Parameters.Count > 0 AndAlso _BagWhereParameters.Count > 0 Then

            With _oOracleUpdate

                ' Update Command
                Dim _sBagUpdate As New Text.StringBuilder
                Dim _sBagWhere As New Text.StringBuilder

                ' Parameters become "COL=:name" pairs in registration order, the first prefixed
                ' with " SET " and the rest with commas.
                For IdField = 0 To _oOracleUpdate.Parameters.Count - 1
                    If _sBagUpdate.Length = 0 Then
                        _sBagUpdate.Append(" SET ")
                        _sBagUpdate.Append(.Parameters(IdField).SourceColumn)
                        _sBagUpdate.Append("=:")
                        _sBagUpdate.Append(.Parameters(IdField).ParameterName)
                    Else
                        _sBagUpdate.Append(",")
                        _sBagUpdate.Append(.Parameters(IdField).SourceColumn)
                        _sBagUpdate.Append("=:")
                        _sBagUpdate.Append(.Parameters(IdField).ParameterName)
                    End If
                Next

                ' The where OracleParameters are appended after the SET parameters, in the same
                ' order as their markers in the WHERE clause.
                For Each _oBagWhere In _BagWhereParameters
                    If _sBagWhere.Length = 0 Then
                        _sBagWhere.Append(" WHERE ")
                        _sBagWhere.Append(_oBagWhere.Column)
                        _sBagWhere.Append("=:")
                        _sBagWhere.Append(_oBagWhere.Name)
                    Else
                        _sBagWhere.Append(" AND ")
                        _sBagWhere.Append(_oBagWhere.Column)
                        _sBagWhere.Append("=:")
                        _sBagWhere.Append(_oBagWhere.Name)
                    End If
                    'Parameter where
                    OraParam = New OracleParameter
                    OraParam.ParameterName = _oBagWhere.Name
                    OraParam.OracleType = claOraConnection.OracleDataType(_oBagWhere.type)
                    OraParam.SourceColumn = _oBagWhere.Column
                    ' With Original set, the row's original value is bound, so the WHERE clause
                    ' finds the record as it was read even if the key column was edited.
                    OraParam.SourceVersion = CType(IIf(_oBagWhere.Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
                    _oOracleUpdate.Parameters.Add(OraParam)
                Next

                ' Example: "UPDATE CUSTOMER SET NAME=:name WHERE CUST_ID=:custid".
                UpdateText = "UPDATE " & _oOracleAdapter.TableMappings(0).DataSetTable & _sBagUpdate.ToString & _sBagWhere.ToString

            End With

        End If

    End Sub

    Public Overrides Sub BuildDeleteCommand()
        Dim _oBagWhere As claBagParameter
        Dim OraParam As OracleParameter

        'If the Adapter has no tablemappings, it is useless to continue trying to build Write Commands without a table.
        If _oOracleAdapter.TableMappings.Count = 0 Then Exit Sub

        ' ===========================================================
        ' Delete Command
        ' ===========================================================

        If _BagWhereParameters.Count > 0 Then

            ' DELETE needs only the where parameters; with none registered, no delete text is
            ' generated.
            With _oOracleDelete

                Dim _sBagUpdate As New Text.StringBuilder
                Dim _sBagWhere As New Text.StringBuilder

                For Each _oBagWhere In _BagWhereParameters
                    If _sBagWhere.Length = 0 Then
                        _sBagWhere.Append(" WHERE ")
                        _sBagWhere.Append(_oBagWhere.Column)
                        _sBagWhere.Append("=:")
                        _sBagWhere.Append(_oBagWhere.Name)
                    Else
                        _sBagWhere.Append(" AND ")
                        _sBagWhere.Append(_oBagWhere.Column)
                        _sBagWhere.Append("=:")
                        _sBagWhere.Append(_oBagWhere.Name)
                    End If
                    'Parameter where
                    OraParam = New OracleParameter
                    OraParam.ParameterName = _oBagWhere.Name
                    OraParam.OracleType = claOraConnection.OracleDataType(_oBagWhere.type)
                    OraParam.SourceColumn = _oBagWhere.Column
                    OraParam.SourceVersion = CType(IIf(_oBagWhere.Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
                    _oOracleDelete.Parameters.Add(OraParam)
                Next

                ' Example: one where parameter custid on CUST_ID gives "DELETE FROM CUSTOMER WHERE
                ' CUST_ID=:custid".
                DeleteText = "DELETE FROM " & _oOracleAdapter.TableMappings(0).DataSetTable & _sBagUpdate.ToString & _sBagWhere.ToString

            End With

        End If

    End Sub

End Class
