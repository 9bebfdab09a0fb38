Imports CalreVo.Kernel
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea

''' <summary>
''' Construction d'un cube : la sous-classe configure ses champs (f_Configurer_Cube) puis
''' appelle Initialiser_Cube (cube complet) ou Scanner_Cube (seule fiche Info, pour la licence).
''' </summary>
Partial Public MustInherit Class claAppCubeAbstract

#Region "Déclarations"
    Protected _oBag As claBag
    Protected _DepuisSynchro As Boolean
    Protected _DepuisFicheSociete As Boolean

    ' Configuration posée par f_Configurer_Cube de chaque cube.
    Protected _TypeCube As eTypeCube
    Protected _TypeCubeParent As eTypeCube
    Protected _IdTableCube As eSchemaTable
    Protected _AbreviationTableCube As String = ""
    Protected _PrimaryKeyTableCube As String = ""
    Protected _NomTableRestriction As String = ""
    Protected _Config_frmListe_Options As Boolean
    Protected _Config_FiltreCommerciaux As Boolean
    Protected _Config_FiltreAcheteurs As Boolean
    Protected _Config_DepuisTablesCRM As Boolean

    Private _IsReady As Boolean = False
    Private _EtatProgression As String = ""
    Private _PourcentageProgression As Integer = 0
    Public Event RafraichirFenetreProgression As RafraichirFenetreProgressionEventHandler
    Private _ExtensionFichier As String = ""

    ''' <summary>
    ''' Fichiers de tableaux enregistrés pour ce cube (nom, fichier), clé sur le nom.
    ''' </summary>
    Public dt_ListeModeles As DataTable

    ' Paramétrages ERP lus par MiseAJour_Actualiser_Parametres_Configuration.
    Public Parametre_Code_Stat(3) As sParametrePrileza
    Public Parametre_Client_zpar(2) As sParametrePrileza
    Public Parametre_Devis_znum(2) As sParametrePrileza
    Public Parametre_Entete_Commande As sParametrePrileza
    Public Parametre_Entete_Commande_Ach As sParametrePrileza
    Public Parametre_Devise As String = "€"

    ' Filtres propres à certains cubes, lus par leur Fill_Cube.
    Public FiltreInclureAnnules As Boolean
    Public FiltreUniquementAcceptes As Boolean
    Public FiltreUniquementRenouvellement As Boolean
    Public FiltreUniquementRepresentatifs As Boolean
    Public FiltreCategorie_Cde_Commerciale As Boolean
    Public FiltreCategorie_Cde_Production As Boolean
    Public FiltreCategorie_Cde_Autre As Boolean
    Public FiltreCategorie_Prv_Dossier_Clos As Boolean
    Public FiltreCategorie_Prv_Dossier_Histo As Boolean
    Public FiltreCategorie_EtatOpport As String = ""
#End Region

#Region "Newandinit"
    ''' <summary>
    ''' Cube pour inspection (Scanner_Cube).
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag)
        MyClass.New(p_oBag, False, False)
    End Sub

    Public Sub New(ByVal p_oBag As claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        _oBag = p_oBag
        _DepuisSynchro = p_DepuisSynchro
        _DepuisFicheSociete = p_DepuisFicheSociete
        _Id_env = p_oBag.UserProfile.Id_Env
        _ErrorMsg = ""
        _Text_Code = g_Local.GetText("_#0556", "Code")
        _Text_Libelle = g_Local.GetText("_#0557", "Libellé")
        ListeCat = New ArrayList
        ListeCatFilter = New ArrayList
        ListeMesures = New Hashtable
    End Sub

    ''' <summary>
    ''' Fiche Info du cube, faite de la configuration de la sous-classe.
    ''' </summary>
    Private Sub f_Creer_Schema()
        Dim l_rowInfo As dsCubeSchema.dtCubeInfoRow

        _CodeCube = [Enum].GetName(GetType(eTypeCube), _TypeCube)
        _dsCubeSchema = New dsCubeSchema
        l_rowInfo = _dsCubeSchema.dtCubeInfo.NewdtCubeInfoRow
        With l_rowInfo
            .TypeCube = CShort(_TypeCube)
            .TypeCubeParent = CShort(_TypeCubeParent)
            .IdTableCube = CShort(_IdTableCube)
            .NomCube = _CodeCube
            .NomCourtCube = _Abreviation
            .TitreCube = _CodeCube
            .TitreReport = _CodeCube
            .Abreviation = _Abreviation
            .NomTableCube = _NomTableCube
            .AbreviationTableCube = _AbreviationTableCube
            .PrimaryKeyTableCube = _PrimaryKeyTableCube
            .DepuisTablesCRM = _Config_DepuisTablesCRM
            If Not String.IsNullOrEmpty(NomMesureDefaut) Then .Def_Measure_FieldName = NomMesureDefaut
            If Not String.IsNullOrEmpty(NomChampAxeTemporel) Then .Def_Time_FieldName = NomChampAxeTemporel
        End With
        _dsCubeSchema.dtCubeInfo.AdddtCubeInfoRow(l_rowInfo)
        _rowCubeInfo = l_rowInfo
    End Sub

    ''' <summary>
    ''' Champs standards du cube : les colonnes de sa table dans la base, hors colonnes techniques.
    ''' Une date est un axe temporel, un nombre décimal une mesure, un bit une catégorie oui / non, le
    ''' reste une catégorie ; la première date et la première mesure sont celles du cube par défaut.
    ''' </summary>
    Private Sub f_Schema_Ajouter_Champs_Table()
        Dim l_ds As New DataSet
        Dim l_Position As Integer = 0

        If Not _DataCube.Fill_Colonnes_TableCube(l_ds) Then Exit Sub
        For Each l_Col As DataColumn In l_ds.Tables(0).Columns
            Dim l_Nom As String = l_Col.ColumnName.ToLower
            If l_Nom = "id_env" OrElse l_Nom = "num_bloc_data" OrElse l_Nom = "date_maj_record" Then Continue For
            l_Position += 1
            Dim l_Row As dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.AddNewRow(l_Nom, l_Position)
            l_Row.ShortName = l_Nom
            l_Row.Cube_LongName = l_Nom
            l_Row.List_LongName = l_Nom
            l_Row.List_Field = True
            l_Row.List_GridEnabled = True
            l_Row.List_FilterEnabled = True
            Select Case Type.GetTypeCode(l_Col.DataType)
                Case TypeCode.DateTime
                    l_Row.Cube_Axis = eCubeAxe.eAxeTemporel
                    l_Row.Cube_CatStyle = eCubeCatStyle.eDate
                    If _rowCubeInfo.Def_Time_FieldName.Trim = "" Then _rowCubeInfo.Def_Time_FieldName = l_Nom
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    l_Row.Cube_Axis = eCubeAxe.eMesure
                    l_Row.GroupName = "mes"
                    l_Row.Cube_MeasureStyle = eCubeStyleMesure.mesure_montant
                    l_Row.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(l_Row.Cube_MeasureStyle, l_Row.List_DecimalDigits)
                    l_Row.List_SumVisible = True
                    If _rowCubeInfo.Def_Measure_FieldName.Trim = "" Then _rowCubeInfo.Def_Measure_FieldName = l_Nom
                Case TypeCode.String
                    l_Row.Cube_Axis = eCubeAxe.eLigneVariable
                Case TypeCode.Boolean
                    ' Un bit : catégorie oui / non, dont la requête du cube donne le libellé sous BoolFieldName ;
                    ' la liste en garde la valeur. La colonne est nommée sous l'alias de la table du cube (cub),
                    ' une table jointe pouvant avoir une colonne du même nom.
                    l_Row.Cube_Axis = eCubeAxe.eLigneVariable
                    l_Row.Cube_CatStyle = eCubeCatStyle.Category_Boolean
                    l_Row.Cube_SQLSelect = "cub." & l_Nom
                    l_Row.BoolFieldName = "lib_" & l_Nom
                    l_Row.TextTrue = g_Local.GetText("_#0819", "OUI")
                    l_Row.TextFalse = g_Local.GetText("_#0946", "NON")
                    l_Row.List_Id_Style = eSchemaStyleChampListe.seChampListe_Num_Entier
                Case Else
                    l_Row.Cube_Axis = eCubeAxe.eLigneVariable
                    l_Row.Cube_CatStyle = eCubeCatStyle.Categorie_Nombre
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Champs que le cube ajoute à ceux de sa table (colonnes d'une table que sa requête joint,
    ''' mesures calculées), avant que Completer_Table_Categories ne les complète.
    ''' </summary>
    Protected Overridable Sub f_Schema_Ajouter_Champs_Specifiques()
    End Sub

    ''' <summary>
    ''' Une mesure du cube : la colonne p_FieldName de la table jointe sous l'alias p_JoinAlias, ou
    ''' l'opération p_Operat des mesures p_OperandA et p_OperandB (mesure calculée).
    ''' </summary>
    Protected Sub f_Schema_Ajouter_Mesure(ByVal p_FieldName As String, ByVal p_JoinAlias As String, Optional ByVal p_Operat As String = "", _
                                          Optional ByVal p_OperandA As String = "", Optional ByVal p_OperandB As String = "")
        Dim l_Position As Integer = 0
        If _dsCubeSchema.dtCubeChamp.Rows.Count > 0 Then l_Position = CInt(_dsCubeSchema.dtCubeChamp.Compute("max(position)", ""))
        Dim l_Row As dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.AddNewRow(p_FieldName, l_Position + 1)
        If l_Row Is Nothing Then Exit Sub
        l_Row.ShortName = p_FieldName
        l_Row.Cube_LongName = p_FieldName
        l_Row.List_LongName = p_FieldName
        l_Row.List_Field = True
        l_Row.Cube_Axis = eCubeAxe.eMesure
        l_Row.GroupName = "mes"
        l_Row.Cube_MeasureStyle = eCubeStyleMesure.mesure_montant
        l_Row.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(l_Row.Cube_MeasureStyle, l_Row.List_DecimalDigits)
        l_Row.List_SumVisible = True
        l_Row.JoinAlias = p_JoinAlias
        l_Row.Cube_Operat = p_Operat
        l_Row.Cube_OperandA = p_OperandA
        l_Row.Cube_OperandB = p_OperandB
        If p_Operat.Length = 0 AndAlso _rowCubeInfo.Def_Measure_FieldName.Trim = "" Then _rowCubeInfo.Def_Measure_FieldName = p_FieldName
    End Sub

    ''' <summary>
    ''' Seule la fiche Info est construite : le fournisseur de cubes la lit pour la licence.
    ''' </summary>
    Protected Sub Scanner_Cube()
        f_Creer_Schema()
        _IsReady = True
    End Sub

    ''' <summary>
    ''' Cube complet : accès aux données, configuration du registre, schéma (catégories
    ''' configurées, groupes et mesures), colonnes masquées, puis tableaux enregistrés.
    ''' </summary>
    Protected Sub Initialiser_Cube()
        f_Creer_Schema()
        _DataCube = New claDataCube(_Id_env, _dsCubeSchema, _NomTableCube)
        f_Schema_Ajouter_Champs_Table()
        f_Schema_Ajouter_Champs_Specifiques()
        _AppCache = New claAppCache(_Id_env, _oBag.UserProfile.Id_User, True)
        _Confidentiel_Autorise = _oBag.UserProfile.Privilege.VoirConfidentiel(_TypeCube)

        _Config_Synchroniser = CBool(Registre_ReadKey(_CodeCube & CleRegCube_Synchroniser, "False", False))
        _Config_AnneeMini = CInt(Val(Registre_ReadKey(_CodeCube & CleRegCube_AnneeMini, "", False)))
        _Config_ComplementSelect = Registre_ReadKey(_CodeCube & CleRegCube_ComplementSelect, "", False)
        If Not String.IsNullOrEmpty(CleReg_RestrictionCodesERP) Then
            _Config_RestrictionCodes = Registre_ReadKey(CleReg_RestrictionCodesERP, "", False)
        End If
        _Config_CacherColonnesNonRenseignees = CBool(Registre_ReadKey(CleRegCube_CacherColonnesNonRenseignees & _CodeCube, "True", False))

        MiseAJour_Actualiser_Parametres_Configuration()
        f_Schema_Ajouter_Categories_Configurables()
        f_Schema_Ajouter_Groupes_et_Mesures()
        Completer_Table_Categories()
        f_Schema_Generer_SQL_LibFix()
        f_Desactiver_Colonnes_Confidentielles()
        f_Desactiver_Colonnes_Vides()
        ' La mesure par défaut est la première restée mesure (une colonne de paramètre désactivée n'en est plus une).
        Dim l_Mesure As dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.FindByFieldName(_rowCubeInfo.Def_Measure_FieldName)
        If l_Mesure Is Nothing OrElse l_Mesure.Cube_Axis <> eCubeAxe.eMesure Then
            Dim l_Mesures() As DataRow = _dsCubeSchema.dtCubeChamp.Select("cube_axis=" & eCubeAxe.eMesure, "position")
            If l_Mesures.Length > 0 Then _rowCubeInfo.Def_Measure_FieldName = CStr(l_Mesures(0)("FieldName"))
        End If
        _dsCubeSchema.AcceptChanges()

        If Not _DepuisSynchro Then f_Init_Liste_Cubes()
        _IsReady = True
    End Sub

    ''' <summary>
    ''' Dossier des tableaux enregistrés : Mes Documents\Mes Programmes\ReflexClient\base[_env]\Cubes\nom.
    ''' </summary>
    Private Sub f_Init_Liste_Cubes()
        Dim PK(0) As DataColumn

        _RepertoireSauvegardeCube = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") _
                                  & "\ReflexClient\" & g_DataLayer.NomBaseClient
        If _Id_env > 1 Then _RepertoireSauvegardeCube &= "_" & _Id_env
        _RepertoireSauvegardeCube &= ctSousRepertoireSauvegardeCube
        _ExtensionFichier = ".cube" & _CodeCube

        dt_ListeModeles = New DataTable
        dt_ListeModeles.Columns.Add("nom", GetType(String))
        dt_ListeModeles.Columns.Add("fichier", GetType(String))
        PK(0) = dt_ListeModeles.Columns(0)
        dt_ListeModeles.PrimaryKey = PK

        Refresh_Liste_Cubes()
    End Sub

    ''' <summary>
    ''' p_NomFichier : nom du fichier avec son extension, dans le dossier du cube.
    ''' </summary>
    Public Sub Supprimer_Fichier_Cube(ByVal p_NomFichier As String)
        Dim l_Fichier As String = IO.Path.Combine(RepertoireSauvegardeCube_TypeCube, p_NomFichier)
        If IO.File.Exists(l_Fichier) Then IO.File.Delete(l_Fichier)
        Refresh_Liste_Cubes()
    End Sub

    ''' <summary>
    ''' Supprime tous les tableaux enregistrés de ce cube.
    ''' </summary>
    Public Sub RAZ_Fichiers_Cube()
        If IO.Directory.Exists(RepertoireSauvegardeCube_TypeCube) Then
            For Each l_Fichier As String In IO.Directory.GetFiles(RepertoireSauvegardeCube_TypeCube, "*" & _ExtensionFichier)
                IO.File.Delete(l_Fichier)
            Next
        End If
        Refresh_Liste_Cubes()
    End Sub

    Public Sub Refresh_Liste_Cubes()
        dt_ListeModeles.Clear()
        If Not IO.Directory.Exists(RepertoireSauvegardeCube_TypeCube) Then Exit Sub
        For Each l_Fichier As String In IO.Directory.GetFiles(RepertoireSauvegardeCube_TypeCube, "*" & _ExtensionFichier)
            Dim l_Nom As String = IO.Path.GetFileNameWithoutExtension(l_Fichier)
            If Not dt_ListeModeles.Rows.Contains(l_Nom) Then dt_ListeModeles.Rows.Add(l_Nom, IO.Path.GetFileName(l_Fichier))
        Next
    End Sub
#End Region

#Region "Propriétés"
    Public ReadOnly Property IsReady() As Boolean
        Get
            Return _IsReady
        End Get
    End Property
    Public ReadOnly Property Info() As dsCubeSchema.dtCubeInfoRow
        Get
            Return _rowCubeInfo
        End Get
    End Property
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public ReadOnly Property CodeCube() As String
        Get
            Return _CodeCube
        End Get
    End Property
    Public ReadOnly Property NomCube() As String
        Get
            Return _CodeCube
        End Get
    End Property
    Public ReadOnly Property TypeCube() As eTypeCube
        Get
            Return _TypeCube
        End Get
    End Property
    Public ReadOnly Property TypeCubeParent() As eTypeCube
        Get
            Return _TypeCubeParent
        End Get
    End Property
    Public ReadOnly Property IdTableCube() As eSchemaTable
        Get
            Return _IdTableCube
        End Get
    End Property
    Public ReadOnly Property NomTableCube() As String
        Get
            Return _NomTableCube
        End Get
    End Property
    Public ReadOnly Property NomTableRestriction() As String
        Get
            Return _NomTableRestriction
        End Get
    End Property
    Public ReadOnly Property Config_frmListe_Options() As Boolean
        Get
            Return _Config_frmListe_Options
        End Get
    End Property
    Public ReadOnly Property Config_FiltreCommerciaux() As Boolean
        Get
            Return _Config_FiltreCommerciaux
        End Get
    End Property
    Public ReadOnly Property Config_FiltreAcheteurs() As Boolean
        Get
            Return _Config_FiltreAcheteurs
        End Get
    End Property
    Public ReadOnly Property Config_DepuisTablesCRM() As Boolean
        Get
            Return _Config_DepuisTablesCRM
        End Get
    End Property
    Public ReadOnly Property Config_MesuresERP() As Boolean
        Get
            Return _Config_MesuresERP
        End Get
    End Property
    ''' <summary>
    ''' Dernière requête SQL construite par la couche données (test de syntaxe).
    ''' </summary>
    Public ReadOnly Property LastRequest() As String
        Get
            Return _DataCube.Result_Request
        End Get
    End Property
    Public ReadOnly Property RepertoireSauvegardeCube() As String
        Get
            Return _RepertoireSauvegardeCube
        End Get
    End Property
    Public ReadOnly Property RepertoireSauvegardeCube_TypeCube() As String
        Get
            Return _RepertoireSauvegardeCube & "\" & _CodeCube
        End Get
    End Property
    Public ReadOnly Property ExtensionFichier() As String
        Get
            Return _ExtensionFichier
        End Get
    End Property
    ''' <summary>
    ''' Suffixe des mesures ERP dans le registre ; vide sauf pour les cubes qui partagent les
    ''' mesures d'un autre.
    ''' </summary>
    Public Overridable ReadOnly Property SuffixeMesureERP_DansRegistre() As String
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Vrai pour un cube dont la table a une table jumelle (nom de la table suivi de _2).
    ''' </summary>
    Public Overridable ReadOnly Property ExisteTableJumelle() As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

#Region "Propre à chaque cube"
    Public MustOverride Function Delete_Record_TableCube(ByVal p_datarow As DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
    Public MustOverride Sub MiseAJour_Actualiser_Parametres_Configuration()
    Public MustOverride Sub Completer_Table_Categories()
#End Region

#Region "Rafraîchir le schéma après configuration"
    Public Sub Refresh_Categories_Configurables()
        f_RAZ_Categories_Configurables()
        f_Schema_Ajouter_Categories_Configurables()
        f_Schema_Generer_SQL_LibFix()
    End Sub

    Public Sub Refresh_Groupes()
        Dim l_ds As dsRegistre1 = f_Lire_Registre_Schema("_groupe", False)
        f_Schema_RAZ_Groupes()
        f_Schema_Ajouter_Groupes_Specifiques(l_ds, True)
        f_Schema_Ajouter_Groupes_Specifiques(l_ds, False)
    End Sub

    Public Sub Refresh_Mesures_Simples_Specifiques()
        f_Schema_RAZ_Mesures_Simples_Specifiques()
        f_Schema_Ajouter_Mesures_Simples_Specifiques()
    End Sub

    Public Sub Refresh_Mesures_Agregees_Specifiques()
        Dim l_ds As dsRegistre1 = f_Lire_Registre_Schema("_mesure", True)
        f_Schema_RAZ_Mesures_Agregees_Specifiques()
        f_Schema_Ajouter_Mesures_Agregees_Specifiques(l_ds, True)
        f_Schema_Ajouter_Mesures_Agregees_Specifiques(l_ds, False)
    End Sub

    Public Sub Refresh_Mesures_Calculees_Specifiques()
        Dim l_ds As dsRegistre1 = f_Lire_Registre_Schema("_mesure", True)
        f_Schema_RAZ_Mesures_Calculees_Specifiques()
        f_Schema_Ajouter_Mesures_Calculees_Specifiques(l_ds, True)
        f_Schema_Ajouter_Mesures_Calculees_Specifiques(l_ds, False)
    End Sub

    Public Sub Refresh_Mesures_ERP()
        f_Schema_RAZ_Mesures_ERP()
        If _Config_MesuresERP Then f_Schema_Ajouter_Mesures_ERP(f_Lire_Registre_Schema("_mesure", True))
    End Sub

    ''' <summary>
    ''' Clés du registre de l'environnement (env_n_groupe..., env_n_mesure...), comme
    ''' f_Schema_Ajouter_Groupes_et_Mesures les lit.
    ''' </summary>
    Private Function f_Lire_Registre_Schema(ByVal p_Racine As String, ByVal p_AvecTexte As Boolean) As dsRegistre1
        Dim l_ds As New dsRegistre1
        Dim l_Cle As String = "env_" & _Id_env.ToString.Trim & p_Racine
        g_DataLayer.FillRegistryLike(l_ds, l_Cle)
        If p_AvecTexte Then g_DataLayer.FillRegistryTextLike(l_ds, l_Cle)
        Return l_ds
    End Function
#End Region

#Region "Messages"
    Private Sub f_RAZ_indicateurs()
        _ErrorMsg = ""
    End Sub

    Public ReadOnly Property EtatProgression() As String
        Get
            Return _EtatProgression
        End Get
    End Property
    Public ReadOnly Property PourcentageProgression() As Integer
        Get
            Return _PourcentageProgression
        End Get
    End Property

    Private Sub ActualiseFenetreProgression(ByVal p_pourcent As Integer, ByVal p_etat As String)
        _PourcentageProgression = Math.Min(p_pourcent, 100)
        _EtatProgression = p_etat
        RaiseEvent RafraichirFenetreProgression()
    End Sub

    ''' <summary>
    ''' En mode batch le message va au journal, sinon il est affiché.
    ''' </summary>
    Protected Function f_AffMsg(ByVal p_Message As String, ByVal p_Style As MsgBoxStyle, Optional ByVal p_Titre As String = "") As MsgBoxResult
        _ErrorMsg = p_Message
        If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Journal.AjouterInfo(p_Message)
            Return MsgBoxResult.Ok
        End If
        Return MsgBox(p_Message, p_Style, p_Titre)
    End Function

    ''' <summary>
    ''' Garde le jeu refusé par la base dans le dossier temporaire (nom de la table .xml).
    ''' </summary>
    Private Sub f_Dump_Dataset(ByVal p_ds As DataSet, ByVal p_nom_table As String)
        Try
            p_ds.WriteXml(IO.Path.Combine(IO.Path.GetTempPath(), p_nom_table & ".xml"), XmlWriteMode.WriteSchema)
        Catch
        End Try
    End Sub
#End Region

End Class
