' Extends the typed table of list fields with helpers that add field rows with default settings,
' mark fields as selected or required, and test whether fields are in use. Rows are found by field
' name through the table's key. Calls that name an absent field are ignored or return False. A
' field counts as checked when it is either selected or required, so ClearRequired followed by
' RequireField calls changes what FieldChecked reports without touching selections.
Partial Class dsListeConfig
    Partial Class dtListeChampDataTable

        Public Function FieldChecked(ByVal p_FieldName As String) As Boolean

            If Me.Rows.Contains(p_FieldName) = True Then
                Dim row As dtListeChampRow
                row = CType(Me.FindByFieldName(p_FieldName), dtListeChampRow)
                ' A required field counts as checked even if the user never selected it.
                If row.Checked = False AndAlso row.Required = False Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' True as soon as any one name qualifies; an empty argument list returns False.
        ''' </summary>
        Public Function FieldChecked(ByVal ParamArray p_FieldName() As String) As Boolean

            For i As Integer = 0 To p_FieldName.Length - 1
                If Me.FieldChecked(p_FieldName(i)) Then Return True
            Next

            Return False

        End Function

        Public Sub SelectField(ByVal p_FieldName As String, ByVal p_Order As Integer)
            ' Passing width 0 keeps the row's current width.
            Me.SelectField(p_FieldName, p_Order, 0)
        End Sub

        Public Sub SelectField(ByVal p_FieldName As String, ByVal p_Order As Integer, ByVal p_Width As Integer)

            If Me.Rows.Contains(p_FieldName) = True Then
                Dim row As dtListeChampRow
                row = CType(Me.FindByFieldName(p_FieldName), dtListeChampRow)
                row.Checked = True
                ' Orders above 32767 cannot fit in Short and make this conversion throw.
                row.Order = CType(p_Order, Short)
                If p_Width > 0 Then row.Width = CType(p_Width, Short)
            End If
        End Sub

        ''' <summary>
        ''' Starts at -1 so the first added row gets picker position 0; each later call adds one.
        ''' </summary>
        Dim _PickerPositionCounter As Integer = -1
        Public Function AddNewRow(ByVal p_Fieldname As String, ByVal p_HeaderText As String, ByVal p_LongName As String) As dtListeChampRow
            Dim lRow As dtListeChampRow
            lRow = CType(Me.NewRow, dtListeChampRow)
            ' The counter moves before Rows.Add, so a row that fails to add still uses up a
            ' position.
            _PickerPositionCounter += 1

            With lRow
                .FieldName = p_Fieldname
                .HeaderText = p_HeaderText
                .LongName = p_LongName
                .TableAlias = ""
                .ColumnName = ""
                .ColumnCast = False
                .PickerPosition = _PickerPositionCounter
                .SumVisible = False
                .Width = 75
                .id_Style = 0
                .GridEnabled = True
                .FilterEnabled = True
                .DecimalDigits = 3
                .JoinTable = ""
                .JoinId = 0
                .CodColumn = ""
                .CodParent = ""
                .JoinColumn = ""
                .JoinParent = ""
                .IsCubeTableField = True
                .Typ_Generique = ""
                .Expression = ""
                .Order = -1
                .Checked = False
                .Required = False
                .FilterText = ""
            End With

            Me.Rows.Add(lRow)
            Return lRow
        End Function

        Public Sub TrimNames()
            For Each r As dtListeChampRow In Me.Rows
                ' Removes every space, including inner ones, whereas the other columns only lose
                ' leading and trailing spaces.
                r.FieldName = r.FieldName.Replace(" ", "")
                r.ColumnName = r.ColumnName.Trim
                r.TableAlias = r.TableAlias.Trim
                r.JoinTable = r.JoinTable.Trim
                r.JoinParent = r.JoinParent.Trim
            Next
        End Sub

        Public Sub ClearRequired()
            For Each r As dtListeChampRow In Me.Rows
                r.Required = False
            Next
        End Sub
        Public Sub RequireField(ByVal p_FieldName As String)
            If Me.Rows.Contains(p_FieldName) = True Then
                Dim row As dtListeChampRow
                row = CType(Me.FindByFieldName(p_FieldName), dtListeChampRow)
                row.Required = True
            End If
        End Sub
    End Class
End Class
