' Applies per-profile field restrictions to a Windows Forms screen and can undo them. The abstract
' base reads the profile's field rows for one record type and builds an empty restriction table
' and a restriction-to-control table. Each subclass then fills the restriction list with
' consecutive ids and maps form controls to it from the form's Liste_Habilitations property.
' AppliqueRestrictionFormulaire turns each restriction's habilitation level into property changes
' on named controls, and each change goes through Controle_Modification_Habilitation, which keeps
' the previous value in _lstModificationControle. RestaureRestrictionFormulaire writes those saved
' values back and empties the list, which then records only the changes made by the next apply.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports CalreVo.Kernel
Imports System.Windows.Forms

Public MustInherit Class claAppProfilChamp
    ''' <summary>
    ''' _dtHabilitations holds one row per restriction (Byte id, label, opt_invisible flag).
    ''' _dtHabilitationsControles links a restriction id to control names. _dtChamps holds the
    ''' profile's field rows for this record type, read through num_champ, id_type_relation and
    ''' habilitation.
    ''' </summary>
    Protected _dtHabilitations As DataTable
    Protected _dtHabilitationsControles As DataTable
    Protected _dtChamps As DataTable
    ''' <summary>
    ''' _frmParent is the form searched for controls; AppliqueRestrictionFormulaire replaces it when
    ''' it is given a non-Nothing form.
    ''' </summary>
    Protected _frmParent As System.Windows.Forms.Form
    Private _dsProfils As ReflexClient.StorageArea.dsProfil1
    Private _claAppProfil As ReflexClient.AppLayer.claAppProfil
    Private _IdProfil As Integer
    Protected _IdFiche As Integer 'valeur de la fiche
    ''' <summary>
    ''' _IndiceNumerotation is the first restriction id a subclass assigns; the ids then go up by
    ''' one per row.
    ''' </summary>
    Protected _IndiceNumerotation As Integer
    ''' <summary>
    ''' Records every property change made by AppliqueRestrictionFormulaire, in order, so
    ''' RestaureRestrictionFormulaire can put the previous values back.
    ''' </summary>
    Protected _lstModificationControle As List(Of Controle_Modification_Habilitation)

#Region "Accesseurs"
    ''' <summary>
    ''' Exposes the profile loader; setting it after construction does not change _dtChamps, which
    ''' is read only once in the constructor.
    ''' </summary>
    Public Property AppProfil() As claAppProfil
        Get
            Return _claAppProfil
        End Get
        Set(ByVal Value As claAppProfil)
            _claAppProfil = Value
        End Set
    End Property

#End Region

#Region "Constructeurs"
    ''' <summary>
    ''' The steps run in a fixed order: the profile fields are read first, the two restriction
    ''' tables are created next, and only then does Initialise_Restrictions fill them, because the
    ''' overrides add rows to those tables. The override runs while the base constructor is still
    ''' executing, before any derived constructor body, so it can rely only on the base fields set
    ''' here.
    ''' </summary>
    Public Sub New(ByVal p_IdProfil As Integer, ByVal p_Indice As Integer, ByVal p_idFiche As Integer, ByRef p_frmParent As Form)
        _IdProfil = p_IdProfil
        _IdFiche = p_idFiche 'I:Etab, 
        _IndiceNumerotation = p_Indice
        _frmParent = p_frmParent
        _lstModificationControle = New List(Of Controle_Modification_Habilitation)

        f_Lecture_Profil_Champ()
        f_Initialise_DataTables()
        Initialise_Restrictions()
    End Sub

    ''' <summary>
    ''' Overrides add the restriction rows and their control links; a False result reports a failed
    ''' step.
    ''' </summary>
    Public MustOverride Function Initialise_Restrictions() As Boolean

#End Region
#Region "Fonctions"

    Public Function GetListeRestrictions() As DataTable
        Return _dtHabilitations
    End Function
    ''' <summary>
    ''' Returns a copy of the control links. With the default -1 it copies every row; otherwise it
    ''' copies only rows whose id_restriction equals the given id, e.g. 101 gives the controls
    ''' linked to the second Etablissement restriction.
    ''' </summary>
    Public Function GetListeRestrictionControles(Optional ByVal p_idRestriction As Integer = (-1)) As DataTable
        Dim dv As DataView = New DataView(_dtHabilitationsControles)
        If p_idRestriction <> (-1) Then
            dv.RowFilter = "id_restriction  = " + p_idRestriction.ToString
        End If
        Return dv.ToTable
    End Function

    ''' <summary>
    ''' Undoes the recorded changes in the order they were recorded, then clears the list, so a
    ''' second call does nothing; the form and relation-type arguments are not used.
    ''' </summary>
    Public Function RestaureRestrictionFormulaire(ByRef p_frmParent As System.Windows.Forms.Form, ByVal p_IdTypeRelation As Integer) As Boolean
        For Each vModif As Controle_Modification_Habilitation In _lstModificationControle
            vModif.Retaure_Valeur()
        Next
        _lstModificationControle.Clear()
    End Function
    ''' <summary>
    ''' For each restriction, picks a habilitation level from the profile fields and applies it to
    ''' every linked control: 0 leaves the control alone, 1 makes it read-only or disabled, and 2
    ''' hides it. Passing p_Inverse restores the previous state instead and returns True without
    ''' applying anything.
    ''' </summary>
    Public Function AppliqueRestrictionFormulaire(ByRef p_frmParent As System.Windows.Forms.Form, ByVal p_IdTypeRelation As Integer, Optional ByVal p_Inverse As Boolean = False) As Boolean
        ' A non-Nothing form replaces _frmParent, so later searches by f_TrouveControle look in
        ' this form.
        If Not p_frmParent Is Nothing Then
            _frmParent = p_frmParent
        End If
        If p_Inverse Then
            RestaureRestrictionFormulaire(p_frmParent, p_IdTypeRelation)
            Return True
        End If
        For Each vRow As DataRow In _dtHabilitations.Rows
            Dim vCtr As System.Windows.Forms.Control


            ' The field rows are sorted by id_type_relation ascending and the last matching row
            ' wins, so a row for the given relation type overrides the generic row with type 0.
            ' Example: rows (type 0, level 1) and (type 2, level 2) give level 2 for relation type
            ' 2 and level 1 for relation type 5; with no matching row the level stays 0.
            Dim vHab As Integer = 0
            For Each vRowChp As DataRow In _dtChamps.Select("num_champ = " & vRow("id"), "id_type_relation ASC")
                If p_IdTypeRelation = vRowChp("id_type_relation") Or vRowChp("id_type_relation") = 0 Then
                    vHab = vRowChp("habilitation")
                End If
            Next
            ' A level of 0, including the no-match case, skips the restriction entirely.
            If vHab <> 0 Then 'visibilité
                ' Control names come from the links built by
                ' Creation_Restriction_Control_Generique; a name with no matching control on the
                ' form is skipped.
                For Each vRowFld As DataRow In GetListeRestrictionControles(vRow("id")).Rows
                    vCtr = Nothing
                    vCtr = f_TrouveControle(vRowFld("controle"))
                    If Not vCtr Is Nothing Then 'visibilité
                        Select Case vHab

                            Case 0 'modification
                                Continue For
                            ' Read-only handling depends on the exact runtime type name, so a
                            ' subclass of these controls, or any other control type, is left
                            ' unchanged at level 1.
                            Case 1 'lecture
                                ' The three text box types get ReadOnly set to True and
                                ' LbtnEnabled and RbtnEnabled set to False; each change is
                                ' recorded separately, so a restore undoes all three.
                                If vCtr.GetType.FullName = "CalreVo.Controls.VSTextBox" _
                                Or vCtr.GetType.FullName = "CalreVo.Controls.VSPhoneTextBox" _
                                Or vCtr.GetType.FullName = "CalreVo.Controls.VSEmailTextBox" Then
                                    Try
                                        f_AjouteRestriction_Propriete(vCtr, "ReadOnly", True)
                                        f_AjouteRestriction_Propriete(vCtr, "LbtnEnabled", False)
                                        f_AjouteRestriction_Propriete(vCtr, "RbtnEnabled", False)
                                        Continue For
                                    Catch ex As Exception
                                        Continue For
                                    End Try
                                End If
                                If vCtr.GetType.FullName = "CalreVo.Controls.VSComboBox" Then
                                    Try
                                        f_AjouteRestriction_Propriete(vCtr, "Enabled", False)
                                        Continue For
                                    Catch ex As Exception
                                    End Try
                                ElseIf vCtr.GetType.FullName = "System.Windows.Forms.Button" Then
                                    f_AjouteRestriction_Propriete(vCtr, "Enabled", False)
                                    Continue For
                                End If
                            ' Level 2 hides any control type. The saved value for Visible is
                            ' always True, so restoring makes the control visible even if it was
                            ' hidden before.
                            Case 2 'invisibilité
                                f_AjouteRestriction_Propriete(vCtr, "Visible", False)
                        End Select
                    End If
                Next

            End If

        Next
    End Function

    ''' <summary>
    ''' Both tables start empty here. The Byte id columns limit restriction ids and link ids to 0
    ''' through 255, and rows that do not set opt_invisible get True from the column default.
    ''' </summary>
    Private Sub f_Initialise_DataTables()
        _dtHabilitations = New DataTable("Restrictions")
        _dtHabilitationsControles = New DataTable("RestrictionscControles")
        _dtHabilitations.Columns.Add("id", System.Type.GetType("System.Byte"))
        _dtHabilitations.Columns.Add("libelle", System.Type.GetType("System.String"))
        _dtHabilitations.Columns.Add("opt_invisible", System.Type.GetType("System.Boolean"))
        _dtHabilitations.Columns.Item("opt_invisible").DefaultValue = True
        _dtHabilitationsControles.Columns.Add("id", System.Type.GetType("System.Byte"))
        _dtHabilitationsControles.Columns.Add("id_restriction", System.Type.GetType("System.Byte"))
        _dtHabilitationsControles.Columns.Add("controle", System.Type.GetType("System.String"))
    End Sub
    ''' <summary>
    ''' Loads the profile detail into a new dsProfil1 and keeps only the profile field rows whose
    ''' id_table equals _IdFiche.
    ''' </summary>
    Private Sub f_Lecture_Profil_Champ()
        _dsProfils = New ReflexClient.StorageArea.dsProfil1

        ' _claAppProfil is always Nothing here, because the constructor calls this before
        ' AppProfil can be set. If the fill fails, the method exits with _dtChamps left as
        ' an empty table with the profile field columns.
        If _claAppProfil Is Nothing Then
            _claAppProfil = New ReflexClient.AppLayer.claAppProfil
            If Not _claAppProfil.Fill_Detail_Profil(_dsProfils, _IdProfil) Then
                _dtChamps = _dsProfils.crmp_profil_champ.Clone
                Exit Sub
            End If
        End If
        ' ToTable copies the filtered rows into a separate table, so later changes to the dataset
        ' do not reach _dtChamps.
        Dim dv As DataView = New DataView(_dsProfils.crmp_profil_champ)
        dv.RowFilter = "id_table = " + _IdFiche.ToString
        _dtChamps = dv.ToTable

    End Sub
    'Petite moulinette qui recherche un control par son nom dans le conteneur
    Private Function f_TrouveControle(ByVal p_NomControle As String, Optional ByRef p_ctrl As Control = Nothing) As Control
        ' Searches depth first from the form, or from p_ctrl when given, descending into any child
        ' that has its own controls, and returns the first control whose Name matches. With no
        ' form or no match it returns Nothing.
        If _frmParent Is Nothing Then Exit Function
        If p_ctrl Is Nothing Then p_ctrl = _frmParent
        Dim c As System.Windows.Forms.Control
        For Each c In p_ctrl.Controls
            If c.Name = p_NomControle Then
                Return c
            ElseIf c.Controls.Count > 0 Then
                Dim c1 As Control
                c1 = f_TrouveControle(p_NomControle, c)
                If Not c1 Is Nothing Then
                    Return c1
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Fills the control links from the form's own public Liste_Habilitations property, read
    ''' through reflection; DeclaredOnly means a property inherited from a base form is not found.
    ''' Without a form it returns True and adds nothing. It returns False for a missing property, a
    ''' value that is not a List(Of claStoElement), a Nothing list, or a failure while adding rows.
    ''' </summary>
    Public Function Creation_Restriction_Control_Generique() As Boolean
        If _frmParent Is Nothing Then Return True
        Try
            Dim vLstElement As List(Of claStoElement) = Nothing
            Dim vProp As PropertyInfo = _frmParent.GetType.GetProperty("Liste_Habilitations", BindingFlags.InvokeMethod Or BindingFlags.GetProperty Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If vProp Is Nothing Then Return False
            vLstElement = CType(vProp.GetValue(_frmParent, Nothing), List(Of claStoElement))

            Dim vNewrow As DataRow
            ' vCpt starts at 0 by default, so link ids run 0, 1, 2 in list order. Past 255 the
            ' Byte column rejects the value, and the method returns False with the earlier rows
            ' kept.
            Dim vCpt As Integer
            For Each clastele As claStoElement In vLstElement
                vNewrow = _dtHabilitationsControles.NewRow
                vNewrow("id") = vCpt
                ' Each element's Id names the restriction, and its Libelle gives the control name
                ' that f_TrouveControle searches for.
                vNewrow("id_restriction") = clastele.Id
                vNewrow("controle") = clastele.Libelle
                _dtHabilitationsControles.Rows.Add(vNewrow)
                vCpt = vCpt + 1
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Applies one property change and records it even when the change failed, so a restore also
    ''' revisits it.
    ''' </summary>
    Private Function f_AjouteRestriction_Propriete(ByVal p_ctrl As Control, ByVal p_strPropriete As String, ByVal p_Val As Object) As Boolean
        Dim vCtrlMod As New Controle_Modification_Habilitation
        vCtrlMod.Positionne_Propriete(p_ctrl, p_strPropriete, p_Val)
        _lstModificationControle.Add(vCtrlMod)
    End Function

#End Region
End Class
''' <summary>
''' Holds one property change on a control together with the value to put back. Positionne_Propriete
''' saves the old value and applies the new one, and Retaure_Valeur writes the saved value back.
''' </summary>
Public Class Controle_Modification_Habilitation
    Private _strFonction As String
    Private _objValeur As Object
    Private _ctrlControl As Control
    Private _EstPropriete As Boolean
    Public Sub New()
        _strFonction = ""
        _objValeur = Nothing
        _ctrlControl = Nothing
        _EstPropriete = False
    End Sub
    ''' <summary>
    ''' Visible and Enabled are set directly; any other name is read and written through reflection
    ''' on the control's public instance property. The method returns False when the change throws,
    ''' for instance when the property does not exist, but the control and name are still stored.
    ''' </summary>
    Public Function Positionne_Propriete(ByRef p_Ctrl As Control, ByVal p_NomPropriete As String, ByVal p_Val As Object) As Boolean
        _EstPropriete = True
        _ctrlControl = p_Ctrl
        _strFonction = p_NomPropriete
        Try
            Select Case p_NomPropriete
                Case "Visible"
                    _objValeur = True
                    p_Ctrl.Visible = p_Val
                Case "Enabled"
                    _objValeur = p_Ctrl.Enabled
                    p_Ctrl.Enabled = p_Val
                Case Else
                    Dim vProp As PropertyInfo = p_Ctrl.GetType.GetProperty(p_NomPropriete, BindingFlags.InvokeMethod Or BindingFlags.GetProperty Or BindingFlags.SetProperty Or BindingFlags.Public Or BindingFlags.Instance)
                    _objValeur = vProp.GetValue(_ctrlControl, Nothing)
                    vProp.SetValue(_ctrlControl, p_Val, Nothing)
            End Select


        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Writes the saved value back using the same three cases as Positionne_Propriete; any
    ''' exception returns False and leaves the control as it is.
    ''' </summary>
    Private Function Restaure_Propriete() As Boolean
        Try
            Select Case _strFonction
                Case "Visible"
                    _ctrlControl.Visible = _objValeur
                Case "Enabled"
                    _ctrlControl.Enabled = _objValeur
                Case Else
                    Dim vProp As PropertyInfo = _ctrlControl.GetType.GetProperty(_strFonction, BindingFlags.InvokeMethod Or BindingFlags.GetProperty Or BindingFlags.Public Or BindingFlags.Instance)
                    vProp.SetValue(_ctrlControl, _objValeur, Nothing)
            End Select


        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Public Function Positionne_Methode(ByRef p_Ctrl As Control, ByVal p_NomPropriete As String, ByVal p_Val As Object) As Boolean
        _EstPropriete = False

        Return True
    End Function
    Private Function Restaure_Methode() As Boolean

        Return True
    End Function
    ''' <summary>
    ''' Writes a value back only for changes recorded through Positionne_Propriete; otherwise it
    ''' returns True with no change.
    ''' </summary>
    Public Function Retaure_Valeur() As Boolean
        If Not _EstPropriete Then
            Return True
        Else
            Return Restaure_Propriete()
        End If
    End Function
End Class


Public Class claAppProfilChampEtablissement
    Inherits claAppProfilChamp


    'Restrictions
    Public Sub New(ByVal p_IdProfil As Integer, ByVal p_FrmParent As System.Windows.Forms.Form)
        ' Numbering starts at 100 and the field rows are filtered on id_table 3, so this screen's
        ' restriction ids (100 to 110) do not overlap the Societe ids (0 to 22).
        MyBase.New(p_IdProfil, 100, 3, p_FrmParent)
    End Sub
    ''' <summary>
    ''' Builds the restriction rows before the control links, stopping at the first step that
    ''' returns False.
    ''' </summary>
    Public Overrides Function Initialise_Restrictions() As Boolean
        If Creation_Restrictions() = False Then Return False
        If Creation_Restrictions_Control() = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Adds eleven restrictions with consecutive ids from _IndiceNumerotation, 100 to 110. Only the
    ''' first two set opt_invisible to False; the rest keep the default True. Labels come from
    ''' g_Local.GetText.
    ''' </summary>
    Private Function Creation_Restrictions() As Boolean
        Dim vCpt As Integer = _IndiceNumerotation
        Dim vRow As DataRow
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0288", "Dénomination sociale")
        vRow("opt_invisible") = False
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0251", "Adresse")
        vRow("opt_invisible") = False
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0290", "Téléphones, fax, emails")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0291", "Secteur géographique")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0309", "Type d'établissement")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0310", "Code ERP établissement")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0301", "Mode de réglement et échéance")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0094", "Contacts")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0305", "Code SIRET")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0307", "Effectif")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0297", "Ambiance")
        _dtHabilitations.Rows.Add(vRow)
        Return True
    End Function
    ''' <summary>
    ''' Both subclasses share the base link builder, so the form must declare Liste_Habilitations
    ''' itself.
    ''' </summary>
    Private Function Creation_Restrictions_Control() As Boolean
        Return Creation_Restriction_Control_Generique()
    End Function

End Class
Public Class claAppProfilChampSociete
    Inherits claAppProfilChamp

    'Restrictions
    Public Sub New(ByVal p_IdProfil As Integer, ByRef p_FrmParent As System.Windows.Forms.Form)
        ' Numbering starts at 0 and the field rows are filtered on id_table 1.
        MyBase.New(p_IdProfil, 0, 1, p_FrmParent)
    End Sub
    ''' <summary>
    ''' Runs the same two steps as the Etablissement version, in the same order.
    ''' </summary>
    Public Overrides Function Initialise_Restrictions() As Boolean
        If Creation_Restrictions() = False Then Return False
        If Creation_Restrictions_Control() = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Adds twenty-three restrictions with ids 0 to 22. Dénomination sociale and Adresse set
    ''' opt_invisible to False; the rest keep the default True.
    ''' </summary>
    Private Function Creation_Restrictions() As Boolean
        Dim vCpt As Integer = _IndiceNumerotation
        Dim vRow As DataRow
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0288", "Dénomination sociale")
        vRow("opt_invisible") = False
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0017", "Groupe")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0289", "Mémo groupe")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0251", "Adresse")
        vRow("opt_invisible") = False
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0290", "Téléphones, fax, emails")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0291", "Secteur géographique")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0292", "Validité")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0293", "Dernier état")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0294", "Catégorie")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0295", "Secteur d'activité")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0296", "Mémo secteur d'activité")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0297", "Ambiance")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0298", "Potentiel")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0299", "Commerciaux")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0300", "Correspondant interne")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0301", "Mode de réglement et échéance")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0302", "Forme juridique")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0303", "Origine contact")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0304", "Mémo origine contact")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0305", "Code SIRET")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0306", "Code NAF")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0307", "Effectif")
        _dtHabilitations.Rows.Add(vRow)
        vCpt = vCpt + 1
        vRow = _dtHabilitations.NewRow
        vRow("id") = vCpt
        vRow("libelle") = g_Local.GetText("_#0308", "Infos financières")
        _dtHabilitations.Rows.Add(vRow)

        Return True
    End Function
    Private Function Creation_Restrictions_Control() As Boolean
        Return Creation_Restriction_Control_Generique()
    End Function

End Class
