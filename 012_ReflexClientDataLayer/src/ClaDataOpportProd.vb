' Reads, edits, reorders and soft-deletes the product rows of an opportunity in crmd_opport_prod.
' All database access goes through the provider chosen in the constructor, which also builds the
' list adapter, the detail adapter and the reusable reorder command at once. Callers fill a
' dsOpportProd1 for the list or a dsOpportProd0 for one row, edit it, then pass it back to
' Update_Detail_opport_prod. Failures are recorded in ErrorMsg and raised as errors through
' f_Catch_Error.
Option Strict On
Option Explicit On

Imports System.Data
Imports ReflexClient.StorageArea

Public Class claDataOpportProd

    ''' <summary>
    ''' Built on g_Cnx1 or g_Cnx2 in the constructor; every adapter and command of the class comes
    ''' from this one provider.
    ''' </summary>
    Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider
    ''' <summary>
    ''' The list adapter serves Fill_Liste_opport_prod; the detail adapter serves both
    ''' Fill_Detail_opport_prod and Update_Detail_opport_prod.
    ''' </summary>
    Private _DataAdapter_Liste As Calrevo.Data.claDataAdapter
    Private _DataAdapter_Detail As Calrevo.Data.claDataAdapter
    ''' <summary>
    ''' Prepared once and reused by every Update_Ordre call, which overwrites both parameters each
    ''' time.
    ''' </summary>
    Private _DataCommand_Update_Ordre As Calrevo.Data.claDataCommand

    ''' <summary>
    ''' Environment id that Init_Row_Opport_prod copies into id_env on each new row.
    ''' </summary>
    Private _Id_env As Integer

    ' --- Resultats 
    Private _Result_Id As Integer
    ''' <summary>
    ''' The result fields are exposed through the Result_ properties, and f_Raz_Result puts them
    ''' back to 0 and an empty string.
    ''' </summary>
    Private _Result_Libelle As String
    Private _Result_Count As Integer

    ''' <summary>
    ''' Set by f_Catch_Error and cleared by f_Raz_Result, so it holds the text of the last failure.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer)
        ' Defaults to connection 1.
        Me.New(p_Id_env, 1)
    End Sub

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_num_connexion As Byte)

        ' Any number other than 1 or 2 raises through f_Catch_Error, so the constructor throws and
        ' no object is returned.
        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx1)
            Case 2
                _DataObjectProvider = New Calrevo.Data.claDataObjectProvider([Global].g_Cnx2)
            Case Else
                Call f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env
        ' These run after the provider is assigned because each one asks _DataObjectProvider for a
        ' new adapter or command.
        f_Initialiser_Adapter_Detail()
        f_Initialiser_Adapter_Liste()
        f_initialiser_Command_Update_Ordre()

    End Sub

#Region "Public definitions "

    Public ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property

    Public ReadOnly Property Result_Libelle() As String
        Get
            Return _Result_Libelle
        End Get
    End Property


    Public ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property


    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

#End Region


#Region "Private"
    ' ---------------------------------------------------------------------------------
    ' Private procedure 
    ' ---------------------------------------------------------------------------------
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, _
                                ByVal p_ErrorPhase As String)
        ' The text combines the caller's message with the class and phase, so ErrorMsg shows where
        ' the failure happened.
        _ErrorMsg = p_ErrorMsg & ControlChars.NewLine & "Phase   : ClaDataOpportProd / " & p_ErrorPhase

        ' Err.Raise throws, so the public method that called this ends with an error whose
        ' description equals _ErrorMsg.
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

    End Sub

    ' ----------------------------------------------------
    ' Vider le noeud de resultat 
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _ErrorMsg = ""
    End Sub

    ' -------------------------------------------------------------------------------------
    ' initialiser le dataAdapter pour prendre soin de la liste des 
    ' -------------------------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Liste()

        ' Joins each product row to its product label and interest-level label for display.
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter

        With _DataAdapter_Liste
            .SelectText = "SELECT op.id_opport_prod, op.ordre_interet, op.memo_prod"
            .SelectText &= ", ps.lib_produit_serv, ni.lib_niv_interet"
            .SelectText &= " FROM crmd_opport_prod op"
            .SelectText &= " JOIN crmp_produit_serv ps ON op.id_produit_serv = ps.id_produit_serv "
            .SelectText &= " JOIN crmp_niv_interet ni ON op.id_niv_interet = ni.id_niv_interet "

            ' Only rows of one opportunity that are not cancelled are returned, so rows
            ' soft-deleted by Remove_opport_prod drop out of the list.
            .SelectText &= " WHERE op.id_opport = @id_opport"
            .SelectText &= " AND op.annule = 0"

            ' The value is supplied before each fill through SelectParameters("@id_opport").
            .AddSelectParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)

            ' Rows land in the crmd_opport_prod table of the target dataset.
            .AddTableMappings("crmd_opport_prod")

        End With
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' initialiser la commande pour la mise à jour des ordres d'intérêt
    ' ---------------------------------------------------------------------------------------
    Private Sub f_initialiser_Command_Update_Ordre()
        _DataCommand_Update_Ordre = _DataObjectProvider.NewDataCommand

        With _DataCommand_Update_Ordre

            ' Changes only the interest order of one row, leaving every other column as it is.
            .CommandText = "UPDATE crmd_opport_prod SET ordre_interet = @ordre_interet" &
                           " WHERE id_opport_prod = @id_opport_prod"

            ' The keys here are the names that Update_Ordre uses to fill the values.
            .AddParameter("@id_opport_prod", "id_opport_prod", Calrevo.Data.eDataType.Integer, False)
            .AddParameter("@ordre_interet", "ordre_interet", Calrevo.Data.eDataType.Tinyint, False)

        End With

    End Sub

    ' -------------------------------------------------------------------------------------
    ' initialiser le dataAdapter pour l'affichage du detail
    ' -------------------------------------------------------------------------------------
    Private Sub f_Initialiser_Adapter_Detail()

        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
        ' The mapping is declared first so both the fill and the write commands address the
        ' crmd_opport_prod table of the dataset.
        _DataAdapter_Detail.AddTableMappings("crmd_opport_prod")

        With _DataAdapter_Detail
            ' Selects the single row whose id_opport_prod is set before each fill.
            .AddSelectParameter("@id_opport_prod", "id_opport_prod", Calrevo.Data.eDataType.Integer, False)

            .SelectText = "SELECT * FROM crmd_opport_prod WHERE id_opport_prod = @id_opport_prod "

            ' --- specifier les colonnes modifiables  ( where a defaut = primary key )
            '     remarque : les primary keys sont automatiquement considerees comme 'where'   
            .AddWriteParameter("@annule", "annule", Calrevo.Data.eDataType.Boolean, False)
            ' Only the columns declared as write parameters can be changed through
            ' Update_Detail_opport_prod.
            .AddWriteParameter("@ordre_interet", "ordre_interet", Calrevo.Data.eDataType.Tinyint, False)
            .AddWriteParameter("@id_produit_serv", "id_produit_serv", Calrevo.Data.eDataType.Smallint, False)
            .AddWriteParameter("@id_niv_interet", "id_niv_interet", Calrevo.Data.eDataType.Tinyint, False)
            .AddWriteParameter("@memo_prod", "memo_prod", Calrevo.Data.eDataType.Text, False)

            ' --- Specifier la clef primaire
            .AddInsertParameter("@id_opport_prod", "id_opport_prod", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_opport", "id_opport", Calrevo.Data.eDataType.Integer, False)
            .AddInsertParameter("@id_env", "id_env", Calrevo.Data.eDataType.Tinyint, False)
            ' Updates locate the row by id_opport_prod; BuildWriteCommands then runs after every
            ' parameter has been declared.
            .AddWhereParameter("@id_opport_prod", "id_opport_prod", Calrevo.Data.eDataType.Integer, False)
            ' 
            .BuildWriteCommands()
        End With

    End Sub

#End Region

#Region "Public services"
    ' ---------------------------------------------------------------------------------
    ' Initialisation d'une ligne du DataSet de saisie
    ' ---------------------------------------------------------------------------------
    Public Sub Init_Row_Opport_prod(ByVal Row As dsOpportProd0.crmd_opport_prodRow)

        With Row

            ' CByte throws an OverflowException when the constructor's environment id is outside 0
            ' to 255.
            .id_env = CByte(_Id_env)
            ' A new row starts with id 0 and zero foreign keys, so the caller must set id_opport,
            ' product and interest level before saving.
            .id_opport_prod = 0
            .annule = False
            .id_opport = 0
            .ordre_interet = 0
            .id_produit_serv = 0
            .id_niv_interet = 0
            .memo_prod = ""

        End With

    End Sub

    ' ---------------------------------------------------------------------------------
    ' Lire Detail
    ' ---------------------------------------------------------------------------------
    Public Function Fill_Detail_opport_prod(ByVal ds As dsOpportProd0, _
                                                  ByVal p_id_opport_prod As Integer) As Boolean

        ' The shared adapter keeps the last id set, so each call must supply its own before
        ' filling.
        With _DataAdapter_Detail

            ' --- Fournir le(s) parametre(s) pour determiner les données à sélectionner
            .SelectParameters("@id_opport_prod") = p_id_opport_prod

            'Remplir le dataset déconnecte
            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Detail_opport_prod")
                Return False
            End If

        End With

        ' Renvoyer le Resultat
        Return True

    End Function

    ' ---------------------------------------------------------------------------------
    ' Mettre à jour le dataset 
    ' ---------------------------------------------------------------------------------
    Public Function Update_Detail_opport_prod(ByVal ds As dsOpportProd0) As Boolean

        With _DataAdapter_Detail

            ' Sends the dataset's pending changes through the write commands built in
            ' f_Initialiser_Adapter_Detail.
            If Not .Update(ds) Then
                ' y'a une erreur 
                Call f_Catch_Error(.ErrorMsg, "Update_Detail_opport_prod")
                Return False
            End If

        End With

        'tout c'est bien passe
        Return True

    End Function

    ' ---------------------------------------------------------------------------------
    ' Lire Liste
    ' ---------------------------------------------------------------------------------
    Public Function Fill_Liste_opport_prod(ByVal ds As dsOpportProd1, ByVal p_id_opport As Integer) As Boolean

        With _DataAdapter_Liste
            ' The opportunity id selects which products are listed; with an id that has no rows,
            ' the fill just adds nothing.
            .SelectParameters("@id_opport") = p_id_opport

            If Not .Fill(ds) Then
                Call f_Catch_Error(.ErrorMsg, "Fill_Liste_opport_prod")
                Return False
            End If
        End With

        'Renvoyer le résultat
        Return True

    End Function
    ' -------------------------------------------------------------------------------------
    ' suppression d'un produit d'une opportunite
    ' -------------------------------------------------------------------------------------
    Public Function Remove_opport_prod(ByVal p_id_opport_prod As Integer) As Boolean
        Dim cmd As Calrevo.Data.claDataCommand

        ' A new command is made for each call; the row is not deleted, only marked annule = 1,
        ' which hides it from the list query.
        cmd = _DataObjectProvider.NewDataCommand
        With cmd

            ' --- Requete SQL 
            .CommandText = "UPDATE crmd_opport_prod SET annule = 1 " &
                           "WHERE id_opport_prod = " & p_id_opport_prod.ToString

            ' On success nothing checks how many rows changed, so an unknown id still returns
            ' True.
            If Not .ExecuteNonQuery() Then
                Call f_Catch_Error(.ErrorMsg, "Remove_opport_prod")
                Return False
            End If

        End With

        Return True
    End Function

    ' ---------------------------------------------------------------------------------
    ' mise à jour de l'ordre individuellement 
    ' ---------------------------------------------------------------------------------
    Public Function Update_Ordre(p_id_opport_prod As Integer, ByVal p_Ordre As Integer) As Boolean

        With _DataCommand_Update_Ordre

            ' Both parameters are set on every call because the command object is shared between
            ' calls.
            .Parameters("@id_opport_prod") = p_id_opport_prod
            .Parameters("@ordre_interet") = p_Ordre

            If Not .ExecuteNonQuery() Then
                Call f_Catch_Error(.ErrorMsg, "Update_Ordre")
                Return False
            End If

        End With

        Return True
    End Function

#End Region

End Class
