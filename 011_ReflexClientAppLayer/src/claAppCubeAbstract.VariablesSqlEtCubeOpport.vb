' Adds to claAppCubeAbstract a debug routine that runs a fixed series of date-token SELECT
' statements against one reference date. It also defines ClaAppCubeOpport, the cube over
' crmd_opport_info. Each ClaAppCubeOpport constructor first sets the cube's identity fields
' through f_Configurer_Cube. The one-argument form then scans the cube, while the three-argument
' form loads it and creates the company helper used for privilege filters. Schema hooks add the
' amount and indicator measures and label lookups, and Completer_Table_Categories renames or
' disables the indicator columns from registry preferences. Fill_Cube and ListeParam_Fill_Liste
' rebuild Filtre_Specifique on every call before handing over to the base class.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel

Partial Public MustInherit Class claAppCubeAbstract

#Region "Parametres de construction des commandes SQL"

    ''' <summary>
    ''' Builds one text report by sending each token statement, together with the same reference
    ''' date, to Debug_SQL_Test_SQL and concatenating the returned strings in call order; the
    ''' report's layout is therefore fixed by the order of the calls below.
    ''' </summary>
    Public Function Debug_SQL_Test_Variables() As String
        '  retour : le résultat des commandes SQL testées
        Dim l_dt_ref_sql As Date
        Dim l_resultat As String = ""
        ' A line of 30 dashes plus a line break is appended after each group, so every token
        ' family appears as its own block in the report.
        Dim l_Declim As String = StrDup(30, "-") + vbCrLf

        ' initialiser la date de référence pour les $NOW et $DS utilisée pour la construction SQL
        l_dt_ref_sql = Date.MinValue

        ' The prompt is pre-filled with the current time as dd/MM/yy HH:mm; Cancel or an emptied
        ' box gives a zero-length answer, and the reference date then stays at Date.MinValue.
        Dim msg As String = InputBox("Date de référence ?", "Debug - Construction SQL", Now.ToString("dd/MM/yy HH:mm"))
        If msg.Length > 0 Then
            ' IsDate and CDate both parse with the current culture, so any text CDate accepts is
            ' accepted; a non-date answer stops the run and returns only the error text, with no
            ' statement tested.
            If Not IsDate(msg) Then
                Return "date non valide"
            End If
            l_dt_ref_sql = CDate(msg)
        End If
        ' Each family is tested bare and with the suffixes 1Y, 2Y and 3Y, always in that order.
        l_resultat += Debug_SQL_Test_SQL("SELECT $NOW() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $NOW1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $NOW2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $NOW3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DS() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DS2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DS3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DE() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DE1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DE2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DE3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DME() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DME1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DME2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DME3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DQS() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQS2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQS3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DQE() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQE1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQE2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DQE3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DYS() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYS2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYS3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DYE() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYE1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYE2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DYE3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DES() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DES1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DES2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DES3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DEE() ", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DEE1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DEE2Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DEE3Y()", l_dt_ref_sql)
        l_resultat += l_Declim

        ' These groups pass arguments inside the parentheses (-3, -1, -1Y, -2, +2), so the
        ' argument parsing is exercised in addition to the bare forms above.
        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS(-3)", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DME(-1)", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DMS1Y(-3)", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DME1Y(-1)", l_dt_ref_sql)
        l_resultat += l_Declim

        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS(-1Y)", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS1Y()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS1Y(-1Y)", l_dt_ref_sql)
        l_resultat += l_Declim

        ' This last group is not followed by a separator, so the report ends directly after the
        ' $DWE(+2) result.
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE()", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWS(-2)", l_dt_ref_sql)
        l_resultat += Debug_SQL_Test_SQL("SELECT $DWE(+2)", l_dt_ref_sql)

        Return l_resultat
    End Function

#End Region

    Public Delegate Sub RafraichirFenetreProgressionEventHandler()

    ''' <summary>
    ''' Pairs an on/off flag with a display label; MiseAJour_Actualiser_Parametres_Configuration
    ''' resets the Actif and Libelle members of the Parametre_* options to False and an empty
    ''' string.
    ''' </summary>
    Public Structure sParametrePrileza
        Public Actif As Boolean
        Public Libelle As String
    End Structure

End Class

''' <summary>
''' Opportunity cube: fixes its base table and key in f_Configurer_Cube, adds its own measures and
''' labels to the schema, and restricts every cube or list query by cancellation, privilege and
''' opportunity state.
''' </summary>
Public Class ClaAppCubeOpport
    Inherits claAppCubeAbstract

    ''' <summary>
    ''' Only the three-argument constructor assigns this; Fill_Cube and ListeParam_Fill_Liste read
    ''' it to obtain the privilege clause on alias t1.
    ''' </summary>
    Private _AppSociete As claAppSociete

#Region "Newandinit"
    ''' <summary>
    ''' Scan-only form: the base is built with both origin flags False and the cube is passed to
    ''' Scanner_Cube, not Initialiser_Cube, so no company helper is created.
    ''' </summary>
    Public Sub New(ByVal p_oBag As ReflexClient.StorageArea.claBag)
        MyBase.New(p_oBag, False, False) ' pas depuis synchro

        '---------------------------------------
        'première initialisation du cube
        '---------------------------------------

        ' configurer cube avant construction dataset / affectation tables...
        f_Configurer_Cube()

        'scanner (intégrer à la classe appli)
        Scanner_Cube()
    End Sub
    ''' <summary>
    ''' Full form: the same configuration precedes Initialiser_Cube, and the company helper is built
    ''' last from the bag the base constructor stored in _oBag.
    ''' </summary>
    Public Sub New(ByVal p_oBag As ReflexClient.StorageArea.claBag, ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean)
        MyBase.New(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)

        '---------------------------------------
        'configurations hors chargement depuis le SQL server
        '---------------------------------------

        'configurer cube avant construction dataset / affectation tables...
        f_Configurer_Cube()

        ' charger cube
        Initialiser_Cube()

        _AppSociete = New claAppSociete(_oBag)

    End Sub

    Private Sub f_Configurer_Cube()

        ' paramètres de base généraux
        _TypeCube = eTypeCube.CRMOpport
        ' The cube abbreviation and the table abbreviation are both "opp".
        _Abreviation = "opp"
        _IdTableCube = eSchemaTable.crmd_opport_info
        _NomTableCube = "crmd_opport_info"
        _AbreviationTableCube = "opp"
        ' Composite key with semicolon-separated parts: an opportunity is identified by its
        ' environment and its own id.
        _PrimaryKeyTableCube = "id_env;id_opport"
        ' An empty name means this cube sets no restriction table.
        _NomTableRestriction = ""

        '------------------------------------------------------------------
        'gestion des paramètres du cube
        '------------------------------------------------------------------

        _Config_frmListe_Options = True

        ' Neither the sales-rep nor the buyer filter applies to this cube, which matches
        ' MiseAJour_Actualiser_Parametres_Configuration clearing Filtre_Commerciaux_ou_Acheteurs.
        _Config_FiltreCommerciaux = False
        _Config_FiltreAcheteurs = False

        ' Measures come from the CRM tables, not from ERP measures.
        _Config_MesuresERP = False
        _Config_DepuisTablesCRM = True

        'autres propriétés du cube
        'Type et restriction de tiers
        CleReg_RestrictionCodesERP = ""
    End Sub

#End Region

    ''' <summary>
    ''' Deletes through the data layer with a where clause built only on id_opport; for example, a
    ''' row whose id_opport is 42 gives "id_opport = 42". The second argument is passed through
    ''' unchanged. On failure _NbEnrResult is set to -1 and False is returned; on success it takes
    ''' the data layer's count.
    ''' </summary>
    Public Overrides Function Delete_Record_TableCube(ByVal p_datarow As System.Data.DataRow, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean
        'le critère de la clause where est différent pour le Cube
        Dim l_where As String
        l_where = "id_opport = " & p_datarow.Item("id_opport")

        'appeler méthode effacement avec critere ajouté...
        If Not (_DataCube.Delete_Record_TableCube(l_where, p_Delete_Aussi_Table_Jumelle)) Then
            _NbEnrResult = -1
            Return False
        End If
        _NbEnrResult = _DataCube.NbEnrResult
        Return True
    End Function

#Region "Mise à jour et actualisation des paramètres de config"
    ''' <summary>
    ''' Switches off every option that this cube does not use. The order header, the buyer order
    ''' header, the four statistic codes (0 to 3), and the three quote and three customer parameters
    ''' (0 to 2) are all set inactive with empty labels. Only the currency is then read back from
    ''' the registry, with a default of "€".
    ''' </summary>
    Public Overrides Sub MiseAJour_Actualiser_Parametres_Configuration()

        '------------------------------------------------------------------
        ' Les commerciaux
        '------------------------------------------------------------------
        Filtre_Commerciaux_ou_Acheteurs = ""

        '------Actualiser les options, chargées initialement depuis la base de registre
        Parametre_Entete_Commande.Actif = False
        Parametre_Entete_Commande.Libelle = ""
        Parametre_Entete_Commande_Ach.Actif = False
        Parametre_Entete_Commande_Ach.Libelle = ""
        For i_options As Integer = 0 To 3
            Parametre_Code_Stat(i_options).Actif = False
            Parametre_Code_Stat(i_options).Libelle = ""
        Next
        For i_options As Integer = 0 To 2
            Parametre_Devis_znum(i_options).Actif = False
            Parametre_Devis_znum(i_options).Libelle = ""
            Parametre_Client_zpar(i_options).Actif = False
            Parametre_Client_zpar(i_options).Libelle = ""
        Next

        '---------------------------------------------------------------------------------
        'Les paramètres pour le cube de l'activité CRM
        '---------------------------------------------------------------------------------

        ' Devise
        Parametre_Devise = Registre_ReadKey("Devise", "€", False)

    End Sub
#End Region

    ''' <summary>
    ''' Les montants d'une opportunité sont ceux de son étape courante, que la requête du cube joint
    ''' sous l'alias t8 (crmd_opport_etape) ; montant_indicateur, que Completer_Table_Categories
    ''' renomme, est le montant rapporté à l'indicateur, comme frmDialogOpportEtape le calcule.
    ''' </summary>
    Protected Overrides Sub f_Schema_Ajouter_Champs_Specifiques()
        ' Each of the four columns is declared as a measure taken from alias t8.
        For Each l_Colonne As String In {"montant", "montant_pondere", "indicateur", "indicateur_pondere"}
            f_Schema_Ajouter_Mesure(l_Colonne, "t8")
        Next
        f_Schema_Ajouter_Mesure("montant_indicateur", "", "/", "montant", "indicateur")
        ' The state and the priority show the labels of their fixed-label tables.
        For Each l_LibFix As KeyValuePair(Of String, eSchemaTableLibFix) In {New KeyValuePair(Of String, eSchemaTableLibFix)("etat_opport", eSchemaTableLibFix.Etat_Opport),
                                                                             New KeyValuePair(Of String, eSchemaTableLibFix)("priorite", eSchemaTableLibFix.Priorite_Fiche_Action)}
            Dim l_Row As dsCubeSchema.dtCubeChampRow = _dsCubeSchema.dtCubeChamp.FindByFieldName("id_" & l_LibFix.Key)
            If l_Row Is Nothing Then Continue For
            l_Row.Cube_CatStyle = eCubeCatStyle.Categorie_Table_Libelle
            l_Row.DisplayTableId = l_LibFix.Value
            l_Row.Cube_DisplayFieldName = "lib_" & l_LibFix.Key
        Next
    End Sub

    ''' <summary>
    ''' Drives the indicator columns from three registry preferences. With no indicator label, all
    ''' three indicator columns are disabled. With a label, indicateur takes it, and
    ''' indicateur_pondere takes it through the "%1 pondéré" text, both with the configured unit.
    ''' montant_indicateur is labelled from the computed-label preference with style -1, which
    ''' leaves its style untouched, or is disabled when that preference is empty.
    ''' </summary>
    Public Overrides Sub Completer_Table_Categories()

        Dim indic As String = g_DataLayer.ReadRegistry("autosync_pref_opport_indic_lib", "")
        ' The unit is stored as text; Val returns 0 for non-numeric text and CShort turns the
        ' result into a Short, and the tonnes style value is used when the key is missing.
        Dim indic_unite As Short = CShort(Val(g_DataLayer.ReadRegistry("autosync_pref_opport_indic_unite", CStr(eCubeStyleMesure.mesure_poids_tonnes))))
        Dim indic_calcule As String = g_DataLayer.ReadRegistry("autosync_pref_opport_indic_calcule_lib", "")

        ' compléter / personnaliser le dictionnaire /
        If indic.Length > 0 Then
            f_Completer_Colonne_Indicateur("indicateur", indic, indic_unite)
            f_Completer_Colonne_Indicateur("indicateur_pondere", g_Local.GetText("_#0368", "%1 pondéré", indic), indic_unite)
            If indic_calcule.Length > 0 Then
                f_Completer_Colonne_Indicateur("montant_indicateur", indic_calcule, -1)
            Else
                f_Desactiver_Colonne("montant_indicateur")
            End If
        Else
            f_Desactiver_Colonne("indicateur")
            f_Desactiver_Colonne("indicateur_pondere")
            f_Desactiver_Colonne("montant_indicateur")
        End If

    End Sub
    ''' <summary>
    ''' Renames one schema column in its short, cube and list names and optionally restyles it. A
    ''' column that is not found in the schema is left as it is. Any style of -1 or less keeps the
    ''' current measure and list styles.
    ''' </summary>
    Private Sub f_Completer_Colonne_Indicateur(ByVal p_NomColonne As String, ByVal p_Libelle As String, ByVal p_style As Short)
        Dim l_Dt_Colonne As dsCubeSchema.dtCubeChampRow

        l_Dt_Colonne = _dsCubeSchema.dtCubeChamp.FindByFieldName(p_NomColonne)

        If l_Dt_Colonne Is Nothing Then Exit Sub

        l_Dt_Colonne.ShortName = p_Libelle
        l_Dt_Colonne.Cube_LongName = p_Libelle
        l_Dt_Colonne.List_LongName = p_Libelle

        'le style
        If p_style > -1 Then
            l_Dt_Colonne.Cube_MeasureStyle = p_style
            'lier le style à la liste
            l_Dt_Colonne.List_Id_Style = ListParam_Convert_CubeStyle_to_ListStyle(l_Dt_Colonne.Cube_MeasureStyle, l_Dt_Colonne.List_DecimalDigits)
        End If

        ' pour styles devise avec converstion, casuiser le SQL select
        If p_style = eCubeStyleMesure.Devise_Opp_to_ERP Then
            ' With join alias t8 and column indicateur, the select becomes "CAST(t8.indicateur AS
            ' decimal)/1000", and the list then shows 3 decimals.
            l_Dt_Colonne.Cube_SQLSelect = "CAST(" & l_Dt_Colonne.JoinAlias & "." & p_NomColonne & " AS decimal)/1000"
            l_Dt_Colonne.List_DecimalDigits = 3
        End If
    End Sub

    ''' <summary>
    ''' Overridable : en l'occurence dans le cube opportunités, gestion du filtré des actives par l'écran de filtrage / ruban de configuration
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Fill_Cube(ByVal ds As System.Data.DataSet, ByVal p_demande_requete As StorageArea.eDemandeRequeteSQL)

        ' Cleared first so clauses from an earlier call never accumulate; each clause begins with
        ' " AND " so that it can follow the base query's own conditions.
        Me.Filtre_Specifique = ""

        If Not FiltreInclureAnnules Then
            Filtre_Specifique &= " AND cub.annule = 0 "
        End If

        SqlTools.addAnd(Filtre_Specifique, _AppSociete.Get_Filter_Privilege_String("t1"))

        ' The test is on the string's character count. "3" gives "cub.id_etat_opport = 3", while
        ' "1,3" gives "IN (1,3)". A two-digit single state such as "12" takes the IN branch as "IN
        ' (12)", which selects the same rows.
        If Me.FiltreCategorie_EtatOpport.Length = 1 Then
            Filtre_Specifique &= " AND cub.id_etat_opport = " & Me.FiltreCategorie_EtatOpport
        ElseIf Me.FiltreCategorie_EtatOpport.Length > 0 Then
            Filtre_Specifique &= " AND cub.id_etat_opport IN (" & Me.FiltreCategorie_EtatOpport & ")"
        End If

        ' lancer la requete avec le filtre de gestion
        MyBase.Fill_Cube(ds, p_demande_requete)

    End Sub

    ''' <summary>
    ''' Applies the same three filters as Fill_Cube, rebuilt from empty on each call, before the
    ''' parent fills the list.
    ''' </summary>
    Public Overrides Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As StorageArea.eDemandeRequeteSQL)
        Me.Filtre_Specifique = ""
        ' id_opport is marked as required before the parent builds the list query, the same column
        ' Delete_Record_TableCube reads from a row.
        dt_Champs.RequireField("id_opport")

        If Not FiltreInclureAnnules Then
            Filtre_Specifique &= " AND cub.annule = 0 "
        End If

        SqlTools.addAnd(Filtre_Specifique, _AppSociete.Get_Filter_Privilege_String("t1"))

        If Me.FiltreCategorie_EtatOpport.Length = 1 Then
            Filtre_Specifique &= " AND cub.id_etat_opport = " & Me.FiltreCategorie_EtatOpport
        ElseIf Me.FiltreCategorie_EtatOpport.Length > 0 Then
            Filtre_Specifique &= " AND cub.id_etat_opport IN (" & Me.FiltreCategorie_EtatOpport & ")"
        End If

        ' appeler la classe parente avec son remplissage par défaut
        MyBase.ListeParam_Fill_Liste(ds_Liste, dt_Champs, p_Demande_Requete)
    End Sub

End Class
