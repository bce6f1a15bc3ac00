''' <summary>
''' Mirror axes Horizontal, Vertikal and Diagonal, numbered 0 to 2.
''' </summary>
Public Enum enumSpiegelnModus
	Horizontal
	Vertikal
	Diagonal
End Enum
