''' <summary>
''' Welche Form hat das Kabel...
''' </summary>
Public Enum enumFormDesKabels
	''' <summary>
	''' keine is -1, so Linie becomes 0 and the rest count up from there. An uninitialised field
	''' holds Linie, not keine.
	''' </summary>
	keine = -1
	''' <summary>
	''' Normale gerade Linie zwischen zwei Punkten
	''' </summary>
	Linie
	''' <summary>
	''' Eine S-Kurve die nach oben geht.
	''' </summary>
	BogenNachOben
	''' <summary>
	''' Eine S-Kurve die nach unten geht.
	''' </summary>
	BogenNachUnten
	''' <summary>
	''' Die Form um das Modulkabel von Modulen oben an der Oberkante links 
	''' auf der Seite hin zu verlegen wenn dort sonst was im Weg ist.
	''' </summary>
	SeitenAbschlussVonObenNachUntenLinks
	SeitenAbschlussVonUntenNachObenLinks
	SeitenAbschlussVonUntenNachObenRechts
	SeitenAbschlussVonObenNachUntenRechts
	KabelAnfang
	KabelEnde

	''' <summary>
	''' Sonderform is 9, and the four Bogen members after it take 10 to 13. New shapes belong at the
	''' end.
	''' </summary>
	Sonderform

	''' <summary>Von unten nach oben und dann links ist die Kurve geöffnet</summary>
	BogenUntenNachObenLinks

	''' <summary>Von unten nach oben und dann rechts ist die Kurve geöffnet</summary>
	BogenUntenNachObenRechts

	''' <summary>Von oben nach unten und dann links ist die Kurve geöffnet</summary>
	BogenObenNachUntenLinks

	''' <summary>Von oben nach unten und dann rechts ist die Kurve geöffnet</summary>
	BogenObenNachUntenRechts
End Enum
