''' <summary>
''' Welche Aufgabe soll der Clickbereich übernehmen...
''' </summary>
Public Enum enumMausAufspannenModus
	''' <summary>
	''' Eine Fläche AUFSPANNEN...
	''' </summary>
	FlaecheAuswaehlen
	''' <summary>
	''' MassNehmen is 1. An unset mode falls back to FlaecheAuswaehlen (0).
	''' </summary>
	MassNehmen
End Enum
