' Sits between the forms and the profile data layer. It fills a typed profile DataSet through
' claDataProfil, creates blank profile, field and registry rows, then validates them and saves
' them inside a transaction on the shared g_DataLayer. Fill_Detail_Profil keeps a reference to the
' loaded DataSet in _dsProfil. GetRegistreCreation, TestRegistreCode_Erp,
' GetRegistreTransformation and TestRegistre all read registry rows from it, so they need that
' call first. Validation and save failures return False and leave a readable message in ErrorMsg
' instead of throwing. The lookup tables for tables and relation types are built in memory, and
' their relation ids are the same codes the registry readers switch on.
Option Strict On
Option Explicit On 
Imports System.Collections.Generic

Imports ReflexClient.DataLayer.claDataProfil
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel.ClaLocalisation
Public Class claAppProfil
    ''' <summary>
    ''' Data-layer object bound to the connection number given at construction; every read, row
    ''' initialisation and update goes through it.
    ''' </summary>
    Private _DataProfil As DataLayer.claDataProfil
    ''' <summary>
    ''' Set only by a successful Fill_Detail_Profil and holding that same DataSet object, so edits
    ''' the caller makes to it afterwards are seen by the registry readers below.
    ''' </summary>
    Private _dsProfil As StorageArea.dsProfil1


    ''' <summary>
    ''' Connection number kept from the constructor, the same value handed to the data-layer object.
    ''' </summary>
    Private _Num_Connexion As Byte

    ''' <summary>
    ''' Overwritten by the validation, update and exception paths; calls that succeed do not reset
    ''' it, so read it only after a False result.
    ''' </summary>
    Private _ErrorMsg As String = ""
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Defaults to connection number 1.
    ''' </summary>
    Sub New()
        MyClass.New(1)
    End Sub

    Sub New(ByVal p_num_connexion As Byte)

        Me._Num_Connexion = p_num_connexion
        _DataProfil = New DataLayer.claDataProfil(p_num_connexion)

    End Sub

    ''' <summary>
    '''  Chargement de la liste des profils
    ''' </summary>
    ''' <param name="p_ds">DataSet Profil</param>
    ''' <param name="p_blnTous">Inclure toutes les lignes</param>
    ''' <remarks>Fill du DataSet</remarks>
    Public Function Fill_Liste_Profil(ByVal p_ds As StorageArea.dsProfil1, Optional ByVal p_blnTous As Boolean = False) As Boolean

        ' Clearing first drops every table's rows from earlier loads, so results never mix with a
        ' previous fill.
        p_ds.Clear()

        ' The data layer's Boolean is passed straight through; nothing is written to ErrorMsg on
        ' failure.
        If Me._DataProfil.Fill_Liste_Profil(p_ds, p_blnTous) = False Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    '''  Chargement de la liste des profils
    ''' </summary>
    ''' <param name="p_ds">DataSet</param>
    ''' <remarks>Fill du DataSet</remarks>
    Public Function Fill_Liste_ProfilChamp(ByVal p_ds As StorageArea.dsProfil1) As Boolean

        ' Same clear-then-fill pattern as Fill_Liste_Profil, without the include-all option.
        p_ds.Clear()

        If Me._DataProfil.Fill_Liste_ProfilChamp(p_ds) = False Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Chargement du détail d'un profil
    ''' </summary>
    ''' <param name="p_ds">Dataset</param>
    ''' <param name="p_Code">Code du profil</param>
    Public Function Fill_Detail_Profil(ByRef p_ds As StorageArea.dsProfil1, ByVal p_Code As Integer) As Boolean

        p_ds.Clear()

        ' On failure _dsProfil keeps its previous reference, so the registry readers go on using
        ' the last profile that loaded successfully.
        If Me._DataProfil.Fill_Detail_Profil(p_ds, p_Code) = False Then
            Return False
        End If

        ' Only a successful load is remembered, and the reference itself is kept; TestRegistre and
        ' the GetRegistre methods read registry rows from it.
        _dsProfil = p_ds
        Return True

    End Function

    ''' <summary>
    '''   Création d'une nouvelle ligne pour un nouveau profil
    ''' </summary>
    ''' <param name="p_ds">DataSet </param>
    ''' <returns>Boolean</returns>
    Public Function New_Profil(ByRef p_ds As StorageArea.dsProfil1) As Boolean

        ' Starts from an empty DataSet so the new profile is the only profile row;
        ' Add_Detail_Profil later treats Rows(0) as the profile to save.
        p_ds.Clear()

        ' Création de la row 
        Dim l_Row As StorageArea.dsProfil1.crmp_profilRow
        l_Row = p_ds.crmp_profil.Newcrmp_profilRow

        ' Initialiser la structure  à partir de la table principale
        Call Me._DataProfil.Init_Row_Profil(l_Row)

        ' Ajouter cette row au DataTable
        Call p_ds.crmp_profil.Addcrmp_profilRow(l_Row)

        Return True

    End Function

    ''' <summary>
    ''' Création d'une nouvelle habilitation pour un profil
    ''' </summary>
    Public Function New_Profil_Regis(ByRef p_ds As StorageArea.dsProfil1, ByRef p_Row As StorageArea.dsProfil1.crmp_profil_regisRow, ByRef p_id As Integer) As Boolean

        ' p_id is a running counter owned by the caller. -1 asks the data layer for the next id of
        ' the registry table, and any other value is taken as the last id handed out and
        ' incremented. Example: a first call with -1 might yield 40; passing 40 back on the next
        ' call yields 41 with no new request to the data layer.
        If p_id = -1 Then
            p_id = CInt(g_DataLayer.GetNextId(ReflexClient.StorageArea.eSchemaTable.crmp_profil_regis))
        Else
            p_id = p_id + 1
        End If

        ' Création de la row 
        p_Row = p_ds.crmp_profil_regis.Newcrmp_profil_regisRow

        ' Initialiser la structure  à partir de la table principale
        Call Me._DataProfil.Init_Row_Profil_Regis(p_Row)

        ' Set after Init_Row_Profil_Regis so the initialiser cannot overwrite the id.
        p_Row.id_profil_regis = p_id

        ' Ajouter cette row au DataTable
        Call p_ds.crmp_profil_regis.Addcrmp_profil_regisRow(p_Row)

        Return True

    End Function

    ''' <summary>
    ''' Création d'un nouveau champ pour un profil
    ''' </summary>
    Public Function New_Profil_Champ(ByRef p_ds As StorageArea.dsProfil1, ByRef p_Row As StorageArea.dsProfil1.crmp_profil_champRow, ByVal p_idProfil As Integer, ByRef p_id As Integer) As Boolean

        ' Same counter rule as New_Profil_Regis, but drawn from the profile-field table's id
        ' sequence.
        If p_id = -1 Then
            p_id = CInt(g_DataLayer.GetNextId(ReflexClient.StorageArea.eSchemaTable.crmp_profil_champ))
        Else
            p_id = p_id + 1
        End If

        ' Création de la row 
        p_Row = p_ds.crmp_profil_champ.Newcrmp_profil_champRow

        ' Initialiser la structure  à partir de la table principale
        Call Me._DataProfil.Init_Row_Profil_Champ(p_Row)

        p_Row.id_profil_champ = p_id

        'Seront initialisé dans le formulaire car il s'agit d'un tri
        p_Row.id_profil = p_idProfil
        ' Relation type 0 matches the all-types entry built by Charge_DataTable_Type_Relation.
        ' Table 0 matches no entry from Charge_DataTable_Table, and
        ' Controle_Valeur_Enregistrement_Champ_Profil rejects it, so a table must be chosen before
        ' saving.
        p_Row.id_type_relation = 0
        p_Row.id_table = 0

        ' Ajouter cette row au DataTable
        Call p_ds.crmp_profil_champ.Addcrmp_profil_champRow(p_Row)

        Return True

    End Function

    ''' <summary>
    ''' Ajout d'un nouveau profil et de ses habilitations
    ''' </summary>
    ''' <param name="p_ds">DataSet Profil</param>
    ''' <returns>Boolean</returns>
    Public Function Add_Detail_Profil(ByRef p_ds As StorageArea.dsProfil1) As Boolean

        ' Everything from BeginTransaction to Commit is inside the Try. An exception anywhere,
        ' including Rows(0) on an empty profile table, is rolled back and its message stored.
        Try

            'Début de la transaction
            g_DataLayer.BeginTransaction()

            'Récupération de la ligne enregistrementez
            Dim l_rowProfil As StorageArea.dsProfil1.crmp_profilRow = DirectCast(p_ds.crmp_profil.Rows(0), StorageArea.dsProfil1.crmp_profilRow)

            ' Validation runs before the new code is assigned, because
            ' Controle_Valeur_Enregistrement_Profil refuses an added profile row whose id_profil
            ' is not 0; swapping these steps would make that check fail.
            If Not Controle_Valeur_Enregistrements(p_ds) Then
                'Rollback de la transaction
                g_DataLayer.Rollback()

                Return False
            End If

            ' The profile code comes from the data layer's id sequence for the profile table and
            ' is written into the first profile row and into the registry rows.
            Dim l_Code As Int32
            '---------------------------
            ' AJOUT d'un nouvel enregistrement 
            '---------------------------

            'Création du code 
            l_Code = CInt(g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmp_profil))

            'Application du code identifiant aux registres de chaque profil
            For Each l_rowHabi As StorageArea.dsProfil1.crmp_profil_regisRow In p_ds.crmp_profil_regis.Rows
                ' Every registry row in the DataSet receives the code, not only rows already
                ' linked to this profile; field rows keep the id_profil they were created with.
                l_rowHabi.id_profil = l_Code
            Next

            'Application du code identifiant dans la row de Profil
            l_rowProfil.id_profil = l_Code

            'Mis à jour complète du dataset via la procedure stockée
            If Not Me._DataProfil.Update(p_ds) Then

                'Rollback de la transaction
                g_DataLayer.Rollback()

                'Erreur de mise à jour
                Me._ErrorMsg = g_DataLayer.ErrorMsg

                Return False
            End If

            'Commit de la transaction
            g_DataLayer.Commit()

        Catch ex As Exception
            'Rollback de la transaction
            g_DataLayer.Rollback()

            ' An exception becomes a False result with its message kept in ErrorMsg, after the
            ' rollback.
            Me._ErrorMsg = ex.Message

            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Mise à jour d'un profil
    ''' </summary>
    ''' <param name="p_ds">DataSet Profil</param>
    ''' <returns>Boolean</returns>
    Public Function Update_Detail_Profil(ByRef p_ds As StorageArea.dsProfil1) As Boolean

        ' Same transaction shape as Add_Detail_Profil (validate, update, commit, with a rollback
        ' on each failing path), but no codes are assigned and rows keep their existing ids.
        Try

            'Début de la transaction
            g_DataLayer.BeginTransaction()

            If Not Controle_Valeur_Enregistrements(p_ds) Then
                'Rollback de la transaction
                g_DataLayer.Rollback()

                Return False
            End If

            'Mis à jour complète du dataset via la procedure stockée
            If Not Me._DataProfil.Update(p_ds) Then

                'Rollback de la transaction
                g_DataLayer.Rollback()

                'Erreur de mise à jour
                Me._ErrorMsg = g_DataLayer.ErrorMsg

                Return False
            End If

            'Commit de la transaction
            g_DataLayer.Commit()

        Catch ex As Exception
            'Rollback de la transaction
            g_DataLayer.Rollback()

            Me._ErrorMsg = ex.Message

            Return False
        End Try

        Return True

    End Function

    Public Function Profil_Associer_User(ByVal p_idProfil As Integer) As Boolean

        ' A data-layer result of zero or less gives False; any positive value gives True.
        If Me._DataProfil.Profil_Associer_User(p_idProfil) <= 0 Then
            Return False
        End If

        'OK 
        Return True


    End Function

    ''' <summary>
    ''' Remplissage du datatable (en dur)
    ''' </summary>
    ''' <param name="p_ds">DataSet</param>
    ''' <returns>Bool</returns>
    Public Function Charge_DataTable_Table(ByRef p_ds As StorageArea.dsProfil1) As Boolean

        ' Rebuilt from scratch on each call; only table ids 1 and 3 are offered.
        With p_ds.data_Table
            .Clear()
            Dim l_Row As StorageArea.dsProfil1.data_TableRow

            l_Row = .Newdata_TableRow
            l_Row.id_table = 1
            ' GetText receives a key and a fallback text; in the validation messages further down,
            ' extra arguments fill %1 and %2.
            l_Row.lib_table = g_Local.GetText("_#0249", "Société")
            .Adddata_TableRow(l_Row)


            l_Row = .Newdata_TableRow
            l_Row.id_table = 3
            l_Row.lib_table = g_Local.GetText("_#0009", "Etablissement")
            .Adddata_TableRow(l_Row)


        End With

        Return True

    End Function

    ''' <summary>
    ''' Remplissage du DataTable des champs (à partir du datatable passé en paramètre)
    ''' </summary>
    ''' <param name="p_idtable">Identifiant de la table</param>
    ''' <param name="p_ds">DataSet</param>
    ''' <param name="p_Datas">Source des données</param>
    ''' <returns>Bool</returns>
    Public Function Charge_DataTable_Num_Champ(ByVal p_idtable As Integer, ByRef p_ds As StorageArea.dsProfil1, ByRef p_Datas As DataTable) As Boolean
        Dim l_Row As StorageArea.dsProfil1.data_ChampRow


        ' Rows are appended without clearing data_Champ, so calling this for several tables
        ' accumulates their fields, each tagged with its id_table. Each source row needs id,
        ' libelle and opt_invisible columns. CByte makes an id above 255 raise an overflow, and a
        ' DBNull in any of them fails the conversion.
        For Each dtR As DataRow In p_Datas.Rows
            With p_ds.data_Champ
                l_Row = .Newdata_ChampRow
                l_Row.id_champ = CByte(dtR("id"))
                l_Row.lib_champ = CStr(dtR("libelle"))
                l_Row.opt_invisible = CBool(dtR("opt_invisible"))
                l_Row.id_table = CShort(p_idtable)
                .Adddata_ChampRow(l_Row)
            End With
        Next

        l_Row = Nothing

        Return True
    End Function

    Public Function Charge_DataTable_Type_Relation(ByRef p_ds As StorageArea.dsProfil1) As Boolean
        ' Ids run 0 to 6. 0 is the all-types entry that New_Profil_Champ uses as its default, and
        ' 1 to 6 are the codes TestRegistreCode_Erp and GetRegistreTransformation switch on. Rows
        ' are added with 6 before 5, so the table's row order is 0, 1, 2, 3, 4, 6, 5.
        With p_ds.data_Type_Relation
            .Clear()
            Dim l_Row As StorageArea.dsProfil1.data_Type_RelationRow

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 0
            l_Row.lib_type_relation = g_Local.GetText("_#0336", "Tous")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 1
            l_Row.lib_type_relation = g_Local.GetText("_#0002", "Suspect")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 2
            l_Row.lib_type_relation = g_Local.GetText("_#0003", "Prospect")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 3
            l_Row.lib_type_relation = g_Local.GetText("_#0004", "Client")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 4
            l_Row.lib_type_relation = g_Local.GetText("_#0005", "Fournisseur")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 6
            l_Row.lib_type_relation = g_Local.GetText("_#0007", "Concurrent")
            .Adddata_Type_RelationRow(l_Row)

            l_Row = .Newdata_Type_RelationRow
            l_Row.id_type_relation = 5
            l_Row.lib_type_relation = g_Local.GetText("_#0006", "Partenaire")
            .Adddata_Type_RelationRow(l_Row)


        End With

        Return True
    End Function

    ''' <summary>
    ''' Public so a form can validate before saving; both save methods also call it inside their
    ''' transaction. It reads the rows and makes the data layer's duplicate lookups without changing
    ''' the DataSet.
    ''' </summary>
    Public Function Controle_Valeur_Enregistrements(ByRef p_ds As StorageArea.dsProfil1) As Boolean

        ' Stops at the first failing row. The inner check's message is folded into a profile-level
        ' message as its second argument, so ErrorMsg names the profile first and the detail
        ' after.
        For Each row_Prof As StorageArea.dsProfil1.crmp_profilRow In p_ds.crmp_profil.Rows
            If Not Controle_Valeur_Enregistrement_Profil(row_Prof) Then
                _ErrorMsg = g_Local.GetText("_#0337", "Impossible de valider l'enregistrement pour %1%/%2", row_Prof.lib_profil, _ErrorMsg)
                Return False
            End If

            ' Field and registry rows are reached through the profile's child relations, so rows
            ' not linked to a profile row in the DataSet are not checked here.
            For Each row_champ As StorageArea.dsProfil1.crmp_profil_champRow In row_Prof.Getcrmp_profil_champRows
                If Not Controle_Valeur_Enregistrement_Champ_Profil(row_champ) Then
                    _ErrorMsg = g_Local.GetText("_#0338", "La validation des enregistrements d'habilitation pour le profil %1 a échoué.%/%2", row_Prof.lib_profil, _ErrorMsg)
                    Return False
                End If
            Next

            For Each row_regis As StorageArea.dsProfil1.crmp_profil_regisRow In row_Prof.Getcrmp_profil_regisRows
                If Not Controle_Valeur_Enregistrement_Regis_Profil(row_regis) Then
                    _ErrorMsg = g_Local.GetText("_#0339", "La validation des enregistrements de registre pour le profil %1 a échoué.%/%2", row_Prof.lib_profil, _ErrorMsg)
                    Return False
                End If
            Next
        Next

        Return True

    End Function

    Private Function Controle_Valeur_Enregistrement_Profil(ByRef p_Row As StorageArea.dsProfil1.crmp_profilRow) As Boolean

        ' An added row must still have id_profil 0, since Add_Detail_Profil assigns the code only
        ' after validation; this branch sets no message of its own.
        If (p_Row.id_profil <> 0) And p_Row.RowState = DataRowState.Added Then
            Return False
        End If

        ' Whitespace-only labels count as empty.
        If p_Row.lib_profil.Trim.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0340", "Le libélle du profil doit être renseigné ")
            Return False
        End If

        ' The duplicate-label lookup runs only for new rows, so an existing profile can keep its
        ' own label.
        If p_Row.RowState = DataRowState.Added Then

            If Me._DataProfil.GetId_ByProfil(p_Row.lib_profil) Then
                _ErrorMsg = g_Local.GetText("_#0341", "Le profil %1 existe déjà dans la base de données", p_Row.lib_profil)
                Return False
            End If
        End If


        Return True

    End Function

    Private Function Controle_Valeur_Enregistrement_Champ_Profil(ByRef p_Row As StorageArea.dsProfil1.crmp_profil_champRow) As Boolean
        ' Test pour le code identifiant de la table/champ
        If p_Row.id_table = 0 Then
            ' Zero is the value New_Profil_Champ sets, so this catches a field row whose table was
            ' never chosen.
            _ErrorMsg = g_Local.GetText("_#0342", "Le code identifiant de la table n'est pas renseigné pour le profil %1", p_Row.id_profil.ToString)
            Return False
        End If

        If p_Row.id_profil_champ = 0 Then
            _ErrorMsg = g_Local.GetText("_#0343", "Le code identifiant du champ n'est pas renseigné pour le profil %1 et la table %2", p_Row.id_profil.ToString, p_Row.id_table.ToString)
            Return False
        End If

        ' Accepted habilitation values are 0, 1 and 2; for example, 3 or -1 is refused.
        If p_Row.habilitation < 0 Or p_Row.habilitation > 2 Then
            _ErrorMsg = g_Local.GetText("_#0344", "La valeur de l'habilitation pour le profil %1 et la table %2 n'est pas valide", p_Row.id_profil.ToString, p_Row.id_table.ToString)
            Return False
        End If

        Return True

    End Function

    Private Function Controle_Valeur_Enregistrement_Regis_Profil(ByRef p_Row As StorageArea.dsProfil1.crmp_profil_regisRow) As Boolean

        ' Key and value must both be non-blank after trimming, and the trimmed value must be
        ' exactly O or N. A value of " O " passes here, but TestRegistre compares untrimmed and
        ' would not count it as O.
        If p_Row.cle.Trim.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0345", "La clé n'est pas renseignée")
            Return False
        End If

        If p_Row.valeur.Trim.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0346", "La valeur n'est pas renseignée")
            Return False
        End If

        If Not (p_Row.valeur.Trim = "O" Or p_Row.valeur.Trim = "N") Then
            _ErrorMsg = g_Local.GetText("_#0347", "La valeur de la clé %1 n'est pas correcte. La valeur doit être (O ou N).", p_Row.cle)
            Return False
        End If

        If p_Row.RowState = DataRowState.Added Then
            ' Duplicate keys are checked against the database for new rows only, using the row's
            ' current id_profil.
            If Me._DataProfil.GetId_ByRegistre(p_Row.cle, p_Row.id_profil) Then
                _ErrorMsg = g_Local.GetText("_#0348", "La valeur de la clé %1 existe déjà dans la base pour ce profil", p_Row.cle)

                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Réups les habilitations de création du profil
    ''' </summary>
    Public Function GetRegistreCreation() As List(Of StorageArea.claStoElement)

        ' Picks the six creation keys, one per relation type, and turns each into an element
        ' labelled with its key and carrying the registry row id, checked when the value is O.
        ' Other keys are ignored, and list order follows the registry rows.
        Dim l_List As New List(Of StorageArea.claStoElement)

        For Each lrowRegis As StorageArea.dsProfil1.crmp_profil_regisRow In Me._dsProfil.crmp_profil_regis.Rows

            Select Case lrowRegis.cle

                Case "autorisation_saisie_suspect", "autorisation_saisie_prospect", "autorisation_saisie_client", _
                     "autorisation_saisie_fournisseur", "autorisation_saisie_partenaire", "autorisation_saisie_concurrent"

                    f_AjouteElementListe(l_List, lrowRegis)

            End Select

        Next

        Return l_List

    End Function

    ''' <summary>
    ''' Maps relation codes 1 to 6 to the matching ERP-code registry key. Code 0 or any other value
    ''' returns False without looking at registry rows, while a key missing from the rows gives True
    ''' through TestRegistre.
    ''' </summary>
    Public Function TestRegistreCode_Erp(ByVal p_IdTypeRelation As Integer) As Boolean

        'On test si le registre code ERP est utilisé
        Select Case p_IdTypeRelation
            Case 1 : Return TestRegistre("saisie_cod_erp_suspect")
            Case 2 : Return TestRegistre("saisie_cod_erp_prospect")
            Case 3 : Return TestRegistre("saisie_cod_erp_client")
            Case 4 : Return TestRegistre("saisie_cod_erp_fournisseur")
            Case 5 : Return TestRegistre("saisie_cod_erp_partenaire")
            Case 6 : Return TestRegistre("saisie_cod_erp_concurrent")
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Builds the target types allowed from one source relation type. For each registry key naming
    ''' a transformation from that source, it adds an element whose id is the target type and whose
    ''' checked state comes from the row's value. Elements carry an empty label, and an unknown
    ''' source code gives an empty list.
    ''' </summary>
    Public Function GetRegistreTransformation(ByVal p_IdTypeRelation As Integer) As List(Of StorageArea.claStoElement)

        Dim l_List As New List(Of StorageArea.claStoElement)
        Dim lrowRegis As StorageArea.dsProfil1.crmp_profil_regisRow
        For Each lrowRegis In Me._dsProfil.crmp_profil_regis.Rows
            Select Case p_IdTypeRelation

                Case 1
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_suspect_prospect"
                            ' Alongside this key, an element for the source type itself is added,
                            ' always checked. Example: for source 1, this row adds id 1 checked,
                            ' plus id 2 checked only if its value is O. The key that carries this
                            ' extra element differs per branch, and the element is added once per
                            ' matching row.
                            f_AjouteElementListe(l_List, 1, "O")
                            f_AjouteElementListe(l_List, 2, lrowRegis.valeur)
                        Case "autorisation_transfo_suspect_client"
                            f_AjouteElementListe(l_List, 3, lrowRegis.valeur)
                        Case "autorisation_transfo_suspect_fournisseur"
                            f_AjouteElementListe(l_List, 4, lrowRegis.valeur)
                        Case "autorisation_transfo_suspect_partenaire"
                            f_AjouteElementListe(l_List, 5, lrowRegis.valeur)
                        Case "autorisation_transfo_suspect_concurrent"
                            f_AjouteElementListe(l_List, 6, lrowRegis.valeur)
                    End Select

                Case 2
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_prospect_suspect"
                            f_AjouteElementListe(l_List, 1, lrowRegis.valeur)
                            f_AjouteElementListe(l_List, 2, "O")
                        Case "autorisation_transfo_prospect_client"
                            f_AjouteElementListe(l_List, 3, lrowRegis.valeur)
                        Case "autorisation_transfo_prospect_fournisseur"
                            f_AjouteElementListe(l_List, 4, lrowRegis.valeur)
                        Case "autorisation_transfo_prospect_partenaire"
                            f_AjouteElementListe(l_List, 5, lrowRegis.valeur)
                        Case "autorisation_transfo_prospect_concurrent"
                            f_AjouteElementListe(l_List, 6, lrowRegis.valeur)
                    End Select

                Case 3
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_client_suspect"
                            f_AjouteElementListe(l_List, 1, lrowRegis.valeur)
                        Case "autorisation_transfo_client_prospect"
                            f_AjouteElementListe(l_List, 2, lrowRegis.valeur)
                            f_AjouteElementListe(l_List, 3, "O")
                        Case "autorisation_transfo_client_fournisseur"
                            f_AjouteElementListe(l_List, 4, lrowRegis.valeur)
                        Case "autorisation_transfo_client_partenaire"
                            f_AjouteElementListe(l_List, 5, lrowRegis.valeur)
                        Case "autorisation_transfo_client_concurrent"
                            f_AjouteElementListe(l_List, 6, lrowRegis.valeur)
                    End Select

                Case 4
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_fournisseur_suspect"
                            f_AjouteElementListe(l_List, 1, lrowRegis.valeur)
                        Case "autorisation_transfo_fournisseur_prospect"
                            f_AjouteElementListe(l_List, 2, lrowRegis.valeur)
                        Case "autorisation_transfo_fournisseur_client"
                            f_AjouteElementListe(l_List, 3, lrowRegis.valeur)
                            f_AjouteElementListe(l_List, 4, "O")
                        Case "autorisation_transfo_fournisseur_partenaire"
                            f_AjouteElementListe(l_List, 5, lrowRegis.valeur)
                        Case "autorisation_transfo_fournisseur_concurrent"
                            f_AjouteElementListe(l_List, 6, lrowRegis.valeur)
                    End Select

                Case 5
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_partenaire_suspect"
                            f_AjouteElementListe(l_List, 1, lrowRegis.valeur)
                        Case "autorisation_transfo_partenaire_prospect"
                            f_AjouteElementListe(l_List, 2, lrowRegis.valeur)
                        Case "autorisation_transfo_partenaire_client"
                            f_AjouteElementListe(l_List, 3, lrowRegis.valeur)
                        Case "autorisation_transfo_partenaire_fournisseur"
                            f_AjouteElementListe(l_List, 4, lrowRegis.valeur)
                            f_AjouteElementListe(l_List, 5, "O")
                        Case "autorisation_transfo_partenaire_concurrent"
                            f_AjouteElementListe(l_List, 6, lrowRegis.valeur)
                    End Select

                Case 6
                    Select Case lrowRegis.cle
                        Case "autorisation_transfo_concurrent_suspect"
                            f_AjouteElementListe(l_List, 1, lrowRegis.valeur)
                        Case "autorisation_transfo_concurrent_prospect"
                            f_AjouteElementListe(l_List, 2, lrowRegis.valeur)
                        Case "autorisation_transfo_concurrent_client"
                            f_AjouteElementListe(l_List, 3, lrowRegis.valeur)
                        Case "autorisation_transfo_concurrent_fournisseur"
                            f_AjouteElementListe(l_List, 4, lrowRegis.valeur)
                        Case "autorisation_transfo_concurrent_partenaire"
                            f_AjouteElementListe(l_List, 5, lrowRegis.valeur)
                            f_AjouteElementListe(l_List, 6, "O")
                    End Select

            End Select

        Next

        Return l_List

    End Function

    ''' <summary>
    ''' Vérification de la présence d'un registre dans le dataset
    ''' </summary>
    ''' <param name="p_cle">Code du registre</param>
    ''' <returns>TRUE/FALSE</returns>
    Public Function TestRegistre(ByVal p_cle As String) As Boolean

        'Retour: TRUE si pas de code registre
        If p_cle.Trim = String.Empty Then Return True

        ' The first row whose key matches exactly decides, with a case-sensitive, untrimmed
        ' comparison of its value against O; any later duplicate of the key is never reached.
        For Each l_Row As StorageArea.dsProfil1.crmp_profil_regisRow In Me._dsProfil.crmp_profil_regis.Rows
            If l_Row.cle = p_cle Then
                If l_Row.valeur = "O" Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        'Retour: TRUE si le registre n'existe pas
        Return True

    End Function

    ''' <summary>
    ''' The element takes the registry row id and its key as label. The return value only reports
    ''' whether the add threw, and callers in this class ignore it.
    ''' </summary>
    Private Function f_AjouteElementListe(ByRef p_List As List(Of StorageArea.claStoElement), ByRef p_row As StorageArea.dsProfil1.crmp_profil_regisRow) As Boolean
        Try
            Dim lobj As New StorageArea.claStoElement(p_row.id_profil_regis, p_row.cle)
            If p_row.valeur = "O" Then lobj.Checked = True
            p_List.Add(lobj)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Used by GetRegistreTransformation without a label, so each element carries only an id and a
    ''' checked flag; it is checked only when p_Valeur is exactly O.
    ''' </summary>
    Private Function f_AjouteElementListe(ByRef p_List As List(Of StorageArea.claStoElement), ByVal p_Id As Integer, ByVal p_Valeur As String, Optional ByVal p_Lib As String = "") As Boolean
        Try
            Dim lobj As New StorageArea.claStoElement(p_Id, p_Lib)
            If p_Valeur = "O" Then lobj.Checked = True
            p_List.Add(lobj)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

End Class
