''' <summary>
''' Rail kinds numbered 0 to 5; Unbekannt is explicitly -1.
''' </summary>
Public Enum enumArtDerSchiene
	Querschiene
	Mittelquerschiene
	Grundschiene
	Bodenschiene
	Modulsicherung
	Stuetze
	Unbekannt = -1
End Enum
