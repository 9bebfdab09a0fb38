#Region " Mode de saisie "

''' <resume>
''' Mode de saisie
''' </resume>
Public Enum eModeSaisie As Integer
	Consultation = 0
	Creation = 1
	Modification = 2
	Abandon = 3
	Inactive = 4
End Enum

#End Region

#Region " Liste des largeurs dans la base de données "

''' <resume>
''' Liste des largeurs définis dans POTL9999
''' </resume>
''' <remarks>Largeurs en pixels</remarks>
Public Enum eLargeurCol As Short
	DateSansHeure = 80
	''' <summary>
	''' Shares the value 80 with DateSansHeure, so converting 80 back to a name may return
	''' either.
	''' </summary>
	LibUser = 80
End Enum

#End Region
