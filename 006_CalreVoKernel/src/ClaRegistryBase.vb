' Wraps registry access under a caller-given root and subkey path: reading one value, all
' name/value pairs of a key or the subkey names, writing a string value, deleting a value or a
' whole key tree, and probing write access. Each method catches its own exceptions, so callers see
' failure only as a default value, an empty array or False. CanWrite chains WriteValue and
' DeleteKey on a test subkey under the local-machine hive.
Imports Microsoft.Win32

Public Class ClaRegistryBase

    ''' <summary>
    ''' Returns p_Defaut when the subkey is missing, when GetValue gives Nothing for an absent name,
    ''' or when any exception is raised; otherwise the stored value converted to String.
    ''' </summary>
    Public Function ReadValue(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String, _
                              ByRef p_Name As String, Optional ByRef p_Defaut As String = "") _
                              As String
        Dim RegKey As RegistryKey
        Dim v_Res As String = ""
        v_Res = p_Defaut

        Try
            RegKey = p_RegRoot.OpenSubKey(p_Path)
            If RegKey IsNot Nothing Then
                v_Res = RegKey.GetValue(p_Name)
                RegKey.Close()
                If v_Res Is Nothing Then
                    v_Res = p_Defaut
                End If
            End If
        Catch
        End Try

        Return v_Res
    End Function

    ''' <summary>
    ''' Builds an N-by-2 array where row i holds the i-th value name in column 0 and its value as
    ''' text in column 1. For example, values A=1 and B=x give {{"A","1"},{"B","x"}}. A missing key,
    ''' a key with no values, or an error gives zero rows (bounds -1,-1).
    ''' </summary>
    Public Function ReadKey(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String) As String(,)
        Dim v_Res(-1, -1) As String
        Dim v_Reg As RegistryKey
        Dim i As Int16
        Dim v_Names() As String

        Try
            v_Reg = p_RegRoot.OpenSubKey(p_Path)
            If v_Reg IsNot Nothing Then
                v_Names = v_Reg.GetValueNames

                If v_Names IsNot Nothing AndAlso v_Names.GetUpperBound(0) > -1 Then
                    ReDim v_Res(v_Names.GetUpperBound(0), 1)
                    For i = 0 To v_Names.GetUpperBound(0)
                        v_Res(i, 0) = v_Names(i)
                        ' Convert.ToString turns non-string data such as numbers into text. The ""
                        ' default is returned if the name is not found.
                        v_Res(i, 1) = Convert.ToString(v_Reg.GetValue(v_Names(i), ""))
                    Next
                End If

                v_Reg.Close()
            End If
        Catch
        End Try

        Return v_Res
    End Function

    ''' <summary>
    ''' Returns the immediate subkey names, or an empty array when the path is absent or opening
    ''' fails.
    ''' </summary>
    Public Function GetSubKeys(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String) As String()
        Dim v_Res() As String = {}
        Dim v_Reg As RegistryKey

        Try
            v_Reg = p_RegRoot.OpenSubKey(p_Path)
            If v_Reg IsNot Nothing Then
                v_Res = v_Reg.GetSubKeyNames
                v_Reg.Close()
            End If
        Catch
        End Try

        Return v_Res
    End Function

    ''' <summary>
    ''' Opens the subkey for writing, or creates it along with any missing parents when it is
    ''' absent. It then stores p_Value as a string and returns False if the key cannot be obtained
    ''' or SetValue throws.
    ''' </summary>
    Public Function WriteValue(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String, _
                               ByRef p_Name As String, ByRef p_Value As String) As Boolean
        Dim v_Reg As RegistryKey

        Try
            v_Reg = p_RegRoot.OpenSubKey(p_Path, True)
            If v_Reg Is Nothing Then
                v_Reg = p_RegRoot.CreateSubKey(p_Path)
            End If

            If v_Reg Is Nothing Then
                Return False
            End If

            v_Reg.SetValue(p_Name, p_Value)
            v_Reg.Close()
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function DeleteValue(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String, ByRef p_Name As String) As Boolean
        Dim RegKey As RegistryKey = Nothing

        Try
            RegKey = p_RegRoot.OpenSubKey(p_Path, True)
            ' A missing subkey leaves RegKey as Nothing, so this call throws and the Catch returns
            ' False. An absent value name does the same.
            RegKey.DeleteValue(p_Name)
            RegKey.Close()
            Return True
        Catch
            If RegKey IsNot Nothing Then RegKey.Close()
            Return False
        End Try
    End Function

    Public Function DeleteKey(ByRef p_RegRoot As RegistryKey, ByRef p_Path As String) As Boolean
        Try
            ' Removes the subkey with all its descendants; a missing path or refused access throws
            ' and returns False.
            p_RegRoot.DeleteSubKeyTree(p_Path)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Probes local-machine write access by writing a value under a TestKey subkey and then
    ''' deleting that key. The delete result is ignored, so True reflects only the write.
    ''' </summary>
    Public Function CanWrite() As Boolean
        Dim v_Path As String = "Software\Northwind Tools\" & Application.ProductName & "\TestKey"
        Dim v_Res As Boolean = WriteValue(Registry.LocalMachine, v_Path, "TestName", "TestValue")

        If Not v_Res Then
            Return False
        End If

        DeleteKey(Registry.LocalMachine, v_Path)
        Return True
    End Function
End Class
