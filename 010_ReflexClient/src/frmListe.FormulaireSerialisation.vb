' Builds and validates the list-settings form, saves and restores its controls through a key/value
' serializer, and routes list operations to the application object for the current context.
' Switch_Initialiser_Liste must run first. It creates either a cube object or one table-specific
' object and sets _Contexte_Cube and _Contexte_AxeTemporel, which every Switch_ method reads.
' Formulaire_Charger_ComboBox_Champs then fetches groups and fields through those Switch_ methods
' and builds a separate data table for each sort combo and for the page-break combo. Each
' Serialiser overload has a matching Deserialiser keyed by the control's Name within a section, so
' renaming a control orphans its saved value.
#Region "Imports"

Imports System.Math
Imports System.Threading

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Serializers

Imports ReflexClient.UITools
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

#End Region

Partial Public Class frmListe
   Inherits System.Windows.Forms.Form

   ' =================================================================
   ' == Custom Publiques
   ' =================================================================

#Region "Interface Formulaire/Derivées"


   ' ----------------------------------------------------------------
   ' ------------------ Initialisation du controle ------------------
   ' ----------------------------------------------------------------

   ''' <summary>
   ''' contrôle l'aspect visuel du formulaire
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Formulaire_Agencer()
      Dim IndFiltre As Integer

      ' The rename menu is hidden only in creation mode and visible in every other mode.
      mnu_Renommer.Visible = (_ModeSaisie <> eModeSaisie.Creation)

      ' The loop bound is inclusive, so _tab_txt_Filtre must hold _ctMaxFiltre + 1 boxes. A box
      ' whose Tag is null or empty becomes read-only with both of its buttons disabled; a box with
      ' a non-empty Tag stays editable.
      For IndFiltre = 0 To _ctMaxFiltre
         _tab_txt_Filtre(IndFiltre).ReadOnly = String.IsNullOrEmpty(CStr(_tab_txt_Filtre(IndFiltre).Tag))
         _tab_txt_Filtre(IndFiltre).RbtnEnabled = Not _tab_txt_Filtre(IndFiltre).ReadOnly
         _tab_txt_Filtre(IndFiltre).Rbtn2Enabled = Not _tab_txt_Filtre(IndFiltre).ReadOnly
      Next IndFiltre

      ' Any non-empty advanced filter puts the warning image on its button, so the button shows
      ' that an extra filter is set beyond the visible boxes.
      If _FiltreAvance.Length > 0 Then
         btn_FiltreAvance.Image = resImages.Warning
      Else
         btn_FiltreAvance.Image = Nothing
      End If
   End Sub

   ''' <summary>
   ''' Charge les combobox insensibles au contexte en cours
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Formulaire_Charger_Combobox_Statiques()
      ' Entries are appended and never cleared, so a second call would duplicate them. Their order
      ' fixes their indexes, which is why SelectedIndex = 0 in Formulaire_Retablir_Defaut picks
      ' the first entry added here.
      If _Contexte_AxeTemporel Then
         cbo_AxeTemporel_Periode.Items.Add(g_Local.GetText("_#0575", "Années"))
         cbo_AxeTemporel_Periode.Items.Add(g_Local.GetText("_#0686", "Trimestres"))
         cbo_AxeTemporel_Periode.Items.Add(g_Local.GetText("_#0687", "Mois"))
         cbo_AxeTemporel_Periode.Items.Add(g_Local.GetText("_#0753", "Semaines"))
         cbo_AxeTemporel_Periode.Items.Add(g_Local.GetText("_#0792", "Jours"))
      End If
   End Sub

   ''' <summary>
   ''' Recharger les combobox éventuelles qui peuvent évoluer selon les paramètres utilisateur
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Function Formulaire_Charger_ComboBox_Champs() As Boolean
      Dim r_FieldRow As DataRow
      Dim tabFieldRows As DataRow()
      Dim IndCombo As Integer
      Dim oCbo As VSComboBox

      ' Groups are fetched before fields. For a table the switch does not recognise, _dt_ChampRef
      ' becomes Nothing and the Select below throws.
      Call Switch_Get_Table_Groupes()

      Call Switch_Get_Table_Champs()

      ' Only grid-enabled fields are kept, in picker order, and they feed every sort combo and the
      ' page-break combo.
      tabFieldRows = _dt_ChampRef.Select("GridEnabled=true", "PickerPosition")

      ' --- Partie sans 'Temporal Axis'
      _dt_Sort(0) = New DataTable
      ' _dt_Sort(0) is built as a template: a "0" row labelled as an inactive sort, followed by
      ' the selected field rows in picker order.
      With _dt_Sort(0)
         .Columns.Add("FieldName", Type.GetType("System.String"))
         .Columns.Add("LongName", Type.GetType("System.String"))

         r_FieldRow = .NewRow()
         r_FieldRow.Item("FieldName") = "0"
         r_FieldRow.Item("LongName") = "<" & g_Local.GetText("_#0678", "Tri inactif") & ">"
         .Rows.Add(r_FieldRow)

         For Each r_FieldRow In tabFieldRows
            .ImportRow(r_FieldRow)
         Next r_FieldRow
      End With

      ' Each other sort combo gets its own copy, because combos bound to the same DataTable on one
      ' form share a binding position and would change selection together.
      For IndCombo = 1 To _tab_cbo_Sort.GetUpperBound(0)
         _dt_Sort(IndCombo) = _dt_Sort(0).Copy()
      Next IndCombo

      ' The inactive row is removed from table 0 only after the copies are made. Combo 0 therefore
      ' always names a real field, while combos 1 and up offer the inactive entry at index 0.
      ' Example: with 3 fields and 3 combos, combo 0 lists 3 entries and combos 1 and 2 list 4
      ' each.
      _dt_Sort(0).Rows.RemoveAt(0)

      For IndCombo = 0 To _tab_cbo_Sort.GetUpperBound(0)
         oCbo = _tab_cbo_Sort(IndCombo)
         oCbo.DataSource = _dt_Sort(IndCombo)
         oCbo.ValueMember = "FieldName"
         oCbo.DisplayMember = "LongName"
         ' Index 0 gives the first field for combo 0 and the inactive entry for every other sort
         ' combo.
         oCbo.SelectedIndex = 0
         oCbo = Nothing
      Next IndCombo

      ' --- Partie pour le 'PageBreak'
      _dt_PageBreak = _dt_Sort(1).Copy()
      ' The copy is taken from _dt_Sort(1), which still has the inactive row, and that row is then
      ' dropped so only field rows remain. This relies on at least two sort combos existing, since
      ' _dt_Sort(1) is filled only when the upper bound is 1 or more.
      _dt_PageBreak.Rows.RemoveAt(0)
      With cbo_PageBreak
         .DataSource = _dt_PageBreak
         .ValueMember = "FieldName"
         .DisplayMember = "LongName"
         .SelectedIndex = 0
      End With

      ' --- Partie avec 'Temporal Axis'
      If _Contexte_AxeTemporel Then
         ' For cubes the axis table comes from the cube; otherwise it is an empty typed table.
         Call Switch_Get_Table_AxesTemporels()

         With cbo_AxeTemporel
            .DataSource = _dt_AxeTemporel
            .ValueMember = "FieldName"
            .DisplayMember = "DisplayName"
         End With
      End If

      ' --- Ajout de Opport_Etape
      If _Contexte_TableListe = eSchemaTable.crmd_opport_info Then
         With cbo_Opport_Etape
            ' The stage combo shows each stage's label and stores its num_ordre as the value. It
            ' is bound only for opportunity lists.
            .DataSource = g_AppCache.ds_EtapeVente.crmp_etape_vente
            .DisplayMember = "lib_etape_vente"
            .ValueMember = "num_ordre"
            .Item0ForeColor = Color.Black
         End With
      End If

      ' No path returns False; failures surface as exceptions from the calls above.
      Return True
   End Function

   ''' <summary>
   ''' Force le re-calcul
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Formulaire_Demande_Recalcul()
      ' Only the flag is set here; the recalculation is done by whatever code reads
      ' _RecalculerListe.
      _RecalculerListe = True
   End Sub

#End Region

   ' ----------------------------------------------------------------
   ' -------------------------- Saisie Liste ------------------------
   ' ----------------------------------------------------------------


#Region "Spécialisation Formulaire/Derivés"

   ''' <summary>
   ''' Rétablir les contrôles d'une liste à la valeur par defaut
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Formulaire_Retablir_Defaut()
      Dim IndKey As Integer

      ' ---------------------------------------------------------------------------
      ' - Tri - Remise en ordre ascendant des tris inactifs
      For IndKey = 1 To _tab_cbo_Sort.GetUpperBound(0)
         ' The loop starts at 1 because combo 0 has no inactive entry. Any sort left on the
         ' inactive entry has its direction reset to ascending, so a stale descending choice does
         ' not stay behind it.
         If _tab_cbo_Sort(IndKey).SelectedIndex = 0 Then
            _tab_rad_SortAsc(IndKey).Checked = True
         End If
      Next

      ' ---------------------------------------------------------------------------
      ' - Axe Temporel
      If _Contexte_AxeTemporel Then
         ' Only the chosen mode keeps its inputs. Example: with the date range selected, the
         ' period combo returns to its first entry, the count to 1 and the current-period box to
         ' unchecked, while the du/au dates are kept.
         If Not rad_AxeTemporel_cbo.Checked Then
            cbo_AxeTemporel_Periode.SelectedIndex = 0
            upd_AxeTemporel_NbPeriodes.Value = 1
            chk_AxeTemporel_PeriodeEnCours.Checked = False
         End If
         If Not rad_AxeTemporel_Plage.Checked Then
            dat_AxeTemporel_du.SetNullDate()
            dat_AxeTemporel_au.SetNullDate()
         End If
      End If
   End Sub

   ''' <summary>
   ''' Controler la saisie des contrôles de filtres
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Function Formulaire_Controler_Saisie() As Boolean
      Dim Titre, Message As String

      ' ---------------------------------------------------------------------------
      ' - Axe Temporel - Période "du .. au"
      If _Contexte_AxeTemporel Then
         If rad_AxeTemporel_Plage.Checked Then
            ' - Test "du" renseigné et/ou "au" renseigné
            If dat_AxeTemporel_du.IsNullDate AndAlso dat_AxeTemporel_au.IsNullDate Then
               Message = g_Local.GetText("_#0679", "La date de début ou la date de fin doit être renseignée.")
               Titre = g_Local.GetText("_#0680", "Période selectionnée")
               MsgBox(Message, MsgBoxStyle.Exclamation, Titre)
               Return False
            End If

            ' - test cohérence date
            If Not dat_AxeTemporel_du.IsNullDate AndAlso Not dat_AxeTemporel_au.IsNullDate _
            AndAlso dat_AxeTemporel_du.BoxDate > dat_AxeTemporel_au.BoxDate Then
               Message = g_Local.GetText("_#0681", "La date de fin doit être supérieure à la date de début.")
               Titre = g_Local.GetText("_#0680", "Période selectionnée")
               MsgBox(Message, MsgBoxStyle.Exclamation, Titre)
               Return False
            End If
         End If
      End If

      If _Contexte_TableListe = eSchemaTable.crmd_action Then
         ' Action lists check two date pairs independently with the same rule: both set and start
         ' later than end fails.
         If Not dat_DateAction_du.IsNullDate AndAlso Not dat_DateAction_au.IsNullDate _
         AndAlso dat_DateAction_du.BoxDate > dat_DateAction_au.BoxDate Then
            Message = g_Local.GetText("_#0681", "La date de fin doit être supérieure à la date de début.")
            Titre = g_Local.GetText("_#0682", "Date 'Action à faire'")
            MsgBox(Message, MsgBoxStyle.Exclamation, Titre)
            Return False
         End If

         If Not dat_DateEcheanceAction_du.IsNullDate AndAlso Not dat_DateEcheanceAction_au.IsNullDate _
         AndAlso dat_DateEcheanceAction_du.BoxDate > dat_DateEcheanceAction_au.BoxDate Then
            Message = g_Local.GetText("_#0681", "La date de fin doit être supérieure à la date de début.")
            Titre = g_Local.GetText("_#0683", "Date d'échéance de l'action")
            MsgBox(Message, MsgBoxStyle.Exclamation, Titre)
            Return False
         End If
      End If

      If _Contexte_TableListe = eSchemaTable.crmk_commande Then
         ' Order lists need at least one of the three order types, and focus moves to the first
         ' box so the user can correct it.
         If Not chk_Cde_commerciale.Checked AndAlso Not chk_Cde_production.Checked AndAlso Not chk_Cde_Autre.Checked Then
            MsgBox(g_Local.GetText("_#0572", "Il faut cocher au moins un type de commande"), MsgBoxStyle.Exclamation, Me.Text)
            chk_Cde_commerciale.Select()
            Return False
         End If
      End If

      ' Reached only when no rule failed; each failing rule shows its own message and returns at
      ' once.
      Return True

   End Function

   ''' <summary>
   ''' affiche le message de travail en arrière plan
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Formulaire_Afficher_MessageAttente(ByVal p_Message As String)
      lbl_MessageAttente.Text = p_Message
      ' Centres the panel over ong_Publipostage with integer division. Example: a tab 400 high and
      ' a panel 100 high give Top = tab Top + 150.
      Pan_MessageAttente.Top = ong_Publipostage.Top + (ong_Publipostage.Height - Pan_MessageAttente.Height) \ 2
      Pan_MessageAttente.Left = ong_Publipostage.Left + (ong_Publipostage.Width - Pan_MessageAttente.Width) \ 2
      Pan_MessageAttente.Visible = True
      Pan_MessageAttente.BringToFront()
      ' Pumps pending messages so the panel paints before the caller's long work blocks the UI
      ' thread.
      Application.DoEvents()
   End Sub

   ''' <summary>
   ''' Point d'entrée du thread dans lequel on créée la fenêtre d'attente
   ''' </summary>
   ''' <remarks>La fenêtre d'attente est modale et bloque l'interface sur l'utilisateur</remarks>
   Private Sub Thread_Fenetre_Attente(ByVal p_Titre As Object)
      ' =============================================================
      ' == Point d'Entrée de Thread
      ' =============================================================

      _frmAttente = New frmSynchro
      With _frmAttente
         ' The dialog is centred on this form using the form's position at the moment the thread
         ' starts.
         .Top = Me.Top + (Me.Height - .Height) \ 2
         .Left = Me.Left + (Me.Width - .Width) \ 2
         .EventHandle = _EventHandle
         .AfficherBoutonAnnuler = True
         ' p_Titre arrives as Object so this sub matches a parameterized thread start, and CStr
         ' turns it back into the title.
         .TitreProgression = CStr(p_Titre)
         .EtatProgression = ""
         .PourcentageProgression = 0

         .Formulaire_Configurer()
         ' ShowDialog blocks this thread and runs the dialog's message loop on it until the dialog
         ' closes; the field is then cleared so other code sees that no wait dialog is open.
         .ShowDialog()
      End With

      _frmAttente = Nothing
   End Sub

#End Region

   ' ----------------------------------------------------------------
   ' ------------------- Interface Sérialisation --------------------
   ' ----------------------------------------------------------------


#Region "Interface Sérialisation"

   ''' <summary>
   ''' The matching Deserialiser overload turns "&amp;equal;" back into "=". A text that already
   ''' contains "&amp;equal;" therefore reads back with "=" in its place.
   ''' </summary>
   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_TextBox As VSTextBox)
      Dim IniBoxTexte As String

      IniBoxTexte = p_TextBox.BoxText

      ' - Caractères réservés Interdits dans les clés
      IniBoxTexte = IniBoxTexte.Replace("=", "&equal;")

      _Serial.WriteKey(p_Section, p_TextBox.Name, IniBoxTexte)
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_DateBox As VSDateTimeBox)
      ' Written as an ISO string. On reading, an empty value gives a null date and any other value
      ' goes through CDate.
      _Serial.WriteKey(p_Section, p_DateBox.Name, DateTimeTools.DateTimeToISO(p_DateBox.BoxDate))
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_CheckBox As CheckBox)
      ' Boolean.ToString writes "True" or "False", which CBool in the Deserialiser overloads
      ' parses back.
      _Serial.WriteKey(p_Section, p_CheckBox.Name, p_CheckBox.Checked.ToString())
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_CheckBox As VSCheckBox)
      _Serial.WriteKey(p_Section, p_CheckBox.Name, p_CheckBox.Checked.ToString())
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_Radio As RadioButton)
      _Serial.WriteKey(p_Section, p_Radio.Name, p_Radio.Checked.ToString())
   End Sub

   ''' <summary>
   ''' Serialisation d'une combo, par l'index ou la valeur
   ''' le traitement dépend du boléen p_ByIndex, True serailisé par l'index sinon par la valeur
   ''' </summary>
   ''' <param name="p_Section">Section où est rangée la clé</param>
   ''' <param name="p_Cbo">Combo à sérialiser</param>
   ''' <param name="p_ByIndex">Mode de sérialisation</param>
   ''' <remarks>Rajouté par rapport à la version standard
   ''' Gestion de l'index -1
   ''' </remarks>
   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_Cbo As VSComboBox, ByVal p_ByIndex As Boolean)
      ' No selection is stored as an empty string. Reading an empty value selects index 0, so a
      ' combo with nothing selected comes back on its first entry.
      If p_Cbo.SelectedItem Is Nothing Then
         _Serial.WriteKey(p_Section, p_Cbo.Name, "")
      Else
         If p_ByIndex Then
            _Serial.WriteKey(p_Section, p_Cbo.Name, p_Cbo.SelectedIndex.ToString())
         Else
            _Serial.WriteKey(p_Section, p_Cbo.Name, p_Cbo.SelectedValueMember.ToString())
         End If
      End If
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_Upd As NumericUpDown)
      _Serial.WriteKey(p_Section, p_Upd.Name, p_Upd.Value.ToString())
   End Sub

   Private Sub Formulaire_Serialiser(ByVal p_Section As String, ByVal p_trk As TrackBar)
      _Serial.WriteKey(p_Section, p_trk.Name, p_trk.Value.ToString())
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_TextBox As VSTextBox)
      Dim SerBoxTexte As String

      ' A missing key reads as an empty string, so the box is cleared rather than left unchanged.
      SerBoxTexte = _Serial.ReadKey(p_Section, p_TextBox.Name, "")

      ' - Caractères réservés Interdit dans les clés
      SerBoxTexte = SerBoxTexte.Replace("&equal;", "=")
      p_TextBox.BoxText = SerBoxTexte

   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_DateBox As VSDateTimeBox)
      Dim IniDate As String

      IniDate = _Serial.ReadKey(p_Section, p_DateBox.Name, "")

      ' CDate parses the stored text under the current culture's rules.
      If IniDate.Length = 0 Then
         p_DateBox.SetNullDate()
      Else
         p_DateBox.BoxDate = CDate(IniDate)
      End If
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_CheckBox As VSCheckBox, Optional ByVal p_ValeurDefaut As Boolean = False)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_CheckBox.Name, "")
      ' A missing or empty key uses p_ValeurDefaut, which is False unless the caller passes True.
      If IniText.Length = 0 Then
         p_CheckBox.Checked = p_ValeurDefaut
      Else
         p_CheckBox.Checked = CBool(IniText)
      End If
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_CheckBox As CheckBox, Optional ByVal p_ValeurDefaut As Boolean = False)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_CheckBox.Name, "")
      If IniText.Length = 0 Then
         p_CheckBox.Checked = p_ValeurDefaut
      Else
         p_CheckBox.Checked = CBool(IniText)
      End If
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_Radio As RadioButton)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_Radio.Name, "")
      If IniText.Length = 0 Then
         ' Setting Checked to True on an auto-check radio button unchecks its siblings in the same
         ' container, so restore order among grouped radios decides which one ends up checked.
         p_Radio.Checked = False
      Else
         p_Radio.Checked = CBool(IniText)
      End If
   End Sub


   ''' <summary>
   ''' Déserialisation d'une combo, par l'index ou la valeur
   ''' le traitement dépend du boléen p_ByIndex, True serailisé par l'index sinon par la valeur
   ''' </summary>
   ''' <param name="p_Section">Section où est rangée la clé</param>
   ''' <param name="p_cbo">Combo à sérialiser</param>
   ''' <param name="p_ByIndex">Mode de sérialisation</param>
   ''' <remarks>Rajouté par rapport à la version standard
   ''' Gestion de l'index -1
   ''' </remarks>
   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_cbo As VSComboBox, ByVal p_ByIndex As Boolean)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_cbo.Name, "")
      If IniText.Length = 0 Then
         ' A missing key selects the first entry, in both modes.
         p_cbo.SelectedIndex = 0
      Else
         If p_ByIndex Then
            ' Val reads the leading number, so "3" gives index 3 and non-numeric text gives 0.
            p_cbo.SelectedIndex = CInt(Val(IniText))
         Else
            ' If assigning the value throws, or if no item matches so that SelectedValue stays
            ' Nothing, the combo falls back to index 0. Example: a stored "12" that no longer
            ' exists in the list selects the first entry.
            Try
               p_cbo.SelectedValue = IniText
            Catch
               p_cbo.SelectedIndex = 0
            End Try
            If p_cbo.SelectedValue Is Nothing Then
               p_cbo.SelectedIndex = 0
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Déserialisation d'un combo de champs pour la saisie de filtres
   ''' </summary>
   ''' <param name="p_Section">Serializer Module</param>
   ''' <param name="p_cbo">Nom de la combo-box sérialisée</param>
   ''' <param name="p_Defaut">Champ par défaut si la clé est absente</param>
   ''' <remarks>cinématique inclassable, ne pas re-utiliser</remarks>
   Private Sub Formulaire_Deserialiser_cbo_Champ(ByVal p_Section As String, ByVal p_cbo As VSComboBox, ByVal p_Defaut As String)
      Dim IniText As String

      ' Unlike the general combo overload, a missing key falls back to the field name p_Defaut.
      ' Only an exception resets to index 0, and an unmatched value is not reset here.
      IniText = _Serial.ReadKey(p_Section, p_cbo.Name, "")
      If IniText.Length = 0 Then
         IniText = p_Defaut
      End If
      Try
         p_cbo.SelectedValue = IniText
      Catch ex As Exception
         p_cbo.SelectedIndex = 0
      End Try
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_Upd As NumericUpDown)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_Upd.Name, "")
      If IniText.Length = 0 Then
         ' A missing key gives 1, the same count Formulaire_Retablir_Defaut restores.
         ' NumericUpDown throws if the parsed value is outside Minimum..Maximum.
         p_Upd.Value = 1
      Else
         p_Upd.Value = CDec(Val(IniText))
      End If
   End Sub

   Private Sub Formulaire_Deserialiser(ByVal p_Section As String, ByVal p_trk As TrackBar)
      Dim IniText As String

      IniText = _Serial.ReadKey(p_Section, p_trk.Name, "")
      If IniText.Length = 0 Then
         ' A missing key gives 0. The TrackBar throws if the value is outside Minimum..Maximum.
         p_trk.Value = 0
      Else
         p_trk.Value = CInt(Val(IniText))
      End If

   End Sub

#End Region

   ' -----------------------------------------------------------------
   ' ------------------- Interface Données Liste --------------------
   ' ----------------------------------------------------------------


#Region "Interface Données Liste"

   ''' <summary>
   ''' Initialiser la liste
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Function Switch_Initialiser_Liste() As Boolean
      ' - test si c'est un cube
      If _Contexte_TypeCube Then
         ' - Cube
         _App_Cube = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, _Contexte_AppelDepuisFicheSociete) ' Boolean à false car reprend des  valeurs en session pour mode incoming...
         ' A cube that cannot be created stops initialisation, and the method returns False.
         If _App_Cube Is Nothing Then Return False

         ' Configuration is refreshed before the default measure and report title are read from
         ' Info.
         _App_Cube.MiseAJour_Actualiser_Parametres_Configuration()
         _App_Cube.NomMesureDefaut = _App_Cube.Info.Def_Measure_FieldName
         _Titre_Liste = _App_Cube.Info.TitreReport
         _Alias_Table = "cub"
         ' A cube always turns on the temporal axis, and every table context turns it off, so the
         ' period combos are only filled for cubes.
         _Contexte_AxeTemporel = True
         _Contexte_TypeRelation = False
         _Contexte_Cube = True
      Else
         ' Only the application object for the chosen table is created; the others keep whatever
         ' they held before.
         Select Case _Contexte_TableListe
            Case eSchemaTable.crmd_societe
               _App_Societe = New claAppSociete(_oBag)
               _Titre_Liste = g_Local.GetText("_#0013", "Liste des sociétés")
               _Alias_Table = "so"
               _Contexte_AxeTemporel = False
               _Contexte_TypeRelation = True
               _Contexte_Cube = False
            Case eSchemaTable.crmd_action
               _App_Action = New claAppAction(_oBag, eSchemaContexteAction.Aucun)
               _Titre_Liste = g_Local.GetText("_#0336", "Liste des actions")
               _Alias_Table = "ac"
               _Contexte_AxeTemporel = False
               _Contexte_TypeRelation = False
               _Contexte_Cube = False
            Case eSchemaTable.crmd_contact
               _App_Contact = New claAppContact(_oBag)
               _Titre_Liste = g_Local.GetText("_#0024", "Liste des contacts")
               _Alias_Table = "co"
               _Contexte_AxeTemporel = False
               _Contexte_TypeRelation = True
               _Contexte_Cube = False
            Case eSchemaTable.crmd_opport_info
               _App_Opport = New claAppOpport(_oBag)
               _Titre_Liste = g_Local.GetText("_#0142", "Liste des opportunités")
               _Alias_Table = "op"
               _Contexte_AxeTemporel = False
               _Contexte_TypeRelation = False
               _Contexte_Cube = False

            Case Else
               ' An unknown table shows an error and returns False, and none of the context flags
               ' are set.
               MsgBox("Internal Error - Unknown Context Table Id", MsgBoxStyle.Critical, "")
               Return False

         End Select
      End If

      Return True
   End Function

   ''' <summary>
   ''' Retourne la dernière requête SQL exécutée
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Function Switch_Get_LastRequest() As String
      ' Select Case True tests the cases in order and the first true one wins, so a cube context
      ' returns the cube's request whatever _Contexte_TableListe holds.
      Select Case True
         Case _Contexte_Cube
            Return _App_Cube.LastRequest

         Case _Contexte_TableListe = eSchemaTable.crmd_societe
            Return _App_Societe.LastRequest

         Case _Contexte_TableListe = eSchemaTable.crmd_action
            Return _App_Action.LastRequest

         Case _Contexte_TableListe = eSchemaTable.crmd_contact
            Return _App_Contact.LastRequest

         Case _Contexte_TableListe = eSchemaTable.crmd_opport_info
            Return _App_Opport.LastRequest

         Case Else
            Return ""

      End Select
   End Function

   ''' <summary>
   ''' retourner le dataTable des groupes + prendre en compte cubes
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Switch_Get_Table_Groupes()
      ' Same dispatch as the other Switch_ methods; an unrecognised table leaves _dt_Groupe as
      ' Nothing.
      If _Contexte_Cube Then
         _dt_Groupe = _App_Cube.ListeParam_Get_table_Groupes
      Else
         Select Case _Contexte_TableListe
            Case eSchemaTable.crmd_societe
               _dt_Groupe = _App_Societe.ListeParam_Get_table_Groupes

            Case eSchemaTable.crmd_action
               _dt_Groupe = _App_Action.ListeParam_Get_table_Groupes

            Case eSchemaTable.crmd_contact
               _dt_Groupe = _App_Contact.ListeParam_Get_table_Groupes

            Case eSchemaTable.crmd_opport_info
               _dt_Groupe = _App_Opport.ListeParam_Get_table_Groupes

            Case Else
               _dt_Groupe = Nothing
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Récupère le chemin dataTable contenant la liste des champs
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Switch_Get_Table_Champs()
      If _Contexte_Cube Then
         _dt_ChampRef = _App_Cube.ListeParam_Get_table_Champs
      Else
         Select Case _Contexte_TableListe
            Case eSchemaTable.crmd_societe
               _dt_ChampRef = _App_Societe.ListeParam_Get_table_Champs

            Case eSchemaTable.crmd_action
               _dt_ChampRef = _App_Action.ListeParam_Get_table_Champs

            Case eSchemaTable.crmd_contact
               _dt_ChampRef = _App_Contact.ListeParam_Get_table_Champs

            Case eSchemaTable.crmd_opport_info
               _dt_ChampRef = _App_Opport.ListeParam_Get_table_Champs
            Case Else
               _dt_ChampRef = Nothing
         End Select
      End If
   End Sub

   ''' <summary>
   ''' chemin pour l'init de la table champs, différentie pour les cubes
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Sub Switch_Init_Table_Champs()
      ' Hands the current _dt_ChampRef to the active object; an unrecognised table does nothing
      ' here.
      If _Contexte_Cube Then
         _App_Cube.ListeParam_Init_table_Champs(_dt_ChampRef)
      Else
         Select Case _Contexte_TableListe
            Case eSchemaTable.crmd_societe
               _App_Societe.ListeParam_Init_table_Champs(_dt_ChampRef)

            Case eSchemaTable.crmd_action
               _App_Action.ListeParam_Init_table_Champs(_dt_ChampRef)

            Case eSchemaTable.crmd_contact
               _App_Contact.ListeParam_Init_table_Champs(_dt_ChampRef)

            Case eSchemaTable.crmd_opport_info
               _App_Opport.ListeParam_Init_table_Champs(_dt_ChampRef)
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Retourne le chemin de la liste des champs à afficher
   ''' </summary>
   ''' <remarks>Laisser privé depuis Reflex 2.5</remarks>
   Private Function Switch_Get_SelectFieldName() As String()
      ' An unrecognised table returns Nothing, so callers must allow for a null array.
      If _Contexte_Cube Then
         Return _App_Cube.ListeParam_Get_SelectFieldName
      Else
         Select Case _Contexte_TableListe
            Case eSchemaTable.crmd_societe
               Return _App_Societe.ListeParam_Get_SelectFieldName

            Case eSchemaTable.crmd_action
               Return _App_Action.ListeParam_Get_SelectFieldName

            Case eSchemaTable.crmd_contact
               Return _App_Contact.ListeParam_Get_SelectFieldName

            Case eSchemaTable.crmd_opport_info
               Return _App_Opport.ListeParam_Get_SelectFieldName

            Case Else
               Return Nothing
         End Select
      End If
   End Function

   ''' <summary>
   ''' chemin pour les axes temporels
   ''' </summary>
   Private Sub Switch_Get_Table_AxesTemporels()
      If _Contexte_Cube Then
         _dt_AxeTemporel = _App_Cube.Get_table_AxeTemporel()
      Else
         ' Outside cubes a new empty typed table is used, so cbo_AxeTemporel binds with no rows.
         _dt_AxeTemporel = New dsCubeConfig.dtCubeAxeTemporelDataTable
      End If
   End Sub

#End Region


End Class
