''' <summary>
''' Colours are keyed by their ARGB integer. Exact lookups and SelectColor rely on each key matching
''' its colour's ARGB value.
''' </summary>
Public Class claPalette

    ''' <summary>
    ''' Contient toutes les couleurs de la palette
    ''' </summary>
    Protected _Couleurs As System.Collections.Generic.Dictionary(Of Integer, claCouleur)

    Public Sub New()
        _Couleurs = New Dictionary(Of Integer, claCouleur)
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Retourne toutes les couleurs disponible dans la palette
    ''' </summary>
    Public Property Couleurs() As System.Collections.Generic.Dictionary(Of Integer, claCouleur)
        Get
            Return _Couleurs
        End Get
        Set(ByVal Value As System.Collections.Generic.Dictionary(Of Integer, claCouleur))
            _Couleurs = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Reset selection of couleurs
    ''' </summary>
    Public Sub ResetSelection()
        Dim Color As claCouleur
        For Each Color In _Couleurs.Values
            Color.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Selectionne une couleur
    ''' </summary>
    Public Sub SelectColor(ByVal p_Argb As Integer)
        ' An ARGB value not in the palette is ignored.
        If _Couleurs.ContainsKey(p_Argb) Then
            _Couleurs(p_Argb).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Retourne la couleur du bloc color picker.
    ''' </summary>
    ''' <remarks>Rustine</remarks>
    Public Function GetCouleurFromPicker(ByVal X, ByVal Y) As claCouleur
        ' Returns the first colour placed at picker cell (X, Y). If there is none, a new white
        ' colour that is not added to the palette is returned.
        Dim cl As claCouleur = Nothing
        For Each c As claCouleur In _Couleurs.Values
            If c.PickerX = X AndAlso c.PickerY = Y Then
                cl = c
                Exit For
            End If
        Next

        If cl Is Nothing Then
            cl = New claCouleur(System.Drawing.Color.White.ToArgb)
        End If

        Return cl
    End Function

    ''' <summary>
    ''' Retourne la couleur la plus approchante de la couleur passee en parametre.
    ''' </summary>
    ''' <param name="p_Color">La couleur de référence</param>
    ''' <returns>la couleur la plus proche</returns>
    Public Function GetCouleurApprochante(ByVal p_Color As System.Drawing.Color) As claCouleur
        ' An exact ARGB match, alpha included, wins. Otherwise the nearest colour by RGB distance
        ' is returned, alpha ignored, and on a tie the first one found is kept. An empty palette
        ' returns Nothing. -1 marks "no distance yet", since real distances are never negative.
        Dim v_Couleur1 As claCouleur
        Dim v_Distance As Double = -1
        Dim v_Distance1 As Double = 0
        Dim v_Result As claCouleur = Nothing

        If _Couleurs.ContainsKey(p_Color.ToArgb) Then
            v_Result = _Couleurs(p_Color.ToArgb)
        Else
            For Each v_Couleur1 In _Couleurs.Values
                v_Distance1 = f_GetDistanceRVB(p_Color, v_Couleur1.Color)
                If v_Distance = -1 Then
                    v_Result = v_Couleur1
                    v_Distance = v_Distance1
                Else
                    If v_Distance > v_Distance1 Then
                        v_Result = v_Couleur1
                        v_Distance = v_Distance1
                    End If
                End If
            Next
        End If

        Return v_Result
    End Function

    ''' <summary>
    ''' Retourne la couleur la plus eloignee des couleurs selectionnees.
    ''' </summary>
    Public Function GetCouleurEloignee() As claCouleur
        ' For each unselected colour, its distance to the nearest selected colour is taken. The
        ' colours with the largest such distance are kept, and one of them is picked at random.
        Dim v_Distance2 As Double = -1
        Dim v_Distance1 As Double = -1
        Dim v_DistanceTemp As Double = -1
        Dim v_Couleur1 As claCouleur
        Dim v_Couleur2 As claCouleur
        Dim v_ArrayRefColor As New System.Collections.ArrayList
        Dim v_ArrayEloignee As New System.Collections.ArrayList
        Dim v_Random As System.Random

        'Rappatrie uniquement les couleurs selectionnees
        For Each v_Couleur1 In _Couleurs.Values
            If v_Couleur1.Selected Then
                v_ArrayRefColor.Add(v_Couleur1)
            End If
        Next

        'si aucune couleur selectionnee, prend une couleur de base
        If v_ArrayRefColor.Count = 0 Then
            For Each v_Couleur2 In _Couleurs.Values
                If v_Couleur2.IsBaseColor Then
                    v_ArrayEloignee.Add(v_Couleur2)
                End If
            Next
            'sans couleur de base, prend une couleur quelconque de la palette
            If v_ArrayEloignee.Count = 0 Then
                v_ArrayEloignee.AddRange(_Couleurs.Values)
            End If
            If v_ArrayEloignee.Count = 0 Then
                Return Nothing
            End If
            v_Random = New System.Random
            Return v_ArrayEloignee(v_Random.Next(v_ArrayEloignee.Count))
        ElseIf v_ArrayRefColor.Count = _Couleurs.Count Then
            v_Random = New System.Random
            Return _Couleurs.Values.ElementAt(v_Random.Next(_Couleurs.Count))
        End If

        'Calcul : pour chaque couleur de la palette
        ' . on regarde si distance minimale avec une couleur de reference est inferieure 
        '   a la distance max deja enregistree.
        '   Si oui : elimine la couleur
        v_Distance2 = -1
        For Each v_Couleur2 In _Couleurs.Values
            If Not v_Couleur2.Selected Then
                v_Distance1 = -1
                For Each v_Couleur1 In v_ArrayRefColor
                    v_DistanceTemp = f_GetDistanceRVB(v_Couleur2.Color, v_Couleur1.Color)
                    If v_Distance1 = -1 Then
                        v_Distance1 = v_DistanceTemp
                    Else
                        If v_DistanceTemp < v_Distance1 Then
                            v_Distance1 = v_DistanceTemp
                        End If
                    End If
                Next

                ' Example: with only black (0,0,0) selected, white scores about 441.7 and red
                ' (255,0,0) scores 255, so white is kept and red is dropped.
                If v_Distance2 = -1 Then
                    v_Distance2 = v_Distance1
                    v_ArrayEloignee.Add(v_Couleur2)
                ElseIf v_Distance1 > v_Distance2 Then
                    v_Distance2 = v_Distance1
                    v_ArrayEloignee.Clear()
                    v_ArrayEloignee.Add(v_Couleur2)
                ElseIf v_Distance1 = v_Distance2 Then
                    v_ArrayEloignee.Add(v_Couleur2)
                End If
            End If
        Next

        If v_ArrayEloignee.Count = 1 Then
            Return v_ArrayEloignee(0)
        End If

        'Random parmi l'arraylist
        v_Random = New System.Random
        Return v_ArrayEloignee(v_Random.Next(v_ArrayEloignee.Count))
    End Function

    ''' <summary>
    ''' Retourne la distance entre 2 couleurs
    ''' </summary>
    ''' <param name="p_Color1">La premiere couleur</param>
    ''' <param name="p_Color2">La deuxieme couleur</param>
    ''' <returns>la distance</returns>
    Private Function f_GetDistanceRVB(ByVal p_Color1 As System.Drawing.Color, ByVal p_Color2 As System.Drawing.Color) As Double
        ' Euclidean distance in RGB space, alpha ignored. It ranges from 0 to about 441.67 (black
        ' to white: sqrt(3 x 255²)).
        Dim v_DistanceR, v_DistanceV, v_DistanceB As Long

        v_DistanceR = Math.Pow(CInt(p_Color1.R) - CInt(p_Color2.R), 2)
        v_DistanceV = Math.Pow(CInt(p_Color1.G) - CInt(p_Color2.G), 2)
        v_DistanceB = Math.Pow(CInt(p_Color1.B) - CInt(p_Color2.B), 2)

        Return Math.Sqrt(v_DistanceR + v_DistanceV + v_DistanceB)
    End Function
End Class
