#Region " Commentaires "
'##########################################
' CLASS claCouleur
'##########################################
' Fonctions : MigraWin
'##########################################
#End Region

#Region " Imports "
Imports System.Data.OleDb
#End Region

''' <summary>
''' Pairs a color with its packed ARGB integer, plus picker coordinates and two flags set by
''' callers; the color and ARGB value are fixed at construction.
''' </summary>
Public Class claCouleur

#Region " Attributs "

    Private _ARGB As Int32
    Private _Color As System.Drawing.Color
    '--
    Private _PickerX As Int16 = 0
    Private _PickerY As Int16 = 0
    Private _Selected As Boolean = False
    Private _IsBaseColor As Boolean = False
    '--

#End Region

#Region " Creation "

    ''' <summary>
    ''' Alpha is always 255; components outside 0 to 255 make FromArgb throw. Example: (255, 0, 0)
    ''' packs to &amp;HFFFF0000, stored as -65536.
    ''' </summary>
    Sub New(ByVal R As Int16, ByVal V As Int16, ByVal B As Int16, ByVal PickerX As Int16, ByVal PickerY As Int16)

        _Color = System.Drawing.Color.FromArgb(R, V, B)
        _ARGB = _Color.ToArgb
        _PickerX = PickerX
        _PickerY = PickerY

    End Sub

    ''' <summary>
    ''' Alpha comes from the top byte of the value; picker coordinates stay 0.
    ''' </summary>
    Sub New(ByVal ARGB As Int32)
        _ARGB = ARGB
        _Color = System.Drawing.Color.FromArgb(ARGB)
    End Sub

#End Region

#Region " Propriétés "
    Public ReadOnly Property ARGB() As Int32
        Get
            Return _ARGB
        End Get
    End Property

    Public ReadOnly Property Color() As System.Drawing.Color
        Get
            Return _Color
        End Get
    End Property

    Public ReadOnly Property PickerX() As Int16
        Get
            Return _PickerX
        End Get
    End Property

    Public ReadOnly Property PickerY() As Int16
        Get
            Return _PickerY
        End Get
    End Property

    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            _Selected = value
        End Set
    End Property

    Public Property IsBaseColor() As Boolean
        Get
            Return _IsBaseColor
        End Get
        Set(ByVal value As Boolean)
            _IsBaseColor = value
        End Set
    End Property

#End Region

#Region " Méthodes "

    ''' <summary>
    ''' -1 gives a solid brush; any other value is taken as a HatchStyle, black lines over this
    ''' color, and a value HatchBrush rejects falls back to a solid brush. Each call creates a new
    ''' brush, which the caller owns and should dispose.
    ''' </summary>
    Public Function GetBrush(ByVal p_Motif As Int32) As System.Drawing.Brush

        If p_Motif = -1 Then
            Return New SolidBrush(_Color)
        Else
            Try
                Return New Drawing2D.HatchBrush(p_Motif, Drawing.Color.Black, _Color)
            Catch
                Return New SolidBrush(_Color)
            End Try
        End If

    End Function

#End Region

End Class
