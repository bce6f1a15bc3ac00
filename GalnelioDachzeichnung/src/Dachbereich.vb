''' <summary>
''' Three roof areas; Normal is 0 and so the default value.
''' </summary>
Public Enum Dachbereich
	Normal
	Rand
	Eck
End Enum
