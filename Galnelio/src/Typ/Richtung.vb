' Declares four directions, numbered 0 to 3 from Links to Unten.
Namespace Galnelio.Typ
Public Enum Richtung
	Links
	Oben
	Rechts
	Unten
End Enum
End Namespace
