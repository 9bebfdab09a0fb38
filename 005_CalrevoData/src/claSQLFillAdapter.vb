' Read-only counterpart of claSQLAdapter: it wraps a SqlDataAdapter that holds only a select
' command, so it overrides just Fill, table mapping and select parameters. On each call, Fill
' copies _SelectText, the timeout, the connection's pending transaction and the stored select
' parameter values into the command. On failure it returns False with _ErrorMsg set instead of
' throwing.
Imports System.Data.SqlClient

Public Class claSQLFillAdapter

    Inherits claDataAdapter

    Private m_oSQLAdapter As New SqlDataAdapter
    Private m_oSQLSelect As New SqlCommand

    ''' <summary>
    ''' 900 seconds is the query timeout, applied to the command at every Fill.
    ''' </summary>
    Public Sub New(ByVal Connection As claSQLConnection)
        MyBase.New(Connection)
        _TimeOut = 900
        m_oSQLSelect.Connection = Connection.SQLConnection
        m_oSQLAdapter.SelectCommand = m_oSQLSelect
        _Connection = Connection
    End Sub

    Public Overrides Function Fill(ByVal p_Dataset As System.Data.DataSet) As Boolean
        _ErrorMsg = ""
        m_oSQLSelect.CommandText = _SelectText
        If _Connection.TransactionStarted() Then
            m_oSQLSelect.Transaction = CType(_Connection, claSQLConnection).SQLTransaction
        Else
            m_oSQLSelect.Transaction = Nothing
        End If
        m_oSQLSelect.CommandTimeout = _TimeOut

        If _ValSelectParameters.Count > 0 Then
            Dim l_iterator As IDictionaryEnumerator
            l_iterator = _ValSelectParameters.GetEnumerator()
            While l_iterator.MoveNext()
                m_oSQLSelect.Parameters.Item(l_iterator.Key).value = l_iterator.Value
            End While
        End If

        Dim p_value As Boolean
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
    ''' Incremented before naming, so later mappings get Table1, Table2 and so on, the names
    ''' SqlDataAdapter gives successive result sets.
    ''' </summary>
    Public Overrides Sub AddTableMappings(ByVal DatasetTable As String)
        _IdxTableMappings += 1
        Dim p_Sourcetable As String = CStr(IIf(_IdxTableMappings = 0, "Table", "Table" & _IdxTableMappings.ToString))
        m_oSQLAdapter.TableMappings.Add(p_Sourcetable, DatasetTable)
    End Sub

    ''' <summary>
    ''' Registers the lowercased name as a key in _ValSelectParameters with an empty value. Fill
    ''' later copies each stored value into this parameter.
    ''' </summary>
    Public Overrides Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim l_Param As New SqlParameter
        l_Param.ParameterName = Name.Trim.ToLower
        l_Param.SqlDbType = claSQLConnection.SQLDataType(Type)
        l_Param.SourceColumn = Column.Trim
        l_Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))
        m_oSQLSelect.Parameters.Add(l_Param)
        Me._ValSelectParameters.Add(l_Param.ParameterName, "")

    End Sub

End Class
