Imports System.Net.Mail

''' <summary>
''' Classe permettant d'encapsuler le service Mail microsoft et d'y rajouter
''' des fonctions utiles (Attachments...)
''' </summary>
Public Class claMailService

    ''' <summary>
    ''' Set only by Send, when the text of the caught exception contains "transport", and cleared at
    ''' the start of every Send, so it describes the last attempt only.
    ''' </summary>
    Private _Flag_erreur_transport As Boolean = False

    Private _From As String
    Private _To As String
    Private _Cc As String
    Private _Bcc As String
    Private _Subject As String
    Private _Body As String
    Private _Version As String
    Private _Maint_Adress As String
    Private _Com_Adress As String

    Private _SmtpServer As String
    Private _BodyHTML As Boolean
    Private _blnGestionErreur As Boolean

#Region "Properties"
    Public ReadOnly Property Flag_erreur_transport() As Boolean
        Get
            Return _Flag_erreur_transport
        End Get
    End Property

    Public Property SmtpServer() As String
        Get
            Return _SmtpServer
        End Get
        Set(ByVal Value As String)
            _SmtpServer = Value
        End Set
    End Property

    Public Property From() As String
        Get
            Return _From
        End Get
        Set(ByVal Value As String)
            _From = Value
        End Set
    End Property

    Public Property [To]() As String
        Get
            Return _To
        End Get
        Set(ByVal Value As String)
            _To = Value
        End Set
    End Property

    Public Property Cc() As String
        Get
            Return _Cc
        End Get
        Set(ByVal Value As String)
            _Cc = Value
        End Set
    End Property

    Public Property Bcc() As String
        Get
            Return _Bcc
        End Get
        Set(ByVal Value As String)
            _Bcc = Value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal Value As String)
            _Subject = Value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return _Body
        End Get
        Set(ByVal Value As String)
            _Body = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return _Version
        End Get
    End Property

    Public ReadOnly Property Maint_Adress() As String
        Get
            Return _Maint_Adress
        End Get
    End Property

    Public ReadOnly Property Com_Adress() As String
        Get
            Return _Com_Adress
        End Get
    End Property

    Public Property Corps_En_HTML() As Boolean
        Get
            Return _BodyHTML
        End Get
        Set(ByVal Value As Boolean)
            _BodyHTML = Value
        End Set
    End Property

    Public Property Gestion_Erreur() As Boolean
        Get
            Return _blnGestionErreur
        End Get
        Set(ByVal Value As Boolean)
            _blnGestionErreur = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Constructeur : charge les infos de version de kernel.
    ''' </summary>
    Public Sub New()
        ' The ini file is read first. Then plain-text bodies and message boxes on errors are the
        ' defaults until the caller changes them.
        f_Lire_Kernel_ini()
        _BodyHTML = False
        _blnGestionErreur = True
    End Sub

    ''' <summary>
    ''' Lit la version et les adresses mail dans le fichier ini du kernel
    ''' </summary>
    Private Sub f_Lire_Kernel_ini()
        ' A missing file entry yields an empty string, so Version, Maint_Adress and Com_Adress may
        ' be empty but are never Nothing.
        Dim v_IniMng As New claXmlIniManager("SelbeNix.dat", eXmlIniLocation.ApplicationFolder)
        _Version = v_IniMng.GetValue("Installation", "Version", "")
        Dim v_SP As String = v_IniMng.GetValue("Installation", "SP", "")
        ' The service pack suffix is added only for a non-empty value other than "0", e.g. Version
        ' "5.2" with SP "3" gives "5.2.SP3".
        If v_SP.Length > 0 AndAlso Not v_SP = "0" Then
            _Version = _Version & ".SP" & v_SP
        End If
        _Maint_Adress = v_IniMng.GetValue("Mail", "Maintenance", "")
        _Com_Adress = v_IniMng.GetValue("Mail", "Commercial", "")
        v_IniMng = Nothing
    End Sub

    ''' <summary>
    ''' Show a mail preview before sending it
    ''' </summary>
    ''' <returns>true if the user has clicked ok</returns>
    Public Function ShowMailPreview_Error() As Boolean
        Dim l_frm As New frmMailPreview
        l_frm.Formulaire_Configurer_Erreur(Body, [To], Cc)

        If l_frm.ShowDialog = DialogResult.OK Then
            'add the comment before the rest of the message body
            Body = l_frm.Comment & System.Environment.NewLine & System.Environment.NewLine & Body
            l_frm.Dispose()
            Return True
        End If

        l_frm.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Envoie le mail avec toutes les informations fournies.
    ''' </summary>
    ''' <returns>true si envoye, false si erreur lors de l'envoi</returns>
    Public Function Send() As Boolean
        ' Addresses are parsed before the Try, so an unparsable From, To, Cc or Bcc entry throws
        ' to the caller instead of returning False. To must be set; Cc and Bcc may be empty or
        ' Nothing.
        Dim v_Mail As New MailMessage
        Dim v_SmtpClient As System.Net.Mail.SmtpClient
        Dim v_Tab() As String
        Dim v_chaine As String

        ' From
        v_Mail.From = New MailAddress(_From)

        'To
        '- initialize
        '- split string with ';' delimiter
        '- add each item in the collection
        v_Tab = _To.Split(New Char() {";"c})
        Dim i As Integer
        For i = 0 To v_Tab.Length - 1
            'add the address to the "to" collection
            If Not String.IsNullOrEmpty(v_Tab(i)) Then
                v_Mail.To.Add(New MailAddress(v_Tab(i)))
            End If
        Next

        'Cc
        'add all of the items in the Cc delimited string...
        If Not String.IsNullOrEmpty(_Cc) Then
            v_Tab = _Cc.Split(New Char() {";"c})
            Dim j As Integer
            For j = 0 To v_Tab.Length - 1
                'add the address to the "Cc" collection
                If Not String.IsNullOrEmpty(v_Tab(j)) Then
                    v_Mail.CC.Add(New MailAddress(v_Tab(j)))
                End If
            Next
        End If

        'Bcc
        'add all of the items in the Bcc delimited string...
        If Not String.IsNullOrEmpty(_Bcc) Then
            v_Tab = _Bcc.Split(New Char() {";"c})
            Dim k As Integer
            For k = 0 To v_Tab.Length - 1
                'add the address to the "Bcc" collection
                If Not String.IsNullOrEmpty(v_Tab(k)) Then
                    v_Mail.Bcc.Add(New MailAddress(v_Tab(k)))
                End If
            Next
        End If

        'Subject
        v_Mail.Subject = _Subject

        'Body
        v_Mail.Body = _Body
        v_Mail.IsBodyHtml = _BodyHTML
        ' Subject and body are both sent as ISO-8859-1, so their text is limited to that character
        ' set.
        v_Mail.BodyEncoding = System.Text.Encoding.GetEncoding("iso-8859-1")
        v_Mail.SubjectEncoding = System.Text.Encoding.GetEncoding("iso-8859-1")

        'Send
        _Flag_erreur_transport = False
        Try
            ' SmtpServer is used as the host name, with the client's default port and settings.
            v_SmtpClient = New System.Net.Mail.SmtpClient(_SmtpServer)
            v_SmtpClient.Send(v_Mail)
            Return True
        Catch v_Ex As Exception
            ' A transport failure only sets the flag and never shows a message box, whatever
            ' Gestion_Erreur says. Every failure returns False.
            If v_Ex.ToString.IndexOf("transport") > 0 Then
                _Flag_erreur_transport = True
            Else
                If _blnGestionErreur Then
                    v_chaine = "Error while sending Mail : " & vbCrLf _
                             & "SMTP Server=" & _SmtpServer & vbCrLf _
                             & v_Ex.ToString & vbCrLf & vbCrLf
                    MsgBox(v_chaine, MsgBoxStyle.Critical, "SelbeNix Mail Service")
                End If
            End If
            Return False
        Finally
            v_Mail.Dispose()
            If v_SmtpClient IsNot Nothing Then v_SmtpClient.Dispose()
            v_Mail = Nothing
            v_SmtpClient = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens a new message in the configured client mailer
    ''' </summary>
    ''' <param name="p_Destinataire">the main recepient</param>
    Public Shared Sub Nouveau_Message(ByVal p_Destinataire As String)

        'Remove spaces

        Dim p_MailAdress As String
        ' p_Destinataire must not be Nothing, since Trim runs before the Try. The "mailto:" prefix
        ' makes the shell open the default mail client, and a launch failure shows a message box
        ' instead of throwing.
        p_MailAdress = p_Destinataire.Trim

        'build the good string
        p_MailAdress = "mailto:" & p_MailAdress

        'open the default mail client
        Try
            System.Diagnostics.Process.Start(p_MailAdress)
        Catch ex As Exception
            MsgBox("Une erreur s'est produite dans la communication avec votre logiciel de messagerie.", MsgBoxStyle.Critical, "Sytem error")
        End Try

    End Sub

End Class
