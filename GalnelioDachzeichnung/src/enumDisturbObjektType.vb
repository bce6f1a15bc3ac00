''' <summary>
''' Fifteen obstacle kinds numbered 0 to 14; GaubeRechteck is 0, the default.
''' </summary>
Public Enum enumDisturbObjektType
	GaubeRechteck
	Thermie
	Fenster
	GaubeKreis
	GaubeDreieck
	KaminEckig
	Allgemein
	Schatten
	Schneefanggitter
	KaminRund
	Satellitenschuessel
	DachausschnittGiebelgaube
	DachausschnittRechteck
	Dachausschnitt
	Quader
End Enum
