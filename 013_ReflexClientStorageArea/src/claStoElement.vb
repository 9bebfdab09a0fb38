''' <summary>
''' Pairs an integer id with a label and a checked flag, and shows itself by its label.
''' </summary>
Public Class claStoElement

#Region "Variables privées"

	Private _Id As Integer
	Private _Libelle As String
	Private _Checked As Boolean

#End Region

#Region "Constructeurs"

	''' <summary>
	''' The label defaults to an empty string rather than Nothing, so ToString never returns Nothing
	''' for objects built here.
	''' </summary>
	Public Sub New(ByVal Id As Integer)
		_Id = Id
		_Libelle = ""
		_Checked = False
	End Sub

	Public Sub New(ByVal Id As Integer, ByVal Libelle As String)
		_Id = Id
		_Libelle = Libelle
		_Checked = False
	End Sub

	Public Sub New(ByVal Id As Integer, ByVal Libelle As String, ByVal Checked As Boolean)
		_Id = Id
		_Libelle = Libelle
		_Checked = Checked
	End Sub

#End Region

#Region "Propriétés"

	''' <summary>
	''' The Integer is exposed as Object, so each read boxes the value and callers must convert it
	''' back to use it as a number.
	''' </summary>
	Public ReadOnly Property Id() As Object
		Get
			Return _Id
		End Get
	End Property

	Public Property Libelle() As String
		Get
			Return _Libelle
		End Get
		Set(ByVal value As String)
			_Libelle = value
		End Set
	End Property

	Public Property Checked() As Boolean
		Get
			Return _Checked
		End Get
		Set(ByVal value As Boolean)
			_Checked = value
		End Set
	End Property

#End Region

#Region "Fonctions publiques"

	''' <summary>
	''' Any code that displays this object through ToString shows Libelle.
	''' </summary>
	Public Overrides Function ToString() As String
		Return _Libelle
	End Function

#End Region

End Class
