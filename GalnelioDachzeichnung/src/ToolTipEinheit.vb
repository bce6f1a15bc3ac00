''' <summary>
''' Tooltip units; Meter is 0, so an unset value means metres.
''' </summary>
Public Enum ToolTipEinheit
	Meter
	Zentimeter
End Enum
