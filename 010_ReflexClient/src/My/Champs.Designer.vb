Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the strings of My\Champs.resx, in the manner of the resource
    ''' builder's output.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Friend Module Champs

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ReflexClient.My.Champs", GetType(Champs).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LIST_GRID_DATAMEMBER() As String
            Get
                Return ResourceManager.GetString("LIST_GRID_DATAMEMBER")
            End Get
        End Property

    End Module

End Namespace
