''' <summary>
''' Names the kinds of regions a roof drawing tells apart, from supports, rails and panels through
''' wind zones and flashing to connection boxes, cables and dimension arrows. No member has an
''' explicit value, so each is numbered from 0 upward in declaration order. Inserting or reordering
''' members therefore shifts the integer of every later member, including any that are stored as
''' numbers.
''' </summary>
Public Enum ArtDerRegions
	''' <summary>
	''' Pfetten...
	''' </summary>
	Pfetten

	PVModule

	PVModulfelder

	''' <summary>
	''' Grundschienen
	''' </summary>
	Schienen

	QuerSchienen

	MittelQuerSchienen

	Sparren

	Stoerobjekte

	SchienenZugesaegt

	QuerschienenZugesaegt
	MittelQuerschienenZugesaegt

	ZoneFalle

	ZoneFlinks

	ZoneFrechts

	ZoneGalle
	ZoneGlinks
	ZoneGunten
	ZoneGrechts

	PVModulreihen
	PVModulspalten

	ZoneFlinksOben
	ZoneFrechtsOben
	ZoneGOben

	ZoneFflachDachAlle
	ZoneGflachDachAlle

	AnschlussDosen

	KabelZwischenDenAnschlussDosen

	ZoneRandFlachDachEinFuenftelGebaeudeHoehe

	ZoneOutOfRoof

	ZoneRand

	''' <summary>
	''' Wird für die Größe der Sparren benötigt.
	''' </summary>
	Querlattung

	BuegelOben
	BuegelProfil
	BuegelGlas

	FirstBlechLinks
	FirstBlechRechts
	FirstBlechMitte
	SeitenBlechObenLinks
	SeitenBlechObenRechts
	SeitenBlechLinks
	SeitenBlechRechts
	Traufschuerze

	PVModuleHoch
	PVModuleQuer

	StrangverschaltungAnfang
	StrangverschaltungEnde

	ModulfeldMaximaleAusdehnung

	BuegelFuerBemassung

	MittelQuerlattung

	PosVertPfeile
	PosHoriPfeile
End Enum
