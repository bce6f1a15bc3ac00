''' <summary>
''' Explicit shape values -1 to 6; a zero default means Viereck.
''' </summary>
Public Enum enumFormenStoerobjekt
	Unbekannt = -1
	Viereck = 0
	DreieckGleichschenkling = 1
	DreieckRechterWinkelLinksUnten = 2
	DreieckRechterWinkelRechtsUnten = 3
	DreieckRechterWinkelLinksOben = 4
	DreieckRechterWinkelRechtsOben = 5
	Kreis = 6
End Enum
