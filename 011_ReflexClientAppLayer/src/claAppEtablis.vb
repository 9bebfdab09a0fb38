' Application-layer logic for the establishments of a company. It reads lists and details into
' typed datasets, and adds, updates, logically removes and restores establishments. Each write
' follows the same steps inside a g_DataLayer transaction: reset _ErrorMsg, check a business rule,
' record a trace through claAppModif, write through claDataEtablis, then commit, rolling back at
' the first failure. Detail reads also add a complement row, filled from the owning company and
' from the principal contacts. The labels for contact id 0 and establishment id 0 are read once
' and cached in fields.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel
Public Class claAppEtablis

    Private _oBag As StorageArea.claBag
    Private _AppModif As claAppModif
    Private _AppCache As claAppCache

    Private _DataEtablis As DataLayer.claDataEtablis
    Private _DataSociete As DataLayer.claDataSociete
    Private _DataContact As DataLayer.claDataContact
    ''' <summary>
    ''' _DataOpport and _DataAction start as Nothing and are created on first use inside
    ''' f_Rule_Zero_References, which is the only method here that needs them.
    ''' </summary>
    Private _DataOpport As DataLayer.claDataOpport
    Private _DataAction As DataLayer.claDataAction

    ''' <summary>
    ''' Copied once from the bag's user profile in the constructor and passed to every data object
    ''' built here.
    ''' </summary>
    Private _Id_env As Integer
    Private _Id_user As Integer

    ''' <summary>
    ''' _ErrorMsg holds the user message from the last write call and is cleared at its start by
    ''' f_Raz_indicateurs. When a failure is reported only by the data layer, it stays empty.
    ''' </summary>
    Private _ErrorMsg As String = ""
    Private _TableContactUpdated As Boolean = False

    ''' <summary>
    ''' Caches for the labels of contact 0 and establishment 0. An empty value means not loaded yet,
    ''' so an empty or failed lookup is tried again on the next call.
    ''' </summary>
    Private _Nom_Contact_Zero As String = ""
    Private _Lib_Etablis_Zero As String = ""


#Region " Constructeur "

    Sub New(ByVal p_obag As StorageArea.claBag)

        _oBag = p_obag

        _Id_env = p_obag.UserProfile.Id_Env
        _Id_user = p_obag.UserProfile.Id_User

        _DataEtablis = New DataLayer.claDataEtablis(_Id_env)
        _DataSociete = New DataLayer.claDataSociete(_Id_env)
        _DataContact = New DataLayer.claDataContact(_Id_env)
        _DataOpport = Nothing
        _AppModif = New claAppModif()
        _AppCache = New ReflexClient.AppLayer.claAppCache(_Id_env, _Id_user, True)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property TableContactUpdated() As Boolean
        Get
            Return _TableContactUpdated
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

#End Region

#Region " Utilitaires "

    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
        _TableContactUpdated = False
    End Sub

    Private Function f_Get_Nom_Contact_Zero() As String
        ' Returns the cached name once it is non-empty. Otherwise it asks the data layer for
        ' contact 0 and caches Result_Nom_Prenom only when that lookup succeeds.
        If _Nom_Contact_Zero.Length > 0 Then Return _Nom_Contact_Zero

        If _DataContact.GetNom_ByIdContact(0) = True Then
            _Nom_Contact_Zero = _DataContact.Result_Nom_Prenom
        End If

        Return _Nom_Contact_Zero
    End Function
    Private Function f_Get_Lib_Etablis_Zero() As String
        If _Lib_Etablis_Zero.Length > 0 Then Return _Lib_Etablis_Zero

        If _DataEtablis.GetLib_ByIdEtablissement(0) = True Then
            _Lib_Etablis_Zero = _DataEtablis.Result_Libelle
        End If

        Return _Lib_Etablis_Zero
    End Function

    ''' <summary>
    ''' Requires ds to hold an establishment row and a complement row at index 0. Copies the owning
    ''' company's label, SIREN code and ERP code, plus that company's principal contact, into the
    ''' complement row.
    ''' </summary>
    Private Sub f_Set_Detail_Complement_Societe(ByVal ds As dsEtablissement0)

        Dim dsSOC As New dsSociete0
        Dim EtRow As dsEtablissement0.crmd_etablissementRow
        Dim ComplRow As dsEtablissement0.complementRow

        EtRow = ds.crmd_etablissement(0)
        ComplRow = ds.complement(0)

        ' Blanks the company fields first, so a company that cannot be read leaves empty values
        ' rather than values from an earlier fill.
        With ComplRow
            .cod_siren = ""
            .lib_societe = ""
            .cod_societe_erp = ""
            .id_contact_societe = 0
            .nom_prenom_contact_societe = ""
        End With

        'lecture de la societe
        _DataSociete.Fill_Detail_Societe(dsSOC, EtRow.id_societe)

        If dsSOC.crmd_societe.Rows.Count > 0 Then
            With dsSOC.crmd_societe(0)

                ComplRow.lib_societe = .lib_societe
                ' Null SIREN and ERP codes are stored in the complement row as empty strings.
                If .Iscod_sirenNull() = True Then
                    ComplRow.cod_siren = ""
                Else
                    ComplRow.cod_siren = .cod_siren
                End If
                If .Iscod_societe_erpNull() = True Then
                    ComplRow.cod_societe_erp = ""
                Else
                    ComplRow.cod_societe_erp = .cod_societe_erp
                End If

                ' If the principal contact lookup fails, the id and name stay at the 0 and empty
                ' values set above. A found id of 0 is shown with the cached name of contact 0
                ' instead of the returned name.
                If _DataContact.Get_Contact_Principal(EtRow.id_societe) = True Then
                    If _DataContact.Result_Id = 0 Then
                        ComplRow.id_contact_societe = 0
                        ComplRow.nom_prenom_contact_societe = f_Get_Nom_Contact_Zero()
                    Else
                        ComplRow.id_contact_societe = _DataContact.Result_Id
                        ComplRow.nom_prenom_contact_societe = _DataContact.Result_Nom_Prenom
                    End If
                End If

            End With
        End If

    End Sub

#End Region

#Region " Liste des établissement "

    '================================================================
    '   Lecture de la liste des établissement
    '================================================================
    Public Sub Fill_Liste_Etablis(ds As dsEtablissement1, ByVal p_id_societe As Integer)

        ' Clears the dataset before the fill, so rows from an earlier call do not remain.
        ds.Clear()
        _DataEtablis.Fill_Liste_Etablis(ds, p_id_societe)

    End Sub

    Public Sub Fill_Liste_Etablis_avec_Societe(ByVal ds As dsEtablissement1, ByVal p_Where As String)

        Dim drEtabl As dsEtablissement1.crmd_etablissementRow
        ds.Clear()

        ' p_Where is handed unchanged to the data layer as the filter for the list.
        _DataEtablis.Fill_Liste_Etablis_avec_Societe(ds, p_Where)

        For Each drEtabl In ds.crmd_etablissement.Rows
            With drEtabl
                ' Relation labels are resolved row by row from the cache, using each row's
                ' id_type_relation, after the fill.
                .lib_type_relation = _AppCache.LibFix_TypeRelation(.id_type_relation)
            End With
        Next

    End Sub

#End Region

#Region " Detail d'un établissement "

    '================================================================
    '   Nouvel établissement
    '================================================================
    Public Sub New_Detail_Etablis(ByVal ds As dsEtablissement0, ByVal p_id_societe As Integer)

        ' Test p_id_societe = 0

        Dim EtRow As dsEtablissement0.crmd_etablissementRow
        Dim ContactRow As dsEtablissement0.complementRow

        ds.Clear()

        ' With company 0 the user sees a message and ds is left with no establishment and no
        ' complement row.
        If p_id_societe = 0 Then
            MsgBox("Internal error - try to create a new etablissement with id_societe = 0")
        Else

            'new
            EtRow = ds.crmd_etablissement.Newcrmd_etablissementRow
            ' The data layer initialises the new row before its company id is set.
            _DataEtablis.Init_Row_Etablis(EtRow)
            EtRow.id_societe = p_id_societe
            ds.crmd_etablissement.Addcrmd_etablissementRow(EtRow)

            ' The complement row must exist before f_Set_Detail_Complement_Societe, which reads
            ' index 0 of both tables. The establishment contact starts as the name of contact 0.
            ContactRow = ds.complement.NewcomplementRow
            ContactRow.nom_prenom_contact_etablis = f_Get_Nom_Contact_Zero()
            ds.complement.AddcomplementRow(ContactRow)

            'Lecture de la société
            f_Set_Detail_Complement_Societe(ds)
        End If

    End Sub

    '================================================================
    '   Lecture d'un établissement
    '================================================================
    Public Sub Fill_Detail_Etablis(ByVal ds As dsEtablissement0, ByVal p_id_etablissement As Integer)

        Dim ComplRow As dsEtablissement0.complementRow

        Dim oEle As claStoElement

        ds.Clear()

        _DataEtablis.Fill_Detail_Etablis(ds, p_id_etablissement)

        ' When the id is not found, no complement row is added and ds stays empty.
        If ds.crmd_etablissement.Rows.Count > 0 Then
            ComplRow = ds.complement.NewcomplementRow
            ds.complement.AddcomplementRow(ComplRow)

            'contact principal
            oEle = Get_Contact_Principal(p_id_etablissement)
            ComplRow.id_contact_etablis = oEle.Id
            ComplRow.nom_prenom_contact_etablis = oEle.Libelle

            'Lecture de la société
            f_Set_Detail_Complement_Societe(ds)

        End If

    End Sub

    '================================================================
    '   Ajout d'un établissement 
    '================================================================
    Public Function Add_Detail_Etablis(ByVal ds As dsEtablissement0) As Boolean

        Dim EtRow As dsEtablissement0.crmd_etablissementRow
        EtRow = ds.crmd_etablissement(0)

        ' Indicators are cleared before the transaction opens, so ErrorMsg only reflects this
        ' call.
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()

        ' Runs before the id is assigned. It may replace a blank label with a generated free one,
        ' and that label is the one saved.
        If f_Rule_Lib_etablis(EtRow) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' An id of 0 from GetNextId is treated as failure and undoes the transaction.
        EtRow.id_etablissement = g_DataLayer.GetNextId(eSchemaTable.crmd_etablissement)
        If EtRow.id_etablissement = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The trace is written in the same transaction, so any later failure rolls it back along
        ' with the row.
        If _AppModif.Trace_Add(eSchemaTable.crmd_etablissement, EtRow.id_etablissement) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataEtablis.Update_Detail_Etablis(ds) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The result is what Commit returns, so a failed commit also yields False.
        Return g_DataLayer.Commit()

    End Function

    '================================================================
    '   Modif d'un établissement 
    '   On modifie un seul enregistrement : crmd_etablissement
    '================================================================
    Public Function Update_Detail_Etablis(ByVal ds As dsEtablissement0) As Boolean

        Dim drEtab As dsEtablissement0.crmd_etablissementRow
        Dim drCompl As dsEtablissement0.complementRow
        ' Only the first row of each table is used, so ds must hold both rows, as filled by
        ' Fill_Detail_Etablis or New_Detail_Etablis.
        drEtab = ds.crmd_etablissement(0)
        drCompl = ds.complement(0)

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        If f_Rule_Lib_etablis(drEtab) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        'trace
        If _AppModif.Extract_Changes(ds, eSchemaTable.crmd_etablissement, drEtab.id_etablissement, "") = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'maj
        If _DataEtablis.Update_Detail_Etablis(ds) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

#End Region

#Region " Remove/UnRemove établissement "

    '================================================================
    '   Remove d'un établissement
    '================================================================
    Public Function Remove_Etablis(ByVal p_id_Etablissement As Integer) As Boolean

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' Removal is refused while any contact, opportunity or action still refers to the
        ' establishment; the rule puts the count in _ErrorMsg.
        If f_Rule_Zero_References(p_id_Etablissement) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' Trace_Logical_Remove here and Trace_Logical_UnRemove in UnRemove_Etablis form the
        ' matching trace pair for removal and restore.
        If _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_etablissement, p_id_Etablissement) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataEtablis.Remove_Etablis(p_id_Etablissement) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

    '================================================================
    '   UnRemove d'un établissement
    '================================================================
    Public Function UnRemove_Etablis(ByVal p_id_Etablissement As Integer) As Boolean

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' f_Rule_UnRemove accepts every id, so a restore can fail only in the trace or in the data
        ' layer.
        If f_Rule_UnRemove(p_id_Etablissement) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        If _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_etablissement, p_id_Etablissement) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataEtablis.UnRemove_Etablis(p_id_Etablissement) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function


#End Region

#Region " Utilitaires "

    Public Function Get_Lib_Etablis(ByVal Id_Etablissement As Integer) As String

        ' Id 0 uses the cached label. Any other id, including a negative one, is looked up and
        ' gives an empty string when not found.
        If Id_Etablissement = 0 Then
            Return f_Get_Lib_Etablis_Zero()
        Else
            If _DataEtablis.GetLib_ByIdEtablissement(Id_Etablissement) Then
                Return _DataEtablis.Result_Libelle
            Else
                Return ""
            End If
        End If

    End Function

    Public Function Get_Cod_Pays(ByVal id_Etablissement As Integer) As String
        ' Ids of zero or less return an empty string without a query. Otherwise the country value
        ' is read from Result_Libelle after the lookup.
        If id_Etablissement <= 0 Then
            Return ""
        Else
            If _DataEtablis.GetPays_ByIdEtablissement(id_Etablissement) Then
                Return _DataEtablis.Result_Libelle
            Else
                Return ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Always returns an element: id 0 with the cached contact-0 name when the principal is contact
    ''' 0, the found contact otherwise, or id 0 with an empty label when the lookup fails.
    ''' </summary>
    Public Function Get_Contact_Principal(ByVal id_Etablissement As Integer) As StorageArea.claStoElement
        If _DataContact.Get_Contact_Principal_Etablis(id_Etablissement) Then
            If _DataContact.Result_Id = 0 Then
                Return New claStoElement(0, f_Get_Nom_Contact_Zero)
            Else
                Return New claStoElement(_DataContact.Result_Id, _DataContact.Result_Nom_Prenom)
            End If
        Else
            Return New claStoElement(0, "")
        End If
    End Function

#End Region

#Region "Regle Etablissement"

    ''' <summary>
    ''' Keeps labels unique within a company. A blank label is replaced by the text for _#0009 plus
    ''' a counter, trying 1, 2, 3 until GetId_ByLibelle finds no match. For example, with numbers 1
    ''' and 2 already taken, the row gets number 3. A non-blank label is rejected when another
    ''' establishment of the company already has it.
    ''' </summary>
    Private Function f_Rule_Lib_etablis(ByVal p_row As dsEtablissement0.crmd_etablissementRow) As Boolean

        Dim ReturnValue As Integer = 1
        Dim i As Integer = 0

        If p_row.lib_etablis.Trim.Length = 0 Then
            While ReturnValue > 0
                i += 1
                p_row.lib_etablis = g_Local.GetText("_#0009", "Etablissement") & " " & i.ToString
                ' A failed lookup aborts with no message and leaves the label at the last
                ' candidate tried.
                If _DataEtablis.GetId_ByLibelle(p_row.id_societe, p_row.lib_etablis) = False Then
                    Return False
                End If
                ReturnValue = _DataEtablis.Result_Id

            End While
        Else
            If _DataEtablis.GetId_ByLibelle(p_row.id_societe, p_row.lib_etablis) = False Then
                Return False
            End If
            ReturnValue = _DataEtablis.Result_Id

            ' Finding the row's own id is allowed, so an update that keeps its label passes.
            If ReturnValue > 0 And ReturnValue <> p_row.id_etablissement Then
                _ErrorMsg = g_Local.GetText("_#0010", "L'établissement %1 existe déjà.", p_row.lib_etablis)
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks contacts, then opportunities, then actions. It stops at the first table that has
    ''' references and sets a singular or plural message.
    ''' </summary>
    Private Function f_Rule_Zero_References(ByVal p_Id_Etablissement As Integer) As Boolean

        Dim NbRef As Integer

        ' Contact
        If _DataContact.Count_ByIdEtablissement(p_Id_Etablissement) = False Then
            Return False
        End If
        NbRef = _DataContact.Result_Count
        ' A count of 1 uses the singular text; larger counts are inserted into the plural text.
        If NbRef = 1 Then
            _ErrorMsg = g_Local.GetText("_#0011", "Il existe 1 contact pour cet établissement.")
            Return False
        ElseIf NbRef > 0 Then
            _ErrorMsg = g_Local.GetText("_#0012", "Il existe %1 contacts pour cet établissement.", NbRef.ToString)
            Return False
        End If

        ' Opportunité
        If _DataOpport Is Nothing Then _DataOpport = New claDataOpport(_Id_env)
        If Not _DataOpport.Count_ByIdEtablis(p_Id_Etablissement) Then
            Return False
        End If

        NbRef = _DataOpport.Result_Count
        If NbRef = 1 Then
            _ErrorMsg = g_Local.GetText("_#0044", "Il existe 1 opportunité pour cet établissement.")
            Return False
        ElseIf NbRef > 1 Then
            _ErrorMsg = g_Local.GetText("_#0045", "Il existe %1 opportunités pour cet établissement.", NbRef.ToString)
            Return False
        End If

        'Actions
        If _DataAction Is Nothing Then _DataAction = New claDataAction(_Id_env, eSchemaContexteAction.etablissement)
        If _DataAction.Count_ByIdcle(p_Id_Etablissement) = False Then
            Return False
        End If

        NbRef = _DataAction.Result_Count
        If NbRef = 1 Then
            _ErrorMsg = g_Local.GetText("_#0081", "Il existe 1 Action pour cet établissement.")
            Return False
        ElseIf NbRef > 1 Then
            _ErrorMsg = g_Local.GetText("_#0082", "Il existe %1 Actions pour cet établissement.", NbRef.ToString)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Accepts every establishment id.
    ''' </summary>
    Private Function f_Rule_UnRemove(ByVal Id_etablissement As Integer) As Boolean
        Return True
    End Function

#End Region


End Class
