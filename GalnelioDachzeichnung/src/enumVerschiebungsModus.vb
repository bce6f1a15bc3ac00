''' <summary>
''' Movement constraint; Frei is 0, so unset means unrestricted movement.
''' </summary>
Public Enum enumVerschiebungsModus
	Frei
	Horizontal
	Vertikal
End Enum
