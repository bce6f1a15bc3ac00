''' <summary>
''' Eight flashing-part kinds, numbered 0 to 7 in declaration order.
''' </summary>
Public Enum ArtDerVerblechung
	FirstBlechLinks
	FirstBlechRechts
	FirstBlechMitte
	SeitenBlechObenLinks
	SeitenBlechObenRechts
	SeitenBlechLinks
	SeitenBlechRechts
	Traufschuerze
End Enum
