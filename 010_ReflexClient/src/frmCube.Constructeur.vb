Imports VB = Microsoft.VisualBasic

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer's controls already exist when the form's
        ' own setup runs.
        Formulaire_Initialiser()
    End Sub

End Class
