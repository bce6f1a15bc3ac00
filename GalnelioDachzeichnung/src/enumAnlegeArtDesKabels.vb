''' <summary>
''' Cable layout mode; Automatisch is 0 and thus the default.
''' </summary>
Public Enum enumAnlegeArtDesKabels
	Automatisch
	Benutzerdefiniert
End Enum
