' Wraps a PrintDocument so the client can preview, print through the standard dialog or a
' preferences dialog, and draw headers, footers, titles and text lines from its own PrintPage
' handler. The class keeps its own PageSettings and gives the document a clone before each run;
' after a preview it reads orientation and margins back. The drawing helpers share a cursor (_X,
' _Y), a cached margin rectangle and one StringFormat whose alignment each helper sets again
' before drawing, so they are meant to be called in turn within the same page event. The page and
' paragraph counters are zeroed at the start of every preview or print and on each preview
' rebuild; the caller advances them with NewPage and NextParagraph, and Imprimer_Ligne also
' advances the paragraph count.
Imports CalreVo.Kernel

#Region "claImpression"

Public Class claWinPrint

#Region "VARIABLES"

    Private _PageSettings As Printing.PageSettings
    Private _PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' Index of the next paragraph to print. It is raised by NextParagraph and by Imprimer_Ligne,
    ''' so a PrintPage handler can continue from it on the following page.
    ''' </summary>
    Private _Paragraph As Integer
    ''' <summary>
    ''' Page counter reported to the preview by Apercu_GetPageCount; Imprimer_bas_page prints it
    ''' only when it is above zero.
    ''' </summary>
    Private _PageNum As Integer
    ''' <summary>
    ''' Drawing cursor in page units: X is the left edge of printed lines and Y is the top of the
    ''' next line, moved down by Imprimer_Ligne and Imprimer_Trait.
    ''' </summary>
    Private _X As Integer
    Private _Y As Integer
    ''' <summary>
    ''' One format object shared by all helpers; each helper sets Alignment itself, so no helper can
    ''' rely on the alignment left by the one before.
    ''' </summary>
    Private _StringFormat As Drawing.StringFormat

    Private _oRichTextBox As CalreVo.Controls.VSRichTextBox
    Private _frmPreview As CalreVo.Kernel.frmPrintPreview

    ''' <summary>
    ''' Scale applied by Ajuster_Echelle_Impression; 1 means the drawing is not reduced.
    ''' </summary>
    Private _PrintScale As Single
    ''' <summary>
    ''' Margin rectangle cached on first use; a Width of 0 means it is not yet set, and the drawing
    ''' helpers then take it from the page event.
    ''' </summary>
    Private _MarginBounds As Drawing.Rectangle

    Private _PrintAdjustment As ePrintAdjustment
    Private _AdjustmentVisible As Boolean

#End Region

#Region "PROPRIETES PUBLIQUES"

    Public Property PageSettings() As Printing.PageSettings
        Get
            PageSettings = _PageSettings
        End Get
        Set(ByVal Value As Printing.PageSettings)
            ' New settings also move the cursor back to the top-left margin.
            _PageSettings = Value
            _X = _PageSettings.Margins.Left
            _Y = _PageSettings.Margins.Top
        End Set
    End Property

    Public Property Paragraph() As Integer
        Get
            Paragraph = _Paragraph
        End Get
        Set(ByVal Value As Integer)
            _Paragraph = Value
        End Set
    End Property

    Public Property PageNum() As Integer
        Get
            PageNum = _PageNum
        End Get
        Set(ByVal Value As Integer)
            _PageNum = Value
        End Set
    End Property

    Public Property X() As Integer
        Get
            X = _X
        End Get
        Set(ByVal Value As Integer)
            _X = Value
        End Set
    End Property

    Public Property Y() As Integer
        Get
            Y = _Y
        End Get
        Set(ByVal Value As Integer)
            _Y = Value
        End Set
    End Property

    Public ReadOnly Property PrintScale() As Single
        Get
            PrintScale = _PrintScale
        End Get
    End Property

    Public ReadOnly Property MarginBounds() As Drawing.Rectangle
        Get
            MarginBounds = _MarginBounds
        End Get
    End Property

    Public Property PrintAdjustment() As ePrintAdjustment
        Get
            Return _PrintAdjustment
        End Get
        Set(ByVal Value As ePrintAdjustment)
            _PrintAdjustment = Value
        End Set
    End Property

    Public Property AdjustmentVisible() As Boolean
        Get
            Return _AdjustmentVisible
        End Get
        Set(ByVal Value As Boolean)
            _AdjustmentVisible = Value
        End Set
    End Property

#End Region

#Region "CONSTRUCTEUR"

    Public Sub New(ByVal p_PrintDocument As Printing.PrintDocument)
        _PrintDocument = p_PrintDocument
        _PageSettings = New Printing.PageSettings()
        ' Marges en centièmes de pouce : un demi-pouce sur les côtés, 0,75 en haut et 1 en bas.
        ' Le curseur part des marges posées, sans les relire (la relecture demande une imprimante).
        Dim l_Marges As New Printing.Margins(50, 50, 75, 100)
        _PageSettings.Margins = l_Marges
        _X = l_Marges.Left
        _Y = l_Marges.Top

        _StringFormat = New Drawing.StringFormat()
        ' With character trimming, text that overflows its rectangle is cut at a character
        ' boundary.
        _StringFormat.Trimming = Drawing.StringTrimming.Character
    End Sub

#End Region

#Region "EVENEMENTS PUBLIQUES"

    Public Sub Ouvrir_Apercu()
        _frmPreview = New frmPrintPreview
        ' The preview raises OnReBuild before it renders again and GetPageCount to ask how many
        ' pages the last pass produced; both handlers are removed in Finally so repeated calls
        ' leave no old subscriptions.
        AddHandler _frmPreview.OnReBuild, New frmPrintPreview.OnReBuildEventHandler(AddressOf Apercu_OnRebuild)
        AddHandler _frmPreview.GetPageCount, AddressOf Apercu_GetPageCount

        ' The document gets a clone, so the preview works on the document's copy and only chosen
        ' values are read back afterwards.
        _PrintDocument.DefaultPageSettings = _PageSettings.Clone()
        _Paragraph = 0
        _PageNum = 0
        ' Saved so that the Finally block can put it back.
        Dim l_PrintController As Printing.PrintController = _PrintDocument.PrintController

        With _frmPreview
            .Icon = frmMain.DefInstance.Icon
            .AdjustmentVisible = _AdjustmentVisible
            .PrintAdjustment = _PrintAdjustment
            .Formulaire_Configurer(_PrintDocument)
            Try
                .ShowDialog()
                ' Only orientation and margins are copied back from the preview into the class's
                ' own settings.
                _PageSettings.Landscape = _PrintDocument.DefaultPageSettings.Landscape
                _PageSettings.Margins = _PrintDocument.DefaultPageSettings.Margins
                _PrintAdjustment = .PrintAdjustment
            Catch E As Exception
                MsgBox(E.Message, MsgBoxStyle.Information, "")
            Finally
                RemoveHandler _frmPreview.OnReBuild, AddressOf Apercu_OnRebuild
                RemoveHandler _frmPreview.GetPageCount, AddressOf Apercu_GetPageCount
                .Dispose()
                ' The preview of Mono leaves its own controller on the document: printing goes to the printer again.
                _PrintDocument.PrintController = l_PrintController
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Zeroes the counters so the PrintPage handler starts again from the first paragraph when the
    ''' preview renders anew, and takes any fitting mode chosen in the preview.
    ''' </summary>
    Public Sub Apercu_OnRebuild()
        _Paragraph = 0
        _PageNum = 0
        _PrintAdjustment = _frmPreview.PrintAdjustment
    End Sub

    ''' <summary>
    ''' Hands the page count reached by the last pass back to the preview through the ByRef
    ''' argument.
    ''' </summary>
    Public Sub Apercu_GetPageCount(ByRef PageCount As Integer)
        PageCount = _PageNum
    End Sub

    Public Sub Impression_Directe()
        Dim oPrintDialog As New PrintDialog
        _PrintDocument.DefaultPageSettings = _PageSettings.Clone()
        _Paragraph = 0
        _PageNum = 0

        Dim dlgResult As DialogResult
        With oPrintDialog
			' If ShowDialog throws, the message is shown, the dialog is disposed and nothing is
			' printed.
			.Document = _PrintDocument
			Try
			    dlgResult = .ShowDialog()
			Catch E As Exception
			    MsgBox(E.Message, MsgBoxStyle.Information, "")
			    .Dispose()
			    Exit Sub
			End Try
			.Dispose()
        End With

        ' Only OK prints; Print then runs the caller's PrintPage handler with the counters zeroed
        ' above.
        If dlgResult = DialogResult.OK Then
            Try
                _PrintDocument.Print()
            Catch E As Exception
                MsgBox(E.Message, MsgBoxStyle.Information, "")
            Finally
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints through the application's own dialog, seeded with the stored orientation and fitting
    ''' preferences; on OK the chosen values are saved back as the new preferences before printing.
    ''' </summary>
    Public Sub Impression_Directe_Preferences()
        Dim oPrintDialog As New frmDialogImprimer
        _Paragraph = 0
        _PageNum = 0

        With oPrintDialog
            .PageSettings = _PageSettings
            .PageSettings.Landscape = g_WinUser.Pref_Impression_Paysage
            .PrintAdjustment = g_WinUser.Pref_Impression_Ajustement
            .Formulaire_Configurer(_PrintDocument)
            Dim dlgResult As DialogResult
            Try
                dlgResult = .ShowDialog()
            Catch E As Exception
                MsgBox(E.Message, MsgBoxStyle.Information, "")
                .Dispose()
                Exit Sub
            End Try
            .Dispose()

            If dlgResult = Windows.Forms.DialogResult.OK Then

                _PageSettings = .PageSettings
                _PrintAdjustment = .PrintAdjustment
                g_WinUser.Pref_Impression_Paysage = _PageSettings.Landscape
                g_WinUser.Pref_Impression_Ajustement = _PrintAdjustment

                ' The document gets a clone of the confirmed settings, as in the other print
                ' paths.
                _PrintDocument.DefaultPageSettings = _PageSettings.Clone()

                Try
                    _PrintDocument.Print()
                Catch E As Exception
                    MsgBox(E.Message, MsgBoxStyle.Information, "")
                Finally
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the standard page setup dialog on a clone, so Cancel or an exception leaves the
    ''' current settings unchanged.
    ''' </summary>
    Public Sub Configurer_Impression()
        Dim dlgPageSetup As New PageSetupDialog

        With dlgPageSetup
            .PageSettings = PageSettings.Clone
            ' Margins are converted from thousandths of an inch to hundredths of a millimetre
            ' before the dialog is shown; for example a margin of 50 becomes 127, since 0.050 inch
            ' is 1.27 mm.
            .PageSettings.Margins = Printing.PrinterUnitConvert.Convert(.PageSettings.Margins, _
                                     Printing.PrinterUnit.ThousandthsOfAnInch, _
                                     Printing.PrinterUnit.HundredthsOfAMillimeter)

            Dim dlgResult As DialogResult
            Try
                 dlgResult = .ShowDialog()
                'S'il clique sur OK stock le nouveau pageSettings dans notre pageSettings
                If dlgResult = Windows.Forms.DialogResult.OK Then _PageSettings = .PageSettings.Clone
            Catch E As Exception
                MsgBox(E.Message, MsgBoxStyle.Information, "")
            Finally
                .Dispose()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Called by the caller's PrintPage handler; HasMorePages is not set here.
    ''' </summary>
    Public Sub NewPage()
        _PageNum += 1
    End Sub

    Public Sub NextParagraph()
        _Paragraph += 1
    End Sub

    ''' <summary>
    ''' Scales drawing so an object of the given size fits: Page_unique takes the smaller of the
    ''' width and height ratios, Largeur_de_la_page only the width ratio, and any other mode keeps
    ''' the scale of 1 set by the reset. Example: margins 750 by 1000 and an object 1500 by 1000
    ''' give min(0.5, 1) = 0.5.
    ''' </summary>
    Public Sub Ajuster_Echelle_Impression(ByRef e As Printing.PrintPageEventArgs, ByVal p_ObjectWidth As Integer, ByVal p_ObjectHeight As Integer)
        ' Annuler un precedent zoom
        Annuler_Echelle_impression(e)

        If _PrintAdjustment = ePrintAdjustment.Page_unique Then
            _PrintScale = Math.Min(e.MarginBounds.Width / p_ObjectWidth, e.MarginBounds.Height / p_ObjectHeight)
        ElseIf _PrintAdjustment = ePrintAdjustment.Largeur_de_la_page Then
            _PrintScale = e.MarginBounds.Width / p_ObjectWidth
        End If

        ' Ajuster uniquement a la baisse
        If _PrintScale < 1 Then
            ' appliquer le zoom
            e.Graphics.ScaleTransform(_PrintScale, _PrintScale)
        Else
            _PrintScale = 1
        End If
    End Sub

    ''' <summary>
    ''' Called at the start of Ajuster_Echelle_Impression; besides clearing the transform it
    ''' refreshes the cached margins from this page's event.
    ''' </summary>
    Public Sub Annuler_Echelle_impression(ByRef e As Printing.PrintPageEventArgs)
        ' Si zoom, retirer l'effet de zoom sur printing
        e.Graphics.ResetTransform()
        _MarginBounds = e.MarginBounds
        _PrintScale = 1
    End Sub

    ''' <summary>Prints the title centred at the top of the margins; returns the height of its line.</summary>
    Public Function Imprimer_Titre(ByRef e As Printing.PrintPageEventArgs, ByVal p_Titre As String) As Integer
        Dim brsPoliceNoire As New SolidBrush(Color.Black)
        Dim fontTitre As New Font("Arial", 14, FontStyle.Bold)

        If _MarginBounds.Width = 0 Then _MarginBounds = e.MarginBounds

        With _StringFormat
            .Alignment = Drawing.StringAlignment.Center
            .LineAlignment = Drawing.StringAlignment.Near
        End With

        ' The whole margin rectangle is the layout box, with Near line alignment, so the title
        ' sits centred on the top margin line.
        CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, p_Titre, fontTitre, brsPoliceNoire, _MarginBounds, _StringFormat)
        ' The cursor is not moved here; the caller uses the returned line height to move Y itself.
        Return CInt(Math.Ceiling(fontTitre.GetHeight(e.Graphics)))
    End Function

    ''' <summary>
    ''' Prints a localized cancellation word in bold 20 point, right-aligned, starting 6 units above
    ''' the top margin.
    ''' </summary>
    Public Sub Imprimer_Annule(ByRef e As Printing.PrintPageEventArgs)
		Dim rdrTitre As New Rectangle, brsPoliceNoire As New SolidBrush(Color.Black), fontTitre As New Font("Arial", 20, FontStyle.Bold)
        Dim p_Titre As String = g_Local.GetText("_#0281", "ANNULE")

        If _MarginBounds.Width = 0 Then _MarginBounds = e.MarginBounds

        rdrTitre.X = _MarginBounds.X
        rdrTitre.Y = _MarginBounds.Y - 6
        rdrTitre.Size = _MarginBounds.Size

        With _StringFormat
            .Alignment = Drawing.StringAlignment.Far
            .LineAlignment = Drawing.StringAlignment.Near
        End With

        CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, p_Titre, fontTitre, brsPoliceNoire, rdrTitre, _StringFormat)
    End Sub

    ''' <summary>
    ''' Draws a 2-unit line across the margin width at the cursor, then moves the cursor down 5
    ''' units. It does not fill the cached margins itself, so another helper or
    ''' Annuler_Echelle_impression must run first on the page.
    ''' </summary>
    Public Sub Imprimer_Trait(ByRef e As Printing.PrintPageEventArgs)
        Dim brStyloNoir As New Drawing.Pen(Color.Black, 2)

        e.Graphics.DrawLine(brStyloNoir, _MarginBounds.Left, _Y, _MarginBounds.Right, _Y)
        _Y += 5
    End Sub

	Public Sub Imprimer_haut_page(ByRef e As Printing.PrintPageEventArgs, ByVal p_Texte_Gauche As String, ByVal p_Texte_Droite As String)
		Dim rdrHautPage As New Rectangle, brsPoliceNoire As New SolidBrush(Color.Black), fontHautPage As New Font("Times New Roman", 8)

		' Affichage hauteur marges
		If _MarginBounds.Width = 0 Then _MarginBounds = e.MarginBounds

		' The header band is one font height tall and ends at the top margin; with a top margin of
		' 75 and a font height of 12 it spans 63 to 75.
		rdrHautPage = New Rectangle(_MarginBounds.Left, _MarginBounds.Top - fontHautPage.Height, _MarginBounds.Width, fontHautPage.Height)
		Dim Texte As String = p_Texte_Gauche

		With _StringFormat
			.Alignment = Drawing.StringAlignment.Near
			.LineAlignment = Drawing.StringAlignment.Near
		End With

		' Left text is left-aligned and right text right-aligned in the same band; an empty string
		' is skipped.
		If Texte.Length > 0 Then CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Texte, fontHautPage, brsPoliceNoire, rdrHautPage, _StringFormat)

		_StringFormat.Alignment = Drawing.StringAlignment.Far

		Texte = p_Texte_Droite
		If Texte.Length > 0 Then CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Texte, fontHautPage, brsPoliceNoire, rdrHautPage, _StringFormat)
	End Sub

	Public Sub Imprimer_bas_page(ByRef e As Printing.PrintPageEventArgs, Optional ByVal p_ImprimerNumPage As Boolean = False)
		Dim rdrBasPage As New Rectangle, brsPoliceNoire As New SolidBrush(Color.Black), fontBasPage As New Font("Times New Roman", 8)

		' Affichage hauteur marges
		If _MarginBounds.Width = 0 Then _MarginBounds = e.MarginBounds

		' The footer band starts 10 units below the bottom margin and is one font height tall.
		rdrBasPage = New Rectangle(_MarginBounds.Left, _MarginBounds.Bottom + 10, _MarginBounds.Width, fontBasPage.Height)
		Dim Texte As String = "Norvane Labs  -  ReflexClient"

		' The left footer text is fixed, with an evaluation marker added while the licence's
		' evaluation mode is active.
		If g_WinLayer.LicenceManager.Eval.Activee Then
			Texte += "   ( " & g_Local.GetText("_#0282", "VERSION D'EVALUATION") & " )"
		End If

		With _StringFormat
			.Alignment = Drawing.StringAlignment.Near
			.LineAlignment = Drawing.StringAlignment.Near
		End With

		CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Texte, fontBasPage, brsPoliceNoire, rdrBasPage, _StringFormat)

		_StringFormat.Alignment = Drawing.StringAlignment.Far
		Texte = Today.ToShortDateString

		If p_ImprimerNumPage Then
			' A count of 0 means NewPage was never called, so no page number is added.
			If _PageNum > 0 Then
				Texte = Texte & "  -  " & g_Local.GetText("_#0603", "Page") & " " & _PageNum.ToString
			End If
		End If

		CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Texte, fontBasPage, brsPoliceNoire, rdrBasPage, _StringFormat)
	End Sub

	Public Sub Imprimer_Ligne(ByRef e As Printing.PrintPageEventArgs, ByVal p_Texte As String, Optional ByVal p_FontHeight As Single = 9)
		Dim brsPoliceNoire As New SolidBrush(Color.Black)
		Dim fontTexte As New Font("Times New Roman", p_FontHeight)
		Dim rdrTexte As New Rectangle

		If _MarginBounds.Width = 0 Then _MarginBounds = e.MarginBounds

		' When the line would cross the bottom margin, nothing is drawn: HasMorePages is set, Y
		' goes back to the top and the paragraph counter is not advanced, so the same paragraph
		' can be printed on the next page. Example: bottom 1000, Y 990 and font height 14 give
		' 1004, which is past the margin.
		If _Y + fontTexte.Height > _MarginBounds.Bottom Then
			e.HasMorePages = True
			_Y = _MarginBounds.Top
		Else

			With _StringFormat
				.Alignment = Drawing.StringAlignment.Near
				.LineAlignment = Drawing.StringAlignment.Near
			End With

			rdrTexte.X = _X
			rdrTexte.Y = _Y
			' Jusqu'au bas des marges
			rdrTexte.Width = _MarginBounds.Width
			' The layout box reaches the bottom margin so long text can wrap, but the cursor then
			' moves down only one font height.
			rdrTexte.Height = _MarginBounds.Bottom - rdrTexte.Y

			CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, p_Texte, fontTexte, brsPoliceNoire, rdrTexte, _StringFormat)
			_Y += fontTexte.Height
			_Paragraph += 1
		End If
		brsPoliceNoire.Dispose()
		fontTexte.Dispose()

	End Sub

    ''' <summary>
    ''' Creates the buffer that Ajouter_Texte and Imprimer_Texte use, so it has to be called before
    ''' them.
    ''' </summary>
    Public Sub Nouveau_Texte(Optional ByVal p_Texte As String = "")
        _oRichTextBox = New CalreVo.Controls.VSRichTextBox
        _oRichTextBox.Text &= p_Texte
    End Sub

    Public Sub Ajouter_Texte(ByVal p_Texte As String)
        ' A line break is inserted only between pieces, never before the first one.
        If _oRichTextBox.Text.Length > 0 Then _oRichTextBox.Text &= vbCrLf
        _oRichTextBox.Text &= p_Texte
    End Sub

    Public Sub Imprimer_Texte(ByRef e As Printing.PrintPageEventArgs)
        ' The rich text box does its own page drawing from the event.
        _oRichTextBox.Print(e)
    End Sub

#End Region

End Class

#End Region
