''' <summary>The settings of the user's company, as the main window holds them.</summary>
Public Class FirmenEinstellungen
End Class
