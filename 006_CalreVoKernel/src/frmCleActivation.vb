''' <summary>
''' Dialog for entering, viewing, re-describing or deleting an activation key of one or two parts,
''' each typed as one single-character group plus nine four-character groups. After construction,
''' Formulaire_Configurer picks the mode: with an existing key it fills and locks the fields,
''' otherwise it opens empty fields for a new key. While typing, each box moves focus forward when
''' full, and filling or leaving the last box hands the concatenated text to the licence manager's
''' Declarer_CA, whose Valide flag unlocks part 2 or the save button. On save, a new key is added to
''' the manager only when both parts agree on LIC_IL, LIC_VL, LIC_CRCE and Temporaire, and the
''' licence file is then written; in edit mode only a changed description is written, and deletion
''' removes the parts from the licence after confirmation.
''' </summary>
Public Class frmCleActivation


    ''' <summary>
    ''' Source of the workstation key, icon, server flag, part count and key declaration; CA_Creer
    ''' adds keys to it, and both save paths have it write the licence file.
    ''' </summary>
    Private _oLicenceManager As ClaLicenceManagerRoot
    ''' <summary>
    ''' Licence holding an existing key; it supplies the part count when displaying, and
    ''' CA_Supprimer removes the parts from it.
    ''' </summary>
    Private _oLicence As ClaLicence
    Private _dsProduits As dsLicences
    ''' <summary>
    ''' Part 1 key: passed in for an existing key, then replaced by each Declarer_CA call while
    ''' typing or saving. Its being Nothing when Formulaire_Configurer runs is what selects creation
    ''' mode.
    ''' </summary>
    Private _oCA1 As ClaCleActivation
    ''' <summary>
    ''' Part 2 key; it is only assigned when the licence has two parts, so code reading it first
    ''' checks the part count or tests for Nothing.
    ''' </summary>
    Private _oCA2 As ClaCleActivation
    ''' <summary>
    ''' True when the form opened without a key. The last-box Leave handlers exit at once when it is
    ''' False, so typing never re-validates in edit mode, and btn_OK chooses between CA_Creer and
    ''' CA_Modifier from it.
    ''' </summary>
    Private _Mode_Creation As Boolean
    ''' <summary>
    ''' Only decides whether the delete button is enabled for an existing key.
    ''' </summary>
    Private _Mode_Modification As Boolean

    ''' <summary>
    ''' Set once the last box of the part has run its full validation. Until then the per-group
    ''' Leave handlers skip validation, so a half-typed key isn't reported as invalid on every tab.
    ''' </summary>
    Private _Premier_Controle_Effectue_1 As Boolean
    Private _Premier_Controle_Effectue_2 As Boolean
    ''' <summary>
    ''' Last concatenated text, without dashes, sent to Declarer_CA for the part. The per-group
    ''' Leave handlers compare against it so they re-declare only when the text really changed.
    ''' </summary>
    Private _CA1_Saisie As String = ""
    Private _CA2_Saisie As String = ""


    ''' <summary>
    ''' Localised text lookup: each GetText call passes an identifier, a default text and optional
    ''' values that replace %1.
    ''' </summary>
    Private _oLocal As ClaLocalisation = New ClaLocalisation("calrevo.kernel")
    Private _Texte_Version As String = ""


    ''' <summary>
    ''' Only stores the inputs and looks up part 2; fields and mode are set later by
    ''' Formulaire_Configurer. Part 2 is searched with the same Temporaire flag as part 1, so p_CA1
    ''' must not be Nothing when the licence has two parts.
    ''' </summary>
    Public Sub New(ByRef p_LicenceManager As ClaLicenceManagerRoot, _
                ByVal p_Licence As ClaLicence, ByVal p_CA1 As ClaCleActivation, _
                ByVal p_Texte_Version As String, ByVal p_Mode_Modification As Boolean)

        Me.InitializeComponent()

        '' construction formulaire
        _oLicenceManager = p_LicenceManager
        _oLicence = p_Licence
        _oCA1 = p_CA1

        If _oLicence IsNot Nothing AndAlso _oLicence.LIC_NbParties = 2 Then
            _oCA2 = _oLicence.Chercher_CA(2, _oCA1.Temporaire)
        End If

        _Texte_Version = p_Texte_Version

        _Mode_Modification = p_Mode_Modification


    End Sub


    ''' <summary>
    ''' Escape cancels the dialog, the same as btn_Fermer.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub


    ''' <summary>
    ''' Load only localises the static labels; the variable content comes from
    ''' Formulaire_Configurer.
    ''' </summary>
    Private Sub frmLicenceClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Formulaire_Localiser()
    End Sub

#Region " Formulaire "

    Private Sub Formulaire_Localiser()


        Me.lbl_CP.Text = _oLocal.GetText("_#0089", "Clé Poste") & " :"
        ' One text identifier serves both part labels, with 1 or 2 substituted for %1.
        Me.lbl_Partie_1.Text = _oLocal.GetText("_#0090", "Partie %1", 1) & " :"
        Me.lbl_Partie_2.Text = _oLocal.GetText("_#0090", "Partie %1", 2) & " :"
        Me.lbl_Desc.Text = _oLocal.GetText("_#0091", "Description") & " :"
        Me.lbl_Message.Text = _oLocal.GetText("_#0093", "Statut de la clé") & " :"
        Me.btn_Supprimer.Text = _oLocal.GetText("_#0094", "Supprimer")
        Me.btn_OK.Text = _oLocal.GetText("_#0107", "Enregistrer")
        Me.btn_Fermer.Text = _oLocal.GetText("_#0005", "Fermer")

    End Sub

    ''' <summary>
    ''' Nothing in this class calls it, and until it runs the mode flag, key fields and button
    ''' states keep their default values. It must run after construction, because it reads the _oCA1
    ''' and _oLicence values stored there.
    ''' </summary>
    Public Sub Formulaire_Configurer()

        If _oLicenceManager.Icon IsNot Nothing Then
            Me.Icon = _oLicenceManager.Icon
        End If

        ' Resetting both flags keeps the per-group Leave handlers idle until the last box of each
        ' part has been validated once.
        Me._Premier_Controle_Effectue_1 = False
        Me._Premier_Controle_Effectue_2 = False

        '' Libellé CA
        If _oLicenceManager.VLS_Serveur Then
            Me.lbl_CA.Text = _oLocal.GetText("_#0069", "Clé d'Activation d'une licence SERVEUR") & " :"

        Else
            Me.lbl_CA.Text = _oLocal.GetText("_#0070", "Clé d'Activation") & " :"

        End If

        Me.lbl_App.Text = _oLicenceManager.Texte_Application

        '' Contenu

        Me.txt_Desc.Text = ""
        Me.lbl_Retour.Text = ""

        Me.CP_Charger()

        ' Existing key: the fields are filled and locked, part 2 is shown only for a two-part
        ' licence, and saving only updates the description.
        If _oCA1 IsNot Nothing Then

            _Mode_Creation = False

            Me.Text = _oLocal.GetText("_#0070", "Clé d'Activation")
            Me.CA_Charger()
            Me.CA1_Activer(False)
            ' The first argument locks the part 2 boxes; the second shows them, with both part
            ' labels, only when the licence has two parts.
            Me.CA2_Activer(False, _oLicence.LIC_NbParties = 2)
            Me.btn_OK.Enabled = True
            Me.btn_Supprimer.Visible = True
            Me.btn_Supprimer.Enabled = _Mode_Modification
        Else

            ' New key: part 1 is editable, part 2 stays hidden and locked until part 1 validates
            ' on a two-part licence, and saving stays disabled until a Leave handler finds the key
            ' valid.
            _Mode_Creation = True

            Me.Text = _oLocal.GetText("_#0108", "Saisie d'une nouvelle Clé d'Activation")
            Me.CA1_Initialiser()
            Me.CA2_Initialiser()
            Me.CA1_Activer(True)
            Me.CA2_Activer(False, False)
            ' The default description holds today's date in the short date format of the current
            ' culture.
            Me.txt_Desc.Text = _oLocal.GetText("_#0109", "Licence enregistrée le %1", Today.ToShortDateString)
            Me.btn_OK.Enabled = False
            Me.btn_Supprimer.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the workstation key split on dashes across five labels. Any other group count, for
    ''' example a string without dashes that gives a single element, blanks all five.
    ''' </summary>
    Private Sub CP_Charger()

        Dim tab_CP_Composantes() As String

        tab_CP_Composantes = _oLicenceManager.ClePoste.CP.Split("-"c)
        If UBound(tab_CP_Composantes) = 4 Then
            Me.lbl_cp0.Text = tab_CP_Composantes(0)
            Me.lbl_cp1.Text = tab_CP_Composantes(1)
            Me.lbl_cp2.Text = tab_CP_Composantes(2)
            Me.lbl_cp3.Text = tab_CP_Composantes(3)
            Me.lbl_cp4.Text = tab_CP_Composantes(4)
        Else
            Me.lbl_cp0.Text = ""
            Me.lbl_cp1.Text = ""
            Me.lbl_cp2.Text = ""
            Me.lbl_cp3.Text = ""
            Me.lbl_cp4.Text = ""
        End If
    End Sub

    Private Sub CA1_Initialiser()

        Me.txt_ca1_L.Text = ""
        Me.txt_ca1_0.Text = ""
        Me.txt_ca1_1.Text = ""
        Me.txt_ca1_2.Text = ""
        Me.txt_ca1_3.Text = ""
        Me.txt_ca1_4.Text = ""
        Me.txt_ca1_5.Text = ""
        Me.txt_ca1_6.Text = ""
        Me.txt_ca1_7.Text = ""
        Me.txt_ca1_8.Text = ""

    End Sub

    Private Sub CA2_Initialiser()

        Me.txt_ca2_L.Text = ""
        Me.txt_ca2_0.Text = ""
        Me.txt_ca2_1.Text = ""
        Me.txt_ca2_2.Text = ""
        Me.txt_ca2_3.Text = ""
        Me.txt_ca2_4.Text = ""
        Me.txt_ca2_5.Text = ""
        Me.txt_ca2_6.Text = ""
        Me.txt_ca2_7.Text = ""
        Me.txt_ca2_8.Text = ""

    End Sub

    ''' <summary>
    ''' Fills the boxes from the stored keys and builds the status text. Each key string is split on
    ''' dashes and needs at least ten groups, the first going to the single-character box. With
    ''' fewer groups that part's boxes are left as they were; groups beyond ten are ignored.
    ''' </summary>
    Private Sub CA_Charger()

        Dim tab_CA_Composantes() As String


        ' CA1
        tab_CA_Composantes = _oCA1.CA.Split("-"c)
        If UBound(tab_CA_Composantes) >= 9 Then

            Me.txt_ca1_L.Text = tab_CA_Composantes(0)
            Me.txt_ca1_0.Text = tab_CA_Composantes(1)
            Me.txt_ca1_1.Text = tab_CA_Composantes(2)
            Me.txt_ca1_2.Text = tab_CA_Composantes(3)
            Me.txt_ca1_3.Text = tab_CA_Composantes(4)
            Me.txt_ca1_4.Text = tab_CA_Composantes(5)
            Me.txt_ca1_5.Text = tab_CA_Composantes(6)
            Me.txt_ca1_6.Text = tab_CA_Composantes(7)
            Me.txt_ca1_7.Text = tab_CA_Composantes(8)
            Me.txt_ca1_8.Text = tab_CA_Composantes(9)
        End If

        ' CA2 (s'il y en a une)
        If _oLicence.LIC_NbParties = 2 Then

            tab_CA_Composantes = _oCA2.CA.Split("-"c)
            If UBound(tab_CA_Composantes) >= 9 Then

                Me.txt_ca2_L.Text = tab_CA_Composantes(0)
                Me.txt_ca2_0.Text = tab_CA_Composantes(1)
                Me.txt_ca2_1.Text = tab_CA_Composantes(2)
                Me.txt_ca2_2.Text = tab_CA_Composantes(3)
                Me.txt_ca2_3.Text = tab_CA_Composantes(4)
                Me.txt_ca2_4.Text = tab_CA_Composantes(5)
                Me.txt_ca2_5.Text = tab_CA_Composantes(6)
                Me.txt_ca2_6.Text = tab_CA_Composantes(7)
                Me.txt_ca2_7.Text = tab_CA_Composantes(8)
                Me.txt_ca2_8.Text = tab_CA_Composantes(9)
            End If

        Else
            Me.CA2_Initialiser()
        End If

        Me.txt_Desc.Text = _oCA1.Description
        Me.lbl_Retour.Text = ""


        ' The status is assembled in order: the environment (omitted when LIC_CRCE is "0000"),
        ' then temporary-until-date or permanent on the first line, then at most one error
        ' message.
        If _oCA1.Chargee Then

            If _oCA1.LIC_CRCE <> "0000" Then
                Me.lbl_Retour.Text &= _oLocal.GetText("_#0110", "Environnement %1", _oCA1.LIC_CRCE) & "; "
            End If

            If _oCA1.Temporaire Then
                Me.lbl_Retour.Text &= _oLocal.GetText("_#0111", "Clé d'activation temporaire jusqu'au %1.", _oCA1.DL_Date.ToShortDateString) & vbCrLf
            Else
                Me.lbl_Retour.Text &= _oLocal.GetText("_#0113", "Clé d'activation permanente.") & vbCrLf
            End If

        End If

        ' Part 1's error takes priority; part 2's error appears only when part 1 has none, and it
        ' is tagged with its part number.
        If _oCA1.Message_Erreur.Length > 0 Then
            Me.lbl_Retour.Text &= _oCA1.Message_Erreur

        ElseIf _oCA2 IsNot Nothing AndAlso _oCA2.Message_Erreur.Length > 0 Then

            Me.lbl_Retour.Text &= _oCA2.Message_Erreur & " (" & _oLocal.GetText("_#0090", "Partie %1", 2) & ")"
        End If

    End Sub

#End Region

#Region " Traitements "

    ''' <summary>
    ''' Runs at save in creation mode. It rebuilds both entered strings from the boxes and
    ''' re-declares them through the manager rather than reusing the Leave results. Only on full
    ''' success does it store the description, add the part(s) to the manager and write the licence
    ''' file. Otherwise it returns False with the reason in lbl_Retour, leaving the dialog open.
    ''' </summary>
    Private Function CA_Creer() As Boolean

        Dim Resultat As Boolean = False

        '' Récupération du CA saisi
        _CA1_Saisie = Me.txt_ca1_L.Text & _
                        Me.txt_ca1_0.Text & _
                        Me.txt_ca1_1.Text & _
                        Me.txt_ca1_2.Text & _
                        Me.txt_ca1_3.Text & _
                        Me.txt_ca1_4.Text & _
                        Me.txt_ca1_5.Text & _
                        Me.txt_ca1_6.Text & _
                        Me.txt_ca1_7.Text & _
                        Me.txt_ca1_8.Text

        ' Built even for a one-part licence, where the hidden boxes give a string that is never
        ' declared.
        _CA2_Saisie = Me.txt_ca2_L.Text & _
                    Me.txt_ca2_0.Text & _
                    Me.txt_ca2_1.Text & _
                    Me.txt_ca2_2.Text & _
                    Me.txt_ca2_3.Text & _
                    Me.txt_ca2_4.Text & _
                    Me.txt_ca2_5.Text & _
                    Me.txt_ca2_6.Text & _
                    Me.txt_ca2_7.Text & _
                    Me.txt_ca2_8.Text

        '' Création de la clé d'activation

        Me._oCA1 = _oLicenceManager.Declarer_CA(_CA1_Saisie, 1)

        ' Part 2 is only declared once part 1 is valid, so when both parts are wrong the part 1
        ' failure is the message shown.
        If Me._oCA1.Valide Then

            If _oLicenceManager.LIC_NbParties = 1 Then

                Resultat = True

            Else

                Me._oCA2 = _oLicenceManager.Declarer_CA(_CA2_Saisie, 2)

                If Me._oCA2.Valide Then
                    ' Both parts being valid on their own is not enough; they must also agree with
                    ' each other.
                    Resultat = CA_Controler_Compatibilite()

                Else
                    Me.lbl_Retour.Text = _oLocal.GetText("_#0062", "L'enregistrement de la partie %1 a échoué.", 2) & vbCrLf & _
                                         Me._oCA2.Message_Erreur

                End If
            End If

        Else
            Me.lbl_Retour.Text = _oLocal.GetText("_#0062", "L'enregistrement de la partie %1 a échoué.", 1) & vbCrLf & _
                                 Me._oCA1.Message_Erreur

        End If

        If Resultat Then

            ' The description is taken from the box at save time and is set on part 1 only.
            Me._oCA1.Description = txt_Desc.Text

            '' Ajout de la clé d'activation à la licence
            _oLicenceManager.Ajouter_CA(Me._oCA1)
            If _oLicenceManager.LIC_NbParties = 2 Then
                _oLicenceManager.Ajouter_CA(Me._oCA2)
            End If

            ' Written after the adds so the file contains the new part(s); no failure path writes
            ' anything.
            Me._oLicenceManager.Ecrire_Fichier_Licence()

            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Compares the two parts field by field in the order LIC_IL, LIC_VL, LIC_CRCE, Temporaire and
    ''' stops at the first difference, so only one message is ever shown. For example, parts with
    ''' the same LIC_IL but a different LIC_VL and a different Temporaire report only the LIC_VL
    ''' mismatch.
    ''' </summary>
    Private Function CA_Controler_Compatibilite() As Boolean
        '' Renvoie True si les 2 CAs sont de même environnement ...

        If _oCA1.LIC_IL <> _oCA2.LIC_IL Then
            Me.lbl_Retour.Text = _oLocal.GetText("_#0115", "Les clés concernent des produits différents")
            Return False
        End If

        If _oCA1.LIC_VL <> _oCA2.LIC_VL Then
            Me.lbl_Retour.Text = _oLocal.GetText("_#0118", "Les clés concernent des versions différentes du produit")
            Return False
        End If

        If _oCA1.LIC_CRCE <> _oCA2.LIC_CRCE Then
            Me.lbl_Retour.Text = _oLocal.GetText("_#0129", "Les clés sont définies pour des environnements différents")
            Return False
        End If

        If _oCA1.Temporaire <> _oCA2.Temporaire Then
            Me.lbl_Retour.Text = _oLocal.GetText("_#0137", "Une clé est temporaire, l'autre est définitive")
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Edit-mode save: writes the licence file only when the box text differs from the stored
    ''' description, flagging DescriptionModifiee on the manager first. An unchanged description
    ''' writes nothing.
    ''' </summary>
    Private Sub CA_Modifier()
        If Me._oCA1.Description <> Me.txt_Desc.Text Then
            Me._oCA1.Description = Me.txt_Desc.Text
            '' Mise à jour de la licence (stockée dans le LicenceManager)
            _oLicenceManager.DescriptionModifiee = True
            _oLicenceManager.Ecrire_Fichier_Licence()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing part 1's Texte_Statut. On OK it removes part 1, and also part
    ''' 2 when the manager reports two parts, from the licence. Returns whether the removal
    ''' happened; no licence file write is made here.
    ''' </summary>
    Private Function CA_Supprimer() As Boolean

        Dim titre As String
        Dim message As String

        titre = _oLocal.GetText("_#0138", "Suppression d'une clé d'activation")

        message = _oLocal.GetText("_#0140", "Cette clé va être supprimée (validité : %1)%/Confirmez-vous ?", _oCA1.Texte_Statut)

        ' Cancel leaves both parts untouched, and the caller keeps the dialog open.
        If MsgBox(message, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, MsgBoxStyle), titre) = MsgBoxResult.Ok Then

            '' Suppression de la clé d'activation à la licence
            _oLicence.Supprimer_CA(_oCA1)

            '' Suppression de l'éventuelle seconde partie
            If _oLicenceManager.LIC_NbParties = 2 Then
                _oLicence.Supprimer_CA(_oCA2)
            End If

            Return True

        Else
            Return False
        End If

    End Function

#End Region

#Region " Méthodes Utilitaires "

    ''' <summary>
    ''' Enables or disables every part 1 box together, and shows the paste button only while editing
    ''' is allowed.
    ''' </summary>
    Private Sub CA1_Activer(ByVal p_Activer As Boolean)

        Me.txt_ca1_L.Enabled = p_Activer
        Me.txt_ca1_0.Enabled = p_Activer
        Me.txt_ca1_1.Enabled = p_Activer
        Me.txt_ca1_2.Enabled = p_Activer
        Me.txt_ca1_3.Enabled = p_Activer
        Me.txt_ca1_4.Enabled = p_Activer
        Me.txt_ca1_5.Enabled = p_Activer
        Me.txt_ca1_6.Enabled = p_Activer
        Me.txt_ca1_7.Enabled = p_Activer
        Me.txt_ca1_8.Enabled = p_Activer

        Me.btn_CollerCA1.Visible = p_Activer

    End Sub

    ''' <summary>
    ''' p_Saisie drives the visibility of both part labels and the part 2 boxes, so a one-part
    ''' licence shows neither part label. p_Activer drives whether those boxes are enabled and
    ''' whether the part 2 paste button is shown.
    ''' </summary>
    Private Sub CA2_Activer(ByVal p_Activer As Boolean, ByVal p_Saisie As Boolean)

        'p_Saisie : si on peut saisir, p_Activer : si on peut coller

        Me.lbl_Partie_1.Visible = p_Saisie
        Me.lbl_Partie_2.Visible = p_Saisie

        Me.txt_ca2_L.Visible = p_Saisie
        Me.txt_ca2_0.Visible = p_Saisie
        Me.txt_ca2_1.Visible = p_Saisie
        Me.txt_ca2_2.Visible = p_Saisie
        Me.txt_ca2_3.Visible = p_Saisie
        Me.txt_ca2_4.Visible = p_Saisie
        Me.txt_ca2_5.Visible = p_Saisie
        Me.txt_ca2_6.Visible = p_Saisie
        Me.txt_ca2_7.Visible = p_Saisie
        Me.txt_ca2_8.Visible = p_Saisie


        Me.txt_ca2_L.Enabled = p_Activer
        Me.txt_ca2_0.Enabled = p_Activer
        Me.txt_ca2_1.Enabled = p_Activer
        Me.txt_ca2_2.Enabled = p_Activer
        Me.txt_ca2_3.Enabled = p_Activer
        Me.txt_ca2_4.Enabled = p_Activer
        Me.txt_ca2_5.Enabled = p_Activer
        Me.txt_ca2_6.Enabled = p_Activer
        Me.txt_ca2_7.Enabled = p_Activer
        Me.txt_ca2_8.Enabled = p_Activer

        Me.btn_CollerCA2.Visible = p_Activer

    End Sub

    ''' <summary>
    ''' Clears, then fills the part 1 boxes from the first ten pasted groups; the caller guarantees
    ''' at least ten. Each assignment fires that box's TextChanged handler, so focus moves along,
    ''' and putting four characters in the last box runs the part 1 validation in creation mode.
    ''' </summary>
    Private Sub Formulaire_Coller_CA1(ByVal p_tab_CA() As String)

        CA1_Initialiser()

        Me.txt_ca1_L.Text = p_tab_CA(0)
        Me.txt_ca1_0.Text = p_tab_CA(1)
        Me.txt_ca1_1.Text = p_tab_CA(2)
        Me.txt_ca1_2.Text = p_tab_CA(3)
        Me.txt_ca1_3.Text = p_tab_CA(4)
        Me.txt_ca1_4.Text = p_tab_CA(5)
        Me.txt_ca1_5.Text = p_tab_CA(6)
        Me.txt_ca1_6.Text = p_tab_CA(7)
        Me.txt_ca1_7.Text = p_tab_CA(8)
        Me.txt_ca1_8.Text = p_tab_CA(9)

    End Sub

    ''' <summary>
    ''' Part 2 counterpart of the part 1 fill, including validation through the last box's handler.
    ''' </summary>
    Private Sub Formulaire_Coller_CA2(ByVal p_tab_CA() As String)

        CA2_Initialiser()

        Me.txt_ca2_L.Text = p_tab_CA(0)
        Me.txt_ca2_0.Text = p_tab_CA(1)
        Me.txt_ca2_1.Text = p_tab_CA(2)
        Me.txt_ca2_2.Text = p_tab_CA(3)
        Me.txt_ca2_3.Text = p_tab_CA(4)
        Me.txt_ca2_4.Text = p_tab_CA(5)
        Me.txt_ca2_5.Text = p_tab_CA(6)
        Me.txt_ca2_6.Text = p_tab_CA(7)
        Me.txt_ca2_7.Text = p_tab_CA(8)
        Me.txt_ca2_8.Text = p_tab_CA(9)

    End Sub

    ''' <summary>
    ''' Reads text from the clipboard, normalises it through Grouper_CA, splits it on dashes and
    ''' fills the chosen part from the first ten groups. Text shorter than 37 characters, or text
    ''' yielding fewer than ten groups, shows the incomplete-key message; a clipboard without text
    ''' shows its own message.
    ''' </summary>
    Private Sub Formulaire_Coller_CA(ByVal p_partie As Integer)

        Dim CA_Presse_Papier As String
        Dim tab_CA() As String
        Dim CA_trouvee As Boolean

        Dim iData As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject
        CA_trouvee = False

        If iData.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            CA_Presse_Papier = CStr(iData.GetData(System.Windows.Forms.DataFormats.Text))
        Else
            MsgBox(_oLocal.GetText("_#0065", "Le presse-papiers ne contient aucun texte."), MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Text this short skips grouping entirely and falls through to the incomplete-key message
        ' below.
        If CA_Presse_Papier.Length >= 37 Then

            CA_Presse_Papier = ClaCleActivation.Grouper_CA(CA_Presse_Papier)

            tab_CA = CA_Presse_Papier.Split("-"c)

            If UBound(tab_CA) >= 9 Then

                If p_partie = 1 Then
                    Formulaire_Coller_CA1(tab_CA)
                Else
                    Formulaire_Coller_CA2(tab_CA)
                End If

                CA_trouvee = True
                ' Runs after the fills, so it overrides the focus moves made by the TextChanged
                ' handlers.
                btn_OK.Focus()
            End If
        End If

        If CA_trouvee = False Then
            MsgBox(_oLocal.GetText("_#0067", "La clé d'activation dans le presse-papiers est incomplète."), MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

    End Sub

#End Region

#Region " Evènements Saisie CA1 "

    ''' <summary>
    ''' Single-character group: a second character replaces the first, keeping the newest one ("AB"
    ''' becomes "B"), and focus moves on. Setting Text re-fires this handler with length 1, which
    ''' only moves focus again.
    ''' </summary>
    Private Sub txt_ca1_L_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_L.TextChanged
        If txt_ca1_L.TextLength = 1 Then
            txt_ca1_0.Focus()
        ElseIf txt_ca1_L.TextLength > 1 Then
            txt_ca1_L.Text = Microsoft.VisualBasic.Right(txt_ca1_L.Text, 1)
            txt_ca1_0.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A full four-character group moves focus on. Longer text keeps its last four characters, for
    ''' example "ABCDE" becomes "BCDE", and the re-fired handler then sees length 4. Groups 1 to 7
    ''' follow the same pattern.
    ''' </summary>
    Private Sub txt_ca1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_0.TextChanged
        If txt_ca1_0.TextLength = 4 Then
            txt_ca1_1.Focus()
        ElseIf txt_ca1_0.TextLength > 4 Then
            txt_ca1_0.Text = Microsoft.VisualBasic.Right(txt_ca1_0.Text, 4)
            txt_ca1_1.Focus()
        End If
    End Sub

    Private Sub txt_ca1_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_1.TextChanged
        If txt_ca1_1.TextLength = 4 Then
            txt_ca1_2.Focus()
        ElseIf txt_ca1_1.TextLength > 4 Then
            txt_ca1_1.Text = Microsoft.VisualBasic.Right(txt_ca1_1.Text, 4)
            txt_ca1_2.Focus()
        End If
    End Sub

    Private Sub txt_ca1_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_2.TextChanged
        If txt_ca1_2.TextLength = 4 Then
            txt_ca1_3.Focus()
        ElseIf txt_ca1_2.TextLength > 4 Then
            txt_ca1_2.Text = Microsoft.VisualBasic.Right(txt_ca1_2.Text, 4)
            txt_ca1_3.Focus()
        End If
    End Sub

    Private Sub txt_ca1_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_3.TextChanged
        If txt_ca1_3.TextLength = 4 Then
            txt_ca1_4.Focus()
        ElseIf txt_ca1_3.TextLength > 4 Then
            txt_ca1_3.Text = Microsoft.VisualBasic.Right(txt_ca1_3.Text, 4)
            txt_ca1_4.Focus()
        End If
    End Sub

    Private Sub txt_ca1_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_4.TextChanged
        If txt_ca1_4.TextLength = 4 Then
            txt_ca1_5.Focus()
        ElseIf txt_ca1_4.TextLength > 4 Then
            txt_ca1_4.Text = Microsoft.VisualBasic.Right(txt_ca1_4.Text, 4)
            txt_ca1_5.Focus()
        End If
    End Sub

    Private Sub txt_ca1_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_5.TextChanged
        If txt_ca1_5.TextLength = 4 Then
            txt_ca1_6.Focus()

        ElseIf txt_ca1_5.TextLength > 4 Then
            txt_ca1_5.Text = Microsoft.VisualBasic.Right(txt_ca1_5.Text, 4)
            txt_ca1_6.Focus()
        End If
    End Sub

    Private Sub txt_ca1_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_6.TextChanged
        If txt_ca1_6.TextLength = 4 Then
            txt_ca1_7.Focus()
        ElseIf txt_ca1_6.TextLength > 4 Then
            txt_ca1_6.Text = Microsoft.VisualBasic.Right(txt_ca1_6.Text, 4)
            txt_ca1_7.Focus()
        End If
    End Sub

    Private Sub txt_ca1_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_7.TextChanged
        If txt_ca1_7.TextLength = 4 Then
            txt_ca1_8.Focus()
        ElseIf txt_ca1_7.TextLength > 4 Then
            txt_ca1_7.Text = Microsoft.VisualBasic.Right(txt_ca1_7.Text, 4)
            txt_ca1_8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The last group has no next box, so once full it calls the part 1 validation directly instead
    ''' of waiting for focus to leave. When trimming, the re-fired handler validates too, so the key
    ''' can be declared twice.
    ''' </summary>
    Private Sub txt_ca1_8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca1_8.TextChanged
        If txt_ca1_8.TextLength = 4 Then
            Me.txt_ca1_8_Leave(sender, e)

        ElseIf txt_ca1_8.TextLength > 4 Then
            txt_ca1_8.Text = Microsoft.VisualBasic.Right(txt_ca1_8.Text, 4)
            Me.txt_ca1_8_Leave(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Handles groups 0 to 7, but not the single-character box or the last box. It stays idle until
    ''' the first full validation; afterwards it re-declares part 1 only if the concatenated text
    ''' differs from the last one, for example after correcting a group and tabbing away.
    ''' </summary>
    Private Sub txt_ca1_x_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt_ca1_1.Leave, txt_ca1_2.Leave, txt_ca1_3.Leave, txt_ca1_4.Leave, _
            txt_ca1_5.Leave, txt_ca1_6.Leave, txt_ca1_7.Leave, txt_ca1_0.Leave

        Dim CA_Nouveau As String

        If Me._Premier_Controle_Effectue_1 Then

            CA_Nouveau = Me.txt_ca1_L.Text & _
                                Me.txt_ca1_0.Text & _
                                Me.txt_ca1_1.Text & _
                                Me.txt_ca1_2.Text & _
                                Me.txt_ca1_3.Text & _
                                Me.txt_ca1_4.Text & _
                                Me.txt_ca1_5.Text & _
                                Me.txt_ca1_6.Text & _
                                Me.txt_ca1_7.Text & _
                                Me.txt_ca1_8.Text

            If CA_Nouveau <> _CA1_Saisie Then

                _CA1_Saisie = CA_Nouveau
                _oCA1 = Me._oLicenceManager.Declarer_CA(_CA1_Saisie, 1)

                If Me._oCA1.Valide Then

                    Me.lbl_Retour.Text = ""

                    If _oLicenceManager.LIC_NbParties = 1 Then
                        Me.btn_OK.Enabled = True
                        Me.btn_OK.Focus()
                    Else
                        ' On a two-part licence a valid part 1 unlocks part 2 instead of enabling
                        ' save.
                        Me.CA2_Activer(True, True)
                        Me.txt_ca2_L.Focus()
                    End If

                Else
                    Me.lbl_Retour.Text = Me._oCA1.Message_Erreur
                    ' An invalid part 1 disables saving, even if saving was enabled before.
                    Me.btn_OK.Enabled = False
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Full validation of part 1, reached by leaving or filling the last box, and ignored outside
    ''' creation mode. It always re-declares, records that the first check has run, and routes
    ''' focus: to the description for one part, to part 2 for two parts, or back to the first box on
    ''' error.
    ''' </summary>
    Private Sub txt_ca1_8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ca1_8.Leave

        If Me._Mode_Creation = False Then
            Exit Sub
        End If

        '' Récupération du CA saisi
        _CA1_Saisie = Me.txt_ca1_L.Text & _
                        Me.txt_ca1_0.Text & _
                        Me.txt_ca1_1.Text & _
                        Me.txt_ca1_2.Text & _
                        Me.txt_ca1_3.Text & _
                        Me.txt_ca1_4.Text & _
                        Me.txt_ca1_5.Text & _
                        Me.txt_ca1_6.Text & _
                        Me.txt_ca1_7.Text & _
                        Me.txt_ca1_8.Text

        '' Création de la clé d'activation
        Me._oCA1 = _oLicenceManager.Declarer_CA(_CA1_Saisie, 1)
        ' Set whatever the validity, so later edits in groups 0 to 7 also re-validate.
        Me._Premier_Controle_Effectue_1 = True

        If Me._oCA1.Valide Then

            Me.lbl_Retour.Text = ""

            If _oLicenceManager.LIC_NbParties = 1 Then
                Me.btn_OK.Enabled = True
                Me.txt_Desc.Focus()
            Else
                Me.CA2_Activer(True, True)
                Me.txt_ca2_L.Focus()
            End If
        Else
            Me.lbl_Retour.Text = Me._oCA1.Message_Erreur
            Me.btn_OK.Enabled = False
            Me.txt_ca1_L.Focus() '' la clé de la 1ère partie
        End If
    End Sub

#End Region

#Region " Evènements Saisie CA2 "

    ''' <summary>
    ''' Part 2 boxes follow the same fill-and-advance rules as part 1.
    ''' </summary>
    Private Sub txt_ca2_L_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_L.TextChanged
        If txt_ca2_L.TextLength = 1 Then
            txt_ca2_0.Focus()
        ElseIf txt_ca2_L.TextLength > 1 Then
            txt_ca2_L.Text = Microsoft.VisualBasic.Right(txt_ca2_L.Text, 1)
            txt_ca2_0.Focus()
        End If
    End Sub

    Private Sub txt_ca2_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_0.TextChanged
        If txt_ca2_0.TextLength = 4 Then
            txt_ca2_1.Focus()
        ElseIf txt_ca2_0.TextLength > 4 Then
            txt_ca2_0.Text = Microsoft.VisualBasic.Right(txt_ca2_0.Text, 4)
            txt_ca2_1.Focus()
        End If
    End Sub

    Private Sub txt_ca2_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_1.TextChanged
        If txt_ca2_1.TextLength = 4 Then
            txt_ca2_2.Focus()
        ElseIf txt_ca2_1.TextLength > 4 Then
            txt_ca2_1.Text = Microsoft.VisualBasic.Right(txt_ca2_1.Text, 4)
            txt_ca2_2.Focus()
        End If
    End Sub

    Private Sub txt_ca2_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_2.TextChanged
        If txt_ca2_2.TextLength = 4 Then
            txt_ca2_3.Focus()
        ElseIf txt_ca2_2.TextLength > 4 Then
            txt_ca2_2.Text = Microsoft.VisualBasic.Right(txt_ca2_2.Text, 4)
            txt_ca2_3.Focus()
        End If
    End Sub

    Private Sub txt_ca2_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_3.TextChanged
        If txt_ca2_3.TextLength = 4 Then
            txt_ca2_4.Focus()
        ElseIf txt_ca2_3.TextLength > 4 Then
            txt_ca2_3.Text = Microsoft.VisualBasic.Right(txt_ca2_3.Text, 4)
            txt_ca2_4.Focus()
        End If
    End Sub

    Private Sub txt_ca2_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_4.TextChanged
        If txt_ca2_4.TextLength = 4 Then
            txt_ca2_5.Focus()
        ElseIf txt_ca2_4.TextLength > 4 Then
            txt_ca2_4.Text = Microsoft.VisualBasic.Right(txt_ca2_4.Text, 4)
            txt_ca2_5.Focus()
        End If
    End Sub

    Private Sub txt_ca2_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_5.TextChanged
        If txt_ca2_5.TextLength = 4 Then
            txt_ca2_6.Focus()
        ElseIf txt_ca2_5.TextLength > 4 Then
            txt_ca2_5.Text = Microsoft.VisualBasic.Right(txt_ca2_5.Text, 4)
            txt_ca2_6.Focus()
        End If
    End Sub

    Private Sub txt_ca2_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_6.TextChanged
        If txt_ca2_6.TextLength = 4 Then
            txt_ca2_7.Focus()
        ElseIf txt_ca2_6.TextLength > 4 Then
            txt_ca2_6.Text = Microsoft.VisualBasic.Right(txt_ca2_6.Text, 4)
            txt_ca2_7.Focus()
        End If
    End Sub

    Private Sub txt_ca2_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_7.TextChanged
        If txt_ca2_7.TextLength = 4 Then
            txt_ca2_8.Focus()
        ElseIf txt_ca2_7.TextLength > 4 Then
            txt_ca2_7.Text = Microsoft.VisualBasic.Right(txt_ca2_7.Text, 4)
            txt_ca2_8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Filling the last part 2 group triggers the part 2 validation right away.
    ''' </summary>
    Private Sub txt_ca2_8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ca2_8.TextChanged
        If txt_ca2_8.TextLength = 4 Then
            Me.txt_ca2_8_Leave(sender, e)

        ElseIf txt_ca2_8.TextLength > 4 Then
            txt_ca2_8.Text = Microsoft.VisualBasic.Right(txt_ca2_8.Text, 4)
            Me.txt_ca2_8_Leave(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Part 2 counterpart of the part 1 group Leave handler. A valid re-declared part 2 enables
    ''' saving directly; compatibility with part 1 is checked only by CA_Creer at save time.
    ''' </summary>
    Private Sub txt_ca2_x_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt_ca2_1.Leave, txt_ca2_2.Leave, txt_ca2_3.Leave, txt_ca2_4.Leave, _
            txt_ca2_5.Leave, txt_ca2_6.Leave, txt_ca2_7.Leave, txt_ca2_0.Leave


        Dim CA_Nouveau As String


        If Me._Premier_Controle_Effectue_2 Then
            CA_Nouveau = Me.txt_ca2_L.Text & _
                                Me.txt_ca2_0.Text & _
                                Me.txt_ca2_1.Text & _
                                Me.txt_ca2_2.Text & _
                                Me.txt_ca2_3.Text & _
                                Me.txt_ca2_4.Text & _
                                Me.txt_ca2_5.Text & _
                                Me.txt_ca2_6.Text & _
                                Me.txt_ca2_7.Text & _
                                Me.txt_ca2_8.Text
            If CA_Nouveau <> _CA2_Saisie Then
                _CA2_Saisie = CA_Nouveau

                _oCA2 = Me._oLicenceManager.Declarer_CA(_CA2_Saisie, 2)

                If Me._oCA2.Valide Then
                    Me.lbl_Retour.Text = ""
                    Me.btn_OK.Enabled = True
                    Me.btn_OK.Focus()
                Else

                    Me.lbl_Retour.Text = Me._oCA2.Message_Erreur & _
                        " (" & _oLocal.GetText("_#0090", "Partie %1", 2) & ")"

                    Me.btn_OK.Enabled = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Full validation of part 2 in creation mode: it marks the first check as done and enables
    ''' saving when valid. Part 1 is not re-checked here; CA_Creer re-declares both parts.
    ''' </summary>
    Private Sub txt_ca2_8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ca2_8.Leave


        If Me._Mode_Creation = False Then
            Exit Sub
        End If

        '' Récupération du CA saisi
        _CA2_Saisie = Me.txt_ca2_L.Text & _
                    Me.txt_ca2_0.Text & _
                    Me.txt_ca2_1.Text & _
                    Me.txt_ca2_2.Text & _
                    Me.txt_ca2_3.Text & _
                    Me.txt_ca2_4.Text & _
                    Me.txt_ca2_5.Text & _
                    Me.txt_ca2_6.Text & _
                    Me.txt_ca2_7.Text & _
                    Me.txt_ca2_8.Text

        '' Création de la clé d'activation
        Me._oCA2 = _oLicenceManager.Declarer_CA(_CA2_Saisie, 2)
        Me._Premier_Controle_Effectue_2 = True

        If Me._oCA2.Valide Then

            Me.lbl_Retour.Text = ""
            Me.btn_OK.Enabled = True
            Me.txt_Desc.Focus()

        Else

            Me.lbl_Retour.Text = Me._oCA2.Message_Erreur & _
                " (" & _oLocal.GetText("_#0090", "Partie %1", 2) & ")"

            Me.btn_OK.Enabled = False
            Me.txt_ca2_L.Focus()

        End If


    End Sub

#End Region

#Region " Evènements clavier Validation des entrées "

    ''' <summary>
    ''' Filters keystrokes for all part 1 boxes. Characters whose upper-case form passes
    ''' IsBase32Char, and control characters such as backspace, go through unchanged. A rejected
    ''' letter O becomes the digit 0, and anything else is dropped by setting Handled.
    ''' </summary>
    Private Sub txt_ca1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txt_ca1_8.KeyPress, txt_ca1_7.KeyPress, txt_ca1_6.KeyPress, txt_ca1_5.KeyPress, txt_ca1_4.KeyPress, _
                    txt_ca1_3.KeyPress, txt_ca1_2.KeyPress, txt_ca1_1.KeyPress, txt_ca1_0.KeyPress, txt_ca1_L.KeyPress

        If Not NumerationTools.IsBase32Char(Char.ToUpper(e.KeyChar)) AndAlso Not Char.IsControl(e.KeyChar) Then
            If Char.ToUpper(e.KeyChar) = "O"c Then

                e.KeyChar = "0"c

            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same filter for the part 2 boxes.
    ''' </summary>
    Private Sub txt_ca2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txt_ca2_8.KeyPress, txt_ca2_7.KeyPress, txt_ca2_6.KeyPress, txt_ca2_5.KeyPress, txt_ca2_4.KeyPress, _
                    txt_ca2_3.KeyPress, txt_ca2_2.KeyPress, txt_ca2_1.KeyPress, txt_ca2_0.KeyPress, txt_ca2_L.KeyPress

        If Not NumerationTools.IsBase32Char(Char.ToUpper(e.KeyChar)) AndAlso Not Char.IsControl(e.KeyChar) Then
            If Char.ToUpper(e.KeyChar) = "O"c Then
                e.KeyChar = "0"c
            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ctrl+V in any part 1 box runs the clipboard handler, which spreads a full key over all ten
    ''' boxes.
    ''' </summary>
    Private Sub txt_ca1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txt_ca1_6.KeyDown, txt_ca1_5.KeyDown, txt_ca1_4.KeyDown, _
                    txt_ca1_3.KeyDown, txt_ca1_2.KeyDown, txt_ca1_1.KeyDown, _
                    txt_ca1_0.KeyDown, txt_ca1_L.KeyDown, txt_ca1_8.KeyDown, txt_ca1_7.KeyDown

        If e.KeyCode = Keys.V And e.Control Then
            Me.Formulaire_Coller_CA(1)
        End If

    End Sub

    Private Sub txt_ca2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txt_ca2_6.KeyDown, txt_ca2_5.KeyDown, txt_ca2_4.KeyDown, _
                    txt_ca2_3.KeyDown, txt_ca2_2.KeyDown, txt_ca2_1.KeyDown, _
                    txt_ca2_0.KeyDown, txt_ca2_L.KeyDown, txt_ca2_8.KeyDown, txt_ca2_7.KeyDown

        ' Ctrl+V in any part 2 box fills part 2 from the clipboard the same way.
        If e.KeyCode = Keys.V And e.Control Then
            Me.Formulaire_Coller_CA(2)
        End If

    End Sub

#End Region

#Region " Evènements Boutons "

    Private Sub btn_CollerCA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CollerCA1.Click
        Me.Formulaire_Coller_CA(1)
    End Sub

    Private Sub btn_CollerCA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CollerCA2.Click
        Me.Formulaire_Coller_CA(2)
    End Sub

    Private Sub btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Copies the whole workstation key string as held in CP, not the five label texts.
    ''' </summary>
    Private Sub btn_CopierCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CopierCP.Click
        Windows.Forms.Clipboard.SetDataObject(Me._oLicenceManager.ClePoste.CP)

    End Sub

    ''' <summary>
    ''' Closes with OK only after a confirmed removal; cancelling the confirmation leaves the dialog
    ''' open.
    ''' </summary>
    Private Sub btn_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Supprimer.Click
        If Me.CA_Supprimer Then
            '' Fermeture du formulaire sur retour OK
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' In creation mode a failed CA_Creer keeps the dialog open with the reason shown. In edit mode
    ''' the dialog always closes with OK, whether or not the description changed.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If Me._Mode_Creation Then
            If Me.CA_Creer Then
                '' Fermeture du formulaire sur retour OK
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            '' Modification de la description
            Me.CA_Modifier()
            '' Fermeture du formulaire sur retour OK
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

#End Region

End Class
