' Drives the linked fields and screen switching of the company detail form. Department and region
' are resolved from the postal code, and linked contact and group records open in their own detail
' forms or pickers. A pasted SIRET is split across two fields, and external company-register and
' map pages are built from the address and name boxes. After any change to the row's links,
' Champs_Verrouiller_Picker recomputes which side buttons are enabled; most handlers do nothing
' until _FormulaireCharge is True. The ChangementAffichage_ methods rebuild the tab set for one
' screen, using _EcranCourant as both the current-screen marker and, while set to
' ECRAN_CHANGEMENT, a guard against reentrant switches.
Imports System.Windows.Forms
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports ReflexServer
Imports CalreVo.Kernel
Imports CalreVo.Forms

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves department and region for the current row through the shared _App_Geo object, then
    ''' copies the codes into Row_DetailSociete and the labels into the two text boxes. Each target
    ''' is assigned only when its value differs, so unchanged fields are left untouched.
    ''' </summary>
    Private Sub Champs_Charger_DepartementRegion(ByVal p_Chargement_Societe As Boolean)
        With _App_Geo

            ' The IsDBNull test comes first so EstUnPaysFrancais never receives a null country; a
            ' null or non-French country takes the Clear branch, leaving _App_Geo with no
            ' department or region to copy.
            If Not IsDBNull(Row_DetailSociete.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(Row_DetailSociete.cod_pays) = True Then
                .Get_DepartementRegion(Row_DetailSociete.code_postal)
                .Get_DepartementsVoisins(Row_DetailSociete.code_postal)
            Else
                .Clear_DepartementRegion()
            End If

            If Row_DetailSociete.code_departem_fr <> .Cod_departem_fr Then
                Row_DetailSociete.code_departem_fr = .Cod_departem_fr
            End If

            If Row_DetailSociete.code_region_fr <> .Cod_region_fr Then
                Row_DetailSociete.code_region_fr = .Cod_region_fr
            End If

            If txt_Departement.BoxText <> .Lib_departem_fr Then
                txt_Departement.BoxText = .Lib_departem_fr
            End If

            If txt_Region.BoxText <> .Lib_region_fr Then
                txt_Region.BoxText = .Lib_region_fr
            End If

        End With
        ' The department and region buttons depend on the codes just written, so button state is
        ' recomputed only after the row is updated.
        Champs_Verrouiller_Picker()
    End Sub

    ''' <summary>
    ''' Runs on Validated rather than on each selection change, so the layout and geography are
    ''' refreshed once the user leaves the combo. The layout is adapted to the country before
    ''' department and region are reloaded.
    ''' </summary>
    Private Sub cbo_Pays_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Pays.Validated
        If _FormulaireCharge = True Then
            Formulaire_Agencer_Pays()
            Champs_Charger_DepartementRegion(False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the company's main contact in the contact detail form in modification mode. The
    ''' contact form is plugged first, configured next, and shown only if configuration succeeds.
    ''' </summary>
    Private Sub txt_Contact_Principal_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Contact_Principal.LeftButtonClick
        If _FormulaireCharge = False Then Exit Sub
        ' An id of zero or less means no main contact is linked, so there is nothing to open.
        If Row_ComplementSociete.id_contact <= 0 Then Exit Sub

        frmMain.DefInstance.Contact_plug_formulaire_detail()

        With frmDetailContact.DefInstance
            With ._oNavigation
                ' Reset followed by a single Add leaves the navigation list holding exactly this
                ' contact.
                .Reset(0)
                .Add(Row_ComplementSociete.id_contact)
            End With
            ' When configuration returns False the handler exits before
            ' Contact_show_formulaire_detail, so the form is plugged but never displayed.
            If .Formulaire_Configurer(eModeSaisie.Modification, False) = False Then Exit Sub
        End With

        frmMain.DefInstance.Contact_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Same plug, configure, show sequence as the contact link, applied to the group stored on
    ''' Row_DetailSociete; ids of zero or less are ignored.
    ''' </summary>
    Private Sub txt_Groupe_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Groupe.LeftButtonClick
        If _FormulaireCharge = False Then Exit Sub
        If Row_DetailSociete.id_groupe <= 0 Then Exit Sub

        frmMain.DefInstance.Groupe_plug_formulaire_detail()

        With frmDetailGroupe.DefInstance
            With ._oNavigation
                .Reset(0)
                .Add(Row_DetailSociete.id_groupe)
            End With
            If .Formulaire_Configurer(eModeSaisie.Modification) = False Then Exit Sub
        End With

        frmMain.DefInstance.Groupe_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Lets the user choose a group in a modal picker seeded with the group list and the current
    ''' id. Nothing changes if the dialog is not closed with OK.
    ''' </summary>
    Private Sub txt_groupe_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Groupe.RightButtonClick
        If _FormulaireCharge = False Then Exit Sub

        With New frmPickerStandard
            .ds_ListeGroupe = ds_ListeGroupe
            ._Id_Choisi = Row_DetailSociete.id_groupe
            .Formulaire_Configurer(_oBag, eSchemaTable.CRMD_GROUPE)
            .StartPosition = FormStartPosition.CenterParent
            If .ShowDialog() = DialogResult.OK Then
                ' The modification flag is raised only when editing an existing company and the id
                ' really changes; choosing group 15 in place of 12 sets it, re-choosing 12 does
                ' not, and creation mode never sets it.
                If _ModeSaisie = eModeSaisie.Modification AndAlso ._Id_Choisi <> Row_DetailSociete.id_groupe Then
                    _Flag_groupe_modifie = True
                End If
                Row_DetailSociete.id_groupe = ._Id_Choisi
                txt_Groupe.BoxText = ._Lib_Choisi
                ' The group button's enabled state depends on id_groupe, so it is refreshed after
                ' the new id is stored.
                Champs_Verrouiller_Picker()
                ' Returns focus to the form's controls after the modal picker closes.
                Me.Select(True, True)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so the picker is
            ' disposed explicitly whether or not OK was chosen.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Modal NAF code picker fed from the application-wide cached NAF list; on OK the id, code and
    ''' label are copied back to the row and the two boxes.
    ''' </summary>
    Private Sub txt_lib_naf_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Naf.RightButtonClick
        If _FormulaireCharge = False Then Exit Sub

        With New frmPickerNaf
            .ds_ListeNaf = g_AppCache.ds_Naf
            ._Id_Choisi = Row_DetailSociete.id_naf
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterParent
            If .ShowDialog() = DialogResult.OK Then
                ' CShort narrows the chosen id to the row's column type; an id outside the Int16
                ' range would raise an OverflowException here.
                Row_DetailSociete.id_naf = CShort(._Id_Choisi)
                txt_Cod_Naf.BoxText = ._Cod_Choisi
                txt_Lib_Naf.BoxText = ._Lib_Choisi
                Me.Select(True, True)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The left button starts a new mail only when the box holds text; an empty box does nothing.
    ''' </summary>
    Private Sub txt_email_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.LeftButtonClick
        If _FormulaireCharge = False Then Exit Sub

        If txt_email.BoxText.Length > 0 Then
            claMailService.Nouveau_Message(txt_email.BoxText)
        End If
    End Sub

    ''' <summary>
    ''' Opens the site address through claWebClient only when the box is non-empty.
    ''' </summary>
    Private Sub txt_site_web_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_site_web.LeftButtonClick
        If _FormulaireCharge = False Then Exit Sub

        If txt_site_web.BoxText.Length > 0 Then
            claWebClient.Atteindre_URL(txt_site_web.BoxText)
        End If
    End Sub

    ''' <summary>
    ''' Changing the relation type requires the company to be saved first; the change runs only if
    ''' Societe_Saisie_Enregistrer reports success.
    ''' </summary>
    Private Sub txt_type_relation_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_type_relation.RightButtonClick
        If _FormulaireCharge = False Then Exit Sub

        ' Moving focus here makes the control being edited validate, so its pending value is
        ' applied before saving.
        Me.Select(True, True)

        If Societe_Saisie_Enregistrer(True) = True Then
            Societe_Changement_Type_Relation()
        End If

    End Sub

    ''' <summary>
    ''' Intercepts Ctrl+V and Ctrl+X so a full SIRET pasted into the SIREN box is split across both
    ''' fields. The clipboard text is trimmed first; if it is longer than 9 characters, the first 9
    ''' go to the SIREN box and the rest to the end-of-SIRET box. For example, 14 characters give 9
    ''' and 5. Text of 9 characters or fewer is left to the control's normal handling.
    ''' </summary>
    Private Sub txt_Cod_siren_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Cod_siren.KeyDown
        If e.Control = True AndAlso ((e.KeyCode = Keys.V) Or (e.KeyCode = Keys.X)) Then
            If My.Computer.Clipboard.ContainsText = True Then
                Dim l_TempSiret As String = My.Computer.Clipboard.GetText.Trim
                If l_TempSiret.Length > 9 Then
                    Me.txt_Cod_siren.Text = l_TempSiret.Substring(0, 9)
                    Me.txt_Cod_fin_siret.Text = l_TempSiret.Substring(9)
                    ' Marking the key handled stops the default paste from also inserting the
                    ' whole text into the SIREN box.
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Either half of the SIRET being validated re-runs the same SIRET layout logic.
    ''' </summary>
    Private Sub txt_Cod_siren_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cod_siren.Validated
        If _FormulaireCharge = False Then Exit Sub
        Formulaire_Agencer_Siret()
    End Sub

    Private Sub txt_Cod_fin_siret_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cod_fin_siret.Validated
        If _FormulaireCharge = False Then Exit Sub
        Formulaire_Agencer_Siret()
    End Sub

    ''' <summary>
    ''' Recomputes widths and side-button states from the current mode and row. The name box is 20
    ''' pixels narrower in creation mode, which is also the only mode where the duplicates button is
    ''' shown. Each link button is enabled only when its target exists: a positive id, a non-null
    ''' non-empty text, or a code that is neither null nor "0".
    ''' </summary>
    Private Sub Champs_Verrouiller_Picker()
        With Row_DetailSociete

            txt_Societe.SetNewWidth(CInt(IIf(_ModeSaisie = eModeSaisie.Creation, 592, 612)))
            txt_Societe.BoxWidth = CInt(IIf(_ModeSaisie = eModeSaisie.Creation, 453, 473))
            btn_Doublons.Visible = (_ModeSaisie = eModeSaisie.Creation)

            ' The main contact id comes from Row_ComplementSociete, not from the Row_DetailSociete
            ' used by the other checks in this block.
            txt_Contact_Principal.LbtnEnabled = Row_ComplementSociete.id_contact > 0
            txt_Groupe.LbtnEnabled = .id_groupe > 0
            txt_email.LbtnEnabled = Not .IsemailNull AndAlso .email.Length > 0
            txt_site_web.LbtnEnabled = Not .Issite_webNull AndAlso .site_web.Length > 0
            txt_Departement.LbtnEnabled = Not .Iscode_departem_frNull AndAlso .code_departem_fr <> "0"
            txt_Region.LbtnEnabled = Not .Iscode_region_frNull AndAlso .code_region_fr <> "0"
            cbo_Sect_geo.LbtnButtonEnabled = .id_sect_geo > 0

        End With
    End Sub

    ''' <summary>
    ''' Prepares the shared proximity form. An instance is created and initialised with _oBag only
    ''' when none exists, and the three lists used by the form are then handed over on each call.
    ''' The created form is not kept locally, so later access always goes through DefInstance.
    ''' </summary>
    Public Sub Geo_plug_formulaire()
        If frmGeoProxi.DefInstance Is Nothing Then
            With New frmGeoProxi
                .Formulaire_Initialiser(_oBag)
            End With
        End If

        With frmGeoProxi.DefInstance
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeRecents = ds_ListeRecents
            .ds_ListeContact = ds_ListeContact
        End With
    End Sub

    ''' <summary>
    ''' A minimised window is restored instead of shown; BringToFront runs in both cases so the form
    ''' ends up in front.
    ''' </summary>
    Public Sub Geo_show_formulaire()
        With frmGeoProxi.DefInstance
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If

            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Opens the proximity form keyed on one geographic criterion. Callers pass the row column to
    ''' match: "code_departem_fr", "code_region_fr" or "id_sect_geo". The country and sector are
    ''' copied into _App_Geo, whose same object is then passed to the proximity form. A null country
    ''' becomes an empty string. If configuration fails the form stays plugged but is not shown.
    ''' </summary>
    Private Sub Geo_Zoom_Proximite(ByVal p_proximite As String)
        Geo_plug_formulaire()

        With frmGeoProxi.DefInstance
            If IsDBNull(Row_DetailSociete.cod_pays) Then
                _App_Geo.Cod_pays = ""
            Else
                _App_Geo.Cod_pays = Row_DetailSociete.cod_pays
            End If
            _App_Geo.Id_Sect_Geo = Row_DetailSociete.id_sect_geo
            ._App_Geo = _App_Geo
            ._id_societe = Row_DetailSociete.id_societe
            ' The establishment id is always 0 on this path, since the request comes from the
            ' company form.
            ._id_etablissement = 0
            If .Formulaire_Configurer(p_proximite) = False Then
                Exit Sub
            End If
        End With
        Geo_show_formulaire()
    End Sub

    Private Sub txt_departement_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Departement.LeftButtonClick
        If _FormulaireCharge = True Then
            Geo_Zoom_Proximite("code_departem_fr")
        End If
    End Sub

    Private Sub txt_region_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Region.LeftButtonClick
        If _FormulaireCharge = True Then
            Geo_Zoom_Proximite("code_region_fr")
        End If
    End Sub

    Private Sub cbo_sect_geo_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Sect_geo.LeftButtonClick
        If _FormulaireCharge = True Then
            Geo_Zoom_Proximite("id_sect_geo")
        End If
    End Sub
    ''' <summary>
    ''' Email, site and sector edits change whether their side buttons should be active, so button
    ''' state is recomputed once each of them is validated.
    ''' </summary>
    Private Sub txt_xxx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_email.Validated, txt_site_web.Validated, cbo_Sect_geo.Validated
        If _FormulaireCharge = True Then
            Champs_Verrouiller_Picker()
        End If
    End Sub

    Private Sub lnk_societe_com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_societe_com.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_fiche_societe_com()
    End Sub
    ''' <summary>
    ''' A SIREN of exactly 9 characters opens the register page for that number. Otherwise, a
    ''' non-empty company name runs a name search, with the name escaped through
    ''' Uri.EscapeDataString. With neither, nothing opens.
    ''' </summary>
    Private Sub Acces_fiche_societe_com()
        With Row_DetailSociete
            If Not .Iscod_sirenNull AndAlso .cod_siren.Length = 9 Then
                claWebClient.Atteindre_URL("http://www.societe.com/cgi-bin/recherche?rncs=" + .cod_siren)
            ElseIf txt_Societe.BoxText.Length > 0 Then
                Dim l_url As String
                l_url = "http://www.societe.com/cgi-bin/liste?nom=" + System.Uri.EscapeDataString(txt_Societe.BoxText)
                ' The department filter is the first two characters of the postal code; for
                ' example, a postal code of 75008 adds dep=75. Codes shorter than 2 characters add
                ' no filter.
                If txt_Code_postal.BoxText.Length >= 2 Then
                    l_url += "&dep=" + txt_Code_postal.BoxText.Substring(0, 2)
                End If
                claWebClient.Atteindre_URL(l_url)
            End If
        End With
    End Sub

    Private Sub lnk_carto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_carto1.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_viamichelin()
    End Sub

    Private Sub lnk_carto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_carto2.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_mappy()
    End Sub

    ''' <summary>
    ''' Builds the map page from the first address line, the city and the postal code, with address
    ''' and city cleaned by ValideAdresse and ValideVille. Nothing opens when the city is empty.
    ''' </summary>
    Private Sub Acces_viamichelin()
        If txt_Ville.BoxText.Length > 0 Then
            Dim l_adresse As String = "http://www.viamichelin.com/viamichelin/fra/dyn/controller/mapPerformPage?" & _
                                        "strAddress=" & ValideAdresse(txt_Adresse_1.BoxText) & _
                                        "&strCountry=EUR" & _
                                        "&strLocation=" & ValideVille(txt_Ville.BoxText) & _
                                        "&strCP=" & txt_Code_postal.BoxText
            claWebClient.Atteindre_URL(l_adresse)
        End If
    End Sub

    ''' <summary>
    ''' Same inputs and the same empty-city rule as the other map link; address, postal code and
    ''' city are joined with commas.
    ''' </summary>
    Private Sub Acces_mappy()
        If txt_Ville.BoxText.Length > 0 Then
            Dim l_adresse As String = "http://fr.mappy.com/map#d=" & _
                                        ValideAdresse(txt_Adresse_1.BoxText) & "," & _
                                        txt_Code_postal.BoxText & "," & _
                                        ValideVille(txt_Ville.BoxText)
            claWebClient.Atteindre_URL(l_adresse)
        End If
    End Sub

    Private Sub lnk_google_maps_adresse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_adresse.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Adresses()
    End Sub

    Private Sub lnk_google_maps_entreprise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_entreprise.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Entreprises()
    End Sub

    ''' <summary>
    ''' Shows or hides the panel that holds the additional map search links.
    ''' </summary>
    Private Sub pic_Google_Maps_recherches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_google_maps_Recherches.Click
        If _FormulaireCharge = False Then Exit Sub
        pan_google_maps_recherches.Visible = Not pan_google_maps_recherches.Visible
    End Sub

    Private Sub lnk_google_maps_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_ville.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Adresses(p_VilleOnly:=True)
    End Sub

    Private Sub lnk_google_maps_hotels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_hotels.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="HOTELS,+HOTELS-RESTAURANTS")
    End Sub

    Private Sub lnk_google_maps_hotels_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_hotels_ville.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="HOTELS,+HOTELS-RESTAURANTS", p_VilleOnly:=True)
    End Sub

    Private Sub lnk_google_maps_restaurants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_restaurants.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="RESTAURANTS")
    End Sub

    Private Sub lnk_google_maps_restaurants_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_restaurants_ville.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="RESTAURANTS", p_VilleOnly:=True)
    End Sub

    Private Sub lnk_google_maps_location_voitures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_location_voitures.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="LOCATION+D%27AUTOMOBILES:+TOURISME+ET+UTILITAIRES")
    End Sub

    Private Sub lnk_google_maps_location_voitures_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_location_voitures_ville.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Category(p_category:="LOCATION+D%27AUTOMOBILES:+TOURISME+ET+UTILITAIRES", p_VilleOnly:=True)
    End Sub

    Private Sub lnk_google_maps_satellite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_satellite.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Adresses(p_VueSatellite:=True)
    End Sub

    Private Sub lnk_google_maps_satellite_ville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnk_google_maps_satellite_ville.Click
        If _FormulaireCharge = False Then Exit Sub
        Acces_Google_Maps_Adresses(p_VilleOnly:=True, p_VueSatellite:=True)
    End Sub

    ''' <summary>
    ''' Searches a location on the map site. At least a postal code or a city is required; otherwise
    ''' nothing opens. Unless p_VilleOnly is set, both address lines are cleaned and placed in front
    ''' of the city and postal code. FormatUrl then turns spaces into plus signs, and p_VueSatellite
    ''' adds t=h to request the satellite view.
    ''' </summary>
    Private Sub Acces_Google_Maps_Adresses(Optional ByVal p_VilleOnly As Boolean = False, Optional ByVal p_VueSatellite As Boolean = False)
        Dim l_adresse As String = ""
        If txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0 Then
            If p_VilleOnly = False Then
                l_adresse = ValideAdresse(txt_Adresse_1.BoxText) + " " + ValideAdresse(txt_Adresse_2.BoxText)
                If l_adresse.Length > 0 Then
                    l_adresse &= ", "
                End If
            End If
            Dim l_near As String = FormatUrl(l_adresse & ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)
            Dim l_url As String = "http://maps.google.fr/maps?f=q&hl=fr&q=" & l_near & "&om=1"
            If p_VueSatellite = True Then
                l_url &= "&t=h"
            End If
            claWebClient.Atteindre_URL(l_url)
        End If
    End Sub

    ''' <summary>
    ''' Searches for the company by name near its city. Both a name and at least a postal code or a
    ''' city are required. Anything from the first opening parenthesis onwards is dropped: "Dupont
    ''' (Lyon)" becomes "Dupont ", and FormatUrl trims it to "Dupont".
    ''' </summary>
    Private Sub Acces_Google_Maps_Entreprises()
        Dim l_Societe As String = txt_Societe.BoxText
        If txt_Societe.BoxText.Length > 0 AndAlso (txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0) Then
            If l_Societe.Contains("(") Then
                l_Societe = l_Societe.Substring(0, l_Societe.IndexOf("("))
            End If
            Dim l_Entreprise As String = FormatUrl(l_Societe)
            Dim l_near As String = FormatUrl(ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)
            Dim l_url As String = "http://maps.google.fr/maps?f=l&hl=fr&q=" & l_Entreprise & "&near=" & l_near & "&om=1"
            claWebClient.Atteindre_URL(l_url)
        End If
    End Sub

    ''' <summary>
    ''' Searches a business category around the company's location, prefixing the category with
    ''' "category:+". The location is built as in Acces_Google_Maps_Adresses, including the
    ''' p_VilleOnly option, and sent as the near parameter. The same postal code or city requirement
    ''' applies.
    ''' </summary>
    Private Sub Acces_Google_Maps_Category(ByVal p_category As String, Optional ByVal p_VilleOnly As Boolean = False)
        Dim l_adresse As String = ""
        If txt_Code_postal.BoxText.Length > 0 OrElse txt_Ville.BoxText.Length > 0 Then
            Dim l_Categorie As String = "category:+" & p_category
            If p_VilleOnly = False Then
                l_adresse = ValideAdresse(txt_Adresse_1.BoxText) + " " + ValideAdresse(txt_Adresse_2.BoxText)
                If l_adresse.Length > 0 Then
                    l_adresse &= ", "
                End If
            End If
            Dim l_near As String = FormatUrl(l_adresse & ValideVille(txt_Ville.BoxText) & "," & txt_Code_postal.BoxText)
            Dim l_url As String = "http://maps.google.fr/maps?f=l&hl=fr&q=" & l_Categorie & "&near=" & l_near & "&om=1"
            claWebClient.Atteindre_URL(l_url)
        End If
    End Sub

    ''' <summary>
    ''' Trims the text and replaces each space with a plus sign; for example, "saint denis,93200"
    ''' becomes "saint+denis,93200". No other character is encoded.
    ''' </summary>
    Private Function FormatUrl(ByVal p_chaine As String) As String
        Return p_chaine.Trim().Replace(" ", "+")
    End Function

    ''' <summary>
    ''' Reduces an address line to a searchable street. It lower-cases and trims the text and drops
    ''' dots, then blanks it entirely when it starts with "bp" or "zi". It also cuts it before the
    ''' first " bp", "route de" or " zi ". For example, "12, Av. Foch BP 45" becomes "12, av foch bp
    ''' 45" and then "12, av foch". An address beginning with "route de" ends up empty.
    ''' </summary>
    Private Function ValideAdresse(ByVal p_Adresse As String) As String
        p_Adresse = p_Adresse.TrimStart.ToLower()
        p_Adresse = p_Adresse.TrimEnd()
        p_Adresse = p_Adresse.Replace(".", "")
        If p_Adresse.StartsWith("bp") OrElse p_Adresse.StartsWith("zi") Then
            p_Adresse = ""
        End If
        Dim l_index As Integer
        l_index = p_Adresse.IndexOf(" bp")
        If l_index > -1 Then
            If l_index > 0 Then
                p_Adresse = p_Adresse.Substring(0, l_index).TrimEnd()
            Else
                p_Adresse = ""
            End If
        End If
        l_index = p_Adresse.IndexOf("route de")
        If l_index > -1 Then
            p_Adresse = p_Adresse.Substring(0, l_index).TrimEnd()
        End If
        l_index = p_Adresse.IndexOf(" zi ")
        If l_index > -1 Then
            p_Adresse = p_Adresse.Substring(0, l_index).TrimEnd()
        End If
        Return p_Adresse
    End Function

    ''' <summary>
    ''' Reduces a city to its name for searches. It lower-cases and trims the text, turns every
    ''' digit into a space, replaces "cedex" with a space, and trims again. For example, "PARIS
    ''' CEDEX 08" becomes "paris cedex 08", then "paris cedex" after the digits go, then "paris".
    ''' Inner runs of spaces are not collapsed.
    ''' </summary>
    Private Function ValideVille(ByVal p_ville As String) As String
        p_ville = p_ville.TrimStart.ToLower()
        p_ville = p_ville.TrimEnd()
        p_ville = p_ville.Replace("0", " ")
        p_ville = p_ville.Replace("1", " ")
        p_ville = p_ville.Replace("2", " ")
        p_ville = p_ville.Replace("3", " ")
        p_ville = p_ville.Replace("4", " ")
        p_ville = p_ville.Replace("5", " ")
        p_ville = p_ville.Replace("6", " ")
        p_ville = p_ville.Replace("7", " ")
        p_ville = p_ville.Replace("8", " ")
        p_ville = p_ville.Replace("9", " ")
        p_ville = p_ville.Replace("cedex", " ")
        p_ville = p_ville.TrimStart
        Return p_ville.TrimEnd()
    End Function

    ''' <summary>
    ''' The edit commands act only on the focused control. VSTextBox is tested before the standard
    ''' TextBox, and any other control type is ignored.
    ''' </summary>
    Private Sub Edition_Couper()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Cut()
        End If
    End Sub

    Private Sub Edition_Copier()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Copy()
        End If
    End Sub

    Private Sub Edition_Coller()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Paste()
        End If
    End Sub

    Private Sub Edition_SelectionnerTout()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears every menu and toolbar check and hides every context menu, so each screen switch only
    ''' has to turn on its own items. Null entries of the cube arrays are skipped.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        mnu_AllerGeneral.Checked = False
        mnu_AllerContacts.Checked = False
        mnu_AllerEtablis.Checked = False
        mnu_AllerFiliales.Checked = False
        mnu_AllerOpportunites.Checked = False
        mnu_AllerActions.Checked = False
        mnu_AllerPartenaires.Checked = False
        mnu_AllerConcurrents.Checked = False
        For i As Int32 = 0 To ts_btn_Cube.Length - 1
            If mnu_Aller_Cube(i) IsNot Nothing Then
                mnu_Aller_Cube(i).Checked = False
            End If
        Next
        ts_btn_General.Checked = False
        ts_btn_ListeEtablissements.Checked = False
        ts_btn_ListeFiliales.Checked = False
        ts_btn_ListeContact.Checked = False
        ts_btn_ListeOpportunites.Checked = False
        ts_btn_ListeActions.Checked = False
        ts_btn_ListePartenaires.Checked = False
        ts_btn_ListeConcurrents.Checked = False
        For i As Int32 = 0 To ts_btn_Cube.Length - 1
            If ts_btn_Cube(i) IsNot Nothing Then
                ts_btn_Cube(i).Checked = False
            End If
        Next
        mnut_Contacts.Visible = False
        mnut_Etablis.Visible = False
        mnut_Filiales.Visible = False
        mnut_Opportunites.Visible = False
        mnut_Actions.Visible = False
        mnut_Partenaires.Visible = False
        mnut_Concurrents.Visible = False
        mnut_Memo.Visible = False
        mnut_Cube.Visible = False
    End Sub

    ''' <summary>
    ''' Switches to the general screen, which has four tabs and the memo menu. When that screen is
    ''' already current, it only reselects the general tab. While another switch is in progress, the
    ''' call is ignored.
    ''' </summary>
    Private Sub ChangementAffichage_general()
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        If _EcranCourant = ECRAN_GENERAL Then
            ongr_Societe.SelectedTab = ong_General
            Exit Sub
        End If
        ' ECRAN_CHANGEMENT marks the rebuild in progress, so events raised by clearing and
        ' re-adding pages cannot start another switch. The final screen value is set before the
        ' status bar refresh, which then reflects the new screen.
        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' Pages are re-added in display order, since the tab order follows the order of Add
            ' calls.
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            .TabPages.Add(ong_Meta)
            .TabPages.Add(ong_Notes)
            .SelectedTab = ong_General
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnut_Memo.Visible = True
        mnu_AllerGeneral.Checked = True
        _EcranCourant = ECRAN_GENERAL
        Formulaire_Rafraichir_Bar_Statut()
        ts_btn_General.Checked = True
    End Sub

    ''' <summary>
    ''' Creation mode shows only the general and detail tabs, with no memo menu. The call is ignored
    ''' when already in creation or during a switch.
    ''' </summary>
    Private Sub ChangementAffichage_Creation()
        If _EcranCourant = ECRAN_CHANGEMENT Or _EcranCourant = ECRAN_CREATION Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            .SelectedTab = ong_General
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerGeneral.Checked = True
        ts_btn_General.Checked = True
        _EcranCourant = ECRAN_CREATION
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Shows the establishments list alone and selects its first row. The rebuild uses the same
    ''' ECRAN_CHANGEMENT guard as the other screen switches.
    ''' </summary>
    Private Sub ChangementAffichage_etablissements()
        If _EcranCourant = ECRAN_ETABLISSEMENTS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeEtablissements)
            .SelectedTab = ong_ListeEtablissements
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerEtablis.Checked = True
        mnut_Etablis.Visible = True
        ts_btn_ListeEtablissements.Checked = True
        ' The new-establishment button is disabled only when the profile grants none of the three
        ' entry rights; any single right enables it.
        If g_AppProfil.TestRegistre("autorisation_saisie_suspect") = False And g_AppProfil.TestRegistre("autorisation_saisie_prospect") = False And g_AppProfil.TestRegistre("autorisation_saisie_client") = False Then
            btn_ts_Etablis_Nouveau.Enabled = False
        Else
            btn_ts_Etablis_Nouveau.Enabled = True
        End If
        gri_ListeEtablis.Select(0)

        _EcranCourant = ECRAN_ETABLISSEMENTS
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Shows the subsidiaries list alone, with its menu and toolbar button checked. Unlike the
    ''' other list screens, no grid row is preselected here.
    ''' </summary>
    Private Sub ChangementAffichage_filiales()
        If _EcranCourant = ECRAN_FILIALES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeFiliales)
            .SelectedTab = ong_ListeFiliales
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerFiliales.Checked = True
        mnut_Filiales.Visible = True
        _EcranCourant = ECRAN_FILIALES
        Formulaire_Rafraichir_Bar_Statut()
        ts_btn_ListeFiliales.Checked = True
    End Sub

    ''' <summary>
    ''' Shows the contacts list alone and selects its first row; the call is ignored when already on
    ''' that screen or during a switch.
    ''' </summary>
    Private Sub ChangementAffichage_Contacts()
        If _EcranCourant = ECRAN_CONTACTS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeContacts)
            .SelectedTab = ong_ListeContacts
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerContacts.Checked = True
        mnut_Contacts.Visible = True
        ts_btn_ListeContact.Checked = True
        gri_ListeContact.Select(0)
        _EcranCourant = ECRAN_CONTACTS
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Shows the opportunities list alone and selects its first row, following the same guard and
    ''' reset sequence.
    ''' </summary>
    Private Sub ChangementAffichage_Opportunités()
        If _EcranCourant = ECRAN_OPPORTUNITES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeOpportunites)
            .SelectedTab = ong_ListeOpportunites
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerOpportunites.Checked = True
        mnut_Opportunites.Visible = True
        ts_btn_ListeOpportunites.Checked = True
        gri_ListeOpport.Select(0)
        _EcranCourant = ECRAN_OPPORTUNITES
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Shows the actions list alone and selects its first row, following the same guard and reset
    ''' sequence.
    ''' </summary>
    Private Sub ChangementAffichage_Actions()
        If _EcranCourant = ECRAN_ACTIONS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeActions)
            .SelectedTab = ong_ListeActions
            .ResumeLayout()
        End With

        ChangementAffichage_Init()
        mnu_AllerActions.Checked = True
        mnut_Actions.Visible = True
        ts_btn_ListeActions.Checked = True
        gri_ListeAction.Select(0)
        _EcranCourant = ECRAN_ACTIONS
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Shows the partners list alone and selects its first row, following the same guard and reset
    ''' sequence.
    ''' </summary>
    Private Sub ChangementAffichage_Partenaires()
        If _EcranCourant = ECRAN_PARTENAIRES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListePartenaires)
            .SelectedTab = ong_ListePartenaires
            .ResumeLayout()
        End With
        ChangementAffichage_Init()
        mnu_AllerPartenaires.Checked = True
        mnut_Partenaires.Visible = True
        ts_btn_ListePartenaires.Checked = True
        gri_ListePart.Select(0)
        _EcranCourant = ECRAN_PARTENAIRES
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

End Class
