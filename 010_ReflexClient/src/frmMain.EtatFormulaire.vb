' Saves and restores the main form's display and filter state through a claWinControlXML object
' built on the user settings XML manager, with every key scoped to a section named after the form.
' Formulaire_Restaurer_Etat applies window placement, loads the per-view checkbox arrays for the
' company, contact and opportunity lists, restores the individual controls, and then applies the
' arrays for whichever view each combo now shows. Formulaire_Sauver_Etat writes the same keys in
' the same shapes, so a key or loop range changed on one side must be changed on the other. Two
' shared members expose and release the form's default instance.
#Region "  Imports  "

Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports ReflexClient.ClientSide
Imports ReflexClient.CoreBase
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Controls

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "  Var_Class  "

#Region "  Données formulaire  "

#Region "  ComboBox  "

#Region "  Choix affichage  "

#End Region

#Region "  Societe  "

#End Region

#Region "  Contacts  "

#End Region

#Region "  Actions  "

#End Region

#Region "  Opportunité  "

#End Region

#Region "  Note  "

#End Region

#End Region

#End Region

#End Region

#Region "  Functions  "

#Region "  Formulaire  "

#Region "  Formulaire_Restaurer_Etat  "
  ''' <summary>
  ''' Reads back what Formulaire_Sauver_Etat wrote. A key that is missing from storage falls back to
  ''' the hard-coded default shown at that point.
  ''' </summary>
  Private Sub Formulaire_Restaurer_Etat()
    Dim sSignet As String = ""
    Dim dCritere As Dictionary(Of String, String)

    Dim wXML As claWinControlXML
    wXML = New claWinControlXML(g_AppLayer.UserBaseSettings.XmlManager)
    ' Setting Section to Me.Name keeps these keys apart from those of other forms that share the
    ' same XML manager.
    wXML.Section = Me.Name

    Dim loc_appli As ReflexClient.StorageArea.claUserBaseSettings = g_AppLayer.UserBaseSettings

    ' The window state is stored as a number and cast back to FormWindowState.
    Me.WindowState = CType(loc_appli.frmMain_State, FormWindowState)

    ' Position and size are applied only in the Normal state. Each value is copied only when it
    ' passes its guard. Left is accepted when it is nonzero, so a negative value such as -1200 is
    ' applied. Top must be positive, so -5 or 0 leaves the designer position. A Width or Height of
    ' zero keeps the designer size.
    If Me.WindowState = FormWindowState.Normal Then
      If loc_appli.frmMain_Location.Top > 0 Then
        Me.Top = loc_appli.frmMain_Location.Top
      End If
      If loc_appli.frmMain_Location.Left <> 0 Then
        Me.Left = loc_appli.frmMain_Location.Left
      End If
      If loc_appli.frmMain_Location.Width > 0 Then
        Me.Width = loc_appli.frmMain_Location.Width
      End If
      If loc_appli.frmMain_Location.Height > 0 Then
        Me.Height = loc_appli.frmMain_Location.Height
      End If
    End If

    loc_appli = Nothing

    Dim lCpt As Integer

    'Société
    For lCpt = 0 To 5
      ' Each of the six company views (indexes 0 to 5) has its own dictionary, stored under the
      ' combo name plus "_v" and the index, for example "_v3". A missing key gives a default: the
      ' first three flags default to True and the last three to False. CBool throws
      ' InvalidCastException on a stored string that is not a boolean.
      dCritere = wXML.Lire_Dictionnaire(cbo_VoirSociete.Name & "_v" & lCpt)
      If dCritere.TryGetValue(VI.Signet.Signet_001, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Suspects_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Suspects_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_002, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Prospects_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Prospects_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_003, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Clients_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Clients_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_004, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Fournisseurs_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Fournisseurs_Checked = False
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_005, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Partenaires_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Partenaires_Checked = False
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_006, sSignet) Then
        _EtatCheckBoxesSociete(lCpt).Concurrents_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesSociete(lCpt).Concurrents_Checked = False
      End If
    Next lCpt

    'Contact
    For lCpt = 0 To 5
      ' Contact views use seven keys, adding Signet_000. Every missing contact flag defaults to
      ' True, unlike the company defaults above.
      dCritere = wXML.Lire_Dictionnaire(cbo_VoirContact.Name & "_v" & lCpt)
      If dCritere.TryGetValue(VI.Signet.Signet_000, sSignet) Then
        _EtatCheckBoxesContact(lCpt).SansSociete_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).SansSociete_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_001, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Suspects_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Suspects_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_002, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Prospects_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Prospects_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_003, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Clients_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Clients_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_004, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Fournisseurs_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Fournisseurs_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_005, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Partenaires_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Partenaires_Checked = True
      End If
      If dCritere.TryGetValue(VI.Signet.Signet_006, sSignet) Then
        _EtatCheckBoxesContact(lCpt).Concurrents_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesContact(lCpt).Concurrents_Checked = True
      End If
    Next lCpt

    'Opportunité
    For lCpt = 0 To 6
      ' Opportunities have seven views (0 to 6) and use literal keys instead of signets. "clos"
      ' defaults to False, while "p0" to "p2" default to True.
      dCritere = wXML.Lire_Dictionnaire(cbo_VoirOpport.Name & "_v" & lCpt)
      If dCritere.TryGetValue("clos", sSignet) Then
        _EtatCheckBoxesOpport(lCpt).Cloture_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesOpport(lCpt).Cloture_Checked = False
      End If
      If dCritere.TryGetValue("p0", sSignet) Then
        _EtatCheckBoxesOpport(lCpt).Bas_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesOpport(lCpt).Bas_Checked = True
      End If
      If dCritere.TryGetValue("p1", sSignet) Then
        _EtatCheckBoxesOpport(lCpt).Normal_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesOpport(lCpt).Normal_Checked = True
      End If
      If dCritere.TryGetValue("p2", sSignet) Then
        _EtatCheckBoxesOpport(lCpt).Haut_Checked = CBool(sSignet)
      Else
        _EtatCheckBoxesOpport(lCpt).Haut_Checked = True
      End If
    Next lCpt

    ' Each control is restored from its own saved entry, and most calls also pass a fallback
    ' value. The date pickers get no second argument. This block must run before the final three
    ' calls, because those read SelectedValueMember from combos restored here.
    With wXML
      'cbo_VoirSociete
      .Restaurer(Me.cbo_VoirSociete, 0)
      .Restaurer(Me.cbo_VoirSociete_CFP, 0)
      .Restaurer(Me.cbo_Societe_Commercial, 0)
      .Restaurer(Me.cbo_Societe_Suivi_affaire, 0)
      .Restaurer(Me.cbo_Societe_Dernier_Etat, 0)
      .Restaurer(Me.cbo_Societe_Categorie, 0)
      .Restaurer(Me.chk_FiltreSociete_RechercheIntelligente, True)

      'cbo_VoirContact
      .Restaurer(Me.cbo_VoirGroupe, 0)
      .Restaurer(Me.cbo_VoirContact, 0)
      .Restaurer(Me.chk_FiltreContact_RechercheIntelligente, True)

      'cbo_VoirAction
      .Restaurer(Me.cbo_VoirAction, 0)
      .Restaurer(Me.chk_FiltreAction_Etat0, True)
      .Restaurer(Me.chk_FiltreAction_Etat1, True)
      .Restaurer(Me.chk_FiltreAction_Etat2, False)
      .Restaurer(Me.chk_FiltreAction_Etat3, False)
      .Restaurer(Me.chk_FiltreAction_Famille1, True)
      .Restaurer(Me.chk_FiltreAction_Famille2, True)
      .Restaurer(Me.chk_FiltreAction_Famille3, True)
      .Restaurer(Me.chk_FiltreAction_Famille4, True)
      .Restaurer(Me.chk_FiltreAction_Famille5, True)
      .Restaurer(Me.chk_FiltreAction_Famille6, True)
      .Restaurer(Me.dat_DateAction)
      .Restaurer(Me.dat_DateEcheanceAction)

      .Restaurer(Me.chk_FiltreAction_Retard, False)
      .Restaurer(Me.cbo_Action_User, 0)

      'cbo_VoirOpport
      .Restaurer(Me.cbo_VoirOpport, 0)
      .Restaurer(Me.cbo_Opport_Etape, 0)
      ' This combo alone is restored by index. It must stay paired with Sauver_Index in
      ' Formulaire_Sauver_Etat.
      .Restaurer_Index(Me.cbo_Opport_Pourcent, 0)
      .Restaurer(Me.cbo_Opport_Commercial, 0)

      .Restaurer(Me.dat_Opport_Signature_Du)
      .Restaurer(Me.dat_Opport_Signature_Au)
      .Restaurer(Me.cbo_Opport_Famille, 0)

      ' The project id is kept in the textbox Tag, not in its text. Val turns a stored "42" into
      ' 42, and turns "" or a non-numeric string into 0.
      Me.txt_Opport_Projet.Tag = CInt(Val(.Lire_Valeur(Me.txt_Opport_Projet.Name, "0")))
      ' An id of 0 means no project filter, so the box shows the localized "Tous" text between
      ' angle brackets.
      If Me.txt_Opport_Projet.Tag = 0 Then
        Me.txt_Opport_Projet.Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
      Else
        ' For a nonzero id, the label shown is fetched from claAppProjet using that id. The Tag
        ' itself keeps the number, and that number is what gets saved.
        Dim loc_Contact As New claAppProjet(_oBag)
        Me.txt_Opport_Projet.Text = loc_Contact.Get_Lib_Projet(CType(Me.txt_Opport_Projet.Tag, Integer), False)
      End If

      'Note
      .Restaurer(Me._cbo_CategorieMemo, 0)
      .Restaurer(Me.cbo_VoirListeNotes, 0)
      .Restaurer(Me.cbo_ListeNotes_Categorie, 0)
      .Restaurer(Me.cbo_ListeNotes_CreerPar, 0)
      .Restaurer(Me.txt_ListeNotes_CreerDu)
      .Restaurer(Me.txt_ListeNotes_CreerAu)
      .Restaurer(Me.chk_ListeNotes_Filtre_Societe, True)
      .Restaurer(Me.chk_ListeNotes_Filtre_Contact, True)
      .Restaurer(Me.chk_ListeNotes_Filtre_Groupe, True)
      .Restaurer(Me.chk_ListeNotes_Filtre_Opport, True)
      .Restaurer(Me.chk_ListeNotes_Filtre_Action, True)
      .Restaurer(Me.chk_ListeNotes_Filtre_AvecPJ, False)
    End With

    ' The per-view arrays are now filled. These calls apply the entry for the view index selected
    ' in each restored combo, converted with CShort.
    EtatCheckBoxesSociete_Restaurer(CShort(cbo_VoirSociete.SelectedValueMember))
    EtatCheckBoxesContact_Restaurer(CShort(cbo_VoirContact.SelectedValueMember))
    EtatCheckBoxesOpport_Restaurer(CShort(cbo_VoirOpport.SelectedValueMember))
  End Sub
#End Region

#Region "  Formulaire_Sauver_Etat  "
  ''' <summary>
  ''' Writes the state that Formulaire_Restaurer_Etat reads, using the same section, key names and
  ''' loop ranges.
  ''' </summary>
  Private Sub Formulaire_Sauver_Etat()
    Dim dCritere As Dictionary(Of String, String)

    Dim wXML As claWinControlXML
    wXML = New claWinControlXML(g_AppLayer.UserBaseSettings.XmlManager)

    wXML.Section = Me.Name
    '-----------------------------
    EtatCheckBoxesSociete_Memoriser(CShort(cbo_VoirSociete.SelectedValueMember))

    ' EtatCheckBoxesSociete_Memoriser runs just before this loop with the selected view index.
    ' Anything it stores in _EtatCheckBoxesSociete for that view is therefore included in what
    ' gets written.
    Dim lCpt As Integer
    For lCpt = 0 To 5
      ' A fresh dictionary is created for each view because Dictionary.Add throws
      ' ArgumentException on a duplicate key. Reusing one dictionary would fail on the second
      ' view.
      dCritere = New Dictionary(Of String, String)
      dCritere.Add(VI.Signet.Signet_001, CStr(_EtatCheckBoxesSociete(lCpt).Suspects_Checked))
      dCritere.Add(VI.Signet.Signet_002, CStr(_EtatCheckBoxesSociete(lCpt).Prospects_Checked))
      dCritere.Add(VI.Signet.Signet_003, CStr(_EtatCheckBoxesSociete(lCpt).Clients_Checked))
      dCritere.Add(VI.Signet.Signet_004, CStr(_EtatCheckBoxesSociete(lCpt).Fournisseurs_Checked))
      dCritere.Add(VI.Signet.Signet_005, CStr(_EtatCheckBoxesSociete(lCpt).Partenaires_Checked))
      dCritere.Add(VI.Signet.Signet_006, CStr(_EtatCheckBoxesSociete(lCpt).Concurrents_Checked))
      wXML.Sauver_Dictionnaire(cbo_VoirSociete.Name & "_v" & lCpt, dCritere)
    Next lCpt

    '-----------------------------
    EtatCheckBoxesContact_Memoriser(CShort(cbo_VoirContact.SelectedValueMember))

    ' The seven contact keys are written in the same set the restore loop reads, including
    ' Signet_000.
    For lCpt = 0 To 5
      dCritere = New Dictionary(Of String, String)
      dCritere.Add(VI.Signet.Signet_000, CStr(_EtatCheckBoxesContact(lCpt).SansSociete_Checked))
      dCritere.Add(VI.Signet.Signet_001, CStr(_EtatCheckBoxesContact(lCpt).Suspects_Checked))
      dCritere.Add(VI.Signet.Signet_002, CStr(_EtatCheckBoxesContact(lCpt).Prospects_Checked))
      dCritere.Add(VI.Signet.Signet_003, CStr(_EtatCheckBoxesContact(lCpt).Clients_Checked))
      dCritere.Add(VI.Signet.Signet_004, CStr(_EtatCheckBoxesContact(lCpt).Fournisseurs_Checked))
      dCritere.Add(VI.Signet.Signet_005, CStr(_EtatCheckBoxesContact(lCpt).Partenaires_Checked))
      dCritere.Add(VI.Signet.Signet_006, CStr(_EtatCheckBoxesContact(lCpt).Concurrents_Checked))
      wXML.Sauver_Dictionnaire(cbo_VoirContact.Name & "_v" & lCpt, dCritere)
    Next lCpt

    '-----------------------------
    EtatCheckBoxesOpport_Memoriser(CShort(cbo_VoirOpport.SelectedValueMember))
    ' The range is 0 to 6 here, matching the seven opportunity views that the restore loop reads.
    For lCpt = 0 To 6
      dCritere = New Dictionary(Of String, String)
      dCritere.Add("clos", CStr(_EtatCheckBoxesOpport(lCpt).Cloture_Checked))
      dCritere.Add("p0", CStr(_EtatCheckBoxesOpport(lCpt).Bas_Checked))
      dCritere.Add("p1", CStr(_EtatCheckBoxesOpport(lCpt).Normal_Checked))
      dCritere.Add("p2", CStr(_EtatCheckBoxesOpport(lCpt).Haut_Checked))
      wXML.Sauver_Dictionnaire(cbo_VoirOpport.Name & "_v" & lCpt, dCritere)
    Next lCpt

    '-----------------------------------------
    With wXML
      .Sauver(Me.cbo_VoirSociete)
      .Sauver(Me.cbo_VoirSociete_CFP)
      .Sauver(Me.cbo_Societe_Commercial)
      .Sauver(Me.cbo_Societe_Suivi_affaire)
      .Sauver(Me.cbo_Societe_Dernier_Etat)
      .Sauver(Me.cbo_Societe_Categorie)
      .Sauver(Me.chk_FiltreSociete_RechercheIntelligente)

      .Sauver(Me.cbo_VoirGroupe)
      .Sauver(Me.cbo_VoirContact)
      .Sauver(Me.chk_FiltreContact_RechercheIntelligente)

      .Sauver(Me.cbo_VoirAction)
      .Sauver(Me.chk_FiltreAction_Etat0)
      .Sauver(Me.chk_FiltreAction_Etat1)
      .Sauver(Me.chk_FiltreAction_Etat2)
      .Sauver(Me.chk_FiltreAction_Etat3)
      .Sauver(Me.chk_FiltreAction_Famille1)
      .Sauver(Me.chk_FiltreAction_Famille2)
      .Sauver(Me.chk_FiltreAction_Famille3)
      .Sauver(Me.chk_FiltreAction_Famille4)
      .Sauver(Me.chk_FiltreAction_Famille5)
      .Sauver(Me.chk_FiltreAction_Famille6)
      .Sauver(Me.dat_DateAction)
      .Sauver(Me.dat_DateEcheanceAction)
      .Sauver(Me.chk_FiltreAction_Retard)
      .Sauver(Me.cbo_Action_User)

      .Sauver(Me.cbo_VoirOpport)
      .Sauver(Me.cbo_Opport_Etape)
      .Sauver_Index(Me.cbo_Opport_Pourcent)
      .Sauver(Me.cbo_Opport_Commercial)
      .Sauver(Me.dat_Opport_Signature_Du)
      .Sauver(Me.dat_Opport_Signature_Au)
      ' The Tag is stored as text through CStr. A Tag of Nothing becomes "", which restores as 0
      ' and shows the "Tous" text.
      .Sauver_Valeur(Me.txt_Opport_Projet.Name, CStr(Me.txt_Opport_Projet.Tag))
      .Sauver(Me.cbo_Opport_Famille)

      'Note
      .Sauver(Me._cbo_CategorieMemo)

      .Sauver(Me.cbo_VoirListeNotes)
      .Sauver(Me.cbo_ListeNotes_Categorie)
      .Sauver(Me.cbo_ListeNotes_CreerPar)
      .Sauver(Me.txt_ListeNotes_CreerDu)
      .Sauver(Me.txt_ListeNotes_CreerAu)
      .Sauver(Me.chk_ListeNotes_Filtre_Societe)
      .Sauver(Me.chk_ListeNotes_Filtre_Contact)
      .Sauver(Me.chk_ListeNotes_Filtre_Groupe)
      .Sauver(Me.chk_ListeNotes_Filtre_Opport)
      .Sauver(Me.chk_ListeNotes_Filtre_Action)
      .Sauver(Me.chk_ListeNotes_Filtre_AvecPJ)
    End With
  End Sub
#End Region

#Region "  Unload  "
  ''' <summary>
  ''' Disposes the cached default instance and clears the reference, so the next call finds Nothing
  ''' and does nothing.
  ''' </summary>
  Public Shared Sub UnloadDefInstance()
    If Not s_DefInstance Is Nothing Then
      s_DefInstance.Dispose()
      s_DefInstance = Nothing
    End If
  End Sub

#End Region

#End Region

#End Region

  ''' <summary>
  ''' Returns Nothing when the cached form is missing or already disposed, so callers must test for
  ''' Nothing and never receive a disposed form.
  ''' </summary>
  Public Shared ReadOnly Property DefInstance() As frmMain
    Get
      If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then Return Nothing
      Return s_DefInstance
    End Get
  End Property

End Class
