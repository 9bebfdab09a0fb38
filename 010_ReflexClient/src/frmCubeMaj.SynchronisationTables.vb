#Region "Imports"
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
#End Region 'Imports

Partial Public Class frmCubeMaj
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "_App_cube"
#End Region '_App_cube

#Region "progression"

    ''' <summary>
    ''' These weights decide how much of the bar each phase fills. Changing one changes the share of
    ''' every other phase, not just the total.
    ''' </summary>
    Private Const ctNbUniteProgressionTableCube As Integer = 100000
    Private Const ctNbUniteProgressionTableAnnexe As Integer = 100
    Private Const ctNbUniteProgressionReorganizeIndexes As Integer = 10000
#End Region '#region "progression"

#Region "Contrôles"
#End Region '#region "Contrôles"

#End Region '#region "Declaration"

#Region "Synchro interactive"

#Region "Synchro globale"

    Private Sub Synchroniser_Cube_Traitement()

        Dim v_tables As New claTables
        Dim v_NumTable As Integer
        Dim v_eTypeCube As eTypeCube
        Dim v_CodeReturn As Boolean

        _Lib_Cube_En_Cours = ""

        ' Mesurage de la progression de la synchro
        v_tables.InitTablesCube_Annexes()
        ' Progress is measured in weighted units: 100 per annex table, 10000 for the index rebuild
        ' and 100000 per cube. With 5 annex tables and 2 cubes the total is 5*100 + 10000 +
        ' 2*100000 = 210500.
        _NbUniteProgressionTotal = v_tables.NbTablesCube * ctNbUniteProgressionTableAnnexe + ctNbUniteProgressionReorganizeIndexes
        ' ... 1 unité de progression est l'écriture d'un bloc pour une table cube
        _NbUniteProgressionTotal = _NbUniteProgressionTotal + ctNbUniteProgressionTableCube * _Liste_Cube_Synchro.Count

        _NbUniteProgressionCourante = 0
        bar_progress.Maximum = _NbUniteProgressionTotal
        bar_progress.Value = _NbUniteProgressionCourante
        Application.DoEvents()

        ' A gateway client imports its configuration first, so that the table work below uses it.
        If _App_ERPMaj.BaseInfo.Type_Client = "passerelle" Then
            Importer_Config_Passerelle_Automatique()
        End If

        ' Sauvegarder la signature actuelle de l'ERP
        Synchroniser_Infos_ERP()

        ' ... traitement des tables cube
        For Each v_eTypeCube In _Liste_Cube_Synchro
            ' The first cube that fails stops the whole run. Annex tables and index reorganisation
            ' are then not processed.
            v_CodeReturn = Synchroniser_Table_Cube(v_eTypeCube)

            If Not v_CodeReturn Then
                f_AffMsg(g_Local.GetText("_#1014", "Mise à jour terminée en erreur lors de la synchronisation d'une table du cube %1.", _Lib_Cube_En_Cours), MsgBoxStyle.Critical, "")
                Exit Sub
            End If
        Next v_eTypeCube

        ' Reached only when every selected cube has synchronised.
        _App_cube.Memoriser_Indicateur_GroupeAZero_TableSociete()

        If _oBag.GlobalInfo.ModeBatch Then
            f_AffMsg(g_Local.GetText("_#1081", "Synchronisation des tables annexes."), MsgBoxStyle.Information, "")
        End If

        ' ... traitement des tables annexes
        For v_NumTable = 1 To v_tables.NbTablesCube
            ' The annex tables are indexed from 1 to NbTablesCube.
            v_CodeReturn = Synchroniser_Table_Annexe(v_tables.TablesCube(v_NumTable))
            If Not v_CodeReturn Then
                f_AffMsg(g_Local.GetText("_#1015", "Mise à jour terminée en erreur lors de la synchronisation d'une table annexe."), MsgBoxStyle.Critical, "")
                Exit Sub
            End If
        Next

        ActionEnCours(g_Local.GetText("_#1016", "Réorganisation des index ..."))
        If Not _App_cube.Reorganize_Or_rebuild_All_Indexes() Then
            f_AffMsg(g_Local.GetText("_#1017", "Mise à jour terminée en erreur lors de la réorganisation des index."), MsgBoxStyle.Critical, "")
            Exit Sub
        End If

        ActionEnCours(g_Local.GetText("_#0581", "Mise à jour terminée."))
        bar_progress.Value = _NbUniteProgressionTotal
        Application.DoEvents()
        f_AffMsg(g_Local.GetText("_#0582", "Mise à jour du cube terminée avec succès."), MsgBoxStyle.Information, "")

    End Sub

#Region "gestion traçage ERP"
    Private Sub Synchroniser_Infos_ERP()
        Dim v_eTypeCube As eTypeCube
        For Each v_eTypeCube In _Liste_Cube_Synchro
            _App_cube.Registre_WriteKey("VersionERP" & v_eTypeCube, _App_ERPMaj.Version_ERP(v_eTypeCube), False)
        Next
        _App_cube.Registre_WriteKey("RaisonSocialeERP", _App_ERPMaj.Raison_Sociale_ERP, False)
    End Sub

#End Region 'gestion traçage ERP

#Region "Synchro d'une table cube"

    Private Function Synchroniser_Table_Cube(p_TypeCube As eTypeCube) As Boolean
        ' Algorithme :
        '   1 - lecture des infos date_max_saisie et nb_enr de la table ERP
        '       pour chaque bloc
        '   2 - lecture de la date_max_saisie pour chaque bloc de la table RdC
        '   3 - pour chaque bloc qui a une date_max_saisie plus récente
        '       dans la table ERP (c'est les seuls blocs à intégrer)
        '          - lecture des données dans la table ERP
        '          - suppression des données dans la table RdC
        '          - écriture des données

        Dim v_AnneeMini As String   ' 20/12/2001
        Dim v_Condition As String   ' ex "code_mesure = 'DAIN'
        Dim v_Date_Max_Table_Cube As Date
        Dim v_Liste_ColonnesSelect As String

        Dim v_Cube As claAppCubeAbstract
        Dim v_CubeFils As claAppCubeAbstract
        Dim v_NomBloc As String
        Dim v_Date_Max_bloc_ERP As Date
        Dim v_NbEnr_TableERP As Integer
        Dim v_NbEnr_BlocERP As Integer
        Dim v_Nb_EnrERP_TableCube As Integer
        Dim v_Nb_EnrRdC_Bloc As Integer
        Dim v_Logique_OK As Boolean

        Dim v_RowBloc As DataRow
        Dim v_RowBlocERP As DataRow
        Dim v_CodeReturn As Boolean
        Dim v_MsgAction As String
        Dim v_NbRows As Integer
        Dim v_NumBloc As Integer
        Dim v_IdBloc As String
        Dim v_NumRow As Integer
        Dim v_NbUniteProgressionDebut As Integer
        Dim v_Table_Cube_Vide As Boolean = False
        Dim v_isModifie As Boolean = False

        Dim v_erptrace_present As Boolean = False
        ' Create the cube object
        v_Cube = claAppCubeProvider.NewCube(_oBag, p_TypeCube, True, False)
        If v_Cube Is Nothing Then
            _Lib_Cube_En_Cours = System.Enum.GetName(GetType(eTypeCube), p_TypeCube)
            f_AffMsg(g_Local.GetText("_#1067", "Impossible d'accéder à la classe Cube %1", _Lib_Cube_En_Cours), MsgBoxStyle.Critical, "")
            Return False
        End If

        ' The detail group stays hidden until the first block is processed. It is never shown for
        ' a cube with no blocks.
        grp_action_en_cours.Visible = False
        txt_NbBlocsTotal.Visible = True
        txt_NumBlocCourant.Visible = True
        txt_IdBloc.Visible = True
        txt_NbBlocsTotal.BoxText = 0
        _Lib_Cube_En_Cours = v_Cube.Info.TitreCube
        _MsgAction = g_Local.GetText("_#0783", "Synchronisation du cube %1", v_Cube.Info.TitreCube)
        If _oBag.GlobalInfo.ModeBatch Then
            f_AffMsg(_MsgAction, MsgBoxStyle.Information, "")
        End If
        _MsgAction = _MsgAction & " : "

        'Recuperation de l'annee minimale pour laquelle  synchroniser les données
        'Pour reduire taille client
        v_AnneeMini = _App_cube.Registre_ReadKey(v_Cube.CodeCube & "AnneeMini", "", False)
        v_Condition = _App_cube.Registre_ReadKey(v_Cube.CodeCube & "ComplementSelect", "", False)

        If v_AnneeMini.Length > 0 Then
            ' The year filter is added to the same condition used for the ERP counts and the block
            ' queries, so the before and after counts compare the same rows.
            v_Condition = v_Condition & " AND YEAR(" & v_Cube.Info.Def_Time_FieldName & ") >= " & v_AnneeMini
        End If

        v_Date_Max_Table_Cube = v_Cube.Max_Date_Table(v_Cube.NomTableCube)
            ' Recuperation des colonnes qui seront modifiées lors de la synchronisation
        v_Liste_ColonnesSelect = v_Cube.Get_ListeColonnesSelect_TableCube

        ' This is a substring test on the column list text. The flag is passed to every delete and
        ' write call for this cube.
        If v_Liste_ColonnesSelect.Contains("mesure_erp") Then
            v_erptrace_present = True
        End If
        ' If the table exists and s empty then it will be considered as an update not a create
        If v_Date_Max_Table_Cube = Nothing Then
            v_Table_Cube_Vide = True
        End If

        ' Stockage du NB_ENR de la table erp en tenant compte du filtre par année
        v_NbEnr_TableERP = _App_ERPMaj.Count_NbEnr_Table(v_Cube.NomTableCube, v_Condition)

        ' Charger la liste des blocs de la table ERP correspondant à cette table
        v_CodeReturn = Charge_ListeBloc_ERP(v_Cube.CodeCube, v_Cube.NomTableCube, v_Condition, eDemandeRequeteSQL.Aucune)
        If Not v_CodeReturn Then
            Return False
        End If

        v_NbRows = _ds_ListeBloc.Tables(0).Rows.Count
        v_NumRow = 0
        txt_NbBlocsTotal.BoxText = v_NbRows
        v_NbUniteProgressionDebut = _NbUniteProgressionCourante

        For Each v_RowBloc In _ds_ListeBloc.Tables(0).Rows
            If v_NumRow = 0 Then
                grp_action_en_cours.Visible = True
                Application.DoEvents()
            End If

            v_NumRow = v_NumRow + 1

            v_NomBloc = v_RowBloc.Item("num_bloc_data")
            v_NbEnr_BlocERP = v_RowBloc.Item("nb_enr")
            v_Date_Max_bloc_ERP = v_RowBloc.Item("max_date_maj")
            v_Nb_EnrRdC_Bloc = 0

            ' The cube's 100000 units are spread over its blocks. With a start of 500, block 3 of
            ' 12 gives 500 + 3/12*100000 = 25500. The loop does not run when there are no rows, so
            ' there is no division by zero.
            bar_progress.Value = _NbUniteProgressionCourante + v_NumRow / v_NbRows * ctNbUniteProgressionTableCube

            txt_NumBlocCourant.BoxText = v_NumRow
            txt_IdBloc.BoxText = v_NomBloc
            txt_NbEnrBlocERP.BoxText = v_NbEnr_BlocERP
            txt_NbEnrBlocCube.BoxText = "?"

            Dim v_NbOpParSeconde As Integer

            ' Pending events are processed only when the progress value is a multiple of 5, which
            ' limits DoEvents calls during long block lists.
            v_NbOpParSeconde = bar_progress.Value Mod 5
            If v_NbOpParSeconde = 0 Then
                Application.DoEvents()
            End If

            ' Only blocks changed in the ERP after the newest local date are copied. Blocks with
            ' an equal or older date are skipped.
            If DateTime.Compare(v_Date_Max_bloc_ERP, v_Date_Max_Table_Cube) <= 0 Then
                ' Pas de synchro car ce bloc a déjà été traité
                ' Do nothing
            Else
                ' 0
                v_CodeReturn = Charge_Bloc_ERP_Date(v_Cube.Info, v_NomBloc, v_Date_Max_Table_Cube, v_Condition, v_Liste_ColonnesSelect, v_erptrace_present)
                If Not v_CodeReturn Then
                    Return v_CodeReturn
                End If

                ' This now holds the rows loaded after the local max date, not the block's full
                ' count, so the messages show the changed rows.
                v_NbEnr_BlocERP = _ds_BlocERP.Tables(0).Rows.Count
                ' 1
                If Not v_Table_Cube_Vide Then
                    ActionEnCours(_MsgAction & g_Local.GetText("_#0781", "Suppression de %2 enregistrements dans le bloc '%1' du cube local ...", v_NomBloc, v_NbEnr_BlocERP))
                    For Each v_RowBlocERP In _ds_BlocERP.Tables(0).Rows
                        ' Suppression des données dans la table RdC
                        ' ... tenir compte du fait que sous oracle il y a parfois une ligne à supprimer
                        v_CodeReturn = v_Cube.Delete_Record_TableCube(v_RowBlocERP, v_erptrace_present)
                        If Not v_CodeReturn Then
                            Return v_CodeReturn
                        End If
                    Next
                End If

                ' 2
                ' Écriture des données
                ActionEnCours(_MsgAction & g_Local.GetText("_#1018", "Ecriture de %2 enregistrements dans le bloc '%1' du cube local ...", v_NomBloc, v_NbEnr_BlocERP))
                v_isModifie = True
                v_CodeReturn = v_Cube.Ecriture_Bloc(_ds_BlocERP, v_erptrace_present)
                If Not v_CodeReturn Then
                    Return v_CodeReturn
                End If
            End If
        Next

        ' Vérification du NbEnr de la table ERP
        ' Si la table ERP a évolué pendant la synchronisation (calcul des cubes
        ' en cours sur l'ERP), la synchronisation est incomplète
        Application.DoEvents()
        ' If the ERP count changed since the start, cube calculation is running on the ERP. Blocks
        ' already written stay in place and the run is reported as incomplete.
        v_Nb_EnrERP_TableCube = _App_ERPMaj.Count_NbEnr_Table(v_Cube.NomTableCube, v_Condition)

        If v_Nb_EnrERP_TableCube <> v_NbEnr_TableERP Then
            f_AffMsg(g_Local.GetText("_#1082", "La synchronisation est incomplète : le calcul des cubes est en cours sur l'ERP. %/ Merci de relancer la synchronisation d'ici quelques minutes."), MsgBoxStyle.Exclamation, "")
            _ds_ListeBloc.Dispose()
            If Not _ds_BlocERP Is Nothing Then
                _ds_BlocERP.Dispose()
            End If
            Return False
        End If

        Dim v_Nb_EnrRdC_Table As Integer

        v_Nb_EnrRdC_Table = v_Cube.Count_NbEnr_Table(v_Cube.NomTableCube)
        ' The ERP is stable but the local total differs, so every block count is compared and
        ' mismatched blocks are reloaded in full.
        If v_Nb_EnrERP_TableCube <> v_Nb_EnrRdC_Table Then
            ' Le nombre d'enregistrements du cube local diffère de celui de la table ERP
            ' Il faut relire chaque bloc de la table RdC pour être vraiment sûr que
            ' tout est ok

            _NbUniteProgressionCourante = v_NbUniteProgressionDebut

            v_NbRows = _ds_ListeBloc.Tables(0).Rows.Count
            v_NumRow = 0
            txt_NbBlocsTotal.BoxText = v_NbRows

            grp_action_en_cours.Visible = True
            Application.DoEvents()

            Dim v_NbOpParSeconde As Integer

            For Each v_RowBloc In _ds_ListeBloc.Tables(0).Rows
                v_NumRow = v_NumRow + 1

                v_NomBloc = v_RowBloc.Item("num_bloc_data")
                v_NbEnr_BlocERP = v_RowBloc.Item("nb_enr")
                v_Nb_EnrRdC_Bloc = 0

                bar_progress.Value = _NbUniteProgressionCourante + v_NumRow / v_NbRows * ctNbUniteProgressionTableCube

                txt_NumBlocCourant.BoxText = v_NumRow
                txt_IdBloc.BoxText = v_NomBloc
                txt_NbEnrBlocERP.BoxText = v_NbEnr_BlocERP
                txt_NbEnrBlocCube.BoxText = "?"

                ActionEnCours(_MsgAction & g_Local.GetText("_#1019", "Relecture du bloc '%1' pour vérification ...", v_NomBloc))

                v_NbOpParSeconde = bar_progress.Value Mod 5
                If v_NbOpParSeconde = 0 Then
                    Application.DoEvents()
                End If

                v_Nb_EnrRdC_Bloc = v_Cube.Count_NbEnr_Bloc_TableCube(v_NomBloc)
                ' Here the block is compared by record count only. The whole local block is
                ' deleted and reloaded without the date filter.
                If v_NbEnr_BlocERP <> v_Nb_EnrRdC_Bloc Then
                    ' la table ERP a été modifiée, il faut synchroniser ce bloc
                    ' 1
                    v_CodeReturn = Delete_Bloc_Local(v_Cube, v_NomBloc, v_erptrace_present)
                    If Not v_CodeReturn Then
                        Return v_CodeReturn
                    End If
                    ' 2
                    v_CodeReturn = Charge_Bloc_ERP(v_Cube.Info, v_NomBloc, v_Condition, v_Liste_ColonnesSelect, v_erptrace_present)
                    If Not v_CodeReturn Then
                        Return v_CodeReturn
                    End If
                    v_NbEnr_BlocERP = _ds_BlocERP.Tables(0).Rows.Count

                    ' 3
                    ActionEnCours(_MsgAction & g_Local.GetText("_#0564", "Ecriture du bloc '%1' dans le cube %2 local (%3 enregistrements)...", v_NomBloc, v_Cube.Info.TitreCube, v_NbEnr_BlocERP))
                    v_isModifie = True
                    v_CodeReturn = v_Cube.Ecriture_Bloc(_ds_BlocERP, v_erptrace_present)
                    If Not v_CodeReturn Then
                        Return v_CodeReturn
                    End If
                End If
            Next

            ' ... vérification finale
            Application.DoEvents()
            v_Nb_EnrERP_TableCube = _App_ERPMaj.Count_NbEnr_Table(v_Cube.NomTableCube, v_Condition)

            ' The ERP count is checked again because the second pass can take long enough for the
            ' ERP to change.
            If v_Nb_EnrERP_TableCube <> v_NbEnr_TableERP Then
                f_AffMsg(g_Local.GetText("_#1082", "La synchronisation est incomplète : le calcul des cubes est en cours sur l'ERP. %/ Merci de relancer la synchronisation d'ici quelques minutes."), MsgBoxStyle.Exclamation, "")
                _ds_ListeBloc.Dispose()
                If Not _ds_BlocERP Is Nothing Then
                    _ds_BlocERP.Dispose()
                End If
                Return False
            End If

            v_Nb_EnrRdC_Table = v_Cube.Count_NbEnr_Table(v_Cube.NomTableCube)
            ' A mismatch that remains after a full block reload is not retried. The user is asked
            ' to delete the cube data and resynchronise.
            If v_Nb_EnrERP_TableCube <> v_Nb_EnrRdC_Table Then
                f_AffMsg(g_Local.GetText("_#1020", "Différences détectées après synchronisation, merci de supprimer les données du cube et de re-synchroniser"), MsgBoxStyle.Critical, "")
                _ds_ListeBloc.Dispose()
                If Not _ds_BlocERP Is Nothing Then
                    _ds_BlocERP.Dispose()
                End If
                Return False
            End If
        End If

        _ds_ListeBloc.Dispose()
        If Not _ds_BlocERP Is Nothing Then
            _ds_BlocERP.Dispose()
        End If

        ' Runs only on the first fill of the table. Child cubes whose TypeCubeParent is this cube
        ' also record their unfilled columns.
        If v_Table_Cube_Vide Then
            'Recuperation des colonnes non initialisées lors de la création de la table en sauvant dans BagLocal le SQL contenant 
            'les champs qui ne seront pas alimentés par la synchronisation
            ActionEnCours(_MsgAction & g_Local.GetText("_#1021", "Mémorisation des colonnes non renseignées"))
            v_Cube.Memoriser_Colonnes_Non_Renseignees()
            For Each v_dtCubeInfoRow As dsCubeSchema.dtCubeInfoRow In claAppCubeProvider.dt_CubeInfoLicence
                If v_dtCubeInfoRow.TypeCubeParent = p_TypeCube Then

                    v_CubeFils = claAppCubeProvider.NewCube(_oBag, v_dtCubeInfoRow.TypeCube, True, False)

                    If v_CubeFils Is Nothing Then
                        f_AffMsg(g_Local.GetText("_#1067", "Impossible d'accéder à la classe Cube %1", v_dtCubeInfoRow.NomCube), MsgBoxStyle.Critical, "")
                        Return False
                    End If
                    v_CubeFils.Memoriser_Colonnes_Non_Renseignees()

                End If
            Next

        End If

        ' Configurable columns are recomputed only when at least one block was written, in either
        ' pass.
        If v_isModifie Then
            ' Maj des colonnes configurables
            ActionEnCours(_MsgAction & g_Local.GetText("_#0889", "Calcul des colonnes configurables ..."))
            v_CodeReturn = v_Cube.Update_Colonnes_Configurables
            If Not v_CodeReturn Then
                Dim v_msg As String = g_Local.GetText("_#0739", "Cube") & " " & v_Cube.Info.TitreCube
                f_AffMsg(v_Cube.ErrorMsg, MsgBoxStyle.Critical, v_msg)
                Return False
            End If
        End If

        grp_action_en_cours.Visible = False
        ' The cube's 100000 units are added only on success. Every failure path returns before
        ' this line.
        _NbUniteProgressionCourante = _NbUniteProgressionCourante + ctNbUniteProgressionTableCube
        Return True

    End Function

#End Region '#Region "Synchro d'une table cube"

#Region "Synchro d'une table ERP"

#Region "Synchro d'une table annexe"
    ' ****************************************************************
    '  lecture des infos date_max_saisie et nb_enr de la table ERP
    '  Lecture de la date_max_saisie de la table RdC
    '  Si date_max_saisie plus récente dans la table ERP
    '      - Si nb_enr plus grand dans la table ERP
    '          - Lecture des enregistrements intercallaires de la table ERP
    '          - Ecriture dans la table du RdC
    '      - Sinon
    '          DROP de la table RdC
    '          Lecture de la table ERP entière
    '          Ecriture de la table ERP entière dans la table RdC
    '          Vérifier si date_max_saisie est toujours plus récente
    '              - S'il y a eu modif de le date_max_saisie :
    '                  Recommencer la synchro
    '              - S'il n'y a pas eu de modif de la date_max_saisie
    '                  Vérifier si le nb_enr à changé
    ' ****************************************************************
    ' On part du principe que les tables annexes sont des tables
    ' de moins de 20 000 enregistrement, ce qui autorise un traitement
    ' simple et rapide (DROP + SELECT * FROM + INSERT dans cube)
    ' Faire des tests qui valident ce paradigme de taille de table
    ' ****************************************************************
    Private Function Synchroniser_Table_Annexe(p_NomTable As String) As Boolean

        Dim v_Date_Max_Table_RdC As Date
        Dim v_Date_Max_Table_ERP As Date
        Dim v_NbEnr_TableRdC As Integer
        Dim v_NbEnr_TableERP As Integer
        Dim v_Nb_Enr_Modif As Integer
        Dim v_Nb_Enr_Suppr As Integer
        Dim v_CodeReturn As Boolean
        Dim v_RowERP As DataRow

        _MsgAction = g_Local.GetText("_#0784", "Synchronisation de la table '%1' : ", p_NomTable)
        ActionEnCours(_MsgAction & g_Local.GetText("_#0785", "Comparaisons en cours ..."))
        bar_progress.Value = _NbUniteProgressionCourante

        Application.DoEvents()

        grp_action_en_cours.Visible = True
        txt_NbBlocsTotal.Visible = False
        txt_NumBlocCourant.Visible = False
        txt_IdBloc.Visible = False

        v_NbEnr_TableRdC = _App_cube.Count_NbEnr_Table(p_NomTable)
        v_NbEnr_TableERP = _App_ERPMaj.Count_NbEnr_Table(p_NomTable, "")
        txt_NbEnrBlocCube.BoxText = v_NbEnr_TableRdC
        txt_NbEnrBlocERP.BoxText = v_NbEnr_TableERP


        v_Date_Max_Table_RdC = _App_cube.Max_Date_Table(p_NomTable)
        v_Date_Max_Table_ERP = _App_ERPMaj.Max_Date_Table(p_NomTable)

        ' On compare aussi le nombre d'enregistrements : une table annexe non vide
        ' dont les index n'ont pas été calculés doit quand même être synchronisée
        If v_NbEnr_TableERP <> v_NbEnr_TableRdC OrElse DateTime.Compare(v_Date_Max_Table_ERP, v_Date_Max_Table_RdC) <> 0 Then


            ' Less risk of breaking something, option 2
            ' Changer uniquement les enregistrements avec des date_maj plus récentes

            v_CodeReturn = Charge_Table_ERP_Date(p_NomTable, v_Date_Max_Table_RdC)

            If Not v_CodeReturn Then
                Return v_CodeReturn
            End If

            v_Nb_Enr_Modif = _ds_TableERP.Tables(0).Rows.Count
            ActionEnCours(_MsgAction & g_Local.GetText("_#0786", "Ecriture de %2 modifications d'enregistrements dans la table '%1' du cube local ...", p_NomTable, v_Nb_Enr_Modif))

            For Each v_RowERP In _ds_TableERP.Tables(0).Rows
                ' Columns 1 and 2 of each loaded row identify the local record to delete, so the
                ' column order of the ERP query matters.
                v_CodeReturn = _App_cube.Delete_Record_Table(p_NomTable, v_RowERP.Item(1), v_RowERP.Item(2))
                If Not v_CodeReturn Then Return v_CodeReturn
            Next

            v_CodeReturn = _App_cube.Ecriture_Dataset(_ds_TableERP, p_NomTable, False)
            If Not v_CodeReturn Then Return v_CodeReturn

            v_NbEnr_TableRdC = _App_cube.Count_NbEnr_Table(p_NomTable)
            ' The count still differs, for example when rows were removed in the ERP. The table is
            ' then erased and copied in full.
            If v_NbEnr_TableERP <> v_NbEnr_TableRdC Then
                ' Ce comportement dépend du paradigme de la synchro :
                ' Il peut arriver en effet que plusieurs enregistrements de la table
                ' intercallaire soient modifiés. Donc l'ordre de modif n'est pas
                ' insenssible à la date_max_saisie, et même si celle-ci augmente
                ' le nombre d'enr peut devenir inférieur (c'est le cas pour
                ' la table groupe par exemple)
                ' SOLUTION PROPOSEE (le plus simple)
                ' Dans ce cas, il faut recopier la table dans sa totalité
                '----------------------------------------------------------

                ' Effacer la table complète dans le RdC
                v_CodeReturn = Delete_Table(p_NomTable)
                If Not v_CodeReturn Then
                    Return v_CodeReturn
                End If

                ' Lire l'intégralité de la table dans l'ERP
                v_CodeReturn = Charge_Table_ERP(p_NomTable)
                If Not v_CodeReturn Then
                    Return v_CodeReturn
                End If

                ' Ecrire le dataset dans le RdC
                v_Nb_Enr_Modif = _ds_TableERP.Tables(0).Rows.Count
                ActionEnCours(_MsgAction & g_Local.GetText("_#0787", "Ecriture de la table '%1' contenant %2 enregistrements dans le cube local ...", p_NomTable, v_Nb_Enr_Modif))
                v_CodeReturn = _App_cube.Ecriture_Dataset(_ds_TableERP, p_NomTable, False)

                If Not v_CodeReturn Then
                    Return v_CodeReturn
                End If
            End If

            ' The dataset is only loaded inside this branch, so it is only disposed here.
            _ds_TableERP.Dispose()

        End If

        grp_action_en_cours.Visible = False
        ' The 100 units are added even when the table needed no change, so the bar stays in step
        ' with the total.
        _NbUniteProgressionCourante = _NbUniteProgressionCourante + ctNbUniteProgressionTableAnnexe
        bar_progress.Value = _NbUniteProgressionCourante

        Return True

    End Function

#End Region 'Synchro d'une table annexe
#End Region 'Synchro d'une table ERP

#End Region 'Synchro globale


#Region "Delete globale"

    Private Sub Delete_Cube_Interactif_Global()
        ' LIberation des Listes TypeCubes
        _Liste_Cube_Synchro = New List(Of eTypeCube)
        _Liste_Cube_Delete = New List(Of eTypeCube)

        ' Alimentation de la listes des cubes a supprimer à partir de la liste des cubes utilisateur      
        For Each v_dtCubeInfoRow As dsCubeSchema.dtCubeInfoRow In claAppCubeProvider.dt_CubeInfoLicence
            Dim v_eTypeCube As eTypeCube
            For Each v_eTypeCube In g_WinUser.Liste_Cube_User
                If v_dtCubeInfoRow.TypeCube = v_eTypeCube Then
                    ' Only root cubes (parent type 0) that are not built from CRM tables are
                    ' listed, and only those the user has rights to.
                    If v_dtCubeInfoRow.TypeCubeParent = 0 AndAlso v_dtCubeInfoRow.DepuisTablesCRM = False Then
                        _Liste_Cube_Delete.Add(v_eTypeCube)
                    End If
                End If
            Next

        Next
        ' Suppression de tous les cubes dans la limite de tous les cubes droit utilisateur
        Delete_Cube_Interactif_Demarrage(False, True)

    End Sub
    ''' <summary>
    ''' Returns False when the user does not confirm.
    ''' </summary>
    Private Function Delete_Cube_Interactif_Demarrage(ByVal p_Muet As Boolean, ByVal p_Stop_Chrono As Boolean) As Boolean
        'Lance la suppression de toutes les données du cube pour les cube pour lesquels l'utilisateur
        'à un droit
        '   p_Muet: Si vrai alors ce n'est pas la version interactive mais la version batch


        Dim v_CodeReturn As Boolean

        If Not p_Muet Then
            ' Only Yes continues. No and Cancel leave the function with the default False.
            If f_AffMsg(g_Local.GetText("_#0583", "Confirmez-vous la suppression de toutes les données du cube local ?"), MsgBoxStyle.YesNoCancel, "") <> MsgBoxResult.Yes Then
                Exit Function
            End If
        End If
        'Preparation

        Cursor.Current = Cursors.WaitCursor
        ' The form is disabled so the user cannot start another action during the delete. It is
        ' re-enabled during cleanup.
        Me.Enabled = False
        lbl_Progression.Text = g_Local.GetText("_#0788", "Progression de la suppression du cube local")
        bar_progress.Value = 0
        lbl_ActionEnCours.Text = ""
        grp_action_en_cours.Visible = False
        pan_Progression.Visible = True

        txt_TempsEcoule.Visible = True
        StartChrono()

        v_CodeReturn = Delete_Cube_Traitement()

        ' Passing False leaves the timer running for a caller that chains further work after the
        ' delete.
        If p_Stop_Chrono Then
            StopChrono()
        End If

        'Nettoyage
        pan_Progression.Visible = False
        bar_progress.Value = 0
        lbl_ActionEnCours.Text = ""
        grp_action_en_cours.Visible = False

        Me.Enabled = True
        Cursor.Current = Cursors.Default

        ' The success message is shown only in interactive mode and only when the delete
        ' succeeded.
        If v_CodeReturn And Not p_Muet Then
            ActionEnCours(_MsgAction & g_Local.GetText("_#0586", "Suppression des données du cube terminée."))
            f_AffMsg(g_Local.GetText("_#0587", "La suppression de toutes les données du cube a été réalisée avec succès."), MsgBoxStyle.Information, "")
        End If

        Return v_CodeReturn

    End Function

#End Region 'Delete globale

#End Region 'Synchro interactive

End Class
