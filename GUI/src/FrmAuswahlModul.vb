' Declares delegate types through which this form hands over a PVModul list or a single PVModul.
Imports Galnelio.Artikel

Namespace GUI.PVGenerator
Partial Class FrmAuswahlModul
    Inherits FrmBase

    Public Delegate Sub schreibeWerte(p_PVModule As List(Of PVModul))
    Public Delegate Sub selektierePVModul(p_PVModule As PVModul)
End Class
End Namespace
