' Routes every list-window operation either to the cube application object or to one of four table
' application objects (company, action, contact, opportunity), chosen by _Contexte_Cube and then
' _Contexte_TableListe. The methods share form state: _dt_ChampRef holds the field configuration
' passed to each query call, _ds_Liste receives the rows, and _Msg_Test_Syntaxe holds the result
' of a dry run. A typical refresh resets the filter with Switch_Clear_Filter, adds clauses with
' Switch_Add_Filter, pushes checkbox options with Switch_Set_Filter_Options and only then calls
' Switch_Fill_Liste or Switch_Get_Liste_RowCount, because the application objects read those
' properties when they build their query. Switch_Agencer_Onglets, Switch_Agencer_Options and
' Switch_Agencer_Permissions arrange the tabs, the option panels and the salesperson/buyer filter
' for the current context. The Fichier methods open and save list definitions through a name
' dialog.
#Region "Imports"

Imports System.Data
Imports CalreVo.DataAccess

Imports CalreVo.Controls

Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel.Facilities

#End Region

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------
    '
    '                   Contexte (Liste ou Cube)
    '
    '------------------------------------------------------------------------
#Region "Contexte Cube ou Liste"

    ''' <summary>
    ''' Counts the rows the current query would return, using the same _dt_ChampRef configuration
    ''' that Switch_Fill_Liste later uses, so the count and the fill agree only if no filter
    ''' property changes between the two calls.
    ''' </summary>
    Private Function Switch_Get_Liste_RowCount() As Integer

        ' Any exception from the application layer is swallowed and reported as 0, so a caller
        ' cannot tell a failed count from an empty result.
        Try
            If _Contexte_Cube Then
                ' The result is assigned to the function name and returned when the Try block
                ' ends; no explicit Return is needed on these paths.
                Switch_Get_Liste_RowCount = _App_Cube.ListeParam_Get_RowCount(_dt_ChampRef)
            Else
                Select Case _Contexte_TableListe
                    Case eSchemaTable.crmd_societe
                        Switch_Get_Liste_RowCount = _App_Societe.ListeParam_Get_RowCount(_dt_ChampRef)
                    Case eSchemaTable.crmd_action
                        Switch_Get_Liste_RowCount = _App_Action.ListeParam_Get_RowCount(_dt_ChampRef)
                    Case eSchemaTable.crmd_contact
                        Switch_Get_Liste_RowCount = _App_Contact.ListeParam_Get_RowCount(_dt_ChampRef)
                    Case eSchemaTable.crmd_opport_info
                        Switch_Get_Liste_RowCount = _App_Opport.ListeParam_Get_RowCount(_dt_ChampRef)
                    ' A table outside the four list tables gives 0 rather than an error.
                    Case Else
                        Switch_Get_Liste_RowCount = 0
                End Select
            End If
        Catch
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Loads the records into _ds_Liste. Unlike the row count, exceptions are not caught here and
    ''' reach the caller, and a table outside the four cases leaves _ds_Liste untouched because the
    ''' Select has no Case Else.
    ''' </summary>
    Private Sub Switch_Fill_Liste()

        If _Contexte_Cube Then
            _App_Cube.ListeParam_Fill_Liste(_ds_Liste, _dt_ChampRef, eDemandeRequeteSQL.renvoyer_Enregistrements)
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    _App_Societe.ListeParam_Fill_Liste(_ds_Liste, _dt_ChampRef, eDemandeRequeteSQL.renvoyer_Enregistrements)
                Case eSchemaTable.crmd_action
                    _App_Action.ListeParam_Fill_Liste(_ds_Liste, _dt_ChampRef, eDemandeRequeteSQL.renvoyer_Enregistrements)
                Case eSchemaTable.crmd_contact
                    _App_Contact.ListeParam_Fill_Liste(_ds_Liste, _dt_ChampRef, eDemandeRequeteSQL.renvoyer_Enregistrements)
                Case eSchemaTable.crmd_opport_info
                    _App_Opport.ListeParam_Fill_Liste(_ds_Liste, _dt_ChampRef, eDemandeRequeteSQL.renvoyer_Enregistrements)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Runs the query builder without loading data: Nothing is passed as the dataset, and the
    ''' caller's p_Demande_Requete sets the mode. On success _Msg_Test_Syntaxe receives the
    ''' generated request text (LastRequest) and True is returned; on failure it receives the
    ''' exception message and False is returned.
    ''' </summary>
    Private Function Switch_Simulation_Liste(ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean

        ' Cleared first so a table that matches no case returns False with an empty message, not
        ' the text of a previous run.
        _Msg_Test_Syntaxe = ""

        If _Contexte_Cube Then
            Try
                _App_Cube.ListeParam_Fill_Liste(Nothing, _dt_ChampRef, p_Demande_Requete)

            Catch ex As Exception
                _Msg_Test_Syntaxe = ex.Message
                Return False
            End Try

            ' LastRequest is read only after the call succeeded, so the message is the request
            ' just built and not an older one.
            _Msg_Test_Syntaxe = _App_Cube.LastRequest
            Return True
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    Try
                        _App_Societe.ListeParam_Fill_Liste(Nothing, _dt_ChampRef, p_Demande_Requete)
                    Catch ex As Exception
                        _Msg_Test_Syntaxe = ex.Message
                        Return False
                    End Try
                    _Msg_Test_Syntaxe = _App_Societe.LastRequest
                    Return True

                Case eSchemaTable.crmd_action
                    Try
                        _App_Action.ListeParam_Fill_Liste(Nothing, _dt_ChampRef, p_Demande_Requete)
                    Catch ex As Exception
                        _Msg_Test_Syntaxe = ex.Message
                        Return False
                    End Try
                    _Msg_Test_Syntaxe = _App_Action.LastRequest
                    Return True

                Case eSchemaTable.crmd_contact
                    Try
                        _App_Contact.ListeParam_Fill_Liste(Nothing, _dt_ChampRef, p_Demande_Requete)
                    Catch ex As Exception
                        _Msg_Test_Syntaxe = ex.Message
                        Return False
                    End Try
                    _Msg_Test_Syntaxe = _App_Contact.LastRequest
                    Return True

                Case eSchemaTable.crmd_opport_info
                    Try
                        _App_Opport.ListeParam_Fill_Liste(Nothing, _dt_ChampRef, p_Demande_Requete)
                    Catch ex As Exception
                        _Msg_Test_Syntaxe = ex.Message
                        Return False
                    End Try
                    _Msg_Test_Syntaxe = _App_Opport.LastRequest
                    Return True
            End Select
        End If

        ' Reached only in list context when _Contexte_TableListe is none of the four handled
        ' tables; every other path returns earlier.
        Return False

    End Function

    ''' <summary>
    ''' Forwards unchanged to Filtres_Ouvrir_Picker_Generique; the cube and list contexts make no
    ''' difference here.
    ''' </summary>
    Private Sub Switch_Ouvrir_Picker_Generique(ByVal p_txt_Filtre As VSFilterTextBox, ByVal p_ChampRef As dsListeConfig.dtListeChampRow, ByVal p_filtre_picker As String)

        Filtres_Ouvrir_Picker_Generique(p_txt_Filtre, p_ChampRef, p_filtre_picker)

    End Sub

    ''' <summary>
    ''' Fills a code/label picker for a joined field. The cube passes the field's JoinParent to
    ''' Fill_Liste_CodeLibelle, while the table objects take JoinId converted to Integer. Any
    ''' exception from CType or the fill is not caught here, and a table outside the four cases
    ''' leaves ds unchanged.
    ''' </summary>
    Private Sub Switch_Fill_Picker_Generique(ByRef ds As DataSet, ByVal p_ChampRef As dsListeConfig.dtListeChampRow, ByVal p_Filtre As String)

        If _Contexte_Cube Then
            _App_Cube.Fill_Liste_CodeLibelle(ds, p_ChampRef.JoinTable, p_ChampRef.JoinParent, p_Filtre)

        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    _App_Societe.Fill_Picker_Generique(ds, p_ChampRef.JoinTable, CType(p_ChampRef.JoinId, Integer), p_Filtre)

                Case eSchemaTable.crmd_action
                    _App_Action.Fill_Picker_Generique(ds, p_ChampRef.JoinTable, CType(p_ChampRef.JoinId, Integer), p_Filtre)

                Case eSchemaTable.crmd_contact
                    _App_Contact.Fill_Picker_Generique(ds, p_ChampRef.JoinTable, CType(p_ChampRef.JoinId, Integer), p_Filtre)

                Case eSchemaTable.crmd_opport_info
                    _App_Opport.Fill_Picker_Generique(ds, p_ChampRef.JoinTable, CType(p_ChampRef.JoinId, Integer), p_Filtre)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' The cube's own currency parameter takes precedence; plain lists fall back to the global
    ''' currency symbol of g_AppLayer.
    ''' </summary>
    Private Function Switch_Get_Devise() As String

        If _Contexte_Cube Then
            Return _App_Cube.Parametre_Devise
        Else
            Return g_AppLayer.Symb_Devise
        End If

    End Function

    ''' <summary>
    ''' Resets the filter of the active object: Filtre_Avance for the cube, ListeParam_Filtre for a
    ''' table. Call it before a new series of Switch_Add_Filter calls, otherwise clauses from the
    ''' previous search remain.
    ''' </summary>
    Private Sub Switch_Clear_Filter()

        If _Contexte_Cube Then
            With _App_Cube
                .Filtre_Avance = ""
            End With
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    _App_Societe.ListeParam_Filtre = ""
                Case eSchemaTable.crmd_action
                    _App_Action.ListeParam_Filtre = ""
                Case eSchemaTable.crmd_contact
                    _App_Contact.ListeParam_Filtre = ""
                Case eSchemaTable.crmd_opport_info
                    _App_Opport.ListeParam_Filtre = ""
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Passes the active object's current filter together with p_Filtre to addAnd, so repeated
    ''' calls combine clauses on top of whatever is already there. The cube and the tables use
    ''' different properties, mirroring Switch_Clear_Filter.
    ''' </summary>
    Private Sub Switch_Add_Filter(ByVal p_Filtre As String)

        If _Contexte_Cube Then
            addAnd(_App_Cube.Filtre_Avance, p_Filtre)
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    addAnd(_App_Societe.ListeParam_Filtre, p_Filtre)
                Case eSchemaTable.crmd_action
                    addAnd(_App_Action.ListeParam_Filtre, p_Filtre)
                Case eSchemaTable.crmd_contact
                    addAnd(_App_Contact.ListeParam_Filtre, p_Filtre)
                Case eSchemaTable.crmd_opport_info
                    addAnd(_App_Opport.ListeParam_Filtre, p_Filtre)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Only the cube stores a time axis and a date range; in list context the call has no effect,
    ''' so a date filter for a plain list must go through Switch_Add_Filter instead.
    ''' </summary>
    Private Sub Switch_Set_Filter_Dates(ByVal p_NomChampAxeTemporel As String, ByVal p_DateDeb As DateTime, ByVal p_DateFin As DateTime)

        If _Contexte_Cube Then
            _App_Cube.NomChampAxeTemporel = p_NomChampAxeTemporel
            _App_Cube.FiltreCategorie_DateDeb = p_DateDeb
            _App_Cube.FiltreCategorie_DateFin = p_DateFin
        End If

    End Sub

    ''' <summary>
    ''' In list context v stays Nothing when the table matches none of the cases, and Nothing is
    ''' returned; the cube returns its own array directly.
    ''' </summary>
    Private Function Switch_Get_SortFieldName() As String()

        Dim v As String()

        If _Contexte_Cube Then
            Return _App_Cube.ListeParam_Get_SortFieldName()
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    v = _App_Societe.ListeParam_Get_SortFieldName()
                Case eSchemaTable.crmd_action
                    v = _App_Action.ListeParam_Get_SortFieldName()
                Case eSchemaTable.crmd_contact
                    v = _App_Contact.ListeParam_Get_SortFieldName()
                Case eSchemaTable.crmd_opport_info
                    v = _App_Opport.ListeParam_Get_SortFieldName()
            End Select
            Return v
        End If

    End Function

    ''' <summary>
    ''' An unknown table gives an empty string, meaning no break field.
    ''' </summary>
    Private Function Switch_Get_BreakFieldName() As String

        If _Contexte_Cube Then
            Return _App_Cube.ListeParam_Get_BreakFieldName()
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    Return _App_Societe.ListeParam_Get_BreakFieldName()
                Case eSchemaTable.crmd_action
                    Return _App_Action.ListeParam_Get_BreakFieldName()
                Case eSchemaTable.crmd_contact
                    Return _App_Contact.ListeParam_Get_BreakFieldName()
                Case eSchemaTable.crmd_opport_info
                    Return _App_Opport.ListeParam_Get_BreakFieldName()
                Case Else
                    Return ""
            End Select
        End If

    End Function

    ''' <summary>
    ''' In the cube context the tab pages are rebuilt in a fixed order: criteria, advanced criteria,
    ''' options, result. Pages not added again, including those from the designer, disappear; the
    ''' list context keeps the designer's pages. SuspendLayout and ResumeLayout prevent a relayout
    ''' for each page.
    ''' </summary>
    Private Sub Switch_Agencer_Onglets()

        If _Contexte_Cube Then
            With ongr_Liste
                .SuspendLayout()

                ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
                .Select()
                .TabPages.Clear()
                .TabPages.Add(ong_Criteres)
                .TabPages.Add(ong_CriteresAvances)
                .TabPages.Add(ong_Options)
                .TabPages.Add(ong_Resultat)
                .ResumeLayout()
            End With

            ' The publication action button is hidden in the cube context only; list context
            ' leaves it as it is.
            btn_ts_Actions_Publi.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Stacks the visible option panels in one column. The left edge is 405 scaled by
    ''' _XScaleFactor, the first top is that of box_Selection, and after each panel l_Top grows by
    ''' its height plus a 6-unit gap scaled by _YScaleFactor. Example: with a factor of 1.5 the left
    ''' edge is CInt(607.5) = 608; with a Y factor of 1.25 the gap is CInt(7.5) = 8, so a panel of
    ''' height 100 placed at 20 pushes the next one to 128.
    ''' </summary>
    Private Sub Switch_Agencer_Options()

        Dim l_Left As Integer
        Dim l_Top As Integer
        Dim l_SpaceHeight As Integer

        l_Left = CInt(405 * _XScaleFactor)

        l_Top = box_Selection.Top

        l_SpaceHeight = CInt(6 * _YScaleFactor)

        ' The time filter, when shown, always takes the first slot of the column; the
        ' relation-type panel follows it.
        If _Contexte_AxeTemporel Then
            box_FiltreTemporel.Visible = True
            cbo_AxeTemporel.Visible = True
            box_FiltreTemporel.Left = l_Left
            box_FiltreTemporel.Top = l_Top
            l_Top += (box_FiltreTemporel.Height + l_SpaceHeight)
        Else
            box_FiltreTemporel.Visible = False
            cbo_AxeTemporel.Visible = False
        End If

        If _Contexte_TypeRelation Then
            pan_Selection_TypeRelation.Visible = True
            pan_Selection_TypeRelation.Left = l_Left
            pan_Selection_TypeRelation.Top = l_Top
            l_Top += (pan_Selection_TypeRelation.Height + l_SpaceHeight)
        Else
            pan_Selection_TypeRelation.Visible = False
        End If
        '
        ' Les Onglets " FILTRES " et  " OPTIONS " sont exclusifs
        '
        chk_Sans_Societe.Visible = False
        ' Everything is hidden first, then each case shows only its own panels. The order of the
        ' blocks below sets the vertical order, because each block reads l_Top and then advances
        ' it.
        box_FiltreRestriction.Visible = False
        pan_Selection_Options.Visible = False
        pan_Selection_Action.Visible = False
        pan_Selection_Contact.Visible = False
        pan_Selection_Opport.Visible = False
        grp_Selection_Commande.Visible = False
        pan_Selection_Devis.Visible = False
        grp_Selection_PrixRevient.Visible = False

        If _Contexte_Cube Then
            Select Case _Contexte_TableListe
                ' Invoice cube: restriction filter, then the general options, then the quote panel
                ' underneath.
                Case eSchemaTable.crmk_facture
                    '
                    ' FILTRES
                    box_FiltreRestriction.Visible = True
                    '
                    ' OPTIONS
                    '
                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                    pan_Selection_Devis.Visible = True
                    pan_Selection_Devis.Left = l_Left
                    pan_Selection_Devis.Top = l_Top
                    l_Top += pan_Selection_Devis.Height + l_SpaceHeight

                ' Order cube: general options, then order categories. The cost-price group is
                ' added below only for purchase cubes, matching the two extra flags that
                ' Switch_Set_Filter_Options sets for eTypeCube.Achat.
                Case eSchemaTable.crmk_commande
                    '
                    ' FILTRES
                    box_FiltreRestriction.Visible = True
                    '
                    ' OPTIONS
                    '
                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                    grp_Selection_Commande.Visible = True
                    grp_Selection_Commande.Left = l_Left
                    grp_Selection_Commande.Top = l_Top
                    l_Top += grp_Selection_Commande.Height + l_SpaceHeight

                    If _Contexte_TypeCube = eTypeCube.Achat Then

                        grp_Selection_PrixRevient.Visible = True
                        grp_Selection_PrixRevient.Left = l_Left
                        grp_Selection_PrixRevient.Top = l_Top
                        l_Top += grp_Selection_PrixRevient.Height + l_SpaceHeight

                    End If

                ' Opportunity cube: the opportunity panel comes before the general options, and
                ' unlike the other cube tables the restriction filter box stays hidden.
                Case eSchemaTable.crmd_opport_info
                    '
                    ' OPTIONS
                    '
                    pan_Selection_Opport.Visible = True
                    pan_Selection_Opport.Left = l_Left
                    pan_Selection_Opport.Top = l_Top
                    l_Top += pan_Selection_Opport.Height + l_SpaceHeight

                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                ' For any other cube table the options panel depends on the cube's
                ' Config_frmListe_Options flag; when it is off nothing is stacked after the time
                ' and relation panels.
                Case Else
                    '
                    ' FILTRES
                    box_FiltreRestriction.Visible = True
                    '
                    ' OPTIONS
                    '
                    If _App_Cube.Config_frmListe_Options Then
                        pan_Selection_Options.Visible = True
                        pan_Selection_Options.Left = l_Left
                        pan_Selection_Options.Top = l_Top
                        l_Top += pan_Selection_Options.Height + l_SpaceHeight
                    End If
            End Select
        Else
            ' In list context box_FiltreRestriction stays hidden for all four tables; each table
            ' shows its own panel above the general options, except companies, which show only the
            ' options.
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                Case eSchemaTable.crmd_action
                    pan_Selection_Action.Visible = True
                    pan_Selection_Action.Left = l_Left
                    pan_Selection_Action.Top = l_Top
                    l_Top += pan_Selection_Action.Height + l_SpaceHeight

                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                Case eSchemaTable.crmd_contact
                    ' The "without company" checkbox is shown for contacts but not moved, so it
                    ' keeps its designer position.
                    chk_Sans_Societe.Visible = True
                    pan_Selection_Contact.Visible = True
                    pan_Selection_Contact.Left = l_Left
                    pan_Selection_Contact.Top = l_Top
                    l_Top += pan_Selection_Contact.Height + l_SpaceHeight

                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

                Case eSchemaTable.crmd_opport_info
                    pan_Selection_Opport.Visible = True
                    pan_Selection_Opport.Left = l_Left
                    pan_Selection_Opport.Top = l_Top
                    l_Top += pan_Selection_Opport.Height + l_SpaceHeight

                    pan_Selection_Options.Visible = True
                    pan_Selection_Options.Left = l_Left
                    pan_Selection_Options.Top = l_Top
                    l_Top += pan_Selection_Options.Height + l_SpaceHeight

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Copies the checkbox states into the active object's filter properties; it must run before
    ''' the fill or count for the choices to take effect. Every cube type and every list table
    ''' receives the include-cancelled flag; only quotes and orders/purchases also receive their own
    ''' category flags.
    ''' </summary>
    Private Sub Switch_Set_Filter_Options()

        If _Contexte_Cube Then
            Select Case _Contexte_TypeCube
                Case eTypeCube.Devis
                    _App_Cube.FiltreInclureAnnules = chk_InclureAnnule.Checked
                    _App_Cube.FiltreUniquementRepresentatifs = chk_FiltreDevis_Representatif.Checked
                    _App_Cube.FiltreUniquementAcceptes = chk_FiltreDevis_Accepte.Checked
                    _App_Cube.FiltreUniquementRenouvellement = chk_FiltreDevis_Renouvellement.Checked

                ' Order and purchase cubes share the three order-category flags; the two
                ' file-status flags below are sent for purchases only.
                Case eTypeCube.Commande, eTypeCube.Achat
                    _App_Cube.FiltreInclureAnnules = chk_InclureAnnule.Checked
                    _App_Cube.FiltreCategorie_Cde_Commerciale = chk_Cde_commerciale.Checked
                    _App_Cube.FiltreCategorie_Cde_Production = chk_Cde_production.Checked
                    _App_Cube.FiltreCategorie_Cde_Autre = chk_Cde_Autre.Checked

                    If _Contexte_TypeCube = eTypeCube.Achat Then
                        _App_Cube.FiltreCategorie_Prv_Dossier_Histo = chk_Cde_dossier_histo.Checked
                        _App_Cube.FiltreCategorie_Prv_Dossier_Clos = chk_Cde_dossier_clos.Checked
                    End If

                Case eTypeCube.CRMOpport
                    _App_Cube.FiltreInclureAnnules = chk_InclureAnnule.Checked

                Case Else
                    _App_Cube.FiltreInclureAnnules = chk_InclureAnnule.Checked
            End Select
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    _App_Societe.ListeParam_InclureAnnules = chk_InclureAnnule.Checked
                Case eSchemaTable.crmd_action
                    _App_Action.ListeParam_InclureAnnules = chk_InclureAnnule.Checked
                Case eSchemaTable.crmd_contact
                    _App_Contact.ListeParam_InclureAnnules = chk_InclureAnnule.Checked
                Case eSchemaTable.crmd_opport_info
                    _App_Opport.ListeParam_InclureAnnules = chk_InclureAnnule.Checked
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Sets up the salesperson/buyer filter box. In the cube context, if both config flags are true
    ''' the buyers label, set second, wins. If neither is true, visibility is left as it was. In
    ''' list context the box is hidden for the four tables.
    ''' </summary>
    Private Sub Switch_Agencer_Permissions()

        If _Contexte_Cube Then
            If _App_Cube.Config_FiltreCommerciaux Then
                txt_FiltreCommerciauxAcheteurs.LabelText = g_Local.GetText("_#0839", "Commerciaux")
                txt_FiltreCommerciauxAcheteurs.Visible = True
            End If
            If _App_Cube.Config_FiltreAcheteurs Then
                txt_FiltreCommerciauxAcheteurs.LabelText = g_Local.GetText("_#0838", "Acheteurs")
                txt_FiltreCommerciauxAcheteurs.Visible = True
            End If

            ' An empty filter is shown as the localized "all" text between angle brackets rather
            ' than as a blank box.
            If _App_Cube.Filtre_Commerciaux_ou_Acheteurs.Length = 0 Then
                txt_FiltreCommerciauxAcheteurs.BoxText = "<" & g_Local.GetText("_#0515", "Tous") & ">"
            Else
                txt_FiltreCommerciauxAcheteurs.BoxText = _App_Cube.Filtre_Commerciaux_ou_Acheteurs
            End If
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    txt_FiltreCommerciauxAcheteurs.Visible = False
                Case eSchemaTable.crmd_action
                    txt_FiltreCommerciauxAcheteurs.Visible = False
                Case eSchemaTable.crmd_contact
                    txt_FiltreCommerciauxAcheteurs.Visible = False
                Case eSchemaTable.crmd_opport_info
                    txt_FiltreCommerciauxAcheteurs.Visible = False
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Opens the edit form for the grid row through the main form. In the cube context only
    ''' opportunity cubes react; double-clicking any other cube does nothing.
    ''' </summary>
    Private Sub Switch_DoubleClick_Grille()

        If _Contexte_Cube Then
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_opport_info
                    frmMain.DefInstance.Opport_Modifier(gri_Liste)
            End Select
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    frmMain.DefInstance.Societe_Modifier(gri_Liste)
                Case eSchemaTable.crmd_action
                    frmMain.DefInstance.Action_Modifier(gri_Liste)
                Case eSchemaTable.crmd_contact
                    frmMain.DefInstance.Contact_Modifier(gri_Liste)
                Case eSchemaTable.crmd_opport_info
                    frmMain.DefInstance.Opport_Modifier(gri_Liste)
            End Select
        End If

    End Sub
#End Region

    '------------------------------------------------------------------------
    '
    '                   Champs additionnels
    '
    '------------------------------------------------------------------------
#Region "Champs additionnels"

    ''' <summary>
    ''' Cube columns are resolved to their category label; list columns are shown under their raw
    ''' field name.
    ''' </summary>
    Private Function Switch_Get_Libelle_Champ(ByVal p_FieldName As String) As String

        If _Contexte_Cube Then
            Return _App_Cube.Get_Libelle_Categorie(p_FieldName)
        Else
            Return p_FieldName
        End If
    End Function

#End Region

    '------------------------------------------------------------------------
    '
    '                   Recuperation de la table de base de la liste
    '
    '------------------------------------------------------------------------
#Region "NomTable"

    ''' <summary>
    ''' The cube supplies its own table name. Lists return literal names identical to the enum
    ''' member names, and an unknown table gives an empty string.
    ''' </summary>
    Public Function Switch_Get_NomTableBase() As String

        If _Contexte_Cube Then
            Return _App_Cube.NomTableCube
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    Return "crmd_societe"
                Case eSchemaTable.crmd_action
                    Return "crmd_action"
                Case eSchemaTable.crmd_contact
                    Return "crmd_contact"
                Case eSchemaTable.crmd_opport_info
                    Return "crmd_opport_info"
                Case Else
                    Return ""
            End Select
        End If

    End Function

    ''' <summary>
    ''' In list context a table outside the four cases reaches the end without a Return, so the
    ''' function returns Nothing.
    ''' </summary>
    Public Function Switch_Get_ColumnList() As ArrayList

        If _Contexte_Cube Then
            Return _App_Cube.Get_ColumnList_TableCube()
        Else
            Select Case _Contexte_TableListe
                Case eSchemaTable.crmd_societe
                    Return _App_Societe.Get_ColumnList()
                Case eSchemaTable.crmd_action
                    Return _App_Action.Get_ColumnList()
                Case eSchemaTable.crmd_contact
                    Return _App_Contact.Get_ColumnList()
                Case eSchemaTable.crmd_opport_info
                    Return _App_Opport.Get_ColumnList()
            End Select
        End If

    End Function

#End Region

    '------------------------------------------------------------------------
    '
    '                    Fichier
    '
    '------------------------------------------------------------------------
#Region "Fichier"

    ''' <summary>
    ''' Shows the modal name dialog preset with the current list name and every row of
    ''' dt_ListeModeles. Only on OK is the chosen file read and the form switched to modification
    ''' mode, so cancelling keeps the current list and mode.
    ''' </summary>
    Private Sub Fichier_Ouvrir()

        Dim frmDialog As New frmDialogNomCubeListe
        Dim l_Retour As System.Windows.Forms.DialogResult

        With frmDialog
            .Icon = Me.Icon
            ._Titre = g_Local.GetText("_#0688", "Ouvrir la liste")

            .Formulaire_Configurer(False, False, _Nom_Liste, _Win_Liste.dt_ListeModeles.Select())

            .ShowDialog()
            l_Retour = .DialogResult
            .Dispose()

            If l_Retour = System.Windows.Forms.DialogResult.OK Then
                Fichier_Lire(._Fichier)
                _ModeSaisie = eModeSaisie.Modification
            End If
        End With

    End Sub

    ''' <summary>
    ''' Makes sure the save directory exists, then either writes directly or asks for a name first.
    ''' After a named save the list of saved lists is refreshed, because the name may be new.
    ''' </summary>
    Private Sub Fichier_Enregistrer(Optional ByVal p_SilentMode As Boolean = True)

        Dim l_Saved As Boolean

        If Not My.Computer.FileSystem.DirectoryExists(_Win_Liste.RepertoireSauvegardeListe) Then
            My.Computer.FileSystem.CreateDirectory(_Win_Liste.RepertoireSauvegardeListe)
        End If

        ' A direct write needs both a real name and silent mode. Example: the default file with
        ' p_SilentMode True still prompts, and a named list with p_SilentMode False prompts with
        ' its current name, acting as "save as".
        If (_Nom_Liste <> _Win_Liste.FichierDefaut) And p_SilentMode Then
            Fichier_Ecrire()
        Else

            If _Nom_Liste = _Win_Liste.FichierDefaut Then        ' Sauvegarde directe d'une liste inconnue => Fichier AS
                l_Saved = Fichier_Saisie_Nom(g_Local.GetText("_#0689", "Nouvelle liste"))
            Else
                l_Saved = Fichier_Saisie_Nom(_Nom_Liste)
            End If

            ' Cancelling the name dialog writes nothing and skips the refresh.
            If l_Saved Then
                Fichier_Ecrire()
                Fichier_Raffraichir_Listes()
            End If
        End If

    End Sub

#End Region


End Class
