''' <summary>
''' Starts the administration program and helps print its reports.
''' claWin2Layer.Initialiser_Application takes a bag, creates the global g_AppLayer from it and
''' reads launch arguments. It then checks that the user can write the shared databases config file
''' and validates the licence. The global option flags are then set from an evaluation, from the
''' licence's own options, or from options fetched in a VLS server session, which Terminer later
''' ends. OnApplicationError reports unhandled thread exceptions and can end the process.
''' claWin2Print keeps its own page settings, a drawing cursor (_X, _Y) and paragraph and page
''' counters, which its Imprimer_* helpers move while a page prints; Ouvrir_Apercu and
''' Impression_Directe reset the paragraph counter and copy the page settings onto the document
''' first.
''' </summary>
Public Class claWin2Layer
	''' <summary>
	''' Assigned only when the licence is a VLS client; otherwise it stays Nothing and Terminer does
	''' nothing.
	''' </summary>
	Private _oClient As CalreVo.Kernel.claClientVLS
	Private _oLicenceManager As CalreVo.Kernel.claLicenceManager

	''' <summary>
	''' Assigned by Initialiser_Application; OnApplicationError reads the user's name and email from
	''' it, and the cube option setup receives it.
	''' </summary>
	Private _oBag As ReflexClient.StorageArea.claBag
	Private _oUserSettings As ReflexClient.StorageArea.claUserGlobalSettings
#Region "Properties"
	Public Property LicenceManager() As CalreVo.Kernel.claLicenceManager
		Get
			LicenceManager = _oLicenceManager
		End Get
		Set(ByVal value As CalreVo.Kernel.claLicenceManager)
			_oLicenceManager = value
		End Set
	End Property
#End Region

	''' <summary>
	''' Attached to the VLS client's stop event in f_Connexion_Serveur_VLS, so the server can close
	''' the main admin form.
	''' </summary>
	Private Sub Evt_Arret_Application()
		Call frmMainAdmin.DefInstance.Close()
	End Sub

	''' <summary>
	''' Fills an error dialog with the application, organisation, SMTP and admin details from
	''' g_AppLayer, adding the user's name and email when g_AppUser is set. PermitExit starts False
	''' and becomes True in two cases: the dialog returns Abort, or building or showing it throws,
	''' in which case a plain message box shows the exception instead. Otherwise the application
	''' keeps running after the dialog.
	''' </summary>
	Public Sub OnApplicationError(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
		Dim ErrorDialog As CalreVo.Kernel.frmErreur
		Dim PermitExit As Boolean = False
		Try
			ErrorDialog = New CalreVo.Kernel.frmErreur

			With ErrorDialog
				.AppName = "ReflexClient-Administration"
				.Organisation = g_AppLayer.Registry_Srv_Organisation
				.SmtpServer = g_AppLayer.SmtpServer
				.AdminName = g_AppLayer.AdminName
				.AdminEmail = g_AppLayer.AdminEmail
				If g_AppUser Is Nothing Then
					.UserName = ""
					.UserEmail = ""
				Else
					.UserName = _oBag.UserProfile.Nom & " " & _oBag.UserProfile.Prenom
					.UserEmail = _oBag.UserProfile.Email
				End If
				.Formulaire_Configurer(e.Exception)
				If .ShowDialog = System.Windows.Forms.DialogResult.Abort Then PermitExit = True
			End With

		Catch ex As Exception
			Try
				System.Windows.Forms.MessageBox.Show _
				(("Application Fatal error : " + e.Exception.ToString), "Fatal error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
			Finally
				' Set in a Finally so the process still ends if the fallback message box itself
				' throws.
				PermitExit = True
			End Try
		Finally
			' End stops the process at once, without closing the forms normally.
			If PermitExit = True Then
				End
			End If
		End Try

	End Sub

#Region "Methods"

	''' <summary>
	''' Order matters: g_AppLayer is built from the bag first, launch arguments are read before the
	''' checks, and the licence is checked only after access rights pass. The method returns False
	''' at the first failing check.
	''' </summary>
	Public Function Initialiser_Application(ByVal p_oBag As ReflexClient.StorageArea.claBag) As Boolean
		_oBag = p_oBag
		_oUserSettings = p_oBag.UserGlobalSettings

		g_AppLayer = New ReflexClient.AppLayer.ClaAppLayer(_oBag)

		'Arguments de lancement
		f_Definir_Arguments_Lancement()

		If Not f_Controler_Droits_Acces() Then Return False
		If Not f_Controler_Licence() Then Return False

		Return True
	End Function

	Public Sub Terminer()
		If Not _oClient Is Nothing Then
			_oClient.Arreter_Session()
		End If
	End Sub

	''' <summary>
	''' Tests rights by opening databases.cfg in the common application data folder in append mode
	''' and closing it straight away, so nothing is written. Any exception is taken as denied access
	''' and shows a localised message before returning False.
	''' </summary>
	Private Function f_Controler_Droits_Acces() As Boolean
		Dim l_CommonAppData_Path, l_Fichier_Config As String
		Dim Titre, Message As String

		l_CommonAppData_Path = CalreVo.Kernel.ClaIniFile.Get_CommonAppData_Path()
		l_Fichier_Config = IO.Path.Combine(l_CommonAppData_Path, "databases.cfg")

		Try
			FileOpen(1, l_Fichier_Config, OpenMode.Append)
			FileClose(1)

		Catch ex As Exception
			Titre = g_Local.GetText("_#0147", "Accès refusé")
			Message = g_Local.GetText("_#0213", "Vos droits d'accès ne sont pas suffisants pour éxecuter le programme d'administration des bases.")
			Message = Message & vbNewLine & g_Local.GetText("_#0214", "Veuillez vous connecter avec un compte administrateur.")
			MsgBox(Message, vbCritical, Titre)
			Return False

		End Try

		Return True

	End Function

	''' <summary>
	''' After setting the product constants, a single-seat licence must validate, else the About
	''' window is shown and False returned. With an evaluation licence the About window is always
	''' shown, and the licence is validated again only if LicenceModifiee is set afterwards.
	''' </summary>
	Private Function f_Controler_Licence() As Boolean
		'*************************************************************************
		'Licence
		'*************************************************************************
		_oLicenceManager = New CalreVo.Kernel.claLicenceManager
		With _oLicenceManager
			.LIC_IL = 1
			.LIC_VL = 0
			.LIC_CLV = "<LICENCE_CLV_KEY>"
			.LIC_NbParties = 1
			.LIC_AvecCRCE = False
			.Nom_Produit = "ReflexClient"
			.Nom_Version = My.Application.Info.Version.ToString(2)
			.LIC_CEV = "<LICENCE_CEV_KEY>"
			.Texte_Application = "ReflexClient"
			.Texte_Copyright = "2005-2009"
		End With

		If Not _oLicenceManager.Valider_Licence_Monoposte("0000") Then
			Call f_Afficher_Fenetre_Apropos()
			Return False
		End If
		'-------------------------------------------------------------------------
		If _oLicenceManager.Eval.Activee Then
			Call f_Afficher_Fenetre_Apropos()
			If _oLicenceManager.LicenceModifiee Then
				If Not _oLicenceManager.Valider_Licence_Monoposte("0000") Then
					Call f_Afficher_Fenetre_Apropos()
					Return False
				End If
			End If
		End If

		' VLS_Client is tested first, so a VLS client with an active evaluation still gets its
		' options from the server.
		If _oLicenceManager.VLS_Client Then
			If Not f_Connexion_Serveur_VLS() Then Return False
		ElseIf _oLicenceManager.Eval.Activee Then
			Call f_Definir_Options_Licence_Evaluation()
		Else
			Call f_Definir_Options_Licence()
		End If

		Return True
	End Function

	''' <summary>
	''' Identifies this machine and the system user, who is also used as the application user, and
	''' attaches the stop handler before starting a quick session on the server named in the
	''' licence. On success the server's options replace the licence manager's options before the
	''' global flags are derived from them. On failure the About window is shown and False is
	''' returned.
	''' </summary>
	Private Function f_Connexion_Serveur_VLS() As Boolean

		_oClient = New CalreVo.Kernel.claClientVLS(g_Local, _oLicenceManager.LIC_IL, _oLicenceManager.LIC_VL, "0000")
		With _oClient
			.MachineName = System.Environment.MachineName
			.SystemUserName = System.Environment.UserName
			.AppUserName = .SystemUserName
			.AppVersion = _oLicenceManager.Nom_Version
			AddHandler .Evt_Arret_Application, AddressOf Evt_Arret_Application

			If Not .Demarrer_Session_Rapide(_oLicenceManager.VLS_NomServeur, CInt(_oLicenceManager.VLS_NumPortServeur)) Then
				Call f_Afficher_Fenetre_Apropos()
				Return False
			End If

			_oLicenceManager.Options = _oClient.Options
			Call f_Definir_Options_Licence()
		End With

		Return True
	End Function

	''' <summary>
	''' An evaluation grants every option: both global flags become True and all cube options are
	''' allowed.
	''' </summary>
	Private Sub f_Definir_Options_Licence_Evaluation()
		g_Option_AdminCreationServeur = True
		g_Option_GRC = True
		ReflexClient.AppLayer.claAppCubeProvider.Autoriser_Toutes_Options_Cube(_oBag)

	End Sub

	''' <summary>
	''' Server creation comes from boolean option (1, 1). GRC is on when option 3 holds at least one
	''' token, so 0 tokens gives False. Cube options are derived from the same option set.
	''' </summary>
	Private Sub f_Definir_Options_Licence()
		With _oLicenceManager.Options
			g_Option_AdminCreationServeur = .GetOptionBool(1, 1)
			g_Option_GRC = (.GetOptionJeton(3) > 0)

			'Options CUBE utilisées dans librairie de routage
			ReflexClient.AppLayer.claAppCubeProvider.Definir_Options_Cube(_oBag, _oLicenceManager.Options)


		End With

	End Sub

	''' <summary>
	''' ShowDialog does not dispose the form when it closes, so it is disposed here explicitly.
	''' </summary>
	Private Sub f_Afficher_Fenetre_Apropos()
		Dim FormApropos As CalreVo.Kernel.frmAPropos

		FormApropos = New CalreVo.Kernel.frmAPropos(_oLicenceManager, True)
		FormApropos.ShowDialog()
		FormApropos.Dispose()
	End Sub

	''' <summary>
	''' Matches "/basedemo" case-insensitively; other arguments are ignored, and the flag is never
	''' set back to False here.
	''' </summary>
	Private Sub f_Definir_Arguments_Lancement()
		Dim l_Argument As String

		For Each l_Argument In My.Application.CommandLineArgs
			If l_Argument.ToLower = "/basedemo" Then
				g_ArgCde_BaseDemo = True
			End If
		Next

	End Sub
#End Region
End Class


Public Class claWin2Print

#Region "attributes"
	''' <summary>
	''' A clone of this layout is placed on the print document before each preview or print. Only
	''' the orientation chosen in the preview is copied back.
	''' </summary>
	Private _PageSettings As New Drawing.Printing.PageSettings()
	Private _PrintDocument As Drawing.Printing.PrintDocument

	''' <summary>
	''' _Paragraph counts text items drawn by Imprimer_Ligne. _PageNum moves only through NewPage
	''' and is reported to the preview as its page count.
	''' </summary>
	Private _Paragraph As Integer = 0
	Private _PageNum As Integer = 0

	''' <summary>
	''' Drawing cursor in page units. It starts at the top-left margin and moves down as lines and
	''' rules are drawn.
	''' </summary>
	Private _X As Integer = 0
	Private _Y As Integer = 0

	''' <summary>
	''' Shared by all helpers, so each one sets the alignment it needs before drawing. Character
	''' trimming cuts text that overflows its rectangle.
	''' </summary>
	Private _StringFormat As New StringFormat()

	Private _oRichTextBox As CalreVo.Controls.VSRichTextBox
#End Region

#Region "properties"
	Public Property PageSettings() As Drawing.Printing.PageSettings
		Get
			PageSettings = _PageSettings
		End Get
		Set(ByVal value As Drawing.Printing.PageSettings)
			' Setting new page settings also moves the cursor to their top-left margin.
			_PageSettings = value
			_X = _PageSettings.Margins.Left
			_Y = _PageSettings.Margins.Top
		End Set
	End Property

	Public Property Paragraph() As Integer
		Get
			Paragraph = _Paragraph
		End Get
		Set(ByVal value As Integer)
			_Paragraph = value
		End Set
	End Property

	Public Property X() As Integer
		Get
			X = _X
		End Get
		Set(ByVal value As Integer)
			_X = value
		End Set
	End Property

	Public Property Y() As Integer
		Get
			Y = _Y
		End Get
		Set(ByVal value As Integer)
			_Y = value
		End Set
	End Property

#End Region

#Region "constructor"
	Public Sub New(ByVal p_PrintDocument As Drawing.Printing.PrintDocument)
		_PrintDocument = p_PrintDocument
		' Margins are left 50, right 50, top 75, bottom 100, so the cursor starts at (50, 75).
		_PageSettings.Margins = New Drawing.Printing.Margins(50, 50, 75, 100)
		_X = _PageSettings.Margins.Left
		_Y = _PageSettings.Margins.Top

		With _StringFormat
			.Trimming = StringTrimming.Character
		End With
	End Sub
#End Region

#Region "methods"
	''' <summary>
	''' Resets both counters, wires the preview's rebuild and page-count callbacks, and saves the
	''' document's print controller so it can be restored after the preview.
	''' </summary>
	Public Sub Ouvrir_Apercu()
		Dim vApercu As CalreVo.Kernel.frmPrintPreview

		vApercu = New CalreVo.Kernel.frmPrintPreview
		AddHandler vApercu.OnReBuild, AddressOf Apercu_OnRebuild
		AddHandler vApercu.GetPageCount, AddressOf Apercu_GetPageCount

		_PrintDocument.DefaultPageSettings = CType(_PageSettings.Clone(), System.Drawing.Printing.PageSettings)
		_Paragraph = 0
		_PageNum = 0
		Dim l_PrintController As Drawing.Printing.PrintController = _PrintDocument.PrintController
		With vApercu
			.Icon = Global.AdminReflexClient.frmMainAdmin.DefInstance.Icon
			.Formulaire_Configurer(_PrintDocument)
		End With
		Try
			vApercu.ShowDialog()
			_PageSettings.Landscape = _PrintDocument.DefaultPageSettings.Landscape 'mémorise l'orientation
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Information, "")
		Finally
			vApercu.Dispose()
			' The preview of Mono leaves its own controller on the document: printing goes to the printer again.
			_PrintDocument.PrintController = l_PrintController
		End Try
		vApercu = Nothing
	End Sub

	''' <summary>
	''' Resets only the paragraph index; _PageNum and the cursor keep their values.
	''' </summary>
	Public Sub Apercu_OnRebuild()
		_Paragraph = 0
	End Sub

	Public Sub Apercu_GetPageCount(ByRef PageCount As Integer)
		PageCount = _PageNum
	End Sub

	''' <summary>
	''' Unlike the preview, this does not reset _PageNum. The dialog is disposed whether it succeeds
	''' or throws. Printing runs only when the dialog returns OK, and a print error is shown as a
	''' message.
	''' </summary>
	Public Sub Impression_Directe()
		Dim PrintDialog As New PrintDialog
		Dim PtLoop As System.Windows.Forms.DialogResult
		Dim Err As Exception

		_PrintDocument.DefaultPageSettings = CType(_PageSettings.Clone(), System.Drawing.Printing.PageSettings)
		_Paragraph = 0
		With PrintDialog
			.Document = _PrintDocument
			Try
				PtLoop = .ShowDialog()
			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Information, "")
				.Dispose()
				Exit Sub
			End Try
			.Dispose()
		End With

		'Print the document.
		If PtLoop = System.Windows.Forms.DialogResult.OK Then
			Try
				_PrintDocument.Print()
			Catch Err
				MsgBox(Err.Message, MsgBoxStyle.Information, "")
			End Try
		End If
	End Sub

	Public Sub Configurer_Impression()
		Dim PageSetupDialog As New PageSetupDialog
		Dim PtLoop As System.Windows.Forms.DialogResult

		With PageSetupDialog
			'copy the current page settings into our page setup dialog
			.PageSettings = CType(PageSettings.Clone(), System.Drawing.Printing.PageSettings)
			' Converts the clone's margins from thousandths of an inch to hundredths of a
			' millimetre, e.g. 50 becomes 127.
			.PageSettings.Margins = Drawing.Printing.PrinterUnitConvert.Convert(.PageSettings.Margins, Drawing.Printing.PrinterUnit.ThousandthsOfAnInch, Drawing.Printing.PrinterUnit.HundredthsOfAMillimeter)
			Try
				PtLoop = .ShowDialog
				If PtLoop = Windows.Forms.DialogResult.OK Then
					' Only OK replaces the settings; Cancel keeps the previous ones.
					_PageSettings = CType(.PageSettings.Clone(), System.Drawing.Printing.PageSettings)
				End If
			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Information, "")
			Finally
				.Dispose()
			End Try
		End With
	End Sub

	Public Sub NewPage()
		_PageNum += 1
	End Sub

	Public Sub NextParagraph()
		_Paragraph += 1
	End Sub

	''' <summary>
	''' Centres the title across the margin bounds from their top. _Y is not moved.
	''' </summary>
	Public Sub Imprimer_Titre(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_Titre As String)
		Dim BlackBrush As New SolidBrush(Color.Black)
		Dim TitleFont As New System.Drawing.Font("Arial", 14, FontStyle.Bold)

		With _StringFormat
			.Alignment = StringAlignment.Center
			.LineAlignment = StringAlignment.Near
		End With

		CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, p_Titre, TitleFont, BlackBrush, e.MarginBounds, _StringFormat)

	End Sub

	''' <summary>
	''' Draws the localised mark right-aligned, 6 units above the top margin. _Y is not moved.
	''' </summary>
	Public Sub Imprimer_Annule(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
		Dim r1 As New Rectangle()
		Dim BlackBrush As New SolidBrush(Color.Black)
		Dim TitleFont As New System.Drawing.Font("Arial", 20, FontStyle.Bold)
		Dim s As String
		s = g_Local.GetText("_#0109", "ANNULE")
		r1.X = e.MarginBounds.X
		r1.Y = e.MarginBounds.Y - 6
		r1.Size = e.MarginBounds.Size

		With _StringFormat
			.Alignment = StringAlignment.Far
			.LineAlignment = StringAlignment.Near
		End With

		e.Graphics.DrawString(s, TitleFont, BlackBrush, r1, _StringFormat)
	End Sub

	''' <summary>
	''' Draws a 2-unit rule across the margin width at _Y, then moves down 5 units.
	''' </summary>
	Public Sub Imprimer_Trait(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
		Dim BlackPen As New Pen(System.Drawing.Color.Black, 2)

		e.Graphics.DrawLine(BlackPen, e.MarginBounds.Left, _Y, e.MarginBounds.Right, _Y)
		_Y += 5
	End Sub

	Public Sub Imprimer_bas_page(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
		Dim r2 As New Rectangle
		Dim BlackBrush As New SolidBrush(System.Drawing.Color.Black)
		Dim FontPied As New Font("Times New Roman", 8)
		Dim Pied As String
		' The footer band starts 25 units below the bottom margin and is one footer-font line
		' high. The same rectangle then takes the left text and the right-aligned short date.
		r2 = New Rectangle(e.MarginBounds.Left, e.MarginBounds.Bottom + 25, e.MarginBounds.Width, FontPied.Height)

		' Ecriture 1er PIED - Gauche
		Pied = "Contoso Labs  -  ReflexClient-Administration"
		With _StringFormat
			.Alignment = StringAlignment.Near
			.LineAlignment = StringAlignment.Near
		End With

		CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Pied, FontPied, BlackBrush, r2, _StringFormat)

		' Ecriture 1er PIED - Droit
		_StringFormat.Alignment = StringAlignment.Far
		Pied = Today.ToShortDateString
		CalreVo.Controls.VSCtlManager.Imprimer_Chaine(e.Graphics, Pied, FontPied, BlackBrush, r2, _StringFormat)
	End Sub

	''' <summary>
	''' Draws one text item at the cursor, wrapped to the margin width. If one line would pass the
	''' bottom margin, nothing is drawn: HasMorePages is set and _Y goes back to the top. _Paragraph
	''' is not advanced in that case, so the same item can be drawn on the next page. Example: _Y
	''' 1000, font height 60 and bottom 1050 gives 1060 &gt; 1050, so a page break.
	''' </summary>
	Public Sub Imprimer_Ligne(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_Texte As String, Optional ByVal p_FontHeight As Single = 9)
		Dim RectangleToPrint As New Rectangle()
		Dim BlackBrush As New SolidBrush(Color.Black)
		Dim TitleFont As New System.Drawing.Font("Times New Roman", p_FontHeight)
		Dim RectangleSuite As New Rectangle()

		' Vérifier qu'il reste suffisamment de place pour une ligne
		If _Y + TitleFont.Height > e.MarginBounds.Bottom Then
			e.HasMorePages = True
			_Y = e.MarginBounds.Top
			BlackBrush.Dispose()
			TitleFont.Dispose()
			Exit Sub
		End If

		With _StringFormat
			.Alignment = StringAlignment.Near
			.LineAlignment = StringAlignment.Near
		End With

		' Ecriture de la 1ere ligne
		RectangleToPrint.X = _X
		RectangleToPrint.Y = _Y
		RectangleToPrint.Width = e.MarginBounds.Width
		RectangleToPrint.Height = e.MarginBounds.Bottom - RectangleToPrint.Y
		e.Graphics.DrawString(p_Texte, TitleFont, BlackBrush, RectangleToPrint, _StringFormat)

		' Moves down by at least one font line, or by the measured wrapped height if that is
		' taller.
		_Y += Math.Max(TitleFont.Height, CInt(Math.Ceiling(e.Graphics.MeasureString(p_Texte, TitleFont, New SizeF(RectangleToPrint.Width, RectangleToPrint.Height), _StringFormat).Height)))
		_Paragraph += 1
		BlackBrush.Dispose()
		TitleFont.Dispose()

	End Sub

	''' <summary>
	''' Replaces any earlier text box with a new one holding p_Texte. Ajouter_Texte and
	''' Imprimer_Texte need this to have run first.
	''' </summary>
	Public Sub Nouveau_Texte(Optional ByVal p_Texte As String = "")
		_oRichTextBox = New CalreVo.Controls.VSRichTextBox
		_oRichTextBox.Text += p_Texte
	End Sub

	Public Sub Ajouter_Texte(ByVal p_Texte As String)
		' Adds a line break only between pieces, so text added to an empty box has no leading
		' newline.
		If _oRichTextBox.Text.Length > 0 Then
			_oRichTextBox.Text += vbNewLine
		End If
		_oRichTextBox.Text += p_Texte
	End Sub

	''' <summary>
	''' Page drawing is delegated entirely to the rich text box, using the same event arguments.
	''' </summary>
	Public Sub Imprimer_Texte(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
		_oRichTextBox.Print(e)
	End Sub
#End Region

End Class
