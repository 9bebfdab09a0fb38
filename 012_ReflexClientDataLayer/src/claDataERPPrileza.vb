#Region "Option - Import"

Option Explicit On
Option Strict On

Imports ReflexClient.StorageArea

#End Region

''' <summary>
''' Gives the PrileZa ERP its own data access over the shared base class. Every query is limited to
''' the current ERP company through _Cod_ERP_Env, which is compared with p2_soc, pn2_soc or so_code.
''' Failures are passed to f_Catch_Error, and the method then returns False. Results are left in
''' base fields such as _ParametreLibelle, _Version_ERP and _Raison_Sociale_ERP, where callers read
''' them after a True return.
''' </summary>
Public Class claDataERPPrileza : Inherits claDataERPAbstract

#Region "Constructeur"

    Public Sub New(ByVal p_Id_Env As Integer, ByVal p_Cod_ERP_Env As String)
        MyBase.New(p_Id_Env, p_Cod_ERP_Env)
        ' Fills the per-cube minimum and maximum ERP versions once per instance, right after the
        ' base constructor has run with the environment id and ERP code.
        f_Init_Version_Mini_Maxi()
    End Sub

#End Region

#Region "Remplissage Liste Param√®tres ERP"

    ' --- Alimentation de la table temporaire Liste Param√®tres ERP 
    Private Function f_Fill_Liste_Par02(ByVal ds As dsParamERP0, ByVal p_type As String) As Boolean

        ' Reads the non-cancelled par02 entries (p2_anul = 'N') of one parameter type for the
        ' current company. The columns are renamed to cod_param_erp and lib_param_erp so that they
        ' land in the param_erp table of dsParamERP0. p_type is inserted as a quoted literal, and
        ' every caller in this class passes a fixed code.
        Dim DtAdapt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()
        With DtAdapt
            .SelectText = "SELECT p2_code AS cod_param_erp, p2_libl AS lib_param_erp"
            .SelectText &= " FROM par02"
            .SelectText &= " WHERE p2_soc = '" & _Cod_ERP_Env & "'"
            .SelectText &= " AND p2_type = '" & p_type & "' AND p2_anul = 'N'"
            .AddTableMappings("param_erp")
            If Not .Fill(ds) Then
                ' The phase text carries the type, for example "f_Fill_Liste_par02 ('CAT')", so
                ' the failing list can be identified.
                f_Catch_Error(.ErrorMsg, "f_Fill_Liste_par02 ('" & p_type & "')")
                Return False
            End If
        End With

        Return True

    End Function

    ' --- Alimentation d'une liste par la table param√®tres ERP "par02note"
    Private Function f_Fill_Liste_Par02note(ByVal ds As DataSet, ByVal p_type As String, ByVal p_code As String) As Boolean

        ' Reads the comment lines of one par02note type/code pair in pn2_lig order into a table
        ' named "par02note". The only caller here creates that table in advance, so the Select
        ' that follows can find it by name.
        Dim DtAdapt As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()
        With DtAdapt
            .SelectText = "SELECT pn2_com, pn2_lig"
            .SelectText &= " FROM par02note"
            .SelectText &= " WHERE pn2_soc = '" & _Cod_ERP_Env & "'"
            .SelectText &= " AND pn2_type = '" & p_type & "' AND pn2_code = '" & p_code & "'"
            .SelectText &= " ORDER BY pn2_lig"
            .AddTableMappings("par02note")
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "f_Fill_Liste_par02note ('" & p_type & "/" & p_code & "')")
                Return False
            End If
        End With

        Return True

    End Function

#End Region

#Region "Importation Soci√©taire"

    ''' <summary>
    ''' Returns True for the nine parameter tables that have a par02 source list in this class: the
    ''' same nine that the Fill_Liste_* overrides below serve. All other tables return False.
    ''' </summary>
    Public Overrides Function Test_Table_Importable(ByVal p_Id_Table As eSchemaTable) As Boolean

        Select Case p_Id_Table

            Case eSchemaTable.crmp_mode_reglem, eSchemaTable.crmp_categorie, eSchemaTable.crmp_origine, eSchemaTable.crmp_sect_activite, eSchemaTable.crmp_commercial _
               , eSchemaTable.crmp_suivi_affaire _
               , eSchemaTable.crmp_sect_geo, eSchemaTable.crmp_echeance, eSchemaTable.crmp_validite
                Return True
            Case Else
                Return False

        End Select

    End Function

    ''' <summary>
    ''' Adds four tables to the importable set, so every importable table is also ERP-able but not
    ''' the other way round.
    ''' </summary>
    Public Overrides Function Test_Table_ERPable(ByVal p_Id_Table As eSchemaTable) As Boolean

        Select Case p_Id_Table

            Case eSchemaTable.crmp_forme_juridi, eSchemaTable.crmp_ambiance, eSchemaTable.crmp_dern_etat, eSchemaTable.crmp_score
                Return True

            Case Else
                Return Test_Table_Importable(p_Id_Table)

        End Select

    End Function

#End Region

#Region "Remplissage listes pour commande framework"

    ' --- Alimentation de la table temporaire Cat√©gories
    Public Overrides Function Fill_Liste_Categorie(ByVal ds As dsParamERP0) As Boolean
        ' Each list override only chooses the par02 type code. Categories, for example, are the
        ' rows whose p2_type is 'CAT'.
        Return f_Fill_Liste_Par02(ds, "CAT")
    End Function

    ' --- Alimentation de la table temporaire Origines
    Public Overrides Function Fill_Liste_Origine(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "ORG")
    End Function

    ' --- Alimentation de la table temporaire Secteurs d'Activite
    Public Overrides Function Fill_Liste_Sect_activite(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "ACT")
    End Function

    ' --- Alimentation de la table temporaire Repr√©sentants
    Public Overrides Function Fill_Liste_Commercial(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "REP")
    End Function

    ' --- Alimentation de la table temporaire Suivi Affaire
    Public Overrides Function Fill_Liste_Suivi_affaire(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "FAB")
    End Function

    ' --- Alimentation de la table temporaire Secteurs G√©ographique
    Public Overrides Function Fill_Liste_Sect_geo(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "GEO")
    End Function

    ' --- Alimentation de la table temporaire Mode de R√®glement
    Public Overrides Function Fill_Liste_Mode_Reglement(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "MRG")
    End Function

    ' --- Alimentation de la table temporaire Echeance
    Public Overrides Function Fill_Liste_Echeance(ByVal ds As dsParamERP0) As Boolean
        Return f_Fill_Liste_Par02(ds, "ECH")
    End Function

    ' --- Alimentation de la table temporaire Validit√©
    Public Overrides Function Fill_Liste_Validite(ByVal ds As dsParamERP0) As Boolean
        ' Validity uses the two-letter code "QT", unlike the three-letter codes used for the other
        ' lists.
        Return f_Fill_Liste_Par02(ds, "QT")
    End Function

#End Region

#Region "Remplissage liste Mesures"

    ' --- Alimentation de la liste des Mesures Libres de PrileZa √† partir des ent√™tes de la table "par02note",
    '     des mesures libres commandes fournisseur
    Public Overrides Function Fill_Liste_Mesures_ERP(ByVal dt As dsMesureConfig.dtMesureDataTable, _
                ByVal p_AbreviationTableCube As String, ByVal p_AbreviationCube As String) As Boolean

        ' Uses a private DataSet whose "par02note" table is created up front, so Fill writes into
        ' it and Tables("par02note") cannot be missing.
        Dim _dsPar02note As New DataSet()
        Dim _dtPar02note As New DataTable("par02note")
        _dsPar02note.Tables.Add(_dtPar02note)

        Dim _Commentaire As String
        Dim _Index As Integer
        Dim _PosImbrication As Integer
        Dim _mesNew As dsMesureConfig.dtMesureRow

        ' DataTable.Select syntax, where only * is a wildcard and _ is literal. With
        ' p_AbreviationTableCube = "cde" the filter is "pn2_com LIKE 'CDE_MES*'".
        Dim _Filtre As String = "pn2_com LIKE '" & p_AbreviationTableCube.ToUpper & "_MES*'"

        ' --- Lecture des commentaires RFX... dans la table par02note de l'ERP
        If Not f_Fill_Liste_Par02note(_dsPar02note, "#CF", "RFX") Then Return False
        ' Measure definitions are stored as "#CF"/"RFX" comment lines. A failed read stops the
        ' method before any row is added to dt.
        Dim _Rows() As DataRow = _dsPar02note.Tables("par02note").Select(_Filtre)

        ' --- Alimentation de la liste des mesures
        For Each Row As DataRow In _Rows
            _Commentaire = CType(Row(0), String)
            ' Expected line layout: a 3-digit index at positions 8 to 10, then "--#" and the
            ' measure name. For "CDE_MES_005 --# Weight", the marker is at 12, the index is "005"
            ' and the name is "Weight".
            _PosImbrication = _Commentaire.IndexOf("--#")
            ' Requiring a position above 10 keeps the marker after the index digits, and it also
            ' rejects lines without a marker, where IndexOf returns -1.
            If _PosImbrication > 10 AndAlso _PosImbrication < _Commentaire.Length - 1 Then
                ' Val yields 0 for non-numeric text, so malformed indexes fail the 1 to 100 range
                ' check and the line is skipped.
                _Index = CType(Val(_Commentaire.Substring(8, 3)), Integer)
                If _Index >= 1 AndAlso _Index <= 100 Then
                    _mesNew = dt.InitNewRow
                    _mesNew.Index = CType(_Index, Short)
                    _mesNew.LongName = _Commentaire.Substring(_PosImbrication + 3).Trim
                    _mesNew.ShortName = _mesNew.LongName
                    ' LongName and ShortName must both be set before SetFieldName_Mesure_ERP,
                    ' because the duplicate test below relies on the FieldName it produces.
                    _mesNew.SetFieldName_Mesure_ERP()
                    ' Rows.Contains looks up dt's primary key, so a measure whose FieldName
                    ' already exists is skipped. Among duplicate lines, the one with the lowest
                    ' pn2_lig is kept.
                    If Not dt.Rows.Contains(_mesNew.FieldName) Then dt.Rows.Add(_mesNew)
                End If
            End If
        Next

        Return True

    End Function

#End Region

#Region "Lecture des Parametres"

    ' --- Retourne le libell√© d'un param√®tre 
    Public Overrides Function Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean

        ' Holds a second form of the same query that uses the p2_alph[a,b] substring syntax. It
        ' stays empty for parameters that have no such form.
        Dim _TypeCS_V52OrMore As String = ""

        ' Clears the previous result before any query runs.
        f_Raz_Result()
        Dim Cmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand()
        With Cmd

            ' --- Etablissement des Adresses
            Select Case p_ParametreERP
                Case eParametreERP.FamilleStatistique1
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = 'CS1' "
                Case eParametreERP.FamilleStatistique2
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = 'CS2' "
                Case eParametreERP.FamilleStatistique3
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = 'CS3' "
                Case eParametreERP.FamilleStatistique4
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = 'CS4' "
                Case eParametreERP.ParamEnteteCommande
                    ' The par01 type is read indirectly: it is the first three characters of
                    ' p2_alph on the #CF/CDE row, and its p1_lib is then returned.
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = ( select substr(p2_alph,1,3) from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CDE' ) "
                    ' [1,3] selects characters 1 to 3, the same span as substr(p2_alph,1,3).
                    _TypeCS_V52OrMore = "SELECT p1_lib from par01 WHERE p1_type = ( select p2_alph[1,3] from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CDE' ) "
                Case eParametreERP.ParamEnteteCommandeAch
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = ( select substr(p2_alph,1,3) from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CDF' ) "
                    _TypeCS_V52OrMore = "SELECT p1_lib from par01 WHERE p1_type = ( select p2_alph[1,3] from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CDF' ) "
                Case eParametreERP.ParamFactureEntete1
                    .CommandText = "SELECT p1_lib from par01 WHERE p1_type = ( select substr(p2_alph,31,3) from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' ) "
                    ' The bracket form gives start and end positions, so substr(...,31,3) becomes
                    ' [31,33].
                    _TypeCS_V52OrMore = "SELECT p1_lib from par01 WHERE p1_type = ( select p2_alph[31,33] from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' ) "
                Case eParametreERP.ParamFactureEntete2
                    ' These two headers are read directly from p2_alph3, without a par01 lookup.
                    ' substr(19,15) covers characters 19 to 33, which matches [19,33].
                    .CommandText = "SELECT substr(p2_alph3,1,15) from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' "
                    _TypeCS_V52OrMore = "SELECT p2_alph3[1,15] from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' "
                Case eParametreERP.ParamFactureEntete3
                    .CommandText = "SELECT substr(p2_alph3,19,15) from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' "
                    _TypeCS_V52OrMore = "SELECT p2_alph3[19,33] from par02 " & _
                                   " where p2_soc = '" & _Cod_ERP_Env & _
                                   "' and p2_type = '#CF' and p2_code = 'CLI' "

                ' --- Devise de l'ERP
                Case eParametreERP.Devise
                    .CommandText = "SELECT so_devise from soc WHERE so_code = '" & _Cod_ERP_Env & "' "
                ' An unsupported parameter is marked inactive with an empty label and returns
                ' False without running any query.
                Case Else
                    _ParametreActif = False
                    _ParametreLibelle = ""
                    Return False
            End Select

            ' If the first query fails and an alternate form exists, the alternate is tried. The
            ' error is reported only when both fail, or when the first fails and there is no
            ' alternate, as for CS1 to CS4 and Devise.
            If Not .ExecuteScalar Then
                If Not String.IsNullOrEmpty(_TypeCS_V52OrMore) Then
                    .CommandText = _TypeCS_V52OrMore
                    If Not .ExecuteScalar Then
                        f_Catch_Error(.ErrorMsg, "Get_Libelle_Parametre :" & .CommandText)
                        Return False
                    End If
                Else
                    f_Catch_Error(.ErrorMsg, "Get_Libelle_Parametre :" & .CommandText)
                    Return False
                End If
            End If

            ' A missing row is not an error: the parameter is marked inactive and the method still
            ' returns True.
            If .NotFound Then
                _ParametreActif = False
                _ParametreLibelle = ""
            Else
                _ParametreActif = True
                _ParametreLibelle = .Result.ToString.TrimEnd
            End If

        End With

        Return True

    End Function

#End Region

#Region "Versioning"

    ''' <summary>
    ''' Each cube type gets its own minimum version, while all five share one maximum.
    ''' </summary>
    Private Sub f_Init_Version_Mini_Maxi()

        _Version_Minimale_ERP(eTypeCube.Devis) = claDataBaseScripts.VersionBasePrilezaMinimale_dev
        _Version_Maximale_ERP(eTypeCube.Devis) = claDataBaseScripts.VersionBasePrilezaMaximale

        _Version_Minimale_ERP(eTypeCube.Commande) = claDataBaseScripts.VersionBasePrilezaMinimale_cde
        _Version_Maximale_ERP(eTypeCube.Commande) = claDataBaseScripts.VersionBasePrilezaMaximale

        _Version_Minimale_ERP(eTypeCube.Facture) = claDataBaseScripts.VersionBasePrilezaMinimale_fac
        _Version_Maximale_ERP(eTypeCube.Facture) = claDataBaseScripts.VersionBasePrilezaMaximale

        _Version_Minimale_ERP(eTypeCube.Achat) = claDataBaseScripts.VersionBasePrilezaMinimale_ach
        _Version_Maximale_ERP(eTypeCube.Achat) = claDataBaseScripts.VersionBasePrilezaMaximale

        _Version_Minimale_ERP(eTypeCube.Prixrevient) = claDataBaseScripts.VersionBasePrilezaMinimale_scf
        _Version_Maximale_ERP(eTypeCube.Prixrevient) = claDataBaseScripts.VersionBasePrilezaMaximale

    End Sub

    Public Overrides Function Init_Version_ERP(ByVal p_TypeCube As eTypeCube) As Boolean

        Dim VersionTemp As String
        Dim DataScr As New claDataBaseScripts()

        f_Raz_Result()
        Dim Cmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand()
        With Cmd
            ' Formats the numeric cube value behind the literal "c" as two digits, so a value of 3
            ' gives "c03". This is the p2_code of the 'ver' row.
            VersionTemp = Val(p_TypeCube).ToString("'c'00")
            .CommandText = "select p2_alph from par02 where p2_soc = '" & _Cod_ERP_Env & "' and p2_type = 'ver' and p2_code = '" & VersionTemp & "'"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Init_Version_PrileZa :" & .CommandText)
                Return False
            End If
            ' If no version row exists, the method returns False without an error message and
            ' leaves _Version_ERP unchanged for that cube.
            If .NotFound Then Return False
            _Version_ERP(p_TypeCube) = .Result.ToString.TrimEnd
        End With
        Return True

    End Function

#End Region

#Region "R√©cup√®re la raison sociale de l'dossier ERP"

    Public Overrides Function Init_Societe_ERP() As Boolean

        ' The name is cleared first so that it stays empty after a failure or when no row is
        ' found.
        _Raison_Sociale_ERP = ""
        f_Raz_Result()
        Dim Cmd As Calrevo.Data.claDataCommand = _DataObjectProvider.NewDataCommand()
        With Cmd
            .CommandText = "select so_rais from soc where so_code = '" & _Cod_ERP_Env & "'"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Init_Societe_PrileZa :" & .CommandText)
                Return False
            Else
                If .NotFound Then
                    Return False
                End If
                _Raison_Sociale_ERP = .Result.ToString.TrimEnd
                Return True
            End If
        End With

    End Function

#End Region

End Class
