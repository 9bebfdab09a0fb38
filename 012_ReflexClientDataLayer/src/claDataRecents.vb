Option Explicit On
Option Strict On
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataRecents

    Private _DataObjectProvider As claDataObjectProvider
    Private _DataAdapter As claDataAdapter
    ''' <summary>
    ''' This user id is written directly into the select, insert, update and delete texts when the
    ''' adapter is built.
    ''' </summary>
    Private _Id_User As Integer

    Private _ErrorMsg As String = ""

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return (_ErrorMsg)
        End Get
    End Property

#Region "Constructors"
    Public Sub New(ByVal p_Id_User As Integer)
        ' Always uses connection 1.
        _DataObjectProvider = New claDataObjectProvider([Global].g_Cnx1)
        _Id_User = p_Id_User
        f_Initialiser_Adapter_Detail()
    End Sub

#End Region

#Region "Private routines"

    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbNewLine & "Phase   : ClaDataRecents / " & p_ErrorPhase
        Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)
    End Sub

    Private Sub f_Raz_Result()
        _ErrorMsg = ""
    End Sub

    ''' <summary>
    ''' Limits every statement to the current user. A row is identified by id_user together with
    ''' id_table and id_Recent. Insert stores the user id as a literal, and update changes only
    ''' date_consultation.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail()

        _DataAdapter = _DataObjectProvider.NewDataAdapter()
        With _DataAdapter
            .AddTableMappings("crmc_Recents")
            'SELECT
            .SelectText = "SELECT id_table,id_Recent,date_consultation FROM crmc_Recents"
            .SelectText += " WHERE id_user = " & _Id_User
            'INSERT
            .InsertText = "INSERT INTO crmc_Recents "
            .InsertText += "(id_user,id_table,id_recent,date_consultation) "
            .InsertText += "VALUES ("
            .InsertText += _Id_User & ",@id_table,@id_recent,@date_consultation)"
            .AddInsertParameter("@date_consultation", "date_consultation", eDataType.Date)
            .AddInsertParameter("@id_table", "id_table", eDataType.Tinyint)
            .AddInsertParameter("@id_recent", "id_recent", eDataType.Integer)
            'UPDATE
            .UpdateText = "UPDATE crmc_Recents "
            .UpdateText += " SET date_consultation = @date_consultation"
            .UpdateText += " WHERE id_user = " & _Id_User
            .UpdateText += " AND id_table = @id_table"
            .UpdateText += " AND id_Recent = @id_Recent"
            .AddUpdateParameter("@date_consultation", "date_consultation", eDataType.Date)
            .AddUpdateParameter("@id_table", "id_table", eDataType.Tinyint)
            .AddUpdateParameter("@id_recent", "id_recent", eDataType.Integer)
            'DELETE
            .DeleteText = "DELETE FROM crmc_Recents "
            .DeleteText += " WHERE id_user = " & _Id_User
            .DeleteText += " AND id_table = @id_table"
            .DeleteText += " AND id_Recent = @id_Recent"
            .AddDeleteParameter("@id_table", "id_table", eDataType.Tinyint)
            .AddDeleteParameter("@id_recent", "id_recent", eDataType.Integer)
        End With

    End Sub
#End Region

#Region "Lectures et mises a jour de la liste des Recents"
    ''' <summary>
    ''' Loads every recent entry of the user given to the constructor.
    ''' </summary>
    Public Function Fill_Liste_Recents(ByVal ds As dsRecents1) As Boolean

        With _DataAdapter
            If .Fill(ds) = False Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Recents")
                Return (False)
            End If
        End With

        Return (True)

    End Function

    ''' <summary>
    ''' Unlike the fill, this method reports failure by returning False instead of raising.
    ''' </summary>
    Public Function Update_Liste_Recents(ByVal ds As dsRecents1) As Boolean

        Try
            With _DataAdapter
                If .Update(ds) = False Then
                    f_Catch_Error(.ErrorMsg, "Update_Liste_Recents")
                    Return (False)

                End If
            End With
            Return (True)

        Catch ex As Exception
            ' An error raised by f_Catch_Error carries _ErrorMsg as its message, so that message
            ' is kept. Any other exception message is stored with this phase label.
            If ex.Message <> _ErrorMsg Then
                _ErrorMsg = ex.Message & vbNewLine & "Phase   : ClaDataRecents / Update_Liste_Recents"
            End If
            Return (False)
        End Try

    End Function

#End Region

End Class
