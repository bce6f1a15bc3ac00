''' <summary>
''' Five wiring steps, numbered 0 to 4 in declaration order.
''' </summary>
Public Enum enumArbeitsSchrittStrangverschaltung
	ModuleTauschen
	ModuleInNeuerRichtungAuslegen
	KabelManuellZeichnen
	KabelLoeschen
	KabelAutomatischErzeugt
End Enum
