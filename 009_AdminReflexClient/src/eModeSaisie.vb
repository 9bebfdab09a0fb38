' Three entry modes, valued 0 to 2 in declaration order.
Option Explicit On

Public Enum eModeSaisie As Integer
	Consultation
	Creation
	Modification
End Enum
