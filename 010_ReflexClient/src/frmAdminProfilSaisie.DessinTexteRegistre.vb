' Part of the profile entry form, holding two helpers: one paints text directly onto a control's
' surface, optionally rotated, and the other loads one stored setting into its matching check box.
' DessineTexte measures the text, derives an anchor point from the orientation and the two
' alignments, builds a glyph path at that point, rotates the path around the anchor and fills it.
' f_Affecte_Valeur_Registre is called once per key/value pair, touches at most one check box per
' call and shares no state with the drawing helper.
Partial Public Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

#Region "Private Sub"
    ''' <summary>
    ''' Outlines p_strTexte as a path instead of calling DrawString, so the glyphs can be rotated as
    ''' a whole. Placement is measured with p_Font, but the path is built at an em size of p_Taille
    ''' * 1.35, so the painted text is larger than the box used to place it. Horizontal alignments
    ''' other than Center and Left match no branch and leave the anchor at 0,0.
    ''' </summary>
    Private Sub DessineTexte(ByVal p_strTexte As String, _
                             ByRef p_objet As System.Windows.Forms.Control, _
                             ByVal p_Orientation As e_Orientation, _
                             ByVal p_Vertical_Align As VerticalAlignment, _
                             ByVal p_Horizontal_Align As System.Windows.Forms.HorizontalAlignment, _
                             ByVal p_Taille As Integer, _
                             Optional ByVal p_Font As System.Drawing.Font = Nothing, _
                             Optional ByVal p_Brush As System.Drawing.Brush = Nothing)

        Dim lGraphicsPath As New Drawing2D.GraphicsPath
        Dim lMatrix As Drawing2D.Matrix
        Dim lRotateMatrix As Integer
        Dim lBas As Long
        Dim lGauche As Long
        Dim lSize As SizeF

        ' A font is created only when the caller supplied none. lFontDefaut keeps it separate so
        ' the end of the method disposes only this font and never the caller's.
        Dim lFontDefaut As System.Drawing.Font = Nothing
        If p_Font Is Nothing Then
            lFontDefaut = New System.Drawing.Font("Arial", p_Taille)
            p_Font = lFontDefaut
        End If
        If p_Brush Is Nothing Then p_Brush = Brushes.Black

        ' Only the trimmed text is measured, while the untrimmed text goes into the path, so
        ' leading spaces move the drawn glyphs away from the computed anchor.
        Using lGraphics As System.Drawing.Graphics = p_objet.CreateGraphics
            lSize = lGraphics.MeasureString(p_strTexte.Trim, p_Font)
        End Using
        ' Each case sets the rotation angle and then the anchor lGauche/lBas, which is both the
        ' top-left of the unrotated text box and the pivot of the rotation.
        Select Case p_Orientation
            ' A 270 degree turn makes the text read upward from the anchor, so lBas marks where
            ' the first character sits and the text extends toward the top.
            Case e_Orientation.Bas_Haut
                lRotateMatrix = 270
                If p_Horizontal_Align = HorizontalAlignment.Center Then
                    ' After rotation the text height becomes its horizontal extent, so half of
                    ' lSize.Height is subtracted rather than half of the width.
                    lGauche = CLng(p_objet.Width / 2 - lSize.Height / 2)
                    Select Case p_Vertical_Align
                        Case VerticalAlignment.Center
                            ' Starts two thirds down the control and shifts by half the height,
                            ' scaled by how far the width ratio is from 0.5. Example: height 300,
                            ' width 100 and text 30 wide give ratio 0.3, so lBas = 300 - 100 - 0.2
                            ' * 150 = 170.
                            If lSize.Width / p_objet.Width < 0.5 Then
                                lBas = CLng(p_objet.Height - p_objet.Height / 3 - (0.5 - lSize.Width / p_objet.Width) * p_objet.Height / 2)
                            ElseIf lSize.Width / p_objet.Width > 0.5 Then
                                lBas = CLng(p_objet.Height - p_objet.Height / 3 + (lSize.Width / p_objet.Width - 0.5) * p_objet.Height / 2)
                            Else
                                lBas = CLng(p_objet.Height - p_objet.Height / 3)
                            End If
                        Case VerticalAlignment.Bottom
                            ' Bottom leaves a 2% margin: a control 300 high gives lBas = 294.
                            lBas = CLng(p_objet.Height - p_objet.Height * 2 / 100)
                        Case VerticalAlignment.Top
                            ' Top puts the anchor one text width plus a 2% margin below the top
                            ' edge, so the upward-running text ends near that edge.
                            lBas = CLng(lSize.Width + p_objet.Height * 2 / 100)
                    End Select
                ElseIf p_Horizontal_Align = HorizontalAlignment.Left Then
                    ' lGauche stays 0 in this branch. This 10 is replaced whenever the vertical
                    ' alignment is Top, Center or Bottom.
                    lBas = 10
                    Select Case p_Vertical_Align
                        Case VerticalAlignment.Center
                            If lSize.Width / p_objet.Width < 0.5 Then
                                ' The width is scaled by 1.35 here to match the larger em size of
                                ' the path, but the ratio test above still uses the unscaled
                                ' width.
                                lBas = CLng(p_objet.Height - p_objet.Height / 3 - (0.5 - lSize.Width * 1.35 / p_objet.Width) * p_objet.Height / 2)
                            ElseIf lSize.Width / p_objet.Width > 0.5 Then
                                lBas = CLng(p_objet.Height - p_objet.Height / 3 + (lSize.Width * 1.35 / p_objet.Width - 0.5) * p_objet.Height / 2)
                            Else
                                lBas = CLng(p_objet.Height - p_objet.Height / 3)
                            End If
                        Case VerticalAlignment.Bottom
                            ' Bottom keeps a fixed 2 pixel margin instead of the 2% used in the
                            ' centred branch.
                            lBas = p_objet.Height - 2
                        Case VerticalAlignment.Top
                            lBas = CLng(lSize.Width * 1.35)
                    End Select
                End If
            ' No anchor is computed for this orientation, so the 180 degree turn pivots on the
            ' origin 0,0.
            Case e_Orientation.Droite_Gauche
                lRotateMatrix = 180

            Case e_Orientation.Gauche_Droite
                lRotateMatrix = 0
                If p_Horizontal_Align = HorizontalAlignment.Center Then
                    ' Example: a control 200 wide and text 60 wide give lGauche = 70.
                    lGauche = CLng((p_objet.Width - lSize.Width) / 2)
                    Select Case p_Vertical_Align
                        Case VerticalAlignment.Center
                            ' Example: height 40 and text height 12 give lBas = 20 - 6 = 14, the
                            ' top of the text box.
                            lBas = CLng(p_objet.Height / 2 - lSize.Height / 2)
                        Case VerticalAlignment.Bottom
                            lBas = CLng(p_objet.Height - lSize.Height - p_objet.Height * 2 / 100)
                        Case VerticalAlignment.Top
                            ' Because the anchor is the top of the layout box, Top leaves one text
                            ' height plus 2% above the text rather than aligning it to the edge.
                            lBas = CLng(lSize.Height + p_objet.Height * 2 / 100)
                    End Select
                ElseIf p_Horizontal_Align = HorizontalAlignment.Left Then
                    ' Left uses a fixed 2 pixel margin. The vertical cases repeat those of the
                    ' centred branch.
                    lGauche = 2
                    Select Case p_Vertical_Align
                        Case VerticalAlignment.Center
                            lBas = CLng(p_objet.Height / 2 - lSize.Height / 2)
                        Case VerticalAlignment.Bottom
                            lBas = CLng(p_objet.Height - lSize.Height - p_objet.Height * 2 / 100)
                        Case VerticalAlignment.Top
                            lBas = CLng(lSize.Height + p_objet.Height * 2 / 100)
                    End Select
                End If
            ' As with Droite_Gauche, no anchor is set, so the 90 degree turn pivots on the origin.
            Case e_Orientation.Haut_Bas
                lRotateMatrix = 90

        End Select
        ' Style 0 is regular. The em size is rounded by CInt, which rounds halves to even:
        ' p_Taille 10 gives 13.5, which becomes 14.
        lGraphicsPath.AddString(p_strTexte, p_Font.FontFamily, 0, CInt(p_Taille * 1.35), New Drawing.Point(CInt(lGauche), CInt(lBas)), StringFormat.GenericDefault)
        ' Gauche_Droite yields 0 and skips the transform. RotateAt turns the path clockwise on
        ' screen about the anchor, so the glyph corner at the anchor stays in place.
        If lRotateMatrix > 0 Then
            lMatrix = New System.Drawing.Drawing2D.Matrix
            lMatrix.RotateAt(lRotateMatrix, New Drawing.Point(CInt(lGauche), CInt(lBas)), Drawing2D.MatrixOrder.Append)
            lGraphicsPath.Transform(lMatrix)
            lMatrix.Dispose()
        End If

        ' A fresh Graphics is used to paint. Anything drawn this way is not kept by the control
        ' and disappears at its next repaint.
        Using lGraphics As System.Drawing.Graphics = p_objet.CreateGraphics
            lGraphics.FillPath(p_Brush, lGraphicsPath)
        End Using
        ' The path, and the font only if it was created above, are released here.
        lGraphicsPath.Dispose()
        If lFontDefaut IsNot Nothing Then lFontDefaut.Dispose()
    End Sub
#End Region

#Region "Fonctions"
    ''' <summary>
    ''' Checks the box tied to p_Cle when p_Val equals "O". Any other value, including an empty
    ''' string or Nothing, unchecks it. Keys not listed leave every control unchanged, so a caller
    ''' can pass every stored setting without filtering.
    ''' </summary>
    Private Sub f_Affecte_Valeur_Registre(ByVal p_Cle As String, ByVal p_Val As String)

        Select Case p_Cle
            ' Creation permission for each of the six kinds of third party.
            Case "autorisation_saisie_suspect"
                chk_crea_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_saisie_prospect"
                chk_crea_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_saisie_client"
                chk_crea_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_saisie_fournisseur"
                chk_crea_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_saisie_partenaire"
                chk_crea_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_saisie_concurrent"
                chk_crea_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))

            ' Whether an ERP code may be entered for each kind.
            Case "saisie_cod_erp_suspect"
                chk_erp_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "saisie_cod_erp_prospect"
                chk_erp_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "saisie_cod_erp_client"
                chk_erp_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "saisie_cod_erp_fournisseur"
                chk_erp_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "saisie_cod_erp_partenaire"
                chk_erp_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "saisie_cod_erp_concurrent"
                chk_erp_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))

            ' Conversion permissions, one key per ordered source_target pair of the six kinds, 30
            ' in all. Order matters, so suspect_client and client_suspect are separate boxes.
            Case "autorisation_transfo_suspect_prospect"
                chk_Suspect_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_suspect_client"
                chk_Suspect_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_suspect_fournisseur"
                chk_Suspect_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_suspect_partenaire"
                chk_Suspect_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_suspect_concurrent"
                chk_Suspect_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_prospect_suspect"
                chk_Prospect_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_prospect_client"
                chk_Prospect_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_prospect_fournisseur"
                chk_Prospect_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_prospect_partenaire"
                chk_Prospect_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_prospect_concurrent"
                chk_Prospect_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_client_suspect"
                chk_Client_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_client_prospect"
                chk_Client_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_client_fournisseur"
                chk_Client_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_client_partenaire"
                chk_Client_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_client_concurrent"
                chk_Client_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_fournisseur_suspect"
                chk_Fournisseur_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_fournisseur_prospect"
                chk_Fournisseur_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_fournisseur_client"
                chk_Fournisseur_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_fournisseur_partenaire"
                chk_Fournisseur_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_fournisseur_concurrent"
                chk_Fournisseur_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_partenaire_suspect"
                chk_Partenaire_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_partenaire_prospect"
                chk_Partenaire_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_partenaire_client"
                chk_Partenaire_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_partenaire_fournisseur"
                chk_Partenaire_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_partenaire_concurrent"
                chk_Partenaire_Concurrent.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_concurrent_suspect"
                chk_Concurrent_Suspect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_concurrent_prospect"
                chk_Concurrent_Prospect.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_concurrent_client"
                chk_Concurrent_Client.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_concurrent_fournisseur"
                chk_Concurrent_Fournisseur.Checked = CBool(IIf(p_Val = "O", True, False))
            Case "autorisation_transfo_concurrent_partenaire"
                chk_Concurrent_Partenaire.Checked = CBool(IIf(p_Val = "O", True, False))

        End Select
    End Sub


#End Region

#Region "Windows Form Designer generated code "


#End Region

End Class
