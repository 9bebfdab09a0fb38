' Turns the list form's option controls into query, sort, print and mail-merge settings. The
' action checkboxes and date boxes become filter fragments that are handed to Switch_Add_Filter.
' The sort combos become both a list of required fields and a comma-separated sort clause.
' Printing sets up the grid's page-break and total options and then draws each page as footer,
' title and then grid. For mail merge, the grid is exported to an .xls file that sits beside the
' Word template and has the same name, and that file is linked to the template, so the template
' path in txt_ModelePublipostage ties the two steps together and the export must run before the
' link can find its data.
#Region "Imports"

Imports System.Data.SqlClient

Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports CalreVo.Kernel.Utilitaires

Imports VSDoc7.BO
Imports VSDoc7.BO.VSObjectTools

Imports ReflexClient.Herite.Liste
Imports ReflexClient.Utilitaire.Liste

Imports ReflexClient.Publipostage

Imports System.Runtime.InteropServices

#End Region

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

#Region "Construire requête SQL"

    ''' <summary>
    ''' Reads the action filter controls in three groups: action state, action family, and the
    ''' company's relation type. Each group accumulates in its own slot of the two string arrays, so
    ''' conditions from one group are never mixed with those of another. The date ranges are added
    ''' afterwards, each as a separate fragment.
    ''' </summary>
    Private Sub Filtres_Construire_SQL_Actions()

        'Reinit SQL
        '----------
        Dim tab_Sql_Brut(2), tab_Sql_Acro(2) As String

        ' Each slot is set to an empty string. Without this, every element of the freshly declared
        ' arrays would start as Nothing before the helper appends to it.
        tab_Sql_Brut(0) = "" : tab_Sql_Acro(0) = ""
        tab_Sql_Brut(1) = "" : tab_Sql_Acro(1) = ""
        tab_Sql_Brut(2) = "" : tab_Sql_Acro(2) = ""


        'Ajout des critéres par défaut
        '-----------------------------
        'Etat Action
        '-----------
        addCheckedFilter(tab_Sql_Brut(0), tab_Sql_Acro(0), chk_FiltreAction_Etat0.Checked, "ac.id_etat_action", 0)
        ' All four state boxes write into slot 0 with the same column, so only their checked
        ' values end up in that slot's pair of strings.
        addCheckedFilter(tab_Sql_Brut(0), tab_Sql_Acro(0), chk_FiltreAction_Etat1.Checked, "ac.id_etat_action", 1)
        addCheckedFilter(tab_Sql_Brut(0), tab_Sql_Acro(0), chk_FiltreAction_Etat2.Checked, "ac.id_etat_action", 2)
        addCheckedFilter(tab_Sql_Brut(0), tab_Sql_Acro(0), chk_FiltreAction_Etat3.Checked, "ac.id_etat_action", 3)


        'Famille d'Action
        '-----------------
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille1.Checked, "ac.id_famille_action", 1)
        ' Family boxes 1 to 6 share slot 1 and the column ac.id_famille_action, and each box
        ' passes its own number as the value.
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille2.Checked, "ac.id_famille_action", 2)
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille3.Checked, "ac.id_famille_action", 3)
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille4.Checked, "ac.id_famille_action", 4)
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille5.Checked, "ac.id_famille_action", 5)
        addCheckedFilter(tab_Sql_Brut(1), tab_Sql_Acro(1), chk_FiltreAction_Famille6.Checked, "ac.id_famille_action", 6)


        'Type de relation entre Société et Action
        '----------------------------------------
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Suspects.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Suspect))
        ' Relation-type values come from eSchemaTypeRelation and are converted with CInt, so the
        ' number compared is whatever that enumeration defines for each member.
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Prospects.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Prospect))
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Clients.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Client))
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Fournisseurs.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Fournisseur))
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Partenaires.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Partenaire))
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Concurrents.Checked, "so.id_type_relation", CInt(eSchemaTypeRelation.Concurrent))
        ' The "without company" box shares slot 2 with the relation types but tests ac.id_societe
        ' against 0 rather than so.id_type_relation.
        addCheckedFilter(tab_Sql_Brut(2), tab_Sql_Acro(2), chk_Action_Sans_Societe.Checked, "ac.id_societe", 0)


        'Mise à jour du tableau de filtre
        '--------------------------------
        For ii As Integer = 0 To 2
            ' Every slot is passed on, including a slot that stays empty because no box in its
            ' group is checked. Both the _Brut and the _Acro string of each slot go through
            ' Switch_Add_Filter.
            Switch_Add_Filter(tab_Sql_Brut(ii))
            Switch_Add_Filter(tab_Sql_Acro(ii))
        Next ii

        ' The action date and the due date each get their own pair of date boxes and their own
        ' call, so either range can be set without the other.
        Filtres_Construire_SQL_Plage_Dates("ac.date_action", dat_DateAction_du, dat_DateAction_au)
        Filtres_Construire_SQL_Plage_Dates("ac.date_echeance", dat_DateEcheanceAction_du, dat_DateEcheanceAction_au)

        'Retard
        '------
        _App_Action.ListeParam_EnRetard = chk_FiltreAction_Retard.Checked

    End Sub

    ''' <summary>
    ''' Builds a half-open date range on p_ColumnName. The upper box is moved one day later and
    ''' compared with "&lt;", so rows on the last chosen day count at any time of day. For example,
    ''' with day D in the first box and day E in the second, the result is "col &gt;= D AND col &lt;
    ''' E+1". When neither box holds a date, an empty string is passed to Switch_Add_Filter.
    ''' </summary>
    Private Sub Filtres_Construire_SQL_Plage_Dates(ByVal p_ColumnName As String, ByVal p_DateBox1 As VSDateTimeBox, ByVal p_DateBox2 As VSDateTimeBox)

        Dim tampSQL_DateAction_BD As String = ""

        'Ajout des filtres
        '-----------------
        If Not p_DateBox1.IsNullDate AndAlso Not p_DateBox2.IsNullDate Then
            ' With both bounds set, the lower bound starts the fragment and addAnd appends the
            ' exclusive upper bound.
            tampSQL_DateAction_BD = p_ColumnName & " >= " & DateToSQLServer(p_DateBox1.BoxDate)
            addAnd(tampSQL_DateAction_BD, p_ColumnName & " < " & DateToSQLServer(p_DateBox2.BoxDate.AddDays(1)))

        ElseIf Not p_DateBox1.IsNullDate Then
            tampSQL_DateAction_BD = p_ColumnName & " >= " & DateToSQLServer(p_DateBox1.BoxDate)

        ElseIf Not p_DateBox2.IsNullDate Then
            ' With only the upper box set, the fragment holds only the exclusive next-day bound,
            ' with no lower limit.
            tampSQL_DateAction_BD = p_ColumnName & " < " & DateToSQLServer(p_DateBox2.BoxDate.AddDays(1))
        End If

        'Mise à jour du tableau de filtre
        '--------------------------------
        Switch_Add_Filter(tampSQL_DateAction_BD)

    End Sub
#End Region

#Region "Trier "

    ''' <summary>
    ''' The direction panel of the first sort key is always enabled. For keys 1 and 2, combo index 0
    ''' means no sort column is chosen, so their direction panel is enabled only for an index above
    ''' 0. Any index other than 0, 1 or 2 changes nothing.
    ''' </summary>
    Private Sub Options_Agencer_Sort(ByVal p_IndexSort As Integer)
        Select Case p_IndexSort
            Case 0
                pan_SortSens0.Enabled = True
            Case 1
                pan_SortSens1.Enabled = (cbo_sort1.SelectedIndex > 0)
            Case 2
                pan_SortSens2.Enabled = (cbo_sort2.SelectedIndex > 0)
        End Select

    End Sub

#End Region

#Region "Imprimer"

    ''' <summary>
    ''' The page-break combo and the subtotal checkbox can only be edited while the page-break box
    ''' is checked.
    ''' </summary>
    Private Sub Options_Agencer_Impression()
        cbo_PageBreak.Enabled = chk_PageBreak.Checked
        chk_BreakSumPrinted.Enabled = chk_PageBreak.Checked
    End Sub

    ''' <summary>
    ''' Applies the same test as Options_Construire_SQL_Sort: the first combo always counts, and the
    ''' others count only when their index is above 0. As a result, every column that appears in the
    ''' sort clause is first requested through _dt_ChampRef.RequireField.
    ''' </summary>
    Private Sub Options_Require_SQL_Sort()

        'Pour chaque combo de tri : 
        '----------------------------
        For ii As Integer = 0 To _tab_cbo_Sort.GetUpperBound(0)
            If _tab_cbo_Sort(ii).SelectedIndex > 0 Or ii = 0 Then
                'Récupérer le champ BO associé
                _dt_ChampRef.RequireField(CType(_tab_cbo_Sort(ii).SelectedValueMember, String))
            End If
        Next ii

        'Idem pour la rupture de page
        If cbo_PageBreak.SelectedIndex > 0 Then
            ' The page-break column is requested based only on the combo's index, whatever the
            ' state of chk_PageBreak.
            _dt_ChampRef.RequireField(CType(cbo_PageBreak.SelectedValueMember, String))
        End If

    End Sub


    ''' <summary>
    ''' Uses the function name as the accumulator and returns only the column list, without any
    ''' ORDER BY keyword. For example, with combo 0 set to column a, combo 1 at index 0, and combo 2
    ''' set to column b with descending checked, the result is "a , b DESC ". When only combo 0 is
    ''' counted, the result is its member alone.
    ''' </summary>
    Private Function Options_Construire_SQL_Sort() As String

        Options_Construire_SQL_Sort = ""

        ' Pour chaque combo de tri : 
        '----------------------------
        For ii As Integer = 0 To _tab_cbo_Sort.GetUpperBound(0)
            If _tab_cbo_Sort(ii).SelectedIndex > 0 Or ii = 0 Then
                'Construire une nouvelle option de tri
                'Récupérer le champ BO associé
                If Options_Construire_SQL_Sort.Length > 0 Then
                    ' The separator is added only when a key is already present, so the text never
                    ' starts with a comma.
                    Options_Construire_SQL_Sort &= " , "
                End If
                Options_Construire_SQL_Sort &= _tab_cbo_Sort(ii).SelectedValueMember

                'Récupérer l'ordre descendant
                If _tab_rad_SortDesc(ii).Checked Then
                    ' Ascending order is left implicit, so only descending keys add text.
                    ' _tab_rad_SortDesc is indexed in parallel with _tab_cbo_Sort.
                    Options_Construire_SQL_Sort &= " DESC "
                End If

            End If
        Next ii

    End Function

#End Region

#Region "Publipostage"

    ''' <summary>
    ''' Enables the mail-merge controls. When mail merge is on, the box is enabled, and the three
    ''' step buttons plus the toolbar button need a template path. When it is off, only the box and
    ''' the toolbar button are switched off, and the step buttons keep their previous Enabled
    ''' values.
    ''' </summary>
    Private Sub Publipostage_Agencer()

        If chk_ActiverPublipostage.Checked Then
            box_Publipostage.Enabled = True

            ' Only checks that the path is non-empty. Whether the file exists is checked later,
            ' when the template is opened.
            If txt_ModelePublipostage.Text <> "" Then
                btn_Publi_2Word.Enabled = True
                btn_Publi_3Actualiser.Enabled = True
                btn_Publi_4Word.Enabled = True
                btn_ts_Actions_Publi.Enabled = True

            Else
                btn_Publi_2Word.Enabled = False
                btn_Publi_3Actualiser.Enabled = False
                btn_Publi_4Word.Enabled = False
                btn_ts_Actions_Publi.Enabled = False

            End If

        Else
            box_Publipostage.Enabled = False
            btn_ts_Actions_Publi.Enabled = False

        End If
    End Sub


    ''' <summary>
    ''' Starts in My Documents and preselects the current path. CheckFileExists and CheckPathExists
    ''' ensure that only an existing .doc or .docx file can be returned. On OK, the button states
    ''' are refreshed and a recalculation is requested. Cancel leaves everything as it was.
    ''' </summary>
    Private Sub Publipostage_Choisir_Modele()

        With OpenFileDialog1
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .FileName = txt_ModelePublipostage.Text
            .Filter = "Word Documents (*.doc;*.docx)|*.doc;*.docx"
            .FilterIndex = 1
            .CheckFileExists = True
            .CheckPathExists = True

            If .ShowDialog() = DialogResult.OK Then
                txt_ModelePublipostage.Text = .FileName
                Publipostage_Agencer()
                Formulaire_Demande_Recalcul()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Word is late-bound through Object, so no Word interop types are needed. The method returns
    ''' False only when attaching to a running Word and starting a new one both fail. In that case
    ''' it shows a message and sets p_WordApp to Nothing.
    ''' </summary>
    Private Function Publipostage_Demarrer_Word(ByRef p_WordApp As Object) As Boolean
        Dim l_Message_Title As String
        Dim l_Message_Box As String

        l_Message_Title = g_Local.GetText("_#0704", "Publipostage Microsoft Word")

        ' GetObject with no path attaches to an already running Word and throws if there is none,
        ' which sends control to CreateObject.
        Try
            'Démarrage d'une instance de Word en utilisant 
            'une instance en cours s'il y en a une
            p_WordApp = GetObject(Nothing, "Word.Application")


        Catch

            'Sinon Démarrage d'une nouvelle instance de Word
            Try
                p_WordApp = CreateObject("Word.Application")

            Catch
                ' The cursor is restored here because callers set the wait cursor before calling,
                ' and they exit straight away on False.
                Cursor.Current = Cursors.Default

                l_Message_Box = g_Local.GetText("_#0705", "Impossible de démarrer Microsoft Word")
                MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_Title)
                p_WordApp = Nothing

                Return False
            End Try
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Opens Word with one new blank document, then makes Word visible and releases the local
    ''' references. Word itself stays open for the user.
    ''' </summary>
    Private Sub Publipostage_Nouveau_doc_Word()
        Dim l_Message_Title As String
        Dim l_Message_Box As String

        Dim oWordApp As Object = Nothing
        Dim oDoc As Object = Nothing

        l_Message_Title = g_Local.GetText("_#0704", "Publipostage Microsoft Word")

        Cursor.Current = Cursors.WaitCursor


        If Not Publipostage_Demarrer_Word(oWordApp) Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If


        Try
            oDoc = oWordApp.Documents.Add()

            ' In Word's window-state values, 2 is minimized and 0 is normal, so a minimized Word
            ' is restored before it is shown.
            If oWordApp.WindowState = 2 Then oWordApp.WindowState = 0

        Catch

            l_Message_Box = g_Local.GetText("_#0706", "Impossible de créer un nouveau document Microsoft Word")
            MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_Title)

        Finally
            ' Runs even when Documents.Add failed, so Word is still made visible. Its own Try
            ' keeps a failure there from escaping the Finally.
            Try
                oWordApp.visible = True
            Catch
            End Try
            oDoc = Nothing
            oWordApp = Nothing
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Writes the current list to the Excel file that serves as the mail-merge data source. It
    ''' returns False for an empty list, or when an existing file cannot be deleted. Otherwise it
    ''' returns the result of gri_Liste.ExportExcelData. p_Muet only suppresses the empty-list
    ''' message, and the message for a locked file is always shown.
    ''' </summary>
    Private Function Publipostage_Actualiser(ByVal p_Muet As Boolean) As Boolean
        Dim l_Fichier As String
        Dim l_Message_Title As String
        Dim l_Message_Box As String

        'Pas de fichier Excel
        'si la dataview est vide
        If _dv_Liste.Count = 0 Then
            If Not p_Muet Then
                l_Message_Title = g_Local.GetText("_#1024", "Génération d'un publipostage")
                l_Message_Box = g_Local.GetText("_#0707", "Il faut que la liste contienne au moins 1 ligne pour effectuer un publipostage.") & _
                    vbCrLf & g_Local.GetText("_#1025", "Veuillez lancer l'affichage d'une liste.")
                MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_Title)
            End If
            Return False
        End If

        'Ajout du msg d'attente
        Formulaire_Afficher_MessageAttente(g_Local.GetText("_#0708", "Actualisation de la source de données en cours,%/veuillez patienter..."))

        'Trouver le fichier Excel
        l_Fichier = System.IO.Path.ChangeExtension(txt_ModelePublipostage.Text, "xls")


        'Supprimer le fichier s'il existe déjà
        If My.Computer.FileSystem.FileExists(l_Fichier) Then
            Try
                ' The old file is deleted first. Failure here means another program holds it, for
                ' example Word with the file linked as its data source.
                My.Computer.FileSystem.DeleteFile(l_Fichier)
            Catch
                Cursor.Current = Cursors.Default
                Pan_MessageAttente.Visible = False

                l_Message_Title = g_Local.GetText("_#1024", "Génération d'un publipostage")
                l_Message_Box = g_Local.GetText("_#1026", "L'actualisation de la source de données a échoué : le fichier Excel est utilisé par un autre programme.") &
                    vbCrLf & g_Local.GetText("_#1027", "Si le document Word est ouvert, veuillez le fermer.")
                MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_Title)
                Return False
            End Try
        End If
        ' The wait message is hidden before the export runs, so it is not shown while
        ' ExportExcelData works.
        Pan_MessageAttente.Visible = False

        Return gri_Liste.ExportExcelData(l_Fichier)

    End Function

    ''' <summary>
    ''' Opens the template in Word and, if the .xls beside it exists, links it as the mail-merge
    ''' data source. With automatic refresh checked, the export runs silently first. Its result is
    ''' not used, and the later existence check decides whether a data source is linked.
    ''' </summary>
    Private Sub Publipostage_Ouvrir_doc_Word()
        Dim Fichier_BD As String

        Dim l_Message_Box As String
        Dim l_Message_title As String
        l_Message_title = g_Local.GetText("_#0704", "Publipostage Microsoft Word")

        Dim oWordApp As Object = Nothing
        Dim oMainDoc As Object = Nothing
        Dim oMM As Object = Nothing

        If Not My.Computer.FileSystem.FileExists(txt_ModelePublipostage.Text) Then
            ' A missing template stops the method before the wait cursor is set or Word is
            ' started.
            MsgBox(g_Local.GetText("_#0709", "Le modèle n'existe pas."), MsgBoxStyle.Critical, "")
            Exit Sub
        End If


        Cursor.Current = Cursors.WaitCursor

        If chk_ActuAutoPublipostage.Checked Then
            Publipostage_Actualiser(True)
        End If


        'Trouver le fichier Excel
        Fichier_BD = System.IO.Path.ChangeExtension(txt_ModelePublipostage.Text, "xls")

        'Démarrage de Word
        If Not Publipostage_Demarrer_Word(oWordApp) Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Try
            'Ouvre le document Word
            oMainDoc = oWordApp.Documents.Open(txt_ModelePublipostage.Text)

        Catch
            l_Message_Box = g_Local.GetText("_#0710", "Impossible d'ouvrir un document Microsoft Word")
            MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_title)
            oWordApp.visible = True
            oMainDoc = Nothing
            oWordApp = Nothing
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' If the export failed or never ran, the document is still shown but without a data
        ' source.
        If My.Computer.FileSystem.FileExists(Fichier_BD) Then

            Try
                oMM = oMainDoc.MailMerge
                ' LinkToSource keeps Word reading the file, and AddToRecentFiles False keeps it
                ' out of Word's recent list. The query reads the sheet named Export, so the linked
                ' file is expected to hold its data in that sheet.
                oMM.OpenDataSource(Name:=Fichier_BD, LinkToSource:=True, AddToRecentFiles:=False, Connection:="fields3", SQLStatement:="SELECT * FROM [Export$]")

                If oWordApp.WindowState = 2 Then oWordApp.WindowState = 0

            Catch
                l_Message_Box = g_Local.GetText("_#0711", "Impossible de lier un document Microsoft Word à sa source de données")
                MsgBox(l_Message_Box, MsgBoxStyle.Critical, l_Message_title)

            Finally
                ' Word is made visible whether or not linking succeeded, and all references are
                ' released. Word is not closed.
                Try
                    oWordApp.visible = True
                Catch
                End Try

                oMM = Nothing
                oMainDoc = Nothing
                oWordApp = Nothing
                Cursor.Current = Cursors.Default
            End Try
        Else
            Try
                oWordApp.visible = True
            Catch
            End Try

            oMainDoc = Nothing
            oWordApp = Nothing
            Cursor.Current = Cursors.Default
        End If
    End Sub
#End Region

#Region "Grille - Configurer paramètres de sortie impression"

    ''' <summary>
    ''' Copies the print options onto the grid. A break column and break subtotals apply only when
    ''' page break is checked. Otherwise the break mapping is cleared and subtotals are turned off.
    ''' The grand total follows its own checkbox regardless. InitPrint is called after every
    ''' property is set.
    ''' </summary>
    Private Sub Grille_Configurer_impression()
        Dim obj_Grid As VSDataGrid = gri_Liste

        If chk_PageBreak.Checked Then
            obj_Grid.BreakMappingName = CType(cbo_PageBreak.SelectedValueMember, String)
            obj_Grid.BreakSumPrinted = chk_BreakSumPrinted.Checked

        Else
            obj_Grid.BreakMappingName = ""
            obj_Grid.BreakSumPrinted = False

        End If

        obj_Grid.ReportSumPrinted = chk_ReportSumPrinted.Checked
        obj_Grid.BreakSumText = g_Local.GetText("_#0718", "Sous-total")
        obj_Grid.ReportSumText = g_Local.GetText("_#0719", "Total général")

        obj_Grid.InitPrint()

        obj_Grid = Nothing

    End Sub
#End Region

#Region "Impression"
    ''' <summary>
    ''' This runs once per printed page. The footer is drawn before the scale is adjusted to fit
    ''' the grid, so it is printed at normal scale. The title is printed after scaling, and the grid below it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()
        _Win_Print.Annuler_Echelle_impression(e)
        _Win_Print.Imprimer_bas_page(e, False)
        _Win_Print.Ajuster_Echelle_Impression(e, gri_Liste.AllColumnsWidth, gri_Liste.AllRowsHeight)
        Dim m As Rectangle = e.MarginBounds
        ' Imprimer_Titre's return value is added to the top margin, so the grid's rectangle starts
        ' below the title. A new event-args object carries this smaller rectangle to the grid,
        ' while the page bounds and settings stay the same.
        Dim l_Grille As New Printing.PrintPageEventArgs(e.Graphics, Rectangle.FromLTRB(m.Left, m.Top + _Win_Print.Imprimer_Titre(e, Text), m.Right, m.Bottom), e.PageBounds, e.PageSettings)

        ' Only paragraph 0 prints the grid. For any other value nothing more is drawn, and
        ' HasMorePages keeps the value it had on arrival.
        If _Win_Print.Paragraph = 0 Then
            gri_Liste.PrintPage(l_Grille, _Win_Print.PrintScale)
            ' The grid decides whether another page is needed, and its answer is copied back to
            ' the real event so the print loop continues.
            e.HasMorePages = l_Grille.HasMorePages

            If Not e.HasMorePages Then
                ' After the grid's last page, the paragraph advances and Y is set 24 units below
                ' the grid's last printed position.
                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_Liste.CurrentYPrint + 24
            End If

        End If

    End Sub
#End Region

#Region "Evènements"

#Region " - Linked events "

    ''' <summary>
    ''' Each clear button empties its selection box, refreshes the clear buttons, and requests a
    ''' recalculation. The ten handlers differ only in which box they clear.
    ''' </summary>
    Private Sub btn_RazSelect0_Click() Handles txt_Select0.RightButton2Click
        txt_Select0.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect1_Click() Handles txt_Select1.RightButton2Click
        txt_Select1.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect2_Click() Handles txt_Select2.RightButton2Click
        txt_Select2.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect3_Click() Handles txt_Select3.RightButton2Click
        txt_Select3.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect4_Click() Handles txt_Select4.RightButton2Click
        txt_Select4.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect5_Click() Handles txt_Select5.RightButton2Click
        txt_Select5.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect6_Click() Handles txt_Select6.RightButton2Click
        txt_Select6.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect7_Click() Handles txt_Select7.RightButton2Click
        txt_Select7.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect8_Click() Handles txt_Select8.RightButton2Click
        txt_Select8.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    Private Sub btn_RazSelect9_Click() Handles txt_Select9.RightButton2Click
        txt_Select9.BoxText = "" : Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub


    ''' <summary>
    ''' The right button of selection box N opens the picker with index N, from 0 to 9.
    ''' </summary>
    Private Sub txt_Select0_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select0.RightButtonClick
        Selection_Ouvrir_Picker(0)
    End Sub

    Private Sub txt_Select1_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select1.RightButtonClick
        Selection_Ouvrir_Picker(1)
    End Sub

    Private Sub txt_Select2_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select2.RightButtonClick
        Selection_Ouvrir_Picker(2)
    End Sub

    Private Sub txt_Select3_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select3.RightButtonClick
        Selection_Ouvrir_Picker(3)
    End Sub

    Private Sub txt_Select4_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select4.RightButtonClick
        Selection_Ouvrir_Picker(4)
    End Sub

    Private Sub txt_Select5_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select5.RightButtonClick
        Selection_Ouvrir_Picker(5)
    End Sub

    Private Sub txt_Select6_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select6.RightButtonClick
        Selection_Ouvrir_Picker(6)
    End Sub

    Private Sub txt_Select7_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select7.RightButtonClick
        Selection_Ouvrir_Picker(7)
    End Sub

    Private Sub txt_Select8_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select8.RightButtonClick
        Selection_Ouvrir_Picker(8)
    End Sub

    Private Sub txt_Select9_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select9.RightButtonClick
        Selection_Ouvrir_Picker(9)
    End Sub

    ''' <summary>
    ''' One handler serves the Validated event of all ten selection boxes, so typing in any box has
    ''' the same effect as clearing it.
    ''' </summary>
    Private Sub txt_SelectX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Select0.Validated, txt_Select9.Validated, txt_Select8.Validated, txt_Select7.Validated, txt_Select6.Validated, txt_Select5.Validated, txt_Select4.Validated, txt_Select3.Validated, txt_Select2.Validated, txt_Select1.Validated
        Selection_Agencer_Btn_Raz()
        Formulaire_Demande_Recalcul()
    End Sub

    ''' <summary>
    ''' A filter's clear button passes its own control to Filtres_RAZ_Valeur, unlike the selection
    ''' boxes, which are cleared inline.
    ''' </summary>
    Private Sub btn_RazFiltre0_Click() Handles txt_Filtre0.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre0)
    End Sub

    Private Sub btn_RazFiltre1_Click() Handles txt_Filtre1.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre1)
    End Sub

    Private Sub btn_RazFiltre2_Click() Handles txt_Filtre2.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre2)
    End Sub

    Private Sub btn_RazFiltre3_Click() Handles txt_Filtre3.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre3)
    End Sub

    Private Sub btn_RazFiltre4_Click() Handles txt_Filtre4.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre4)
    End Sub

    Private Sub btn_RazFiltre5_Click() Handles txt_Filtre5.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre5)
    End Sub

    Private Sub btn_RazFiltre6_Click() Handles txt_Filtre6.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre6)
    End Sub

    Private Sub btn_RazFiltre7_Click() Handles txt_Filtre7.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre7)
    End Sub

    Private Sub btn_RazFiltre8_Click() Handles txt_Filtre8.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre8)
    End Sub

    Private Sub btn_RazFiltre9_Click() Handles txt_Filtre9.RightButton2Click
        Filtres_RAZ_Valeur(txt_Filtre9)
    End Sub

    ''' <summary>
    ''' The left button of filter N opens the field picker for index N.
    ''' </summary>
    Private Sub txt_Filtre0_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre0.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(0)
    End Sub

    Private Sub txt_Filtre1_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre1.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(1)
    End Sub

    Private Sub txt_Filtre2_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre2.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(2)
    End Sub

    Private Sub txt_Filtre3_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre3.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(3)
    End Sub

    Private Sub txt_Filtre4_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre4.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(4)
    End Sub

    Private Sub txt_Filtre5_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre5.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(5)
    End Sub

    Private Sub txt_Filtre6_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre6.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(6)
    End Sub

    Private Sub txt_Filtre7_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre7.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(7)
    End Sub

    Private Sub txt_Filtre8_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre8.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(8)
    End Sub

    Private Sub txt_Filtre9_leftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre9.LeftButtonClick
        Filtres_Ouvrir_Picker_Champ(9)
    End Sub

    ''' <summary>
    ''' The right button of filters 0 to 3 is wired here to the value picker with the matching
    ''' index.
    ''' </summary>
    Private Sub txt_Filtre0_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre0.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(0)
    End Sub

    Private Sub txt_Filtre1_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre1.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(1)
    End Sub

    Private Sub txt_Filtre2_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre2.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(2)
    End Sub

    Private Sub txt_Filtre3_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filtre3.RightButtonClick
        Filtres_Ouvrir_Picker_Valeur(3)
    End Sub

#End Region

#End Region

End Class
