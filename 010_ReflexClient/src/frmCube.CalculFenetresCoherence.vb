Imports CalreVo.Controls
Imports CalreVo.DataQube
Imports CalreVo.PowerPlanner
Imports ReflexClient.ClientLayer
Imports CalreVo.Kernel

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region " Propriétés "

    '---- Spécifiques au client

    '---- Spécifiques à la couche applicative

    '---- Spécifiques à la couche présentation

#End Region

#Region " Variables Globales "

    '---- Tableau de travail des filles

    '---- Catédories affectées sur les panels

    '---- Contrôle de saisie du formulaire

#End Region

#Region " Variables Locales "

    '---- Fenètre d'attente

    '---- Gestion des threads

    '---- Local

    '---- Titres affichés sur l'entête tableau

    '---- Décochage

    '---- Recalcul du cube nécessaire

    '---- Chronomètre

#End Region

#Region " Constantes "

#End Region

#Region " Préparer la requête "

    ''' <summary>
    ''' The innermost column category always goes to ColumnLevel2, and outer categories fill the
    ''' levels before it. With one category, C0 goes to Level2. With two, C0 and C1 go to Level1 and
    ''' Level2. With three, C0, C1 and C2 go to Level0, Level1 and Level2.
    ''' </summary>
    Private Sub Cube_Build_ColumnAxis()

        With Me.vs_Cube

            ' Emptiness is read from the labels, not the panel tags. If the C1 label is empty, C2
            ' is never consulted, even if something was placed there.
            If lbl_FieldName_C1.Text.Length = 0 Then
                '============================
                '---- Niveau COLUMN LEVEL : C0
                '============================
                _ColumnTitle = lbl_FieldName_C0.Text
                Cube_Parametrer_Level(.ColumnLevel2, pan_C0.Tag.ToString())
                If pan_C0.Tag.ToString() = _ctCategorie_Mesures Then
                    _Level_MesuresCalculees = 2
                End If

            ElseIf lbl_FieldName_C2.Text.Length = 0 Then
                '===============================
                '---- Niveau COLUMN LEVEL : C0, C1
                '===============================
                If pan_C1.Tag.ToString().StartsWith("CA-") Then
                    _ColumnTitle = lbl_FieldName_C1.Text
                Else
                    _ColumnTitle = lbl_FieldName_C0.Text & "," & lbl_FieldName_C1.Text
                End If
                Cube_Parametrer_Level(.ColumnLevel1, pan_C0.Tag.ToString())
                If pan_C0.Tag.ToString() = _ctCategorie_Mesures Then
                    ' Verification si il y a des mesures calculées à afficher
                    If Mesure_Existe_Mesure_Calculee() = True Then
                        ' Measures in a non-innermost column panel trigger this warning. The cube
                        ' is still built.
                        lbl_Message_Cube.Text = g_Local.GetText( _
                                    "_#0632", _
                                    "Les mesures calculées ne peuvent pas être affichées%/car les mesures ne sont pas au niveau le plus bas")
                        lbl_Message_Cube.Visible = True
                    End If
                End If
                Cube_Parametrer_Level(.ColumnLevel2, pan_C1.Tag.ToString())
                If pan_C1.Tag.ToString() = _ctCategorie_Mesures Then
                    _Level_MesuresCalculees = 1
                End If

                ' The score, year and period settings of the outer category C0 are applied to the
                ' inner level.
                Cube_Parametrer_Score_Annee_Periode(.ColumnLevel2, pan_C0.Tag.ToString())

                '------- Sommes
                If Chk_Sum_C0.Checked Then
                    ' When measures are the inner level, subtotals use the list variant, otherwise
                    ' the default one. Column subtotals always pass False and True for the two
                    ' options, where rows pass the score and bar checkboxes.
                    If pan_C1.Tag.ToString() = _ctCategorie_Mesures Then
                        Cube_Parametrer_SousTotal_Liste(pan_C0.Tag.ToString(), 2, False, True, True)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_C0.Tag.ToString(), False, True)
                    End If
                End If

            Else
                '===============================
                '---- Niveau COLUMN LEVEL : C0, C1, C2
                '===============================
                _ColumnTitle = lbl_FieldName_C0.Text & "," & lbl_FieldName_C1.Text & "," & lbl_FieldName_C2.Text
                Cube_Parametrer_Level(.ColumnLevel0, pan_C0.Tag.ToString())
                If pan_C0.Tag.ToString() = _ctCategorie_Mesures Then
                    ' Verification si il y a des mesures calculées à afficher
                    If Mesure_Existe_Mesure_Calculee() = True Then
                        lbl_Message_Cube.Text = g_Local.GetText( _
                                    "_#0632", _
                                    "Les mesures calculées ne peuvent pas être affichées%/car les mesures ne sont pas au niveau le plus bas")
                        lbl_Message_Cube.Visible = True
                    End If
                End If
                Cube_Parametrer_Level(.ColumnLevel1, pan_C1.Tag.ToString())
                If pan_C1.Tag.ToString() = _ctCategorie_Mesures Then
                    ' Verification si il y a des mesures calculées à afficher
                    If Mesure_Existe_Mesure_Calculee() = True Then
                        lbl_Message_Cube.Text = g_Local.GetText( _
                                    "_#0632", _
                                    "Les mesures calculées ne peuvent pas être affichées%/car les mesures ne sont pas au niveau le plus bas")
                        lbl_Message_Cube.Visible = True
                    End If
                End If
                Cube_Parametrer_Level(.ColumnLevel2, pan_C2.Tag.ToString())
                If pan_C2.Tag.ToString() = _ctCategorie_Mesures Then
                    _Level_MesuresCalculees = 0
                End If

                Cube_Parametrer_Score_Annee_Periode(.ColumnLevel1, pan_C0.Tag.ToString())
                Cube_Parametrer_Score_Annee_Periode(.ColumnLevel2, pan_C0.Tag.ToString())
                Cube_Parametrer_Score_Annee_Periode(.ColumnLevel2, pan_C1.Tag.ToString())

                '------- Sommes
                If Chk_Sum_C0.Checked Then
                    ' With Or, both sides are evaluated, so pan_C2.Tag must be set here as well.
                    If pan_C1.Tag.ToString() = _ctCategorie_Mesures Or pan_C2.Tag.ToString() = _ctCategorie_Mesures Then
                        Cube_Parametrer_SousTotal_Liste(pan_C0.Tag.ToString(), 1, False, True, True)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_C0.Tag.ToString(), False, True)
                    End If
                End If

                If Chk_Sum_C1.Checked Then
                    If pan_C2.Tag.ToString() = _ctCategorie_Mesures Then
                        Cube_Parametrer_SousTotal_Liste(pan_C1.Tag.ToString(), 2, False, True, True)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_C1.Tag.ToString(), False, True)
                    End If
                End If

            End If

        End With

    End Sub

    Private Sub Cube_Build_RowAxis()

        With Me.vs_Cube

            If lbl_FieldName_R1.Text.Length = 0 Then
                '============================
                '---- Niveau ROW LEVEL : R0
                '============================
                _RowTitle = lbl_FieldName_R0.Text
                Cube_Parametrer_Level(.RowLevel2, pan_R0.Tag.ToString())

            ElseIf lbl_FieldName_R2.Text.Length = 0 Then
                '===============================
                '---- Niveau ROW LEVEL : R0, R1
                '===============================
                _RowTitle = lbl_FieldName_R0.Text & "," & lbl_FieldName_R1.Text
                Cube_Parametrer_Level(.RowLevel1, pan_R0.Tag.ToString())
                Cube_Parametrer_Level(.RowLevel2, pan_R1.Tag.ToString())
                '------- Sommes
                If Chk_Sum_R0.Checked Then
                    If pan_R1.Tag.ToString() = _ctCategorie_Mesures Then
                        ' Rows pass 0 as the level argument and False as the last flag, where
                        ' columns pass 1 or 2 and True.
                        Cube_Parametrer_SousTotal_Liste(pan_R0.Tag.ToString(), 0, chk_Score_R0.Checked, chk_Barre_R0.Checked, False)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_R0.Tag.ToString(), chk_Score_R0.Checked, chk_Barre_R0.Checked)
                    End If
                End If

            Else
                '===============================
                '---- Niveau ROW LEVEL : R0, R1, R2
                '===============================
                _RowTitle = lbl_FieldName_R0.Text & "," & lbl_FieldName_R1.Text & "," & lbl_FieldName_R2.Text
                Cube_Parametrer_Level(.RowLevel0, pan_R0.Tag.ToString())
                Cube_Parametrer_Level(.RowLevel1, pan_R1.Tag.ToString())
                Cube_Parametrer_Level(.RowLevel2, pan_R2.Tag.ToString())

                '------- Sommes
                If Chk_Sum_R0.Checked Then
                    If pan_R1.Tag.ToString() = _ctCategorie_Mesures Or pan_R2.Tag.ToString() = _ctCategorie_Mesures Then
                        Cube_Parametrer_SousTotal_Liste(pan_R0.Tag.ToString(), 0, chk_Score_R0.Checked, chk_Barre_R0.Checked, False)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_R0.Tag.ToString(), chk_Score_R0.Checked, chk_Barre_R0.Checked)
                    End If
                End If

                If Chk_Sum_R1.Checked Then
                    If pan_R2.Tag.ToString() = _ctCategorie_Mesures Then
                        Cube_Parametrer_SousTotal_Liste(pan_R1.Tag.ToString(), 0, chk_Score_R1.Checked, chk_Barre_R1.Checked, False)
                    Else
                        Cube_Parametrer_SousTotal_Defaut(pan_R1.Tag.ToString(), chk_Score_R1.Checked, chk_Barre_R1.Checked)
                    End If
                End If
            End If

            '---- Verification si il y a des mesures calculées à afficher
            If pan_R0.Tag.ToString() = _ctCategorie_Mesures Or pan_R1.Tag.ToString() = _ctCategorie_Mesures Or pan_R2.Tag.ToString() = _ctCategorie_Mesures Then
                If Mesure_Existe_Mesure_Calculee() = True Then
                    lbl_Message_Cube.Text = g_Local.GetText( _
                                "_#0633", _
                                "Les mesures calculées ne peuvent pas être affichées%/car les mesures sont sur l'axe des lignes")
                    lbl_Message_Cube.Visible = True

                End If
            End If

        End With

    End Sub

    Private Sub Cube_MiseAJour()

        Cursor.Current = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the long, blocking work starts.
        Application.DoEvents()

        Me.bar_Status_Label1.Text = g_Local.GetText("_#0634", "Calcul en cours, merci de patienter ...")

        ' Checkboxes are harmonised before either branch, so compute and sort both see consistent
        ' options.
        Construction_Harmoniser_Checkboxes()

        ' A full calculation is needed only when _RecalculerCube is set. Otherwise the existing
        ' cube is only re-sorted.
        If _RecalculerCube Then
            Cube_Calculer()
        Else
            Cube_Trier()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Unlike Cube_MiseAJour, this always does a full calculation, skips checkbox harmonisation and
    ''' returns the result.
    ''' </summary>
    Private Function Cube_Calculer_a_l_Ouverture() As Boolean

        Dim l_Return As Boolean = False

        ' Activer le sablier
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Me.bar_Status_Label1.Text = g_Local.GetText("_#0634", "Calcul en cours, merci de patienter ...")

        l_Return = Cube_Calculer()

        ' Activer le curseur par defaut
        Cursor.Current = Cursors.Default

        Return l_Return

    End Function

    Private Function Cube_Calculer() As Boolean

        Dim l_Title_MsgBox As String = g_Local.GetText("_#0539", "Calcul du cube")

        ' The coherence checks append to this message with an "OU" separator, so it must start
        ' empty for each calculation.
        _Msg_Controle = ""

        _Chrono = New System.Diagnostics.Stopwatch()
        _Chrono.Start()

        '----- Valider le formulaire
        If Formulaire_Saisie_Valider() = False Then
            _Chrono.Stop()
            bar_Status_Label1.Text = ""
            Return False
        End If

        '----- Contrôle logique
        If Cube_Controle_global_saisie() = False Then
            _Chrono.Stop()
            bar_Status_Label1.Text = ""
            MsgBox(_Msg_Controle, MsgBoxStyle.Critical, l_Title_MsgBox)
            Return False
        End If

        tab_Principal.SelectedTab = Me.ong_Tableau

        '---- Cacher le data cube 
        pan_Cube.Visible = False

        '----- Attacher le viewer à la ligne d'information
        pan_Cube.AutoScrollPosition = New System.Drawing.Point(0, 0)

        '-----La lecture des données peut prendre pas mal de temps, l'exécuter dans un thread
        _EventHandle(0) = New System.Threading.EventWaitHandle(False, System.Threading.EventResetMode.AutoReset)
        Dim l_Thread_Attendre As New System.Threading.Thread(AddressOf Cube_Thread_Fenetre_Attente)
        l_Thread_Attendre.Start(l_Title_MsgBox)

        '---- Attendre une fin de thread
        System.Threading.WaitHandle.WaitAny(_EventHandle)

        '---- Construction du dataset de données
        _frmAttente.Invoke(
               _frmAttente.Delegate_Attente_Progression,
               g_Local.GetText("_#0969", "Lecture des données"), 10)
        If Cube_Charger_Dataset_Donnees(StorageArea.eDemandeRequeteSQL.renvoyer_Enregistrements) = False Then

            '----- Afficher le data cube
            pan_Cube.Visible = True

            ' Invoke throws when the window has no handle, hence both checks before closing it on
            ' every exit path.
            If Not _frmAttente Is Nothing Then
                If _frmAttente.IsHandleCreated Then
                    _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
                End If
            End If
            If _Msg_Controle.Length = 0 Then
                _Msg_Controle = g_Local.GetText("_#0835", "Echec de la lecture des données")
            End If
            _Chrono.Stop()
            bar_Status_Label1.Text = ""
            MsgBox(_Msg_Controle, MsgBoxStyle.Critical, l_Title_MsgBox)
            Return False
        End If
        ' A cancel in the wait window after reading stops before the build. No message is shown
        ' and the cube is left unchanged.
        If _frmAttente.ArretDemande Then
            '----- Afficher le data cube
            pan_Cube.Visible = True

            If Not _frmAttente Is Nothing Then
                If _frmAttente.IsHandleCreated Then
                    _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
                End If
            End If
            _Chrono.Stop()
            bar_Status_Label1.Text = ""
            Return False
        End If

        '---- Construction du data cube
        If Cube_Build() = False Then

            '----- Afficher le data cube
            pan_Cube.Visible = True

            If Not _frmAttente Is Nothing Then
                If _frmAttente.IsHandleCreated Then
                    _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
                End If
            End If

            _Chrono.Stop()
            bar_Status_Label1.Text = ""
            Return False

        End If

        _Chrono.Stop()
        Me.Formulaire_Afficher_Chrono(_Chrono.Elapsed)

        '----- Afficher le data cube
        pan_Cube.Visible = True

        '----- Fermer le formulaire
        If Not _frmAttente Is Nothing Then
            If _frmAttente.IsHandleCreated Then
                _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
            End If
        End If

        '---- Gestion du calcul des données mais vide pour l'affichage du tableur de données
        If Me.vs_Cube.NoDrawing Then
            Me._Win_Cube.Tableur_Exporter()
        Else
            '----- Initialiser la valeur de recalcul
            _RecalculerCube = False

            '----- Activer le bouton export
            Export_Autoriser(True)

            Graphic_Autoriser(True)
        End If

        ' DoEvents, Show and BringToFront bring this form back in front once the wait window has
        ' closed.
        Application.DoEvents()
        Me.Show()
        Me.BringToFront()

        Return True

    End Function

    ''' <summary>
    ''' Sorting reuses the cube already built. It runs no validation and no coherence check.
    ''' </summary>
    Private Sub Cube_Trier()

        Dim l_Thread_Attendre As System.Threading.Thread
        Dim l_Title_MsgBox As String = g_Local.GetText("_#0539", "Calcul du cube")

        tab_Principal.SelectedTab = Me.ong_Tableau

        ' Activer le sablier
        Cursor.Current = Cursors.WaitCursor
        '----- Attacher le viewer à la ligne d'information
        pan_Cube.AutoScrollPosition = New System.Drawing.Point(0, 0)

        '-----La lecture des données peut prendre pas mal de temps, l'exécuter dans un thread
        _EventHandle(0) = New System.Threading.EventWaitHandle(False, System.Threading.EventResetMode.AutoReset)
        l_Thread_Attendre = New System.Threading.Thread(AddressOf Cube_Thread_Fenetre_Attente)
        l_Thread_Attendre.Start(l_Title_MsgBox)

        '---- Attendre une fin de thread
        System.Threading.WaitHandle.WaitAny(_EventHandle)

        '---- Tri du cube
        _frmAttente.Invoke(
            _frmAttente.Delegate_Attente_Progression,
            "Tri",
            10)

        Cube_Parametrer_Sort()
        vs_Cube.Sort()

        '----- Activer le bouton export
        Export_Autoriser(True)

        Graphic_Autoriser(True)

        '----- Fermer le formulaire
        _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)

        ' Changer l'état pour Prêt
        bar_Status_Label1.Text = ""

        ' Activer le curseur par defaut
        Cursor.Current = Cursors.Default

        Application.DoEvents()
        Me.Show()
        Me.BringToFront()

    End Sub

    Public Sub Cube_Thread_Fenetre_Attente(ByVal p_Titre As Object)

        ' _frmAttente is assigned on the worker thread, not the UI thread. Its handle belongs to
        ' that thread, so every call from the form goes through Invoke.
        _frmAttente = New frmSynchro
        _Win_Cube._frmAttente = Me._frmAttente

        With Me._frmAttente
            .StartPosition = FormStartPosition.CenterScreen
            .EventHandle = _EventHandle
            .AfficherBoutonAnnuler = True
            .TitreProgression = CStr(p_Titre)
            .EtatProgression = ""
            .PourcentageProgression = 0
            .Formulaire_Configurer()

            '----- On affiche le formulaire
            .ShowDialog()

            '----- On nettoie si besoin
            .Dispose()
        End With

    End Sub

    Private Sub Cube_Imprimer()
        PrintDocument1.Print()
    End Sub

#End Region

#Region " Gestion des fenêtres additionnelles "

    Private Sub Formulaire_Ouvrir_Fenetre_Configuration()

        With New frmCubeConfig
            '----- Initialise le tableau de surimpression de filtre
            If _FieldName_Decochage_LimiterLignes.Length > 0 Then
                _Win_Cube._Config_LimiterLignes = True
            End If

            .Formulaire_Configurer(Me)
            Dim l_Result As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            .Dispose()

            '----- Mise a jour du décochage des valeurs
            If _Win_Cube._Config_LimiterLignes = True AndAlso _FieldName_Decochage_LimiterLignes.Length > 0 Then
                _Win_Cube._Config_LimiterLignes = False
            Else
                _FieldName_Decochage_LimiterLignes = ""
            End If

            '----- Mise à jour des étiquettes (sur les 2 champs Date-Y car certain avait l'étiquette Year et d'autre avait Exercice)
            Cube_Basculer_Noms_Annee_Exercice()

            '-- Reconstruire les panels C% R% ET F%
            Construction_Agencer_Pan_Construction()
            Construction_Agencer_Pan_Selection()
            Construction_Agencer_Pan_Temporel()

            '----- Recalculer le cube suite à un refresh
            If l_Result = System.Windows.Forms.DialogResult.Retry Then
                Cube_MiseAJour()
            End If
        End With

    End Sub

    Private Sub Formulaire_Ouvrir_Fenetre_Mesures()

        With New frmCubeMesures
            .Formulaire_Configurer(Me)
            Dim l_Result As System.Windows.Forms.DialogResult = .ShowDialog()
            .Dispose()

            '-- Reconstruire les panels C% R% ET F%
            Construction_Agencer_Pan_Construction()
            Construction_Agencer_Pan_Selection()

            '----- Recalculer le cube suite à un refresh
            If l_Result = System.Windows.Forms.DialogResult.Retry Then
                Cube_MiseAJour()
            End If
        End With

    End Sub

    Private Sub MiseAJour_Ouvrir_Ecran()

        ' Bloque le form de cube
        Me.Enabled = False

        With New frmCubeMaj
            .StartPosition = FormStartPosition.CenterScreen
            ' The screen is shown only when configuration succeeds. The parameter refresh and the
            ' recalculation request below run in both cases.
            If .Formulaire_Configurer(Me._oBag, False) Then
                .ShowDialog()
            End If
            .Dispose()
        End With

        ' Enleve le blocage
        Me.Enabled = True

        _App_Cube.MiseAJour_Actualiser_Parametres_Configuration()

        Construction_Agencer_Filtres()
        Formulaire_Demande_Recalcul()

    End Sub

#End Region

#Region " Coherence titres/dimensions "

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure: measures placement, parent
    ''' and child placement, similar dates, then date sandwich.
    ''' </summary>
    Private Function Coherence_Compatibilite_Categories() As Boolean

        ' ----------------------------------------------------------------------------
        ' On vérifie que les mesures sont correctement placées dans le cadre adéquat
        ' ----------------------------------------------------------------------------
        If Coherence_Categorie_Mesure() = False Then
            Return False
        End If

        ' -------------------------------------------------------------------------------------------
        ' On vérifie qu'une fille, dans un cadre donnée, est bien placée par rapport à sa parente
        ' -------------------------------------------------------------------------------------------
        For Each l_Enfant As StorageArea.dsCubeConfig.dtCubeCategorieRow In _tab_CatEnfant

            ' Si la fille est pluri parentée
            If l_Enfant.ParentFieldName.IndexOf(";") > -1 Then

                ' Split example: "A;B" gives {"A", "B"}.
                Dim l_MultiParent() As String = l_Enfant.ParentFieldName.Split(";"c)
                If Coherence_Categories_ParentEnfant(l_MultiParent, l_Enfant.FieldName) = False Then
                    Return False
                End If

            Else
                If Coherence_Categories_ParentEnfant(l_Enfant.ParentFieldName, l_Enfant.FieldName) = False Then
                    Return False
                End If
            End If

        Next

        ' ---------------------------------------------------------------------------------------------
        ' On vérifie que plusieurs dates commencant par le même code ne sont pas dans 2 panels distincts
        ' ---------------------------------------------------------------------------------------------
        If Coherence_Categories_Similaires("Date-Y") = False Then
            Return False
        End If

        If Coherence_Categories_Similaires("Date-M") = False Then
            Return False
        End If

        If Coherence_Categories_Similaires("Date-Q") = False Then
            Return False
        End If

        ' -----------------------------------------------------
        ' Controle sur la cohérence d'options choisies par l'utilisateur
        ' -----------------------------------------------------
        If Coherence_Categories_Sandwich_Dates() = False Then
            Return False
        End If

        Return True

    End Function

    Private Function Coherence_Categories_ParentEnfant(ByVal p_code_parent As String, ByVal p_code_enfant As String) As Boolean

        ' Rules: a child may never be at level 0 of either axis. At level 1 or 2, its parent must
        ' be at the level just before on the same axis. A child not placed in any panel passes.
        ' Only the first matching branch applies.
        Coherence_Categories_ParentEnfant = True


        ' ---------------------------------------------------------------------------------------
        ' On vérifie quela fille n'est pas en C0 ni en R0 et cela quel que soit son code
        ' ---------------------------------------------------------------------------------------
        If _Categorie_pan_C0 = p_code_enfant OrElse _Categorie_pan_R0 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            ' Dans le cas où C1 n'est pas affilié à C0 => erreur
        ElseIf _Categorie_pan_C1 = p_code_enfant AndAlso _Categorie_pan_C0 <> p_code_parent Then
            Coherence_Categories_ParentEnfant = False
            ' Dans le cas ou C2 n'est pas affilié à C1 => erreur
        ElseIf _Categorie_pan_C2 = p_code_enfant AndAlso _Categorie_pan_C1 <> p_code_parent Then
            Coherence_Categories_ParentEnfant = False
            ' Dans le cas où R1 n'est pas affilié à R0 => erreur
        ElseIf _Categorie_pan_R1 = p_code_enfant AndAlso _Categorie_pan_R0 <> p_code_parent Then
            Coherence_Categories_ParentEnfant = False
            ' Dans le cas ou R2 n'est pas affilié à R1 => erreur
        ElseIf _Categorie_pan_R2 = p_code_enfant AndAlso _Categorie_pan_R1 <> p_code_parent Then
            Coherence_Categories_ParentEnfant = False
        End If

        ' -----------------------------------
        ' En cas d'incohérence
        ' -----------------------------------
        If Coherence_Categories_ParentEnfant = False Then

            ' When a message already exists, the new one is added as an alternative after "OU".
            If _Msg_Controle.Length > 0 Then
                _Msg_Controle &= vbCrLf & g_Local.GetText("_#0635", "OU") & vbCrLf
            End If

            _Msg_Controle &= g_Local.GetText( _
                            "_#0540", _
                            "La donnée '%1' doit être placée sous la donnée '%2'", _
                            _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_enfant), _
                            _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_parent))
        End If

    End Function

    Private Function Coherence_Categories_ParentEnfant(ByVal p_code_parent() As String, ByVal p_code_enfant As String) As Boolean

        Dim l_i As Integer
        Dim l_j As Integer
        Dim l_k As Integer
        Dim l_p As Integer

        Coherence_Categories_ParentEnfant = True

        ' ---------------------------------------------------------------------------------------
        ' On vérifie quela fille n'est pas en C0 ni en R0 et cela quel que soit son code
        ' ---------------------------------------------------------------------------------------
        If _Categorie_pan_C0 = p_code_enfant OrElse _Categorie_pan_R0 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            ' Dans le cas où C1 n'est pas affilié à C0 => erreur
        ElseIf _Categorie_pan_C1 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            ' For a multi-parent child, the check passes as soon as one listed parent occupies the
            ' level just before.
            For l_j = 0 To p_code_parent.GetUpperBound(0)
                If _Categorie_pan_C0 = p_code_parent(l_j) Then
                    Coherence_Categories_ParentEnfant = True
                    Exit For
                End If
            Next
            ' Dans le cas ou C2 n'est pas affilié à C1 => erreur
        ElseIf _Categorie_pan_C2 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            For l_k = 0 To p_code_parent.GetUpperBound(0)
                If _Categorie_pan_C1 = p_code_parent(l_k) Then
                    Coherence_Categories_ParentEnfant = True
                    Exit For
                End If
            Next
            ' Dans le cas où R1 n'est pas affilié à R0 => erreur
        ElseIf _Categorie_pan_R1 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            For l_i = 0 To p_code_parent.GetUpperBound(0)
                If _Categorie_pan_R0 = p_code_parent(l_i) Then
                    Coherence_Categories_ParentEnfant = True
                    Exit For
                End If
            Next
            ' Dans le cas ou R2 n'est pas affilié à R1 => erreur
        ElseIf _Categorie_pan_R2 = p_code_enfant Then
            Coherence_Categories_ParentEnfant = False
            For l_p = 0 To p_code_parent.GetUpperBound(0)
                If _Categorie_pan_R1 = p_code_parent(l_p) Then
                    Coherence_Categories_ParentEnfant = True
                    Exit For
                End If
            Next
        End If

        ' -----------------------------------
        ' En cas d'incohérence
        ' -----------------------------------
        If Coherence_Categories_ParentEnfant = False Then

            ' Récupérer les labels des catégories correspondant aux parents de la fille
            Dim l_str_parent(p_code_parent.GetUpperBound(0)) As String
            ' On failure, the message lists every possible parent label joined with "/". Parents
            ' "A;B" give "label of A/label of B".
            For l_k = 0 To p_code_parent.GetUpperBound(0)
                l_str_parent(l_k) = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_parent(l_k))
            Next


            If _Msg_Controle.Length > 0 Then
                _Msg_Controle &= vbCrLf & g_Local.GetText("_#0635", "OU") & vbCrLf
            End If

            _Msg_Controle &= g_Local.GetText( _
                            "_#0541", _
                            "La donnée '%1' doit être placée sous une des données :", _
                            _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_enfant)) & _
                            vbCrLf & String.Join("/", l_str_parent)

        End If

    End Function

#End Region

End Class
