' Lets the user name, rename, create and load the list definitions kept in the list save folder,
' one file per list, named after the list with the list extension added. Fichier_Saisie_Nom and
' Fichier_Renommer share one name-dialog loop: a name that is already taken asks for confirmation,
' and Cancel in that prompt reopens the dialog. Both then set _Nom_Liste, _Path_Fichier_Liste and
' the form title. Fichier_Renommer also writes the file, deletes the old one and refreshes the
' lists open in other forms. Fichier_Nouveau and Fichier_Lire fill the form's columns, selection,
' filters, sort, break and mail-merge options from the file through a ClaIniFile held in _Serial
' only while loading.
#Region "Imports"
Imports CalreVo.Kernel
Imports VSOffice.VSWord8
Imports VSOffice.VSExcel8
Imports VSOffice.MSExcel
Imports VSOffice.MSWord
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports ReflexClient.StorageArea
#End Region

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

#Region "Gestion du fichier"

    ''' <summary>
    ''' Asks for the name to save the list under and returns -1 when a name is accepted or 0 when it
    ''' is not. It sets only the name, the path, the title and the two display flags; it writes no
    ''' file.
    ''' </summary>
    Private Function Fichier_Saisie_Nom(ByVal p_Defaut As String) As Short
        Dim frmDialog As New frmDialogNomCubeListe
        Dim Response As DialogResult
        With frmDialog
            .Icon = Me.Icon
            ._Titre = g_Local.GetText("_#0690", "Enregistrer la liste")
            ._LabelText = g_Local.GetText("_#0691", "Enregistrer la liste sous le nom :")
            ._Aff_General = Me._Aff_General
            ._Aff_Detail_Societe = Me._Aff_Detail_Societe
            If Me._Contexte_Cube Then
                ._Voir_Option_General_Societe = True
            End If
            ' The existing list models are passed so the dialog can offer them.
            .Formulaire_Configurer(True, False, p_Defaut, Me._Win_Liste.dt_ListeModeles.Select)

            ' The loop runs again while the result is Cancel. MsgBox's Cancel has the same value
            ' as DialogResult.Cancel, so Cancel in the overwrite prompt shows the name dialog
            ' again, Yes accepts, and No leaves without changes.
            Do
                .ShowDialog()
                Response = .DialogResult

                If Response = DialogResult.OK Then
                    ' The model table is searched by its primary key, which here is the list name.
                    If Me._Win_Liste.dt_ListeModeles.Rows.Contains(._Nom) Then
                        ' The case-insensitive comparison means keeping the current name, even
                        ' with different case (default "Clients", typed "clients"), never asks to
                        ' replace.
                        If String.Compare(._Nom, p_Defaut, True) <> 0 Then
                            Dim msg As String

                            msg = g_Local.GetText("_#0692", "La liste '%1' existe déjà.", ._Nom)
                            msg &= ControlChars.CrLf
                            msg &= g_Local.GetText("_#0628", "Voulez-vous la remplacer ?")

                            Response = MsgBox(msg, MsgBoxStyle.Exclamation +
                                                    MsgBoxStyle.YesNoCancel)
                        End If
                    End If
                End If
            Loop While Response = DialogResult.Cancel

            ' OK means a free or unchanged name; Yes means the user agreed to replace an existing
            ' list.
            If Response = DialogResult.OK Or Response = DialogResult.Yes Then
                Me._Nom_Liste = ._Nom

                ' The path is rebuilt from the save folder, the new name and the list extension,
                ' in the same way Fichier_Lire builds it.
                Me._Path_Fichier_Liste = _
                        Me._Win_Liste.RepertoireSauvegardeListe & "\" & ._Nom & Me._Win_Liste.ExtensionFichier

                Me.Text = Me._Titre_Liste & " - " & Me._Nom_Liste
                ' The display choices made in the dialog are copied back to the form only when the
                ' name is accepted.
                Me._Aff_General = ._Aff_General
                Me._Aff_Detail_Societe = ._Aff_Detail_Societe
                .Dispose()
                Return -1
            Else
                .Dispose()
                Return 0
            End If

        End With

    End Function

    ''' <summary>
    ''' Renames the current list. It uses the same dialog loop as Fichier_Saisie_Nom, but the name
    ''' is compared with the current list name, and the new file is written before the old one is
    ''' removed.
    ''' </summary>
    Private Sub Fichier_Renommer()
        Dim frmDialog As New frmDialogNomCubeListe
        Dim Response As DialogResult
        Dim AncienFichier As String
        Dim AncienNom As String
        With frmDialog
            .Icon = Me.Icon
            ._Titre = g_Local.GetText("_#0940", "Renommer la liste")
            ._LabelText = g_Local.GetText("_#0941", "Renommer la liste sous le nom") + " :"
            ._Aff_General = Me._Aff_General
            ._Aff_Detail_Societe = Me._Aff_Detail_Societe
            If Me._Contexte_Cube Then
                ._Voir_Option_General_Societe = True
            End If
            ' The current name is offered as the starting value.
            .Formulaire_Configurer(True, True, Me._Nom_Liste, Me._Win_Liste.dt_ListeModeles.Select)

            Do
                .ShowDialog()
                Response = .DialogResult

                If Response = DialogResult.OK Then
                    If Me._Win_Liste.dt_ListeModeles.Rows.Contains(._Nom) Then
                        If String.Compare(._Nom, Me._Nom_Liste, True) <> 0 Then
                            Dim msg As String

                            msg = g_Local.GetText("_#0692", "La liste '%1' existe déjà.", ._Nom)
                            msg &= ControlChars.CrLf
                            msg &= g_Local.GetText("_#0628", "Voulez-vous la remplacer ?")

                            Response = MsgBox(msg, MsgBoxStyle.Exclamation +
                                                    MsgBoxStyle.YesNoCancel)
                        End If
                    End If
                End If
            Loop While Response = DialogResult.Cancel

            If Response = DialogResult.OK Or Response = DialogResult.Yes Then
                ' The old name and path are kept so that they can be restored if the write fails
                ' and so that the old file can be found for deletion.
                AncienNom = Me._Nom_Liste
                Me._Nom_Liste = ._Nom
                AncienFichier = Me._Path_Fichier_Liste

                Me._Path_Fichier_Liste = _
                        Me._Win_Liste.RepertoireSauvegardeListe & "\" & ._Nom & Me._Win_Liste.ExtensionFichier

                Me.Text = Me._Titre_Liste & " - " & Me._Nom_Liste

                ' If the write throws, the old file, name and path are kept and the method leaves
                ' before the lists are refreshed.
                Try
                    ' The name and path are switched before this call, so Fichier_Ecrire runs with
                    ' the new values.
                    Me.Fichier_Ecrire()
                Catch ex As Exception
                    Me._Nom_Liste = AncienNom
                    Me._Path_Fichier_Liste = AncienFichier
                    Me.Text = Me._Titre_Liste & " - " & Me._Nom_Liste
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    .Dispose()
                    Exit Sub
                End Try

                ' The old file is deleted only when its path differs without regard to case. On
                ' the case-insensitive Windows file system, renaming "Clients" to "clients" names
                ' the same file, and deleting it would remove the file just written.
                If String.Compare(AncienFichier, Me._Path_Fichier_Liste, True) <> 0 AndAlso My.Computer.FileSystem.FileExists(AncienFichier) Then My.Computer.FileSystem.DeleteFile(AncienFichier)

                ' Runs only after a successful write, so other windows never list a name whose
                ' file was not written.
                Me.Fichier_Raffraichir_Listes()

                .Dispose()
            Else
                .Dispose()
                Exit Sub
            End If

        End With

    End Sub

    ''' <summary>
    ''' Reloads every list of saved lists that can show this list: the window's own list, the main
    ''' form's list, and the company detail form's list when that form exists and is visible. Then
    ''' it brings this form to the front again.
    ''' </summary>
    Private Sub Fichier_Raffraichir_Listes()
        Me._Win_Liste.Refresh_Liste_Listes()
        frmMain.DefInstance.ListeParam_Externe_Recharger_Liste()
        ' The company detail form is touched only when its instance exists and is visible, so it
        ' is never created just to be refreshed.
        If Not frmDetailSociete.DefInstance Is Nothing AndAlso frmDetailSociete.DefInstance.Visible Then
            frmDetailSociete.DefInstance.Liste_Externe_Recharger_Liste()
        End If
        BringToFront()

    End Sub

    ''' <summary>
    ''' Starts a new list by loading the default list file in creation mode. Because of that name,
    ''' Fichier_Lire shows the "new list" title and sets the display flags itself instead of reading
    ''' them.
    ''' </summary>
    Private Sub Fichier_Nouveau()
        Me._ModeSaisie = eModeSaisie.Creation

        Me.Fichier_Lire(Me._Win_Liste.FichierDefaut & Me._Win_Liste.ExtensionFichier)

    End Sub

    ''' <summary>
    ''' Loads the list file p_NomFichier, which includes its extension, into the form's columns,
    ''' selection, filters, sort and options. The order matters: the columns come first, then the
    ''' selection and filters, then the sort and break, then mail merge, and the conversion of
    ''' version 1 files runs last.
    ''' </summary>
    Private Sub Fichier_Lire(ByVal p_NomFichier As String)
        Dim NomChamp As String
        Dim ChampId As Int32
        Dim LargeurColonne As Int32
        Dim ValeurZone As String
        Dim [Continue] As Boolean
        Dim NomFichier As String
        Dim Rows As Int32
        Dim Ind_Colonne As Int32
        Dim Ligne As dsListeConfig.dtListeChampRow
        Dim tabNomChamp(2) As String

        Dim Titre As String
        Dim Erreur_Fichier_Manquant As String

        ' Stays True through the whole read and is cleared before the version 1 conversion and
        ' Formulaire_Agencer run.
        Me._ChargementListeEnCours = True

        ' Construire l'architecture de la liste
        Me._Path_Fichier_Liste = Me._Win_Liste.RepertoireSauvegardeListe & "\" & p_NomFichier
        ' The list name is the file name without its extension: "Clients.lst" gives "Clients",
        ' "A.B.lst" gives "A.B".
        Me._Nom_Liste = IO.Path.GetFileNameWithoutExtension(p_NomFichier)

        ' Envoi le nom dans le titre (avant app) de la fiche
        If Me._Nom_Liste = Me._Win_Liste.FichierDefaut Then
            Me.Text = Me._Titre_Liste & " - " & _
                g_Local.GetText("_#0689", "Nouvelle liste")
        Else
            Me.Text = Me._Titre_Liste & " - " & Me._Nom_Liste
        End If
        ' The base description is added after the list name, including on a new list.
        Me.Text &= " - " & g_AppLayer.Registry_Cli_Base_Description

        ' Creating the folder, then a file holding a single space, lets the reader open a path
        ' that always exists; a new list then gets every key's default.
        If Not My.Computer.FileSystem.DirectoryExists(Me._Win_Liste.RepertoireSauvegardeListe) Then
            My.Computer.FileSystem.CreateDirectory(Me._Win_Liste.RepertoireSauvegardeListe)
        End If

        If Not My.Computer.FileSystem.FileExists(Me._Path_Fichier_Liste) Then
            My.Computer.FileSystem.WriteAllText(Me._Path_Fichier_Liste, " ", False)
        End If

        Me._Serial = New ClaIniFile
        Me._Serial.SetFilePath(Me._Path_Fichier_Liste)

        ' Lire la version du fichier liste pour gérer les données obsolètes
        Me._Version_Fichier = Val(Me._Serial.ReadKey(Me._ctSection_Document, "Version"))

        ' Lire les champs qui forment la liste et leur largeur

        If Me._Nom_Liste = Me._Win_Liste.FichierDefaut Then
            ' The default list always shows the general display, and shows the company detail only
            ' when called from the company record. Saved lists read both flags and fall back to
            ' the same defaults.
            Me._Aff_General = True
            Me._Aff_Detail_Societe = Me._Contexte_AppelDepuisFicheSociete
        Else
            Me._Aff_General = CBool(Me._Serial.ReadKey(Me._ctSection_Document, "aff_general", CStr(True)))
            Me._Aff_Detail_Societe = CBool(Me._Serial.ReadKey(Me._ctSection_Document, "aff_detail_societe", CStr(Me._Contexte_AppelDepuisFicheSociete)))
        End If

        ' Rows is the key index (Col_n and Width_n), and ChampId counts only the columns that were
        ' accepted.
        Rows = 0
        ChampId = 0
        Do
            NomChamp = "Col_" & CStr(Rows)
            ' Reading stops at the first missing Col_n (default "?"). With Col_0 and Col_2 but no
            ' Col_1, only Col_0 is loaded.
            ValeurZone = Me._Serial.ReadKey(Me._ctSection_ListeChamps, NomChamp, "?")

            If ValeurZone <> "?" Then
                ' Example: Col_0=A, Col_1=X (unknown), Col_2=B gives A the order 0 and B the order
                ' 1. B's width still comes from Width_2, because Rows advanced past X.
                If Me._dt_ChampRef.Rows.Contains(ValeurZone) Then
                    Ligne = Me._dt_ChampRef.FindByFieldName(ValeurZone)

                    ' Récupérer l'info id colonne
                    Ligne.Checked = True
                    Ligne.Order = ChampId
                    ChampId += 1 ' incrémenter le numéro de colonne

                    NomChamp = "Width_" & CStr(Rows)
                    ' A column without a stored width gets 75.
                    LargeurColonne = Val(Me._Serial.ReadKey(Me._ctSection_ListeChamps, NomChamp, "75"))
                    Ligne.Width = CInt(LargeurColonne)
                Else
                    Titre = g_Local.GetText("_#0942", "Ouverture d'une liste")
                    ' An unknown column is reported by its label and skipped, and the reading goes
                    ' on.
                    Erreur_Fichier_Manquant = g_Local.GetText("_#0943", "La donnée '%1'%/n'est pas définie sur votre poste, la colonne a été ignorée.",
                                                               Switch_Get_Libelle_Champ(ValeurZone))
                    MsgBox(Erreur_Fichier_Manquant, MsgBoxStyle.Exclamation, Titre)
                End If
            End If

            Rows += 1
        Loop While ValeurZone <> "?"

        ' When no column was accepted, for example on a new or blank file, the field table is set
        ' up by Switch_Init_Table_Champs.
        If ChampId = 0 Then
            Switch_Init_Table_Champs()
        End If

        'Lire les informations de sélection

        For Rows = 0 To Me._tab_txt_Select.GetUpperBound(0)

            ' Only selection boxes that are bound to a field are read, each under its field name.
            ' "&equal;" is decoded because "=" separates keys from values in the file.
            If Not String.IsNullOrEmpty(Me._tab_FieldName_Select(Rows)) Then
                ValeurZone = Me._Serial.ReadKey(Me._ctSection_Criteres, Me._tab_FieldName_Select(Rows), "")
                ValeurZone = ValeurZone.Replace("&equal;", "=")
                CType(Me._tab_txt_Select(Rows), CalreVo.Controls.VSTextBox).BoxText = ValeurZone
            End If
        Next Rows

        ' When called from the company record, the company code is forced after the saved
        ' criteria, so it overrides them.
        If Me._Contexte_AppelDepuisFicheSociete Then Me.Selection_Forcer_Code_Societe()

        Me.Selection_Agencer_Btn_Raz()

        If Me._Contexte_AxeTemporel Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.cbo_AxeTemporel, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.rad_AxeTemporel_Tout)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.rad_AxeTemporel_cbo)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.rad_AxeTemporel_Plage)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.cbo_AxeTemporel_Periode, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.upd_AxeTemporel_NbPeriodes)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_AxeTemporel_PeriodeEnCours, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_AxeTemporel_du)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_AxeTemporel_au)

            Me.Selection_Agencer_Picker_AxeTemporel()
        End If

        If Me._Contexte_TypeRelation Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Suspects, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Prospects, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Clients, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Fournisseurs, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Partenaires, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Concurrents, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Sans_Societe, False)
        End If

        If Me._Contexte_TableListe = eSchemaTable.crmd_action Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille1, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille2, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille3, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille4, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille5, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Famille6, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Etat0, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Etat1, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Etat2, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Etat3, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Suspects, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Prospects, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Clients, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Fournisseurs, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Partenaires, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Concurrents, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Action_Sans_Societe, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_DateAction_du)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_DateAction_au)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_DateEcheanceAction_du)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_DateEcheanceAction_au)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreAction_Retard, False)
        End If

        If Me._Contexte_TableListe = eSchemaTable.crmd_contact Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreContact_Decideurs, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreContact_Signataires, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreContact_Principal, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreContact_Principal_Etablis, False)
        End If

        If Me._Contexte_TableListe = eSchemaTable.crmd_opport_info Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreOpport_Bas, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreOpport_Normal, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreOpport_Haut, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreOpport_Cloture, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_Opport_Creation_Du)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_Opport_Creation_Au)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_Opport_Signature_Du)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.dat_Opport_Signature_Au)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.cbo_Opport_Etape, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.trk_Opport_Probabilite)
        End If

        If Me._Contexte_TableListe = eSchemaTable.crmk_devis Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreDevis_Representatif, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreDevis_Accepte, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_FiltreDevis_Renouvellement, False)
        End If

        If Me._Contexte_TableListe = eSchemaTable.crmk_commande Then
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Cde_commerciale, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Cde_production, False)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Cde_Autre, False)
        End If

        If Me._Contexte_TypeCube = eTypeCube.Commande Then

            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Cde_dossier_histo, True)
            Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_Cde_dossier_clos, False)

        End If

        Me.Formulaire_Deserialiser(Me._ctSection_Selection, Me.chk_InclureAnnule, False)

        Me._FiltreAvance = Me._Serial.ReadKey(Me._ctSection_Selection, Me._ctKeyFiltreAvance, "")
        ' The advanced filter is stored on one line, with its line breaks encoded as "&crlf".
        Me._FiltreAvance = Me._FiltreAvance.Replace("&crlf", ControlChars.CrLf)

        ' Lire les informations de filtres
        For Rows = 0 To _ctMaxFiltre
            ' All filter slots from 0 through _ctMaxFiltre are emptied first, so slots that the
            ' file does not fill stay blank.
            Me._tab_txt_Filtre(Rows).Tag = ""
            CType(Me._tab_txt_Filtre(Rows), CalreVo.Controls.VSTextBox).LabelText = ""
            CType(Me._tab_txt_Filtre(Rows), CalreVo.Controls.VSTextBox).BoxText = ""
        Next Rows

        ' Each line of the filter section is split on "=". Zone(0) is the filter key and Zone(1)
        ' is its value, with "&equal;" decoded, and each pair is handed to Filtres_Remplir_Slot.
        Me._Serial.LoadSection(Me._ctSection_Filtres)
        Me._Serial.Separator = "="

        [Continue] = Me._Serial.GetFirstSectionLine()
        Do While [Continue]
            ValeurZone = Me._Serial.Zone(1)
            ValeurZone = ValeurZone.Replace("&equal;", "=")
            Me.Filtres_Remplir_Slot(Me._Serial.Zone(0), ValeurZone)
            [Continue] = Me._Serial.GetNextSectionLine()
        Loop

        'Lire les informations de tri
        ' La table contenant les champs de tri contient des champs inaccessibles par les autres éléments 'display' 
        Dim Ligne_Champ() As String
        ' The sort field list is fetched once, and its first three entries go to the three sort
        ' combo boxes in order.
        Ligne_Champ = Me.Switch_Get_SortFieldName()

        Me.Formulaire_Deserialiser_cbo_Champ(Me._ctSection_Options, Me._tab_cbo_Sort(0), Ligne_Champ(0))
        Me.Formulaire_Deserialiser_cbo_Champ(Me._ctSection_Options, Me._tab_cbo_Sort(1), Ligne_Champ(1))
        Me.Formulaire_Deserialiser_cbo_Champ(Me._ctSection_Options, Me._tab_cbo_Sort(2), Ligne_Champ(2))

        For Ind_Colonne = 0 To Me._tab_cbo_Sort.GetUpperBound(0)
            Me.Formulaire_Deserialiser(Me._ctSection_Options, Me._tab_rad_SortDesc(Ind_Colonne))
            ' When no descending choice was restored, ascending is checked, so each sort level
            ' ends with one direction set.
            If Not Me._tab_rad_SortDesc(Ind_Colonne).Checked Then Me._tab_rad_SortAsc(Ind_Colonne).Checked = True

            Me.Options_Agencer_Sort(Ind_Colonne)
        Next Ind_Colonne

        ' La table contenant les champs de rupture contient des champs inaccessibles par les autres éléments 'display' 
        tabNomChamp(0) = Me.Switch_Get_BreakFieldName()

        ' The break field combo box uses its own field name list, obtained just above.
        Me.Formulaire_Deserialiser(Me._ctSection_Options, Me.chk_PageBreak, False)
        Me.Formulaire_Deserialiser_cbo_Champ(Me._ctSection_Options, Me.cbo_PageBreak, tabNomChamp(0))
        Me.Formulaire_Deserialiser(Me._ctSection_Options, Me.chk_BreakSumPrinted, False)
        Me.Formulaire_Deserialiser(Me._ctSection_Options, Me.chk_ReportSumPrinted, False)

        Me.Options_Agencer_Impression()

        ' Lire les informations de publipostage
        Me.Formulaire_Deserialiser(Me._ctSection_Publipostage, Me.chk_ActiverPublipostage, False)
        Me.Formulaire_Deserialiser(Me._ctSection_Publipostage, Me.txt_ModelePublipostage)
        Me.Formulaire_Deserialiser(Me._ctSection_Publipostage, Me.chk_ActuAutoPublipostage, False)

        Me.Publipostage_Agencer()

        ' Fin des refresh qui restent gelés
        Me._ChargementListeEnCours = False

        ' Version 1 files hold the time-axis period and the filters under older keys. They are
        ' converted into the current controls here, after the normal read.
        If Me._Version_Fichier = 1 Then
            ' Cette section sert à remettre à jour les fichiers de listes si leur contenu est périmé
            If Me._Contexte_AxeTemporel Then
                If Me.rad_AxeTemporel_cbo.Checked Then
                    ' Conversion des anciens champs dans les nouveaux. On lit la période dans le registre
                    Select Case Val(Me._Serial.ReadKey(Me._ctSection_Selection, "cbo_AxeTemporel_Recent", "0"))
                        Case 0
                            Me.upd_AxeTemporel_NbPeriodes.Value = 1
                            Me.cbo_AxeTemporel_Periode.SelectedIndex = 2
                        Case 1
                            Me.upd_AxeTemporel_NbPeriodes.Value = 3
                            Me.cbo_AxeTemporel_Periode.SelectedIndex = 2
                        Case 2
                            Me.upd_AxeTemporel_NbPeriodes.Value = 6
                            Me.cbo_AxeTemporel_Periode.SelectedIndex = 2
                        Case 3
                            Me.upd_AxeTemporel_NbPeriodes.Value = 1
                            Me.cbo_AxeTemporel_Periode.SelectedIndex = 0
                        Case Else
                            Me.upd_AxeTemporel_NbPeriodes.Value = 2
                            Me.cbo_AxeTemporel_Periode.SelectedIndex = 0
                    End Select

                    Me.chk_AxeTemporel_PeriodeEnCours.Checked = True

                Else

                    ' When the preset choice was not selected, the period resets to a count of 1
                    ' at index 0, without the current period.
                    Me.upd_AxeTemporel_NbPeriodes.Value = 1
                    Me.cbo_AxeTemporel_Periode.SelectedIndex = 0
                    Me.chk_AxeTemporel_PeriodeEnCours.Checked = False

                End If
            End If

            For Ind_Colonne = 0 To _ctMaxFiltre
                ' In the old FILTRES section, cbo_Filtre n holds the filter key and txt_Filtre n
                ' holds its value, and "0" marks an empty slot.
                NomFichier = Me._Serial.ReadKey("FILTRES", "cbo_Filtre" & CStr(Ind_Colonne))

                If NomFichier <> "0" Then
                    Me.Filtres_Remplir_Slot( _
                                    NomFichier, _
                                    Me._Serial.ReadKey("FILTRES", "txt_Filtre" & CStr(Ind_Colonne)))
                End If

            Next Ind_Colonne

            ' The version is raised only in memory; nothing is written back to the file here.
            Me._Version_Fichier = 2

        End If

        Me.Formulaire_Agencer()

        ' The reader is released, so _Serial is set only while a load is running.
        Me._Serial = Nothing

    End Sub

#End Region

End Class
