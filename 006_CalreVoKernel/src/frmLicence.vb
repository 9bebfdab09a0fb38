' A modal dialog that shows one licence from a licence manager: product, version, environment, the
' workstation key split into five groups, and the permanent and temporary activation keys with
' their status. On load it localises every caption, then fills the data fields from the licence
' and the manager. The two key buttons open an activation-key dialog on the matching key, then
' reload the display if the manager reports a change. The new-licence button opens the same dialog
' with no licence or key, and closes this form once the manager reports a changed licence.
Imports System.Windows.Forms

Public Class frmLicence
   ''' <summary>
   ''' Shared with the key dialogs opened from here; its DescriptionModifiee and LicenceModifiee
   ''' flags decide whether this form reloads or closes after a dialog returns.
   ''' </summary>
   private _oLicenceManager As ClaLicenceManagerRoot
   private _oLicence        As ClaLicence
   ''' <summary>
   ''' Permanent (_oCAP) and temporary (_oCAT) activation keys found by Licence_Charger; Nothing
   ''' when the licence has no such key, which also hides the matching edit button.
   ''' </summary>
   private _oCAP            As ClaCleActivation
   private _oCAT            As ClaCleActivation
   private _oLocal          As ClaLocalisation = new ClaLocalisation("calrevo.kernel")
   ''' <summary>
   ''' Enables btn_Licence and is passed on to the key-editing dialog.
   ''' </summary>
   private _Mode_Modification As Boolean
   private _Texte_Application As String = ""

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Only stores the references; nothing is read from them until the Load event, so they must be
    ''' set up before the form is shown.
    ''' </summary>
    Public Sub New(ByRef p_LicenceManager As ClaLicenceManagerRoot, _
                   ByRef p_Licence   As ClaLicence, _
                   p_Texte_Application As String, _
                   p_Mode_Modification As Boolean)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        _oLicenceManager = p_LicenceManager
        _oLicence = p_Licence
        _Mode_Modification = p_Mode_Modification
        _Texte_Application = p_Texte_Application
    End Sub

#End Region

    private Sub frmMain_KeyDown( byval sender As System.Object, _
                                byVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
       ' Setting DialogResult closes a form shown with ShowDialog, exactly as the Close button
       ' does.
       If e.KeyCode = Keys.Escape Then Me.DialogResult = DialogResult.Cancel
   End Sub

    private Sub frmLicenceClient_Load(  byVal sender As Object, _
                                        byVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set first; Formulaire_Configurer then fills the data labels.
        Formulaire_Localiser
        Formulaire_Configurer
    End Sub

    private Sub Formulaire_Localiser()
        Text                  = _oLocal.GetText("_#0220", "Détail de la licence")
        lbl_lib_Produit.Text  = _oLocal.GetText("_#0221", "Produit") &" :"
        lbl_Lib_Version.Text  = _oLocal.GetText("_#0031", "Version") &" :"
        lbl_Lib_CRCE.Text     = _oLocal.GetText("_#0222", "Environnement") &" :"
        lbl_CP.Text           = _oLocal.GetText("_#0089", "Clé Poste") &" :"
        lbl_Lib_Desc_P.Text   = _oLocal.GetText("_#0060", "Permanente") & " :"
        lbl_Lib_Desc_T.Text   = _oLocal.GetText("_#0223", "Temporaire") & " :"
        lbl_lib_CA.Text       = _oLocal.GetText("_#0224", "Licence") &" :"
        lbl_Lib_Validite.Text = _oLocal.GetText("_#0203", "Validité") &" :"

        lbl_Message.Text      = _oLocal.GetText("_#0196", "Statut de la licence") &" :"

        btn_Licence.Text      = _oLocal.GetText("_#0198", "Nouvelle licence")
        btn_Fermer.Text        = _oLocal.GetText("_#0005", "Fermer")

  End Sub

    private Sub Formulaire_Configurer()
        ' The form keeps its own icon when the manager supplies none.
        if _oLicenceManager.Icon IsNot Nothing Then Icon = _oLicenceManager.Icon
        Me.lbl_App.Text = _Texte_Application
        CP_Charger
        Licence_Charger
        btn_Licence.Enabled = _Mode_Modification
    End Sub

    private Sub CP_Charger()
        Dim i_CP  As String
        Dim c_CP()  As String
        Dim c_Sep() As Char = {"-"c}
        i_CP = _oLicenceManager.ClePoste.CP
        c_CP = i_CP.Split(c_Sep)
        ' The key must split into exactly five groups: "AB-CD-EF-GH-IJ" gives indices 0 to 4, so
        ' UBound is 4. Four groups (UBound 3) or six (UBound 5) blank all five labels rather than
        ' show a partial key.
        if UBound(c_CP) = 4 then
            lbl_cp0.Text = c_CP(0)
            lbl_cp1.Text = c_CP(1)
            lbl_cp2.Text = c_CP(2)
            lbl_cp3.Text = c_CP(3)
            lbl_cp4.Text = c_CP(4)
        Else
            lbl_cp0.Text = ""
            lbl_cp1.Text = ""
            lbl_cp2.Text = ""
            lbl_cp3.Text = ""
            lbl_cp4.Text = ""
        End If
    End Sub

    private Sub Licence_Charger()
        Me.lbl_Produit.Text = _oLicence.Nom_Produit
        Me.lbl_Version.Text = _oLicence.Nom_Version
        Me.lbl_CRCE.Text    = _oLicence.LIC_CRCE
        ' Both keys are cleared and looked up again, so a reload after an edit reflects the
        ' licence's current keys.
        _oCAT = Nothing: _oCAP = Nothing
        ' The false-flag result is shown in the permanent fields and the true-flag result in the
        ' temporary fields.
        _oCAP = _oLicence.Chercher_CA(1,false)
        _oCAT = _oLicence.Chercher_CA(1,true)
        if _oCAP isNot Nothing Then
            Me.lbl_Desc_P.Text    = _oCAP.Description
            Me.lbl_Validite_P.Text = _oCAP.Texte_Statut
            ' Accepted keys are highlighted. Other states reset to the system colour so that a
            ' highlight left by an earlier load does not persist.
            if _oCAP.Acceptee then
                Me.lbl_Desc_P.BackColor = Color.LemonChiffon
                Me.lbl_Validite_P.BackColor = Color.LemonChiffon
            Else
                Me.lbl_Desc_P.BackColor = System.Drawing.SystemColors.Control
                Me.lbl_Validite_P.BackColor = System.Drawing.SystemColors.Control
            End If
            ' The edit button is shown only when a key exists, because Formulaire_Modifier_CA
            ' hands that key to the dialog.
            btn_CA_Perm.Visible = true
        Else
            Me.lbl_Desc_P.Text    = "< " & _oLocal.GetText("_#0225", "Pas de licence") & " >"
            Me.lbl_Validite_P.Text = ""
            Me.lbl_Desc_P.BackColor = System.Drawing.SystemColors.Control
            Me.lbl_Validite_P.BackColor = System.Drawing.SystemColors.Control
            btn_CA_Perm.Visible    = false
        End If

        if _oCAT isNot nothing Then
            Me.lbl_Desc_T.Text     = _oCAT.Description
            Me.lbl_Validite_T.Text  = _oCAT.Texte_Statut
            if _oCAT.Acceptee then
                Me.lbl_Desc_T.BackColor = Color.LemonChiffon
                Me.lbl_Validite_T.BackColor = Color.LemonChiffon
            Else
                Me.lbl_Desc_T.BackColor = System.Drawing.SystemColors.Control
                Me.lbl_Validite_T.BackColor = System.Drawing.SystemColors.Control
            End If
            btn_CA_Temp.Visible    = true
        Else
            Me.lbl_Desc_T.Text    = "< " & _oLocal.GetText("_#0225", "Pas de licence") & " >"
            Me.lbl_Validite_T.Text = ""
            Me.lbl_Desc_T.BackColor = System.Drawing.SystemColors.Control
            Me.lbl_Validite_T.BackColor = System.Drawing.SystemColors.Control
            btn_CA_Temp.Visible    = false
        End If

        Me.lbl_Retour.Text = _oLicence.Texte_Statut
        ' The error message goes on its own line, and only when it is non-empty.
        if _oLicence.Message_Erreur.Length > 0 Then Me.lbl_Retour.Text &= VbCrLf & _oLicence.Message_Erreur
    End Sub

    private Sub Formulaire_Modifier_CA( p_Temporaire As Boolean)
        Dim v_Formulaire As frmCleActivation
        if p_Temporaire Then
            v_Formulaire = new frmCleActivation(_oLicenceManager, _oLicence, _oCAT, _Texte_Application, _Mode_Modification)
        Else
            v_Formulaire = new frmCleActivation(_oLicenceManager, _oLicence, _oCAP, _Texte_Application, _Mode_Modification)
        End If
        ' Formulaire_Configurer is called before the dialog is shown. Dispose is needed afterwards
        ' because a form closed from ShowDialog is hidden rather than disposed.
        v_Formulaire.Formulaire_Configurer
        v_Formulaire.ShowDialog()
        v_Formulaire.Dispose()
        ' The display is refreshed only when the manager flags a change, so cancelling the dialog
        ' leaves the current labels as they are.
        if _oLicenceManager.DescriptionModifiee orElse _
           _oLicenceManager.LicenceModifiee     Then Licence_Charger
    End Sub

    private Sub Formulaire_Creer_CA()
        ' A new licence starts from no licence and no key, with modification mode off.
        Dim v_Formulaire As frmCleActivation = new frmCleActivation(_oLicenceManager, nothing, Nothing, _Texte_Application, false)
        v_Formulaire.Formulaire_Configurer
        v_Formulaire.ShowDialog()
        v_Formulaire.Dispose()
        ' This form closes rather than reloads, since its _oLicence still refers to the licence
        ' shown before the change.
        if _oLicenceManager.LicenceModifiee Then Me.Close
    End Sub

    private Sub btn_Fermer_Click(byVal sender As Object, byVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    private sub btn_CopierCP_Click(byVal sender As Object, byVal e As System.EventArgs) Handles btn_CopierCP.Click
        ' Copies the whole key, hyphens included, from the licence's own ClePoste, whereas the
        ' labels are filled from the manager's ClePoste.
        Clipboard.SetDataObject(_oLicence.ClePoste.CP)
    End Sub

    private Sub btn_CA_Perm_Click(byVal sender As System.Object, byVal e As System.EventArgs) Handles btn_CA_Perm.Click
        Formulaire_Modifier_CA(false)
    End Sub

    private Sub btn_CA_Temp_Click(byVal sender As Object, byVal e As System.EventArgs) Handles btn_CA_Temp.Click
        Formulaire_Modifier_CA(true)
    End Sub

    private Sub btn_Licence_Click(byVal sender As Object, byVal e As System.EventArgs) Handles btn_Licence.Click
        Formulaire_Creer_CA
    End Sub

End Class
