' Scopes ClaRegistryBase calls to a per-product path, built from Application.ProductName under a
' fixed folder, in either the current-user or the local-machine hive. Callers pass a key relative
' to that path. Read, Write and Delete append it only when it is not blank, while ReadKey and
' DeleteKey always append it after a separator. Each method adds its own Try, returning a default,
' an empty array or False, or doing nothing.
Imports Microsoft.Win32

Public Class ClaRegistryManager

    Private v_ProductPath As String = "Software\Northwind Tools\" & Application.ProductName
    Private v_RegistryBase As New ClaRegistryBase
    ''' <summary>
    ''' Stays on the current-user hive until LocalMachine is set to True.
    ''' </summary>
    Private v_RegistryRoot As RegistryKey = Registry.CurrentUser

    Public Property LocalMachine() As Boolean
        Get
            ' Reference comparison with the shared root, so any other root reads as False.
            Return (v_RegistryRoot Is Registry.LocalMachine)
        End Get
        Set(ByVal Value As Boolean)
            v_RegistryRoot = IIf(Value, Registry.LocalMachine, Registry.CurrentUser)
        End Set
    End Property

    Public Function Read(ByRef p_Key As String, ByRef p_Name As String, ByRef p_Defaut As String) As String
        Dim v_Res As String = ""
        Dim v_Path As String = v_ProductPath

        ' p_Key must not be Nothing, because Trim runs outside the Try. For example, key "Opts"
        ' and name "X" read value X under ProductPath\Opts, while a blank key reads directly under
        ' ProductPath.
        If p_Key.Trim.Length > 0 Then
            v_Path &= "\" & p_Key
        End If

        Try
            v_Res = v_RegistryBase.ReadValue(v_RegistryRoot, v_Path, p_Name, p_Defaut)
        Catch
            v_Res = p_Defaut
        End Try

        Return v_Res
    End Function

    Public Function ReadKey(ByRef p_Key As String) As String(,)
        Dim v_Res(,) As String

        Try
            ' There is no blank check here, so an empty p_Key gives a path ending in a backslash.
            v_Res = v_RegistryBase.ReadKey(v_RegistryRoot, v_ProductPath & "\" & p_Key)
        Catch
            v_Res = New String(-1, -1) {}
        End Try

        Return v_Res
    End Function

    Public Function Write(ByRef p_Key As String, ByRef p_Name As String, ByRef p_Value As String) As Boolean
        Dim v_Path As String = v_ProductPath

        If p_Key.Trim.Length > 0 Then
            v_Path &= "\" & p_Key
        End If

        Try
            Return v_RegistryBase.WriteValue(v_RegistryRoot, v_Path, p_Name, p_Value)
        Catch
            Return False
        End Try
    End Function

    Public Sub Delete(ByRef p_Key As String, ByRef p_Name As String)
        Dim v_Path As String = v_ProductPath

        If p_Key.Trim.Length > 0 Then
            v_Path &= "\" & p_Key
        End If

        Try
            ' Whether the value existed is not reported; the base method's Boolean result is
            ' discarded.
            v_RegistryBase.DeleteValue(v_RegistryRoot, v_Path, p_Name)
        Catch
        End Try
    End Sub

    Public Sub DeleteKey(ByRef p_Key As String)
        Try
            v_RegistryBase.DeleteKey(v_RegistryRoot, v_ProductPath & "\" & p_Key)
        Catch
        End Try
    End Sub
End Class
