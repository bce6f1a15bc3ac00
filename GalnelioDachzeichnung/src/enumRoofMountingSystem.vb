''' <summary>
''' Three mounting systems; the classic profile system is 0, the default.
''' </summary>
Public Enum enumRoofMountingSystem
	klassisch_EinlagigesOderZweilagigesProfil
	EinhaengeSystem_CIS
	Indach
End Enum
