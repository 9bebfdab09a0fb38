Option Explicit On 

Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class frmConfiguration

    ''' <summary>
    ''' Set from the constructor and not read anywhere in this class.
    ''' </summary>
    Private _Demarrage_Application As Boolean = False
    ''' <summary>
    ''' Supplies every label, button caption and message on this form; each GetText call pairs a key
    ''' with the French text shown as its default.
    ''' </summary>
    Private _oLocal As New ClaLocalisation("calrevo.kernel")
    ''' <summary>
    ''' Shared with the child dialogs opened from here, so the flags they set on it (LicenceModifiee
    ''' in particular) tell this form whether to close or to reload its licence display.
    ''' </summary>
    Private _oLicenceManager As claLicenceManager
    Private _Texte_Application As String = ""
    Private _Texte_Serveur_repond_pas As String
    Private _Texte_TEST_OK As String
    ''' <summary>
    ''' Set only by the Escape key so that FormClosing skips saving the server settings; every other
    ''' way of closing saves them.
    ''' </summary>
    Private _btn_Escape_Clic As Boolean = False
    ''' <summary>
    ''' Baseline server name and port from the last successful connection test, or from the values
    ''' loaded in Formulaire_Configurer. While client mode is selected, the Close button stays
    ''' disabled whenever the text boxes differ from these values.
    ''' </summary>
    Private _Test_NomServeur As String
    Private _Test_NumPortServeur As String

    Public Sub New(ByRef p_LicenceManager As claLicenceManager, _
    ByVal p_Demarrage_Application As Boolean, _
    ByVal p_Texte_Application As String)
        ' The designer controls must exist before the licence manager fields and the flags below
        ' are touched.
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me._oLicenceManager = p_LicenceManager
        Me._Demarrage_Application = p_Demarrage_Application

        'Permet de gérer pendant l'exécution de cette fenetre
        'si la licence ou la description a été modifiée
        _oLicenceManager.LicenceModifiee = False
        ' Resetting both flags here means that any True seen later was set during this window,
        ' either by a child dialog or by Formulaire_Maj_Fichier_Licences.
        _oLicenceManager.DescriptionModifiee = False

        Me._Texte_Application = p_Texte_Application

    End Sub

    ''' <summary>
    ''' Load only sets the captions; the control values come from Formulaire_Configurer.
    ''' </summary>
    Private Sub frmApropos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Formulaire_Localiser()
    End Sub

    Private Sub frmConfiguration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without writing the licence file, unlike the Close button or the window's
        ' close box.
        If e.KeyCode = Keys.Escape Then
            Me._btn_Escape_Clic = True
            Me.Close()

        End If
    End Sub

    Private Sub frmConfiguration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any non-Escape close goes through Formulaire_Maj_Fichier_Licences, which writes the file
        ' only if the mode, server name or port actually changed.
        If Not Me._btn_Escape_Clic Then
            Me.Formulaire_Maj_Fichier_Licences()
        End If
    End Sub

#Region " Méthodes de chargement des données "

    Private Sub Formulaire_Localiser()

        '---------------------------------------------------
        'Localisation du formulaire
        '---------------------------------------------------

        Me.Text = Me._oLocal.GetText("_#0142", "Configuration du Poste")
        Me.lbl_CP.Text = Me._oLocal.GetText("_#0089", "Clé Poste") & " :"
        Me.rad_MonoPoste.Text = Me._oLocal.GetText("_#0145", "Clés d'Activation locales") & " :"
        Me.rad_Client.Text = Me._oLocal.GetText("_#0147", "Se connecter au Serveur de Licences") & " :"
        Me.lbl_NomServeur.Text = Me._oLocal.GetText("_#0179", "Identification Serveur") & " :"
        Me.lbl_Num_Port_Serveur.Text = Me._oLocal.GetText("_#0181", "Numéro de port Serveur") & " :"
        Me.lbl_Message.Text = Me._oLocal.GetText("_#0196", "Statut de la licence") & " :"
        Me.lbl_Lib_Description.Text = Me._oLocal.GetText("_#0091", "Description") & " :"
        Me.lbl_Lib_Statut.Text = Me._oLocal.GetText("_#0197", "Statut") & " :"
        Me.btn_CleActivation.Text = Me._oLocal.GetText("_#0198", "Nouvelle licence") & "..."
        Me.btn_Licence.Text = Me._oLocal.GetText("_#0199", "Détail licence") & "..."
        Me.Btn_test_conn.Text = Me._oLocal.GetText("_#0200", "Tester la connexion")
        Me.btn_Imprimer_CP.Text = Me._oLocal.GetText("_#0126", "Imprimer") & "..."
        Me.btn_Fermer.Text = Me._oLocal.GetText("_#0005", "Fermer")

        ' Kept in fields because Client_Test_Connexion reuses them on every test.
        Me._Texte_Serveur_repond_pas = Me._oLocal.GetText("_#0076", "Le serveur ne répond pas, veuillez paramétrer un autre serveur.")
        Me._Texte_TEST_OK = Me._oLocal.GetText("_#0077", "Connexion réussie...")

    End Sub

    ''' <summary>
    ''' Fills every data-driven control from the licence manager. Nothing in this class calls it, so
    ''' the controls and the connection-test baseline are only populated once it has run.
    ''' </summary>
    Public Sub Formulaire_Configurer()

        Dim oBase As New ClaRegistryBase

        If Not Me._oLicenceManager.Icon Is Nothing Then
            Me.Icon = Me._oLicenceManager.Icon
        End If

        Me.CP_Charger()

        ' Without any licence parts, or when this workstation is the server, the mode choice is
        ' meaningless, so both radios are cleared and disabled and every licence field is blanked.
        If Me._oLicenceManager.LIC_NbParties = 0 OrElse _
        Me._oLicenceManager.VLS_Serveur Then
            Me.rad_Client.Enabled = False
            Me.rad_MonoPoste.Enabled = False
            Me.rad_Client.Checked = False
            Me.rad_MonoPoste.Checked = False
            Me.lbl_Description.Text = ""
            Me.lbl_Statut.Text = ""
            Me.lvw_Licences.Visible = False
            Me.btn_Licence.Visible = False
            Me.txt_Ident_Serveur.Text = ""
            Me.txt_Num_Port_Serveur.Text = ""
            Me.chk_num_port_Serveur.Checked = False
            ' The displayed code drops the first two characters, so an error code such as "XX42"
            ' is shown as "[42]" before the invalid-key message.
            If Not Me._oLicenceManager.ClePoste.Code_Erreur = "" Then
                Me.lbl_Retour.Text = "[" & Me._oLicenceManager.ClePoste.Code_Erreur.Substring(2) & "] " & _
                Me._oLocal.GetText("_#0201", "Clé Poste non valide.")
            Else
                Me.lbl_Retour.Text = ""
            End If
        Else
            ' With CRCE environments, licences are shown as a list with one row per licence;
            ' without them, only the active licence appears in the single group box.
            If Me._oLicenceManager.LIC_AvecCRCE Then
                Me.Licence_Charger_Liste()
            Else
                Me.Licence_Charger_Unique()
            End If
            Me.rad_Client.Enabled = True
            Me.rad_MonoPoste.Enabled = True
            Me.rad_Client.Checked = Me._oLicenceManager.VLS_Client
            Me.rad_MonoPoste.Checked = Not Me._oLicenceManager.VLS_Client
            Me.txt_Ident_Serveur.Text = Me._oLicenceManager.VLS_NomServeur
            Me.txt_Num_Port_Serveur.Text = Me._oLicenceManager.VLS_NumPortServeur
            ' The custom-port box starts ticked only when the stored port differs from the
            ' default, so a non-default port stays editable once Formulaire_Agencer runs.
            Me.chk_num_port_Serveur.Checked = Me.txt_Num_Port_Serveur.Text <> Me._oLicenceManager.Num_Port_Defaut
            Me.btn_CleActivation.Enabled = True
            Me.lbl_Retour.Text = ""
            If Me._oLicenceManager.LIC_AvecCRCE Then
                Me.lbl_Retour.Text &= Me._oLocal.GetText("_#0110", "Environnement %1", Me._oLicenceManager.LIC_CRCE) & "; "
            End If
            Me.lbl_Retour.Text &= Me._oLicenceManager.Texte_Statut & vbCrLf & Me._oLicenceManager.Message_Erreur

        End If

        Me.lbl_App.Text = Me._Texte_Application

        ' Loaded values count as already tested, so Close stays enabled until the user edits the
        ' server name or port.
        Me._Test_NomServeur = Me.txt_Ident_Serveur.Text
        Me._Test_NumPortServeur = Me.txt_Num_Port_Serveur.Text

        ' Must run after the radios and check box are set, because it reads their state to enable
        ' the group boxes.
        Me.Formulaire_Agencer()

        Me.btn_Licence.Enabled = oBase.CanWrite()

    End Sub

    ''' <summary>
    ''' Enables or disables controls from the current radio and check box state. It is rerun after
    ''' every mode or port-box change and after the key is recalculated, so it must stay free of
    ''' side effects beyond layout and the default-port reset below.
    ''' </summary>
    Private Sub Formulaire_Agencer()

        If Me._oLicenceManager.LIC_NbParties = 0 OrElse _
            Me._oLicenceManager.VLS_Serveur Then
            Me.grp_MonoPoste.Visible = True
            Me.grp_MonoPoste.Enabled = False
            Me.lvw_Licences.Enabled = False
            Me.grp_Client.Enabled = False
            Me.btn_CleActivation.Enabled = False
            ' In this branch the port box is only greyed; its Enabled state is left as it was.
            Me.txt_Num_Port_Serveur.BackColor = SystemColors.ActiveBorder
        Else
            If Me.rad_Client.Checked Then
                Me.grp_Client.Enabled = True
                Me.grp_MonoPoste.Enabled = False
                Me.lvw_Licences.Enabled = False
                Me.btn_CleActivation.Enabled = False
            Else
                Me.grp_Client.Enabled = False
                Me.grp_MonoPoste.Enabled = True
                Me.lvw_Licences.Enabled = True
                Me.btn_CleActivation.Enabled = True
            End If
            If Me.chk_num_port_Serveur.CheckState = CheckState.Unchecked Then
                Me.txt_Num_Port_Serveur.Enabled = False
                Me.txt_Num_Port_Serveur.BackColor = SystemColors.ActiveBorder
                ' Unticking the box discards any typed port and restores the default, which is
                ' then what Formulaire_Maj_Fichier_Licences compares and saves.
                Me.txt_Num_Port_Serveur.Text = Me._oLicenceManager.Num_Port_Defaut
            Else
                Me.txt_Num_Port_Serveur.Enabled = True
                Me.txt_Num_Port_Serveur.BackColor = Color.White
                Me.txt_Num_Port_Serveur.Focus()
            End If
        End If

        Me.btn_RemplacerCP.Visible = Not Me._oLicenceManager.ClePoste.Valide

    End Sub

    ''' <summary>
    ''' Blocks Close in client mode until the current server name and port match the last tested
    ''' pair. For example, if port 5000 tested fine and the user types 5001, Close is disabled until
    ''' a new test succeeds; switching to local mode always re-enables it.
    ''' </summary>
    Private Sub Formulaire_Agencer_Test_Connexion()

        If Me.rad_Client.Checked Then
            If Me._Test_NomServeur <> Me.txt_Ident_Serveur.Text _
             OrElse Me._Test_NumPortServeur <> Me.txt_Num_Port_Serveur.Text Then
                Me.btn_Fermer.Enabled = False
            Else
                Me.btn_Fermer.Enabled = True
            End If
        Else
            Me.btn_Fermer.Enabled = True
        End If

    End Sub

    Private Sub CP_Charger()

        Dim cp() As String = Me._oLicenceManager.ClePoste.CP.Split("-"c)
        ' Only a key with exactly five dash-separated groups is shown, for example
        ' "AAAA-BBBB-CCCC-DDDD-EEEE" fills lbl_cp0 to lbl_cp4. An empty key splits into one
        ' element (UBound 0), so all five labels are blanked.
        If UBound(cp) = 4 Then
            Me.lbl_cp0.Text = cp(0)
            Me.lbl_cp1.Text = cp(1)
            Me.lbl_cp2.Text = cp(2)
            Me.lbl_cp3.Text = cp(3)
            Me.lbl_cp4.Text = cp(4)
        Else
            Me.lbl_cp0.Text = ""
            Me.lbl_cp1.Text = ""
            Me.lbl_cp2.Text = ""
            Me.lbl_cp3.Text = ""
            Me.lbl_cp4.Text = ""
        End If

    End Sub

    Private Sub Licence_Charger_Unique()

        Me.grp_MonoPoste.Visible = True
        Me.lvw_Licences.Visible = False

        ' With no active licence there is nothing to detail, so the detail button is hidden as
        ' well.
        If Me._oLicenceManager.LicenceActive Is Nothing Then
            Me.lbl_Description.Text = ""
            Me.lbl_Statut.Text = ""
            Me.btn_Licence.Visible = False
        Else

            Me.lbl_Description.Text = Me._oLicenceManager.LicenceActive.Description
            Me.lbl_Statut.Text = Me._oLicenceManager.LicenceActive.Texte_Statut
            Me.btn_Licence.Visible = True
        End If

    End Sub

    Private Sub Licence_Charger_Liste()

        Dim oLicenceRow As dsLicences.lic_licenceRow
        Dim oListViewItem As ListViewItem
        Dim sngTextes As String = ""
        ' Rows are gathered in a SortedList keyed on Cle_Licence so the list view shows them in
        ' key order. A key appearing twice would make SortedList.Add throw.
        Dim oListViewItems As New SortedList(Of String, ListViewItem)

        Me.grp_MonoPoste.Visible = False
        Me.lvw_Licences.Visible = True
        Me.lvw_Licences.Items.Clear()
        Me.lvw_Licences.Columns.Clear()
        Me.lvw_Licences.Columns.Add(Me._oLocal.GetText("_#0202", "Env"), 35)
        Me.lvw_Licences.Columns.Add(Me._oLocal.GetText("_#0091", "Description"), 245)
        Me.lvw_Licences.Columns.Add(Me._oLocal.GetText("_#0203", "Validité"), 190)

        'Pour toutes les demandes on affiche le statut dans la ligne du tableau
        For Each oLicenceRow In Me._oLicenceManager.dsLicences.lic_licence.Rows
            oListViewItem = New ListViewItem(oLicenceRow.CRCE)
            oListViewItem.SubItems.Add(oLicenceRow.Description)
            oListViewItem.SubItems.Add(oLicenceRow.Texte_Statut)
            ' The key stored in Tag is what the double-click handler uses to look the licence up
            ' in DicLicences.
            oListViewItem.Tag = oLicenceRow.Cle_Licence
            oListViewItems.Add(oLicenceRow.Cle_Licence, oListViewItem)

        Next

        ' Sorting is turned off so the list view keeps the SortedList order instead of re-sorting
        ' on the first column.
        Me.lvw_Licences.Sorting = SortOrder.None

        For Each oListViewItem In oListViewItems.Values
            Me.lvw_Licences.Items.Add(oListViewItem)
        Next

    End Sub

    Private Sub Formulaire_Ouvrir_Fenetre_Licence(ByVal p_oLicence As ClaLicence)

        ' The child form receives the same licence manager, and its LicenceModifiee flag is
        ' checked right after the dialog returns.
        Dim frmDetailLicence As New frmLicence(Me._oLicenceManager, p_oLicence, Me._Texte_Application, True)
        Dim dlgResultat As DialogResult
        dlgResultat = frmDetailLicence.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmDetailLicence.Dispose()
        If Me._oLicenceManager.LicenceModifiee Then
            'Lorsqu'une licence est saisie on referme ce formulaire, la liste des licences n'est plus correcte
            Me.Close()
        Else
            ' When no licence changed, the display is refreshed anyway, since the dialog may have
            ' changed a description or status.
            If Me._oLicenceManager.LIC_AvecCRCE Then
                Me.Licence_Charger_Liste()
            Else
                Me.Licence_Charger_Unique()
            End If
        End If

    End Sub

    Private Sub Formulaire_Creer_CA()

        ' Follows the same sequence this form expects of its own callers: construct,
        ' Formulaire_Configurer, ShowDialog, then Dispose.
        Dim frmClePoste As New frmCleActivation(Me._oLicenceManager, Nothing, Nothing, Me._Texte_Application, False)
        frmClePoste.Formulaire_Configurer()
        frmClePoste.ShowDialog()
        frmClePoste.Dispose()
        If Me._oLicenceManager.LicenceModifiee Then
            'Lorsqu'une licence est saisie on referme ce formulaire, la liste des licences n'est plus correcte
            Me.Close()
        Else
            If Me._oLicenceManager.LIC_AvecCRCE Then
                Me.Licence_Charger_Liste()
            Else
                Me.Licence_Charger_Unique()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A write happens on a mode switch in either direction, or in client mode when the server name
    ''' or port differs from the stored value. For example, with VLS_Client True, rad_Client checked
    ''' and the port changed from 5000 to 5001, the third branch sets the flag; in local mode an
    ''' edited server name alone triggers no write.
    ''' </summary>
    Private Sub Formulaire_Maj_Fichier_Licences()

        Dim bolEcrire_Fichier As Boolean = False
        Dim sngNomServeur As String = ""
        Dim sngNumPortServeur As String = ""

        If Me.rad_Client.Checked AndAlso Not Me._oLicenceManager.VLS_Client Then
            bolEcrire_Fichier = True
        ElseIf Me.rad_MonoPoste.Checked AndAlso Me._oLicenceManager.VLS_Client Then
            bolEcrire_Fichier = True
        ElseIf Me.rad_Client.Checked Then
            If Me.txt_Ident_Serveur.Text <> Me._oLicenceManager.VLS_NomServeur Then
                bolEcrire_Fichier = True
            ElseIf Me.txt_Num_Port_Serveur.Text <> Me._oLicenceManager.VLS_NumPortServeur Then
                bolEcrire_Fichier = True
            End If
        End If

        If bolEcrire_Fichier Then
            ' All three values are copied together, so a mode switch also saves whatever the
            ' server text boxes currently hold.
            Me._oLicenceManager.VLS_Client = Me.rad_Client.Checked
            Me._oLicenceManager.VLS_NomServeur = Me.txt_Ident_Serveur.Text
            Me._oLicenceManager.VLS_NumPortServeur = Me.txt_Num_Port_Serveur.Text
            'On met cette variable a true, car le fichier de licence a été modifié
            'on ne va utiliser cette variable pour la fermeture du formulaire
            'pour forcer le lancement de l'application a fermer ...
            Me._oLicenceManager.LicenceModifiee = True
            Me._oLicenceManager.Ecrire_Fichier_Licence()
        End If

    End Sub

#End Region

    Private Sub Client_Test_Connexion()

        Dim oClientVLS As claClientVLS

        ' Checking for empty text first keeps CInt from being given an empty string below.
        If String.IsNullOrEmpty(Me.txt_Ident_Serveur.Text) OrElse _
        String.IsNullOrEmpty(Me.txt_Num_Port_Serveur.Text) Then
            Me.lbl_Retour.Text = Me._oLocal.GetText("_#0068", "Vous devez saisir un identifiant de Serveur et un numéro de port avant de pouvoir tester la connexion et valider votre licence.")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Btn_test_conn.Enabled = False
        ' Tester_Connexion is the only method used on this client object.
        oClientVLS = New claClientVLS(Me._oLocal, 0, 0, "0000")
        ' Tester_Connexion receives the typed values, not the saved ones, so the user can try a
        ' server before it is written to the licence file.
        If Not oClientVLS.Tester_Connexion(Me.txt_Ident_Serveur.Text, CInt(Me.txt_Num_Port_Serveur.Text)) Then
            Me.lbl_Retour.Text = Me._Texte_Serveur_repond_pas
        Else
            Me.lbl_Retour.Text = Me._Texte_TEST_OK
            Me.btn_Fermer.Enabled = True
            ' A successful test moves the baseline to the tested pair, so
            ' Formulaire_Agencer_Test_Connexion keeps Close enabled for these values.
            Me._Test_NomServeur = Me.txt_Ident_Serveur.Text
            Me._Test_NumPortServeur = Me.txt_Num_Port_Serveur.Text
        End If
        ' The cursor and the button are restored on both outcomes.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Btn_test_conn.Enabled = True

    End Sub

    Private Sub lvw_Licences_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_Licences.DoubleClick

        Dim sngcle As String
        ' With nothing selected, or a Tag no longer present in DicLicences, the double-click does
        ' nothing.
        If Me.lvw_Licences.SelectedItems.Count > 0 Then
            sngcle = CStr(Me.lvw_Licences.SelectedItems(0).Tag)
            If Me._oLicenceManager.DicLicences.ContainsKey(sngcle) Then
                Me.Formulaire_Ouvrir_Fenetre_Licence(Me._oLicenceManager.DicLicences.Item(sngcle))
            End If
        End If

    End Sub

    Private Sub lvw_Licences_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvw_Licences.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the double-click path, so both open the same detail dialog.
            lvw_Licences_DoubleClick(sender, e)
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim sngTexte1 As String
        Dim oListViewItem As ListViewItem
        Dim intx As Integer
        Dim i As Integer

        ' The whole page is built as one string and drawn in a single DrawString call, so it is
        ' printed as one page.
        sngTexte1 = Me._oLocal.GetText("_#0006", "EDITEUR EXEMPLE  -  CLE POSTE  -  Le %1", Today.ToShortDateString & vbCrLf & vbCrLf) & _
        Me._oLocal.GetText("_#0007", "Numéro de FAX      : 01 23 45 67 89") & vbCrLf & vbCrLf & _
        Me._oLocal.GetText("_#0008", "Nom utilisateur Poste : %1", Environment.UserName) & vbCrLf & _
        Me._oLocal.GetText("_#0009", "Application    : %1", Me._oLicenceManager.Nom_Produit) & " " & _
        Me._oLicenceManager.Nom_Version & vbCrLf & vbCrLf & _
        Me._oLocal.GetText("_#0237", "Licence               : %1", Me._oLicenceManager.Texte_Statut) & vbCrLf & _
        Me._oLocal.GetText("_#0011", "Statut         : %1", Me._oLicenceManager.Message_Erreur) & vbCrLf & vbCrLf

        ' Client mode prints the server settings from the licence manager; local mode prints the
        ' rows currently in the list view instead.
        If Me._oLicenceManager.VLS_Client Then
            sngTexte1 &= Me._oLocal.GetText("_#0204", "Serveur Licences      : %1", Me._oLicenceManager.VLS_NomServeur) & vbCrLf & _
            Me._oLocal.GetText("_#0205", "Numéro de port        : %1", Me._oLicenceManager.VLS_NumPortServeur) & vbCrLf
        Else
            sngTexte1 &= Me._oLocal.GetText("_#0010", "Clés d'Activation     :") & vbCrLf

            'Détail des lignes de licences
            For Each oListViewItem In Me.lvw_Licences.Items
                sngTexte1 = sngTexte1 & oListViewItem.Text & "     "
                If oListViewItem.SubItems.Count > 0 Then
                    ' Starts at sub-item 1 because sub-item 0 repeats the item's own Text, which
                    ' was already appended above.
                    For intx = 1 To oListViewItem.SubItems.Count - 1
                        sngTexte1 &= oListViewItem.SubItems(intx).Text & " "
                    Next
                End If
                sngTexte1 &= vbCrLf
            Next
        End If

        sngTexte1 = sngTexte1 & vbCrLf & vbCrLf & Me._oLocal.GetText("_#0013", "CLE POSTE             : %1", Me._oLicenceManager.ClePoste.CP) & vbCrLf

        ' Drawn in bold at 9 points, in the same font family as the key labels, from a 50-unit
        ' margin.
        e.Graphics.DrawString(sngTexte1, New Font(Me.lbl_cp0.Font.Name, 9, FontStyle.Bold), Brushes.Black, 50.0F, 50.0F)

    End Sub

    Private Sub btn_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click

        'Fermer ce formulaire
        Me.Close()

    End Sub

    Private Sub btn_Licence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Licence.Click

        Me.Formulaire_Ouvrir_Fenetre_Licence(Me._oLicenceManager.LicenceActive)

    End Sub

    Private Sub btn_CleActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CleActivation.Click
        Me.Formulaire_Creer_CA()
    End Sub

    Private Sub btn_CopierCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CopierCP.Click

        Clipboard.SetDataObject(Me._oLicenceManager.ClePoste.CP)

    End Sub

    Private Sub btn_RemplacerCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemplacerCP.Click

        Dim sngMessage As String
        Dim strTitre As String

        strTitre = Me._oLocal.GetText("_#0206", "Recalcul de la Clé Poste")

        sngMessage = Me._oLocal.GetText("_#0207", "AVERTISSEMENT") & ":" & vbCrLf & vbCrLf & _
        Me._oLocal.GetText("_#0208", "Toutes les clés d'activation que vous avez déjà reçues seront définitivement inutilisables.") & vbCrLf & vbCrLf & _
        Me._oLocal.GetText("_#0209", "Confirmez-vous le recalcul de la Clé Poste ?")
        ' On a No answer, nothing is changed.
        If MsgBox(sngMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, strTitre) = MsgBoxResult.Yes Then
            Me._oLicenceManager.ClePoste.Recalculer_CP()
            ' After recalculating, the key labels are reloaded and the layout rerun, and
            ' Formulaire_Agencer hides the replace button once ClePoste reports a valid key.
            Me.CP_Charger()
            Me.lbl_Retour.Text = ""
            Me.Formulaire_Agencer()
        End If

    End Sub

    Private Sub btn_Imprimer_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Imprimer_CP.Click

        ' The dialog is pointed at the document before being shown, so the printer chosen there
        ' applies to the Print call.
        Me.PrintDialog1.Document = Me.PrintDocument1
        If Me.PrintDialog1.ShowDialog() = DialogResult.OK Then
            Me.PrintDocument1.Print()
        End If

    End Sub

    Private Sub Btn_test_conn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_test_conn.Click

        Me.Client_Test_Connexion()

    End Sub

    ''' <summary>
    ''' Handles both radios, so one click runs it twice, once for the radio losing its check and
    ''' once for the radio gaining it; both calls recompute the same final layout.
    ''' </summary>
    Private Sub rad_Client_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_Client.CheckedChanged, rad_MonoPoste.CheckedChanged

        Me.Formulaire_Agencer()
        Me.Formulaire_Agencer_Test_Connexion()

    End Sub

    Private Sub chk_num_port_Serveur_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_num_port_Serveur.CheckStateChanged

        Me.Formulaire_Agencer()
        ' Formulaire_Agencer may have just reset the port to the default, so the port is validated
        ' again and the test button is re-enabled or disabled to match.
        Me.txt_num_port_serveur_Leave(Me, e)

    End Sub

    Private Sub txt_Ident_Serveur_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Ident_Serveur.Leave

        Me.Formulaire_Agencer_Test_Connexion()

    End Sub

    Private Sub txt_num_port_serveur_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Num_Port_Serveur.Leave

        ' Val reads leading digits only, so "8080" passes while "80abc" becomes 80 and "" becomes
        ' 0, and both of those are rejected. Only 1025 to 65535 inclusive is accepted.
        If Val(Me.txt_Num_Port_Serveur.Text) <= 65535 And Val(Me.txt_Num_Port_Serveur.Text) >= 1025 Then
            Me.lbl_Retour.Text = ""
            Me.Btn_test_conn.Enabled = True
            Me.Btn_test_conn.Focus()
        Else
            Me.lbl_Retour.Text = Me._oLocal.GetText("_#0063", "Vous devez saisir un numéro de port compris entre 1025 et 65535")
            Me.Btn_test_conn.Enabled = False
            Me.txt_Num_Port_Serveur.Focus()
        End If
        ' Runs after validation on both outcomes, so an edited but untested port also disables
        ' Close in client mode.
        Me.Formulaire_Agencer_Test_Connexion()

    End Sub

End Class
