Imports System.Drawing
Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports Xunit

Public Class frmErreurSimpleTests

    ''' <summary>
    ''' The details button shows the details inside the window.
    ''' </summary>
    <Fact>
    Public Sub Details_Affiches_Dans_La_Fenetre()
        ' These are filled in by the timer handler, which runs while the error window is open.
        Dim l_Vu As Boolean
        Dim l_Details As Rectangle
        Dim l_Client As Rectangle
        Dim l_Minuterie As New Timer()
        l_Minuterie.Interval = 200
        ' The timer ticks on the UI thread inside the modal window's message loop: the first tick
        ' that finds the details hidden clicks the button and returns, and a later tick records
        ' the label and window bounds and closes the window.
        AddHandler l_Minuterie.Tick, Sub()
                                         Dim l_Erreur As Form = Application.OpenForms.OfType(Of frmErreurSimple)().FirstOrDefault()
                                         If l_Erreur Is Nothing Then Return
                                         Dim l_Label As Control = l_Erreur.Controls.Find("lbl_details", True)(0)
                                         If Not l_Label.Visible Then
                                             ' PerformClick goes through the button's own Click
                                             ' handler, as a user's click would.
                                             CType(l_Erreur.Controls.Find("btn_Details", True)(0), Button).PerformClick()
                                             Return
                                         End If
                                         l_Vu = True
                                         l_Details = l_Label.Bounds
                                         l_Client = l_Erreur.ClientRectangle
                                         l_Erreur.Close()
                                     End Sub
        l_Minuterie.Start()
        Try
            ' afficherErreur does not return until the window is closed, so the timer is what ends
            ' it.
            frmErreurSimple.afficherErreur(New claException("Connexion impossible", "f_Connecter"), "Erreur")
        Finally
            ' Stopping the timer in Finally keeps it from firing into later tests.
            l_Minuterie.Stop()
        End Try
        Assert.True(l_Vu)
        ' The details label must lie entirely within the window's client area.
        Assert.True(l_Client.Contains(l_Details), l_Details.ToString() & " hors de " & l_Client.ToString())
    End Sub

End Class
