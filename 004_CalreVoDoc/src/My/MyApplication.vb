' Adds an empty parameterless constructor to the My namespace's application class.
Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
        End Sub

    End Class

End Namespace
