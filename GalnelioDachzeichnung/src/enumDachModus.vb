''' <summary>
''' An unset mode field holds ModulEbene (0). Values follow declaration order, so new modes go at
''' the end.
''' </summary>
Public Enum enumDachModus
	''' <summary>
	''' Legt Module in das Dach
	''' </summary>
	ModulEbene
	''' <summary>
	''' Legt Pfetten, Schienen-Querschienen-Mittelquerschienen in das Dach
	''' </summary>
	GestellsystemEbene
	''' <summary>
	''' Permanente Seitenansicht des Daches
	''' </summary>
	SeitenAnsicht
	''' <summary>
	''' Die Ebene in der Module neu angelegt und innerhalb der Strangverschaltungsgruppe verschoben werden können.
	''' </summary>
	Strangverschaltung
	''' <summary>
	''' Die Ebene in der Kabel angehangen werden können.
	''' </summary>
	StrangverschaltungVekabelungsEbene
End Enum
