''' <summary>
''' Keeps two lists of integer keys with a cursor on each: a navigation list that First, Previous,
''' Next and Last move through, and a capped log of visited keys that can be walked backward and
''' forward like browser history. The cursors are clamped after each move, and -1 means the list is
''' empty. LivreBord_Write appends the current navigation key to the log. GetCurrentKey read from
''' the log moves the navigation cursor to that key. The remove methods keep both lists and both
''' cursors consistent when a key is removed.
''' </summary>
Public Class claNavigation

    Private _al_Navigation As New ArrayList
    ''' <summary>
    ''' -1 exactly when the navigation list is empty, once f_Controle_Idx_Navigation has run.
    ''' </summary>
    Private _Idx_Navigation As Integer = -1

    ''' <summary>
    ''' The log can hold the same key more than once, because the user can come back to a key.
    ''' </summary>
    Private _al_LivreBord As New ArrayList
    Private _Idx_LivreBord As Integer = -1
    ''' <summary>
    ''' The trim in LivreBord_Write runs only when Count is greater than this value, before an
    ''' append. A log of 20 or 21 entries therefore ends at 21 entries.
    ''' </summary>
    Private _Max_LivreBord As Integer = 20

    Public ReadOnly Property Navigation() As ArrayList
        Get
            Return _al_Navigation
        End Get
    End Property

    ''' <summary>
    ''' The setter does not clamp the value. The next move or IsNavigationKey brings it back into
    ''' range.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return _Idx_Navigation
        End Get
        Set(ByVal Value As Integer)
            _Idx_Navigation = Value
        End Set
    End Property

    ''' <summary>
    ''' Clamps the cursor to 0 to Count-1, or sets it to -1 when the list is empty.
    ''' </summary>
    Private Sub f_Controle_Idx_Navigation()
        If _al_Navigation.Count = 0 Then
            _Idx_Navigation = -1
        ElseIf _Idx_Navigation < 0 Then
            _Idx_Navigation = 0
        ElseIf _Idx_Navigation > _al_Navigation.Count - 1 Then
            _Idx_Navigation = _al_Navigation.Count - 1
        End If
    End Sub
    Private Sub f_Controle_Idx_LivreBord()
        If _al_LivreBord.Count = 0 Then
            _Idx_LivreBord = -1
        ElseIf _Idx_LivreBord < 0 Then
            _Idx_LivreBord = 0
        ElseIf _Idx_LivreBord > _al_LivreBord.Count - 1 Then
            _Idx_LivreBord = _al_LivreBord.Count - 1
        End If
    End Sub
    Public Function CanGoBackward() As Boolean

        Return _Idx_Navigation > 0
    End Function
    Public Function CanGoForward() As Boolean

        ' With an empty list, -1 < -1 is False, so no forward move is offered.
        Return _Idx_Navigation < _al_Navigation.Count - 1
    End Function

    Public Function LivreBord_CanGoBackward() As Boolean

        Return _Idx_LivreBord > 0
    End Function
    Public Function LivreBord_CanGoForward() As Boolean

        Return _Idx_LivreBord < _al_LivreBord.Count - 1
    End Function

    Public Sub First()
        _Idx_Navigation = 0
        f_Controle_Idx_Navigation()
    End Sub
    Public Sub Previous()
        _Idx_Navigation -= 1
        f_Controle_Idx_Navigation()
    End Sub

    Public Sub [Next]()
        _Idx_Navigation += 1
        f_Controle_Idx_Navigation()
    End Sub
    Public Sub Last()
        _Idx_Navigation = _al_Navigation.Count - 1
        f_Controle_Idx_Navigation()
    End Sub

    Public Sub LivreBord_Previous()
        _Idx_LivreBord -= 1
        f_Controle_Idx_LivreBord()
    End Sub
    Public Sub LivreBord_Next()
        _Idx_LivreBord += 1
        f_Controle_Idx_LivreBord()
    End Sub


    ''' <summary>
    ''' Only the navigation list is cleared. The log and its cursor keep their entries.
    ''' </summary>
    Public Sub Reset(ByVal Capacity As Integer)
        _al_Navigation.Clear()
        _al_Navigation.Capacity = Capacity
        _Idx_Navigation = -1
    End Sub

    Public Function Add(ByVal Key As Integer) As Integer
        ' The first key added becomes current. Later adds leave the cursor where it is.
        If _Idx_Navigation = -1 Then _Idx_Navigation = 0
        Return _al_Navigation.Add(Key)
    End Function
    Public Function GetCurrentKey(ByVal Depuis_LivreBord As Boolean) As Integer


        If Depuis_LivreBord Then
            ' Reading from the log also moves the navigation cursor to the first navigation entry
            ' equal to the logged key, if there is one.
            If _Idx_LivreBord = -1 Then : Return -1 : End If

            'Gestion de l'index de navigation
            If _al_Navigation.Contains(_al_LivreBord(_Idx_LivreBord)) Then _Idx_Navigation = _al_Navigation.IndexOf(_al_LivreBord(_Idx_LivreBord))

            Return _al_LivreBord.Item(_Idx_LivreBord)
        Else
            If _Idx_Navigation = -1 Then : Return -1 : End If
            Return _al_Navigation.Item(_Idx_Navigation)
        End If
    End Function

    Public Function IsNavigationKey() As Boolean

        f_Controle_Idx_Navigation()
        f_Controle_Idx_LivreBord()

        ' Both cursors are clamped first, so a cursor left out of range by the Index setter cannot
        ' be used to read an entry.
        If _Idx_Navigation = -1 Or _Idx_LivreBord = -1 Then : Return False : End If
        Return _al_Navigation(_Idx_Navigation) = _al_LivreBord(_Idx_LivreBord)

    End Function


    ''' <summary>
    ''' Removes every log entry of the current key and then its navigation entry. The cursor stays
    ''' in place and so points at the next key. When the last key was removed it moves back one: for
    ''' [10,20,30] at index 2, removing 30 leaves index 1. Returns False once the list is empty.
    ''' </summary>
    Public Function RemoveCurrentKey() As Boolean

        If _Idx_Navigation = -1 Then : Return False : End If


        ' On supprime la cle dans le livre de bord
        f_LivreBord_Remove(_al_Navigation(_Idx_Navigation))


        ' On supprime la cle de la navigation
        _al_Navigation.RemoveAt(_Idx_Navigation)


        If _al_Navigation.Count = 0 Then : _Idx_Navigation = -1 : Return False : End If

        If _Idx_Navigation = _al_Navigation.Count Then
            _Idx_Navigation -= 1
            Return True
        End If


        Return True

    End Function

    ''' <summary>
    ''' Removes every log entry of the key, but only the navigation entry found nearest the end.
    ''' </summary>
    Public Sub RemoveKey(ByVal p_KeyToRemove As Integer)

        f_LivreBord_Remove(p_KeyToRemove)
        f_Navigation_Remove(p_KeyToRemove)


    End Sub
    Public Sub LivreBord_Write()

        Dim idx As Integer


        'Si l'utilisateur est revenu en arriere dans le livre de bord ,on detruit le deplacement superieur
        If _Idx_LivreBord < _al_LivreBord.Count - 1 Then
            ' Going from the end backward means each RemoveAt leaves the positions still to visit
            ' unchanged. A log of 5 entries with its cursor at 2 keeps entries 0 to 2.
            For idx = _al_LivreBord.Count - 1 To _Idx_LivreBord + 1 Step -1
                _al_LivreBord.RemoveAt(idx)
            Next idx

        End If

        ' Writing the key the log cursor already shows would add a consecutive duplicate, so the
        ' write is skipped. The append below expects a current navigation key.
        If _Idx_LivreBord > -1 And _Idx_Navigation > -1 Then
            If _al_LivreBord(_Idx_LivreBord) = _al_Navigation(_Idx_Navigation) Then Exit Sub

        End If


        'Si on a atteint la taille max du livre de bord, on supprime le 1er element
        If _al_LivreBord.Count > _Max_LivreBord Then
            ' The cursor is not shifted after this removal, because the append below sets it to
            ' the new last position.
            _al_LivreBord.RemoveAt(0)
        End If

        'On ajoute l'element courant a la fin de la liste

        _Idx_LivreBord = _al_LivreBord.Add(_al_Navigation(_Idx_Navigation))


    End Sub

    Private Sub f_Navigation_Remove(ByVal p_KeyToRemove As Integer)

        If _al_Navigation.Count = 0 Then : Exit Sub : End If

        Dim idx As Integer

        For idx = _al_Navigation.Count - 1 To 0 Step -1

            If _al_Navigation.Item(idx) <> p_KeyToRemove Then : Continue For : End If

            ' On supprime la cle dans la navigation
            _al_Navigation.RemoveAt(idx)

            ' Removing an entry before the cursor shifts the current key down by one, so the
            ' cursor follows it. Removing the entry at the cursor leaves it on the next key.
            If idx < _Idx_Navigation Then
                _Idx_Navigation -= 1
            End If
            Exit For
        Next idx

        f_Controle_Idx_Navigation()


    End Sub

    Private Sub f_LivreBord_Remove(ByVal p_KeyToRemove As Integer)

        If _al_LivreBord.Count = 0 Then : Exit Sub : End If

        Dim idx As Integer

        'On doit verifier toutes les entrees car on peut naviguer parmi des doublons
        For idx = _al_LivreBord.Count - 1 To 0 Step -1

            If _al_LivreBord.Item(idx) = p_KeyToRemove Then

                ' On supprime la cle dans le livre de bord
                _al_LivreBord.RemoveAt(idx)
                ' Each removal before the cursor moves it back one, so it stays on the same logged
                ' entry even when several duplicates are removed.
                If idx < _Idx_LivreBord Then
                    _Idx_LivreBord -= 1
                End If

            End If
        Next idx


        f_Controle_Idx_LivreBord()


    End Sub



End Class
