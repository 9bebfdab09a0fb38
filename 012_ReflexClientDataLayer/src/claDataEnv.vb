' Reads and writes environment rows of crmp_env through one reusable detail adapter keyed on
' id_env, and answers a few one-off questions with commands or adapters created for each call. The
' constructor picks connection 1 or 2 and builds the detail adapter straight away, so
' Fill_Detail_Env and Update_Detail_Env can be called in any order on the same instance. Failures
' go through f_Catch_Error, which stores the message and raises, so they reach the caller as
' exceptions.
Imports Calrevo.Data   '  codes peunts dans DLL VSdata7

Imports ReflexClient.StorageArea

Public Class claDataEnv


   ''' <summary>
   ''' Source of every adapter and command in this class, bound to the connection chosen in the
   ''' constructor.
   ''' </summary>
   Private _DataObjectProvider As claDataObjectProvider
   Private _DataAdapter_Detail_Env As claDataAdapter

   Private _ErrorMsg As String = ""

   ''' <summary>
   ''' Defaults to connection 1.
   ''' </summary>
   Public Sub New()
      Me.New(1)
   End Sub

   ' ************************************************************************
   ' * Méthode     : New                                                    *
   ' *                                                                      *
   ' * Description : Construction de l'objet                                *
   ' *                                                                      *
   ' * Création    : 01/06/2007                                             *
   ' ************************************************************************
   Public Sub New(ByVal p_num_connexion As Byte)

      ' Any value other than 1 or 2 raises from f_Catch_Error before the detail adapter is built.
      Select Case p_num_connexion
         Case 1
            Me._DataObjectProvider = New claDataObjectProvider(g_Cnx1)
         Case 2
            Me._DataObjectProvider = New claDataObjectProvider(g_Cnx2)
         Case Else
            Me.f_Catch_Error("Internal error : incorrect connexion number", "New")
      End Select

      f_Initialiser_Adapter_Detail_Env()

   End Sub

   ' ************************************************************************
   ' * Méthode     : f_Catch_Error                                          *
   ' *                                                                      *
   ' * Description : Traitement des erreurs                                 *
   ' *                                                                      *
   ' * Création    : 02/03/2005                                             *
   ' ************************************************************************
   Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

      ' Puts the phase on a new line after the message, keeps the text in _ErrorMsg, then raises
      ' with the same fixed number that claDataDoc uses.
      _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataServeur / " & p_ErrorPhase
      Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)

   End Sub

   ' ************************************************************************
   ' * Méthode     : f_Initialiser_Adapter_Detail_Env                       *
   ' *                                                                      *
   ' * Création    : 02/03/2005                                             *
   ' ************************************************************************
   Private Sub f_Initialiser_Adapter_Detail_Env()

      ' Created once and reused for every detail fill and update on this instance.
      _DataAdapter_Detail_Env = _DataObjectProvider.NewDataAdapter()

      '  la table mapping doit avoit  exactement le nom de la source
      With _DataAdapter_Detail_Env

         .AddTableMappings("crmp_env")

         ' Selects the whole environment row for the id passed through @id_env.
         .SelectText = "SELECT * FROM crmp_env "
         .SelectText &= " WHERE id_env = @id_env "
         .AddSelectParameter("@id_env", "id_env", eDataType.SmallInt, False)

         ' id_env is supplied on insert; lib_env and cod_erp_soc are registered as write
         ' parameters, and id_env is the where parameter.
         .AddInsertParameter("@id_env", "id_env", eDataType.SmallInt, False)

         .AddWriteParameter("@lib_env", "lib_env", eDataType.String, False)
         .AddWriteParameter("@cod_erp_soc", "cod_erp_soc", eDataType.String, False)

         .AddWhereParameter("@id_env", "id_env", eDataType.SmallInt, False)
         .BuildWriteCommands()

      End With

   End Sub

   ' ************************************************************************
   ' * Méthode     : Fill_Detail_Env                                        *
   ' *                                                                      *
   ' * Création    : 02/03/2005                                             *
   ' ************************************************************************
   Public Function Fill_Detail_Env(ByVal ds As ReflexClient.StorageArea.dsEnv0, ByVal p_id_env As Int16) As Boolean

      With _DataAdapter_Detail_Env
         ' The value passed here is the only thing that changes between detail fills.
         .SelectParameters("@id_env") = p_id_env

         If .Fill(ds) = False Then
            Me.f_Catch_Error(.ErrorMsg, "Fill_Detail_Env")
            Return False
         End If

         Return True

      End With

   End Function

   ' ************************************************************************
   ' * Méthode     : Update_Detail_Env                                      *
   ' *                                                                      *
   ' * Création    : 02/03/2005                                             *
   ' ************************************************************************
   Public Function Update_Detail_Env(ByVal ds As ReflexClient.StorageArea.dsEnv0) As Boolean

      With _DataAdapter_Detail_Env

         If .Update(ds) = False Then
            Me.f_Catch_Error(.ErrorMsg, "Update_Detail_Env")
            Return False
         End If

         Return True

      End With

   End Function

   ' ************************************************************************
   ' * Méthode     : Fill_Liste_Env                                         *
   ' *                                                                      *
   ' * Création    : 14/04/2005                                             *
   ' ************************************************************************
   Public Function Fill_Liste_Env(ByVal ds As ReflexClient.StorageArea.dsEnv0) As Boolean


      Dim DataAdapter As claDataAdapter

      ' A new adapter is made for each call, so the list query does not disturb the detail
      ' adapter's parameters.
      DataAdapter = _DataObjectProvider.NewDataAdapter()

      With DataAdapter

         ' Skips environment 0 and cancelled environments, ordered by num_ordre.
         .SelectText = "SELECT * FROM crmp_env " & _
                         "WHERE id_env > 0 AND annule = 0 ORDER BY num_ordre"
         .AddTableMappings("crmp_env")

         If .Fill(ds) = False Then
            Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Env")
            Return False
         End If

         Return True

      End With

   End Function
   Public Function Update_Lib_Env_1(ByVal p_Lib As String) As Boolean

      With _DataObjectProvider.NewDataCommand

         ' Always targets environment 1; the new label is quoted into SQL text by the provider's
         ' SQLvalue_String.
         .CommandText = "UPDATE crmp_env SET lib_env = " & _
                                            _DataObjectProvider.SQLvalue_String(p_Lib) & _
                                     " WHERE id_env = 1"
         If .ExecuteScalar = False Then
            Me.f_Catch_Error(.ErrorMsg, "Update_Lib_Env_1")
            Return False
         End If

         Return True

      End With

   End Function
   Public Function Exists_Env(ByVal p_Id_Env As Integer) As Boolean


      With _DataObjectProvider.NewDataCommand

         ' Counts matching environment rows; the id is appended as a number.
         .CommandText = "SELECT count(*) " & _
                        " FROM crmp_env " & _
                        " WHERE id_env = " & p_Id_Env

         If .ExecuteScalar = False Then
            Me.f_Catch_Error(.ErrorMsg, "Exists_Env")
            Return False
         End If

         ' A count of 1 or more returns True; a count of 0 skips this and falls through to Return
         ' False.
         If .Result >= 1 Then
            Return True
         End If

      End With

      Return False

   End Function
   Public Function Exists_1_User(ByVal p_Id_Env As Integer) As Boolean

      With _DataObjectProvider.NewDataCommand

         ' Only active users of the given environment are counted, so an environment with users
         ' who all have actif = 0 gives False.
         .CommandText = "SELECT count(*) " & _
                        " FROM crmp_user " & _
                        " WHERE id_env = " & p_Id_Env & _
                        " AND actif = 1"
         If .ExecuteScalar = False Then
            Me.f_Catch_Error(.ErrorMsg, "Exists_1_User")
            Return False
         End If

         If .Result >= 1 Then
            Return True
         End If

      End With

      Return False

   End Function

End Class
