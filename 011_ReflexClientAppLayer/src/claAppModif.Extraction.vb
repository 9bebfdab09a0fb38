Imports CalreVo.Kernel

''' <summary>
''' Ecriture du journal des modifications (crms_modif) que la synchronisation envoie au serveur.
''' </summary>
Partial Public Class claAppModif

#Region "PUBLIC - EXTRAIRE LES MODIFICATIONS"

    ''' <summary>
    ''' Trace chaque colonne modifiée d'un enregistrement avant son écriture : la valeur d'origine
    ''' de chaque colonne identifiée (id_column du schéma de la table) qui a changé.
    ''' </summary>
    ''' <param name="ds">DataSet de la fiche</param>
    ''' <param name="p_id_table">ID de la table</param>
    ''' <param name="p_id_cle_table">ID de la cle de la table</param>
    ''' <param name="p_NomTable">Table du DataSet à lire ; vide pour la première</param>
    Public Function Extract_Changes(ByVal ds As DataSet, _
                                    ByVal p_id_table As StorageArea.eSchemaTable, _
                                    ByVal p_id_cle_table As Integer, _
                                    ByVal p_NomTable As String) As Boolean
        Dim dt As DataTable
        Dim dsSchema As DataSet
        Dim dtSchema As DataTable
        Dim l_IdColumn As Integer
        Dim l_Avant As Object

        f_Raz_indicateurs()
        If p_NomTable = "" Then dt = ds.Tables(0) Else dt = ds.Tables(p_NomTable)

        ' Les identifiants de colonnes viennent du schéma de la table, pas du DataSet reçu.
        dsSchema = Get_Dataset_ByIdTable(p_id_table)
        dtSchema = dsSchema.Tables(0)

        For Each row As DataRow In dt.Rows
            If row.RowState <> DataRowState.Modified Then Continue For

            For Each dc As DataColumn In dtSchema.Columns
                l_IdColumn = CInt(dc.ExtendedProperties("id_column"))
                If l_IdColumn <= 0 OrElse Not dt.Columns.Contains(dc.ColumnName) Then Continue For

                l_Avant = row(dc.ColumnName, DataRowVersion.Original)
                If l_Avant.Equals(row(dc.ColumnName, DataRowVersion.Current)) Then Continue For

                ' La valeur d'origine va dans la case de son type : texte, date ou entier.
                If dt.Columns(dc.ColumnName).DataType Is GetType(String) Then
                    If Not Add_Row_Modif(p_id_table, l_IdColumn, p_id_cle_table, l_Avant, Convert.DBNull, Convert.DBNull) Then Return False
                ElseIf dt.Columns(dc.ColumnName).DataType Is GetType(Date) Then
                    If Not Add_Row_Modif(p_id_table, l_IdColumn, p_id_cle_table, Convert.DBNull, Convert.DBNull, l_Avant) Then Return False
                Else
                    If Not Add_Row_Modif(p_id_table, l_IdColumn, p_id_cle_table, Convert.DBNull, l_Avant, Convert.DBNull) Then Return False
                End If
            Next
        Next

        Return True

    End Function

#End Region

#Region "PRIVATE - AJOUT AU JOURNAL"

    ''' <summary>
    ''' Ajoute une ligne au journal, sauf si la colonne (ou la création de l'enregistrement) y est
    ''' déjà : la première valeur d'origine est gardée jusqu'à la synchronisation.
    ''' </summary>
    Private Function Add_Row_Modif(ByVal p_id_table As StorageArea.eSchemaTable, _
                                   ByVal p_id_column As Integer, _
                                   ByVal p_id_cle_table As Integer, _
                                   ByVal p_val_text As Object, _
                                   ByVal p_val_entiere As Object, _
                                   ByVal p_val_datetime As Object) As Boolean
        Dim ds As New StorageArea.dsModif0
        Dim row As StorageArea.dsModif0.crms_modifRow

        f_Raz_indicateurs()
        Try
            If _DataModif.GetId_Modif(p_id_table, p_id_cle_table, p_id_column) > 0 Then Return True

            row = ds.crms_modif.Newcrms_modifRow
            row.id_modif = CInt(g_DataLayer.GetNextId(StorageArea.claTables.Get_eSchemaTable("crms_modif")))
            row.id_table = p_id_table
            row.id_cle_table = p_id_cle_table
            row.id_colonne = p_id_column
            row("val_text") = p_val_text
            row("val_entiere") = p_val_entiere
            row("val_datetime") = p_val_datetime
            row.date_modif = Now
            ds.crms_modif.Addcrms_modifRow(row)

            Return _DataModif.Update_Liste_Modif(ds)
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
