' Reads ERP settings and measure definitions for one environment from registry-style key/value
' storage rather than from an ERP database. Every single-key read is prefixed with env_<id>_ built
' in the constructor, so environment 3 reads env_3_Devise, env_3_VersionERP1 and so on.
' Get_Libelle_Parametre, Init_Version_ERP and Init_Societe_ERP each read single keys into
' inherited fields. Fill_Liste_Mesures_ERP loads a whole key subtree, finds each measure by its
' idx key and hands the row to f_MesureRow_Charger to fill the remaining columns.
Imports ReflexClient.StorageArea
Imports Calrevo.Data

Public Class claDataERPPasserelle
    Inherits claDataERPAbstract

    ''' <summary>
    ''' Key prefix shared by all single-key reads; it is set once in the constructor and never
    ''' changed afterwards.
    ''' </summary>
    Private _Racine_Cle As String

    Public Sub New(ByVal p_Id_Env As Integer, ByVal p_Cod_ERP_Env As String)
        MyBase.New(p_Id_Env, p_Cod_ERP_Env)
        ' For p_Id_Env = 3 this gives env_3_, so later reads look up keys such as
        ' env_3_CodSocieteERP.
        _Racine_Cle = "env_" & p_Id_Env & "_"
        _Existe_Table_Cube_Jumelle = True
    End Sub

    Public Overrides Function Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean
        ' Both outputs are cleared first, so an unknown parameter or a missing key never leaves
        ' values from an earlier call; callers read _ParametreActif and _ParametreLibelle after a
        ' True return.
        _ParametreActif = False
        _ParametreLibelle = ""
        Select Case p_ParametreERP
            Case eParametreERP.Devise
                ' Currency has only a label key, so _ParametreActif stays False for it.
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "Devise", "")
            Case eParametreERP.FamilleStatistique1
                ' CBool accepts True/False text or a number; any other stored text raises
                ' InvalidCastException rather than giving False.
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreFamilleStat1Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreFamilleStat1Libelle", "")
            Case eParametreERP.FamilleStatistique2
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreFamilleStat2Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreFamilleStat2Libelle", "")
            Case eParametreERP.FamilleStatistique3
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreFamilleStat3Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreFamilleStat3Libelle", "")
            Case eParametreERP.FamilleStatistique4
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreFamilleStat4Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreFamilleStat4Libelle", "")
            Case eParametreERP.ParamEnteteCommande
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreEnteteCommandeActif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreEnteteCommandeLibelle", "")
            Case eParametreERP.ParamEnteteCommandeAch
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreEnteteCommandeAchActif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreEnteteCommandeAchLibelle", "")
            Case eParametreERP.ParamFactureEntete1
                ' The invoice-header parameters read keys named ParametreClientNum1 to
                ' ParametreClientNum3.
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreClientNum1Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreClientNum1Libelle", "")
            Case eParametreERP.ParamFactureEntete2
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreClientNum2Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreClientNum2Libelle", "")
            Case eParametreERP.ParamFactureEntete3
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreClientNum3Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreClientNum3Libelle", "")
            Case eParametreERP.ParamDevisEntete1
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreDevisNum1Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreDevisNum1Libelle", "")
            Case eParametreERP.ParamDevisEntete2
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreDevisNum2Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreDevisNum2Libelle", "")
            Case eParametreERP.ParamDevisEntete3
                _ParametreActif = CBool(ReadRegistry(_Racine_Cle + "ParametreDevisNum3Actif", "False"))
                _ParametreLibelle = ReadRegistry(_Racine_Cle + "ParametreDevisNum3Libelle", "")
            Case Else
                ' Unhandled parameters return False with both outputs still cleared.
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Fills one measure row from the key subtree already loaded in p_ds; the row's RacineCle must
    ''' be set beforehand, since every key is RacineCle plus a short suffix such as pos or larg.
    ''' </summary>
    Public Sub f_MesureRow_Charger(ByRef p_ds As dsRegistre1, ByRef p_Row As dsMesureConfig.dtMesureRow)
        Dim l_key As String
        With p_Row
            ' FieldName is blanked here and computed afterwards by SetFieldName_Mesure_ERP in
            ' Fill_Liste_Mesures_ERP.
            .FieldName = ""
            l_key = .RacineCle & "pos"
            ' CInt on the raw text throws on a non-numeric value, whereas the Val-based reads
            ' below turn such text into 0.
            .Position = CInt(p_ds.ReadKey(l_key, "0"))
            l_key = .RacineCle & "code"
            .FieldCode = p_ds.ReadKey(l_key, "")
            l_key = .RacineCle & "nom"
            .LongName = p_ds.ReadKey(l_key, "")
            l_key = .RacineCle & "nomc"
            .ShortName = p_ds.ReadKey(l_key, "")
            l_key = .RacineCle & "grp"
            .GroupName = p_ds.ReadKey(l_key, "")
            l_key = .RacineCle & "vcube"
            .Cube_Field = CBool(p_ds.ReadKey(l_key, "False"))
            l_key = .RacineCle & "vlist"
            .List_Field = CBool(p_ds.ReadKey(l_key, "False"))
            l_key = .RacineCle & "total"
            .List_SumVisible = CBool(p_ds.ReadKey(l_key, "False"))
            l_key = .RacineCle & "larg"
            ' Val keeps only the leading number, so 80px gives 80 and empty text gives 0; a value
            ' beyond the Short range makes CShort throw OverflowException.
            .List_Width = CShort(Val(p_ds.ReadKey(l_key, "75")))
            l_key = .RacineCle & "dec"
            .List_DecimalDigits = CShort(Val(p_ds.ReadKey(l_key, "3")))
            l_key = .RacineCle & "deccube"
            .Cube_DecimalDigits = CShort(Val(p_ds.ReadKey(l_key, CStr(0))))
            l_key = .RacineCle & "style"
            .id_Style = CShort(Val(p_ds.ReadKey(l_key, "1")))
            l_key = .RacineCle & "color"
            .Colorization = CInt(Val(p_ds.ReadKey(l_key, "1")))
            l_key = .RacineCle & "opea"
            .OperandA = p_ds.ReadKey(l_key, String.Empty)
            l_key = .RacineCle & "opeb"
            .OperandB = p_ds.ReadKey(l_key, String.Empty)
            l_key = .RacineCle & "ope"
            ' The operator defaults to +, while both operands and the expression default to empty.
            .Operat = p_ds.ReadKey(l_key, "+")
            l_key = .RacineCle & "expr"
            .Expression = p_ds.ReadKey(l_key, String.Empty)
        End With
    End Sub

    ''' <summary>
    ''' Builds one measure row per key ending in idx under env_&lt;id&gt;_mesure_erp_&lt;cube&gt;;
    ''' p_AbreviationTableCube is not used, and the function returns True even when no row is found.
    ''' </summary>
    Public Overrides Function Fill_Liste_Mesures_ERP(ByVal dt As dsMesureConfig.dtMesureDataTable, ByVal p_AbreviationTableCube As String, ByVal p_AbreviationCube As String) As Boolean
        Dim dsRegistre As New DataSet
        Dim dsRegistre1 As New dsRegistre1
        Dim l_root_registry As String
        Dim l_foundRows() As dsRegistre1.crms_registreRow
        Dim l_row As dsMesureConfig.dtMesureRow
        Dim l_idx_row As Integer

        l_root_registry = "env_" & _Id_env & "_mesure_erp_" & p_AbreviationCube
        dsRegistre = Me.FillDatasetRegistry(l_root_registry)
        ' Merging into the typed dataset lets the rows be queried through crms_registre and its
        ' cle and valeur columns.
        dsRegistre1.Merge(dsRegistre)

        ' Each matching key yields one row, so two idx keys under the same measure prefix would
        ' produce two rows.
        l_foundRows = dsRegistre1.crms_registre.Select("cle LIKE '%idx'")
        If l_foundRows.Length > 0 Then
            For l_idx_row = 0 To l_foundRows.Length - 1
                l_row = dt.InitNewRow()
                ' The idx value becomes the row Index; non-numeric text gives 0 through Val.
                l_row.Index = CType(Val(l_foundRows(l_idx_row).valeur), Short)

                ' Dropping the last three characters turns a key like env_3_mesure_erp_VT_m1_idx
                ' into the prefix env_3_mesure_erp_VT_m1_, from which f_MesureRow_Charger reads
                ' the other keys of that measure.
                l_row.RacineCle = l_foundRows(l_idx_row).cle.Substring(0, l_foundRows(l_idx_row).cle.Length - 3)
                Call f_MesureRow_Charger(dsRegistre1, l_row)
                ' Runs after loading so it sees the loaded columns; f_MesureRow_Charger left
                ' FieldName blank.
                l_row.SetFieldName_Mesure_ERP()
                dt.Rows.Add(l_row)
            Next
        End If

        Return True
    End Function

    Public Overrides Function Init_Version_ERP(ByVal p_TypeCube As eTypeCube) As Boolean
        ' The key ends with the numeric value of the cube type, e.g. env_3_VersionERP2 for a type
        ' whose value is 2, and the result is stored per type in _Version_ERP.
        _Version_ERP(p_TypeCube) = ReadRegistry(_Racine_Cle + "VersionERP" + CStr(CInt(p_TypeCube)), "")
        ' An empty or missing version counts as failure.
        Return _Version_ERP(p_TypeCube).Length > 0
    End Function

    Public Overrides Function Init_Societe_ERP() As Boolean
        ' Overwrites _Cod_ERP_Env with the stored code; only an empty code makes the call fail,
        ' while the company name may be empty.
        _Cod_ERP_Env = ReadRegistry(_Racine_Cle + "CodSocieteERP", "")
        _Raison_Sociale_ERP = ReadRegistry(_Racine_Cle + "RaisonSocialeERP", "")
        Return _Cod_ERP_Env.Length > 0
    End Function

End Class
