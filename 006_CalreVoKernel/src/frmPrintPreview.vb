' Shows a PrintDocument in a print preview window whose toolbar changes the page view, zoom,
' orientation, fit mode and page, and can open page setup or print. The owner calls
' Formulaire_Configurer with the document before showing the form. Each change of orientation, fit
' or page setup follows the same order: recreate the preview control, change the setting, raise
' OnReBuild, reset the page count, attach the document again, and refresh the buttons and status
' text. The page count comes from the owner through GetPageCount whenever it is zero. The form
' closes with DialogResult.OK only after a successful print; every other close gives Abort.
Imports System.Drawing.Printing
Imports System.ComponentModel

Public Class frmPrintPreview
    ' *** Jeu de propriétés *********************************************
    Public Property PageCount() As Integer = 0

    ''' <summary>
    ''' Preview_Ajuster sets this from the fit buttons, and the owner can read it.
    ''' Formulaire_Configurer forces it back to Pas_d_ajustement when the fit buttons are hidden.
    ''' </summary>
    Public Property PrintAdjustment() As ePrintAdjustment = ePrintAdjustment.Pas_d_ajustement

    ''' <summary>
    ''' Read only in Formulaire_Configurer, so it must be set before that call to take effect.
    ''' </summary>
    Public Property AdjustmentVisible() As Boolean = False

    ''' <summary>
    ''' Raised after a setting changes and before the document is attached again or printed, so
    ''' handlers can rebuild the document for the new settings.
    ''' </summary>
    Public Event OnReBuild()
    ''' <summary>
    ''' The argument is passed ByRef, so a handler that assigns the total writes it back into the
    ''' PageCount property.
    ''' </summary>
    Public Event GetPageCount(ByRef PageCount As Integer)

    ' *** Propriétés privées ********************************************
    Private _Document As PrintDocument
    Private _PrintController As PrintController ' the document's own, before the preview puts its controller on it
    Private _Local As ClaLocalisation
    ''' <summary>
    ''' Zoom steps indexed by _IdxZoom (0 to 8). Index 3 is 100%, the zoom used for the one-page
    ''' view.
    ''' </summary>
    Private _Zoom() As Double = {0.25, 0.5, 0.75, 1, 1.25, 1.5, 2, 3, 5}
    Private _IdxZoom As Integer
    ''' <summary>
    ''' One of 1, 2, 4 or 6. It is the step used by the previous and next buttons and the span shown
    ''' in the page status text.
    ''' </summary>
    Private _NbPagesParVue As Integer
    ''' <summary>
    ''' Set only after Impression_Lancer succeeds. OnClosing turns it into DialogResult.OK.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    Private ctl_Preview As PrintPreviewControl

    '*** Constantes *****************************************************
    Private Const _cIndex_Btn_Imprimer As Short = 0
    Private Const _cIndex_Btn_MiseEnPage As Short = 1

    Private Const _cIndex_Btn_Portrait As Short = 3
    Private Const _cIndex_Btn_Paysage As Short = 4

    Private Const _cIndex_Btn_AjustAucun As Short = 6
    Private Const _cIndex_Btn_AjustLargeur As Short = 7
    Private Const _cIndex_Btn_AjustPage As Short = 8


    Private Const _cIndex_Btn_Vue1Page As Short = 10
    Private Const _cIndex_Btn_Vue2Pages As Short = 11
    Private Const _cIndex_Btn_Vue4Pages As Short = 12
    Private Const _cIndex_Btn_Vue6Pages As Short = 13

    Private Const _cIndex_Btn_ZoomMoins As Short = 15
    Private Const _cIndex_Btn_ZoomPlus As Short = 16

    Private Const _cIndex_Btn_NavPrem As Short = 18
    Private Const _cIndex_Btn_NavPrec As Short = 19
    Private Const _cIndex_Btn_NavSuiv As Short = 20
    Private Const _cIndex_Btn_NavDern As Short = 21

    Private Const _cIndex_Btn_Quitter As Short = 23

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' Initialiser ce formulaire
        Formulaire_Initialiser()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape closes like the Quit button. _Btn_OK_clic stays False, so the result is Abort.
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Close()
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Runs for every close path: Escape, Quit, the window frame, and after printing.
        If _Btn_OK_clic Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Abort
        End If
    End Sub

    Private Sub Formulaire_Initialiser()
        ' Must come before Preview_Changer_Vue, because the zoom status text calls _Local.GetText.
        _Local = New ClaLocalisation("calrevo.kernel")

        ' The control must exist before Preview_Changer_Vue sets its rows, columns and zoom.
        Formulaire_Creer_Controle_Preview()

        ' Localisation
        Formulaire_Localiser()

        ' Affichage 1 page
        Preview_Changer_Vue(1)
    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = _Local.GetText("_#0119", "Aperçu avant impression")

        ' Barre d'outils
        With btn_Imprimer
            .ToolTipText = _Local.GetText("_#0126", "Imprimer")
        End With
        With btn_MiseEnPage
            .ToolTipText = _Local.GetText("_#0127", "Mise en page")
        End With

        ' --
        With btn_Portrait
            .ToolTipText = _Local.GetText("_#0130", "Orientation Portrait")
        End With
        With btn_Paysage
            .ToolTipText = _Local.GetText("_#0131", "Orientation Paysage")
        End With
        ' --
        With btn_AjusterAucun
            .ToolTipText = _Local.GetText("_#0022", "Sans ajustement")
        End With
        With btn_AjusterLargeur
            .ToolTipText = _Local.GetText("_#0044", "Ajuster à la largeur de la page")
        End With
        With btn_AjusterPage
            .ToolTipText = _Local.GetText("_#0051", "Ajuster sur une page unique")
        End With
        ' --
        With btn_Vue1Page
            .ToolTipText = _Local.GetText("_#0143", "Voir 1 page à la fois")
        End With
        With btn_Vue2pages
            .ToolTipText = _Local.GetText("_#0144", "Voir 2 pages à la fois")
        End With
        With btn_Vue4pages
            .ToolTipText = _Local.GetText("_#0146", "Voir 4 pages à la fois")
        End With
        With btn_Vue6pages
            .ToolTipText = _Local.GetText("_#0148", "Voir 6 pages à la fois")
        End With

        ' --
        With btn_ZoomMoins
            .ToolTipText = _Local.GetText("_#0149", "Réduire l'échelle de l'aperçu")
        End With
        With btn_ZoomPlus
            .ToolTipText = _Local.GetText("_#0150", "Augmenter l'échelle de l'aperçu")
        End With

        ' --
        With btn_NaviPrem
            .ToolTipText = _Local.GetText("_#0151", "Aller à la première page")
        End With
        With btn_NaviPrec
            .ToolTipText = _Local.GetText("_#0152", "Aller à la page précédente")
        End With
        With btn_NaviSuiv
            .ToolTipText = _Local.GetText("_#0169", "Aller à la page suivante")
        End With
        With btn_NaviDern
            .ToolTipText = _Local.GetText("_#0175", "Aller à la dernière page")
        End With

        ' -- Quitter
        With btn_Quitter
            .ToolTipText = _Local.GetText("_#0005", "Fermer")
        End With
    End Sub

    ''' <summary>
    ''' Must run before any orientation, setup or print action, because those read _Document. The
    ''' document is not replaced, so ByRef has no effect on the caller.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByRef p_Document As PrintDocument)
        _PageCount = 0
        _Document = p_Document
        ' Captured before the document goes to the preview control, so printing can put this
        ' controller back.
        _PrintController = _Document.PrintController
        ctl_Preview.Document = _Document
        ' Shows the new document from its first page.
        ctl_Preview.StartPage = 0
        Preview_Configurer_Orientation()

        If _AdjustmentVisible Then
            btn_AjusterAucun.Visible = True
            btn_AjusterLargeur.Visible = True
            btn_AjusterPage.Visible = True
            bar_sepAjuster.Visible = True

            Preview_Configurer_Ajustement()
        Else
            btn_AjusterAucun.Visible = False
            btn_AjusterLargeur.Visible = False
            btn_AjusterPage.Visible = False
            bar_sepAjuster.Visible = False

            _PrintAdjustment = ePrintAdjustment.Pas_d_ajustement
        End If
    End Sub

    ''' <summary>
    ''' Replaces the preview control with a new one and carries over the old Rows, Columns and Zoom.
    ''' A fresh control then renders the document again after a setting change. The old control is
    ''' removed and disposed first.
    ''' </summary>
    Private Sub Formulaire_Creer_Controle_Preview()
        Dim lRow As Integer = 1
        Dim lColumn As Integer = 1
        Dim lZoom As Double = 1

        If ctl_Preview IsNot Nothing Then
            ' Récupérer les paramètres
            lRow = ctl_Preview.Rows
            lColumn = ctl_Preview.Columns
            lZoom = ctl_Preview.Zoom
            ' Supprimer
            Controls.Remove(ctl_Preview)
            ctl_Preview.Dispose()
        End If
        ' Créer le contrôle
        ctl_Preview = New PrintPreviewControl()
        With ctl_Preview
            ' Basic Functionality
            .Name = "ctl_Preview"
            .TabIndex = 1

            ' Layout
            .AutoZoom = False
            .Location = New Point(0, 28)
            .Size = New Size(624, 332)
            .Rows = lRow
            .Columns = lColumn
            ' The size and location are overridden by Dock Fill below.
            .Zoom = lZoom
        End With
        Controls.Add(ctl_Preview)
        ' Moves the control to the front of the z-order. Docking treats it last, so it fills only
        ' the space left by the docked toolbar and status bar.
        ctl_Preview.BringToFront()
        ctl_Preview.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Refreshes the page text and buttons each time the window is activated. This also picks up a
    ''' page count that the owner may now supply.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Preview_Afficher_NumPage()
        bar_Outils.Focus()
    End Sub

    ''' <summary>
    ''' Sets the grid and a matching zoom for the page count. One page uses index 3 (100%), two
    ''' pages index 2 (75%), and four or six pages index 1 (50%). Any other value only clears the
    ''' view buttons.
    ''' </summary>
    Private Sub Preview_Changer_Vue(ByVal p_Nb_Pages As Integer)
        _NbPagesParVue = p_Nb_Pages

        btn_Vue1Page.Pushed = False
        btn_Vue2pages.Pushed = False
        btn_Vue4pages.Pushed = False
        btn_Vue6pages.Pushed = False

        Select Case p_Nb_Pages
            Case 1
                ctl_Preview.Rows = 1
                ctl_Preview.Columns = 1
                btn_Vue1Page.Pushed = True
                Preview_Changer_Zoom(3)
            Case 2
                ctl_Preview.Rows = 1
                ctl_Preview.Columns = 2
                btn_Vue2pages.Pushed = True
                Preview_Changer_Zoom(2)
            Case 4
                ctl_Preview.Rows = 2
                ctl_Preview.Columns = 2
                btn_Vue4pages.Pushed = True
                Preview_Changer_Zoom(1)
            Case 6
                ctl_Preview.Rows = 2
                ctl_Preview.Columns = 3
                btn_Vue6pages.Pushed = True
                Preview_Changer_Zoom(1)
        End Select
        Preview_Afficher_NumPage()
    End Sub

    Private Sub Preview_Changer_Zoom(ByVal p_Value As Integer)
        With ctl_Preview
            ' 99 and -99 step up or down one index and stop at the ends of _Zoom. Any other value
            ' is taken as the index itself, so it must be between 0 and 8 or indexing _Zoom
            ' throws.
            Select Case p_Value
                Case 99 ' Augmenter
                    If _IdxZoom < _Zoom.GetUpperBound(0) Then _IdxZoom += 1
                Case -99    ' Diminuer
                    If _IdxZoom > 0 Then _IdxZoom -= 1
                Case Else
                    _IdxZoom = p_Value
            End Select
            ' Mettre à jour le zoom
            .Zoom = _Zoom(_IdxZoom)
            ' Afficher dans la barre d'état
            bpan_Zoom.Text = _Local.GetText("_#0176", "Echelle") & " : " & (.Zoom * 100).ToString & " %"

            btn_ZoomMoins.Enabled = (_IdxZoom > 0)
            btn_ZoomPlus.Enabled = (_IdxZoom < _Zoom.GetUpperBound(0))
        End With
    End Sub

    ''' <summary>
    ''' Orientation is changed on the document's DefaultPageSettings, so it stays in effect for
    ''' printing.
    ''' </summary>
    Private Sub Preview_Changer_Orientation(ByVal p_Paysage As Boolean)
        ' Recréer le controle
        Formulaire_Creer_Controle_Preview()
        ' Ajuster le paramètre
        _Document.DefaultPageSettings.Landscape = p_Paysage
        ' Déclencher la réinit du document
        RaiseEvent OnReBuild()
        ' Ajouter les infos
        _PageCount = 0
        ctl_Preview.Document = _Document
        Preview_Configurer_Orientation()
        Preview_Afficher_NumPage()
    End Sub

    ''' <summary>
    ''' If both flags are set, the single-page fit wins over the width fit.
    ''' </summary>
    Private Sub Preview_Ajuster(ByVal p_WidthAdjustment As Boolean, ByVal p_PageAdjustment As Boolean)
        ' Recréer le controle
        Formulaire_Creer_Controle_Preview()
        ' Ajuster le paramètre
        If p_PageAdjustment Then
            _PrintAdjustment = ePrintAdjustment.Page_unique
        ElseIf p_WidthAdjustment Then
            _PrintAdjustment = ePrintAdjustment.Largeur_de_la_page
        Else
            _PrintAdjustment = ePrintAdjustment.Pas_d_ajustement
        End If
        ' Déclencher la réinit du document

        RaiseEvent OnReBuild()

        ' Ajouter les infos
        _PageCount = 0
        ctl_Preview.Document = _Document
        Preview_Configurer_Ajustement()
        Preview_Afficher_NumPage()
    End Sub

    Private Sub Preview_Configurer_Orientation()
        btn_Portrait.Pushed = Not _Document.DefaultPageSettings.Landscape
        btn_Paysage.Pushed = _Document.DefaultPageSettings.Landscape
    End Sub

    Private Sub Preview_Configurer_Ajustement()
        If _PrintAdjustment = ePrintAdjustment.Page_unique Then
            btn_AjusterAucun.Pushed = False
            btn_AjusterPage.Pushed = True
            btn_AjusterLargeur.Pushed = False
        ElseIf _PrintAdjustment = ePrintAdjustment.Largeur_de_la_page Then
            btn_AjusterAucun.Pushed = False
            btn_AjusterPage.Pushed = False
            btn_AjusterLargeur.Pushed = True
        Else
            btn_AjusterAucun.Pushed = True
            btn_AjusterPage.Pushed = False
            btn_AjusterLargeur.Pushed = False
        End If
    End Sub

    ''' <summary>
    ''' Writes "Page n" or "Pages a à b" plus " / total" when the total is known, and enables the
    ''' navigation buttons. Example: four pages per view, StartPage 8 and a count of 10 give lMax =
    ''' min(10, 12) = 10, so the text reads "Pages 9 à 10 / 10" and Next and Last are disabled.
    ''' </summary>
    Private Sub Preview_Afficher_NumPage()
        If _PageCount = 0 Then
            RaiseEvent GetPageCount(PageCount)
            ' Lets pending window messages run after the owner answers, before the status text is
            ' built.
            System.Windows.Forms.Application.DoEvents()
        End If

        Dim lMax As Integer
        If _NbPagesParVue = 1 Then
            bpan_Pages.Text = _Local.GetText("_#0177", "Page %1", ctl_Preview.StartPage + 1)
            ' In the one-page view lMax is the current page, so Next is enabled while that page is
            ' before the last one.
            lMax = ctl_Preview.StartPage + 1
        Else
            lMax = ctl_Preview.StartPage + _NbPagesParVue
            If _PageCount > 0 Then
                lMax = Math.Min(_PageCount, lMax)
            End If
            bpan_Pages.Text = _Local.GetText("_#0178", "Pages %1 à %2", ctl_Preview.StartPage + 1, lMax)
        End If

        If _PageCount > 0 Then
            bpan_Pages.Text &= " / " & _PageCount
        End If

        btn_NaviPrec.Enabled = ctl_Preview.StartPage > 0
        ' An unknown count (0) keeps Next and Last enabled, since the end is not known.
        btn_NaviSuiv.Enabled = lMax < _PageCount Or _PageCount = 0
        btn_NaviPrem.Enabled = btn_NaviPrec.Enabled
        btn_NaviDern.Enabled = btn_NaviSuiv.Enabled
    End Sub

    ''' <summary>
    ''' Returns True once the print dialog returns OK and printing succeeds. An error while opening
    ''' the dialog or printing is shown and gives False. OnReBuild is raised just before Print so
    ''' the printed pages match the current settings.
    ''' </summary>
    Public Function Impression_Lancer() As Boolean
        Dim lPrintDialog As New PrintDialog()
        Dim lDResult As DialogResult

        With lPrintDialog
            ' The dialog works on the same document the preview shows, so a printer chosen there
            ' applies to that document.
            .Document = ctl_Preview.Document

            Try
                lDResult = .ShowDialog()
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Information, "")
                .Dispose()
                Return False
            End Try

            ' Libérer la ressource
            .Dispose()
        End With

        If lDResult = DialogResult.OK Then
            Try
                ' Déclencher la réinit du document
                RaiseEvent OnReBuild()

                ' To the printer, not to the preview's controller that Mono's preview leaves on the document
                ctl_Preview.Document.PrintController = _PrintController
                ctl_Preview.Document.Print()
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Information, "")
                Return False
            End Try
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Configurer_Impression()
        Dim lSetupDialog As New PageSetupDialog
        Dim lDResult As DialogResult

        With lSetupDialog
            ' Works on a copy, so cancelling or an exception leaves the document's settings
            ' unchanged.
            .PageSettings = DirectCast(_Document.DefaultPageSettings.Clone(), PageSettings)
            ' Margins go from thousandths of an inch to hundredths of a millimetre before the
            ' dialog opens. For example, a stored margin of 100 becomes 254.
            .PageSettings.Margins = PrinterUnitConvert.Convert(.PageSettings.Margins, PrinterUnit.ThousandthsOfAnInch, PrinterUnit.HundredthsOfAMillimeter)
            .AllowPrinter = True
            Try
                lDResult = .ShowDialog()
                Select Case lDResult
                    Case DialogResult.OK
                        ' Recréer le controle
                        Formulaire_Creer_Controle_Preview()

                        ' Réaffecter
                        _Document.DefaultPageSettings = DirectCast(.PageSettings.Clone, PageSettings)

                        ' Déclencher la réinit du document
                        RaiseEvent OnReBuild()

                        ' Ajouter les infos
                        _PageCount = 0
                        ctl_Preview.Document = _Document
                        ' Only the orientation buttons are refreshed here. The fit buttons keep
                        ' their state.
                        Preview_Configurer_Orientation()
                        Preview_Afficher_NumPage()
                    Case DialogResult.Cancel

                End Select
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Information, "")
            Finally
                ' Libérer les ressources
                .Dispose()
            End Try
        End With
    End Sub

    Private Sub bar_Outils_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles bar_Outils.ButtonClick
        With bar_Outils.Buttons
            ' Branches on the clicked button's position, so the constants must follow the
            ' toolbar's button order.
            Select Case .IndexOf(e.Button)
                ' Vues
                Case _cIndex_Btn_Vue1Page
                    Preview_Changer_Vue(1)
                Case _cIndex_Btn_Vue2Pages
                    Preview_Changer_Vue(2)
                Case _cIndex_Btn_Vue4Pages
                    Preview_Changer_Vue(4)
                Case _cIndex_Btn_Vue6Pages
                    Preview_Changer_Vue(6)
                    ' --
                Case _cIndex_Btn_ZoomMoins
                    Preview_Changer_Zoom(-99)
                Case _cIndex_Btn_ZoomPlus
                    Preview_Changer_Zoom(+99)
                    'Outils
                Case _cIndex_Btn_MiseEnPage
                    Configurer_Impression()
                Case _cIndex_Btn_Imprimer
                    ' The form closes only when printing succeeded. A cancelled or failed print
                    ' leaves the preview open.
                    If Impression_Lancer() Then
                        _Btn_OK_clic = True
                        Me.Close()
                    End If

                Case _cIndex_Btn_Quitter
                    _Btn_Escape_clic = True
                    Me.Close()
                    ' Navigation
                Case _cIndex_Btn_NavPrem
                    ctl_Preview.StartPage = 0
                    Preview_Afficher_NumPage()
                Case _cIndex_Btn_NavPrec
                    ' Moves back by a whole view. For example, with two pages per view, StartPage
                    ' goes from 4 to 2.
                    ctl_Preview.StartPage -= _NbPagesParVue
                    Preview_Afficher_NumPage()
                Case _cIndex_Btn_NavSuiv
                    ctl_Preview.StartPage += _NbPagesParVue
                    Preview_Afficher_NumPage()
                Case _cIndex_Btn_NavDern
                    ' Sets a large start page. Preview_Afficher_NumPage then reads StartPage back
                    ' from the control, so the text shows where the control actually is.
                    ctl_Preview.StartPage = 9999
                    Preview_Afficher_NumPage()

                    ' Orientation 
                Case _cIndex_Btn_Portrait
                    Preview_Changer_Orientation(False)
                Case _cIndex_Btn_Paysage
                    Preview_Changer_Orientation(True)

                    ' Ajustement
                Case _cIndex_Btn_AjustAucun
                    Preview_Ajuster(False, False)
                Case _cIndex_Btn_AjustLargeur
                    Preview_Ajuster(True, False)
                Case _cIndex_Btn_AjustPage
                    Preview_Ajuster(False, True)
            End Select
        End With
    End Sub

End Class
