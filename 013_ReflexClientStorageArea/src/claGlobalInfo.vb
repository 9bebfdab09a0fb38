''' <summary>
''' Holds two Boolean switches, trace mode and batch mode, both False until a caller sets them
''' through their properties.
''' </summary>
Public Class claGlobalInfo

#Region "Variables"

	Private _ModeTrace As Boolean = False
	Private _ModeBatch As Boolean = False

#End Region

#Region "Propriétés"

	Public Property ModeTrace() As Boolean
		Get
			Return _ModeTrace
		End Get
		Set(ByVal value As Boolean)
			_ModeTrace = value
		End Set
	End Property

	Public Property ModeBatch() As Boolean
		Get
			Return _ModeBatch
		End Get
		Set(ByVal value As Boolean)
			_ModeBatch = value
		End Set
	End Property

#End Region

End Class
