Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Stand-in for Excel's automation object, made by CreateObject("Excel.Application") where there is
''' no COM (Mono finds the class by its ProgId). It holds only what the callers use: Workbooks.Add,
''' Worksheets(n).Cells(row, column).Value, ActiveWorkbook.SaveAs, DisplayAlerts, Visible and Quit.
''' SaveAs writes the cells of the first sheet to the file named, one line a row, tab between cells;
''' showing the application (Visible = True) writes the active workbook the same way to
''' Excel.Application.txt in the temporary folder, so that a try can read what it was given.
''' </summary>
<ProgId("Excel.Application")>
Public Class claExcelApplication

    Private _Classeurs As New claExcelClasseurs
    Private _Visible As Boolean

    Public Property DisplayAlerts() As Boolean = True

    Public ReadOnly Property Workbooks() As claExcelClasseurs
        Get
            Return _Classeurs
        End Get
    End Property

    Public ReadOnly Property ActiveWorkbook() As claExcelClasseur
        Get
            Return _Classeurs.Actif
        End Get
    End Property

    Public Property Visible() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal Value As Boolean)
            _Visible = Value
            If Value AndAlso _Classeurs.Actif IsNot Nothing Then
                _Classeurs.Actif.SaveAs(Path.Combine(Path.GetTempPath(), "Excel.Application.txt"))
            End If
        End Set
    End Property

    Public Sub Quit()
        _Classeurs = New claExcelClasseurs
    End Sub

End Class

Public Class claExcelClasseurs

    Friend Actif As claExcelClasseur

    Public Function Add() As claExcelClasseur
        Actif = New claExcelClasseur
        Return Actif
    End Function

End Class

Public Class claExcelClasseur

    Private _Feuille As New claExcelFeuille

    ''' <summary>
    ''' A new workbook has one sheet, number 1.
    ''' </summary>
    Public ReadOnly Property Worksheets(ByVal p_Index As Integer) As claExcelFeuille
        Get
            If p_Index <> 1 Then Throw New ArgumentOutOfRangeException("p_Index")
            Return _Feuille
        End Get
    End Property

    Public Sub SaveAs(ByVal p_Fichier As String)
        File.WriteAllText(p_Fichier, _Feuille.Texte(), Encoding.UTF8)
    End Sub

End Class

Public Class claExcelFeuille

    Private _Lignes As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, claExcelCellule))

    Public ReadOnly Property Cells(ByVal p_Ligne As Integer, ByVal p_Colonne As Integer) As claExcelCellule
        Get
            If Not _Lignes.ContainsKey(p_Ligne) Then _Lignes.Add(p_Ligne, New SortedDictionary(Of Integer, claExcelCellule))
            If Not _Lignes(p_Ligne).ContainsKey(p_Colonne) Then _Lignes(p_Ligne).Add(p_Colonne, New claExcelCellule)
            Return _Lignes(p_Ligne)(p_Colonne)
        End Get
    End Property

    Friend Function Texte() As String
        Dim l_Texte As New StringBuilder
        For Each l_Ligne As SortedDictionary(Of Integer, claExcelCellule) In _Lignes.Values
            Dim l_Valeurs As New List(Of String)
            For Each l_Cellule As claExcelCellule In l_Ligne.Values
                l_Valeurs.Add(Convert.ToString(l_Cellule.Value))
            Next
            l_Texte.AppendLine(String.Join(vbTab, l_Valeurs))
        Next
        Return l_Texte.ToString()
    End Function

End Class

Public Class claExcelCellule
    Public Property Value() As Object
End Class
