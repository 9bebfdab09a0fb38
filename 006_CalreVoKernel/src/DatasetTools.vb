' Helpers that act on ADO.NET DataSets, DataTables and DataRows: a change check that ignores edits
' set back to their original value, an XML export of a single-table DataSet, forcing every row of
' the first table to Added, copying values between rows by column position, and counting rows that
' are not deleted. Each method is Shared and stands alone, so no state is kept between calls and
' no call order is needed.
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient

Public Class DatasetTools

    ''' <summary>
    ''' Unlike DataSet.HasChanges, reports True only for an added or deleted row or a value that differs
    ''' from its original. An edit set back to its original value does not count.
    ''' </summary>
    Public Shared Function HasChanges(ByVal ds As System.Data.DataSet) As Boolean
        Dim l_col As DataColumn
        Dim l_HasRealChanges As Boolean = False

        If ds Is Nothing Then : Return l_HasRealChanges : End If
        ' A DataSet whose own HasChanges is False cannot hold a real change, so the row-by-row
        ' scan is skipped.
        If ds.HasChanges = False Then : Return l_HasRealChanges : End If

        For Each l_dt As DataTable In ds.Tables

            For Each l_row As DataRow In l_dt.Rows
                If l_row.RowState = DataRowState.Added OrElse l_row.RowState = DataRowState.Deleted Then
                    l_HasRealChanges = True
                    ' This leaves only the row loop. The check on the flag after this row loop
                    ' then leaves the table loop too.
                    Exit For

                ElseIf l_row.HasVersion(DataRowVersion.Original) Then
                    For Each l_col In l_dt.Columns

                        ' Deleted rows are handled by the branch above, so reading the Current
                        ' version here is only done on rows that still have one.
                        If IsDBNull(l_row.Item(l_col, DataRowVersion.Original)) Then
                            If IsDBNull(l_row.Item(l_col, DataRowVersion.Current)) Then
                                'Continuer
                            Else
                                l_HasRealChanges = True
                                Exit For
                            End If
                        Else
                            If IsDBNull(l_row.Item(l_col, DataRowVersion.Current)) Then
                                l_HasRealChanges = True
                                Exit For
                            Else
                                ' Values are compared through ToString. If an original 5 is edited
                                ' to 6 and then back to 5, both strings are "5" and the row does
                                ' not count as changed.
                                If l_row.Item(l_col, DataRowVersion.Original).ToString <> l_row.Item(l_col, DataRowVersion.Current).ToString Then
                                    l_HasRealChanges = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    ' An Exit For in the column loop only leaves that loop, so this check stops
                    ' the scan of the remaining rows.
                    If l_HasRealChanges = True Then : Exit For : End If
                End If
            Next

            If l_HasRealChanges = True Then : Exit For : End If
        Next
        Return l_HasRealChanges
    End Function

    Public Shared Sub WriteXml(ByVal ds As DataSet)
        Dim l_Path As String
        Dim l_FileName As String
        Dim l_TableName As String

        l_Path = Application.StartupPath + "\DataSet.xml\"
        ' Dir returns an empty string when the folder is missing. The folder is created even if
        ' the table check below then rejects the DataSet.
        If Dir(l_Path, FileAttribute.Directory) = "" Then : MkDir(l_Path) : End If

        If ds.Tables.Count <> 1 Then
            MsgBox("Internal error : the dataset must contain only one table", MsgBoxStyle.Critical)
            Exit Sub
        End If

        l_TableName = ds.Tables(0).TableName
        ' The file is named after the table, so a later export of a table with the same name
        ' writes over the same file.
        l_FileName = l_Path + l_TableName + ".xml"

        Try
            ' WriteSchema stores the table schema along with the data, so the file can be read
            ' back with its column types.
            ds.WriteXml(l_FileName, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            MsgBox("Internal error : " + ex.Message, MsgBoxStyle.Critical, "Export XML")
            Exit Sub
        End Try

        MsgBox("Recording successfull", MsgBoxStyle.Information, "Export XML")

    End Sub

    Public Shared Sub SetRowsAdded(ByVal p_ds As DataSet)
        'Force tous les enregistrements en tant 'Added', pour la soumission d'une modif par exemple

        Dim l_dt As DataTable = p_ds.Tables(0)
        ' AcceptChanges first sets every row to Unchanged and drops rows marked Deleted, because
        ' SetAdded only accepts an Unchanged row. Only the first table is affected.
        l_dt.AcceptChanges()
        For Each l_dr As DataRow In l_dt.Rows
            l_dr.SetAdded()
        Next

    End Sub

    Public Shared Sub CopyRow(ByVal p_Row_Source As DataRow, ByRef p_Row_Cible As DataRow)
        Dim indexCol As Integer

        If Not p_Row_Source Is Nothing And Not p_Row_Cible Is Nothing Then
            ' Only the table names are compared, not the columns. Values are copied by position,
            ' so both tables must have the same column order, and any extra target columns are
            ' left as they were.
            If p_Row_Source.Table.TableName = p_Row_Cible.Table.TableName Then
                For indexCol = 0 To p_Row_Source.Table.Columns.Count - 1
                    p_Row_Cible.Item(indexCol) = p_Row_Source.Item(indexCol)
                Next indexCol
            End If
        End If

    End Sub

    Public Shared Function GetRowCount(ByVal dt As DataTable) As Integer
        ' CurrentRows leaves out deleted rows. For a table of 3 rows with 1 deleted, this returns
        ' 2 while Rows.Count is still 3.
        Dim dv As New DataView(dt, "", "", DataViewRowState.CurrentRows)
        Return dv.Count
    End Function

End Class
