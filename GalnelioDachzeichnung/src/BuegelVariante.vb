''' <summary>
''' Five bracket variants; Oben is 0 and so the default value.
''' </summary>
Public Enum BuegelVariante
	Oben
	Profil
	Glas
	Trapezblech
	TrapezblechUnten
End Enum
