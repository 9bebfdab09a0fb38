''' <summary>
''' Extends Exception with a function name, an optional formatted error code, a reference to a
''' wrapped system exception and a list of messages that can grow after construction. Each
''' constructor seeds the list with exactly one message, the same text passed to the base
''' constructor, so Message returns the base text until addMessage appends more, after which it
''' joins all entries with newlines. When built from a system exception, StackTrace reports that
''' exception's trace rather than this one's; otherwise it returns the base trace, or an empty
''' string when none has been captured.
''' </summary>
Public Class claException : Inherits Exception

    Private _nomFonction As String
    Private _Code_Erreur As String
    ''' <summary>
    ''' Entry 0 is always the constructor message; addMessage only appends, and getMessage reads by
    ''' index.
    ''' </summary>
    Private _tabMessage As ArrayList
    Private _isSystemException As Boolean
    Private _sysException As Exception

    '--------------------------
    ' Cas exception grainBox
    ' 2009/01/07
    '--------------------------
    Public Sub New(ByVal p_message As String, ByVal p_nomFonction As String)
        MyBase.New(p_message)
        _nomFonction = p_nomFonction
        _Code_Erreur = ""
        _tabMessage = New ArrayList
        _tabMessage.Add(p_message)
        _isSystemException = False
        _sysException = Nothing
    End Sub

    '------------------------------------------
    ' Cas exception système
    ' 2009/01/07
    '------------------------------------------
    Public Sub New(ByVal p_sysException As Exception, ByVal p_nomFonction As String)
        ' Only the message and stack trace of the wrapped exception are surfaced; it is not passed
        ' to the base constructor, so InnerException stays Nothing.
        MyBase.New(p_sysException.Message)
        _nomFonction = p_nomFonction
        _Code_Erreur = ""
        _tabMessage = New ArrayList
        _tabMessage.Add(p_sysException.Message)
        _isSystemException = True
        _sysException = p_sysException
    End Sub

    '--------------------------
    ' Cas exception Calrevo
    ' 2010/04/11
    '--------------------------
    Public Sub New(ByVal p_logiciel As Int32, ByVal p_domaine As Int32, ByVal p_code_erreur As String, ByVal p_message As String)
        MyBase.New(p_message)
        _nomFonction = ""
        ' Only this constructor fills Code_Erreur, formatted by StringTools.Format_Error from the
        ' software, domain and code values.
        _Code_Erreur = StringTools.Format_Error(p_logiciel, p_domaine, p_code_erreur)
        _tabMessage = New ArrayList
        _tabMessage.Add(p_message)
        _isSystemException = False
        _sysException = Nothing
    End Sub

    '--------------------------
    ' Cas exception basique
    ' 2009/08/13
    '--------------------------
    Public Sub New(ByVal p_message As String)
        MyBase.New(p_message)
        _nomFonction = ""
        _Code_Erreur = ""
        _tabMessage = New ArrayList
        _tabMessage.Add(p_message)
        _isSystemException = False
        _sysException = Nothing
    End Sub

    ''' <summary>
    ''' No As clause, so the property is typed Object.
    ''' </summary>
    Public ReadOnly Property isSystemException()
        Get
            Return _isSystemException
        End Get
    End Property

    Public ReadOnly Property sysException()
        Get
            Return _sysException
        End Get
    End Property

    Public ReadOnly Property nomFonction() As String
        Get
            Return _nomFonction
        End Get
    End Property

    Public ReadOnly Property Code_Erreur() As String
        Get
            Return _Code_Erreur
        End Get
    End Property

    Public Overrides ReadOnly Property Message() As String
        Get
            Dim i As Int32
            Dim laux As String = ""

            If _tabMessage.Count = 1 Then
                Return MyBase.Message
            End If

            ' With entries "A", "B", "C" this gives A, newline, B, newline, C: every entry but the
            ' last gets a trailing newline.
            For i = 0 To _tabMessage.Count - 2
                laux = laux & _tabMessage(i) & vbNewLine
            Next
            laux = laux & _tabMessage(_tabMessage.Count - 1)
            Return laux
        End Get
    End Property

    Public Overrides ReadOnly Property StackTrace() As String
        Get
            If _isSystemException Then
                Return _sysException.StackTrace
            Else
                If Not MyBase.StackTrace Is Nothing Then
                    Return MyBase.StackTrace
                Else
                    Return ""
                End If
            End If
        End Get
    End Property

    Public Sub addMessage(ByVal p_message As String)
        _tabMessage.Add(p_message)
    End Sub

    ''' <summary>
    ''' Out-of-range indexes return an empty string instead of throwing.
    ''' </summary>
    Public Function getMessage(ByVal p_indice As Int32) As String
        If p_indice < 0 OrElse p_indice >= _tabMessage.Count Then
            Return ""
        End If
        Return _tabMessage(p_indice)
    End Function

End Class
