Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Stand-in for Word's automation object, made by CreateObject("Word.Application") where there is
''' no COM (Mono finds the class by its ProgId). It holds only what the mail merge of the lists
''' uses: Documents.Add, Documents.Open, MailMerge.OpenDataSource, WindowState and Visible.
''' Showing the application (Visible = True) writes its documents, and the data source each one is
''' linked to, to Word.Application.txt in the temporary folder, so that a try can read them.
''' </summary>
<ProgId("Word.Application")>
Public Class claWordApplication

    Private _Documents As New claWordDocuments
    Private _Visible As Boolean

    ''' <summary>
    ''' Word's values: 0 normal, 1 maximized, 2 minimized.
    ''' </summary>
    Public Property WindowState() As Integer = 0

    Public ReadOnly Property Documents() As claWordDocuments
        Get
            Return _Documents
        End Get
    End Property

    Public Property Visible() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal Value As Boolean)
            _Visible = Value
            If Value Then
                File.WriteAllText(Path.Combine(Path.GetTempPath(), "Word.Application.txt"), _Documents.Texte(), Encoding.UTF8)
            End If
        End Set
    End Property

End Class

Public Class claWordDocuments

    Private _Liste As New List(Of claWordDocument)

    Public Function Add() As claWordDocument
        Return f_Ajouter(New claWordDocument("Document" & (_Liste.Count + 1)))
    End Function

    Public Function Open(ByVal FileName As String) As claWordDocument
        If Not File.Exists(FileName) Then Throw New FileNotFoundException(FileName)
        Return f_Ajouter(New claWordDocument(FileName))
    End Function

    Private Function f_Ajouter(ByVal p_Document As claWordDocument) As claWordDocument
        _Liste.Add(p_Document)
        Return p_Document
    End Function

    ''' <summary>
    ''' One line a document: its name, then, when it is linked, its data source and query.
    ''' </summary>
    Friend Function Texte() As String
        Dim l_Texte As New StringBuilder
        For Each l_Document As claWordDocument In _Liste
            l_Texte.Append(l_Document.FullName)
            With l_Document.MailMerge
                If .Source IsNot Nothing Then l_Texte.Append(vbTab & .Source & vbTab & .Requete)
            End With
            l_Texte.AppendLine()
        Next
        Return l_Texte.ToString()
    End Function

End Class

Public Class claWordDocument

    Private _FullName As String
    Private _MailMerge As New claWordPublipostage

    Friend Sub New(ByVal p_FullName As String)
        _FullName = p_FullName
    End Sub

    Public ReadOnly Property FullName() As String
        Get
            Return _FullName
        End Get
    End Property

    Public ReadOnly Property MailMerge() As claWordPublipostage
        Get
            Return _MailMerge
        End Get
    End Property

End Class

Public Class claWordPublipostage

    Friend Source As String
    Friend Requete As String

    ''' <summary>
    ''' The parameters keep Word's names, since the callers pass them by name.
    ''' </summary>
    Public Sub OpenDataSource(ByVal Name As String, Optional ByVal LinkToSource As Boolean = False, Optional ByVal AddToRecentFiles As Boolean = True, Optional ByVal Connection As String = "", Optional ByVal SQLStatement As String = "")
        If Not File.Exists(Name) Then Throw New FileNotFoundException(Name)
        Source = Name
        Requete = SQLStatement
    End Sub

End Class
