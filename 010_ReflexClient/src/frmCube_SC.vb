' Helpers that reset a filter text box on the cube form, either fully or only its value, then
' re-lay out the selection panels and ask the form to recalculate; a structure groups the
' parameters of a cube menu entry.
Imports CalreVo.Controls

Partial Public Class frmCube
  Inherits System.Windows.Forms.Form

  '################################################################################
  '#                              METHODES PRIVEES                                #
  '################################################################################

#Region "Méthodes Privées"
  ''' <summary>
  ''' Full reset: clears the label, value and tag, and shows both side buttons before the layout and
  ''' recalculation run.
  ''' </summary>
  Private Sub Construction_RAZ_Filtre_Categorie(ByVal p_TextBox As VSFilterTextBox)

    p_TextBox.LabelText = ""
    p_TextBox.BoxText = ""
    p_TextBox.Tag = ""
    p_TextBox.LbtnVisible = True
    p_TextBox.RbtnVisible = True

    ' Ré-agencement des panels
    Construction_Agencer_Pan_Selection()

    ' Mise à jour des données
    Formulaire_Demande_Recalcul()


  End Sub
  ''' <summary>
  ''' Clears only the value, keeping the label, tag and button visibility that the full reset would
  ''' wipe.
  ''' </summary>
  Private Sub Construction_RAZ_Filtre_Valeur(ByVal p_TextBox As VSFilterTextBox)

    p_TextBox.BoxText = ""

    ' Ré-agencement des panels
    Construction_Agencer_Pan_Selection()

    ' Mise à jour des données
    Formulaire_Demande_Recalcul()

  End Sub

  'PRIVATE STRUCTURE sMenuCubeParam
  Private Structure sMenuCubeParam
    ''' <summary>
    ''' Fields declared with Dim inside a Structure are Public, so code in frmCube can set each one
    ''' directly.
    ''' </summary>
    Dim Dimension As CalreVo.Controls.eCubeDimension
    Dim TitleDisplay As CalreVo.Controls.eCubeTitleDisplay
    Dim Level As Integer
    Dim Index As Integer
    Dim PanelName0 As String
    Dim PanelName1 As String
    Dim PanelName2 As String
    Dim Categorie0 As String
    Dim Categorie1 As String
    Dim Categorie2 As String
    Dim CategorieA As String
    Dim DoubleEffet As Boolean
  End Structure


#End Region

End Class
