Public Class frmAPropos
    Dim _oLicenceManager As claLicenceManager
    ''' <summary>
    ''' Set by the constructor and passed to the configuration dialog; when an evaluation licence is
    ''' active at start-up, it also suppresses the restart message.
    ''' </summary>
    Private _Demarrage_Application As Boolean = False
    Private _oLocal As New ClaLocalisation("calrevo.kernel")
    Private _Texte_Application As String = ""
    Private _Texte_Version As String = ""

    Public Sub New(ByRef p_LicenceManager As claLicenceManager, ByVal p_Demarrage_Application As Boolean)
        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez tout code d'initialisation après l'appel InitializeComponent()
        _Demarrage_Application = p_Demarrage_Application
        _oLicenceManager = p_LicenceManager
        ' Both flags are cleared here, so the check after the configuration dialog only sees
        ' changes made from this form.
        _oLicenceManager.LicenceModifiee = False
        _oLicenceManager.DescriptionModifiee = False
    End Sub

    Private Sub frmApropos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialiser les liens produits
        Formulaire_Initialiser_LinkProduit()

        ' Traductions
        Formulaire_Localiser()

        ' Configuration du formulaire (traduit)
        Formulaire_Configurer()
    End Sub

    Public Sub Formulaire_Initialiser_LinkProduit()
        ' Initialiser les ULR
        If _oLicenceManager.UrlProduit.Length > 0 Then
            Link_Produit.Text = _oLocal.GetText("_#0001", "Site Internet : %1", _oLicenceManager.UrlProduit)
            Link_Produit.Links.Add(InStr(Link_Produit.Text, "www", CompareMethod.Text) - 1, _oLicenceManager.UrlProduit.Length, _oLicenceManager.UrlProduit)
        Else
            Link_Produit.Text = ""
        End If
    End Sub

    Private Sub Construire_Texte_Application()
        ' Initialiser le texte de l'application
        If _oLicenceManager.Texte_Application.Length > 0 Then
            ' An empty application text falls back to the product name, which is then used in the
            ' title and passed to the configuration dialog.
            _Texte_Application = _oLicenceManager.Texte_Application
        Else
            _Texte_Application = _oLicenceManager.Nom_Produit
        End If
        ' Version
        Dim oINIManager As New claXmlIniManager("SelbeNix.dat", eXmlIniLocation.ApplicationFolder)
        ' Version and service pack are read from the Installation section of a settings file in
        ' the application folder, defaulting to empty and "0".
        _Texte_Version = oINIManager.GetValue("Installation", "Version", "")
        Dim strVersionSP As String = oINIManager.GetValue("Installation", "SP", "0")
        ' Ajout du numéro de Build aux infos de version de la librairie calrevo.Kernel
        _Texte_Version &= "." & My.Application.Info.Version.Build.ToString
        ' The service pack suffix is skipped when it is blank or "0", the default used when the
        ' key is absent.
        If strVersionSP.Trim.Length > 0 AndAlso strVersionSP <> "0" Then _Texte_Version &= " SP " & strVersionSP
        oINIManager = Nothing
    End Sub

    Private Sub Formulaire_Localiser()
        ' Traduction des elements du formulaire
        Me.btn_Configurer.Text = _oLocal.GetText("_#0189", "Configuration...")
        Me.btn_Infos.Text = _oLocal.GetText("_#0190", "Infos système...")
        Me.btn_Fermer.Text = _oLocal.GetText("_#0005", "Fermer")

        Me.lbl_Avertissement.Text = _oLocal.GetText("_#0003", "Avertissement : Ce logiciel est protégé par la loi du copyright et par les conventions internationales.")
        ' The three legal sentences are joined with two spaces into one label.
        Me.lbl_Avertissement.Text &= "  " & _oLocal.GetText("_#0191", "Toute reproduction ou distribution partielle ou totale est interdite.")
        Me.lbl_Avertissement.Text &= "  " & _oLocal.GetText("_#0078", "Toute personne ne respectant pas ces dispositions se rendra coupable du délit de contrefaçon et sera passible des sanctions pénales prévues par la loi.")
    End Sub

    Private Sub Formulaire_Configurer()
        ' Construire le texte de l'application
        Construire_Texte_Application()

        ' Titre
        Me.Text = _oLocal.GetText("_#0002", " A propos de %1...", _Texte_Application)
        ' Produit
        Me.lbl_App.Text = _oLicenceManager.Nom_Produit & " " & Chr(174) & " " & Me._Texte_Version
        ' Copyright
        Me.lbl_Copyright.Text = "Copyright " & Chr(169) & " Example Corp " & _oLicenceManager.Texte_Copyright
        ' Copyright composants
        Me.lbl_CopyrightComposants.Text = _oLicenceManager.Texte_Copyright_Composants
        ' Licence
        If _oLicenceManager.LIC_NbParties = 0 Then
            ' A zero LIC_NbParties leaves the licence area blank; otherwise the status and error
            ' message are separated by a blank line.
            Me.lbl_Licence.Text = ""
        Else
            Me.lbl_Licence.Text = _oLicenceManager.Texte_Statut & ControlChars.NewLine & ControlChars.NewLine & _oLicenceManager.Message_Erreur
        End If
        ' Logo
        Me.lbl_SepCopyright.Visible = (_oLicenceManager.Texte_Copyright_Composants.Length > 0)
        ' With no logo from the manager, the image already in the picture box stays, but the
        ' background colours are still applied.
        If Not (_oLicenceManager.Logo Is Nothing) Then Me.Pic_logo.Image = _oLicenceManager.Logo
        Me.Pic_logo.BackColor = _oLicenceManager.BackColorLogo
        Me.Pan_logo.BackColor = _oLicenceManager.BackColorLogo
        ' Icon
        If Not (_oLicenceManager.Icon Is Nothing) Then Me.Icon = _oLicenceManager.Icon
        ' Changer le libellé du bouton "Fermer" si nous sommes en période d'évaluation
        If _oLicenceManager.Eval.Activee Then
            ' Runs after Formulaire_Localiser, so this replaces the "Fermer" text set there.
            Me.btn_Fermer.Text = _oLocal.GetText("_#0004", "Continuer")
        Else
            Me.btn_Fermer.Text = _oLocal.GetText("_#0005", "Fermer")
        End If
    End Sub

    Private Sub Link_produit_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles Link_Produit.LinkClicked
        ' Marks the link visited so the label changes its colour.
        Link_Produit.Links(Link_Produit.Links.IndexOf(e.Link)).Visited = True
        ' Opens the stored URL with the shell's default handler.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub btn_Configurer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Configurer.Click
        ' Appel de la Licence
        Dim oLicenceUI As New frmConfiguration(_oLicenceManager, _Demarrage_Application, _Texte_Application)
        Dim strMsg As String = ""
        Dim strTitle As String = ""
        ' Configured before the modal display and disposed once it returns, so the licence flags
        ' are read only after the user has finished.
        oLicenceUI.Formulaire_Configurer()
        oLicenceUI.ShowDialog()
        oLicenceUI.Dispose()
        ' Test du retourne d'une modification de licence
        If Not (_oLicenceManager.VLS_Serveur) AndAlso _oLicenceManager.LicenceModifiee Then
            ' The restart notice is skipped only for an evaluation at application start-up; the
            ' form closes in every case.
            If Not (_oLicenceManager.Eval.Activee) OrElse Not (_Demarrage_Application) Then
                strTitle = _oLocal.GetText("_#0086", "Modification de licence")
                strMsg = _oLocal.GetText("_#0087", "L'application va se fermer pour pouvoir prendre en compte vos changements de licence!%/Veuillez ensuite relancer l'application.")
                MsgBox(strMsg, vbInformation, strTitle)
            End If
            Me.Close()
        Else
            ' Reconfigurer le formulaire APropos
            Formulaire_Configurer()
        End If
    End Sub

    Private Sub btn_Infos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Infos.Click
        Dim oInfos As New frmInfos
        ' The manager is handed over before the modal display, and the dialog is disposed when it
        ' closes.
        oInfos.Formulaire_Configurer(_oLicenceManager)
        oInfos.ShowDialog()
        oInfos.Dispose()
    End Sub

    Private Sub btn_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.Close()
    End Sub

End Class
