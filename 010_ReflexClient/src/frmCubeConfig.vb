''' <summary>
''' Edits the display and construction options of a cube view. The caller creates the form, passes
''' the owning frmCube to Formulaire_Configurer, and then shows the form; Formulaire_Configurer
''' copies each _Config_ value of that form's _Win_Cube into the controls. The constructor only sets
''' the labels and fills the font-size and day-numbering lists. Formulaire_Configurer must therefore
''' run before the form is shown, because the images, the time-axis list and the save path all read
''' _frmCube and _Win_Cube. On closing, the inputs are validated and written back into _Win_Cube
''' unless Escape was pressed. The dialog result then tells the caller how the form closed: Abort
''' for Escape, Retry for the apply button, OK otherwise.
''' </summary>
Public Class frmCubeConfig
    Private _Win_Cube As claWinCube
    ''' <summary>
    ''' Stays False until Formulaire_Configurer has filled the controls. This stops the checkbox
    ''' handler from rearranging the form while values are still being loaded.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _frmCube As frmCube

    ''' <summary>
    ''' Three separate dictionaries with identical content, so each combo gets its own BindingSource
    ''' and its own selection. Keys are Short font sizes; values are the display text.
    ''' </summary>
    Private _dic_TitleFontSize As System.Collections.Generic.Dictionary(Of Short, String)
    Private _dic_CellFontSize As System.Collections.Generic.Dictionary(Of Short, String)
    Private _dic_ColumnAxisFontSize As System.Collections.Generic.Dictionary(Of Short, String)
    Private _ScreenOffset As Point

    ''' <summary>
    ''' Set by the close buttons and Escape just before Me.Close(). OnClosing reads them to decide
    ''' whether to save and which DialogResult to return. If the form closes any other way, all
    ''' three are False.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Appliquer_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for trk_LargeurColonnes_ValueChanged, which assigns the trackbar's own
    ''' Value and would otherwise fire itself again.
    ''' </summary>
    Private _trk_LargeurColonnes_Drag As Boolean = False


#Region "Initialisation de la form"
    Public Sub New()
        ' Appel requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez le code d'initialisation après l'appel
        ' InitializeComponent().

        ' Initialisation da la form
        Formulaire_Initialiser()

    End Sub
    ''' <summary>
    ''' Escape closes the form without saving: the flag makes OnClosing skip validation and return
    ''' Abort.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Every close passes through here. Unless Escape was pressed, the inputs are validated and
    ''' saved first, and a failed validation keeps the form open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_Escape_clic = True Then
            ' Appui sur Echappe
            Me.DialogResult = DialogResult.Abort

        Else
            ' Enregistrer sauf si Escape
            If Me.Formulaire_Saisie_Enregistrer(Not (_Btn_OK_clic OrElse _Btn_Appliquer_clic)) = True Then
                ' The apply button yields Retry so the caller can tell it apart from a plain
                ' close. The close button and a close with no flag set both yield OK.
                Me.DialogResult = IIf(_Btn_Appliquer_clic, DialogResult.Retry, DialogResult.OK)

            Else
                ' The flags are cleared so that the next close attempt is judged from scratch.
                ' e.Cancel keeps the form open so the user can correct the score values.
                _Btn_OK_clic = False
                _Btn_Appliquer_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Initialisation des contrôles de la form"
    ''' <summary>
    ''' Runs from the constructor, before any frmCube is known, so nothing here may touch _frmCube
    ''' or _Win_Cube.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        ' Libellés des contrôles de la form selon la langue 
        Me.Formulaire_Localiser()

        ' Contenu des listes déroulantes de la form
        Me.Formulaire_Charger_Combos()

    End Sub
    ''' <summary>
    ''' Each GetText call takes a text key and the French default text. A trailing " :" is appended
    ''' to labels that precede an input control.
    ''' </summary>
    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0751" _
                                  , "Configuration du Cube")
        Me.grp_OptionsGen.Text = g_Local.GetText("_#0852" _
                                                 , "Options générales d'affichage")
        Me.grp_OptionsConst.Text = g_Local.GetText("_#1207" _
                                                   , "Options de construction du tableau")

        Me.chk_LargeurColonnes.Text = g_Local.GetText("_#1208" _
                                                      , "Modifier la largeur des colonnes") _
                                                      & " :"
        Me.lbl_LargeurColonnes.Text = g_Local.GetText("_#1209" _
                                                      , "pixels")
        Me.chk_FontSize.Text = g_Local.GetText("_#1210" _
                                               , "Modifier la taille de la police") _
                                               & " :"

        Me.cbo_ColumnAxisFontSize.LabelText = g_Local.GetText("_#1211" _
                                                              , "des titres du tableau")
        Me.cbo_CellFontSize.LabelText = g_Local.GetText("_#1212" _
                                                           , "des cellules")
        Me.cbo_TitleFontSize.LabelText = g_Local.GetText("_#1213" _
                                                             , "du titre de l'état")

        Me.chk_Classement.Text = g_Local.GetText("_#0853" _
                                                 , "Colonne 'Classement'")
        Me.chk_LimiterLignes.Text = g_Local.GetText("_#0854" _
                                                    , "Limiter le nombre de lignes à") _
                                                    & " :"
        Me.lbl_Limite_NbLignes.Text = g_Local.GetText("_#0855" _
                                                      , "lignes maximum")
        Me.chk_CacherUnites.Text = g_Local.GetText("_#0856" _
                                                   , "Ne pas afficher les unités dans les cellules")
        Me.chk_ColorisationBarres.Text = g_Local.GetText("_#0857" _
                                                         , "Dessiner des barres au lieu de coloriser les cellules")
        Me.chk_Graphique_IgnorerAutres.Text = g_Local.GetText("_#0858" _
                                                              , "Ignorer la ligne 'Autres' dans les graphiques")

        Me.grp_AxeTemporel.Text = g_Local.GetText("_#0859" _
                                                  , "Axe des temps")
        Me.lbl_AxeTemporel.Text = g_Local.GetText("_#0860" _
                                                  , "L'axe des temps est défini par") _
                                                  & " :"
        Me.lbl_NumJours.Text = g_Local.GetText("_#0861" _
                                               , "Les jours sont numérotés par") _
                                               & " :"

        Me.lbl_exercice_1.Text = g_Local.GetText("_#0981" _
                                                 , "Décalage exercice comptable") _
                                                 & " :"
        ' Builds the fiscal-year sentence from the spin box's current value, which at this point
        ' is still the designer default; it is rebuilt through ValueChanged once
        ' Formulaire_Configurer loads the real value.
        Me.Formulaire_Modif_Libelle_Exercice()

        Me.btn_Fermer.Text = g_Local.GetText("_#0367" _
                                             , "Fermer")
        Me.btn_Appliquer.Text = g_Local.GetText("_#1298" _
                                                , "Fermer et Appliquer")
    End Sub
    ''' <summary>
    ''' Copies images 0 to 5 from the owning form's image list, so that list must hold at least six
    ''' images. It can only run after _frmCube is assigned in Formulaire_Configurer.
    ''' </summary>
    Private Sub Formulaire_Charger_Images()
        Me.pic_Score0.Image = _frmCube.iml_Scorecards.Images(0)
        Me.pic_Score1.Image = _frmCube.iml_Scorecards.Images(1)
        Me.pic_Score2.Image = _frmCube.iml_Scorecards.Images(2)
        Me.pic_Score3.Image = _frmCube.iml_Scorecards.Images(3)
        Me.pic_Score4.Image = _frmCube.iml_Scorecards.Images(4)
        Me.pic_Score5.Image = _frmCube.iml_Scorecards.Images(5)

    End Sub
    ''' <summary>
    ''' The three font-size lists offer 6 to 12 in steps of 1, then 14 to 24 in steps of 2, thirteen
    ''' sizes in all.
    ''' </summary>
    Private Sub Formulaire_Charger_Combos()
        ' Sélection de tailles de police
        _dic_TitleFontSize = New System.Collections.Generic.Dictionary(Of Short, String)
        _dic_CellFontSize = New System.Collections.Generic.Dictionary(Of Short, String)
        _dic_ColumnAxisFontSize = New System.Collections.Generic.Dictionary(Of Short, String)

        With _dic_TitleFontSize
            .Add(6, "6")
            .Add(7, "7")
            .Add(8, "8")
            .Add(9, "9")
            .Add(10, "10")
            .Add(11, "11")
            .Add(12, "12")
            .Add(14, "14")
            .Add(16, "16")
            .Add(18, "18")
            .Add(20, "20")
            .Add(22, "22")
            .Add(24, "24")
        End With

        ' The cell and column-axis dictionaries are filled from the title dictionary, so all three
        ' lists always offer the same sizes.
        Dim pair As System.Collections.Generic.KeyValuePair(Of Short, String)
        For Each pair In _dic_TitleFontSize
            _dic_CellFontSize.Add(pair.Key, pair.Value)
            _dic_ColumnAxisFontSize.Add(pair.Key, pair.Value)
        Next

        ' With ValueMember "Key", SelectedValue reads and writes the Short font size while the
        ' string is displayed. This is why the load code assigns values converted to Short.
        Me.cbo_TitleFontSize.DataSource = New BindingSource(_dic_TitleFontSize, Nothing)
        Me.cbo_TitleFontSize.ValueMember = "Key"
        Me.cbo_TitleFontSize.DisplayMember = "Value"
        Me.cbo_CellFontSize.DataSource = New BindingSource(_dic_CellFontSize, Nothing)
        Me.cbo_CellFontSize.ValueMember = "Key"
        Me.cbo_CellFontSize.DisplayMember = "Value"
        Me.cbo_ColumnAxisFontSize.DataSource = New BindingSource(_dic_ColumnAxisFontSize, Nothing)
        Me.cbo_ColumnAxisFontSize.ValueMember = "Key"
        Me.cbo_ColumnAxisFontSize.DisplayMember = "Value"

        ' Axe des temps
        With Me.cbo_NumJours.Items
            ' The item order is the stored value: index 0 numbers days within the year, 1 within
            ' the month, 2 within the week from Monday. _Config_Numerotation_Jours holds this
            ' index.
            .Add(g_Local.GetText("_#0595", "Année") _
                 & " (1-->366)")
            .Add(g_Local.GetText("_#0687", "Mois") _
                 & " (1-->31)")
            .Add(g_Local.GetText("_#0795", "Semaine") _
                 & " (" _
                 & g_Local.GetText("_#0849", "Lundi") _
                 & "-->" _
                 & g_Local.GetText("_#0850", "Dimanche") _
                 & ")")
        End With
    End Sub
#End Region

#Region "Chargement des données dans les contrôles de la form"
    ''' <summary>
    ''' Loads the current _Win_Cube settings into the controls. Each combo assignment is wrapped in
    ''' Try, so a stored value the list rejects falls back to a fixed index instead of aborting the
    ''' load. Always returns True.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_frmCube As frmCube) As Boolean
        Dim bOK As Boolean = True

        ' Pointeur sur les objets hébergés dans la form
        _frmCube = p_frmCube
        _Win_Cube = _frmCube._Win_Cube

        ' Images du graphique de synthèse
        Me.Formulaire_Charger_Images()
        ' Charge les listes déroulantes
        Me.AxeTemporel_Charger_Liste()


        ' Axe de temps
        With _Win_Cube
            Try
                ' Selects by the stored field name against the FieldName column of the time-axis
                ' table. On an exception the first axis is used.
                Me.cbo_AxeTemporel.SelectedValue = ._Config_AxeTemporelName
            Catch ex As Exception
                Me.cbo_AxeTemporel.SelectedIndex = 0
            End Try
            Try
                ' An out-of-range stored index throws here and falls back to index 1, the month
                ' numbering.
                Me.cbo_NumJours.SelectedIndex = ._Config_Numerotation_Jours
            Catch ex As Exception
                Me.cbo_NumJours.SelectedIndex = 1
            End Try

            ' Largeur des colonnes
            If ._Config_CellWidth = -1 Then
                ' -1 means no custom width. The box is unchecked and the trackbar shows 80 as a
                ' starting point, which is only saved if the user ticks the box.
                Me.chk_LargeurColonnes.Checked = False
                Me.trk_LargeurColonnes.Value = 80
            Else
                Me.chk_LargeurColonnes.Checked = True
                Me.trk_LargeurColonnes.Value = ._Config_CellWidth
            End If

            ' Taille des caractères
            If ._Config_TitleFontSize = -1 Then
                ' Only the title size is tested for -1, because saving always sets all three sizes
                ' to -1 together. The unchecked case preloads 12, 8 and 8 as starting values.
                Me.chk_FontSize.Checked = False
                Try
                    Me.cbo_TitleFontSize.SelectedValue = CShort(12)
                Catch ex As Exception
                    Me.cbo_TitleFontSize.SelectedIndex = 0
                End Try
                Try
                    Me.cbo_CellFontSize.SelectedValue = CShort(8)
                Catch ex As Exception
                    Me.cbo_CellFontSize.SelectedIndex = 0
                End Try
                Try
                    Me.cbo_ColumnAxisFontSize.SelectedValue = CShort(8)
                Catch ex As Exception
                    Me.cbo_ColumnAxisFontSize.SelectedIndex = 0
                End Try
            Else
                ' Each size is restored separately; a size missing from the list falls back to the
                ' first entry, 6.
                Me.chk_FontSize.Checked = True
                Try
                    Me.cbo_TitleFontSize.SelectedValue = ._Config_TitleFontSize
                Catch ex As Exception
                    Me.cbo_TitleFontSize.SelectedIndex = 0
                End Try
                Try
                    Me.cbo_ColumnAxisFontSize.SelectedValue = ._Config_ColumnAxisFontSize
                Catch ex As Exception
                    Me.cbo_ColumnAxisFontSize.SelectedIndex = 0
                End Try
                Try
                    Me.cbo_CellFontSize.SelectedValue = ._Config_CellFontSize
                Catch ex As Exception
                    Me.cbo_CellFontSize.SelectedIndex = 0
                End Try
            End If

            ' Options de l'exercice comptable
            Me.upd_Exercice_Mois.Value = ._Config_Exercice_Mois

            ' Options de consitution du tableau
            Me.chk_Classement.Checked = ._Config_Classement
            Me.chk_LimiterLignes.Checked = ._Config_LimiterLignes
            Me.txt_Limite_NbLignes.BoxText = ._Config_Limite_NbLignes

            ' Options pour les tableaux ou les dessins
            Me.chk_CacherUnites.Checked = ._Config_CacherUnites
            Me.chk_ColorisationBarres.Checked = ._Config_ColorisationBarres
            ' Options pour les dessins
            Me.chk_Graphique_IgnorerAutres.Checked = ._Config_Graphique_IgnorerAutres

            ' Valeurs de la synthèse / valeurs de la période de comparaison
            Me.rad_Score_CompAnnee.Checked = ._Config_Score_CompAnnee
            ' The two radio buttons are set as opposites, so exactly one comparison mode is
            ' selected.
            Me.rad_Score_CompPeriode.Checked = Not ._Config_Score_CompAnnee
            ' Thresholds 2 and 3 are stored as negative numbers (see the save code), so Math.Abs
            ' shows them positive. For example, a stored -10 is displayed as 10.
            Me.txt_Score2.BoxText = Math.Abs(._Config_Score_Progression2)
            Me.txt_Score3.BoxText = Math.Abs(._Config_Score_Progression3)
            Me.txt_Score4.BoxText = ._Config_Score_Progression4
            Me.txt_Score5.BoxText = ._Config_Score_Progression5

        End With

        ' Agence la form en fonction des options en cours
        Me.Formulaire_Agencer()

        ' Set only after all checkboxes have been loaded, so the CheckedChanged events raised
        ' above did not call Formulaire_Agencer; the single explicit call just before covers them.
        Me._FormulaireCharge = True

        Return bOK
    End Function
#End Region

#Region "Enregistrement"
    ''' <summary>
    ''' Writes every control back into _Win_Cube, but only after Formulaire_Saisie_Valider passes.
    ''' Returns False without changing anything if validation fails, and OnClosing then cancels the
    ''' close.
    ''' </summary>
    Private Function Formulaire_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        With _Win_Cube

            ' Valide la saisie
            If Me.Formulaire_Saisie_Valider = False Then
                Return False
            End If

            ' Valeurs par défaut
            If Me.cbo_AxeTemporel.SelectedIndex = -1 Then
                ' An empty selection is forced to the first entry, so the values read below are
                ' never taken from index -1.
                Me.cbo_AxeTemporel.SelectedIndex = 0
            End If
            If Me.cbo_NumJours.SelectedIndex = -1 Then
                Me.cbo_NumJours.SelectedIndex = 0
            End If

            ' Axe des temps
            ._Config_AxeTemporelName = Me.cbo_AxeTemporel.SelectedValueMember
            ' The list index itself is stored; its meaning follows the item order set in
            ' Formulaire_Charger_Combos.
            ._Config_Numerotation_Jours = Me.cbo_NumJours.SelectedIndex

            ' Options de l'exercice comptable
            ._Config_Exercice_Mois = Me.upd_Exercice_Mois.Value

            ' Largeur des colonnes
            If Me.chk_LargeurColonnes.Checked = True Then
                ' An unchecked box saves -1 whatever the trackbar shows, which matches how
                ' Formulaire_Configurer reads it back.
                ._Config_CellWidth = Me.trk_LargeurColonnes.Value
            Else
                ._Config_CellWidth = -1
            End If

            ' Taille des caractères
            If Me.chk_FontSize.Checked = True Then
                ' All three sizes are saved together, or all three are set to -1, keeping the
                ' single check on the title size at load time valid.
                ._Config_TitleFontSize = CShort(Me.cbo_TitleFontSize.SelectedValue)
                ._Config_ColumnAxisFontSize = CShort(Me.cbo_ColumnAxisFontSize.SelectedValue)
                ._Config_CellFontSize = CShort(Me.cbo_CellFontSize.SelectedValue)
            Else
                ._Config_TitleFontSize = -1
                ._Config_ColumnAxisFontSize = -1
                ._Config_CellFontSize = -1
            End If

            ' Options de construction du tableau
            ._Config_Classement = Me.chk_Classement.Checked
            ._Config_LimiterLignes = Me.chk_LimiterLignes.Checked
            ' Val reads the leading number and yields 0 for non-numeric text. For example, "150
            ' lignes" gives 150.
            ._Config_Limite_NbLignes = CInt(Val(Me.txt_Limite_NbLignes.Text))
            ' Options pour les tableaux ou les dessins
            ._Config_CacherUnites = Me.chk_CacherUnites.Checked
            ._Config_ColorisationBarres = Me.chk_ColorisationBarres.Checked
            ' Options pour les dessins
            ._Config_Graphique_IgnorerAutres = Me.chk_Graphique_IgnorerAutres.Checked

            ' Valeurs de la synthèse / valeurs de la période de comparaison
            ._Config_Score_CompAnnee = Me.rad_Score_CompAnnee.Checked
            ' Thresholds 2 and 3 are negated on save, so typing 10 stores -10. Thresholds 4 and 5
            ' keep their sign and are truncated to Integer by CInt.
            ._Config_Score_Progression2 = -Val(Me.txt_Score2.Text)
            ._Config_Score_Progression3 = -Val(Me.txt_Score3.Text)
            ._Config_Score_Progression4 = CInt(Val(Me.txt_Score4.Text))
            ._Config_Score_Progression5 = CInt(Val(Me.txt_Score5.Text))

        End With

        ' Nettoye le datatable DataTable des éléments supprimés et modifiés
        _frmCube._dt_MesureRef.AcceptChanges()

        ' AcceptChanges above commits any pending added, changed or deleted rows of the owning
        ' form's measure table before success is reported.
        Return True

    End Function
#End Region

    ' Valider la saisie des données 
    Private Function Formulaire_Saisie_Valider() As Boolean
        ' Rejects the input unless threshold 4 < threshold 5, threshold 2 > threshold 3, and
        ' thresholds 3 and 4 are not both zero. Example: 10, 5, 5, 10 passes; 5, 5, 5, 10 fails
        ' because 2 is not greater than 3.
        If Val(Me.txt_Score4.BoxText) >= Val(Me.txt_Score5.BoxText) _
            OrElse (Val(Me.txt_Score3.BoxText) = 0 AndAlso Val(Me.txt_Score4.BoxText) = 0) _
            OrElse Val(Me.txt_Score2.BoxText) <= Val(Me.txt_Score3.BoxText) _
        Then

            MsgBox(g_Local.GetText("_#0752" _
                                  , "Les écarts en pourcentage entre les indicateurs ne sont pas cohérents") _
                   , MsgBoxStyle.Exclamation _
                   , Me.Text)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Enables or disables each group of dependent controls to match its checkbox. It is called
    ''' once after loading and then on each checkbox change.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        ' Contrôles liés à la case "Changer la largeur des colonnes"
        Me.trk_LargeurColonnes.Enabled = Me.chk_LargeurColonnes.Checked
        Me.txt_LargeurColonnes.Enabled = Me.chk_LargeurColonnes.Checked
        Me.lbl_LargeurColonnes.Enabled = Me.chk_LargeurColonnes.Checked

        ' Tailles de police
        Me.cbo_TitleFontSize.Enabled = Me.chk_FontSize.Checked
        Me.cbo_ColumnAxisFontSize.Enabled = Me.chk_FontSize.Checked
        Me.cbo_CellFontSize.Enabled = Me.chk_FontSize.Checked

        ' Limites de lignes
        Me.txt_Limite_NbLignes.Enabled = Me.chk_LimiterLignes.Checked
        Me.lbl_Limite_NbLignes.Enabled = Me.chk_LimiterLignes.Checked
    End Sub
    ''' <summary>
    ''' The spin value is an offset in months. For zero or above, month value + 1 of the current
    ''' calendar year is named, so 0 gives January and 3 gives April. For negative values, month 13
    ''' + value of the previous year is named, so -3 gives October.
    ''' </summary>
    Private Sub Formulaire_Modif_Libelle_Exercice()
        Dim dteDate As DateTime
        Dim iNum As Integer = CInt(Me.upd_Exercice_Mois.Value)
        If iNum >= 0 Then
            iNum += 1
            ' Only the month name is used; the date serves to format it in the current culture.
            ' iNum must land between 1 and 12 or the DateTime constructor throws.
            dteDate = New DateTime(2009, iNum, 1)
            Me.lbl_exercice_2.Text = g_Local.GetText("_#1036" _
                                                     , "L'exercice débute au 1er %1 de l'année civile.", New String() {dteDate.ToString("MMMM")})
        Else
            iNum = 13 + iNum
            dteDate = New DateTime(2009, iNum, 1)
            Me.lbl_exercice_2.Text = g_Local.GetText("_#1037" _
                                                     , "L'exercice débute au 1er %1 de l'année civile précédente.", New String() {dteDate.ToString("MMMM")})
        End If
    End Sub
    ''' <summary>
    ''' The owning form's time-axis table supplies the list. FieldName is the stored value and
    ''' DisplayName is the shown text.
    ''' </summary>
    Private Sub AxeTemporel_Charger_Liste()
        With Me.cbo_AxeTemporel
            .DataSource = _frmCube._dt_AxeTemporel
            .ValueMember = "FieldName"
            .DisplayMember = "DisplayName"
        End With
    End Sub
    ''' <summary>
    ''' Marks a normal close; OnClosing then saves and returns OK.
    ''' </summary>
    Private Sub btn_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Marks an apply-and-close; OnClosing then saves and returns Retry.
    ''' </summary>
    Private Sub btn_Appliquer_Click(sender As System.Object, e As System.EventArgs) Handles btn_Appliquer.Click
        _Btn_Appliquer_clic = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared by the three option checkboxes. It is ignored during loading, while _FormulaireCharge
    ''' is still False.
    ''' </summary>
    Private Sub chk_xxx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_LargeurColonnes.CheckedChanged, chk_LimiterLignes.CheckedChanged, chk_FontSize.CheckedChanged
        If Me._FormulaireCharge = True Then
            Me.Formulaire_Agencer()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the fiscal-year sentence in step with the spin box, including when
    ''' Formulaire_Configurer loads a stored value.
    ''' </summary>
    Private Sub upd_Exercice_Mois_ValueChanged(sender As System.Object, e As System.EventArgs) Handles upd_Exercice_Mois.ValueChanged
        Me.Formulaire_Modif_Libelle_Exercice()
    End Sub

    Private Sub trk_LargeurColonnes_ValueChanged(sender As System.Object, e As System.EventArgs) Handles trk_LargeurColonnes.ValueChanged
        If Me._trk_LargeurColonnes_Drag = False Then
            Me._trk_LargeurColonnes_Drag = True
            ' Snaps the trackbar to the nearest multiple of 10 and mirrors it in the text box.
            ' Math.Round rounds halves to even, so 83 becomes 80, 85 becomes 80 and 95 becomes
            ' 100. Setting Value re-raises this event, which the flag ignores.
            Me.trk_LargeurColonnes.Value = CInt(Math.Round(Me.trk_LargeurColonnes.Value / 10) * 10)
            Me.txt_LargeurColonnes.Text = Me.trk_LargeurColonnes.Value
            Me._trk_LargeurColonnes_Drag = False
        End If
    End Sub
End Class
