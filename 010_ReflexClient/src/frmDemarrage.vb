' Splash form that fills its version label with the application's major and minor version.
Option Explicit On
Option Strict On
Public NotInheritable Class frmDemarrage

    Private Sub frmDemarrage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The label's design text is the format pattern, so "Version {0}.{1}" becomes "Version
        ' 2.3".
        Me.Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

    End Sub

End Class
