Option Explicit On
Option Strict On
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataProfil


    ''' <summary>
    ''' Every adapter and command in this class is created from this provider, so all reads and
    ''' writes go through the connection chosen in the constructor.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider
    ''' <summary>
    ''' The Fill methods rewrite this adapter's select text before each fill, so the key-based text
    ''' set during initialisation is only its starting text.
    ''' </summary>
    Private _DataAdapter_Profil As claDataAdapter
    Private _DataAdapter_Champ As claDataAdapter
    Private _DataAdapter_Regis As claDataAdapter
    ''' <summary>
    ''' Holds the id found by the last GetId lookup; f_Raz_Result sets it back to 0 at the start of
    ''' each lookup.
    ''' </summary>
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _ErrorMsg As String = ""

#Region "Constructors"
    Public Sub New()
        ' Uses connection number 1 by default.
        Me.New(1)
    End Sub

    Public Sub New(ByVal p_num_connexion As Byte)
        ' Only 1 and 2 pick a connection. Any other number goes to f_Catch_Error, which raises, so
        ' the adapter initialisation below never runs.
        Select Case p_num_connexion
            Case 1 : _DataObjectProvider = New claDataObjectProvider([Global].g_Cnx1)
            Case 2 : _DataObjectProvider = New claDataObjectProvider([Global].g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select
        ' The three adapters are built only after the provider is set, because each one calls
        ' NewDataAdapter on it.
        f_Initialiser_Adapter_Detail_Profil()
        f_Initialiser_Adapter_Detail_Champ()
        f_Initialiser_Adapter_Detail_Regis()
    End Sub
#End Region

#Region "Private routines"

    ''' <summary>
    ''' Keeps the message with a phase label in _ErrorMsg and raises it through Err.Raise, so
    ''' control leaves the calling method by exception rather than through its return value.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbNewLine & "Phase   : ClaDataUser / " & p_ErrorPhase
        Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)

    End Sub

    ''' <summary>
    ''' Clears the lookup results, so a lookup that finds nothing leaves Id 0 and an empty label.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
    End Sub

    ''' <summary>
    ''' Configures the profile adapter: a select by key, id_profil as the insert column and the
    ''' where key, and lib_profil and actif as write columns. BuildWriteCommands is called last,
    ''' once every parameter has been added.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Profil()
        _DataAdapter_Profil = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Profil
            .AddTableMappings("crmp_Profil")
            .SelectText = "SELECT * FROM crmp_Profil "
            .SelectText += " WHERE Id_profil = @Id_profil "
            .AddSelectParameter("@Id_profil", "Id_profil", eDataType.Integer)
            .AddInsertParameter("@id_profil", "id_profil", eDataType.Integer)
            .AddWriteParameter("@lib_profil", "lib_profil", eDataType.String)
            .AddWriteParameter("@actif", "actif", eDataType.Boolean)

            .AddWhereParameter("@id_profil", "id_profil", eDataType.Integer)
            .BuildWriteCommands()

        End With


    End Sub
    ''' <summary>
    ''' Built like the profile adapter, but keyed on id_profil_champ and carrying the profile and
    ''' field columns. Of the three adapters, only this one also calls BuildDeleteCommand.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Champ()
        _DataAdapter_Champ = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Champ
            .AddTableMappings("crmp_profil_champ")
            .SelectText = "SELECT * FROM crmp_Profil_champ "
            .SelectText += " WHERE id_profil_champ = @id_profil_champ "
            .AddSelectParameter("@id_profil_champ", "id_profil_champ", eDataType.Integer)
            .AddInsertParameter("@id_profil_champ", "id_profil_champ", eDataType.Integer)
            .AddWriteParameter("@id_profil", "id_profil", eDataType.Integer)
            .AddWriteParameter("@id_table", "id_table", eDataType.Tinyint)
            .AddWriteParameter("@num_champ", "num_champ", eDataType.Smallint)
            .AddWriteParameter("@habilitation", "habilitation", eDataType.Smallint)
            .AddWriteParameter("@id_type_relation", "id_type_relation", eDataType.Smallint)
            .AddWhereParameter("@id_profil_champ", "id_profil_champ", eDataType.Integer)
            .BuildWriteCommands()
            .BuildDeleteCommand()
        End With


    End Sub

    ''' <summary>
    ''' Adapter for the key/value rows attached to a profile, keyed on id_profil_regis, with
    ''' id_profil, cle and valeur as write columns.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Regis()
        _DataAdapter_Regis = _DataObjectProvider.NewDataAdapter()

        With _DataAdapter_Regis
            .AddTableMappings("crmp_profil_regis")
            .SelectText = "SELECT * FROM crmp_profil_regis "
            .SelectText += " WHERE id_profil_regis = @id_profil_regis "
            .AddSelectParameter("@id_profil_regis", "id_profil_regis", eDataType.Integer)
            .AddInsertParameter("@id_profil_regis", "id_profil_regis", eDataType.Integer)
            .AddWriteParameter("@id_profil", "id_profil", eDataType.Integer)
            .AddWriteParameter("@cle", "cle", eDataType.String)
            .AddWriteParameter("@valeur", "valeur", eDataType.String)
            .AddWhereParameter("@id_profil_regis", "id_profil_regis", eDataType.Integer)
            .BuildWriteCommands()
        End With


    End Sub
    ''' <summary>
    ''' Defaults for a new profile row: id 0, an empty label, and active.
    ''' </summary>
    Public Sub Init_Row_Profil(ByVal p_Row As dsProfil1.crmp_profilRow)
        p_Row.id_profil = 0
        p_Row.lib_profil = ""
        p_Row.actif = True
    End Sub
    Public Sub Init_Row_Profil_Regis(ByVal p_Row As dsProfil1.crmp_profil_regisRow)
        p_Row.id_profil_regis = 0
        p_Row.id_profil = 0
        ' A new registry entry starts with the value "N" and an empty key.
        p_Row.valeur = "N"
        p_Row.cle = ""
    End Sub
    ''' <summary>
    ''' Sets the ids, table, field number and habilitation to 0 and leaves id_type_relation
    ''' untouched.
    ''' </summary>
    Public Sub Init_Row_Profil_Champ(ByVal p_Row As dsProfil1.crmp_profil_champRow)
        p_Row.id_profil_champ = 0
        p_Row.id_profil = 0
        p_Row.id_table = 0
        p_Row.habilitation = 0
        p_Row.num_champ = 0
    End Sub
#End Region

    ''' <summary>
    ''' Replaces the adapter's select text with a full list query. With p_blnTous False, the text
    ''' becomes "... FROM crmp_profil WHERE id_profil &lt;&gt; 0 ORDER BY actif desc, lib_profil",
    ''' so profile 0 is left out. Active profiles sort first, then by label.
    ''' </summary>
    Public Function Fill_Liste_Profil(ByVal ds As dsProfil1, ByVal p_blnTous As Boolean) As Boolean

        _DataAdapter_Profil.SelectText = "SELECT id_profil, lib_profil,  actif "
        _DataAdapter_Profil.SelectText += " FROM crmp_profil "
        If Not p_blnTous Then
            _DataAdapter_Profil.SelectText += " WHERE  id_profil <> 0 "
        End If
        _DataAdapter_Profil.SelectText += " ORDER BY actif desc, lib_profil "
        _DataAdapter_Profil.AddTableMappings("crmp_profil")
        ' The new text has no @id_profil marker, so this value does not filter the rows.
        _DataAdapter_Profil.SelectParameters("@id_profil") = 0

        If Not _DataAdapter_Profil.Fill(ds) Then
            f_Catch_Error(_DataAdapter_Profil.ErrorMsg, "Fill_Liste_Profil")
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Builds the same query as Fill_Liste_Profil called with p_blnTous False, so profile 0 is
    ''' always excluded.
    ''' </summary>
    Public Function Fill_Liste_ProfilChamp(ByVal ds As dsProfil1) As Boolean

        _DataAdapter_Profil.SelectText = "SELECT id_profil, lib_profil,  actif "
        _DataAdapter_Profil.SelectText += " FROM crmp_profil "
        _DataAdapter_Profil.SelectText += " WHERE  id_profil <> 0"
        _DataAdapter_Profil.SelectText += " ORDER BY actif desc, lib_profil "
        _DataAdapter_Profil.AddTableMappings("crmp_profil")
        _DataAdapter_Profil.SelectParameters("@id_profil") = 0

        If Not _DataAdapter_Profil.Fill(ds) Then
            f_Catch_Error(_DataAdapter_Profil.ErrorMsg, "Fill_Liste_Profil")
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Loads three tables for one profile in order: the profile row, its field rows, then its
    ''' registry rows. Each query filters on p_IdProfil written into the text, and the method stops
    ''' at the first failed fill.
    ''' </summary>
    Public Function Fill_Detail_Profil(ByRef p_ds As dsProfil1, ByVal p_IdProfil As Integer) As Boolean

        _DataAdapter_Profil.SelectText = "SELECT id_profil, lib_profil,  actif "
        _DataAdapter_Profil.SelectText += " FROM crmp_profil "
        _DataAdapter_Profil.SelectText += " WHERE  id_profil = " & p_IdProfil.ToString
        _DataAdapter_Profil.AddTableMappings("crmp_profil")
        ' The id is already written into the text, so this parameter value does not change which
        ' rows are read.
        _DataAdapter_Profil.SelectParameters("@id_profil") = p_IdProfil
        If Not _DataAdapter_Profil.Fill(p_ds) Then
            f_Catch_Error(_DataAdapter_Profil.ErrorMsg, "Fill_Detail_Profil")
            Return False
        End If
        With _DataAdapter_Champ
            .SelectText = "SELECT *  "
            .SelectText += " FROM crmp_profil_champ "
            .SelectText += " WHERE  id_profil = " & p_IdProfil.ToString
            .AddTableMappings("crmp_profil_champ")
            .SelectParameters("@id_profil_champ") = 0
            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Profil - Champ")
                Return False
            End If
            ' Called only after the field rows for this profile have been loaded into p_ds.
            p_ds.crmp_profil_champ.Initialise()
        End With

        With _DataAdapter_Regis
            .SelectText = "SELECT *  "
            .SelectText += " FROM crmp_profil_regis "
            .SelectText += " WHERE  id_profil = " & p_IdProfil.ToString
            .AddTableMappings("crmp_profil_regis")
            .SelectParameters("@id_profil_regis") = 0
            If Not .Fill(p_ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Profil - Regis")
                Return False
            End If
        End With


        Return True

    End Function

    ''' <summary>
    ''' Pushes changes in the order profile, fields, registry, so a new profile row is written
    ''' before the rows that carry its id_profil. The method stops at the first adapter that fails.
    ''' </summary>
    Public Function Update(ByRef p_ds As dsProfil1) As Boolean
        Try
            If Not _DataAdapter_Profil.Update(p_ds) Then
                f_Catch_Error(_DataAdapter_Profil.ErrorMsg, "Fill_Detail_Profil - Profil")
                Return False
            End If
            If Not _DataAdapter_Champ.Update(p_ds) Then
                f_Catch_Error(_DataAdapter_Champ.ErrorMsg, "Fill_Detail_Profil - Champ")
                Return False
            End If
            If Not _DataAdapter_Regis.Update(p_ds) Then
                f_Catch_Error(_DataAdapter_Regis.ErrorMsg, "Fill_Detail_Profil - Regis")
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Matches the label without regard to case by upper-casing both sides, with the value quoted
    ''' through SQLvalue_String. It returns True with the id in _Result_Id when a row is found, and
    ''' False with _Result_Id at 0 when none is found.
    ''' </summary>
    Public Function GetId_ByProfil(ByVal p_Profil As String) As Boolean
        Dim DataCommand As claDataCommand

        DataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCommand
            .CommandText = "SELECT id_profil "
            .CommandText += "  FROM crmp_profil "
            .CommandText += " WHERE UPPER(lib_profil) = " & _DataObjectProvider.SQLvalue_String(p_Profil.ToUpper())
            If .ExecuteScalar() = False Then
                f_Catch_Error(DataCommand.ErrorMsg, "GetId_ByProfil")
                Return False
            ElseIf DataCommand.NotFound Then
                Return False
            Else
                _Result_Id = CInt(DataCommand.Result)
                Return True
            End If
        End With

    End Function

    ''' <summary>
    ''' Counts the users linked to the profile. A NotFound result is reported as 0.
    ''' </summary>
    Public Function Profil_Associer_User(ByVal p_idProfil As Integer) As Integer
        Dim DataCommand As claDataCommand

        DataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCommand
            .CommandText = "SELECT count(id_user) "
            .CommandText += "  FROM crmp_user "
            .CommandText += " WHERE id_profil = " & p_idProfil.ToString
            If .ExecuteScalar() = False Then
                f_Catch_Error(DataCommand.ErrorMsg, "Profil_Associer_User")
                Return -1
            ElseIf DataCommand.NotFound Then
                Return 0
            Else
                Return CInt(DataCommand.Result)
            End If
        End With
    End Function
    ''' <summary>
    ''' Looks up a registry key within one profile, without regard to case. On a match, the row id
    ''' is left in _Result_Id.
    ''' </summary>
    Public Function GetId_ByRegistre(ByVal p_Registre As String, ByVal p_IdProfil As Integer) As Boolean
        Dim DataCommand As claDataCommand

        DataCommand = _DataObjectProvider.NewDataCommand
        f_Raz_Result()
        With DataCommand
            .CommandText = "SELECT id_profil_regis "
            .CommandText += "  FROM crmp_profil_regis "
            .CommandText += " WHERE id_profil = " & p_IdProfil.ToString
            .CommandText += " AND UPPER(cle) = " & _DataObjectProvider.SQLvalue_String(p_Registre.ToUpper())
            If .ExecuteScalar() = False Then
                f_Catch_Error(DataCommand.ErrorMsg, "GetId_ByRegistre")
                Return False
            ElseIf DataCommand.NotFound Then
                Return False
            Else
                _Result_Id = CInt(DataCommand.Result)
                Return True
            End If
        End With

    End Function
End Class
