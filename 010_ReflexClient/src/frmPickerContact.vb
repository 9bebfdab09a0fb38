''' <summary>
''' Shows a modal picker over a contact table that the caller supplies, so the user can choose one
''' contact or start an email to one. The caller first fills the public fields (ds_ListeContact,
''' _Id_Societe, _Id_Groupe, _Contexte_Email and optionally _Id_Choisi) and then calls
''' Formulaire_Configurer. That call builds the grid, binds a DataView, filters it and preselects a
''' row. Typing Enter in the search box or using the search buttons reruns the filter; when the
''' soundex helper asks for it, the filter ranks rows and sorts by that rank. Choosing OK,
''' double-clicking or pressing Enter in the grid copies the current row into the public fields and
''' closes with OK, while Escape and a sent email close with Abort.
''' </summary>
Public Class frmPickerContact
    Inherits System.Windows.Forms.Form

    Public ds_ListeContact As StorageArea.dsContact1      'DataSet des contacts
    Public _Id_Societe As Integer = -1                  'identifiant de la société
    Public _Id_Groupe As Integer = -1                   'identifiant du groupement rattaché à la société
    Public _Contexte_Email As Boolean = False               'True si la demande du picker est faite après click sur 'Email' (Envoi windmail1)
    ''' <summary>
    ''' Serves as both input and output: before Formulaire_Configurer it names the contact to
    ''' preselect, and Formulaire_Configurer then resets it to -1, so after the dialog only
    ''' btn_OK_Click can have set it.
    ''' </summary>
    Public _Id_Choisi As Integer = -1
    Public _Lib_Choisi As String = ""
    Public _Id_Etablis As Integer = -1
    Public _Lib_Societe As String = ""
    Public _Lib_Etablis As String = ""
    'on définit une vue pour les contacts
    Private dv_ListeContact As DataView

    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Image n shows rank n, because column 0 uses the row's rang value directly as the image
    ''' index.
    ''' </summary>
    Private ima_Rang As New ImageList
    ''' <summary>
    ''' Keeps the search state that InitSearchRank sets up and that CalcSearchRank later reads, so
    ''' each filter pass calls them in that order.
    ''' </summary>
    Private _oSoundex As CalreVo.Kernel.claSoundex
    Private _ToolTip As New System.Windows.Forms.ToolTip

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Formulaire_Initialiser()

    End Sub

    Private Sub Formulaire_Initialiser()

        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        _oSoundex = New CalreVo.Kernel.claSoundex()

        Formulaire_Localiser()
        Formulaire_Charger_Images()

    End Sub

    ''' <summary>
    ''' Must run after the public fields are set, because the grid layout and the filter both read
    ''' them. The filter clears the selection and selects row 0, so the preselection runs after it
    ''' to take priority.
    ''' </summary>
    Public Sub Formulaire_Configurer()

        ' When a company is given, the search panel is hidden, leaving the list filtered only by
        ' that company, the group and the cancelled flag.
        If _Id_Societe > 0 Then
            pan_Recherche.Visible = False
        Else
            pan_Recherche.Visible = True
        End If

        Contact_InitGrille()
        Contact_ChargerListe()
        Contact_FiltrerListe()
        Contact_SelectLigneActuelle()

        ' Clearing the output after preselection means a caller that gets Abort sees -1 and an
        ' empty name.
        _Id_Choisi = -1
        _Lib_Choisi = ""

    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0088", "Recherche d'un contact")
        txt_Rechercher.LabelText = g_Local.GetText("_#0086", "Rechercher")
        btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")
        btn_Email.Text = g_Local.GetText("_#1374", "Envoyer un email")
    End Sub

    ''' <summary>
    ''' The images are added in rank order, so rec00sur08 gets index 0 and rec08sur08 gets index 8;
    ''' this gives nine indices, 0 to 8.
    ''' </summary>
    Private Sub Formulaire_Charger_Images()

        'initialisation de la liste des images
        Dim rm As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)
        With ima_Rang
            .ImageSize = New Size(42, 16)
            With .Images
                .Clear()
                .Add(rm.GetObject("rec00sur08"))
                .Add(rm.GetObject("rec01sur08"))
                .Add(rm.GetObject("rec02sur08"))
                .Add(rm.GetObject("rec03sur08"))
                .Add(rm.GetObject("rec04sur08"))
                .Add(rm.GetObject("rec05sur08"))
                .Add(rm.GetObject("rec06sur08"))
                .Add(rm.GetObject("rec07sur08"))
                .Add(rm.GetObject("rec08sur08"))
            End With
        End With
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it, and Abort leaves the output fields as
    ''' Formulaire_Configurer reset them.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If

    End Sub

    ''' <summary>
    ''' Builds a read-only style for the crmd_contact table. The rank column starts at width 0 and
    ''' is shown only by a ranked search. Column 2 shows the company when no company is fixed and
    ''' the title otherwise. Column 3 is visible only in the email context, which takes the form
    ''' from 400 to 580 pixels wide.
    ''' </summary>
    Private Sub Contact_InitGrille()

        Dim tsContact As New DataGridTableStyle
        Dim cols(3) As CalreVo.Controls.VSDataGridTextBoxColumn
        With gri_ListeContact
            Dim i As Integer
            For i = 0 To 3
                cols(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
                ' Every column raises CellFormat into one handler, which sets row colours and, for
                ' column 0, the rank image.
                AddHandler cols(i).CellFormat, AddressOf Contact_FormatterCellules
            Next i

            .CaptionText = ""
            .TableStyles.Add(tsContact)
        End With

        With tsContact
            .GridColumnStyles.AddRange(cols)
            .GridLineColor = Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With cols(0)
            .HeaderText = g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            .ReadOnly = True
            .Width = 0
            .ImageList = ima_Rang
        End With

        With cols(1)
            .HeaderText = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .ReadOnly = True
            .Width = 180
        End With

        With cols(2)
            If _Id_Societe <= 0 Then
                .HeaderText = g_Local.GetText("_#0026", "Société")
                .MappingName = "lib_societe"
                .ReadOnly = True
                .Width = 180
                Me.Width = 400
            Else
                .HeaderText = g_Local.GetText("_#0028", "Titre")
                .MappingName = "lib_titre"
                .ReadOnly = True
                .Width = 180
                Me.Width = 400
            End If
        End With

        With cols(3)
            .HeaderText = g_Local.GetText("_#1375", "Email")
            .MappingName = "email_pro"
            .ReadOnly = True
            If _Contexte_Email Then
                .Width = 180
                Me.Width += .Width
            Else
                .Width = 0
            End If
        End With

    End Sub

    Private Sub Contact_ChargerListe()

        ' A fresh view over the caller's table, so filtering and sorting never reorder the table
        ' itself; the grid and btn_OK_Click both index rows through this view.
        dv_ListeContact = New DataView
        dv_ListeContact.Table = ds_ListeContact.crmd_contact
        gri_ListeContact.DataSource = dv_ListeContact
        gri_ListeContact.DataMember = ""

    End Sub

    ''' <summary>
    ''' Works only when a company is fixed and an id was given. Find searches on the view's sort
    ''' key, which Contact_FiltrerListe sets to nom_prenom_contact in the unranked case. If two
    ''' contacts share a name, Find returns one of them.
    ''' </summary>
    Private Sub Contact_SelectLigneActuelle()
        If _Id_Choisi > -1 And _Id_Societe > 0 Then
            Dim r As StorageArea.dsContact1.crmd_contactRow
            Dim ind As Integer
            r = ds_ListeContact.crmd_contact.FindByid_contact(_Id_Choisi)
            If r IsNot Nothing Then
                ind = dv_ListeContact.Find(r.nom_prenom_contact)
                If ind > -1 Then gri_ListeContact.Select(ind)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid takes a current row only once its handle exists, so the preselected row, selected
    ''' last, becomes the current one, which OK reads, when the form loads.
    ''' </summary>
    Private Sub frmPickerContact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ind As Integer = gri_ListeContact.GetSelection_LastRowIndex
        If ind > -1 Then gri_ListeContact.CurrentRowIndex = ind
    End Sub

    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        gri_ListeContact.SetRowBrushes(e)
        If e.Column = 0 Then
            ' The rank stored in the row picks the image, so for example rang 5 draws rec05sur08.
            e.ImageIndex = CType(gri_ListeContact.Item(e.Row, 0), Integer)
        End If
    End Sub

    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.DoubleClick
        btn_OK_Click(sender, New System.EventArgs)
    End Sub

    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.LeftClick
        ' DBNull cells leave the previous tooltip in place; any other clicked cell's text becomes
        ' the grid's tooltip.
        If Not IsDBNull(gri_ListeContact.Item(e.Row, e.Column)) Then
            Me._ToolTip.SetToolTip(Me.gri_ListeContact, CStr(gri_ListeContact.Item(e.Row, e.Column)))
        End If
    End Sub

    Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeContact.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_OK_Click(sender, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the row filter from the search text, the company, the group and the cancelled flag.
    ''' It then either ranks and sorts the visible rows or sorts them by name only, and finally
    ''' selects the first row.
    ''' </summary>
    Private Sub Contact_FiltrerListe()

        Dim filtre As String = ""
        Dim conserver_TypeSearch As Boolean = False

        gri_ListeContact.UnSelectAllRows()

        'on calcul le type de filtrage BeginWith ou Soundex (ou autre)
        conserver_TypeSearch = _oSoundex.InitSearchRank(txt_Rechercher.BoxText)

        Dim contact As StorageArea.dsContact1.crmd_contactRow

        ' Name-start matching uses Ref_Exactly, while the spelling and soundex references are
        ' matched anywhere inside the soundex column.
        CalreVo.Kernel.SqlTools.addLikeStartFilter(filtre, _oSoundex.Ref_Exactly, "nom_prenom_contact")
        'Patch Spelling par soundex
        CalreVo.Kernel.SqlTools.addLikeMidFilter(filtre, _oSoundex.Ref_Spelling, "soundex")
        CalreVo.Kernel.SqlTools.addLikeMidFilter(filtre, _oSoundex.Ref_Soundex, "soundex")

        If _Id_Societe > 0 Then
            ' Each restriction is followed by an id_contact = 0 term, so that contact can also
            ' pass this part of the filter.
            CalreVo.Kernel.SqlTools.addAnd(filtre, " id_societe = " & _Id_Societe.ToString)
            CalreVo.Kernel.SqlTools.addOr(filtre, " id_contact = 0")
        End If

        If _Id_Groupe > 0 Then
            CalreVo.Kernel.SqlTools.addAnd(filtre, " id_groupe = " & _Id_Groupe.ToString)
            CalreVo.Kernel.SqlTools.addOr(filtre, " id_contact = 0")
        End If

        ' Cancelled contacts are excluded in every case.
        CalreVo.Kernel.SqlTools.addAnd(filtre, "annule = 0")

        Try
            dv_ListeContact.Table.CaseSensitive = False
            ' An invalid filter expression throws here; the view then falls back to no filter,
            ' showing every row, cancelled ones included.
            dv_ListeContact.RowFilter = filtre
        Catch
            dv_ListeContact.RowFilter = ""
            MsgBox("Erreur interne !")
        End Try

        If conserver_TypeSearch = True Then

            'On est en recherche sur la colonne 'Nom, prénom' 

            gri_ListeContact.TableStyles(0).GridColumnStyles().Item(0).Width = ima_Rang.ImageSize.Width

            'on calcul le nouveau rang par rapport à la colonne sur laquelle on souhaite faire le filtrage 
            Dim rowView As DataRowView
            For Each rowView In dv_ListeContact
                contact = CType(rowView.Row, StorageArea.dsContact1.crmd_contactRow)
                ' The rank is written into the table row itself, so it stays there until the next
                ' ranked search overwrites it.
                contact.rang = _oSoundex.CalcSearchRank(contact.nom_prenom_contact)
            Next

            ' The highest rank comes first, and rows with equal rank are ordered by name.
            dv_ListeContact.Sort = "rang DESC, nom_prenom_contact"
        Else
            gri_ListeContact.TableStyles(0).GridColumnStyles().Item(0).Width = 0

            dv_ListeContact.Sort = "nom_prenom_contact"
        End If

        ' The grid's first row is the best-ranked or first-named contact, and focusing btn_OK lets
        ' Enter confirm it.
        If dv_ListeContact.Count > 0 Then gri_ListeContact.Select(0)
        btn_OK.Select()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If gri_ListeContact.CurrentRowIndex = -1 Then Exit Sub
        Dim contact As StorageArea.dsContact1.crmd_contactRow
        ' The grid's row index maps to the same position in dv_ListeContact, because the grid is
        ' bound to that view and shows it in the same order.
        contact = CType(dv_ListeContact.Item(gri_ListeContact.CurrentRowIndex).Row, StorageArea.dsContact1.crmd_contactRow)
        _Id_Choisi = contact.id_contact
        _Lib_Choisi = contact.nom_prenom_contact
        ' The company and establishment are overwritten with the chosen contact's values, so the
        ' caller reads them from the row rather than from what it passed in.
        _Id_Societe = contact.id_societe
        _Lib_Societe = contact.lib_societe
        _Id_Etablis = contact.id_etablissement
        _Lib_Etablis = contact.lib_etablis
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Email_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Email.Click
        If gri_ListeContact.CurrentRowIndex = -1 Then Exit Sub

        Dim contact As StorageArea.dsContact1.crmd_contactRow

        contact = CType(dv_ListeContact.Item(gri_ListeContact.CurrentRowIndex).Row, StorageArea.dsContact1.crmd_contactRow)

        ' With an address, a new message is opened and the form closes with Abort, so no contact
        ' is reported as chosen. With an empty address, the form stays open after the warning.
        If contact.email_pro.Length > 0 Then
            CalreVo.Kernel.claMailService.Nouveau_Message(contact.email_pro)
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Else
            Dim boxtitle, boxmsg As String
            boxtitle = g_Local.GetText("_#1374", "Envoyer un email")
            boxmsg = g_Local.GetText("_#1376", "Email inexistant sur le contact")
            MsgBox(boxmsg, MsgBoxStyle.Critical, boxtitle)
        End If

    End Sub

    Private Sub btn_Rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.Click
        Contact_FiltrerListe()
    End Sub

    Private Sub btn_InitRechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.Click
        txt_Rechercher.BoxText = ""
        Contact_FiltrerListe()
    End Sub

    Private Sub btn_Rechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0410", "Lancer la recherche sur la colonne 'Nom, prénom'."))
    End Sub

    Private Sub txt_Rechercher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Rechercher.KeyPress
        ' ChrW(13) is the carriage return that Enter produces, so pressing Enter in the search box
        ' runs the filter.
        If e.KeyChar.Equals(Microsoft.VisualBasic.ChrW(13)) Then
            Contact_FiltrerListe()
        End If
    End Sub

    Private Sub btn_InitRechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0039", "Réinitialiser la recherche."))
    End Sub

End Class
