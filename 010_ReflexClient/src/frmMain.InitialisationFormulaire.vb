' Builds the main window at startup: a centred progress window is shown, then the cache, the user
' list, the CRM lists, the memo news, the rights and the profile-driven cube menus are loaded, and
' finally the progress window is closed and the saved form state is restored. Formulaire_Init_User
' drives the whole sequence in a fixed order and reports a percentage before each stage. Stages 26
' to 80 run only when the user has CRM access, so otherwise the bar jumps from 24 to 90. The
' stages share form fields such as _oBag, ds_ListeUser, _dsprofil and _Win_Memo_News, and the
' globals g_AppCache, g_AppProfil and g_WinUser.
#Region "Imports"

Imports CalreVo.Kernel

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Formulaire_Initialiser"

    'Formulaire d'accueil = > Ecran principal

#Region "Global"

    'Lance les fenetres de chargement( Chacune contient les subroutines liées a la fenetre en cour
    Sub Formulaire_Init_User()
        ' fr is only assigned inside the CRM branch and is never kept beyond this method.
        Dim fr As frmDetailSociete
        ' The progress window is held in a field so the end of this method can close and dispose
        ' of it; Show is non-modal, so loading continues on this thread while it is visible.
        _frmChargementAppli = New frmChargementAppli

        With _frmChargementAppli
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        ' Layout stays suspended for the whole load and is resumed just before the progress window
        ' closes.
        Me.SuspendLayout()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(20, g_Local.GetText("_#0381", "Chargement du cache"))
        ' The cache is built for the current environment, user and CRM flag, and must exist before
        ' Fill_Listes_frontales is called on it.
        g_AppCache = New AppLayer.claAppCache(g_WinUser.ID_Env, g_WinUser.ID_User, g_WinUser.Option_CRM_Acceder)
        ' The same text key is reused with one extra dot per step, so the message changes visibly
        ' while the stage stays the same.
        Me.Formulaire_Rafraichir_Fenetre_Chargement(22, g_Local.GetText("_#0381", "Chargement du cache") & ".")
        g_AppCache.Fill_Listes_frontales()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(24, g_Local.GetText("_#0381", "Chargement du cache") & "..")

        ' The user list is loaded whatever the CRM access, into a fresh ds_ListeUser.
        Formulaire_Charger_Liste_Users()

        _AppMemo_ListeNotes = Nothing

        ' Everything up to End If, progress 26 to 80, is skipped for users without CRM access.
        If g_WinUser.Option_CRM_Acceder = True Then
            Me.Formulaire_Rafraichir_Fenetre_Chargement(26, g_Local.GetText("_#0381", "Chargement du cache") & "...")
            ' Any default instance is unloaded before a new detail form is built and initialised
            ' with the shared _oBag.
            frmDetailSociete.UnloadDefInstance()
            fr = New frmDetailSociete
            fr.Formulaire_Initialiser(_oBag)
            Me.Formulaire_Rafraichir_Fenetre_Chargement(28, g_Local.GetText("_#0381", "Chargement du cache") & "....")
            Formulaire_Charger_ComboBox()

            Me.Formulaire_Rafraichir_Fenetre_Chargement(35, g_Local.GetText("_#0382", "Chargement de la liste des favoris"))
            Favoris_Charger_Liste()
            Me.Formulaire_Rafraichir_Fenetre_Chargement(37, g_Local.GetText("_#0383", "Chargement de la liste des éléments récents"))
            Recents_Charger_Liste()

            ' Formulaire_Charger_Liste reports its own steps from 40 to 80, continuing this scale.
            Formulaire_Charger_Liste()
        End If
        Me.Formulaire_Rafraichir_Fenetre_Chargement(90, g_Local.GetText("_#0384", "Chargement des news"))
        Formulaire_Charger_Memo()
        Formulaire_Init_Droits()

        ' The profile dataset is filled for g_WinUser.Id_Profil before Cube_Generer_boutons_menus
        ' runs.
        g_AppProfil = New AppLayer.claAppProfil
        _dsprofil = New StorageArea.dsProfil1
        g_AppProfil.Fill_Detail_Profil(_dsprofil, g_WinUser.Id_Profil)
        Cube_Generer_boutons_menus()

        Formulaire_Synchro_Auto_Fichiers()

        Me.Formulaire_Rafraichir_Fenetre_Chargement(100, g_Local.GetText("_#0385", "Fin du Chargement"))
        Me.ResumeLayout()
        ' DoEvents lets the 100% message and the resumed layout paint before the progress window
        ' disappears.
        System.Windows.Forms.Application.DoEvents()
        'Décharger le formulaire de chargement en fin d'application
        If Not _frmChargementAppli Is Nothing Then
            With _frmChargementAppli
                .Close()
                .Dispose()
            End With
            _frmChargementAppli = Nothing
        End If

        ' State and status bar are restored only once the progress window is gone.
        Formulaire_Restaurer_Etat()
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#Region "Icones pour les DBGrid"

    'Gestion des images
    Private Sub Formulaire_Charger_Images()
        ' Images are read by name from the resImages resources embedded in this form's assembly;
        ' in each list, the order of Add sets each image's index.
        Dim resources As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        ' Chargement des images du ima_Rang
        With ima_Rang
            .ImageSize = New Size(42, 16)
            With .Images
                .Clear()
                Dim i As Integer
                ' The name is built from the counter, for example i = 3 gives rec03sur08, so
                ' indexes 0 to 8 hold nine images.
                For i = 0 To 8
                    .Add(resources.GetObject("rec0" & CStr(i) & "sur08"))
                Next i
            End With
        End With
        ' Chargement des images du ima_Led
        With ima_Led
            .ImageSize = New Size(52, 16)
            With .Images
                .Clear()
                Dim i As Integer
                ' Counter values 0 to 9 give led00sur10 to led09sur10; led10sur10 is added on its
                ' own because the loop pattern would give led010sur10, making eleven images at
                ' indexes 0 to 10.
                For i = 0 To 9
                    .Add(resources.GetObject("led0" & CStr(i) & "sur10"))
                Next i
                .Add(resources.GetObject("led10sur10"))
            End With
        End With

        ' Chargement des images du combo Potentiel
        With ima_Potentiel
            .ImageSize = New Size(44, 16)
            With .Images
                .Clear()
                ' inconnu takes index 0, so etoilesN lands at index N + 1, for example etoiles2 at
                ' index 3.
                .Add(resources.GetObject("inconnu"))
                .Add(resources.GetObject("etoiles0"))
                .Add(resources.GetObject("etoiles1"))
                .Add(resources.GetObject("etoiles2"))
                .Add(resources.GetObject("etoiles3"))
                .Add(resources.GetObject("etoiles4"))
            End With
        End With

        ' Chargement des images du ima_Priorite
        With ima_Priorite
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resources.GetObject("priBasse"))
                .Add(resources.GetObject("priNormale"))
                .Add(resources.GetObject("priHaute"))
            End With
        End With

        ' Chargement des images du ima_FamilleAction
        With ima_FamilleAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resources.GetObject("action1"))
                .Add(resources.GetObject("action2"))
                .Add(resources.GetObject("action3"))
                .Add(resources.GetObject("action4"))
                .Add(resources.GetObject("action5"))
                .Add(resources.GetObject("action6"))
            End With
        End With

        ' Chargement des images du ima_SensAction
        With ima_SensAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resources.GetObject("actionEntrant"))
                .Add(resources.GetObject("actionSortant"))
            End With
        End With

        ' Chargement des images du ima_EtatAction
        With ima_EtatAction
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add(resources.GetObject("etat_a_faire"))
                .Add(resources.GetObject("etat_en_cours"))
                .Add(resources.GetObject("etat_abandonne"))
                .Add(resources.GetObject("etat_termine"))
            End With
        End With

        ' Chargement des images du ima_TypeObjet
        With ima_TypeObjet
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                ' These images are added with a key taken from each enuTYPEOBJ value rather than
                ' by position; the paper clip uses the literal key 99.
                .Add(enuTYPEOBJ.ACTION, CType(resImages.crm_action, System.Drawing.Image))
                .Add(enuTYPEOBJ.OPPORTUNITE, CType(resImages.crm_opportunite, System.Drawing.Image))
                .Add(enuTYPEOBJ.SOCIETE, CType(resImages.crm_societe, System.Drawing.Image))
                .Add(enuTYPEOBJ.CONTACT, CType(resImages.crm_contact, System.Drawing.Image))
                .Add(enuTYPEOBJ.ETABLIS, CType(resImages.crm_etablis, System.Drawing.Image))
                .Add(enuTYPEOBJ.GROUPE, CType(resImages.crm_groupe, System.Drawing.Image))
                .Add("99", CType(resImages.trombone, System.Drawing.Image))
            End With
        End With
    End Sub


#End Region


#End Region

#End Region

#Region "Cubes"

    ''' <summary>
    ''' Sets the cube tab, toolbar titles and cube and list menu items from the licence row of the
    ''' current _Contexte_TypeCube; if FindByTypeCube returns Nothing, the With block fails on the
    ''' first .NomCube.
    ''' </summary>
    Private Sub Formulaire_Localiser_Cubes_Listes()
        With AppLayer.claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(_Contexte_TypeCube)
            mnut_Cube.Text = .NomCube

            ' Libellés de l'onglet cube
            ong_Cubes.Text = g_Local.GetText("_#0623", "Cubes et Listes %1", .NomCube)
            ts_Cubes_Titre.Text = g_Local.GetText("_#0799", "Cubes des %1", .NomCube)
            ts_ListesCube_Titre.Text = g_Local.GetText("_#0800", "Listes des %1", .NomCube)

            ' Libellés des sous menus
            mnu_VoirCube.Text = g_Local.GetText("_#0597", "Voir un cube %1", .NomCube) & "..."
            mnu_NouveauCube.Text = g_Local.GetText("_#0598", "Nouveau cube %1", .NomCube) & "..."
            mnu_ModifierCube.Text = g_Local.GetText("_#0599", "Modifier un cube %1", .NomCube) & "..."
            mnu_SupprimerCube.Text = g_Local.GetText("_#0600", "Supprimer un cube %1", .NomCube) & "..."
            mnu_RAZCube.Text = g_Local.GetText("_#1317", "Supprimer tous les cubes %1", .NomCube) & "..."
            mnu_ImporterCube.Text = g_Local.GetText("_#0644", "Importer des cubes %1", .NomCube) & "..."
            mnu_ExporterCube.Text = g_Local.GetText("_#0645", "Exporter des cubes %1", .NomCube) & "..."
            mnu_VoirListesCube.Text = g_Local.GetText("_#0601", "Voir une liste de %1", .NomCube) & "..."
            mnu_NouveauListesCube.Text = g_Local.GetText("_#0602", "Nouvelle liste de %1", .NomCube) & "..."
            mnu_ModifierListesCube.Text = g_Local.GetText("_#0604", "Modifier une liste de %1", .NomCube) & "..."
            mnu_SupprimerListesCube.Text = g_Local.GetText("_#0801", "Supprimer une liste de %1", .NomCube) & "..."
            mnu_RAZListesCube.Text = g_Local.GetText("_#1318", "Supprimer toutes les listes de %1", .NomCube) & "..."
            mnu_ImporterListe.Text = g_Local.GetText("_#0926", "Importer des listes de %1", .NomCube) & "..."
            mnu_ExporterListe.Text = g_Local.GetText("_#0947", "Exporter des listes de %1", .NomCube) & "..."


        End With
    End Sub
#End Region

#Region "Formulaire Charger Memo"


    ''' <summary>
    ''' The memo handler is built on the shared bag, the memo grid and the general schema; the
    ''' combo, rich text box and attachment list are attached, and ds_ListeContact is cleared,
    ''' before Charger_Liste(0) loads the data and Filtrer_Liste applies the filter.
    ''' </summary>
    Private Sub Formulaire_Charger_Memo()
        _Win_Memo_News = New claWinMemo(_oBag, gri_ListeMemo, StorageArea.eSchemaTable.general)
        _Win_Memo_News.Init_Combobox_Categorie(_cbo_CategorieMemo)
        _Win_Memo_News.Init_RichTextBox_Visu(txt_VisuMemo)
        _Win_Memo_News.Init_ListView_PJ(lvw_PJ)
        _Win_Memo_News.ds_ListeContact = Nothing
        _Win_Memo_News.Charger_Liste(0)
        _Win_Memo_News.Filtrer_Liste()
    End Sub

#End Region

#Region "Formulaire_Charger_Liste"
    ''' <summary>
    ''' Loads the CRM lists in turn with progress 40 to 80; both action lists are filled before
    ''' Accueil_Filtrer_Listes and Action_Filtrer_Liste, so those filters work on loaded data.
    ''' </summary>
    Private Sub Formulaire_Charger_Liste()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(40, g_Local.GetText("_#0386", "Chargement des sociétés"))
        Societe_Charger_Liste()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(50, g_Local.GetText("_#0387", "Chargement des groupes"))
        Groupe_Charger_Liste()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(60, g_Local.GetText("_#0388", "Chargement des contacts"))
        Contact_Charger_Liste()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(70, g_Local.GetText("_#0389", "Chargement des opportunités"))
        Opport_Charger_Liste()
        Me.Formulaire_Rafraichir_Fenetre_Chargement(80, g_Local.GetText("_#0390", "Chargement des actions"))
        Action_Charger_Liste_Accueil()
        Action_Charger_Liste_General()

        'Rafraichir la liste dans l'accueil
        Accueil_Filtrer_Listes()

        Action_Filtrer_Liste()
    End Sub
#End Region

    ''' <summary>
    ''' Each call replaces ds_ListeUser with a new dataset filled with the users of the current
    ''' environment.
    ''' </summary>
    Private Sub Formulaire_Charger_Liste_Users()
        Dim Appuser As New AppLayer.claAppUser(_oBag)
        ds_ListeUser = New StorageArea.dsUser1
        Appuser.Fill_Liste_User_Combo(ds_ListeUser, g_WinUser.ID_Env)
    End Sub


#Region "Favoris"



#End Region

End Class
