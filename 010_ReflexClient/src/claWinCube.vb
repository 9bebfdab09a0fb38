' Manages one cube window's saved layout. It reads and writes the form's axes, totals, time
' filters, measures, filter slots, configuration and chart choices to an INI-style file through
' ClaIniFile. It also provides label, date and number-format helpers and exports the report table
' to a spreadsheet. Loading calls Construction_RAZ, restores each control section by section,
' converts version-1 files, then asks the form to rearrange its panels; saving deletes the old
' file and rewrites every section from the current control state. The _Serial object is shared by
' every serialise and deserialise helper and is only set between the start and end of a read or
' write, so those helpers are only called from Fichier_Lire, Fichier_Ecrire and the methods they
' call. The public _Config_ fields are filled by Fichier_Init_Config or Fichier_Lire_Config and
' written back by Fichier_Ecrire_Config.
#Region "Imports"
Imports CalreVo
Imports CalreVo.Kernel
Imports CalreVo.Kernel.ClaIniFile
Imports CalreVo.Kernel.DateTimeTools
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
#End Region

Partial Public Class claWinCube

#Region "Declaration variables privees"
    ' ---------------------------- Elements de la classe ------------------------------------------
    Private _frmCube As frmCube
    Public _frmAttente As frmSynchro

    ' ---------------------------------------------------------------------------------------------
    Private vs_Cube As Controls.VSCube
    ''' <summary>
    ''' Cube-type provider that supplies the window title, the save folder and file extension, the
    ''' list of saved models, the default time and measure field names, measure keyword substitution
    ''' and the category and measure labels used in messages.
    ''' </summary>
    Private _App_Cube As claAppCubeAbstract
    ''' <summary>
    ''' Copied from the form at construction. It decides which type-specific check boxes are saved
    ''' and restored, which document-number field version-1 files map to, and which controls a new
    ''' layout resets.
    ''' </summary>
    Private _Contexte_TypeCube As eTypeCube

    ' ---------------------------------------------------------------------------------------------
    Private _DateTimeInfo As Globalization.DateTimeFormatInfo
    ''' <summary>
    ''' Holds the user's global settings. Its Tableur choice decides both the number separators
    ''' captured in the constructor and the export route taken by Tableur_Exporter.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' INI reader and writer shared by all Fichier_Serialiser_ and Fichier_Deserialiser_ overloads.
    ''' It is created at the start of Fichier_Lire or Fichier_Ecrire and reset to Nothing at the
    ''' end, so those helpers only work while one of them is running.
    ''' </summary>
    Private _Serial As ClaIniFile
    ''' <summary>
    ''' Version read from the DOCUMENT section. A value of 1 triggers the legacy selection
    ''' conversion in Fichier_Lire, after which it becomes 2, the value of _ctVersionFichier that
    ''' every save writes.
    ''' </summary>
    Private _Version_Fichier As Int32

    '---- Gestion du format des données pour l'export -------------------------------------------
    Private _Export_PointDecimal As String
    ''' <summary>
    ''' Decimal and group separators used by Get_ExcelFormat. Both are captured once in the
    ''' constructor from the current culture, either with or without the user's regional overrides
    ''' depending on the chosen spreadsheet.
    ''' </summary>
    Private _Export_SepMilliers As String
    ''' <summary>
    ''' Spreadsheet name set by the format initialisers and shown in export error messages.
    ''' </summary>
    Private _Nom_Tableur As String = ""
    ''' <summary>
    ''' Name of the export step in progress, such as "Workbooks.Add" or "Process.Start". It is
    ''' updated before each call that can fail, so the error box can tell at which step an export
    ''' stopped.
    ''' </summary>
    Private _Phase_Tableur As String = ""

    ' ---------------------------- Fichier Tableau ------------------------------------------------
    Public _Nom_Tableau As String
    ''' <summary>
    ''' Full path of the layout file: the cube-type save folder, a backslash, then the name with its
    ''' extension. It is empty for a new layout that has never been saved.
    ''' </summary>
    Public _Path_Fichier_Tableau As String
    ''' <summary>
    ''' True while a layout is being reset or loaded. It is set back to False just before the panels
    ''' are rearranged, so the sort combos restored afterwards are set while it is False.
    ''' </summary>
    Public _ChargementTableauEnCours As Boolean = False

    ' ---------------------------------------------------------------------------------------------
    Dim _Text_Total_General As String
    Dim _Text_Valeur As String
    ''' <summary>
    ''' Localized texts for the grand total, value and distribution sort entries.
    ''' Convertir_Libelle_Code and Convertir_Code_Libelle swap them with the _ct_ codes, so saved
    ''' sort choices do not depend on the interface language.
    ''' </summary>
    Dim _Text_Repartition As String

    ' ---------------------------------------------------------------------------------------------

    ' Onglet Connexion
    Public _Config_AxeTemporelName As String
    ''' <summary>
    ''' The connection, display and advanced settings below come from the CONFIGURATION section
    ''' through Fichier_Lire_Config, or from defaults set by Fichier_Init_Config.
    ''' Fichier_Ecrire_Config writes them back as text.
    ''' </summary>
    Public _Config_Numerotation_Jours As Int32
    Public _Config_DefaultMeasure As String
    Public _Config_ScoreMeasure As String
    Public _Config_LimiterLignes As Boolean
    ''' <summary>
    ''' Maximum number of lines when _Config_LimiterLignes is on; it defaults to 50 both for new
    ''' layouts and when the key is absent on read.
    ''' </summary>
    Public _Config_Limite_NbLignes As Int32
    Public _Config_Classement As Boolean

    ' OnGlet Affichage
    Public _Config_CacherUnites As Boolean
    Public _Config_ColorisationBarres As Boolean
    Public _Config_Graphique_IgnorerAutres As Boolean
    ''' <summary>
    ''' Offset in months from January to the first month of the fiscal year, where 0 means the
    ''' calendar year. Positive and negative values are both handled: 3 and -9 each make
    ''' Get_Libelle_Exercice_Comptable start the year in April.
    ''' </summary>
    Public _Config_Exercice_Mois As Int32

    ' Taille de police Tableur
    ' CellWidth 0 signifie auto
    ' CellWidth x n'est pas honoré pour Excel pour l'instant
    ' L'impression n'honore pas les polices spécifiques pour l'instant
    Public _Config_CellWidth As Int32
    ''' <summary>
    ''' Font sizes use -1 as "not set", like the cell width. Both Fichier_Init_Config and the read
    ''' defaults in Fichier_Lire_Config use -1.
    ''' </summary>
    Public _Config_TitleFontSize As Int16
    Public _Config_ColumnAxisFontSize As Int16
    Public _Config_CellFontSize As Int16

    ' OnGlet Avance
    Public _Config_AnneeRef_Forcee As Boolean
    Public _Config_AnneeRef As Int32
    Public _Config_Score_CompAnnee As Boolean
    ''' <summary>
    ''' Score thresholds default to -15, -5, 5 and 15, both for a new layout and when a key is
    ''' missing. They are stored as plain integers.
    ''' </summary>
    Public _Config_Score_Progression2 As Int32
    Public _Config_Score_Progression3 As Int32
    Public _Config_Score_Progression4 As Int32
    Public _Config_Score_Progression5 As Int32
    ''' <summary>
    ''' Extra SQL filter text. It may contain line breaks, which are stored as the token &amp;crlf
    ''' so that the value fits on one INI line.
    ''' </summary>
    Public _Config_Filtre_ComplementSQL As String = ""

    ' ----------------Variable de fichiers-------------------------------------------------------
    Const _ctVersionFichier As Int32 = 2
    ''' <summary>
    ''' Name given to an unsaved layout. Fichier_Enregistrer always prompts for a name while the
    ''' layout has this name, and Fichier_Lire shows the "new layout" title for it.
    ''' </summary>
    Const _ctFichierDefaut As String = "Defaut"
    ''' <summary>
    ''' Section names of the layout file, passed as the first argument to ReadKey, WriteKey and
    ''' LoadSection.
    ''' </summary>
    Const _ctSection_Document As String = "DOCUMENT"
    Const _ctSection_Tableau As String = "TABLEAU"
    Const _ctSection_Selection As String = "SELECTION"
    Const _ctSection_Graphique As String = "GRAPHIQUE"
    Const _ctSection_Configuration As String = "CONFIGURATION"
    Const _ctSection_Categories As String = "CATEGORIES"
    Const _ctSection_Mesures As String = "MESURES"
    Const _ctSection_MesuresSelect As String = "MESURESSELECT"

    ' ---------Predefini de classement-----------------------------------------------------------
    Const _ct_Total_General As String = "REPORT_SUM"
    ''' <summary>
    ''' Language-neutral codes written in place of the localized sort labels in the row sort combos.
    ''' </summary>
    Const _ct_Valeur As String = "VALUE"
    Const _ct_Repartition As String = "%SUM"
#End Region

    ''' <summary>
    ''' Takes the form ByRef and keeps its cube type and grid control. The localized sort labels are
    ''' fetched once here, so the _ct_ conversions use the language active at construction. The
    ''' number separators for exports are also fixed here, according to the user's spreadsheet
    ''' setting.
    ''' </summary>
    Public Sub New(ByRef p_frmCube As frmCube, ByVal p_oBag As claBag, ByVal p_App_Cube As claAppCubeAbstract)
        MyBase.New()

        _frmCube = p_frmCube
        _oBag = p_oBag
        _App_Cube = p_App_Cube

        _Contexte_TypeCube = _frmCube._Contexte_TypeCube
        vs_Cube = p_frmCube.vs_Cube

        ' Récupère l'objet permettant de travailler les dates
        _DateTimeInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat

        ' ---------------------------------------------------------------------------------------------
        Me._Text_Total_General = g_Local.GetText("_#0719", "Total général")
        Me._Text_Repartition = g_Local.GetText("_#0525", "Répartition")
        Me._Text_Valeur = g_Local.GetText("_#0619", "Valeur")

        ' Récupération des formats pour l'export
        If _oBag.UserGlobalSettings.Tableur = eLogiciel.Excel Then
            Call f_Excel_Initialiser_Format()
        Else
            Call f_OpenOffice_Initialiser_Format()
        End If

    End Sub

    Public ReadOnly Property Export_PointDecimal() As String
        Get
            Return _Export_PointDecimal
        End Get
    End Property

    Public ReadOnly Property Export_SepMilliers() As String
        Get
            Return _Export_SepMilliers
        End Get
    End Property

#Region "Fichier"

    ''' <summary>
    ''' Resets the form to a new layout: the name becomes Defaut with no file path, the ten filter
    ''' slots are cleared, and the check boxes, time filters and reference-year controls go back to
    ''' their default states. Configuration defaults are then applied before the panels are
    ''' rearranged. Fichier_Lire also calls this method when the requested file does not exist, so
    ''' the name computed there is replaced by the default.
    ''' </summary>
    Public Sub Fichier_Initialiser_Cube_Vide()

        ' Set first so that every control change made by the reset happens while a load is
        ' flagged; it is cleared just before the panel rearrangement calls.
        _ChargementTableauEnCours = True

        _frmCube.Construction_RAZ()

        _Path_Fichier_Tableau = ""
        _Nom_Tableau = _ctFichierDefaut

        _Version_Fichier = _ctVersionFichier

        _frmCube.Text = _App_Cube.Info.TitreCube & " - " & g_Local.GetText("_#0545", "Nouveau tableau") & " - " & g_AppLayer.Registry_Cli_Base_Description

        With _frmCube
            ' Affichage Groupe/Détail société par défaut 
            ._Aff_General = True
            ._Aff_Detail_Societe = ._Contexte_AppelDepuisFicheSociete

            ' The form has ten filter slots, numbered 0 to 9. Tag holds the field name, so an
            ' empty Tag marks a free slot, which Selection_Serialiser skips.
            For i As Integer = 0 To 9
                ._tab_txt_Filtre(i).Tag = ""
                ._tab_txt_Filtre(i).LabelText = ""
                ._tab_txt_Filtre(i).BoxText = ""
            Next i

            ' Selection par défaut de la société si le tableau est lancé depuis une fiche société.
            If ._Contexte_AppelDepuisFicheSociete Then
                ' Le contexte est un code ou un ID de société ?
                If ._Contexte_IdSociete > -1 Then
                    ' Slot 0 holds the company context. A company ID greater than -1 takes
                    ' precedence; otherwise the company code is used.
                    .Selection_Remplir_FilterTextBox(0, "id_societe", ._Contexte_IdSociete.ToString)
                Else
                    .Selection_Remplir_FilterTextBox(0, "cod_societe", ._Contexte_CodeSociete)
                End If

            End If

            .chk_Cde_commerciale.Checked = True
            .chk_Cde_production.Checked = False
            .chk_Cde_Autre.Checked = False
            .chk_Cde_dossier_histo.Checked = True
            .chk_Cde_dossier_clos.Checked = False
            .chk_Devis_accepte.Checked = False
            .chk_Devis_renouvellement.Checked = False
            ' Opportunity controls are only reset for the opportunity cube type; other cube types
            ' leave them as they are.
            If _Contexte_TypeCube = eTypeCube.CRMOpport Then
                .chk_Opport_Ouvert.Checked = True
                .chk_Opport_Gagne.Checked = True
                .chk_Opport_Perdu.Checked = False
                .chk_Opport_Abandon.Checked = False
                .cbo_Opport_Etape.SelectedIndex = 0
                .trk_Opport_Probabilite.Value = 0
            End If

            ' Time Filter
            .txt_FiltreAnneeDeb.BoxText = ""
            .txt_FiltreAnneeFin.BoxText = ""
            .txt_FiltreTrimestreDeb.BoxText = ""
            .txt_FiltreTrimestreFin.BoxText = ""
            .txt_FiltreMoisDeb.BoxText = ""
            .txt_FiltreMoisFin.BoxText = ""
            .txt_FiltreSemDeb.BoxText = ""
            .txt_FiltreSemFin.BoxText = ""
            .txt_FiltreJourDeb.BoxText = ""
            .txt_FiltreJourFin.BoxText = ""
            .dat_FiltreDateDu.SetNullDate()
            .dat_FiltreDateAu.SetNullDate()
            .chk_FiltreNbPeriodes.Checked = False
            .upd_FiltreNbPeriodes.Value = 1
            .cbo_FiltreNbPeriodes.SelectedIndex = 0
            .chk_FiltrePeriodeEnCours.Checked = False

            .rad_AnneeRef_Forcee.Checked = False
            .rad_AnneeRef_Encours.Checked = True
            .txt_AnneeRef.BoxText = ""
            .chk_AnneeACeJour.Checked = False
            .chk_AnneeACeJourAuto.Checked = False
            .dat_AnneeACeJour.SetNullDate()

            ' Configuration defaults must be set before _App_Cube.NomMesureDefaut is assigned from
            ' _Config_DefaultMeasure below.
            Fichier_Init_Config()

            ' Onglet Graphique
            .chk_HistoInverser.Checked = False
            .chk_HistoTotal.Checked = True
            .chk_CamInverser.Checked = False

            ' Adapter le cube pour l'exercice comptable
            .Cube_Basculer_Noms_Annee_Exercice()
            _App_Cube.NomMesureDefaut = _Config_DefaultMeasure

            ' Keyword substitution runs on the reference and available measure tables. Unlike in
            ' Fichier_Lire, the selected-measure table is not processed here.
            _App_Cube.Mesure_Remplacer_MotsCles_Table(_frmCube._dt_MesureRef)
            _App_Cube.Mesure_Remplacer_MotsCles_Table(_frmCube._dt_MesureDispo)

            _ChargementTableauEnCours = False

            .Construction_Agencer_Pan_Construction()
            .Construction_Agencer_Pan_Selection()
            .Construction_Agencer_Pan_Temporel()
        End With


    End Sub

    ''' <summary>
    ''' Shows the layout list dialog in open mode, with both Formulaire_Configurer flags False and
    ''' the current name passed as the default. On OK it loads the chosen file through Fichier_Lire;
    ''' any other result leaves the current layout unchanged.
    ''' </summary>
    Public Sub Fichier_Ouvrir()

        Dim frm As New frmDialogNomCubeListe
        frm.Icon = Me._frmCube.Icon
        frm._Titre = g_Local.GetText("_#0625", "Ouvrir le tableau")
        frm.Formulaire_Configurer(False, False, _Nom_Tableau, _App_Cube.dt_ListeModeles.Select)
        frm.ShowDialog()
        Dim ret As System.Windows.Forms.DialogResult = frm.DialogResult
        frm.Dispose()
        If ret = Windows.Forms.DialogResult.OK Then
            Fichier_Lire(frm._Fichier)
        End If

    End Sub

    ''' <summary>
    ''' Loads a saved layout, given a file name relative to the cube-type save folder. The order
    ''' matters: axes first, then totals and time filters, category titles, and measures, which
    ''' rebuild the selected-measure table. Next come the selection, the configuration (which checks
    ''' the default and score measures against those rebuilt tables), the chart, the version-1
    ''' conversion, keyword substitution and the panel layout. The sort combos come last.
    ''' </summary>
    Public Sub Fichier_Lire(ByVal p_NomFichier As String)

        '  Variables de serialisation
        Dim p_Controle As String

        _ChargementTableauEnCours = True

        ' Clears the current construction before any axis is re-added, so the file fully replaces
        ' the previous layout.
        _frmCube.Construction_RAZ()

        _Path_Fichier_Tableau = _App_Cube.RepertoireSauvegardeCube_TypeCube & "\" & p_NomFichier
        ' The layout name is the file name without its extension, e.g. "Ventes.Nord.ext" gives
        ' "Ventes.Nord".
        _Nom_Tableau = IO.Path.GetFileNameWithoutExtension(p_NomFichier)

        If _Nom_Tableau = _ctFichierDefaut Then
            _frmCube.Text = _App_Cube.Info.TitreCube & " - " & g_Local.GetText("_#0545", "Nouveau tableau")
        Else
            _frmCube.Text = _App_Cube.Info.TitreCube & " - " & _Nom_Tableau
        End If
        _frmCube.Text = _frmCube.Text & " - " & g_AppLayer.Registry_Cli_Base_Description

        ' The save folder is created if it is missing, so later reads and writes have a folder to
        ' use.
        If My.Computer.FileSystem.DirectoryExists(_App_Cube.RepertoireSauvegardeCube_TypeCube) = False Then My.Computer.FileSystem.CreateDirectory(_App_Cube.RepertoireSauvegardeCube_TypeCube)

        ' A missing file falls back to an empty layout; the name, path and title just computed are
        ' overwritten by the defaults there.
        If My.Computer.FileSystem.FileExists(_Path_Fichier_Tableau) = False Then
            Fichier_Initialiser_Cube_Vide()
            Exit Sub
        End If

        _Serial = New ClaIniFile
        _Serial.SetFilePath(_Path_Fichier_Tableau)

        ' Version and the two display flags come from the DOCUMENT section. True and the
        ' company-record context are passed as the third ReadKey argument for the two flags.
        _Version_Fichier = _Serial.ReadKey(_ctSection_Document, "Version")
        _frmCube._Aff_General = _Serial.ReadKey(_ctSection_Document, "aff_general", True)
        _frmCube._Aff_Detail_Societe = _Serial.ReadKey(_ctSection_Document, "aff_detail_societe", _frmCube._Contexte_AppelDepuisFicheSociete)

        With _frmCube
            ' Axes du Tableau
            ' ---------------------------------------------------------------
            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_C0)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_C0)
            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_C1)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_C1)
            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_C2)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_C2)

            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_R0)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_R0)
            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_R1)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_R1)
            p_Controle = Fichier_Deserialiser_Controle(_ctSection_Tableau, .pan_R2)
            If p_Controle.Length > 0 Then Me.Fichier_Ajouter_Axe(p_Controle, .pan_R2)

            ' Mesures du Tableau
            ' ---------------------------------------------------------------
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_C0, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_C1, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_R0, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_R1, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Score_R0, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Score_R1, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Score_R2, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Barre_R0, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Barre_R1, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Barre_R2, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_C_Report, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Repartition_C_Report, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Cum_C_Report, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_RepartitionCum_C_Report, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .Chk_Sum_R_Report, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_Score_R_Report, False)

            ' ---------------------- Filtre Temporel ----------------------------------------

            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreAnneeDeb)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreAnneeFin)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreTrimestreDeb)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreTrimestreFin)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreMoisDeb)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreMoisFin)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreSemDeb)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreSemFin)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreJourDeb)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .txt_FiltreJourFin)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .dat_FiltreDateDu)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .dat_FiltreDateAu)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_FiltreNbPeriodes, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .upd_FiltreNbPeriodes)
            ' The period-unit combo is restored by index, and an empty value selects index 0.
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_FiltreNbPeriodes, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_FiltrePeriodeEnCours, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_AnneeACeJour, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .chk_AnneeACeJourAuto, False)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .dat_AnneeACeJour)

            ' With automatic year-to-date on, the stored date is replaced by yesterday on every
            ' load, so the comparison date follows the current day instead of staying at the saved
            ' date.
            If .chk_AnneeACeJour.Checked AndAlso .chk_AnneeACeJourAuto.Checked Then
                .dat_AnneeACeJour.BoxDate = Today.AddDays(-1)
            End If

            ' Categories Not sortable
            ' ---------------------------------------------------------------
            Call Categories_Deserialiser()

            ' Mesures
            ' ---------------------------------------------------------------
            Call Mesure_Deserialiser()

            ' The selection clears and refills the ten filter slots and reads the type-specific
            ' check boxes. Measures were restored just before, because Fichier_Lire_Config, called
            ' next, checks names against _dt_MesureSelect as rebuilt by Mesure_Deserialiser.
            Call Selection_Deserialiser()

            Call Fichier_Lire_Config()

            ' Onglet Graphique
            ' -------------------------------------------------------
            Fichier_Deserialiser_Controle(_ctSection_Graphique, .tvw_Graphic)
            Fichier_Deserialiser_Controle(_ctSection_Graphique, .chk_HistoInverser, False)
            Fichier_Deserialiser_Controle(_ctSection_Graphique, .chk_HistoTotal, True)
            Fichier_Deserialiser_Controle(_ctSection_Graphique, .chk_CamInverser, False)

            ' Version-1 conversion. When the number-of-periods option is on, the stored
            ' current-period flag is inverted; otherwise it is cleared. For example,
            ' chk_FiltreNbPeriodes True with chk_FiltrePeriodeEnCours False ends with the
            ' current-period box checked. The old per-field filter keys are then turned into
            ' filter slots, and the in-memory version becomes 2.
            If _Version_Fichier = 1 Then

                If .chk_FiltreNbPeriodes.Checked Then
                    .chk_FiltrePeriodeEnCours.Checked = Not .chk_FiltrePeriodeEnCours.Checked
                Else
                    .chk_FiltrePeriodeEnCours.Checked = False
                End If

                Fichier_Lire_Selection_Version_1()
                _Version_Fichier = 2

            End If

            ' Adapter le cube pour l'exercice comptable
            .Cube_Basculer_Noms_Annee_Exercice()
            ' After loading, keyword substitution runs on all three measure tables, including the
            ' selected measures just rebuilt from the file.
            _App_Cube.NomMesureDefaut = _Config_DefaultMeasure

            _App_Cube.Mesure_Remplacer_MotsCles_Table(_frmCube._dt_MesureRef)
            _App_Cube.Mesure_Remplacer_MotsCles_Table(_frmCube._dt_MesureDispo)
            _App_Cube.Mesure_Remplacer_MotsCles_Table(_frmCube._dt_MesureSelect)

            ' Loading is flagged as finished before the panels are rearranged, so the sort combos
            ' below are set while the flag is False.
            _ChargementTableauEnCours = False

            .Construction_Agencer_Pan_Construction()
            .Construction_Agencer_Pan_Selection()
            .Construction_Agencer_Pan_Temporel()

            ' On charge cette option en dernier pour que les items soient présents lors de l'init
            ' -----------------------------------------------------------------------------
            Fichier_Deserialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R0)
            Fichier_Deserialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R1)
            Fichier_Deserialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R2)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C0, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C1, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C2, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R0, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R1, True)
            Fichier_Deserialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R2, True)

        End With


        ' Released once the whole file is read; every _Serial-based helper above was called before
        ' this point.
        _Serial = Nothing

    End Sub

    ''' <summary>
    ''' Moves a saved category onto the given axis panel if it still exists in _dt_CatRef. Otherwise
    ''' it shows a warning naming the category's label and leaves the panel empty.
    ''' </summary>
    Private Sub Fichier_Ajouter_Axe(ByVal p_Element As String, ByVal p_panel As Panel)
        ' On vérifie si l'élément source existe encore : s'il a été renommé
        ' ou supprimé, le dataset fraichement récupéré de la base n'en fait
        ' plus état et donc la variable _dt_CatRef n'en fait alors plus état.
        If _frmCube._dt_CatRef.Rows.Contains(p_Element) Then
            _frmCube.Construction_Deplacer_DispoVersAxe(p_Element, p_panel)
        Else
            Dim p_Message As String
            Dim p_Titre As String
            p_Titre = g_Local.GetText("_#0143", "Ouverture d'un cube")
            p_Message = g_Local.GetText("_#0317", "L'axe '%1'%/n'est pas défini sur votre poste et a été ignoré.", Me._App_Cube.Get_Libelle_Categorie_MonoLigne(p_Element))
            MsgBox(p_Message, MsgBoxStyle.Exclamation, p_Titre)
        End If
    End Sub

    ''' <summary>
    ''' Converts version-1 filters, each stored under its own txt_Filtre key in the TABLEAU section,
    ''' into filter slots keyed by database field name. Empty values are skipped, except the
    ''' document-number filter chosen by cube type, which is passed on even when empty. For example,
    ''' txt_FiltreProduit=ABC becomes a cod_produit slot with value ABC.
    ''' </summary>
    Private Sub Fichier_Lire_Selection_Version_1()

        Dim element As String

        With _frmCube
            ' Filtre Tableau -----------------------------------------------
            Select Case _Contexte_TypeCube
                Case eTypeCube.Devis
                    .Selection_Remplir_Slot_Filtre("num_devis", _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreElement"))
                Case eTypeCube.Commande
                    .Selection_Remplir_Slot_Filtre("num_commande", _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreElement"))
                Case eTypeCube.Facture
                    .Selection_Remplir_Slot_Filtre("num_facture", _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreElement"))
            End Select

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCommercial")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_commercial", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreSociete")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_societe", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreSuivi_Affaire")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_suivi_affaire", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreGroupe")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("id_groupe", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreFamille")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_famille", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreSousFamille")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_sous_famille", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreProduit")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_produit", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreMode_Reglem")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_mode_reglem", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreEcheance")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_echeance", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreType_Commande")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_type_commande", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreDeviseur")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_deviseur", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreFabricant")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_fabricant", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreEtat_dev")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_etat_dev", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreMotif_eta_dev")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_motif_eta_dev", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreType_produit")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_type_produit", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreNum_dossier")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("num_dossier", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreZone_param_znum1")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("zone_param_znum1", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCode_Stat_1")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_stat_1", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCode_Stat_2")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_stat_2", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCode_Stat_3")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_stat_3", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCode_Stat_4")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_stat_4", element)
            End If

            element = _Serial.ReadKey(_ctSection_Tableau, "txt_FiltreCode_Zone_Param_c1")
            If Not String.IsNullOrEmpty(element) Then
                .Selection_Remplir_Slot_Filtre("cod_zone_param_c1", element)
            End If

            ' The settled-order filter is only converted if that category exists. A stored 1
            ' becomes NON, a stored 2 becomes OUI, and any other value adds no filter.
            If ._dt_CatRef.Rows.Contains("commande_soldee") Then
                Select Case _Serial.ReadKey(_ctSection_Tableau, "cbo_FiltreCommande_soldee")
                    Case "1"
                        .Selection_Remplir_Slot_Filtre("commande_soldee", "NON")
                    Case "2"
                        .Selection_Remplir_Slot_Filtre("commande_soldee", "OUI")
                End Select
            End If

        End With

    End Sub

    ''' <summary>
    ''' Writes the whole layout to _Path_Fichier_Tableau. The existing file is deleted first, so
    ''' keys that are no longer written, such as version-1 filter keys or slots that are now empty,
    ''' do not survive. A status text and the wait cursor are shown while writing, and DoEvents lets
    ''' the status label repaint before the work starts.
    ''' </summary>
    Public Sub Fichier_Ecrire()

        _frmCube.bar_Status_Label1.Text = g_Local.GetText("_#0694", "Sauvegarde en cours") & "..."
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        If My.Computer.FileSystem.DirectoryExists(_App_Cube.RepertoireSauvegardeCube_TypeCube) = False Then My.Computer.FileSystem.CreateDirectory(_App_Cube.RepertoireSauvegardeCube_TypeCube)

        If My.Computer.FileSystem.FileExists(_Path_Fichier_Tableau) = True Then
            My.Computer.FileSystem.DeleteFile(_Path_Fichier_Tableau)
        End If
        _Serial = New ClaIniFile
        _Serial.SetFilePath(_Path_Fichier_Tableau)

        ' Materialise l'instance du formulaire qui contient l'état des différents contrôles
        With _frmCube

            ' Sauvegarde de la version du fichier
            _Serial.WriteKey(_ctSection_Document, "Version", _ctVersionFichier)
            _Serial.WriteKey(_ctSection_Document, "aff_general", ._Aff_General.ToString)
            _Serial.WriteKey(_ctSection_Document, "aff_detail_societe", ._Aff_Detail_Societe.ToString)

            ' Sauvegarde des axes du Tableau
            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_C0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_C1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_C2)

            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_R0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_R1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .pan_R2)

            ' Sauvegarde des mesures du Tableau
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_C0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_C1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_R0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_R1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Score_R0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Score_R1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Score_R2)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Barre_R0)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Barre_R1)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Barre_R2)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_C_Report)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Repartition_C_Report)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Cum_C_Report)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_RepartitionCum_C_Report)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .Chk_Sum_R_Report)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_Score_R_Report)

            ' Row sort names are written as codes joined by ';' from _RowSortValue. Sort orders
            ' are written as combo indexes, matching the index restore in Fichier_Lire.
            Fichier_Serialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R0)
            Fichier_Serialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R1)
            Fichier_Serialiser_Combo_Sort(_ctSection_Tableau, .cbo_SortName_R2)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C0, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C1, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_C2, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R0, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R1, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_SortOrder_R2, True)

            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreAnneeDeb)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreAnneeFin)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreTrimestreDeb)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreTrimestreFin)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreMoisDeb)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreMoisFin)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreSemDeb)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreSemFin)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreJourDeb)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .txt_FiltreJourFin)

            Fichier_Serialiser_Controle(_ctSection_Tableau, .dat_FiltreDateDu)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .dat_FiltreDateAu)

            ' Each key is the control's Name, so renaming a control changes its key, and existing
            ' files then no longer supply a value for it. Keep this list aligned with the reads in
            ' Fichier_Lire.
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_FiltreNbPeriodes)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .upd_FiltreNbPeriodes)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .cbo_FiltreNbPeriodes, True)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_FiltrePeriodeEnCours)

            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_AnneeACeJour)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .chk_AnneeACeJourAuto)
            Fichier_Serialiser_Controle(_ctSection_Tableau, .dat_AnneeACeJour)

            ' Category titles, measure options, filter slots with their type-specific check boxes,
            ' and then the configuration are written in that order, each to its own section apart
            ' from the check boxes, which go to TABLEAU.
            Call Categories_Serialiser()

            ' Mesures
            ' ---------------------------------------------------------------
            Call Mesure_Serialiser()

            Call Selection_Serialiser()

            Fichier_Ecrire_Config()

            ' Onglet Graphique
            Fichier_Serialiser_Controle(_ctSection_Graphique, .tvw_Graphic)
            Fichier_Serialiser_Controle(_ctSection_Graphique, .chk_HistoInverser)
            Fichier_Serialiser_Controle(_ctSection_Graphique, .chk_HistoTotal)
            Fichier_Serialiser_Controle(_ctSection_Graphique, .chk_CamInverser)


            ' The success text and default cursor are only set if no exception occurs.
            ' Fichier_Renommer catches exceptions from this method and resets the cursor itself.
            .bar_Status_Label1.Text = g_Local.GetText("_#0831", "Sauvegarde du modèle réalisée avec succès.")
            Cursor.Current = Cursors.Default

        End With
        _Serial = Nothing
    End Sub


    ' --------------------------------------------------------------------------------------------------------------------
    ' CONFIG
    ' --------------------------------------------------------------------------------------------------------------------
    ' Fichier_Lire_Config => Fichier_Init_Config
    Private Sub Fichier_Init_Config()

        ' Defaults for a new layout: the time axis and default measure come from the cube info,
        ' the fiscal offset is 0, cell width and font sizes are -1 (not set), day numbering is 1,
        ' the line limit is 50 and off, the score thresholds are -15, -5, 5 and 15, and there is
        ' no extra SQL.
        _Config_AxeTemporelName = _App_Cube.Info.Def_Time_FieldName

        _Config_DefaultMeasure = _App_Cube.Info.Def_Measure_FieldName
        _Config_Exercice_Mois = 0

        ' CellWidth 0 signifie auto
        ' On ne peut pas mettre 0=auto puisque la disparition d'une propriété signifie un défaut = 0
        _Config_CellWidth = -1
        _Config_TitleFontSize = -1
        _Config_ColumnAxisFontSize = -1
        _Config_CellFontSize = -1

        _Config_Numerotation_Jours = 1
        _Config_ScoreMeasure = ""
        _Config_Classement = False
        _Config_LimiterLignes = False
        _Config_Limite_NbLignes = 50
        _Config_CacherUnites = False
        _Config_ColorisationBarres = False
        _Config_Graphique_IgnorerAutres = False

        ' OnGlet Avance
        _Config_AnneeRef_Forcee = False
        _Config_AnneeRef = 0

        _Config_Score_CompAnnee = False
        _Config_Score_Progression2 = -15
        _Config_Score_Progression3 = -5
        _Config_Score_Progression4 = 5
        _Config_Score_Progression5 = 15

        _Config_Filtre_ComplementSQL = ""

    End Sub

    ' Fichier_Lire_Config => Fichier_Init_Config
    ' Attention, en cas de mise à jour impliquant la disparition de config
    ' désuete, il faut réinitialiser la propriété concernée à sa valeur par défaut
    ' voir Config_AxeTemporelName avec Def_Time_FieldName
    Private Sub Fichier_Lire_Config()

        ' --------------------------------------------------------------------------------------------------------------------
        ' Onglet Connexion
        _Config_AxeTemporelName = _Serial.ReadKey(_ctSection_Configuration, "AxeTemporelName")

        ' Numeric values go through Val, which reads the leading number, so "12abc" gives 12 and
        ' text without digits gives 0. Boolean keys are written as True or False but default to
        ' "0" when read; both forms convert implicitly to Boolean.
        _Config_Numerotation_Jours = _Serial.ReadKey(_ctSection_Configuration, "Numerotation_Jours", "1")
        _Config_Exercice_Mois = Val(_Serial.ReadKey(_ctSection_Configuration, "Exercice_Mois", "0"))

        _Config_CellWidth = Val(_Serial.ReadKey(_ctSection_Configuration, "CellWidth", "-1"))
        _Config_TitleFontSize = Val(_Serial.ReadKey(_ctSection_Configuration, "TitleFontSize", "-1"))
        _Config_ColumnAxisFontSize = Val(_Serial.ReadKey(_ctSection_Configuration, "ColumnAxisFontSize", "-1"))
        _Config_CellFontSize = Val(_Serial.ReadKey(_ctSection_Configuration, "CellFontSize", "-1"))

        ' The default measure, score measure and time axis are read without defaults and are then
        ' checked against the form's tables further down.
        _Config_DefaultMeasure = _Serial.ReadKey(_ctSection_Configuration, "DefaultMeasure")
        _Config_ScoreMeasure = _Serial.ReadKey(_ctSection_Configuration, "ScoreMeasure")
        _Config_Classement = _Serial.ReadKey(_ctSection_Configuration, "Classement", "0")
        _Config_LimiterLignes = _Serial.ReadKey(_ctSection_Configuration, "LimiterLignes", "0")
        _Config_Limite_NbLignes = Val(_Serial.ReadKey(_ctSection_Configuration, "Limite_NbLignes", "50"))
        _Config_CacherUnites = _Serial.ReadKey(_ctSection_Configuration, "CacherUnites", "0")
        _Config_ColorisationBarres = _Serial.ReadKey(_ctSection_Configuration, "ColorisationBarres", "0")
        _Config_Graphique_IgnorerAutres = _Serial.ReadKey(_ctSection_Configuration, "Graphique_IgnorerAutres", "0")

        ' --------------------------------------------------------------------------------------------------------------------
        ' OnGlet Avance
        _Config_AnneeRef_Forcee = _Serial.ReadKey(_ctSection_Configuration, "AnneeRef_Forcee", "0")
        _Config_AnneeRef = Val(_Serial.ReadKey(_ctSection_Configuration, "AnneeRef", "0"))

        _Config_Score_CompAnnee = _Serial.ReadKey(_ctSection_Configuration, "Score_CompAnnee", "0")
        _Config_Score_Progression2 = Val(_Serial.ReadKey(_ctSection_Configuration, "Score_Progression2", "-15"))
        _Config_Score_Progression3 = Val(_Serial.ReadKey(_ctSection_Configuration, "Score_Progression3", "-5"))
        _Config_Score_Progression4 = Val(_Serial.ReadKey(_ctSection_Configuration, "Score_Progression4", "5"))
        _Config_Score_Progression5 = Val(_Serial.ReadKey(_ctSection_Configuration, "Score_Progression5", "15"))

        _Config_Filtre_ComplementSQL = _Serial.ReadKey(_ctSection_Configuration, "Filtre_ComplementSQL")
        ' Reverses the &crlf escape applied by Fichier_Ecrire_Config.
        _Config_Filtre_ComplementSQL = _Config_Filtre_ComplementSQL.Replace("&crlf", vbCrLf)

        ' If the score measure is not among the selected measures, the first row of
        ' _dt_MesureSelect is used. That row follows import order, not the PositionSelect sort of
        ' the view. With no selected measures, the score measure becomes empty.
        If _frmCube._dt_MesureSelect.Rows.Contains(_Config_ScoreMeasure) = False Then
            If _frmCube._dt_MesureSelect.Rows.Count > 0 Then
                _Config_ScoreMeasure = _frmCube._dt_MesureSelect.Rows(0)("FieldName")
            Else
                _Config_ScoreMeasure = ""
            End If
        End If

        Dim p_Message As String
        Dim p_Titre As String
        ' An unknown default measure is reported together with the label of the cube's own
        ' default, then replaced by that default. The next save writes the replacement.
        If _frmCube._dt_MesureRef.Rows.Contains(_Config_DefaultMeasure) = False Then
            p_Titre = g_Local.GetText("_#0143", "Ouverture d'un cube")
            p_Message = g_Local.GetText("_#0471", "La mesure par défaut '%1'%/n'est pas définie sur votre poste.%/Elle a été remplacée par '%2'.", _Config_DefaultMeasure, Me._App_Cube.Get_Libelle_Mesure(_App_Cube.Info.Def_Measure_FieldName))
            MsgBox(p_Message, MsgBoxStyle.Exclamation, p_Titre)
            _Config_DefaultMeasure = _App_Cube.Info.Def_Measure_FieldName
        End If

        ' Unlike the default measure, a missing time axis is replaced without any message.
        If _frmCube._dt_AxeTemporel.Rows.Contains(_Config_AxeTemporelName) = False Then
            ' L'axe temporel a été renommé ou supprimé
            _Config_AxeTemporelName = _App_Cube.Info.Def_Time_FieldName

        End If

        ' --------------------------------------------------------------------------------------------------------------------
        ' Mise en forme de l'onglet AVANCE
        _frmCube.rad_AnneeRef_Forcee.Checked = _Config_AnneeRef_Forcee
        ' The two radio buttons are set as a pair and the year box receives the number, so the
        ' Advanced tab shows the loaded values; a year of 0 appears as "0".
        _frmCube.rad_AnneeRef_Encours.Checked = Not _Config_AnneeRef_Forcee
        _frmCube.txt_AnneeRef.BoxText = _Config_AnneeRef
    End Sub

    ''' <summary>
    ''' Writes every _Config_ field to the CONFIGURATION section as text, using the same keys that
    ''' Fichier_Lire_Config reads. The form's Construction_Definir_AnneeRef is called first, before
    ''' the reference-year keys are written.
    ''' </summary>
    Private Sub Fichier_Ecrire_Config()

        _frmCube.Construction_Definir_AnneeRef()

        ' --------------------------------------------------------------------------------------------------------------------
        ' Onglet Connexion
        _Serial.WriteKey(_ctSection_Configuration, "AxeTemporelName", _Config_AxeTemporelName)

        _Serial.WriteKey(_ctSection_Configuration, "Numerotation_Jours", _Config_Numerotation_Jours.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Exercice_Mois", _Config_Exercice_Mois.ToString)

        _Serial.WriteKey(_ctSection_Configuration, "CellWidth", _Config_CellWidth.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "TitleFontSize", _Config_TitleFontSize.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "ColumnAxisFontSize", _Config_ColumnAxisFontSize.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "CellFontSize", _Config_CellFontSize.ToString)

        _Serial.WriteKey(_ctSection_Configuration, "DefaultMeasure", _Config_DefaultMeasure)
        _Serial.WriteKey(_ctSection_Configuration, "ScoreMeasure", _Config_ScoreMeasure)
        _Serial.WriteKey(_ctSection_Configuration, "Classement", _Config_Classement.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "LimiterLignes", _Config_LimiterLignes.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Limite_NbLignes", _Config_Limite_NbLignes.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "CacherUnites", _Config_CacherUnites.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "ColorisationBarres", _Config_ColorisationBarres.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Graphique_IgnorerAutres", _Config_Graphique_IgnorerAutres.ToString)

        ' --------------------------------------------------------------------------------------------------------------------
        ' OnGlet Avance
        _Serial.WriteKey(_ctSection_Configuration, "AnneeRef_Forcee", _Config_AnneeRef_Forcee.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "AnneeRef", _Config_AnneeRef.ToString)

        _Serial.WriteKey(_ctSection_Configuration, "Score_CompAnnee", _Config_Score_CompAnnee.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Score_Progression2", _Config_Score_Progression2.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Score_Progression3", _Config_Score_Progression3.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Score_Progression4", _Config_Score_Progression4.ToString)
        _Serial.WriteKey(_ctSection_Configuration, "Score_Progression5", _Config_Score_Progression5.ToString)

        ' Line breaks in the SQL complement become the token &crlf, which Fichier_Lire_Config
        ' turns back into line breaks.
        _Serial.WriteKey(_ctSection_Configuration, "Filtre_ComplementSQL", _Config_Filtre_ComplementSQL.Replace(vbCrLf, "&crlf"))

    End Sub
#End Region

    ''' <summary>
    ''' Saves directly only when the layout already has a real name and silent mode is requested,
    ''' which is the default. Otherwise it asks for a name first, offering the "new layout" text for
    ''' an unnamed layout and the current name otherwise. Only a save made after the prompt
    ''' refreshes the model lists in the open windows.
    ''' </summary>
    Public Sub Fichier_Enregistrer(Optional ByVal p_SilentMode As Boolean = True)

        If My.Computer.FileSystem.DirectoryExists(_App_Cube.RepertoireSauvegardeCube_TypeCube) = False Then
            My.Computer.FileSystem.CreateDirectory(_App_Cube.RepertoireSauvegardeCube_TypeCube)
        End If

        ' And evaluates both operands; with the default name the prompting branch is taken
        ' whatever p_SilentMode is.
        If Not _Nom_Tableau = _ctFichierDefaut And p_SilentMode Then
            Me.Fichier_Ecrire()
        Else

            Dim IsOk As Boolean
            If _Nom_Tableau = _ctFichierDefaut Then
                ' Cette variable IsOk sert à corriger un bug sous .NET 2.0 : Ne pas déclarer ces lignes dans 1 IF
                IsOk = (Me.Fichier_Saisie_Nom(g_Local.GetText("_#0545", "Nouveau tableau"), False) <> 0)
                If IsOk Then
                    Me.Fichier_Ecrire()
                    Me.Fichier_Raffraichir_Listes()
                End If
            Else
                IsOk = (Me.Fichier_Saisie_Nom(_Nom_Tableau, False) <> 0)
                If IsOk Then
                    Me.Fichier_Ecrire()
                    Me.Fichier_Raffraichir_Listes()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks for a new name in rename mode, writes the layout under it, then deletes the old file.
    ''' If writing throws, the name, path and title are restored from the saved copies, the error is
    ''' shown, and the old file is kept.
    ''' </summary>
    Public Sub Fichier_Renommer()

        Dim file_path As String
        file_path = _Path_Fichier_Tableau
        Dim nom_avant As String = _Nom_Tableau
        Dim titre_avant As String = _frmCube.Text

        Dim IsOk As Boolean
        IsOk = (Me.Fichier_Saisie_Nom(_Nom_Tableau, True) <> 0)
        If IsOk Then
            Try
                Me.Fichier_Ecrire()
            Catch ex As Exception
                _Serial = Nothing
                _Nom_Tableau = nom_avant
                _Path_Fichier_Tableau = file_path
                _frmCube.Text = titre_avant
                Cursor.Current = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Critical, g_Local.GetText("_#0790", "Renommer le tableau"))
                Exit Sub
            End Try
            ' Ne pas supprimer le fichier qui vient d'être écrit (même nom, à la casse près)
            If My.Computer.FileSystem.FileExists(file_path) = True AndAlso String.Compare(file_path, _Path_Fichier_Tableau, True) <> 0 Then
                My.Computer.FileSystem.DeleteFile(file_path)
            End If
            ' Lists are refreshed after the old file is removed, so the other windows list the new
            ' name.
            Me.Fichier_Raffraichir_Listes()
        End If

    End Sub

    ''' <summary>
    ''' Shows the name dialog for save or rename and returns -1 when a name is accepted and 0
    ''' otherwise; callers test for a non-zero result. On acceptance it sets the layout name, the
    ''' path (folder, name and cube extension), the window title and the two display flags chosen in
    ''' the dialog.
    ''' </summary>
    Private Function Fichier_Saisie_Nom(ByVal p_Defaut As String, ByVal p_Renommer As Boolean) As Int16

        Dim frm As New frmDialogNomCubeListe
        If p_Renommer Then
            frm._Titre = g_Local.GetText("_#0790", "Renommer le tableau")
            frm._LabelText = g_Local.GetText("_#0791", "Renommer le tableau sous le nom :")
        Else
            frm._Titre = g_Local.GetText("_#0529", "Enregistrer le tableau")
            frm._LabelText = g_Local.GetText("_#0626", "Enregistrer le tableau sous le nom :")
        End If

        frm.Icon = _frmCube.Icon
        frm._Aff_General = _frmCube._Aff_General
        frm._Aff_Detail_Societe = _frmCube._Aff_Detail_Societe

        frm._Voir_Option_General_Societe = True
        frm.Formulaire_Configurer(True, p_Renommer, p_Defaut, _App_Cube.dt_ListeModeles.Select)

        Dim ret_saisie, message As String
        Dim res As DialogResult

        ' The dialog is shown again for as long as res is Cancel. Picking an existing model other
        ' than the current one (compared ignoring case) asks whether to replace it: Yes accepts,
        ' No ends with 0, and Cancel reopens the dialog.
        Do
            frm.ShowDialog()
            res = frm.DialogResult
            If res = Windows.Forms.DialogResult.OK Then
                If _App_Cube.dt_ListeModeles.Rows.Contains(frm._Nom) AndAlso (String.Compare(frm._Nom, p_Defaut, True) <> 0) Then
                    ret_saisie = g_Local.GetText("_#0627", "Le tableau '%1' existe déjà.", frm._Nom)
                    message = ret_saisie & vbNewLine & g_Local.GetText("_#0628", "Voulez-vous la remplacer ?")
                    res = MsgBox(message, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation)
                End If
            End If
        Loop While res = Windows.Forms.DialogResult.Cancel

        ' OK stands for a new or unchanged name, and Yes for a confirmed replacement; no file is
        ' written or deleted here.
        If res = Windows.Forms.DialogResult.OK Or res = Windows.Forms.DialogResult.Yes Then
            _Nom_Tableau = frm._Nom
            _Path_Fichier_Tableau = _App_Cube.RepertoireSauvegardeCube_TypeCube & "\" & frm._Nom & _App_Cube.ExtensionFichier
            _frmCube.Text = _App_Cube.Info.TitreCube & " - " & _Nom_Tableau
            _frmCube._Aff_General = frm._Aff_General
            _frmCube._Aff_Detail_Societe = frm._Aff_Detail_Societe

            frm.Dispose()
            Return -1
        Else
            frm.Dispose()
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Reloads the cube-model list, the external list of the main window, and that of the company
    ''' detail window when it exists and is visible, then brings this cube window back to the front.
    ''' </summary>
    Private Sub Fichier_Raffraichir_Listes()

        Me._App_Cube.Refresh_Liste_Cubes()
        frmMain.DefInstance.Cube_Externe_Recharger_Liste()
        If Not (frmDetailSociete.DefInstance Is Nothing) Then
            If frmDetailSociete.DefInstance.Visible Then
                frmDetailSociete.DefInstance.Cube_Externe_Recharger_Liste()
            End If
        End If
        Me._frmCube.BringToFront()

    End Sub

#Region "Fonctions de Serialisation et de Sauvegarde"


#Region "Catégories non triables : PageColonne ou PageLigne ou Mesures"
    ''' <summary>
    ''' Reads CATEGORIES lines of the form FieldName=Title, split on '=' into Zone(0) and Zone(1),
    ''' and sets TitleDisplay on the matching _dt_CatRef row. Lines for categories that are no
    ''' longer defined are skipped.
    ''' </summary>
    Private Sub Categories_Deserialiser()

        Dim bln As Boolean
        Dim DataRowFound As dsCubeConfig.dtCubeCategorieRow

        ' Pour tous les Axes de Colonnes
        _Serial.LoadSection(_ctSection_Categories)
        _Serial.Separator = "="
        bln = _Serial.GetFirstSectionLine
        Do Until bln = False
            DataRowFound = DirectCast(_frmCube._dt_CatRef.Rows.Find(_Serial.Zone(0)), dsCubeConfig.dtCubeCategorieRow)
            If Not DataRowFound Is Nothing Then
                DataRowFound.TitleDisplay = _Serial.Zone(1)
            End If

            bln = _Serial.GetNextSectionLine
        Loop

    End Sub

    ''' <summary>
    ''' Writes one CATEGORIES key per reference category that passes the non-zero TitleDisplay test,
    ''' using the field name as the key and the title as the value.
    ''' </summary>
    Private Sub Categories_Serialiser()

        Dim category As String = ""

        ' Pour tous les Axes de Colonnes
        For Each DatarowFound As dsCubeConfig.dtCubeCategorieRow In _frmCube._dt_CatRef.Rows
            If (DatarowFound.TitleDisplay) <> 0 Then
                category = DatarowFound.TitleDisplay
                _Serial.WriteKey(_ctSection_Categories, DatarowFound.FieldName, category)
            End If
        Next

    End Sub

#End Region

#Region "Categories triables : Page Colonne, Page Ligne et Donnees Additionnelles"

    ''' <summary>
    ''' Clears the ten filter slots, puts the company context back into slot 0, then reads SELECTION
    ''' lines. A key of the form index#field targets a given slot: 3#cod_produit with value
    ''' A&amp;equal;B fills slot 3 for cod_produit with A=B. Keys without '#' are passed to
    ''' Selection_Remplir_Slot_Filtre without a slot index.
    ''' </summary>
    Private Sub Selection_Deserialiser()
        Dim critere As String
        Dim valeur As String
        Dim bln As Boolean

        Dim Ope As Int32
        Dim Index As Int32
        ' Cancel starts True. Once a slot-0 entry is met while the form was opened from a company
        ' record, it stays False for every following line, which sends those lines to
        ' Selection_Remplir_Slot_Filtre with False instead of to their saved slot.
        Dim Cancel As Boolean = True

        With _frmCube
            For i As Integer = 0 To 9
                ._tab_txt_Filtre(i).Tag = ""
                ._tab_txt_Filtre(i).LabelText = ""
                ._tab_txt_Filtre(i).BoxText = ""
            Next i

            If ._Contexte_AppelDepuisFicheSociete Then
                ' Le contexte est un code ou un ID de société ?
                If ._Contexte_IdSociete > -1 Then
                    .Selection_Remplir_FilterTextBox(0, "id_societe", ._Contexte_IdSociete.ToString)
                Else
                    .Selection_Remplir_FilterTextBox(0, "cod_societe", ._Contexte_CodeSociete)
                End If

            End If
        End With

        ' Pour toutes les Categories en selection
        _Serial.LoadSection(_ctSection_Selection)
        _Serial.Separator = "="
        bln = _Serial.GetFirstSectionLine
        Do Until bln = False

            critere = _Serial.Zone(0)
            Index = critere.IndexOf("#")
            valeur = _Serial.Zone(1)
            ' '=' separates key from value on each line, so values store it as &equal;, the escape
            ' applied by Selection_Serialiser.
            valeur = valeur.Replace("&equal;", "=")

            If Index > -1 Then
                Ope = Val(critere.Substring(0, Index))
                If _frmCube._Contexte_AppelDepuisFicheSociete AndAlso Ope = 0 Then Cancel = False
                If Cancel Then _frmCube.Selection_Remplir_FilterTextBox(Ope, critere.Substring(Index + 1), valeur) Else _frmCube.Selection_Remplir_Slot_Filtre(critere.Substring(Index + 1), valeur, False)
            Else
                _frmCube.Selection_Remplir_Slot_Filtre(critere, valeur)
            End If

            bln = _Serial.GetNextSectionLine
        Loop

        ' Type d'objet
        Select Case _Contexte_TypeCube

            ' Type-specific check boxes are stored in the TABLEAU section, not SELECTION. The
            ' second argument is used when a value is empty, and cube types not listed restore
            ' none.
            Case eTypeCube.Commande, eTypeCube.Facture
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_commerciale, True)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_production, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_Autre, False)
            Case eTypeCube.Devis
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Devis_accepte, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Devis_renouvellement, False)
            Case eTypeCube.Prixrevient
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_commerciale, True)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_production, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_Autre, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_dossier_histo, True)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_dossier_clos, False)
            Case eTypeCube.CRMOpport
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Ouvert, True)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Gagne, True)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Perdu, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Abandon, False)
                ' The opportunity stage combo is restored by value and falls back to index 0 when
                ' the value is empty or not found.
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.cbo_Opport_Etape, False)
                Fichier_Deserialiser_Controle(_ctSection_Tableau, _frmCube.trk_Opport_Probabilite)

        End Select

    End Sub

    ''' <summary>
    ''' Writes each used filter slot as index#field=value, with '=' escaped as &amp;equal;. Slot 0
    ''' is skipped when the form was opened from a company record, because both the reader and the
    ''' empty-layout reset refill it from that context. The type-specific check boxes follow,
    ''' mirroring Selection_Deserialiser.
    ''' </summary>
    Private Sub Selection_Serialiser()
        Dim critere As String

        With _frmCube
            For i As Integer = 0 To 9
                If Not String.IsNullOrEmpty(CStr(._tab_txt_Filtre(i).Tag)) Then
                    If i > 0 OrElse Not ._Contexte_AppelDepuisFicheSociete Then
                        critere = ._tab_txt_Filtre(i).BoxText
                        critere = critere.Replace("=", "&equal;")
                        _Serial.WriteKey(_ctSection_Selection, i.ToString & "#" & ._tab_txt_Filtre(i).Tag, critere)
                    End If
                End If
            Next i
        End With

        ' Type d'objet
        Select Case _Contexte_TypeCube

            Case eTypeCube.Commande, eTypeCube.Facture
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_commerciale)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_production)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_Autre)
            Case eTypeCube.Devis
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Devis_accepte)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Devis_renouvellement)
            Case eTypeCube.Prixrevient
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_commerciale)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_production)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_Autre)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_dossier_histo)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Cde_dossier_clos)
            Case eTypeCube.CRMOpport
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Ouvert)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Gagne)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Perdu)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.chk_Opport_Abandon)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.cbo_Opport_Etape, False)
                Fichier_Serialiser_Controle(_ctSection_Tableau, _frmCube.trk_Opport_Probabilite)

        End Select

    End Sub



#End Region

#Region "Mesure Triable et options  : emplacement  total_N,.....+ Total_N +   "

    ''' <summary>
    ''' Writes the 15 option flags of each non-generic reference measure as True/False text joined
    ''' by ';', in a fixed order: 3 distribution, 6 progression, 3 cumulative and 3
    ''' cumulative-distribution flags. It then writes the selected measures under keys 0, 1, 2 and
    ''' so on, in the order of the view sorted by PositionSelect, so each key is a display position.
    ''' </summary>
    Private Sub Mesure_Serialiser()
        Dim MeasureRow As dsCubeConfig.dtCubeMesureRow
        Dim valeur As String = ""
        Dim i As Int32

        For Each MeasureRow In Me._frmCube._dt_MesureRef.Select("Generic=False")
            valeur = CStr(MeasureRow.Repart_N) & ";" & CStr(MeasureRow.Repart_N1) & ";" & CStr(MeasureRow.Repart_N2) & ";" & CStr(MeasureRow.Prog_N_N1) & ";" & CStr(MeasureRow.Prog_N_N1_pourcent) & ";" & CStr(MeasureRow.Prog_N_N2) & ";" & CStr(MeasureRow.Prog_N_N2_pourcent) & ";" & CStr(MeasureRow.Prog_N1_N2) & ";" & CStr(MeasureRow.Prog_N1_N2_pourcent) & ";" & CStr(MeasureRow.Cumul_N) & ";" & CStr(MeasureRow.Cumul_N1) & ";" & CStr(MeasureRow.Cumul_N2) & ";" & CStr(MeasureRow.RepartCumul_N) & ";" & CStr(MeasureRow.RepartCumul_N1) & ";" & CStr(MeasureRow.RepartCumul_N2)
            _Serial.WriteKey(_ctSection_Mesures, MeasureRow.FieldName, valeur)
        Next

        ' Pour toutes les Mesures en selection
        For i = 0 To _frmCube._dv_MesureSelect.Count - 1
            MeasureRow = CType(Me._frmCube._dv_MesureSelect(i).Row, dsCubeConfig.dtCubeMesureRow)
            _Serial.WriteKey(_ctSection_MesuresSelect, i.ToString, MeasureRow.FieldName)
        Next

    End Sub

    ''' <summary>
    ''' Restores option flags onto the reference rows, then rebuilds the available and selected
    ''' measure tables from the reference. The available table is a full copy; the selected table is
    ''' an empty clone with a view sorted by PositionSelect. Each MESURESSELECT entry moves its
    ''' measure from available to selected with the stored position, and unknown measures are
    ''' reported and skipped.
    ''' </summary>
    Private Sub Mesure_Deserialiser()

        Dim booleen As Boolean
        Dim MeasureRow As dsCubeConfig.dtCubeMesureRow
        Dim ValeurArray() As String
        Dim p_Titre As String
        Dim p_Message As String

        _Serial.LoadSection(_ctSection_Mesures)
        _Serial.Separator = "="
        booleen = _Serial.GetFirstSectionLine
        Do Until booleen = False


            MeasureRow = CType(_frmCube._dt_MesureRef.Rows.Find(_Serial.Zone(0)), dsCubeConfig.dtCubeMesureRow)

            If Not MeasureRow Is Nothing Then
                ValeurArray = _Serial.Zone(1).Split(";"c)
                ' A line needs at least 9 values for the distribution and progression flags and 15
                ' for the cumulative ones. A 9-value line leaves the cumulative flags unchanged,
                ' and CBool reads the True/False text written by Mesure_Serialiser.
                If ValeurArray.GetUpperBound(0) >= 8 Then
                    MeasureRow.Repart_N = CBool(ValeurArray(0))
                    MeasureRow.Repart_N1 = CBool(ValeurArray(1))
                    MeasureRow.Repart_N2 = CBool(ValeurArray(2))
                    MeasureRow.Prog_N_N1 = CBool(ValeurArray(3))
                    MeasureRow.Prog_N_N1_pourcent = CBool(ValeurArray(4))
                    MeasureRow.Prog_N_N2 = CBool(ValeurArray(5))
                    MeasureRow.Prog_N_N2_pourcent = CBool(ValeurArray(6))
                    MeasureRow.Prog_N1_N2 = CBool(ValeurArray(7))
                    MeasureRow.Prog_N1_N2_pourcent = CBool(ValeurArray(8))
                End If
                If ValeurArray.GetUpperBound(0) >= 14 Then
                    MeasureRow.Cumul_N = CBool(ValeurArray(9))
                    MeasureRow.Cumul_N1 = CBool(ValeurArray(10))
                    MeasureRow.Cumul_N2 = CBool(ValeurArray(11))
                    MeasureRow.RepartCumul_N = CBool(ValeurArray(12))
                    MeasureRow.RepartCumul_N1 = CBool(ValeurArray(13))
                    MeasureRow.RepartCumul_N2 = CBool(ValeurArray(14))
                End If

            End If


            booleen = _Serial.GetNextSectionLine
        Loop

        With Me._frmCube
            ' Construire les datasets des Mesures affichées
            ' สำคัญ สำคัญ สำคัญ สำคัญ สำคัญ สำคัญ
            ' Attention, il faut re-créer l'instance, sinon les flèches sont deux fois trop nombreuses.
            ' สำคัญ สำคัญ สำคัญ สำคัญ สำคัญ สำคัญ
            ._dt_MesureDispo = CType(._dt_MesureRef.Copy, dsCubeConfig.dtCubeMesureDataTable)
            ._dt_MesureDispo.TableName = "_dt_MesureDispo"
            ' Clone copies only the schema, so the selected table starts empty and is filled by
            ' ImportRow below.
            ._dt_MesureSelect = CType(._dt_MesureRef.Clone, dsCubeConfig.dtCubeMesureDataTable)
            ._dt_MesureSelect.TableName = "_dt_MesureSelect"
            ._dv_MesureSelect = New DataView(._dt_MesureSelect)
            ._dv_MesureSelect.Sort = "PositionSelect"

            _Serial.LoadSection(_ctSection_MesuresSelect)
            _Serial.Separator = "="
            booleen = _Serial.GetFirstSectionLine
            Do Until booleen = False

                ' Dans le cas où la mesure aurait été supprimée, on n'en tient pas compte.
                ' (Car l'index MesureRef est FieldName, ainsi on doit avoir le fieldname en clé primaire et la position en zone)
                MeasureRow = CType(._dt_MesureDispo.Rows.Find(_Serial.Zone(1)), dsCubeConfig.dtCubeMesureRow)

                If Not (MeasureRow Is Nothing) Then
                    ' Here Zone(0) is the position and Zone(1) the field name, the reverse of the
                    ' MESURES layout. The position is set before ImportRow so the imported copy
                    ' carries it, and the row then leaves the available table.
                    MeasureRow.PositionSelect = CInt(_Serial.Zone(0))
                    ._dt_MesureSelect.ImportRow(MeasureRow)
                    ._dt_MesureDispo.Rows.Remove(MeasureRow)
                Else
                    p_Titre = g_Local.GetText("_#0143", "Ouverture d'un cube")
                    p_Message = g_Local.GetText("_#0566", "La mesure '%1'%/n'est pas définie sur votre poste et a été ignorée.", Me._App_Cube.Get_Libelle_Mesure(_Serial.Zone(1)))
                    MsgBox(p_Message, MsgBoxStyle.Exclamation, p_Titre)
                End If

                booleen = _Serial.GetNextSectionLine
            Loop

        End With

    End Sub

#End Region


#Region "Function de Serialisation de controles"

#Region "Section de Serialisation"
    ''' <summary>
    ''' Each serialise overload writes one key named after the control into the given section, and
    ''' the matching Fichier_Deserialiser_Controle overload reads that same key. A panel stores its
    ''' Tag.
    ''' </summary>
    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_panel As Panel)
        _Serial.WriteKey(p_Section, p_panel.Name, p_panel.Tag)
    End Sub


    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_TextBox As Controls.VSTextBox)
        _Serial.WriteKey(p_Section, p_TextBox.Name, p_TextBox.BoxText)
    End Sub

    ''' <summary>
    ''' Dates are written as text through DateTimeToISO and parsed back with CDate when read.
    ''' </summary>
    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_DateBox As Controls.VSDateTimeBox)
        _Serial.WriteKey(p_Section, p_DateBox.Name, DateTimeToISO(p_DateBox.BoxDate))
    End Sub

    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_CheckBox As CheckBox)
        _Serial.WriteKey(p_Section, p_CheckBox.Name, p_CheckBox.Checked.ToString)
    End Sub

    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_Radio As RadioButton)
        _Serial.WriteKey(p_Section, p_Radio.Name, p_Radio.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Combos are written either by index or by value member. With nothing selected, an empty value
    ''' is written, which the reader turns into index 0.
    ''' </summary>
    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_Cbo As Controls.VSComboBox, ByVal p_ByIndex As Boolean)
        Dim value As String
        If p_Cbo.SelectedItem Is Nothing Then
            value = ""
            _Serial.WriteKey(p_Section, p_Cbo.Name, value)
            Exit Sub
        End If
        If p_ByIndex Then
            value = p_Cbo.SelectedIndex.ToString
            _Serial.WriteKey(p_Section, p_Cbo.Name, value)
        Else
            value = p_Cbo.SelectedValueMember.ToString
            _Serial.WriteKey(p_Section, p_Cbo.Name, value)
        End If

    End Sub

    ''' <summary>
    ''' Writes the string array behind the selected index in _RowSortValue, joined by ';', after
    ''' turning the localized total, value and distribution labels into codes. For example, {Total
    ''' général, Ventes} becomes REPORT_SUM;Ventes when that is the current grand-total text. With
    ''' no selection, ";;" is written.
    ''' </summary>
    Private Sub Fichier_Serialiser_Combo_Sort(ByVal p_Section As String, ByVal p_Cbo As Controls.VSComboBox)
        Dim value As String
        Dim v_Array() As String
        Dim index As Int32

        If p_Cbo.SelectedItem Is Nothing Then
            value = ";;"
            _Serial.WriteKey(p_Section, p_Cbo.Name, value)
            Exit Sub
        Else
            v_Array = CType(_frmCube._RowSortValue.Item(p_Cbo.SelectedIndex), String())
            For index = 0 To v_Array.GetUpperBound(0)
                v_Array(index) = Convertir_Libelle_Code(v_Array(index))
            Next
            value = String.Join(";", v_Array)
            _Serial.WriteKey(p_Section, p_Cbo.Name, value)
            Exit Sub
        End If

    End Sub

    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_Upd As NumericUpDown)
        _Serial.WriteKey(p_Section, p_Upd.Name, p_Upd.Value.ToString)
    End Sub

    ''' <summary>
    ''' A tree view stores the Tag of its selected node, or an empty value when nothing is selected.
    ''' </summary>
    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_tvw As TreeView)
        Dim value As String
        If p_tvw.SelectedNode Is Nothing Then
            value = ""
            _Serial.WriteKey(p_Section, p_tvw.Name, value)
            Exit Sub
        End If
        _Serial.WriteKey(p_Section, p_tvw.Name, p_tvw.SelectedNode.Tag)

    End Sub

    Private Sub Fichier_Serialiser_Controle(ByVal p_Section As String, ByVal p_trk As TrackBar)
        _Serial.WriteKey(p_Section, p_trk.Name, p_trk.Value.ToString)
    End Sub
#End Region

#Region "Section de DeSerialisation"
    ''' <summary>
    ''' In the deserialise overloads, an empty stored value gives a fixed default: unchecked for
    ''' radios, the caller's default for check boxes, 1 for up-downs, 0 for track bars, index 0 for
    ''' combos, a null date for date boxes and no selection for tree views. The panel overload only
    ''' returns the Tag text, and Fichier_Lire decides whether to add the axis.
    ''' </summary>
    Private Function Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_panel As Panel) As String

        Return _Serial.ReadKey(p_Section, p_panel.Name)
    End Function

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_TextBox As Controls.VSTextBox)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_TextBox.Name)

        p_TextBox.BoxText = value

    End Sub

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_DateBox As Controls.VSDateTimeBox)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_DateBox.Name)

        If value.Length = 0 Then
            p_DateBox.SetNullDate()
        Else
            p_DateBox.BoxDate = CDate(value)
        End If
    End Sub

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_CheckBox As CheckBox, Optional ByVal p_Defaut As Boolean = False)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_CheckBox.Name)
        If value.Length = 0 Then
            p_CheckBox.Checked = p_Defaut
        Else
            p_CheckBox.Checked = CBool(value)
        End If


    End Sub

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_Radio As RadioButton)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_Radio.Name)
        If value.Length = 0 Then
            p_Radio.Checked = False
        Else
            p_Radio.Checked = CBool(value)
        End If
    End Sub

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_Upd As NumericUpDown)
        Dim Value As String
        Value = _Serial.ReadKey(p_Section, p_Upd.Name)

        If Value.Length = 0 Then
            p_Upd.Value = 1
        Else
            ' Val reads the leading number, so "3" gives 3 and non-numeric text gives 0, before
            ' CDec converts it for the control.
            p_Upd.Value = CDec(Val(Value))
        End If


    End Sub

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_cbo As Controls.VSComboBox, ByVal p_ByIndex As Boolean)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_cbo.Name)

        If value.Length = 0 Then
            p_cbo.SelectedIndex = 0
            Exit Sub
        End If
        If p_ByIndex Then
            ' By index, the stored number is used directly. By value, SelectedValue is tried, and
            ' either an exception or an unmatched value (SelectedValue is Nothing) falls back to
            ' index 0.
            p_cbo.SelectedIndex = CInt(Val(value))
        Else
            Try
                p_cbo.SelectedValue = value
            Catch
                p_cbo.SelectedIndex = 0
            End Try
            If p_cbo.SelectedValue Is Nothing Then p_cbo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Handles three stored forms. Empty or ";;" selects index 0. A value without ';' is looked up
    ''' as an item with GetIndexOf, falling back to 0. Otherwise the codes are turned back into
    ''' current localized labels and compared with each joined entry of _RowSortValue:
    ''' REPORT_SUM;Ventes becomes Total général;Ventes and selects the first entry that equals it.
    ''' </summary>
    Private Sub Fichier_Deserialiser_Combo_Sort(ByVal p_Section As String, ByVal p_cbo As Controls.VSComboBox)
        ' On commence par déserialiser la valeur actuelle de la Combo
        Dim value As String
        value = _Serial.ReadKey(p_Section, p_cbo.Name)

        ' Si rien n'a été trouvé, on se place sur le premier élément.
        If value.Length = 0 OrElse value = ";;" Then
            p_cbo.SelectedIndex = 0
            Exit Sub
        End If

        ' Si l'info sérialisée est présente, mais qu'il ne s'agit pas d'une combo
        ' multi-catégories, on recherche directement l'élément.
        Dim index As Int32
        If value.IndexOf(";") = -1 Then
            p_cbo.SelectedIndex = p_cbo.GetIndexOf(value)
            If p_cbo.SelectedIndex = -1 Then p_cbo.SelectedIndex = 0
            Exit Sub
        End If

        ' Si pas encore de sortie => c'est un couple ?
        Dim v_Array() As String = value.Split(";"c)
        For index = 0 To v_Array.GetUpperBound(0)
            v_Array(index) = Convertir_Code_Libelle(v_Array(index))
        Next
        value = String.Join(";", v_Array)

        ' si on a la chance que la combo soit dans l'ordre d'origine
        p_cbo.SelectedIndex = 0 ' Force un raffraichissement des autres champs dépendants
        For index = 0 To _frmCube._RowSortValue.Count - 1
            v_Array = CType(_frmCube._RowSortValue.Item(index), String())
            If (String.Join(";", v_Array) = value) Then
                ' A match whose index is beyond the combo's item count ends the search, leaving
                ' index 0 selected.
                If index >= p_cbo.Items.Count Then
                    ' Exemple : toutes les lignes sont supprimées par scénario, puis il se produit un zoom spécifique
                    Exit For
                Else
                    p_cbo.SelectedIndex = index
                    Exit Sub
                End If

            End If
        Next

    End Sub


    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_tvw As TreeView)
        Dim Value As String

        Value = _Serial.ReadKey(p_Section, p_tvw.Name)

        If Value.Length = 0 Then
            p_tvw.SelectedNode = Nothing
        Else

            p_tvw.SelectedNode = Fichier_Deserialiser_Controle_TreeNodes(p_tvw.Nodes, Value)
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search that tests each node before its children and returns the first node whose
    ''' Tag equals p_Value, or Nothing when no node matches.
    ''' </summary>
    Private Function Fichier_Deserialiser_Controle_TreeNodes(ByVal p_Nodes As TreeNodeCollection, ByVal p_Value As String) As TreeNode

        Dim ObjectNode As TreeNode
        Dim ReturnNode As TreeNode = Nothing

        For Each ObjectNode In p_Nodes
            If ObjectNode.Tag = p_Value Then
                ReturnNode = ObjectNode
                Exit For
            Else
                ReturnNode = Fichier_Deserialiser_Controle_TreeNodes(ObjectNode.Nodes, p_Value)
                If ReturnNode IsNot Nothing Then
                    Exit For
                End If
            End If
        Next

        Return ReturnNode
    End Function

    Private Sub Fichier_Deserialiser_Controle(ByVal p_Section As String, ByVal p_trk As TrackBar)
        Dim value As String

        value = _Serial.ReadKey(p_Section, p_trk.Name)

        If value.Length = 0 Then
            p_trk.Value = 0
        Else
            ' Val then CInt, so "40" gives 40 and a non-numeric value gives 0.
            p_trk.Value = CInt(Val(value))
        End If
    End Sub


#End Region

#End Region

#End Region

#Region "Fonctions Publiques pour Affichage"

#Region "Dates"

    ''' <summary>
    ''' Returns a new line naming the fiscal year span, or an empty string as soon as any year,
    ''' quarter or month filter box has text. Offset 3 gives a start month of 4 and an end of 15,
    ''' reduced to 3: April to March. Offset -3 gives 13-3=10 and 21-12=9: October to September.
    ''' Offset 0 gives January to December.
    ''' </summary>
    Public Function Get_Libelle_Exercice_Comptable() As String
        Dim p_Mois_Debut As Int32
        Dim p_Mois_Fin As Int32

        With _frmCube
            If Not String.IsNullOrEmpty(.txt_FiltreAnneeDeb.Text) OrElse _
                Not String.IsNullOrEmpty(.txt_FiltreAnneeFin.Text) OrElse _
                Not String.IsNullOrEmpty(.txt_FiltreTrimestreDeb.Text) OrElse _
                    Not String.IsNullOrEmpty(.txt_FiltreTrimestreFin.Text) OrElse _
                        Not String.IsNullOrEmpty(.txt_FiltreMoisDeb.Text) OrElse _
                            Not String.IsNullOrEmpty(.txt_FiltreMoisFin.Text) Then
                Return ""
            End If
        End With

        If _Config_Exercice_Mois < 0 Then
            p_Mois_Debut = 13 + _Config_Exercice_Mois
        Else
            p_Mois_Debut = 1 + _Config_Exercice_Mois
        End If
        p_Mois_Fin = p_Mois_Debut + 11
        If p_Mois_Fin > 12 Then p_Mois_Fin = p_Mois_Fin - 12

        Return vbNewLine & g_Local.GetText("_#0951", "Exercice comptable de %1 à %2", _DateTimeInfo.GetMonthName(p_Mois_Debut), _DateTimeInfo.GetMonthName(p_Mois_Fin))
    End Function

    ''' <summary>
    ''' Maps a position in the fiscal year, from 1 to 12, to its calendar month name, wrapping once
    ''' in either direction; other inputs give an empty string. With offset 3, month 11 gives 14,
    ''' reduced to 2 (February). With offset -3, month 2 gives -1, raised to 11 (November).
    ''' </summary>
    Public Function Get_Libelle_Mois_Comptable(ByVal p_Mois As Int32) As String
        Dim mois_compta As Int32

        If p_Mois < 1 OrElse p_Mois > 12 Then Return ""
        mois_compta = p_Mois + _Config_Exercice_Mois
        If mois_compta < 1 Then
            mois_compta += 12
        ElseIf mois_compta > 12 Then
            mois_compta -= 12
        End If

        Return _DateTimeInfo.GetMonthName(mois_compta)

    End Function

    ''' <summary>
    ''' Gives the label for a filter code. Date codes get calendar labels when the fiscal offset is
    ''' 0, and fiscal labels for year, quarter and month otherwise; week and day labels are the same
    ''' in both cases. Any other code is looked up as a category label.
    ''' </summary>
    Public Function Get_Libelle_Filtre(ByVal p_code As String) As String
        Select Case _Config_Exercice_Mois
            Case 0
                Select Case p_code
                    Case "Date-Y" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-Y0" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-Y1" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-Y2" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-Y0-Y1" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-Y0-Y1-Y2" : Return g_Local.GetText("_#0595", "Année")
                    Case "Date-QQ", "Date-QQY" : Return g_Local.GetText("_#0794", "Trimestre")
                    Case "Date-MMM", "Date-MMMY" : Return g_Local.GetText("_#0687", "Mois")
                    Case "Date-W" : Return g_Local.GetText("_#0795", "Semaine")
                    Case "Date-D" : Return g_Local.GetText("_#0775", "Jour")
                    Case Else ' Autres Filtres
                        Return _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code)
                End Select
            Case Else
                Select Case p_code
                    Case "Date-Y" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-Y0" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-Y1" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-Y2" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-Y0-Y1" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-Y0-Y1-Y2" : Return g_Local.GetText("_#0952", "Exercice comptable")
                    Case "Date-QQ", "Date-QQY" : Return g_Local.GetText("_#0953", "Trimestre comptable")
                    Case "Date-MMM", "Date-MMMY" : Return g_Local.GetText("_#0954", "Mois comptable")
                    Case "Date-W" : Return g_Local.GetText("_#0795", "Semaine")
                    Case "Date-D" : Return g_Local.GetText("_#0775", "Jour")
                    Case Else ' Autres Filtres
                        Return _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code)
                End Select
        End Select
    End Function

#End Region

#Region "Mesures"

    ''' <summary>
    ''' Gives the unit label for a measure style. The amount style returns the literal "Euros"
    ''' without localization, and any style not listed gets the quantity label.
    ''' </summary>
    Public Function Get_Libelle_CubeStyle(ByVal p_Id_Style As eCubeStyleMesure) As String
        Select Case p_Id_Style
            Case eCubeStyleMesure.mesure_montant : Return "Euros"
            Case eCubeStyleMesure.mesure_pourcentage : Return g_Local.GetText("_#0551", "Pourcentage")
            Case eCubeStyleMesure.mesure_surface : Return g_Local.GetText("_#0895", "Mètres carrés")
            Case eCubeStyleMesure.mesure_poids_tonnes : Return g_Local.GetText("_#1029", "Tonnes")
            Case eCubeStyleMesure.mesure_poids_kg : Return g_Local.GetText("_#1030", "Kilogrammes")
            Case eCubeStyleMesure.mesure_grammage : Return g_Local.GetText("_#0923", "Grammage")
            Case eCubeStyleMesure.mesure_heures : Return g_Local.GetText("_#0413", "Heures")
            Case eCubeStyleMesure.mesure_jours : Return g_Local.GetText("_#0792", "Jours")
            Case Else : Return g_Local.GetText("_#0909", "Quantité")
        End Select
    End Function

#End Region

#Region "Tri"

    Private Function Convertir_Libelle_Code(ByVal p_Libelle As String) As String
        Select Case p_Libelle
            Case _Text_Total_General : Return _ct_Total_General
            Case _Text_Valeur : Return _ct_Valeur
            Case _Text_Repartition : Return _ct_Repartition
            Case Else : Return p_Libelle
        End Select
    End Function

    Private Function Convertir_Code_Libelle(ByVal p_Code As String) As String
        Select Case p_Code
            Case _ct_Total_General : Return _Text_Total_General
            Case _ct_Valeur : Return _Text_Valeur
            Case _ct_Repartition : Return _Text_Repartition
            Case Else : Return p_Code
        End Select
    End Function

#End Region
#End Region

#Region "fonctions publiques pour Export tableur (Soucieux)"


#Region "Fonctions puliques pour Export Tableur (COM Office) (Soucieuses)"

#Region "Format"
    ' ===============================
    Public Function Get_ExcelFormat(ByVal p_Id_Style As eCubeStyleMesure, ByVal p_Nb_Decimales As Int16) As String
        ' Renvoi le format d'affichage Excel adapté
        ' ==========================================
        Dim str_format As String

        ' Builds a spreadsheet number format from the captured separators. The percent style
        ' ignores p_Nb_Decimales and always has two decimals, for example "0,00%" with a comma
        ' decimal. With 0 decimals and a space group separator the result is "# ##0;-# ##0;0".
        ' With 2 decimals, '.' and ',' it is "#,##0.00;-#,##0.00;#,##0.00", where the third
        ' section formats zero.
        If p_Id_Style = eCubeStyleMesure.mesure_pourcentage Then
            str_format = "0" & _Export_PointDecimal & "00%"
            Return str_format
        ElseIf p_Nb_Decimales = 0 Then
            str_format = "#" & _Export_SepMilliers & "##0"
            Return str_format & ";-" & str_format & ";0"
        Else
            str_format = "#" & _Export_SepMilliers & "##0" & _Export_PointDecimal & StrDup(p_Nb_Decimales, "0")
            Return str_format & ";-" & str_format & ";" & str_format
        End If

    End Function

#End Region

#Region "Export Tableur"
    ' ==================
    Public Sub Tableur_Exporter()
        ' Export du tableau vers Excel ou OpenOffice en fonction de la config

        ' Point d'embrayage
        If _oBag.UserGlobalSettings.Tableur = eLogiciel.Excel Then
            ' The same Tableur setting chose the separators in the constructor, so the export
            ' route and the number formats are decided by one setting.
            Call f_Excel_Exporter()
        Else
            Call f_OpenOffice_Exporter()
        End If

    End Sub

    ' ==================================================
    Private Sub f_Excel_Exporter()
        ' Export du tableau du cube (table de rapport) vers Excel
        ' ==================================================
        Dim l_Table As DataTable = _frmCube.vs_Cube.ReportTable
        ' Late-bound COM automation through Object. Row 1 holds column captions, table row i goes
        ' to sheet row i+2 and column j to j+1, and DBNull cells stay blank. l_Ligne, l_Col and
        ' l_Chaine keep the last position and text so the error box can show where the export
        ' stopped.
        Dim l_Ligne As Integer = 0
        Dim l_Col As Integer = 0
        Dim l_Chaine As String = ""

        ' With no report table there is nothing to export, and the method returns without a
        ' message.
        If l_Table Is Nothing Then Exit Sub
        Try
            _Phase_Tableur = "CreateObject"
            Dim l_Excel As Object = CreateObject("Excel.Application")
            _Phase_Tableur = "Workbooks.Add"
            Dim l_Feuille As Object = l_Excel.Workbooks.Add().Worksheets(1)

            _Phase_Tableur = "Cells"
            ' Ligne 1 : le titre des colonnes ; ensuite une ligne par ligne du tableau
            For l_Col = 0 To l_Table.Columns.Count - 1
                l_Chaine = l_Table.Columns(l_Col).Caption
                l_Feuille.Cells(1, l_Col + 1).Value = l_Chaine
            Next
            For l_Ligne = 0 To l_Table.Rows.Count - 1
                For l_Col = 0 To l_Table.Columns.Count - 1
                    If Not IsDBNull(l_Table.Rows(l_Ligne)(l_Col)) Then
                        l_Chaine = CStr(l_Table.Rows(l_Ligne)(l_Col))
                        l_Feuille.Cells(l_Ligne + 2, l_Col + 1).Value = l_Table.Rows(l_Ligne)(l_Col)
                    End If
                Next
            Next

            _Phase_Tableur = "Visible"
            ' The spreadsheet window is only made visible after every cell has been filled.
            l_Excel.Visible = True
        Catch ex As Exception
            f_Message_Erreur_Exception_Export(ex, l_Ligne, l_Col, l_Chaine, _Nom_Tableur)
        End Try

    End Sub

    ' ============================================================
    Private Sub f_OpenOffice_Exporter()
        ' Export du tableau du cube vers OpenOffice : un fichier CSV ouvert par le tableur du poste
        ' ============================================================
        Dim l_Table As DataTable = _frmCube.vs_Cube.ReportTable
        ' Writes the report table to cube.csv in the temp folder, replacing any earlier export,
        ' then opens it with the program associated with that file type. Fields are separated by
        ' ';' and always quoted, with inner quotes doubled, so 12"x4 becomes "12""x4"; DBNull
        ' becomes an empty quoted field. The text is written as UTF-8.
        Dim l_Ligne As Integer = 0
        Dim l_Col As Integer = 0
        Dim l_Chaine As String = ""

        If l_Table Is Nothing Then Exit Sub
        Try
            _Phase_Tableur = "CSV"
            Dim l_Fichier As String = IO.Path.Combine(IO.Path.GetTempPath, "cube.csv")
            Dim l_Texte As New System.Text.StringBuilder
            ' One buffer of column-count strings is reused for the header and for every row before
            ' joining.
            Dim l_Valeurs(l_Table.Columns.Count - 1) As String
            For l_Col = 0 To l_Table.Columns.Count - 1
                l_Valeurs(l_Col) = """" & l_Table.Columns(l_Col).Caption.Replace("""", """""") & """"
            Next
            l_Texte.AppendLine(String.Join(";", l_Valeurs))
            For l_Ligne = 0 To l_Table.Rows.Count - 1
                For l_Col = 0 To l_Table.Columns.Count - 1
                    l_Chaine = If(IsDBNull(l_Table.Rows(l_Ligne)(l_Col)), "", CStr(l_Table.Rows(l_Ligne)(l_Col)))
                    l_Valeurs(l_Col) = """" & l_Chaine.Replace("""", """""") & """"
                Next
                l_Texte.AppendLine(String.Join(";", l_Valeurs))
            Next
            IO.File.WriteAllText(l_Fichier, l_Texte.ToString, System.Text.Encoding.UTF8)

            _Phase_Tableur = "Process.Start"
            Process.Start(l_Fichier)
        Catch ex As Exception
            f_Message_Erreur_Exception_Export(ex, l_Ligne, l_Col, l_Chaine, _Nom_Tableur)
        End Try

    End Sub

    ' ================================================
    Friend Sub f_Message_Erreur_Exception_Export(ByVal p_Exception As System.Exception, ByVal p_NumLigne As Integer, _
                                                ByVal p_NumCol As Integer, ByVal p_Chaine As String, ByVal p_StrVersion_Tableur As String)
        ' Affichage d'un message d'erreur lors de l'export Tableur
        ' ================================================

        Dim l_Message As String = ""
        ' Builds the critical error box. The title carries the spreadsheet name passed in, and the
        ' body carries the phase from _Phase_Tableur, the last row, column and string, then the
        ' exception text. Row and Col are table indexes counted from 0, not sheet positions.
        Dim l_Titre As String = ""

        l_Titre = g_Local.GetText("_#0552", "Export du tableau")
        l_Titre = l_Titre & " (" & p_StrVersion_Tableur & ")"
        l_Message = "Internal Error : Export " & _Nom_Tableur & "-->" & _Phase_Tableur
        l_Message = l_Message & vbNewLine & " Row=" & p_NumLigne _
                        & ";Col=" & p_NumCol & ";String=" & p_Chaine

        l_Message = l_Message & vbNewLine & p_Exception.Message

        MsgBox(l_Message, MsgBoxStyle.Critical, l_Titre)

    End Sub

    ' =====================================================
    Private Sub f_Excel_Initialiser_Format()
        ' initialise les variables de formatage pour l'export Excel
        ' =====================================================

        _Nom_Tableur = "Excel"

        ' Format Langue pour Excel
        _Export_PointDecimal = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        ' NumberFormatInfo.CurrentInfo reflects the current culture, including the user's regional
        ' customizations.
        _Export_SepMilliers = System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator

    End Sub


    ' ============================================================
    Private Sub f_OpenOffice_Initialiser_Format()
        ' initialise les variables de formatage pour l'export Open Office
        ' ============================================================

        Dim culture_OpenOffice As System.Globalization.CultureInfo
        Dim nomculture As String

        _Nom_Tableur = "OpenOffice"

        ' ------------------------------------------
        ' Format Langue pour OpenOffice
        nomculture = System.Globalization.CultureInfo.CurrentCulture.Name
        ' Creating the culture with useUserOverride set to False takes the culture's standard
        ' separators and ignores the user's regional customizations, unlike the Excel setting's
        ' path.
        culture_OpenOffice = New System.Globalization.CultureInfo(nomculture, False)

        _Export_PointDecimal = culture_OpenOffice.NumberFormat.NumberDecimalSeparator
        _Export_SepMilliers = culture_OpenOffice.NumberFormat.NumberGroupSeparator

    End Sub

#End Region

#End Region

#End Region

End Class
