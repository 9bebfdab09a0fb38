Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

''' <summary>
''' Sociétés à proximité d'une société ou d'un établissement : celles de la liste des sociétés qui
''' partagent son département ou sa région (colonne passée à Formulaire_Configurer). Une fenêtre
''' par application (DefInstance), ouverte par les fiches société et établissement ; le double-clic
''' ouvre la fiche de la société choisie.
''' </summary>
Public Class frmGeoProxi
    Inherits System.Windows.Forms.Form

    Private Shared s_DefInstance As frmGeoProxi

    Private _oBag As claBag
    Private _dv_Liste As DataView
    Private WithEvents gri_Liste As VSDataGrid

    Public ds_ListeSociete As StorageArea.dsSociete1
    Public ds_ListeRecents As StorageArea.dsRecents1
    Public ds_ListeContact As StorageArea.dsContact1
    Public _App_Geo As AppLayer.claAppGeo
    Public _id_societe As Integer
    Public _id_etablissement As Integer

    Public Sub New()
        MyBase.New()
        gri_Liste = New VSDataGrid
        With gri_Liste
            .Dock = DockStyle.Fill
            .CaptionVisible = False
            .ReadOnly = True
            .BackgroundColor = Color.White
        End With
        Me.Controls.Add(gri_Liste)
        Me.ClientSize = New Size(640, 400)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Name = "frmGeoProxi"
        s_DefInstance = Me
    End Sub

    Public Shared ReadOnly Property DefInstance() As frmGeoProxi
        Get
            If (s_DefInstance Is Nothing) OrElse (s_DefInstance.IsDisposed) Then
                Return Nothing
            End If
            Return s_DefInstance
        End Get
    End Property

    Public Sub Formulaire_Initialiser(ByVal p_oBag As claBag)
        _oBag = p_oBag
    End Sub

    ''' <summary>
    ''' p_proximite : "code_departem_fr" ou "code_region_fr". False, et rien n'est affiché, quand la
    ''' société n'est pas dans la liste ou n'a pas de valeur pour cette colonne.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_proximite As String) As Boolean
        Dim l_Societe As DataRow = ds_ListeSociete.crmd_societe.Rows.Find(_id_societe)
        If l_Societe Is Nothing OrElse IsDBNull(l_Societe(p_proximite)) Then Return False

        Dim l_Valeur As String = CStr(l_Societe(p_proximite))
        _dv_Liste = New DataView(ds_ListeSociete.crmd_societe, _
                                 p_proximite & " = " & SqlTools.PrepareString(l_Valeur) & " AND annule = 0", _
                                 "lib_societe", DataViewRowState.CurrentRows)
        gri_Liste.DataSource = _dv_Liste

        Me.Text = g_Local.GetText("_#0120", "Sociétés") & " - " & l_Valeur & " (" & _dv_Liste.Count & ")"
        Return True
    End Function

    Private Sub gri_Liste_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_Liste.DoubleClick
        frmMain.DefInstance.Societe_Modifier(gri_Liste)
    End Sub

End Class
