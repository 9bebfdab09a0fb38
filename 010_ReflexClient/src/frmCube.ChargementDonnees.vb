' Turns the cube form's layout and filter controls into query settings on the cube application
' object, then has that object fill a fresh dataset or only produce its SQL. The work runs in a
' fixed order inside one function. It prepares measures, collects the dimension categories placed
' in the layout panels and builds the measure list. It then sets the date-axis loading flags,
' applies the advanced SQL and text-box filters, the order and cost-price checkboxes, the year,
' quarter, month, week and day ranges, the absolute and relative date period and the year-to-date
' cap. Each active filter also appends a readable line to the form's filter text through
' Cube_Add_FilterText. Only after all of this does Fill_Cube run.
#Region "Imports"

Imports System.Data.OleDb

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports Socle.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports Socle.Design
Imports Socle.Environnement

#End Region

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form
#Region "Cube_Charger_Dataset_Donnees"
    ''' <summary>
    ''' Returns True on success. Returns False when a text-box filter fails to build or when
    ''' Fill_Cube throws. In records mode the error goes into _Msg_Controle; in any other mode it
    ''' goes into _Msg_Test_Syntaxe, which on success instead receives the generated request from
    ''' LastRequest. Every _App_Cube setting below is rewritten on each call, so no filter from a
    ''' previous run survives unless the controls still hold it.
    ''' </summary>
    Public Function Cube_Charger_Dataset_Donnees(ByVal p_demande_requete As eDemandeRequeteSQL) As Boolean

        ' Day-range bounds kept as text. A box value of "0" is turned into an empty string, which
        ' means an open bound.
        Dim str_condition_jour1 As String = ""
        Dim str_condition_jour2 As String = ""

        ' Passed to Cube_Get_Annees_Catégories_Y and then used to clamp the year filter. They stay
        ' 0 unless that call sets them.
        Dim int_annee_debut As Integer = 0, int_annee_fin As Integer = 0
        Dim dte_periode As Date
        Dim str_parametre As String = ""

        ' Cleared first, so the filter description built by the Cube_Add_FilterText calls below
        ' reflects only this run.
        Me._FilterText = ""

        '---Lire les valeurs de ds_CubeConfig pour les mesures -> générer ListeMesures
        Me.Mesure_Preparer_Datasets_Avant_Build()

        ' Everything up to Fill_Cube writes settings onto this shared cube object; leading-dot
        ' members below refer to it.
        With Me._App_Cube

            '---Liste des dimensions sélectionnées dans le layout 
            .ListeCat = New ArrayList()
            ' Recreated empty on each call and not filled in this method.
            .ListeCatFilter = New ArrayList()
            ' Order is fixed as columns C0 to C2, then rows R0 to R2, and panels with an empty Tag
            ' are skipped. For example, if only C0 and R1 carry tags, ListeCat holds just those
            ' two values in that order.
            If Not String.IsNullOrEmpty(Me.pan_C0.Tag) Then .ListeCat.Add(Me.pan_C0.Tag)
            If Not String.IsNullOrEmpty(Me.pan_C1.Tag) Then .ListeCat.Add(Me.pan_C1.Tag)
            If Not String.IsNullOrEmpty(Me.pan_C2.Tag) Then .ListeCat.Add(Me.pan_C2.Tag)
            If Not String.IsNullOrEmpty(Me.pan_R0.Tag) Then .ListeCat.Add(Me.pan_R0.Tag)
            If Not String.IsNullOrEmpty(Me.pan_R1.Tag) Then .ListeCat.Add(Me.pan_R1.Tag)
            If Not String.IsNullOrEmpty(Me.pan_R2.Tag) Then .ListeCat.Add(Me.pan_R2.Tag)

            '---Mesures standards
            .ListeMesures = New Hashtable

            ' True only when the measures category is one of the dimensions placed in the layout.
            ' It decides whether user measures are loaded or just the default one.
            Me._flag_LevelMeasure = Me.Cube_Existe_Categorie(Me._ctCategorie_Mesures)

            Dim I As Integer
            ' The full measure list is built only in records mode with a measure level. A
            ' syntax-only request, or a layout without the measure level, gets the single default
            ' measure under the key "mes00".
            If Me._flag_LevelMeasure AndAlso p_demande_requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then

                '---Ajout de la somme(qte) de la ligne (si elle n'existe pas)
                For Each kvp As KeyValuePair(Of String, String) In Me._ListeOperandes
                    ' The key is the operand's value and the stored value is its key.
                    ' Hashtable.Add throws on a duplicate key, so operand values must be distinct
                    ' from each other and from the CubeName values added next.
                    .ListeMesures.Add(kvp.Value, kvp.Key)
                Next

                '---Ajout des mesures mémorisées précédemment
                With Me._dv_MesureSelect
                    ' Walks the remembered measure selection in view order. Only rows with an
                    ' empty Operat are added here, keyed by CubeName with FieldName as value; rows
                    ' carrying an operator are not added by this loop.
                    For I = 0 To .Count - 1 Step 1
                        Dim drv As DataRowView = .Item(I)
                        With CType(drv.Row, dsCubeConfig.dtCubeMesureRow)
                            If .Operat = "" Then Me._App_Cube.ListeMesures.Add(.CubeName, .FieldName)
                        End With
                    Next
                End With

            Else
                '---S'il manque le niveau mesure, ajout de la mesure par défaut: Mesure1
                .ListeMesures.Add("mes00", Me._Win_Cube._Config_DefaultMeasure)

            End If

            ' The default measure name is set in every mode, whether or not the measure level
            ' exists.
            .NomMesureDefaut = Me._Win_Cube._Config_DefaultMeasure
            ' The date axis is loaded only when some date category is in the layout; the two flags
            ' below depend on it.
            .ChargerAxeTemporel = (Me.Cube_Existe_Categorie_Date())
            .NomChampAxeTemporel = Me._Win_Cube._Config_AxeTemporelName

            ' Year-only loading requires the date axis, no fiscal-year month offset, and none of
            ' the finer date categories. For example, a layout holding only Date-Y with
            ' Exercice_Mois 0 gives True; adding Date-MMM or setting Exercice_Mois to 3 gives
            ' False.
            .ChargerUniquementAnneeAxeTemporel = (.ChargerAxeTemporel AndAlso Me._Win_Cube._Config_Exercice_Mois = 0 AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-QQ") AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-QQY") AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-MMM") AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-MMMY") AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-W") AndAlso _
                                                Not Me.Cube_Existe_Categorie("Date-D"))
            ' Month granularity is enough unless week or day categories are present. Quarter and
            ' month categories therefore still allow month-level loading.
            .ChargerUniquementMoisAxeTemporel = (.ChargerAxeTemporel AndAlso _
                                                    Not Me.Cube_Existe_Categorie("Date-W") AndAlso _
                                                    Not Me.Cube_Existe_Categorie("Date-D"))
            .Exercice_Mois = Me._Win_Cube._Config_Exercice_Mois

            'FS 839 bug d'affichage de résultats de requetage après ajout de mesures calculées dans un cube
            'appel de la méthode Cube_RAZ_Flag_IsFiltered qui remet à False les valeurs de Flag_IsFilted des mesures utilisateur
            'pour provoquer le Rebuild des mesures (UPDATE ap_cubemesure SET flag_IsFiltered = 0)
            Me.Cube_RAZ_Flag_IsFiltered()

            '---Initialiser le filtre SQL (RS 1106)
            Me._App_Cube.Filtre_Avance = StringTools.Retirer_Lignes_Commentaire(Me._Win_Cube._Config_Filtre_ComplementSQL, "#")

            ' Tests the raw configured text, not the comment-stripped one. Any non-empty
            ' configuration, even one made only of "#" comment lines, adds the advanced-selection
            ' label.
            If Me._Win_Cube._Config_Filtre_ComplementSQL.Length > 0 Then _
                Me.Cube_Add_FilterText("..." & g_Local.GetText("_#0820", "Sélection avancée") & "...")

            ' Runs from 0 through _ctMaxFiltre inclusive, so _tab_txt_Filtre needs _ctMaxFiltre+1
            ' entries. Only boxes with both a Tag and some text are built. The first box whose SQL
            ' fails to build aborts the whole method before any data is read.
            For I = 0 To _ctMaxFiltre Step 1
                If Not String.IsNullOrEmpty(Me._tab_txt_Filtre(I).Tag) Then
                    '-- Conditions VSTextBox
                    If Not String.IsNullOrEmpty(Me._tab_txt_Filtre(I).BoxText) Then
                        If Not Me.Selection_Construire_SQL_TextBox(Me._tab_txt_Filtre(I)) Then Return False
                    End If
                End If
            Next

            '---Valeurs des cases à cocher 
            'Valeurs des cases à cocher - Ajouté le 09/02/07
            .FiltreCategorie_Cde_Commerciale = Me.chk_Cde_commerciale.Checked
            ' The checkbox states are copied to the cube object in every cube type. The
            ' descriptive text below is only produced for the types that use them.
            .FiltreCategorie_Cde_Production = Me.chk_Cde_production.Checked
            .FiltreCategorie_Cde_Autre = Me.chk_Cde_Autre.Checked
            .FiltreCategorie_Prv_Dossier_Histo = Me.chk_Cde_dossier_histo.Checked
            .FiltreCategorie_Prv_Dossier_Clos = Me.chk_Cde_dossier_clos.Checked
            .FiltreUniquementAcceptes = Me.chk_Devis_accepte.Checked
            .FiltreUniquementRenouvellement = Me.chk_Devis_renouvellement.Checked

            '---Pour éviter d'afficher dans les filtres les cases cochées par défaut
            If Me._Contexte_TypeCube = eTypeCube.Commande OrElse _
            Me._Contexte_TypeCube = eTypeCube.Prixrevient Then

                'Modif 02/02/2009 "Commandes validées" ---> "Commandes commerciales"
                If .FiltreCategorie_Cde_Commerciale Then
                    ' Describes the order kinds only when the selection is partial. With all three
                    ' kinds checked, or none, no text is added; otherwise the checked kinds are
                    ' named and joined with the localized "and". For example, commercial plus
                    ' other gives "commercial orders and other orders".
                    If .FiltreCategorie_Cde_Production Then
                        If .FiltreCategorie_Cde_Autre Then
                            '---toutes cochées : ne rien afficher
                        Else
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0826", "Commandes commerciales") & " " & _
                                g_Local.GetText("_#0637", "et") & " " & _
                                g_Local.GetText("_#0797", "Commandes de production"))
                        End If
                    Else
                        If .FiltreCategorie_Cde_Autre Then
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0826", "Commandes commerciales") & " " & _
                                g_Local.GetText("_#0637", "et") & " " & _
                                g_Local.GetText("_#0832", "Autres commandes"))
                        Else
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0826", "Commandes commerciales"))
                        End If
                    End If
                Else
                    If .FiltreCategorie_Cde_Production Then
                        If .FiltreCategorie_Cde_Autre Then
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0797", "Commandes de production") & " " & _
                                g_Local.GetText("_#0637", "et") & " " & _
                                g_Local.GetText("_#0832", "Autres commandes"))
                        Else
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0797", "Commandes de production"))
                        End If
                    Else
                        If .FiltreCategorie_Cde_Autre Then
                            Me.Cube_Add_FilterText( _
                                g_Local.GetText("_#0832", "Autres commandes"))
                        Else
                            '---ne rien afficher
                        End If
                    End If
                End If

            End If

            ' The dossier-state description applies only to cost-price cubes. Unlike the order
            ' kinds, checking both adds text naming both, and checking neither adds nothing.
            If Me._Contexte_TypeCube = eTypeCube.Prixrevient Then

                If .FiltreCategorie_Prv_Dossier_Histo Then
                    If .FiltreCategorie_Prv_Dossier_Clos Then
                        Me.Cube_Add_FilterText( _
                            g_Local.GetText("_#1033", "Dossiers historisés") & " " & _
                            g_Local.GetText("_#0637", "et") & " " & _
                            g_Local.GetText("_#1034", "Clos"))
                    Else
                        Me.Cube_Add_FilterText( _
                            g_Local.GetText("_#1033", "Dossiers historisés"))
                    End If
                Else
                    If .FiltreCategorie_Prv_Dossier_Clos Then
                        Me.Cube_Add_FilterText( _
                            g_Local.GetText("_#1035", "Dossiers clos"))
                    Else
                        '---ne rien afficher
                    End If
                End If

            End If

            ' Reset before the opportunity loader runs, so the opportunity state is empty for
            ' every cube type unless Cube_Charger_Dataset_Opportunites sets it.
            .FiltreCategorie_EtatOpport = ""
            If Me._Contexte_TypeCube = eTypeCube.CRMOpport Then
                Me.Cube_Charger_Dataset_Opportunites()
                '---Le champ Opportunité ne doit pas être utilisé ici, 
                '   il a déjà été utilisé dans Cube_Charger_Dataset_Opportunités et injecté dans les filtres 
            End If


            'Filtres sur les dimensions - Tags permettant l'unicité du nom de la colonne dans la table tempo filtrée
            'Filtre avancé supprimé pour éviter le MAJ

            '---Filtre par champs-libres generes en dur
            '---(condensé des lignes suivante, dont Filtre sur Année, Trimestre, Mois et Semaine (modif 19/09/2008)


            '---Filtre sur Année   
            If Val(Me.txt_FiltreAnneeDeb.BoxText) > 0 Or Val(Me.txt_FiltreAnneeFin.BoxText) > 0 Then
                ' Entered when either bound parses to a positive number. A box holding exactly "0"
                ' is stored as empty, meaning that side of the range is open.
                Me._App_Cube.FiltreCategorie_AnneeDeb = Me.txt_FiltreAnneeDeb.BoxText
                If Me._App_Cube.FiltreCategorie_AnneeDeb = "0" Then Me._App_Cube.FiltreCategorie_AnneeDeb = ""

                'Conditions fluidifiées pour traitement de l'exercice
                Me._App_Cube.FiltreCategorie_AnneeFin = Me.txt_FiltreAnneeFin.BoxText
                If Me._App_Cube.FiltreCategorie_AnneeFin = "0" Then Me._App_Cube.FiltreCategorie_AnneeFin = ""

                ' Receives the category, the raw start text, and whether start and end boxes are
                ' identical, meaning the range is a single value. The raw box texts are passed,
                ' not the normalized properties.
                Me.Cube_Basculer_Flag_IsFiltered("Date-Y", Me.txt_FiltreAnneeDeb.BoxText, _
                    Me.txt_FiltreAnneeDeb.BoxText = Me.txt_FiltreAnneeFin.BoxText)

                ' Display rule shared by the date ranges: equal bounds show one value, an empty
                ' end shows ">= start", an empty start shows "<= end", otherwise both labelled
                ' bounds are shown. For example, start 2020 with an empty end displays ">= 2020"
                ' under the year label.
                If Me._App_Cube.FiltreCategorie_AnneeDeb = Me._App_Cube.FiltreCategorie_AnneeFin Then
                    Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-Y"), "", Me._App_Cube.FiltreCategorie_AnneeDeb)
                Else
                    If Me._App_Cube.FiltreCategorie_AnneeFin.Length = 0 Then
                        Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-Y"), "", _
                            ">= " & Me._App_Cube.FiltreCategorie_AnneeDeb)
                    Else
                        If Me._App_Cube.FiltreCategorie_AnneeDeb.Length = 0 Then
                            Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-Y"), "", _
                                "<= " & Me._App_Cube.FiltreCategorie_AnneeFin)
                        Else
                            Me.Cube_Add_FilterText( _
                                Me.txt_FiltreAnneeDeb.LabelText, Me._App_Cube.FiltreCategorie_AnneeDeb, _
                                Me.txt_FiltreAnneeFin.LabelText, Me._App_Cube.FiltreCategorie_AnneeFin)
                        End If
                    End If
                End If

            Else
                ' No year filter at all leaves both bounds empty, so the clamping step below fills
                ' them from the categories.
                Me._App_Cube.FiltreCategorie_AnneeDeb = ""
                Me._App_Cube.FiltreCategorie_AnneeFin = ""
            End If

            '---Contrôler les années en dehors des filtres
            If Me.Cube_Get_Annees_Catégories_Y(int_annee_debut, int_annee_fin) Then
                ' Runs after the year text was added, so the description keeps the user's values
                ' while the query uses clamped ones. For example, if the categories span 2018 to
                ' 2022, a start of 2015 becomes 2018 and an empty end becomes 2022. When the call
                ' returns False, the bounds stay as entered.
                If Me._App_Cube.FiltreCategorie_AnneeDeb = "" Then
                    Me._App_Cube.FiltreCategorie_AnneeDeb = int_annee_debut
                ElseIf Val(Me._App_Cube.FiltreCategorie_AnneeDeb) < int_annee_debut Then
                    Me._App_Cube.FiltreCategorie_AnneeDeb = int_annee_debut
                End If
                If Me._App_Cube.FiltreCategorie_AnneeFin = "" Then
                    Me._App_Cube.FiltreCategorie_AnneeFin = int_annee_fin
                ElseIf Val(Me._App_Cube.FiltreCategorie_AnneeFin) > int_annee_fin Then
                    Me._App_Cube.FiltreCategorie_AnneeFin = int_annee_fin
                End If
            End If

            '---Filtre sur Trimestre
            '     Utiliser le champ libre 3 défini en dur
            If Val(Me.txt_FiltreTrimestreDeb.BoxText) > 0 Or Val(Me.txt_FiltreTrimestreFin.BoxText) > 0 Then
                ' Same rules as the year filter: a "0" box means an open bound, and either
                ' positive bound activates the filter.
                Me._App_Cube.FiltreCategorie_TrimestreDeb = Me.txt_FiltreTrimestreDeb.BoxText
                If Me._App_Cube.FiltreCategorie_TrimestreDeb = "0" Then Me._App_Cube.FiltreCategorie_TrimestreDeb = ""
                Me._App_Cube.FiltreCategorie_TrimestreFin = Me.txt_FiltreTrimestreFin.BoxText
                If Me._App_Cube.FiltreCategorie_TrimestreFin = "0" Then Me._App_Cube.FiltreCategorie_TrimestreFin = ""
                Me.Cube_Basculer_Flag_IsFiltered("Date-QQ", Me.txt_FiltreTrimestreDeb.BoxText, Me.txt_FiltreTrimestreDeb.BoxText = Me.txt_FiltreTrimestreFin.BoxText)
                ' When a year filter is also active, the combined year;quarter category is flagged
                ' too, for example "2021;3". It counts as single-valued only when both the year
                ' and the quarter bounds are pairwise identical.
                If Val(Me.txt_FiltreAnneeDeb.BoxText) > 0 Or Val(Me.txt_FiltreAnneeFin.BoxText) > 0 Then
                    '20101206 BATI1810 Gestion estjm
                    Me.Cube_Basculer_Flag_IsFiltered("Date-QQY", Me.txt_FiltreAnneeDeb.BoxText & ";" & Me.txt_FiltreTrimestreDeb.BoxText, Me.txt_FiltreAnneeDeb.BoxText = Me.txt_FiltreAnneeFin.BoxText AndAlso Me.txt_FiltreTrimestreDeb.BoxText = Me.txt_FiltreTrimestreFin.BoxText)
                End If
                If Me._App_Cube.FiltreCategorie_TrimestreDeb = Me._App_Cube.FiltreCategorie_TrimestreFin Then
                    Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-QQ"), "", Me._App_Cube.FiltreCategorie_TrimestreDeb)
                Else
                    If Me._App_Cube.FiltreCategorie_TrimestreFin.Length = 0 Then
                        Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-QQ"), "", _
                            ">= " & Me._App_Cube.FiltreCategorie_TrimestreDeb)
                    Else
                        If Me._App_Cube.FiltreCategorie_TrimestreDeb.Length = 0 Then
                            Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-QQ"), "", _
                                "<= " & Me._App_Cube.FiltreCategorie_TrimestreFin)
                        Else
                            Me.Cube_Add_FilterText( _
                                Me.txt_FiltreTrimestreDeb.LabelText, Me._App_Cube.FiltreCategorie_TrimestreDeb, _
                                Me.txt_FiltreTrimestreFin.LabelText, Me._App_Cube.FiltreCategorie_TrimestreFin)
                        End If
                    End If
                End If
            Else
                Me._App_Cube.FiltreCategorie_TrimestreDeb = ""
                Me._App_Cube.FiltreCategorie_TrimestreFin = ""
            End If
            '---Filtre sur Mois
            If Val(Me.txt_FiltreMoisDeb.BoxText) > 0 Or Val(Me.txt_FiltreMoisFin.BoxText) > 0 Then
                ' Month filter with the same normalization, flagging and display rules as the
                ' quarter filter. The combined category here is Date-MMMY.
                Me._App_Cube.FiltreCategorie_MoisDeb = Me.txt_FiltreMoisDeb.BoxText
                If Me._App_Cube.FiltreCategorie_MoisDeb = "0" Then Me._App_Cube.FiltreCategorie_MoisDeb = ""
                Me._App_Cube.FiltreCategorie_MoisFin = Me.txt_FiltreMoisFin.BoxText
                If Me._App_Cube.FiltreCategorie_MoisFin = "0" Then Me._App_Cube.FiltreCategorie_MoisFin = ""
                Me.Cube_Basculer_Flag_IsFiltered("Date-MMM", Me.txt_FiltreMoisDeb.BoxText, Me.txt_FiltreMoisDeb.BoxText = Me.txt_FiltreMoisFin.BoxText)
                If Val(Me.txt_FiltreAnneeDeb.BoxText) > 0 Or Val(Me.txt_FiltreAnneeFin.BoxText) > 0 Then
                    '20101206 BATI1810 Gestion estjm
                    Me.Cube_Basculer_Flag_IsFiltered("Date-MMMY", Me.txt_FiltreAnneeDeb.BoxText & ";" & Me.txt_FiltreMoisDeb.BoxText, Me.txt_FiltreAnneeDeb.BoxText = Me.txt_FiltreAnneeFin.BoxText AndAlso Me.txt_FiltreMoisDeb.BoxText = Me.txt_FiltreMoisFin.BoxText)
                End If
                If Me._App_Cube.FiltreCategorie_MoisDeb = Me._App_Cube.FiltreCategorie_MoisFin Then
                    Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-MMM"), "", Me._App_Cube.FiltreCategorie_MoisDeb)
                Else
                    If Me._App_Cube.FiltreCategorie_MoisFin.Length = 0 Then
                        Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-MMM"), "", _
                            ">= " & Me._App_Cube.FiltreCategorie_MoisDeb)
                    Else
                        If Me._App_Cube.FiltreCategorie_MoisDeb.Length = 0 Then
                            Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-MMM"), "", _
                                "<= " & Me._App_Cube.FiltreCategorie_MoisFin)
                        Else
                            Me.Cube_Add_FilterText( _
                                Me.txt_FiltreMoisDeb.LabelText, Me._App_Cube.FiltreCategorie_MoisDeb, _
                                Me.txt_FiltreMoisFin.LabelText, Me._App_Cube.FiltreCategorie_MoisFin)
                        End If
                    End If
                End If
            Else
                Me._App_Cube.FiltreCategorie_MoisDeb = ""
                Me._App_Cube.FiltreCategorie_MoisFin = ""
            End If

            '---Filtre sur Semaine
            If Val(Me.txt_FiltreSemDeb.BoxText) > 0 Or Val(txt_FiltreSemFin.BoxText) > 0 Then
                ' Weeks are stored as integers, so 0 plays the role of the open bound here and
                ' non-numeric text also becomes 0 through Val.
                Me._App_Cube.FiltreCategorie_SemaineDeb = CInt(Val(Me.txt_FiltreSemDeb.BoxText))
                Me._App_Cube.FiltreCategorie_SemaineFin = CInt(Val(Me.txt_FiltreSemFin.BoxText))
                Me.Cube_Basculer_Flag_IsFiltered("Date-W", Me.txt_FiltreSemDeb.BoxText, Me.txt_FiltreSemDeb.BoxText = Me.txt_FiltreSemFin.BoxText)
                ' Both weeks being 0 cannot reach this branch, because entry needs at least one
                ' positive bound; equal non-zero weeks show a single value.
                If Me._App_Cube.FiltreCategorie_SemaineDeb = Me._App_Cube.FiltreCategorie_SemaineFin Then
                    Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-W"), "", CStr(Me._App_Cube.FiltreCategorie_SemaineDeb))
                Else
                    If Me._App_Cube.FiltreCategorie_SemaineFin = 0 Then
                        Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-W"), "", ">= " & CStr(Me._App_Cube.FiltreCategorie_SemaineDeb))
                    Else
                        If Me._App_Cube.FiltreCategorie_SemaineDeb = 0 Then
                            Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-W"), "", "<= " & CStr(Me._App_Cube.FiltreCategorie_SemaineFin))
                        Else
                            Me.Cube_Add_FilterText(Me.txt_FiltreSemDeb.LabelText, CStr(Me._App_Cube.FiltreCategorie_SemaineDeb), Me.txt_FiltreSemFin.LabelText, CStr(Me._App_Cube.FiltreCategorie_SemaineFin))
                        End If
                    End If
                End If

            Else

                ' Zero on both sides means no week restriction.
                Me._App_Cube.FiltreCategorie_SemaineDeb = 0
                Me._App_Cube.FiltreCategorie_SemaineFin = 0
            End If

            '---Filtre sur Jour
            If Val(Me.txt_FiltreJourDeb.BoxText) > 0 Or Val(Me.txt_FiltreJourFin.BoxText) > 0 Then
                ' Day bounds go into locals first, because the configured day-numbering mode
                ' decides which cube properties receive them.
                str_condition_jour1 = Me.txt_FiltreJourDeb.BoxText
                If str_condition_jour1 = "0" Then str_condition_jour1 = ""

                str_condition_jour2 = Me.txt_FiltreJourFin.BoxText
                If str_condition_jour2 = "0" Then str_condition_jour2 = ""

                ' The day category is flagged and described the same way as the other date ranges,
                ' before the numbering mode is applied.
                Me.Cube_Basculer_Flag_IsFiltered("Date-D", Me.txt_FiltreJourDeb.BoxText, Me.txt_FiltreJourDeb.BoxText = Me.txt_FiltreJourFin.BoxText)
                If str_condition_jour1 = str_condition_jour2 Then
                    Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-D"), "", str_condition_jour1)
                Else
                    If str_condition_jour2.Length = 0 Then
                        Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-D"), "", ">= " & str_condition_jour1)
                    Else
                        If str_condition_jour1.Length = 0 Then
                            Me.Cube_Add_FilterText(Me._Win_Cube.Get_Libelle_Filtre("Date-D"), "", "<= " & str_condition_jour2)
                        Else
                            Me.Cube_Add_FilterText(Me.txt_FiltreJourDeb.LabelText, str_condition_jour1, Me.txt_FiltreJourFin.LabelText, str_condition_jour2)
                        End If
                    End If
                End If

                ' Only one kind of day filter is active at a time, and the other two are cleared.
                ' Mode 0 treats the bounds as day of year and mode 1 as day of month, both kept as
                ' text. Any other value treats them as day of week, converted to integers. For
                ' example, mode 2 with "3" and "5" sets JourSemDeb 3 and JourSemFin 5.
                Select Case Me._Win_Cube._Config_Numerotation_Jours
                    Case 0
                        Me._App_Cube.FiltreCategorie_JourAnDeb = str_condition_jour1
                        Me._App_Cube.FiltreCategorie_JourAnFin = str_condition_jour2
                        Me._App_Cube.FiltreCategorie_JourMoisDeb = ""
                        Me._App_Cube.FiltreCategorie_JourMoisFin = ""
                        Me._App_Cube.FiltreCategorie_JourSemDeb = 0
                        Me._App_Cube.FiltreCategorie_JourSemFin = 0

                    Case 1
                        Me._App_Cube.FiltreCategorie_JourAnDeb = ""
                        Me._App_Cube.FiltreCategorie_JourAnFin = ""
                        Me._App_Cube.FiltreCategorie_JourMoisDeb = str_condition_jour1
                        Me._App_Cube.FiltreCategorie_JourMoisFin = str_condition_jour2
                        Me._App_Cube.FiltreCategorie_JourSemDeb = 0
                        Me._App_Cube.FiltreCategorie_JourSemFin = 0

                    Case Else
                        Me._App_Cube.FiltreCategorie_JourAnDeb = ""
                        Me._App_Cube.FiltreCategorie_JourAnFin = ""
                        Me._App_Cube.FiltreCategorie_JourMoisDeb = ""
                        Me._App_Cube.FiltreCategorie_JourMoisFin = ""
                        Me._App_Cube.FiltreCategorie_JourSemDeb = CInt(Val(str_condition_jour1))
                        Me._App_Cube.FiltreCategorie_JourSemFin = CInt(Val(str_condition_jour2))

                End Select

            Else

                ' No day filter clears all three kinds, so a previous run's values cannot remain.
                Me._App_Cube.FiltreCategorie_JourAnDeb = ""
                Me._App_Cube.FiltreCategorie_JourAnFin = ""
                Me._App_Cube.FiltreCategorie_JourMoisDeb = ""
                Me._App_Cube.FiltreCategorie_JourMoisFin = ""
                Me._App_Cube.FiltreCategorie_JourSemDeb = 0
                Me._App_Cube.FiltreCategorie_JourSemFin = 0

            End If

            '---Filtre sur Période par saisie
            If Not Me.dat_FiltreDateDu.IsNullDate Then
                ' An empty date picker stores Date.MinValue for the start and Date.MaxValue for
                ' the end. The later steps treat these sentinels as open bounds.
                Me._App_Cube.FiltreCategorie_DateDeb = Me.dat_FiltreDateDu.BoxDate
            Else
                Me._App_Cube.FiltreCategorie_DateDeb = Date.MinValue
            End If
            If Not Me.dat_FiltreDateAu.IsNullDate Then
                Me._App_Cube.FiltreCategorie_DateFin = Me.dat_FiltreDateAu.BoxDate
            Else
                Me._App_Cube.FiltreCategorie_DateFin = Date.MaxValue
            End If

            '---Filtre sur Période par période
            If Me.chk_FiltreNbPeriodes.Checked Then
                ' Determiner la date de début en fonction du type de période de référence et du nombre de périodes saisi
                Select Case Me.cbo_FiltreNbPeriodes.SelectedIndex
                    ' Year periods start from the first day of the calendar year, shifted by the
                    ' fiscal month offset when one is configured. If that shifted start lies after
                    ' today, the current fiscal year began a year earlier. The requested count of
                    ' whole years is then subtracted.
                    Case 0
                        dte_periode = DateTimeTools.GetFirstDayOfYear(Today)
                        If Me._Win_Cube._Config_Exercice_Mois <> 0 Then
                            dte_periode = dte_periode.AddMonths(Me._Win_Cube._Config_Exercice_Mois)
                            If dte_periode > Today Then dte_periode = dte_periode.AddYears(-1)
                        End If
                        dte_periode = dte_periode.AddYears(CInt(-Me.upd_FiltreNbPeriodes.Value))
                    Case 1
                        dte_periode = DateTimeTools.GetFirstDayOfQuarter(Today)
                        ' Quarters go back three months per period. For example, a count of 2
                        ' starts six months before the first day of the current quarter.
                        dte_periode = dte_periode.AddMonths(CInt(-Me.upd_FiltreNbPeriodes.Value * 3))
                    Case 2
                        dte_periode = DateTimeTools.GetFirstDayOfMonth(Today)
                        dte_periode = dte_periode.AddMonths(CInt(-Me.upd_FiltreNbPeriodes.Value))
                    Case 3
                        dte_periode = DateTimeTools.GetFirstDayOfWeek(Today)
                        ' Weeks go back seven days per period from the first day of the current
                        ' week; the default case counts plain days back from today.
                        dte_periode = dte_periode.AddDays(CDbl(-Me.upd_FiltreNbPeriodes.Value * 7))
                    Case Else  ' Type jours
                        dte_periode = Today.AddDays(CDbl(-Me.upd_FiltreNbPeriodes.Value))
                End Select

                ' Si aucune date de début de période PAR SAISIE n'a été déterminée ou si la date sélectionnée
                ' par case à cocher est inférieure à celle PAR SAISIE, alors elle devient la date de début
                If Me._App_Cube.FiltreCategorie_DateDeb = Date.MinValue OrElse Me._App_Cube.FiltreCategorie_DateDeb < dte_periode Then
                    ' Keeps the later of the typed start and the relative start, so the two
                    ' filters combine as an intersection. The relative start always wins when no
                    ' date was typed.
                    Me._App_Cube.FiltreCategorie_DateDeb = dte_periode
                End If

                ' Si la période en cours est comptabilisée, la date de fin devient J 
                ' Sinon, c'est la première date avant J qui devient la date de fin si elle situe avant
                ' la date de fin PAR SAISIE
                If Not Me.chk_FiltrePeriodeEnCours.Checked Then
                    ' With the current period excluded, the end becomes the day before the current
                    ' period begins. The same anchors are used, without subtracting the count. For
                    ' example, with months this gives the last day of the previous month; with
                    ' days it gives yesterday.
                    Select Case Me.cbo_FiltreNbPeriodes.SelectedIndex
                        Case 0
                            dte_periode = DateTimeTools.GetFirstDayOfYear(Today)
                            If Me._Win_Cube._Config_Exercice_Mois <> 0 Then
                                dte_periode = dte_periode.AddMonths(Me._Win_Cube._Config_Exercice_Mois)
                                If dte_periode > Today Then dte_periode = dte_periode.AddYears(-1)
                            End If
                        Case 1
                            dte_periode = DateTimeTools.GetFirstDayOfQuarter(Today)
                        Case 2
                            dte_periode = DateTimeTools.GetFirstDayOfMonth(Today)
                        Case 3
                            dte_periode = DateTimeTools.GetFirstDayOfWeek(Today)
                        Case Else
                            dte_periode = Today
                    End Select
                    dte_periode = dte_periode.AddDays(-1)

                    'Pour ne pas écraser le paramètre ./Filtre sur Période saisie

                    If Me._App_Cube.FiltreCategorie_DateFin = Date.MaxValue OrElse _
                       Me._App_Cube.FiltreCategorie_DateFin > dte_periode Then
                        ' Keeps the earlier of the typed end and the computed end, again narrowing
                        ' rather than widening the range.
                        Me._App_Cube.FiltreCategorie_DateFin = dte_periode

                    End If


                End If
            End If

            ' Four display cases: both bounds show the labelled range, only a start shows "Depuis
            ' le", only an end shows "Jusqu'au", and with both sentinels untouched no text is
            ' added.
            If (Me._App_Cube.FiltreCategorie_DateDeb > Date.MinValue) Then
                If (Me._App_Cube.FiltreCategorie_DateFin < Date.MaxValue) Then
                    Me.Cube_Add_FilterText( _
                        Me.dat_FiltreDateDu.LabelText, g_Local.Format(Me._App_Cube.FiltreCategorie_DateDeb, "d"), _
                        Me.dat_FiltreDateAu.LabelText, g_Local.Format(Me._App_Cube.FiltreCategorie_DateFin, "d"))
                Else
                    Me.Cube_Add_FilterText("Depuis le", "", g_Local.Format(Me._App_Cube.FiltreCategorie_DateDeb, "d"))
                End If
            Else
                If (Me._App_Cube.FiltreCategorie_DateFin < Date.MaxValue) Then
                    Me.Cube_Add_FilterText("Jusqu'au", "", g_Local.Format(Me._App_Cube.FiltreCategorie_DateFin, "d"))
                End If
            End If

            ' Year-to-date caps the end date at the reference day. Because this runs after the
            ' period text above, that earlier description still shows the end date from before the
            ' cap.
            If Me.chk_AnneeACeJour.Checked Then
                Me._App_Cube.AnneeACeJour = True
                Me._App_Cube.JourReference = Me.dat_AnneeACeJour.BoxDate
                ' The wording depends only on whether a fiscal month offset is configured; the
                ' reference date text is taken as displayed in the picker.
                If Me._Win_Cube._Config_Exercice_Mois = 0 Then
                    Me.Cube_Add_FilterText("Pour l'année à ce jour ", "", Me.dat_AnneeACeJour.Text)
                Else
                    Me.Cube_Add_FilterText("Pour l'exercice à ce jour ", "", Me.dat_AnneeACeJour.Text)
                End If
                If Me._App_Cube.FiltreCategorie_DateFin = Date.MaxValue OrElse _
                    Me._App_Cube.FiltreCategorie_DateFin > Me._App_Cube.JourReference Then
                    Me._App_Cube.FiltreCategorie_DateFin = Me._App_Cube.JourReference
                End If
            Else
                Me._App_Cube.AnneeACeJour = False
            End If

            ' Records mode replaces ds_Cube with a new DataSet and fills it. A failure sets the
            ' localized read-failure prefix plus the exception message. Other modes pass Nothing,
            ' so no data is loaded, and keep the raw exception message for the syntax test.
            If p_demande_requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then
                ds_Cube = New DataSet
                Try
                    .Fill_Cube(Me.ds_Cube, eDemandeRequeteSQL.renvoyer_Enregistrements)
                Catch exp As Exception
                    Me._Msg_Controle = g_Local.GetText("_#0833", "Echec de la lecture des données : ") & vbCrLf & exp.Message
                    Return False
                End Try
            Else
                Try
                    .Fill_Cube(Nothing, p_demande_requete)
                Catch exp As Exception
                    Me._Msg_Test_Syntaxe = exp.Message
                    Return False
                End Try
                ' After a successful syntax-only request, the generated request text is exposed
                ' through _Msg_Test_Syntaxe.
                Me._Msg_Test_Syntaxe = .LastRequest
            End If

        End With

        ' Reached only when every filter built and Fill_Cube did not throw.
        Return True

    End Function
#End Region
End Class
