''' <summary>
''' Seventeen members numbered 0 to 16 in declaration order; unbekannt is 0 and therefore the
''' default.
''' </summary>
Public Enum VerlaengerungsMoeglichkeiten
	unbekannt
	NichtMoeglich
	LinksOderOben
	RechtsOderUnten
	Beide
	undefiniert
	NichtMöglich
	linksErlaubt
	linksLeidlichGeht
	rechtsLeidlichGeht
	oberhalbErlaubt
	oberhalbLeidlichGeht
	unterhalbLeidlichGeht
	keine
	wegenModul
	wegenDachkonstruktion
	wegenDachkonstruktionkeine
End Enum
