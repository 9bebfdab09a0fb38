' This form shows a list grid that the user narrows with selection, filter and sort controls, and
' it can print or export that list. The constructor calls Formulaire_Initialiser, which records
' the form as the shared instance and gathers the numbered controls into arrays. The caller then
' runs Formulaire_Configurer with a claBag, and shows the form through Formulaire_Afficher or
' Formulaire_CalculerEtAfficher only if that returned True. Both of those load the grid before
' showing it. Window state and bounds are written to the user settings on move or resize, but only
' once configuration has finished.
Imports System.Threading

Imports CalreVo.DirectReport
Imports CalreVo.Kernel
Imports CalreVo.Controls

Imports ReflexClient.StorageArea

Partial Public Class frmListe
Inherits System.Windows.Forms.Form

    Friend WithEvents chk_FiltreAction_Retard As System.Windows.Forms.CheckBox
    Friend WithEvents dat_DateAction_du As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_DateEcheanceAction_du As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_DateEcheanceAction_au As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_DateAction_au As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents lbl_FiltrePeriodeComplet As System.Windows.Forms.Label
    Friend WithEvents cbo_AxeTemporel_Periode As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_FiltreNbPeriodes As System.Windows.Forms.Label
    Friend WithEvents chk_AxeTemporel_PeriodeEnCours As System.Windows.Forms.CheckBox
    Friend WithEvents upd_AxeTemporel_NbPeriodes As System.Windows.Forms.NumericUpDown
    Friend WithEvents iml_Textbox As System.Windows.Forms.ImageList
    Friend WithEvents pan_Selection_Devis As System.Windows.Forms.Panel
    Friend WithEvents lbl_Selection_Devis_Uniquement As System.Windows.Forms.Label
    Friend WithEvents VsLine5 As CalreVo.Controls.VSLine
    Friend WithEvents chk_FiltreDevis_Accepte As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreDevis_Representatif As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreDevis_Renouvellement As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Selection_Commande As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Cde_Autre As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_commerciale As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_production As System.Windows.Forms.CheckBox
    Friend WithEvents btn_FiltreAvance As System.Windows.Forms.Button
    Friend WithEvents mnu_Renommer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp_Selection_PrixRevient As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Cde_dossier_clos As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_dossier_histo As System.Windows.Forms.CheckBox
    Friend WithEvents pan_Selection_Contact As System.Windows.Forms.Panel
    Friend WithEvents chk_FiltreContact_Principal_Etablis As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreContact_Principal As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreContact_Signataires As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreContact_Decideurs As System.Windows.Forms.CheckBox
    Friend WithEvents pan_Selection_Opport As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VsLine6 As CalreVo.Controls.VSLine
    Friend WithEvents dat_Opport_Signature_Au As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_Opport_Signature_Du As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents cbo_Opport_Etape As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_OpportPriorite As System.Windows.Forms.Label
    Friend WithEvents chk_FiltreOpport_Bas As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Cloture As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Haut As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Normal As System.Windows.Forms.CheckBox
    Friend WithEvents dat_Opport_Creation_Au As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_Opport_Creation_Du As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents chk_Sans_Societe As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Sans_Societe As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents VsLine7 As CalreVo.Controls.VSLine
    Friend WithEvents lbl_Opport_0 As System.Windows.Forms.Label
    Friend WithEvents lbl_Opport_50 As System.Windows.Forms.Label
    Friend WithEvents trk_Opport_Probabilite As System.Windows.Forms.TrackBar
    Friend WithEvents lbl_Opport_100 As System.Windows.Forms.Label
    Friend WithEvents lbl_Opport_Probabilite As System.Windows.Forms.Label
    Public Sub New()
        MyBase.New()

'This call is required by the Windows Form Designer.
InitializeComponent()

'Add any initialization after the InitializeComponent() call
        Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Disposes the shared instance and clears the reference. A second call does nothing because of
    ''' the Nothing check.
    ''' </summary>
    Public Shared Sub UnloadDefInstance()
        If (Not (s_DefInstance) Is Nothing) Then
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing both when no form was ever built and when the last one is disposed, so
    ''' callers must test the result. The reference is set in Formulaire_Initialiser, so the most
    ''' recently constructed form is the one returned.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As frmListe
        Get
            If (s_DefInstance Is Nothing) OrElse (s_DefInstance.IsDisposed) Then
                Return Nothing
            Else
                Return CType(s_DefInstance, frmListe)
            End If
        End Get
    End Property

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

            Case Keys.F5
                ' Focus moves first, then the grid reloads with False, the same argument
                ' Formulaire_CalculerEtAfficher passes.
                Me.Select(True, True)
                Grille_Charger(False)

            ' Only Ctrl+F12 acts; a plain F12 falls through with no effect. The clipboard is
            ' cleared, the last request text is copied and then shown in a message box.
            Case Keys.F12                               ' Ctrl + F12
                If e.Control Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(Switch_Get_LastRequest)
                    MsgBox(Switch_Get_LastRequest)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves both events. While _FormulaireCharge is False, the placement that
    ''' Formulaire_Configurer applies fires these events without being saved back over the stored
    ''' settings.
    ''' </summary>
    Private Sub frmListe_LocationChanged_OR_ReSizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged, Me.ResizeEnd
        If _FormulaireCharge Then
            ' N'enregistrer la taille du formulaire que si celui-ci n'est pas réduit à l'icône.
            If Me.WindowState <> FormWindowState.Minimized Then
                g_AppLayer.UserBaseSettings.frmListe_State = CInt(Me.WindowState)
                ' The state is stored for Normal and Maximized, but the bounds only for Normal, so
                ' a maximized window keeps its last normal rectangle for the next opening.
                If Me.WindowState = FormWindowState.Normal Then g_AppLayer.UserBaseSettings.frmListe_Location = New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. s_DefInstance must be set first so DefInstance works from construction
    ''' on. Formulaire_Grouper_Controles must run before Formulaire_Charger_Images, which reads the
    ''' filled _tab_txt_Filtre entries.
    ''' </summary>
    Protected Sub Formulaire_Initialiser()
        Dim tabFormCoord(4) As Integer

        s_DefInstance = Me
        _ModeSaisie = eModeSaisie.Inactive

        ' The scale factors both start at 1.0 in their field declarations.
        Call SystemTools.SetScaleFactor(Me, _XScaleFactor, _YScaleFactor)
        Call Formulaire_Grouper_Controles()
        Call Formulaire_Charger_Images()

        ss_Liste_Texte.Text = ""                    ' Force le texte NULL ( contient toujours au moins les 16 premiers car dès l'ouverture du classeur.)
        Pan_MessageAttente.Visible = False
    End Sub

    ''' <summary>
    ''' The array indexes follow the numeric suffix of each control name, so index i in a loop
    ''' always refers to txt_Select i, txt_Filtre i, cbo_sort i and so on.
    ''' </summary>
    Sub Formulaire_Grouper_Controles()
        ' Ranger les différents contrôles de ce formulaire dans des tableaux.
        ' Cela permet de faire des boucles plutôt qu'indiquer explicitement le nom de chaque élément concerné.

        _tab_txt_Select(0) = txt_Select0
        _tab_txt_Select(1) = txt_Select1
        _tab_txt_Select(2) = txt_Select2
        _tab_txt_Select(3) = txt_Select3
        _tab_txt_Select(4) = txt_Select4
        _tab_txt_Select(5) = txt_Select5
        _tab_txt_Select(6) = txt_Select6
        _tab_txt_Select(7) = txt_Select7
        _tab_txt_Select(8) = txt_Select8
        _tab_txt_Select(9) = txt_Select9

        _tab_txt_Filtre(0) = txt_Filtre0
        _tab_txt_Filtre(1) = txt_Filtre1
        _tab_txt_Filtre(2) = txt_Filtre2
        _tab_txt_Filtre(3) = txt_Filtre3
        _tab_txt_Filtre(4) = txt_Filtre4
        _tab_txt_Filtre(5) = txt_Filtre5
        _tab_txt_Filtre(6) = txt_Filtre6
        _tab_txt_Filtre(7) = txt_Filtre7
        _tab_txt_Filtre(8) = txt_Filtre8
        _tab_txt_Filtre(9) = txt_Filtre9

        _tab_cbo_Sort(0) = cbo_sort0
        _tab_cbo_Sort(1) = cbo_sort1
        _tab_cbo_Sort(2) = cbo_sort2

        _tab_rad_SortAsc(0) = rad_SortAsc0
        _tab_rad_SortAsc(1) = rad_SortAsc1
        _tab_rad_SortAsc(2) = rad_SortAsc2

        _tab_rad_SortDesc(0) = rad_SortDesc0
        _tab_rad_SortDesc(1) = rad_SortDesc1
        _tab_rad_SortDesc(2) = rad_SortDesc2
    End Sub

    Private Sub Formulaire_Charger_Images()
        Dim i As Integer

        ' The loop runs from 0 to _ctMaxFiltre inclusive, covering every slot filled by
        ' Formulaire_Grouper_Controles.
        For i = 0 To _ctMaxFiltre
            ' Each filter box's left button takes the same image as its right button.
            _tab_txt_Filtre(i).LbtnImage = _tab_txt_Filtre(i).RbtnImage
        Next
    End Sub

    ''' <summary>
    ''' Returns False, leaving the form unshown, when list initialisation fails, no environment is
    ''' defined, a company-sheet call has neither an id nor a code, or the field combo boxes cannot
    ''' be loaded. _FormulaireCharge becomes True only on the full success path.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag) As Boolean
        Dim idx As Integer

        _oBag = p_Bag

        With g_AppLayer.UserBaseSettings
            WindowState = CType(.frmListe_State, FormWindowState)
            If WindowState = FormWindowState.Normal Then
                ' Saved values are applied one by one. Top must be positive, Left only nonzero (a
                ' negative Left such as -1200 is kept), and Width and Height positive. An empty
                ' saved rectangle (0,0,0,0) therefore leaves the designer position and size
                ' untouched.
                If .frmListe_Location.Top > 0 Then Me.Top = .frmListe_Location.Top
                If .frmListe_Location.Left <> 0 Then Me.Left = .frmListe_Location.Left
                If .frmListe_Location.Width > 0 Then Me.Width = .frmListe_Location.Width
                If .frmListe_Location.Height > 0 Then Me.Height = .frmListe_Location.Height
            End If
        End With

        With _oBag.UserGlobalSettings
            ' Any spreadsheet setting other than Excel gets the OpenOffice label and icon. The
            ' context menu entry then copies whichever text and image the toolbar button received.
            If .Tableur = eLogiciel.Excel Then
                btn_ts_Actions_ExportTableur.Text = g_Local.GetText("_#1031", "Export %1", "Excel")
                btn_ts_Actions_ExportTableur.Image = resImages.excel
            Else
                btn_ts_Actions_ExportTableur.Text = g_Local.GetText("_#1031", "Export %1", "OpenOffice")
                btn_ts_Actions_ExportTableur.Image = resImages.OpenOffice_Calc_16
            End If
            mnu_ExportTableur.Text = btn_ts_Actions_ExportTableur.Text
            mnu_ExportTableur.Image = btn_ts_Actions_ExportTableur.Image
        End With

        Call Formulaire_Localiser()

        If Switch_Initialiser_Liste() = False Then Return False
        _Win_Print = New claWinPrint(PrintDocument1)
        _Win_Print.AdjustmentVisible = True
        ' _Win_Liste is built from the _Contexte_ values only after Switch_Initialiser_Liste has
        ' returned True.
        _Win_Liste = New claWinListe(_Contexte_TableListe, _Contexte_TypeCube, _Contexte_AppelDepuisFicheSociete)

        ' The colon puts Return False on the same line, so the form is refused right after the
        ' message.
        If Not g_WinUser.EnvironnementDefini Then MsgBox(g_Local.GetText("_#0620", "Vous devez être connecté avec un utilisateur associé à un environnement."), MsgBoxStyle.Information, "") : Return False
        If _Contexte_AppelDepuisFicheSociete Then
            ' Refusal needs both identifiers missing: an id of -1 and an empty code. Either one
            ' present is enough to continue.
            If _Contexte_IdSociete = -1 AndAlso _Contexte_CodeSociete.Length = 0 Then
                MsgBox(g_Local.GetText("_#0621", "Cette fiche n'est associée à aucun 'code société ERP'."), MsgBoxStyle.Information, "")
                Return False
            End If
        End If

        Call Formulaire_Charger_Combobox_Statiques()

        If Formulaire_Charger_ComboBox_Champs() = False Then
            MsgBox("Internal Error : Le formulaire de liste ne peut pas être ouvert.", MsgBoxStyle.Critical, "")
            Return False
        End If

        ' The select field names are fetched after the field combos load and before the loop lays
        ' out every select criterion, from index 0 to the array's upper bound.
        _tab_FieldName_Select = Switch_Get_SelectFieldName()

        For idx = 0 To _tab_txt_Select.GetUpperBound(0)
            Call Selection_Agencer_Critere(idx)
        Next

        Call Switch_Agencer_Onglets()
        Call Switch_Agencer_Options()
        Call Switch_Agencer_Permissions()

        Call Grille_Initialisation()

        ' An empty file name starts a new list. Otherwise the file is read and the mode becomes
        ' Modification, which replaces the Inactive mode set during initialisation.
        If _Contexte_NomFichier.Length = 0 Then
            Call Fichier_Nouveau()
        Else
            Call Fichier_Lire(_Contexte_NomFichier)
            _ModeSaisie = eModeSaisie.Modification
        End If

        ' Set last, so window moves and resizes caused during configuration are not saved.
        _FormulaireCharge = True
        Return True
    End Function

    Private Sub Formulaire_Localiser()
        lbl_Publi4desc.Text = g_Local.GetText("_#0102", "Rédiger la lettre dans votre modèle de publipostage%/(les champs insérables sont automatiquement disponibles).")
    End Sub

    ''' <summary>
    ''' Loads the grid with True before showing it; Formulaire_CalculerEtAfficher differs only by
    ''' passing False.
    ''' </summary>
    Public Sub Formulaire_Afficher()
        Call Grille_Charger(True)
        Me.Show()
    End Sub

    Public Sub Formulaire_CalculerEtAfficher()
        Call Grille_Charger(False)
        Me.Show()
    End Sub

    Private _XScaleFactor As Single = 1.0F
    Private _YScaleFactor As Single = 1.0F

    ''' <summary>
    ''' Declared with upper bound 0, so the array holds a single wait handle.
    ''' </summary>
    Private _EventHandle(0) As EventWaitHandle               ' Deux threads désirent utiliser la même ressource (Pour ce cas, dbSociete).

    Private _Aff_General As Boolean = True
    Private _Aff_Detail_Societe As Boolean = True

    ''' <summary>
    ''' VB array sizes give the upper bound: (_ctMaxFiltre) holds 10 elements, indexes 0 to 9, and (2)
    ''' holds 3.
    ''' </summary>
    Private _tab_txt_Select(_ctMaxFiltre) As VSFilterTextBox
    Private _tab_txt_Filtre(_ctMaxFiltre) As VSFilterTextBox
    Private _tab_cbo_Sort(2) As VSComboBox

    Private _tab_rad_SortAsc(2) As RadioButton
    Private _tab_rad_SortDesc(2) As RadioButton
    ''' <summary>
    ''' Sized like the select boxes, but Formulaire_Configurer replaces the whole array with the
    ''' result of Switch_Get_SelectFieldName.
    ''' </summary>
    Private _tab_FieldName_Select(_ctMaxFiltre) As String

End Class
