''' <summary>
''' Exception whose Message is fixed text saying the XML ini manager was not properly initialized.
''' </summary>
Public Class XmlIniManagerNotInitializedException
    Inherits ApplicationException

    Public Overrides ReadOnly Property Message() As String
        Get
            Return "SelbeNix.XmlIniManager has not been properly initialized."
        End Get
    End Property

End Class
