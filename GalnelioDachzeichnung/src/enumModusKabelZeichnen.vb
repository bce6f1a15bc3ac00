''' <summary>
''' Drawing modes; Inaktive is -1, so a zero default means VordefinierteKabel.
''' </summary>
Public Enum enumModusKabelZeichnen
	Inaktive = -1
	VordefinierteKabel = 0
	Wegpunkte = 1
End Enum
