Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes only when neither code is placed, or when the parent is on level 0 and the child on
    ''' level 2 of the same axis. A parent placed alone fails, and so does a child placed alone. A
    ''' pair split across rows and columns also fails.
    ''' </summary>
    Private Function Coherence_Categories_Sandwich(ByVal p_code_parent As String, ByVal p_code_enfant As String) As Boolean
        'Formalisation de la règle de cohérence des données Sandwich:
        'Règle :    Les données SANDWICH doivent toujours être placées entre 2 autres données SANDWICH.
        '           par exemple : si SOC-secteur et SOC-REGION sont placées en ligne, REGLEMENT-mode peut être ajoutée en ligne
        '           mais jamais entre les 2
        '           ex niv 1= PRODUIT-Ens, niv2 = client-region, niv3 = résultat : on ne peut pas ajouter produit-rayon
        Dim l_retour As Boolean

        l_retour = True
        'L'enfant ne peut pas être placé au premier niveau
        If _Categorie_pan_C0 = p_code_enfant OrElse _
            _Categorie_pan_R0 = p_code_enfant Then
            l_retour = False

            'L'enfant ne peut pas être placé au niveau intermédiaire
        ElseIf _Categorie_pan_C1 = p_code_enfant OrElse _
           _Categorie_pan_R1 = p_code_enfant Then
            l_retour = False

            'Aucun parent possible au niveau intermédiaire
        ElseIf _Categorie_pan_C1 = p_code_parent OrElse _
                _Categorie_pan_R1 = p_code_parent Then
            l_retour = False
        ElseIf _Categorie_pan_C2 = p_code_parent OrElse _
                _Categorie_pan_R2 = p_code_parent Then
            'Aucun parent possible au dernier niveau
            l_retour = False

            'Parent au premier niveau : l'enfant doit être placé au dernier niveau
        ElseIf _Categorie_pan_C0 = p_code_parent AndAlso _Categorie_pan_C2 <> p_code_enfant Then
            l_retour = False
        ElseIf _Categorie_pan_C2 = p_code_enfant AndAlso _Categorie_pan_C0 <> p_code_parent Then
            l_retour = False
        ElseIf _Categorie_pan_R0 = p_code_parent AndAlso _Categorie_pan_R2 <> p_code_enfant Then
            l_retour = False
        ElseIf _Categorie_pan_R2 = p_code_enfant AndAlso _Categorie_pan_R0 <> p_code_parent Then
            l_retour = False
        End If

        If l_retour = False Then

            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0636", "'%1' doit être placée au premier niveau et '%2' au dernier niveau", _
                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_parent), _
                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_enfant))
            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Fails when more than one of the six panels holds a code starting with p_Prefixe. Rows and
    ''' columns are counted together.
    ''' </summary>
    Private Function Coherence_Categories_Similaires(ByVal p_Prefixe As String) As Boolean
        Dim l_message As String
        Dim l_compte As Integer
        Dim l_retour As Boolean
        Dim l_et As String

        l_retour = True
        l_compte = 0
        l_message = ""
        l_et = g_Local.GetText("_#0637", "et")

        If Me._Categorie_pan_C0.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_C0) & "'"
        End If

        If Me._Categorie_pan_C1.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            ' Before each new label, the " et '" of earlier labels becomes two spaces, so only the
            ' last label keeps the conjunction. With labels A, B and C the text becomes "  'A'
            ' 'B' et 'C'". Substring(2) later drops the two leading characters.
            l_message = l_message.Replace(" " & l_et & " '", "  '")
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_C1) & "'"
        End If

        If Me._Categorie_pan_C2.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            l_message = l_message.Replace(" " & l_et & " '", "  '")
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_C2) & "'"
        End If

        If Me._Categorie_pan_R0.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            l_message = l_message.Replace(" " & l_et & " '", "  '")
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_R0) & "'"
        End If

        If Me._Categorie_pan_R1.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            l_message = l_message.Replace(" " & l_et & " '", "  '")
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_R1) & "'"
        End If

        If Me._Categorie_pan_R2.ToString.StartsWith(p_Prefixe) Then
            l_compte = l_compte + 1
            l_message = l_message.Replace(" " & l_et & " '", "  '")
            l_message = l_message & " " & l_et & " '" & _App_Cube.Get_Libelle_Categorie_MonoLigne(Me._Categorie_pan_R2) & "'"
        End If

        If l_compte > 1 Then
            l_retour = False
        End If

        If l_retour = False Then

            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0638", "%1 ne peuvent pas être placées en même temps sur les axes.", l_message.Substring(2))

        End If


        Return l_retour

    End Function

    ''' <summary>
    ''' Passes when p_code is absent, or when no lower-numbered panel on its axis is filled. On C2
    ''' it needs C0 and C1 empty, and on C1 it needs C0 empty. Level 0 always passes. The first
    ''' failure jumps to the label, so only one message is added.
    ''' </summary>
    Private Function Coherence_Categorie_PremierNiveau(ByVal p_code As String) As Boolean

        Dim l_retour As Boolean

        l_retour = True

        'Test Colonne
        If _Categorie_pan_C2 = p_code Then
            If _Categorie_pan_C1.Length > 0 OrElse _
            _Categorie_pan_C0.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        If _Categorie_pan_C1 = p_code Then
            If _Categorie_pan_C0.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        'Test Ligne
        If _Categorie_pan_R2 = p_code Then
            If _Categorie_pan_R1.Length > 0 OrElse _
            _Categorie_pan_R0.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        If _Categorie_pan_R1 = p_code Then
            If _Categorie_pan_R0.Length > 0 Then
                l_retour = False
            End If
        End If

LABEL_VALIDATION:

        If l_retour = False Then
            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0639", "La donnée '%1' doit être placée en premier", _
                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code))

        End If

        Return l_retour

    End Function

    ''' <summary>
    ''' Mirror of the first-level rule. On C0 it needs C1 and C2 empty, and on C1 it needs C2 empty.
    ''' Level 2 always passes.
    ''' </summary>
    Private Function Coherence_Categorie_DernierNiveau(ByVal p_code As String) As Boolean

        Dim l_retour As Boolean

        l_retour = True

        'Test Colonne
        If _Categorie_pan_C0 = p_code Then
            If _Categorie_pan_C1.Length > 0 OrElse _
            _Categorie_pan_C2.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        If _Categorie_pan_C1 = p_code Then
            If _Categorie_pan_C2.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        'test Ligne
        If _Categorie_pan_R0 = p_code Then
            If _Categorie_pan_R1.Length > 0 OrElse _
                _Categorie_pan_R2.Length > 0 Then
                l_retour = False
                GoTo LABEL_VALIDATION
            End If
        End If

        If _Categorie_pan_R1 = p_code Then
            If _Categorie_pan_R2.Length > 0 Then
                l_retour = False
            End If
        End If

LABEL_VALIDATION:

        If l_retour = False Then
            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0542", "La donnée '%1' doit être placée en dernier", _
                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code))

        End If

        Return l_retour

    End Function

    ''' <summary>
    ''' Passes only when p_code_test is on one axis and at least one code of p_code_croise is on the
    ''' other. It fails and adds its message in three cases: p_code_test is not placed,
    ''' p_code_croise is empty, or the codes share an axis.
    ''' </summary>
    Private Function Coherence_Categories_Croisees(ByVal p_code_croise() As String, ByVal p_code_test As String) As Boolean
        'Formalisation 2 des données croisées:
        '   2 données croisées ne peuvent jamais être placées du même côté du rapport.
        '   Les 3 dernières données vendeur ne sont jamais placées en ligne    Au moins 1 des 3

        Dim l_retour As Boolean
        Dim l_code_stock() As String
        Dim l_i As Integer

        l_retour = False

        'Controle de la premiere config:

        'Si vendeur en ligne
        If _Categorie_pan_R0 = p_code_test OrElse _
            _Categorie_pan_R1 = p_code_test OrElse _
            _Categorie_pan_R2 = p_code_test Then
            'Si Produit-Rayon en colonne
            For l_i = 0 To p_code_croise.GetUpperBound(0)
                If _Categorie_pan_C0 = p_code_croise(l_i) OrElse _
                    _Categorie_pan_C1 = p_code_croise(l_i) OrElse _
                    _Categorie_pan_C2 = p_code_croise(l_i) Then
                    l_retour = True
                    Exit For
                End If
            Next
            'test de l'autre config
            'Si vendeur en colonne
        ElseIf _Categorie_pan_C0 = p_code_test OrElse _
            _Categorie_pan_C1 = p_code_test OrElse _
            _Categorie_pan_C2 = p_code_test Then
            'Si Produit-Rayon en ligne
            For l_i = 0 To p_code_croise.GetUpperBound(0)
                If _Categorie_pan_R0 = p_code_croise(l_i) OrElse _
                    _Categorie_pan_R1 = p_code_croise(l_i) OrElse _
                    _Categorie_pan_R2 = p_code_croise(l_i) Then
                    l_retour = True
                    Exit For
                End If
            Next
        End If
        If l_retour = False Then

            ReDim l_code_stock(p_code_croise.GetUpperBound(0))
            For l_i = 0 To p_code_croise.GetUpperBound(0)
                l_code_stock(l_i) = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_croise(l_i))
            Next

            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0543", "La donnée '%1' doit être placée sur l'axe opposé à une des données :", _
                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_test)) & vbNewLine & _
                                                                   String.Join("/", l_code_stock)

        End If

        Return l_retour

    End Function

    ''' <summary>
    ''' Measures and "CA-" codes are looked for on columns only. With no "CA-" code on columns it
    ''' returns True and adds nothing. The first failing sub-check returns, so later sub-checks add
    ''' no message.
    ''' </summary>
    Private Function Coherence_Categorie_Comparatif(ByVal p_code_parent As String, ByVal p_code_enfant As String) As Boolean

        'Formalisation 3 de mesure sur colonne + comparatifs:
        '    Lorsque Mesure est sur colonne, 1 seule ligne peut contenir le comparatif, et cette ligne ne peut pas etre le splitter, ni le tableau, elle est toujours dans la zone 1.
        'Formalisation 4 du tableau et du splitter:
        '   Lorsque le tableau ou le splitter sont sur la même ligne que Mesure, ils doivent obligatoirement être sur la même colonne.

        'Element différenciant, Mentors ? barre clientes ?
        '                       Clientes adherentes  ?  barre qualif ? 


        If Me._Categorie_pan_C0 = _ctCategorie_Mesures Then
            'Si comparatifs en ligne
            If _Categorie_pan_C1.StartsWith("CA-") Or _
                _Categorie_pan_C2.StartsWith("CA-") Then

                ' Measures on C0: the child must be last and must also pass the parent/child
                ' check.
                If Me.Coherence_Categorie_DernierNiveau(p_code_enfant) = False Then Return False

                If Me.Coherence_Categories_ParentEnfant(p_code_parent, p_code_enfant) = False Then Return False

            End If

        ElseIf Me._Categorie_pan_C1 = _ctCategorie_Mesures Then
            If _Categorie_pan_C0.StartsWith("CA-") Or _
                _Categorie_pan_C2.StartsWith("CA-") Then

                ' Measures on C1: the child must be last and must pass the sandwich rule.
                If Me.Coherence_Categorie_DernierNiveau(p_code_enfant) = False Then Return False

                If Me.Coherence_Categories_Sandwich(p_code_parent, p_code_enfant) = False Then Return False

            End If

        Else

            If _Categorie_pan_C0.StartsWith("CA-") Or _
                _Categorie_pan_C1.StartsWith("CA-") Or _
                _Categorie_pan_C2.StartsWith("CA-") Then

                ' Measures elsewhere: a filled C2 fails at once. Two alternatives are written,
                ' joined by "OU": define only two levels, or put measures in the middle.
                If _Categorie_pan_C2.Length > 0 Then
                    If Me._Msg_Controle.Length > 0 Then
                        Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
                    End If
                    Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0544", "2 niveaux seulement doivent être définis lorsque la donnée '%1' est présente", _
                                                                           _App_Cube.Get_Libelle_Categorie_MonoLigne(p_code_enfant))
                    Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
                    Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0640", "La donnée '%1' doit être placée au milieu", _
                                                                                  _App_Cube.Get_Libelle_Categorie_MonoLigne(_ctCategorie_Mesures))

                    Return False
                Else
                    If Me.Coherence_Categorie_DernierNiveau(p_code_enfant) = False Then Return False

                    If Me.Coherence_Categories_ParentEnfant(p_code_parent, p_code_enfant) = False Then Return False

                End If

            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns False when measures are placed while _dv_MesureSelect is empty. It also returns
    ''' False when measures stand at level 0 or 2 of an axis above two date levels that cannot be
    ''' combined.
    ''' </summary>
    Private Function Coherence_Categorie_Mesure() As Boolean

        Dim l_retour As Boolean


        l_retour = True
        'si mesure en données
        If _Categorie_pan_C0 <> _ctCategorie_Mesures Then
            If _Categorie_pan_C1 <> _ctCategorie_Mesures Then
                If _Categorie_pan_C2 <> _ctCategorie_Mesures Then
                    If _Categorie_pan_R0 <> _ctCategorie_Mesures Then
                        If _Categorie_pan_R1 <> _ctCategorie_Mesures Then
                            If _Categorie_pan_R2 <> _ctCategorie_Mesures Then
                                GoTo LABEL_INCOMPATIBLE
                            End If
                        End If
                    End If
                End If
            End If
        End If

        'si mesure en lignes, contrôle du nombre de mesure sélectionnées
        If _dv_MesureSelect.Count = 0 Then
            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0641", "La liste des mesures est vide")
            ' Returns at once, so the date tests below do not run for this layout.
            Return False
        End If


' When measures are on no panel, the jump skips the empty-selection test. The date tests below
' then find no measures panel and leave l_retour True.
LABEL_INCOMPATIBLE:

        'TOUJOURS SE BASER SUR DES PAN_NOM, car les champs _pan_nom ne sont pas remis à 0 lors du déplacement !
        'Les paramètres (table claWinCube) d'organisation du cube mensuel sont bien réinitialisés

        If Me._Categorie_pan_C0 = _ctCategorie_Mesures Then
            If Me._Categorie_pan_C1.StartsWith("Date-Q") Then
                If Me._Categorie_pan_C2.StartsWith("Date-W") OrElse _
                    Me._Categorie_pan_C2.StartsWith("Date-D") Then
                    l_retour = False
                End If

            ElseIf Me._Categorie_pan_C1.StartsWith("Date-M") Then
                If Me._Categorie_pan_C2.StartsWith("Date-W") OrElse _
                    (Me._Categorie_pan_C2.StartsWith("Date-D") AndAlso _
                    Me._Win_Cube._Config_Numerotation_Jours = 0) Then
                    l_retour = False
                End If
            ElseIf Me._Categorie_pan_C1.StartsWith("Date-W") Then
                If Me._Categorie_pan_C2.StartsWith("Date-D") AndAlso _
                    Me._Win_Cube._Config_Numerotation_Jours < 2 Then
                    l_retour = False
                End If
            End If
        End If

        ' Each later block runs only if the earlier ones passed, so the message below is added at
        ' most once.
        If l_retour Then
            If Me._Categorie_pan_C2 = _ctCategorie_Mesures Then
                If Me._Categorie_pan_C0.StartsWith("Date-Q") Then
                    If Me._Categorie_pan_C1.StartsWith("Date-W") OrElse _
                        Me._Categorie_pan_C1.StartsWith("Date-D") Then
                        l_retour = False
                    End If

                ElseIf Me._Categorie_pan_C0.StartsWith("Date-M") Then
                    If Me._Categorie_pan_C1.StartsWith("Date-W") OrElse _
                        (Me._Categorie_pan_C1.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours = 0) Then
                        l_retour = False
                    End If
                ElseIf Me._Categorie_pan_C0.StartsWith("Date-W") Then
                    If Me._Categorie_pan_C1.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours < 2 Then
                        l_retour = False
                    End If
                End If
            End If
        End If

        If l_retour Then
            If Me._Categorie_pan_R0 = _ctCategorie_Mesures Then
                If Me._Categorie_pan_R1.StartsWith("Date-Q") Then
                    If Me._Categorie_pan_R2.StartsWith("Date-W") OrElse _
                        Me._Categorie_pan_R2.StartsWith("Date-D") Then
                        l_retour = False
                    End If

                ElseIf Me._Categorie_pan_R1.StartsWith("Date-M") Then
                    If Me._Categorie_pan_R2.StartsWith("Date-W") OrElse _
                        (Me._Categorie_pan_R2.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours = 0) Then
                        l_retour = False
                    End If
                ElseIf Me._Categorie_pan_R1.StartsWith("Date-W") Then
                    If Me._Categorie_pan_R2.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours < 2 Then
                        l_retour = False
                    End If
                End If
            End If
        End If

        If l_retour Then
            If Me._Categorie_pan_R2 = _ctCategorie_Mesures Then
                If Me._Categorie_pan_R0.StartsWith("Date-Q") Then
                    If Me._Categorie_pan_R1.StartsWith("Date-W") OrElse _
                        Me._Categorie_pan_R1.StartsWith("Date-D") Then
                        l_retour = False
                    End If

                ElseIf Me._Categorie_pan_R0.StartsWith("Date-M") Then
                    If Me._Categorie_pan_R1.StartsWith("Date-W") OrElse _
                        (Me._Categorie_pan_R1.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours = 0) Then
                        l_retour = False
                    End If
                ElseIf Me._Categorie_pan_R0.StartsWith("Date-W") Then
                    If Me._Categorie_pan_R1.StartsWith("Date-D") AndAlso _
                        Me._Win_Cube._Config_Numerotation_Jours < 2 Then
                        l_retour = False
                    End If
                End If
            End If
        End If

        If l_retour = False Then
            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0836", "la donnée 'mesures' est incompatible avec ces 2 données de type 'date'.")
        End If

        Return l_retour


    End Function

    ''' <summary>
    ''' Fails when levels 0 and 2 of one axis both hold "Date-" codes and level 1 does not. Columns
    ''' are tested first and the ElseIf stops there, so the message is added once even if both axes
    ''' break the rule.
    ''' </summary>
    Private Function Coherence_Categories_Sandwich_Dates() As Boolean

        'No 24 Mantis 263 Règle de cohérence des dates :
        'Cette cohérence d'utilisation des unités de temps dans un cube ne concerne que le mois, la semaine et la date qui peuvent entrer en ligne ou en colonne
        'S'il y a une insertion au milieu d'un autre champs, il n'est pas possible d'utiliser ni la donnée date-m, ni la donnée date-s, seule la donnée date-i permet de relier les autres

        Dim l_retour As Boolean

        l_retour = True

        'controle Colonne puis Ligne
        If Me._Categorie_pan_C0.StartsWith("Date-") AndAlso _
            Me._Categorie_pan_C2.StartsWith("Date-") AndAlso _
            Me._Categorie_pan_C1.StartsWith("Date-") = False Then
            l_retour = False
        ElseIf Me._Categorie_pan_R0.StartsWith("Date-") AndAlso _
            Me._Categorie_pan_R2.StartsWith("Date-") AndAlso _
            Me._Categorie_pan_R1.StartsWith("Date-") = False Then
            l_retour = False
        End If

        If l_retour = False Then
            If Me._Msg_Controle.Length > 0 Then
                Me._Msg_Controle = Me._Msg_Controle & vbNewLine & g_Local.GetText("_#0635", "OU") & vbNewLine
            End If

            Me._Msg_Controle = Me._Msg_Controle & g_Local.GetText("_#0837", "2 données de type 'date' ne peuvent pas encadrer une donnée qui n'est pas de type 'date'")
        End If

        Return l_retour

    End Function

    ''' <summary>
    ''' Vérification de la branche
    ''' </summary>
    ''' <returns>Vrai si le déplacement est autorisé</returns>
    Private Function Construction_AutoriserDeplacement_VersLigne(ByVal p_categorie As String, ByVal p_Panel As Panel) As Boolean


        ' Dropping a category onto the panel that already holds it is refused without changing the
        ' status bar text. p_Panel.Tag must not be Nothing.
        If p_Panel.Tag.ToString = p_categorie Then
            'Categorie identique 
            Return False

        End If

        Dim l_configCategorie As StorageArea.dsCubeConfig.dtCubeCategorieRow
        ' p_categorie must be a key of _dt_CatRef. Find returns Nothing otherwise, and reading
        ' RowAxis then throws.
        l_configCategorie = CType(_dt_CatRef.Rows.Find(p_categorie), StorageArea.dsCubeConfig.dtCubeCategorieRow)
        If l_configCategorie.RowAxis = False Then
            bar_Status_Label1.Text = g_Local.GetText("_#0573", "Cette donnée n'est pas disponible en ligne")
            Return False
        End If

        'Tout semble correcte :
        bar_Status_Label1.Text = ""
        ' Success clears any refusal text left in the status bar by an earlier attempt.
        Return True

    End Function

    Private Function Construction_AutoriserDeplacement_VersColonne(ByVal p_categorie As String, ByVal p_Panel As Panel) As Boolean


        ' Same rules as the row version, but checked against ColumnAxis.
        If p_Panel.Tag.ToString = p_categorie Then
            'Categorie identique 
            Return False

        End If
        Dim l_configCategorie As StorageArea.dsCubeConfig.dtCubeCategorieRow
        l_configCategorie = CType(_dt_CatRef.Rows.Find(p_categorie), StorageArea.dsCubeConfig.dtCubeCategorieRow)
        If l_configCategorie.ColumnAxis = False Then
            bar_Status_Label1.Text = g_Local.GetText("_#0574", "Cette donnée n'est pas disponible en colonne")
            Return False
        End If


        'Tout semble correcte :
        bar_Status_Label1.Text = ""
        Return True

    End Function

    Public Sub Construction_Deplacer_DispoVersAxe(ByVal p_categorie As String, ByVal p_PanelName As String)
        Dim l_panel As Panel
        l_panel = Me.Formulaire_Get_Panel(p_PanelName)
        Construction_Deplacer_DispoVersAxe(p_categorie, l_panel)
    End Sub

    ''' <summary>
    ''' Moves p_categorie from the available list onto p_panel. No layout rule is checked here. If
    ''' the panel is occupied, its category is first given back to _dt_CatDispo, so a panel never
    ''' holds two codes. p_categorie must be present in _dt_CatDispo, because Find returns Nothing
    ''' otherwise and Delete then throws.
    ''' </summary>
    Public Sub Construction_Deplacer_DispoVersAxe(ByVal p_categorie As String, ByVal p_panel As Panel)
        ' avant déplacement faire un RAZ pour réinitialiser les données du panel déjà affecté ( si existant pour le controle plus loin)
        '2 cas possibles , soit il y a une data deja affectée, soit il s'affiche directement l'info que l'on déplace ??

        'cas 1  celui que tu déplaces est basé sur un autre existant :
        'le controle empeche deja de te le déplacer si tu tentes pas de le mettre dans un endroit ou il peut pas être ?? 


        'PB !!  il y a la branche deja en cours que je charge f5 et que je deplace vers une autre branche ?
        'est-ce que tu le mets en haut neutre ou en bas neutre ? 

        'pour l'instant mis haut neutre (3eme niveau toujours valide)

        'si il y a une branche deja sur l'axe cible, on la remet dans le dispo
        If p_panel.Tag.ToString.Length > 0 Then
            'Pas la peine de faire des modifs si le element est deja sur l'axe
            Me._dt_CatDispo.ImportRow(Me._dt_CatRef.Rows.Find(p_panel.Tag.ToString))

            'Remise en blanc du nom de categorie remis dans les dispo
            Dim l_Nodes() As TreeNode = Me.tvw_Disponible.Nodes.Find(p_panel.Tag.ToString, True)
            ' Only the first node found, with children searched, has its highlight reset.
            If l_Nodes.Length > 0 Then
                l_Nodes(0).BackColor = Color.Empty
            End If
        End If

        'on enleve la valeur du dispo
        Me._dt_CatDispo.Rows.Find(p_categorie).Delete()
        ' AcceptChanges commits the Delete, so the row leaves the table instead of staying in the
        ' Deleted state.
        Me._dt_CatDispo.AcceptChanges()

        'Met à jour le Panel et Agence les PAns sur l'ecran
        Construction_Ajouter_Categorie_Axe(p_categorie, p_panel)

        ' The flag stays raised only while the checkboxes below are set from code. It is lowered
        ' before the panels are rearranged.
        _Win_Cube._ChargementTableauEnCours = True

        'Cochage automatique Totalisation
        Select Case p_panel.Name
            ' Subtotal boxes are only ever checked here, never cleared. Filling R0, R1 and R2 in
            ' that order checks nothing first, then Sum_R0, then Sum_R1. Filling R1 when R2 is
            ' already set checks both boxes. Columns follow the same pattern.
            Case "pan_R0"
                'activation du croisé si un produit
                If Me.pan_R1.Tag.ToString.Length > 0 Then
                    Me.Chk_Sum_R0.Checked = True
                End If

            Case "pan_R1"
                Me.Chk_Sum_R0.Checked = True
                'activation du croisé si un produit
                If Me.pan_R2.Tag.ToString.Length > 0 Then
                    Me.Chk_Sum_R1.Checked = True
                End If

            Case "pan_R2"
                Me.Chk_Sum_R1.Checked = True

            Case "pan_C0"
                'activation du croisé si un produit
                If Me.pan_C1.Tag.ToString.Length > 0 Then
                    Me.Chk_Sum_C0.Checked = True
                End If
            Case "pan_C1"
                Me.Chk_Sum_C0.Checked = True
                'activation du croisé si un produit
                If Me.pan_C2.Tag.ToString.Length > 0 Then
                    Me.Chk_Sum_C1.Checked = True
                End If
            Case "pan_C2"
                Me.Chk_Sum_C1.Checked = True
        End Select

        ' Gestion des cascades : une ligne ne peut etre barrée que si les 2 niveaux (sous-totaux et detail) sont barrés
        ' Une rupture est active si le niveau de dessous est actif. (ex : rupture réglement-type si affichage de réglement)
        Select Case p_panel.Name
            ' Only R1 and R2 copy the strike-through and score boxes from the level above. R0 and
            ' the column panels keep their boxes unchanged.
            Case "pan_R1"
                chk_Barre_R1.Checked = chk_Barre_R0.Checked
                chk_Score_R1.Checked = chk_Score_R0.Checked
            Case "pan_R2"
                chk_Barre_R2.Checked = chk_Barre_R1.Checked
                chk_Score_R2.Checked = chk_Score_R1.Checked
        End Select

        _Win_Cube._ChargementTableauEnCours = False

        Me.Construction_Agencer_Pan_Construction()


    End Sub

    ''' <summary>
    ''' Clears the panel first, then copies the row back from _dt_CatRef, so the available list gets
    ''' the full reference values.
    ''' </summary>
    Private Sub Construction_Deplacer_AxeVersDispo(ByVal p_categorie As String, ByVal p_PanelName As String)
        'on met la cat qui sort dans les dispo

        'met a jour le Panel et agence les Pans sur l'ecran
        Construction_RAZ_Categorie_Axe(p_PanelName)

        Me._dt_CatDispo.ImportRow(Me._dt_CatRef.Rows.Find(p_categorie))

        'Remise en blanc du nom de categorie remis dans les dispo
        Dim l_Nodes() As TreeNode = Me.tvw_Disponible.Nodes.Find(p_categorie, True)
        ' Only the first matching node has its highlight reset.
        If l_Nodes.Length > 0 Then
            l_Nodes(0).BackColor = Color.Empty
        End If

        Me.Construction_Agencer_Pan_Construction()

    End Sub
End Class
