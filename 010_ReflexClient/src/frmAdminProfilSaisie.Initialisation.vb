' Lets the user create or edit a profile held in a typed dataset: the profile header, its registry
' key/value rows and a read-only grid of per-field rows for that profile. The constructor builds
' an empty dataset, and Formulaire_Configurer must then be called to either start a new profile or
' load an existing one, localise the texts, fill the lookup tables, build the grid columns and
' bind the filtered view. On closing, flags set by the OK and Escape buttons decide whether the
' data is discarded, the creation is abandoned, or the entry is validated and saved (with a Yes/No
' confirmation unless OK was clicked).
#Region "Imports"
Imports System
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.ComponentModel

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
#End Region

Partial Public Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Application-layer object through which every load, lookup fill and new-profile creation in
    ''' this form goes.
    ''' </summary>
    Private _AppProfil As New claAppProfil
    ''' <summary>
    ''' View over crmp_profil_champ, filtered to the current profile id and used as the grid's data
    ''' source.
    ''' </summary>
    Public _dvListeChamp As New DataView
    Private _oVSCtlManager As New VSCtlManager

    Private _FormulaireCharge As Boolean = False

    ''' <summary>
    ''' Reset to False on each configuration; on a successful save in OnClosing it picks
    ''' DialogResult.OK when True and Abort when False.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Read by OnClosing: when set, the save runs without asking for confirmation, and in creation
    ''' mode its absence means the creation is abandoned.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

#Region "Constructeur"
    ''' <summary>
    ''' The dataset must exist before Formulaire_Configurer runs, because every loader writes into
    ''' _dsDetailProfil.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Formulaire_Initialiser()
        ' -1 is the starting value of the added-field identifier, set after the dataset is
        ' created.
        Me._IdentifiantProfilChampAjout = -1
    End Sub
#End Region

    Public Sub Formulaire_Initialiser()
        Me._dsDetailProfil = New dsProfil1
    End Sub

    ''' <summary>
    ''' The return value is only the result of the new-profile setup or the load; localisation,
    ''' lookup loading and grid setup run even when the load returned False.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag, _
            ByVal p_Mode As eModeSaisie, _
            ByVal p_Profil As Int32) As Boolean

        Me._oBag = p_Bag
        Me._SaisieEnregistree = False
        Me._ModeSaisieProfil = p_Mode
        Me._IdProfilCourant = p_Profil

        Formulaire_Lie_Champs()

        Dim bRes As Boolean
        ' Any mode other than Creation loads the profile whose id is p_Profil.
        If p_Mode = eModeSaisie.Creation Then
            bRes = Profil_Saisie_Initialiser()
        Else
            bRes = Profil_Saisie_Charger(p_Profil)
        End If

        Formulaire_Localiser()
        Call f_Affiche_Texte()

        Formulaire_Charger_Table_Type_Relation()
        Formulaire_Charger_Table_Fiche()
        Formulaire_Charger_Table_Champ()
        ' The grid's table style and columns are built before the view is bound on the next line.
        Formulaire_Intialise_Liste_Champs()
        Formulaire_Charge_Liste_Champs()

        Return bRes
    End Function

    Private Sub Formulaire_Localiser()
        ' Index 0 is never set: entries 1 to 6 are the relation-type labels from the cache,
        ' entries 7 to 9 fixed localised texts.
        ReDim Me._tabTextesLoc(9)
        Me._tabTextesLoc(1) = [Global].g_AppCache.LibFix_TypeRelation(1)
        Me._tabTextesLoc(2) = [Global].g_AppCache.LibFix_TypeRelation(2)
        Me._tabTextesLoc(3) = [Global].g_AppCache.LibFix_TypeRelation(3)
        Me._tabTextesLoc(4) = [Global].g_AppCache.LibFix_TypeRelation(4)
        Me._tabTextesLoc(5) = [Global].g_AppCache.LibFix_TypeRelation(5)
        Me._tabTextesLoc(6) = [Global].g_AppCache.LibFix_TypeRelation(6)

        Me._tabTextesLoc(7) = [Global].g_Local.GetText("_#1106", "Création")
        Me._tabTextesLoc(8) = [Global].g_Local.GetText("_#1107", "Saisie code ERP")
        Me._tabTextesLoc(9) = [Global].g_Local.GetText("_#1108", "Transformation en")

        Me.btn_Annuler.Text = [Global].g_Local.GetText("_#0426", "Annuler")
        Me.btn_Valider.Text = [Global].g_Local.GetText("_#1103", "Valider")
        Me.btn_ts_AdminChamp_Modifier.Text = [Global].g_Local.GetText("_#0605", "Modifier")
        Me.btn_ts_AdminChamp_Nouveau.Text = [Global].g_Local.GetText("_#1097", "Nouveau")
        Me.btn_ts_AdminChamp_Supprimer.Text = [Global].g_Local.GetText("_#0948", "Supprimer")
        Me.Text = [Global].g_Local.GetText("_#1104", "Détail du profil de gestion des modifications")
        Me.lbl_ts_AdminChamp_Titre.Text = [Global].g_Local.GetText("_#1109", "Liste des habilitations par champ")
        Me.ong_General.Text = [Global].g_Local.GetText("_#0427", "Général")
        Me.ong_HabChamps.Text = [Global].g_Local.GetText("_#1194", "Habilitations par champ")
        Me.grp_Actions.Text = [Global].g_Local.GetText("_#1195", "Actions autorisées par type de société")
        Me.txt_IdProfil.LabelText = [Global].g_Local.GetText("_#1196", "ID Profil")
        Me.txt_NomProfil.LabelText = [Global].g_Local.GetText("_#1099", "Nom Profil")
        Me.chk_actif.Text = [Global].g_Local.GetText("_#1197", "Profil actif")
    End Sub

    ''' <summary>
    ''' Three outcomes: Escape discards the data and returns Abort; closing a new profile without OK
    ''' returns Cancel and saves nothing; otherwise a save is attempted, and if it fails the close
    ''' is cancelled so the form stays open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim bRes As Boolean

        If Me._Btn_Escape_clic Then
            Call Profil_Data_Annuler()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If

        If Not Me._Btn_OK_clic AndAlso Me._ModeSaisieProfil = eModeSaisie.Creation Then
            ' Annulation d'une création de profil
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' The confirmation prompt is requested only when the form is closed some other way than by
        ' the OK button.
        bRes = Profil_Saisie_Enregistrer(Not Me._Btn_OK_clic)

        If bRes Then
            ' IIf returns an Object, so the chosen DialogResult is converted back on assignment.
            Me.DialogResult = IIf(Me._SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort)
        Else
            ' Clearing the flag makes the next close attempt ask for confirmation again after a
            ' failed save.
            Me._Btn_OK_clic = False
            e.Cancel = True
        End If
    End Sub

#Region "Chargement Formulaire"

    Private Sub Formulaire_Lie_Champs()
    End Sub

    Private Sub Formulaire_Charger_Table_Type_Relation()
        Call Me._AppProfil.Charge_DataTable_Type_Relation(Me._dsDetailProfil)
    End Sub

    Private Sub Formulaire_Charger_Table_Fiche()
        Call Me._AppProfil.Charge_DataTable_Table(Me._dsDetailProfil)
    End Sub

    ''' <summary>
    ''' The field lookup table is filled twice, with codes 1 and 3, each time with the restriction
    ''' list of a different claAppProfilChamp subclass built for the current profile id.
    ''' </summary>
    Private Sub Formulaire_Charger_Table_Champ()
        Dim oProfilChamp As claAppProfilChamp
        oProfilChamp = New claAppProfilChampSociete(Me._IdProfilCourant, Nothing)
        Call Me._AppProfil.Charge_DataTable_Num_Champ(1, Me._dsDetailProfil, oProfilChamp.GetListeRestrictions)
        oProfilChamp = New claAppProfilChampEtablissement(Me._IdProfilCourant, Nothing)
        Call Me._AppProfil.Charge_DataTable_Num_Champ(3, Me._dsDetailProfil, oProfilChamp.GetListeRestrictions)
    End Sub

    Private Sub Formulaire_Charge_Liste_Champs()
        ' Initialise la vue pour gérer le grid
        Dim oAppProfil As New ReflexClient.AppLayer.claAppProfil
        Me._dvListeChamp.Table = Me._dsDetailProfil.crmp_profil_champ()
        ' For profile id 12 the filter is "id_profil = 12", so the grid shows only that profile's
        ' field rows.
        Me._dvListeChamp.RowFilter = "id_profil = " & Me._IdProfilCourant.ToString
        Me.gri_ListeChampProfil.DataSource = Me._dvListeChamp
        Me.gri_ListeChampProfil.DataMember = ""
    End Sub

    ''' <summary>
    ''' The array has eight slots but only 1 to 7 are used; column 1 holds the id, columns 2 to 4
    ''' are join columns, and columns 5 to 7 show the rights flags.
    ''' </summary>
    Private Sub Formulaire_Intialise_Liste_Champs()
        ' Définit la liste des champs ajoutés au profil
        Dim oDGT(7) As VSDataGridTextBoxColumn
        Dim oDGTS As New DataGridTableStyle
        Dim i As Integer
        'Création des combos
        For i = 1 To 7
            If i = 2 Then
                ' Join columns display the label column of a lookup table, reached through the
                ' named dataset relation, instead of the raw key.
                oDGT(i) = New VSDataGridJoinTextBoxColumn(i, _
                                    "data_Type_Relation_crmp_profil_champ", _
                                    Me._dsDetailProfil.data_Type_Relation.Columns("lib_type_relation"))

            ElseIf i = 3 Then
                oDGT(i) = New VSDataGridJoinTextBoxColumn(i, _
                                    "data_Table_crmp_profil_champ", _
                                    Me._dsDetailProfil.data_Table.Columns("lib_table"))

            ElseIf i = 4 Then
                oDGT(i) = New VSDataGridJoinTextBoxColumn(i, _
                                    "data_Champ_crmp_profil_champ", _
                                    Me._dsDetailProfil.data_Champ.Columns("lib_champ"))
            Else
                oDGT(i) = New VSDataGridTextBoxColumn(i)
            End If
            ' Every column sends its cell formatting through ProfilChamp_FormatterCellules.
            AddHandler oDGT(i).CellFormat, AddressOf Me.ProfilChamp_FormatterCellules
        Next i
        oDGT(1).ColumnType = eTextBoxColumnType.NUMERIC
        oDGT(2).ColumnType = eTextBoxColumnType.Text
        oDGT(3).ColumnType = eTextBoxColumnType.Text
        oDGT(4).ColumnType = eTextBoxColumnType.Text
        oDGT(5).ColumnType = eTextBoxColumnType.Text
        oDGT(6).ColumnType = eTextBoxColumnType.Text
        oDGT(7).ColumnType = eTextBoxColumnType.Text

        ' This replaces the grid title set earlier by Formulaire_Localiser, since Configurer
        ' localises before building the grid.
        Me.lbl_ts_AdminChamp_Titre.Text = [Global].g_Local.GetText("_#1110", "Liste des habilitations du profil")

        'Rajout d'un table style avec les propriétés associées

        Me.gri_ListeChampProfil.TableStyles.Add(oDGTS)
        With oDGTS
            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
                                        {oDGT(1), oDGT(2), oDGT(3), oDGT(4), oDGT(5), oDGT(6), oDGT(7)})
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' The style takes effect only because this name matches the table behind
            ' _dvListeChamp.
            .MappingName = "crmp_profil_champ"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With
        With oDGT(1)
            .HeaderText = [Global].g_Local.GetText("_#0313", "ID")
            .MappingName = "id_profil_champ" 'Liste des colonnes DB où prendre les datas
            ' A width of zero keeps the id column bound but hidden.
            .Width = 0
        End With
        With oDGT(2)
            .HeaderText = [Global].g_Local.GetText("_#1111", "Type relation")
            ' The mapping name is taken from the relation's child column, so it follows the
            ' dataset schema instead of a hard-coded column name.
            .MappingName = Me._dsDetailProfil.Relations("data_Type_Relation_crmp_profil_champ").ChildColumns(0).ColumnName
            .Width = 90
        End With
        With oDGT(3)
            .HeaderText = [Global].g_Local.GetText("_#1112", "Fiche")
            .MappingName = Me._dsDetailProfil.Relations("data_Table_crmp_profil_champ").ChildColumns(0).ColumnName
            .Width = 90
            .Autosize = True
        End With
        With oDGT(4)
            .HeaderText = [Global].g_Local.GetText("_#0296", "Champ")
            .MappingName = Me._dsDetailProfil.Relations("data_Champ_crmp_profil_champ").ChildColumns(0).ColumnName
            .Width = 80
            .Autosize = True
        End With
        With oDGT(5)
            .HeaderText = [Global].g_Local.GetText("_#1113", "Modification")
            .MappingName = "Modification"
            .Width = 70
        End With
        With oDGT(6)
            .HeaderText = [Global].g_Local.GetText("_#1114", "Consultation")
            .MappingName = "Consultation"
            .Width = 70
        End With
        With oDGT(7)
            .HeaderText = [Global].g_Local.GetText("_#1115", "Invisible")
            .MappingName = "Invisible"
            .Width = 70
        End With

        ' Column sizes are computed after all widths are set, so columns 3 and 4, marked Autosize,
        ' can adjust.
        Call Me.gri_ListeChampProfil.CalcAutosize()
    End Sub

#End Region

    ''' <summary>
    ''' Returns False only when validation fails or the create/modify call fails; answering No to
    ''' the prompt discards the data and still returns True so the form can close.
    ''' </summary>
    Private Function Profil_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim sMsg As String
        Dim sTitle As String
        Dim bRes As Boolean

        If Not Me.Profil_Saisie_Valider() Then
            Return False
        End If

        If Me._ModeSaisieProfil = eModeSaisie.Creation Then
            If p_Confirmer Then
                sTitle = [Global].g_Local.GetText("_#1116", "Création d'un profil")
                sMsg = [Global].g_Local.GetText("_#1117", "Voulez-vous enregistrer le nouveau profil %1 ?", Me._ProfilRow.lib_profil)
                If MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sTitle) = MsgBoxResult.No Then
                    Call Me.Profil_Data_Annuler()
                    Return True
                End If
            End If

            ' Registry rows are created only when none exist yet; then every row's value is read
            ' back from the form controls by key.
            If Me._dsDetailProfil.crmp_profil_regis.Rows.Count = 0 Then
                Call Me.Profil_Initialise_Registre()
            End If


            For Each oRegisRow As dsProfil1.crmp_profil_regisRow In Me._dsDetailProfil.crmp_profil_regis.Rows
                oRegisRow.valeur = Me.f_Lecture_Valeur_Registre(oRegisRow.cle)
            Next

            bRes = Profil_Data_Creer()
        Else
            'Controle Integrite Donnees table associee pour prendre en modif uniquement ce qui a ete 
            'reference et not modif du contenu
            Me._dsDetailProfil.data_Champ.AcceptChanges()
            Me._dsDetailProfil.data_Table.AcceptChanges()
            Me._dsDetailProfil.data_Type_Relation.AcceptChanges()

            If Not Me._dsDetailProfil.HasChanges Then
                Return True
            End If

            If p_Confirmer Then
                sTitle = [Global].g_Local.GetText("_#1102", "Modification d'un profil")
                sMsg = [Global].g_Local.GetText("_#1185", "Voulez-vous enregistrer les modifications apportées au profil %1 ?", Me._ProfilRow.lib_profil)
                If MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sTitle) = MsgBoxResult.No Then
                    Call Me.Profil_Data_Annuler()
                    Return True
                End If
            End If

            ' In modification mode, existing registry rows are refreshed but none are created.
            For Each oRegisRow As dsProfil1.crmp_profil_regisRow In Me._dsDetailProfil.crmp_profil_regis.Rows
                oRegisRow.valeur = Me.f_Lecture_Valeur_Registre(oRegisRow.cle)
            Next

            bRes = Profil_Data_Modifier()
        End If

        Return bRes
    End Function

    ''' <summary>
    ''' Clears the header controls, marks the profile active and removes the per-field rights tab
    ''' before a new profile row is added to the dataset; it always returns True.
    ''' </summary>
    Private Function Profil_Saisie_Initialiser() As Boolean

        Me.txt_IdProfil.Text = ""
        Me.txt_NomProfil.Text = ""
        Me.chk_actif.Checked = True

        Me.ongr_DetailProfil.TabPages.Remove(Me.ong_HabChamps)

        Call Me._AppProfil.New_Profil(Me._dsDetailProfil)
        Call Me.Profil_Initialise_CheckBox()

        Return True
    End Function

    ''' <summary>
    ''' Returns False only if the dataset fill fails; the header controls are set only when at least
    ''' one profile row came back, using the first one.
    ''' </summary>
    Private Function Profil_Saisie_Charger(ByVal p_Code As Integer) As Boolean

        If Not Me._AppProfil.Fill_Detail_Profil(Me._dsDetailProfil, p_Code) Then
            Return False
        End If

        If Me._dsDetailProfil.crmp_profil.Rows.Count > 0 Then
            Me._ProfilRow = Me._dsDetailProfil.crmp_profil.Rows(0)

            Me.txt_IdProfil.Text = Me._ProfilRow.id_profil.ToString
            Me.txt_NomProfil.Text = Me._ProfilRow.lib_profil
            Me.chk_actif.Checked = Me._ProfilRow.actif
        End If

        For Each oRegisRow As dsProfil1.crmp_profil_regisRow In Me._dsDetailProfil.crmp_profil_regis.Rows
            ' Each stored registry value is pushed into the control matching its key before the
            ' creation options are positioned from them.
            Call Me.f_Affecte_Valeur_Registre(oRegisRow.cle, oRegisRow.valeur)
        Next

        Call Me.Formulaire_Positionne_Creation_Client()
        Call Me.Formulaire_Positionne_Creation_Concurrent()
        Call Me.Formulaire_Positionne_Creation_Fournisseur()
        Call Me.Formulaire_Positionne_Creation_Partenaire()
        Call Me.Formulaire_Positionne_Creation_Prospect()
        Call Me.Formulaire_Positionne_Creation_Suspect()

        Return True
    End Function

End Class
