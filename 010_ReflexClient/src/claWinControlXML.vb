' Saves WinForms control states as text in a claXmlIniManager and restores them, keyed by the
' current Section and each control's Name. Each Sauver overload writes a control's value, and the
' matching Restaurer overload reads it back. When the stored text is empty or cannot be applied,
' Restaurer falls back to a default or to the first list entry. Set Section before calling either,
' since every read and write goes through it.
Option Strict On
Option Explicit On 
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.Windows.Forms

Public Class claWinControlXML

    Private _oXmlManager As claXmlIniManager
    ''' <summary>
    ''' Keeps its initial text until Section is assigned, so values saved before that land under
    ''' that fixed section.
    ''' </summary>
    Private _Section As String = "???"

Public Sub New(ByVal p_oXmlManager As claXmlIniManager)
    _oXmlManager = p_oXmlManager
End Sub

Public Property Section() As String
    Get
        Return _Section
    End Get
    Set(ByVal Value As String)
        _Section = Value
    End Set
End Property

Public Sub Sauver_Valeur(ByVal p_Cle As String, ByVal p_Valeur As String)
    _oXmlManager.SetValue(_Section, p_Cle, p_Valeur)
End Sub

''' <summary>
''' Checked.ToString writes "True" or "False", which CBool in Restaurer turns back into a Boolean.
''' </summary>
Public Sub Sauver(ByRef p_chk As VSCheckBox)
    _oXmlManager.SetValue(_Section, p_chk.Name, p_chk.Checked.ToString)
End Sub

Public Sub Sauver(ByRef p_chk As CheckBox)
    _oXmlManager.SetValue(_Section, p_chk.Name, p_chk.Checked.ToString)
End Sub

''' <summary>
''' The date is stored as ISO text and parsed back with CDate in Restaurer.
''' </summary>
Public Sub Sauver(ByRef p_dateBox As VSDateTimeBox)
    _oXmlManager.SetValue(_Section, p_dateBox.Name, DateTimeTools.DateTimeToISO(p_dateBox.BoxDate))
End Sub

Public Sub Sauver(ByRef p_cbo As VSComboBox)
    ' With nothing selected an empty string is stored, and an empty read makes Restaurer select
    ' the first entry.
    If p_cbo.SelectedItem Is Nothing Then
        _oXmlManager.SetValue(_Section, p_cbo.Name, "")
    Else
        _oXmlManager.SetValue(_Section, p_cbo.Name, CStr(p_cbo.SelectedValueMember))
    End If
End Sub

Public Sub Sauver_Cle(ByRef p_cbo As VSComboBox)
    If p_cbo.SelectedItem Is Nothing Then
        _oXmlManager.SetValue(_Section, p_cbo.Name, "")
    Else
        _oXmlManager.SetValue(_Section, p_cbo.Name, p_cbo.SelectedKey)
    End If
End Sub

''' <summary>
''' Stores the position rather than the value; pair it with Restaurer_Index.
''' </summary>
Public Sub Sauver_Index(ByRef p_cbo As VSComboBox)
    If p_cbo.SelectedItem Is Nothing Then
        _oXmlManager.SetValue(_Section, p_cbo.Name, "")
    Else
        _oXmlManager.SetValue(_Section, p_cbo.Name, p_cbo.SelectedIndex.ToString)
    End If
End Sub


Public Function Lire_Valeur(ByRef p_Cle As String, _
                            ByVal p_ValeurDefaut As String) As String
    Return _oXmlManager.GetValue(_Section, p_Cle, p_ValeurDefaut)
End Function

Public Sub Restaurer(ByRef p_chk As VSCheckBox, _
                     ByVal p_ValeurDefaut As Boolean)
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_chk.Name, "")

    ' The default passed to GetValue is "", so empty text means nothing was read and the caller's
    ' default applies.
    If l_str.Length = 0 Then
        p_chk.Checked = p_ValeurDefaut
    Else
        p_chk.Checked = CBool(l_str)
    End If
End Sub

Public Sub Restaurer(ByRef p_chk As CheckBox, _
                     ByVal p_ValeurDefaut As Boolean)
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_chk.Name, "")

    If l_str.Length = 0 Then
        p_chk.Checked = p_ValeurDefaut
    Else
        p_chk.Checked = CBool(l_str)
    End If
End Sub

Public Sub Restaurer(ByRef p_dateBox As VSDateTimeBox)
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_dateBox.Name, "")

    If l_str.Length = 0 Then
        ' With no stored date the box is cleared instead of keeping its current date.
        p_dateBox.SetNullDate()
    Else
        p_dateBox.BoxDate = CDate(l_str)
    End If
End Sub

Public Sub Restaurer(ByRef p_cbo As VSComboBox, _
                     ByVal p_ValeurDefaut As String)
    ' Here the caller's default is handed to GetValue, so it is used only if the manager returns
    ' it.
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_cbo.Name, p_ValeurDefaut)

    If l_str.Length = 0 Then
        f_Select_Index_0(p_cbo)
    Else
        ' An unknown value may throw or leave no selection, and both cases fall back to index 0.
        Try
            p_cbo.SelectedValue = l_str
        Catch
            f_Select_Index_0(p_cbo)
        End Try

        If p_cbo.SelectedValue Is Nothing Then
            f_Select_Index_0(p_cbo)
        End If
    End If
End Sub

Public Sub Restaurer(ByRef p_cbo As VSComboBox, _
                     ByVal p_ValeurDefaut As Integer)
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_cbo.Name, p_ValeurDefaut.ToString())

    If l_str.Length = 0 Then
        f_Select_Index_0(p_cbo)
    Else
        Try
            ' Val reads leading digits, so "12abc" gives 12 and non-numeric text gives 0.
            p_cbo.SelectedValue = Val(l_str)
        Catch
            f_Select_Index_0(p_cbo)
        End Try

        If p_cbo.SelectedValue Is Nothing Then
            f_Select_Index_0(p_cbo)
        End If
    End If
End Sub

Public Sub Restaurer_Index(ByRef p_cbo As VSComboBox, _
                           ByVal p_IndexDefaut As Integer)
    Dim l_str As String = _oXmlManager.GetValue(_Section, p_cbo.Name, p_IndexDefaut.ToString())

    If l_str.Length = 0 Then
        f_Select_Index_0(p_cbo)
    Else
        Try
            ' CInt rounds the Double from Val, e.g. "2.6" gives 3; an out-of-range index throws
            ' and falls back to index 0.
            p_cbo.SelectedIndex = CInt(Val(l_str))
        Catch
            f_Select_Index_0(p_cbo)
        End Try
    End If
End Sub

''' <summary>
''' Reads a key/value set stored under this section and the given control name.
''' </summary>
Public Function Lire_Dictionnaire(ByVal p_NomControle As String) As Dictionary(Of String, String)
    Return _oXmlManager.GetData(_Section, p_NomControle)
End Function

Public Sub Sauver_Dictionnaire(ByVal p_NomControle As String, _
                               ByVal p_dic_Data As Dictionary(Of String, String))
    _oXmlManager.SetData(_Section, p_NomControle, p_dic_Data)
End Sub

''' <summary>
''' Index 0 fails on an empty list, so the fallback clears the selection with -1.
''' </summary>
Private Sub f_Select_Index_0(ByRef p_cbo As VSComboBox)
    Try
        p_cbo.SelectedIndex = 0
    Catch
        p_cbo.SelectedIndex = -1
    End Try
End Sub

End Class
