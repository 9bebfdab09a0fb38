' Drives the advanced cube-configuration window. Formulaire_Configurer must run after
' construction: it stores the bag, parent form and cube object, builds the registry key prefixes
' from the environment id and cube abbreviations, and picks the visible tab pages. It then loads
' axis and measure names from the registry and greys out slots taken by an inherited
' configuration. The export routines read measure and group settings back from the registry and
' save each row through the cube object. Formulaire_RAZ_Registre deletes only the cube-specific
' key families.
Imports CalreVo.Kernel
Imports CalreVo.Kernel.SqlTools
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmCubeMajAvance
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' Set to True only as the final step of Formulaire_Configurer, so it marks that loading and
    ''' layout have finished.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _FormulaireModifie As Boolean = False
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Set to True when Escape closes the form, in OnKeyDown.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False
    ''' <summary>
    ''' Filled in Formulaire_Configurer from the cube's "ERP" registry key.
    ''' </summary>
    Private _Nom_ERP As String = ""

    ''' <summary>
    ''' Five slots each, indices 0 to 4, filled by Formulaire_Grouper_Controles so loops can address
    ''' the text boxes by index; slot i matches registry key number i + 1.
    ''' </summary>
    Private _tab_txt_Axe(4) As VSTextBox
    Private _tab_txt_Mesure(4) As VSTextBox

#End Region

    ''' <summary>
    ''' Only groups the text boxes into arrays here; the cube-dependent setup waits for
    ''' Formulaire_Configurer.
    ''' </summary>
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' One measure table per measure tab: aggregated, calculated and ERP.
    ''' </summary>
    Dim dt_MesuAgre As New dsMesureConfig.dtMesureDataTable
    Dim dt_MesuCalc As New dsMesureConfig.dtMesureDataTable
    Dim dt_MesuERP As New dsMesureConfig.dtMesureDataTable

#Region "Evénements du formulaire "

    ''' <summary>
    ''' Only Escape is handled: it records the Escape flag before closing the form.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()
        End Select
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub
#End Region

#Region "Procédures de base du formulaire"

#Region "Localisation"
    ''' <summary>
    ''' Each caption comes from g_Local.GetText with a text key and a French fallback; the three
    ''' toolbar titles are blanked. The axis and measure labels are also stored in fields for use
    ''' elsewhere.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        lbl_ts_MesuERP_Titre.Text = ""
        lbl_ts_MesuCalc_Titre.Text = ""
        lbl_ts_MesuAgre_Titre.Text = ""

        ong_Axes.Text = g_Local.GetText("_#0891", "Axes configurables")
        ong_Mesures.Text = g_Local.GetText("_#0892", "Mesures simples configurables")
        ong_MesuAgre.Text = g_Local.GetText("_#1244", "Mesures agrégées")
        ong_MesuERP.Text = g_Local.GetText("_#0754", "Mesures simples ERP")
        ong_MesuCalc.Text = g_Local.GetText("_#0893", "Mesures calculées configurables")
        _LibAxe = g_Local.GetText("_#0894", "Axe")
        _LibMesure = g_Local.GetText("_#0757", "Mesure")
        _LibMesureERP = g_Local.GetText("_#0983", "Mesure ERP")
        lbl_FiltreAgre.Text = g_Local.GetText("_#1245", "Voir") & " :"
        chk_FiltreAgre_TypeSpecifique.Text = g_Local.GetText("_#1246", "Les mesures du cube")
        chk_FiltreAgre_GeneriqueSpecif.Text = g_Local.GetText("_#1247", "Les mesures agrégées génériques")
        chk_FiltreAgre_GeneriqueStandard.Text = g_Local.GetText("_#1248", "Les mesures agrégées génériques standard")

        lbl_FiltreCalc.Text = g_Local.GetText("_#1245", "Voir") & " :"
        chk_FiltreCalc_TypeSpecifique.Text = g_Local.GetText("_#1246", "Les mesures du cube")
        chk_FiltreCalc_GeneriqueSpecif.Text = g_Local.GetText("_#1249", "Les mesures calculées génériques")
        chk_FiltreCalc_GeneriqueStandard.Text = g_Local.GetText("_#1250", "Les mesures calculées génériques standard")


        btn_MAJ_Axe.Text = g_Local.GetText("_#0896", "Mettre à jour la base")
        btn_MAJ_Mesure.Text = g_Local.GetText("_#0896", "Mettre à jour la base")
        btn_AgencerGroupes.Text = g_Local.GetText("_#1251", "Agencer les groupes et mesures")

        btn_Fermer.Text = g_Local.GetText("_#0367", "Fermer")

        btn_ts_MesuAgre_Nouveau.Text = g_Local.GetText("_#0905", "Nouvelle")
        btn_ts_MesuAgre_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_MesuAgre_Dupliquer.Text = g_Local.GetText("_#0906", "Dupliquer")
        btn_ts_MesuAgre_Supprimer.Text = g_Local.GetText("_#0948", "Supprimer")

        btn_ts_MesuCalc_Nouveau.Text = g_Local.GetText("_#0905", "Nouvelle")
        btn_ts_MesuCalc_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_MesuCalc_Dupliquer.Text = g_Local.GetText("_#0906", "Dupliquer")
        btn_ts_MesuCalc_Supprimer.Text = g_Local.GetText("_#0948", "Supprimer")

        btn_ts_MesuERP_Auto.Text = g_Local.GetText("_#0984", "Actualisation Auto.")
        btn_ts_MesuERP_Nouveau.Text = g_Local.GetText("_#0905", "Nouvelle")
        btn_ts_MesuERP_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_MesuERP_Dupliquer.Text = g_Local.GetText("_#0906", "Dupliquer")
        btn_ts_MesuERP_Supprimer.Text = g_Local.GetText("_#0948", "Supprimer")
    End Sub
#End Region

    Private Sub Formulaire_Initialiser()
        Formulaire_Grouper_Controles()
    End Sub

    Private Sub Formulaire_Grouper_Controles()
        ' Index order must follow the control numbering, because slot i is read and written with
        ' registry suffix i + 1.
        _tab_txt_Axe(0) = txt_Axe0
        _tab_txt_Axe(1) = txt_Axe1
        _tab_txt_Axe(2) = txt_Axe2
        _tab_txt_Axe(3) = txt_Axe3
        _tab_txt_Axe(4) = txt_Axe4
        _tab_txt_Mesure(0) = txt_Mesure0
        _tab_txt_Mesure(1) = txt_Mesure1
        _tab_txt_Mesure(2) = txt_Mesure2
        _tab_txt_Mesure(3) = txt_Mesure3
        _tab_txt_Mesure(4) = txt_Mesure4
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, because every registry prefix and the cube
    ''' reference used by the loading and export routines are set here.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_oBag As claBag, _
                                     ByVal p_frmCubeMaj As frmCubeMaj, _
                                     ByRef p_AppCube As claAppCubeAbstract)
        _oBag = p_oBag
        _frmCubeMaj = p_frmCubeMaj
        Me.Icon = _frmCubeMaj.Icon
        _App_cube = p_AppCube
        _TypeCube = p_AppCube.Info.TypeCube
        Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#0897", "Configuration avancée du cube %1", New String() {_App_cube.Info.NomCube})

        ' Example: abbreviation "ab" gives column "_ab". The inherited column uses the table
        ' abbreviation when it differs, otherwise the ERP suffix from the registry, otherwise it
        ' stays empty and the inheritance step below is skipped.
        _ColonneConfigCube = "_" & _App_cube.Info.Abreviation
        If _App_cube.Info.AbreviationTableCube <> _App_cube.Info.Abreviation Then
            _ColonneConfigCubeHeritage = "_" & _App_cube.Info.AbreviationTableCube
        Else
            If _App_cube.SuffixeMesureERP_DansRegistre.Length > 0 Then
                _ColonneConfigCubeHeritage = "_" & _App_cube.SuffixeMesureERP_DansRegistre
            Else
                _ColonneConfigCubeHeritage = ""
            End If
        End If

        ' Example: environment id 3 and column "_ab" give "env_3_axe_conf_ab". The two generic
        ' prefixes have no cube column, so every cube in the same environment shares them.
        Dim l_racine_Env As String = "env_" & _oBag.UserProfile.Id_Env & "_"
        Dim l_racine_mesure As String = ""
        _RacineAxeConf = l_racine_Env & "axe_conf" & _ColonneConfigCube
        _RacineMesuConf = l_racine_Env & "mesure_conf" & _ColonneConfigCube
        _RacineMesuERP = l_racine_Env & "mesure_erp" & _ColonneConfigCube
        _RacineMesuAgre_Generique = l_racine_Env & "mesure_gen_spe"
        _RacineMesuCalc_Generique = l_racine_Env & "mesure_calc_gen_spe"
        _RacineMesuAgre_Typee = l_racine_Env & "mesure_typ_spe" & _ColonneConfigCube
        _RacineMesuCalc_Typee = l_racine_Env & "mesure_calc" & _ColonneConfigCube
        ' Length of "mesure_gen_std_", which is 15 characters.
        _Lg_Racine_FieldName_MesuAgreStandard = "mesure_gen_std_".Length

        _Nom_ERP = _App_cube.Registre_ReadKey("ERP", "prileza", False)

        With ongr_principal
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' CRM-based configuration shows only the aggregated and calculated tabs; otherwise up
            ' to five tabs appear, and the ERP tab only when ERP measures are enabled. Tabs appear
            ' in the order they are added.
            If _App_cube.Config_DepuisTablesCRM Then
                .TabPages.Add(ong_MesuAgre)
                .TabPages.Add(ong_MesuCalc)
            Else
                .TabPages.Add(ong_MesuAgre)
                If _App_cube.Config_MesuresERP Then .TabPages.Add(ong_MesuERP)
                .TabPages.Add(ong_Mesures)
                .TabPages.Add(ong_MesuCalc)
                .TabPages.Add(ong_Axes)
            End If
            ' The aggregated tab is added in both branches, so it can always be selected.
            .SelectedTab = ong_MesuAgre
            .ResumeLayout()
        End With

        '============= Axes et filtres 
        chk_FiltreAgre_TypeSpecifique.Checked = True
        ' Filter defaults: cube measures and specific generic measures are shown, standard generic
        ' ones are hidden.
        chk_FiltreAgre_GeneriqueSpecif.Checked = True
        chk_FiltreAgre_GeneriqueStandard.Checked = False
        chk_FiltreCalc_TypeSpecifique.Checked = True
        chk_FiltreCalc_GeneriqueSpecif.Checked = True
        chk_FiltreCalc_GeneriqueStandard.Checked = False

        '============= Mesures agrégées
        MesuAgre_InitGrille()
        '============= Mesures calculées
        MesuCalc_InitGrille()
        '============= Mesures du cube
        MesuERP_InitGrille()

        '============= Axes 
        Formulaire_Saisie_Charger()

        ' Must come after the registry load and before Formulaire_Saisie_Agencer: a greyed slot
        ' gets placeholder text, so Agencer then treats it as filled.
        If _ColonneConfigCubeHeritage.Length > 0 Then
            Formulaire_Agencer_Cube_Heritage()
        End If
        Formulaire_Saisie_Agencer()

        ' Fin de la séquence d'affichage du formulaire
        _FormulaireCharge = True
    End Sub

    ''' <summary>
    ''' Also called again after the group dialog closes with OK, so all grids reflect the new
    ''' groups.
    ''' </summary>
    Private Sub Formulaire_Saisie_Charger()
        '==== Axes et mesures 
        Mesure_et_Axe_Saisie_Charger()

        '==== Mesures simples agrégées du cube  (pas les mesures de faits)
        dt_Groupe = _App_cube.Get_table_Groupe()
        ' The group table is refreshed just above, before the aggregated measures load; each
        ' dataset is loaded before its grid is filled.
        MesuAgre_Charger_Dataset()
        MesuAgre_Charger_Grille()

        '==== Mesures calculées issues des précédentes (par simple/agrégation+somme/addition)
        MesuCalc_Charger_Dataset()
        MesuCalc_Charger_Grille()

        '==== Faits des tables de faits sans agrégation
        If _App_cube.Config_MesuresERP Then
            ' ERP measures load only when the cube enables them, matching whether the ERP tab was
            ' added.
            MesuERP_Charger_Dataset()
            MesuERP_Charger_Grille()
        End If
    End Sub

    ''' <summary>
    ''' A slot is greyed only when this cube left it empty and the inherited configuration names it.
    ''' Example: slot 0 with inherited column "_xy" reads key "axe_conf_xy1nom".
    ''' </summary>
    Private Sub Formulaire_Agencer_Cube_Heritage()
        Dim i As Integer = 0
        Dim l_colName_tmp As String
        For i = 0 To 4
            If _tab_txt_Axe(i).BoxText.Length = 0 Then
                l_colName_tmp = "axe_conf" & _ColonneConfigCubeHeritage & (i + 1) & "nom"
                If _App_cube.Registre_ReadKey(l_colName_tmp, "", False).Length > 0 Then
                    Formulaire_Desactiver_TextBox(_tab_txt_Axe(i))
                End If
            End If
            If _tab_txt_Mesure(i).BoxText.Length = 0 Then
                l_colName_tmp = "mesure_conf" & _ColonneConfigCubeHeritage & (i + 1) & "nom"
                If _App_cube.Registre_ReadKey(l_colName_tmp, "", False).Length > 0 Then
                    Formulaire_Desactiver_TextBox(_tab_txt_Mesure(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows a placeholder, hides the right button and shrinks the box by 19 pixels so the space
    ''' the button used is not left blank.
    ''' </summary>
    Private Sub Formulaire_Desactiver_TextBox(ByVal p_TextBox As VSTextBox)
        With p_TextBox
            .BoxText = "< " & g_Local.GetText("_#0985", "Indisponible") & " >"
            .BoxBackColor = Color.LemonChiffon
            .BoxRoBackColor = Color.LemonChiffon
            .RbtnVisible = False
            .Width -= 19
        End With
    End Sub

    ''' <summary>
    ''' Image 0 marks an empty slot and image 1 a filled one, for both axes and measures.
    ''' </summary>
    Private Sub Formulaire_Saisie_Agencer()
        Dim l_index As Integer
        For l_index = 0 To 4
            If String.IsNullOrEmpty(_tab_txt_Axe(l_index).BoxText) Then
                _tab_txt_Axe(l_index).RbtnImage = iml_TextBox.Images(0)
            Else
                _tab_txt_Axe(l_index).RbtnImage = iml_TextBox.Images(1)
            End If
            If String.IsNullOrEmpty(_tab_txt_Mesure(l_index).BoxText) Then
                _tab_txt_Mesure(l_index).RbtnImage = iml_TextBox.Images(0)
            Else
                _tab_txt_Mesure(l_index).RbtnImage = iml_TextBox.Images(1)
            End If
        Next
    End Sub

    '========================================================== Enregistrer

    Public Sub Formulaire_Exporter_Colonnes_XML()
        Dim l_index As Integer
        ' Runs over positions 1 to 5, the same numbering as the registry keys, for both axes and
        ' simple measures.
        For l_index = 1 To 5
            Mesure_Ouvrir_Fenetre_Colonne("axe_conf", "", l_index)
            Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", "", l_index)
        Next

        ' ERP measures are saved only when enabled; then groups, aggregated and calculated
        ' measures are exported with the cube-specific, non-generic roots.
        If _App_cube.Config_MesuresERP Then
            MesuERP_Enregistrer_Dataset()
        End If

        Formulaire_Exporter_Groupes_XML(False)
        Formulaire_Exporter_MesuAgre_XML(False)
        Formulaire_Exporter_MesuCalc_XML(False)
    End Sub

    Public Sub Formulaire_Exporter_MesuAgre_XML(ByVal p_Generique As Boolean)
        Dim dt_Mesu As New dsMesureConfig.dtMesureDataTable
        ' Loads into a fresh table from either the shared generic prefix or the cube-typed prefix,
        ' then saves each row with True, where the calculated-measure export passes False.
        If p_Generique Then
            _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_Mesu, _RacineMesuAgre_Generique, "mesure_gen")
        Else
            _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_Mesu, _RacineMesuAgre_Typee, "mesure_typ")
        End If
        Dim rw As dsMesureConfig.dtMesureRow
        For Each rw In dt_Mesu.Rows
            _App_cube.MesureRow_Enregistrer(rw, True)
        Next
    End Sub

    ''' <summary>
    ''' Same flow as the aggregated export but with the calculated prefixes and False passed when
    ''' saving each row.
    ''' </summary>
    Public Sub Formulaire_Exporter_MesuCalc_XML(ByVal p_Generique As Boolean)
        Dim dt_Mesu As New dsMesureConfig.dtMesureDataTable
        If p_Generique Then
            _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_Mesu, _RacineMesuCalc_Generique, "mesure_calc_gen")
        Else
            _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_Mesu, _RacineMesuCalc_Typee, "mesure_calc_typ")
        End If
        Dim rw As dsMesureConfig.dtMesureRow
        For Each rw In dt_Mesu.Rows
            _App_cube.MesureRow_Enregistrer(rw, False)
        Next
    End Sub

    ''' <summary>
    ''' Loads the groups from the registry into a local table, generic or not as asked, then saves
    ''' each row.
    ''' </summary>
    Public Sub Formulaire_Exporter_Groupes_XML(ByVal p_Generique As Boolean)
        Dim dt_Groupe As New dsMesureConfig.dtGroupeDataTable
        _App_cube.Groupe_Config_Charger_Depuis_Registre(dt_Groupe, p_Generique)
        Dim rw As dsMesureConfig.dtGroupeRow
        For Each rw In dt_Groupe.Rows
            _App_cube.GroupeRow_Enregistrer(rw)
        Next
    End Sub

    ''' <summary>
    ''' Clears the axis, simple, typed aggregated, typed calculated and ERP measure keys of this
    ''' cube; the two generic prefixes shared by the environment are left intact.
    ''' </summary>
    Public Sub Formulaire_RAZ_Registre()
        g_AppLayer.Registre_DeleteKeysLike(_RacineAxeConf)
        g_AppLayer.Registre_DeleteKeysLike(_RacineMesuConf)
        g_AppLayer.Registre_DeleteKeysLike(_RacineMesuAgre_Typee)
        g_AppLayer.Registre_DeleteKeysLike(_RacineMesuCalc_Typee)
        g_AppLayer.Registre_DeleteKeysLike(_RacineMesuERP)
    End Sub


#Region "Procédures spécifiques du formulaire"

    ''' <summary>
    ''' Builds a row filter from the three checkboxes. All three checked gives an empty string (no
    ''' filter); none gives "1=2", which matches no row. Example: standard and cube checked but
    ''' specific generic unchecked gives "(Generic=True And Standard=True) Or (Generic=False And
    ''' Standard=False)".
    ''' </summary>
    Private Function Formulaire_Construire_Filtre_Mesures(ByVal p_GeneriqueStandard As Boolean, _
                                                ByVal p_GeneriqueSpecif As Boolean, _
                                                ByVal p_TypeSpecifique As Boolean) As String

        Dim str_SqlWhere As String = ""
        If p_GeneriqueStandard Then
            If p_GeneriqueSpecif Then
                If p_TypeSpecifique Then
                    '===== Tous
                Else
                    addAnd(str_SqlWhere, "Generic=True")
                End If
            Else
                If p_TypeSpecifique Then
                    addAnd(str_SqlWhere, "(Generic=True And Standard=True) Or (Generic=False And Standard=False)")
                Else
                    addAnd(str_SqlWhere, "Generic=True And Standard=True")
                End If
            End If
        Else
            If p_GeneriqueSpecif Then
                If p_TypeSpecifique Then
                    addAnd(str_SqlWhere, "Standard=False")
                Else
                    addAnd(str_SqlWhere, "Generic=True And Standard=False")
                End If
            Else
                If p_TypeSpecifique Then
                    addAnd(str_SqlWhere, "Generic=False And Standard=False")
                Else
                    addAnd(str_SqlWhere, "1=2")
                End If
            End If
        End If
        Return str_SqlWhere
    End Function

    ''' <summary>
    ''' Reloads all grids only when the dialog returns OK; the dialog is disposed explicitly, since
    ''' a form shown with ShowDialog is not disposed on close.
    ''' </summary>
    Private Sub Formulaire_Ouvrir_Fenetre_Groupes()
        Dim frmDlgMesureGroupe As New frmCubeMajAvanceGroupe
        frmDlgMesureGroupe.Formulaire_Configurer(_oBag, _App_cube, False)
        Dim ResultDialog As DialogResult = frmDlgMesureGroupe.ShowDialog()
        If ResultDialog = Windows.Forms.DialogResult.OK Then
            Me.Formulaire_Saisie_Charger()
        End If
        frmDlgMesureGroupe.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the five axis and five measure boxes from keys "axe_conf" or "mesure_conf" + cube
    ''' column + position + "nom", with position running from 1 to 5.
    ''' </summary>
    Private Sub Mesure_et_Axe_Saisie_Charger()

        Dim i As Integer = 0
        Dim l_colName_tmp As String
        For i = 0 To 4
            l_colName_tmp = "axe_conf" & _ColonneConfigCube & (i + 1) & "nom"
            _tab_txt_Axe(i).BoxText = _App_cube.Registre_ReadKey(l_colName_tmp, "", False)
            l_colName_tmp = "mesure_conf" & _ColonneConfigCube & (i + 1) & "nom"
            _tab_txt_Mesure(i).BoxText = _App_cube.Registre_ReadKey(l_colName_tmp, "", False)
        Next
    End Sub

#End Region

#End Region

End Class
