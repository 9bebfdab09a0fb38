''' <summary>
''' Class claAppEnv
''' </summary>
''' <remarks>Description de l'objet et implémentation particulière à l’application</remarks>
Public Class claAppEnv
    ''' <summary>
    ''' Every public method forwards to this data-layer object, which the constructor creates.
    ''' </summary>
    Private _DataEnv As ReflexClient.DataLayer.claDataEnv
    Private _ErrorMsg As String    ' message d'erreur métier

    ' constructeur
    Public Sub New()
        _ErrorMsg = ""
        _DataEnv = New ReflexClient.DataLayer.claDataEnv()
    End Sub
    ''' <summary>
    ''' Only the error message is reset.
    ''' </summary>
    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

    Public Sub Fill_Liste_Env(ByVal ds As ReflexClient.StorageArea.dsEnv0)
        ' The dataset is emptied first, so after the call it holds only the rows loaded by this
        ' fill.
        ds.Clear()
        _DataEnv.Fill_Liste_Env(ds)
    End Sub

    Public Sub Update_Lib_Env_1(ByVal p_Lib As String)
        _DataEnv.Update_Lib_Env_1(p_Lib)
    End Sub

    Public Function Exists_Env(ByVal p_Id_Env As Integer) As Boolean
        Return _DataEnv.Exists_Env(p_Id_Env)
    End Function
    Public Function Exists_1_User(ByVal p_Id_Env As Integer) As Boolean
        Return _DataEnv.Exists_1_User(p_Id_Env)
    End Function

End Class
